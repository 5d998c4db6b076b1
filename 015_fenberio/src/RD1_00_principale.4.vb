' Checks the structural files found in the working folder (plates and walls, footings, columns,
' steel nodes, steel verification data) and appends a plain-text summary of problems to
' RD_riepilogo.txt under RD1_34_PathRel. The leggi* routines scan dirlav and its subfolders, store
' each file name and the values read from its key lines into shared RD1_34_* arrays, and set the
' matching count only when every file was read. The Confronto* and cerca* routines then take those
' arrays, mark entries in a flag array, raise RD1_34_FlagMsg(0..2) and write their own section,
' reopening the summary in append mode each time. RD1_10_stampaMsgInfo turns the raised FlagMsg
' entries into the text of Tb_info, so it only makes sense after the checks.
Option Strict Off
Imports System.IO
Imports p_gest
Imports fenberio.VarBan
Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form

    'controllo la progettazione elevazione in relazione alla data di calcolo
    Sub RD1_10_ConfrontoDataSalvataggio(ByVal fileLetti As Integer, ByVal data() As String, ByVal flag() As Integer, ByVal nomeFile() As String, ByVal titolo As String)

        ' Compares each file's save time with RD1_34_dataCalcolo. A file saved before it gets flag
        ' 1 and raises RD1_34_FlagMsg(0), and a file saved at or after it gets flag 0. Entries
        ' with no usable date keep the flag the caller gave them. Arrays are references, so the
        ' caller sees the changes to flag() and to data().
        Dim dd As Integer
        Dim anno As Integer = 0
        Dim mese As Integer
        Dim gg As Integer
        Dim ore As Integer
        Dim minuti As Integer
        Dim dataX As DateTime
        Dim differenza As Integer
        Dim flagData1 As Integer = 0
        Dim msg As String = ""
        Dim nomeFileRiepilogo As String
        Dim numErr As Integer
        Dim d(4) As String

        ' With no files read, nothing is compared and no section is written, not even the title.
        If fileLetti = 0 Then Exit Sub

        'confronto data di calcolo con data dei file generati
        'preparo stringa data file
        For i = 0 To fileLetti - 1
            ' Nothing, empty or one-character values are not parsed and their flag is not touched.
            If data(i) Is Nothing OrElse data(i).Length <= 1 Then
            Else
                ' The stored date is split into five underscore-separated parts, read in order as
                ' year, month, day, hour and minute. With Option Strict Off each part is converted
                ' to Integer implicitly, and the seconds are set to zero.
                d = Split(data(i), "_")
                anno = d(0)
                mese = d(1)
                gg = d(2)
                ore = d(3)
                minuti = d(4)
                dataX = New DateTime(anno, mese, gg, ore, minuti, 0)
                ' The slot is overwritten with the DateTime text in the current culture's format,
                ' so the list below shows that form and not the raw underscore string.
                data(i) = dataX.ToString
                differenza = DateTime.Compare(RD1_34_dataCalcolo, dataX)

                ' DateTime.Compare gives zero or less when the calculation time is not later than
                ' the file time, so the file is current. A positive result means the file was
                ' saved before the last calculation.
                If differenza <= 0 Then
                    flag(i) = 0
                Else
                    flag(i) = 1
                    flagData1 = 1
                    RD1_34_FlagMsg(0) = 1
                End If
            End If
        Next

        If flagData1 = 1 Then
            msg = "Rilevati " & titolo & " progettati antecedentemente all'ultimo 'Calcola Casi' effettuato"
        End If

        'scrivo il riepilogo
        '-----------------------
        nomeFileRiepilogo = RD1_34_PathRel & "RD_riepilogo.txt"
        numErr = 1
        ' The second argument True opens the file in append mode, so sections already written by
        ' the other checks are kept. If it cannot be opened, the user is warned and nothing is
        ' written.
        Try
            RD1_pf1 = New System.IO.StreamWriter(nomeFileRiepilogo, True)
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomeFileRiepilogo & vbCr & "Messaggio: " & ex.Message,
                        MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            numErr = 0
            If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
            Exit Sub
        End Try

        ' The title is always written, even when every file is current; the message and the list
        ' follow only if at least one file is older.
        RD1_pf1.WriteLine()
        RD1_pf1.WriteLine(UCase(titolo))
        If flagData1 = 1 Then
            RD1_pf1.WriteLine()
            RD1_pf1.WriteLine("- " & msg & ": " & RD1_34_dataCalcolo.ToString)
            RD1_pf1.WriteLine()
            RD1_pf1.WriteLine("I file non aggiornati sono i seguenti:")
            For i = 0 To fileLetti - 1
                If flag(i) = 1 Then
                    ' Each listed line is the bare file name followed by the date text produced
                    ' above.
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(nomeFile(i)) & "    " & data(i))
                End If
            Next
        End If
        RD1_pf1.WriteLine()
        RD1_pf1.Close()

    End Sub


    'ricerco se presenti file vecchi creati da versioni ancora non compatibili con RelazioneDolmen
    Sub RD1_10_cercaFileVecchiExe(ByVal fileLetti As Integer, ByVal fck() As Double, ByVal flag() As Integer, ByVal nomeFile() As String, ByVal titolo As String)

        ' An fck of zero is what marks a file as made by a partly compatible version. Such files
        ' get flag 1 and raise RD1_34_FlagMsg(1). The flags of other files are left alone, so this
        ' can run after the date check without clearing its marks.
        Dim flagVecchi As Integer = 0
        Dim nomeFileRiepilogo As String
        Dim numErr As Integer

        If fileLetti = 0 Then Exit Sub

        'confronto fck
        For i = 0 To fileLetti - 1
            If fck(i) = 0 Then
                flagVecchi = 1
                flag(i) = 1
                RD1_34_FlagMsg(1) = 1
            End If
        Next


        'scrivo il riepilogo
        '-----------------------
        nomeFileRiepilogo = RD1_34_PathRel & "RD_riepilogo.txt"
        numErr = 1
        ' Unlike the date check, the summary is opened and a section written only when at least
        ' one such file was found.
        If flagVecchi = 1 Then
            Try
                RD1_pf1 = New System.IO.StreamWriter(nomeFileRiepilogo, True)
            Catch ex As Exception
                MsgBox("Errore in scrittura del file " & nomeFileRiepilogo & vbCr & "Messaggio: " & ex.Message,
                          MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                numErr = 0
                If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
                Exit Sub
            End Try
            RD1_pf1.WriteLine("- File creati con una versione di " & titolo & " parzialmente compatibile con 'Relazione Dolmen':")
            RD1_pf1.WriteLine()
            ' The list tests fck again rather than flag, so files flagged only by the date check
            ' are not repeated here.
            For i = 0 To fileLetti - 1
                If fck(i) = 0 Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(nomeFile(i)))
                End If
            Next
            RD1_pf1.WriteLine("Aprire i file elencati con una versione aggiornata di " & titolo & " e salvare.")
            RD1_pf1.WriteLine()
            RD1_pf1.Close()
        End If

    End Sub

    Sub RD1_10_ConfrontoMateriale(ByVal mat_confronto As Double, ByVal fileLetti As Integer,
                                  ByVal fck() As Double, ByVal flag() As Integer, ByVal nomeFile() As String,
                                  ByVal classeCLS() As String, ByVal titolo As String)
        ' Compares each file's fck with the reference mat_confronto. The first mismatch is enough
        ' to set the message and RD1_34_FlagMsg(2).
        Dim fck_riferimento As Double
        Dim msgErr As String = ""
        Dim nomeFileRiepilogo As String
        Dim numErr As Integer

        'confronto fck con trave
        fck_riferimento = mat_confronto
        For i = 0 To fileLetti - 1
            ' Zero fck values are ignored, since those files are reported by
            ' RD1_10_cercaFileVecchiExe. Example: with reference 25 and files at 25, 0 and 30, the
            ' 0 is skipped and the 30 triggers the message.
            If fck_riferimento <> fck(i) And fck(i) <> 0 Then
                msgErr = "Rilevati " & titolo & " con materiale diverso dalle travi."
                RD1_34_FlagMsg(2) = 1
                Exit For
            End If
        Next

        'scrivo il riepilogo
        nomeFileRiepilogo = RD1_34_PathRel & "RD_riepilogo.txt"
        numErr = 1
        ' There is no guard on fileLetti here. When nothing mismatches, the summary is still
        ' opened and just closed without writing.
        Try
            RD1_pf1 = New System.IO.StreamWriter(nomeFileRiepilogo, True)
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomeFileRiepilogo & vbCr & "Messaggio: " & ex.Message,
                        MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            numErr = 0
            If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
            Exit Sub
        End Try

        If msgErr <> "" Then
            RD1_pf1.WriteLine("- " & msgErr & " Si elencano di seguito tutti i " & titolo & " accettabili con rispettivo materiale:")
            RD1_pf1.WriteLine()
            For i = 0 To fileLetti - 1
                ' The list holds every file not flagged 1, matching or not, so the date and
                ' old-file checks must already have set flag(). Each line pairs the name with its
                ' concrete class text.
                If flag(i) <> 1 Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(nomeFile(i)) & "   " & classeCLS(i))
                End If
            Next
        End If
        RD1_pf1.Close()
    End Sub


    Sub RD1_10_stampaMsgInfo()

        ' Builds the info text in order: out-of-date files, files from a partly compatible
        ' version, material mismatches. The second and third messages start with a space so they
        ' join into one run. Tb_info is reassigned after each part and ends with the full text; it
        ' is left unchanged when no entry is 1.
        Dim msg As String = ""

        If RD1_34_FlagMsg(0) = 1 Then
            msg = msg & "Rilevati elementi progettati antecedentemente all'ultimo 'Calcola Casi' effettuato."
            Me.Tb_info.Text = msg
        End If
        If RD1_34_FlagMsg(1) = 1 Then
            msg = msg & " Rilevati file creati con una versione di Dolmen parzialmente compatibile con 'Relazione Dolmen'."
            Me.Tb_info.Text = msg
        End If
        If RD1_34_FlagMsg(2) = 1 Then
            msg = msg & " Rilevate disomogeneità tra i materiali utilizzati."
            Me.Tb_info.Text = msg
        End If
    End Sub

    Sub RD1_10_leggiPiastreSetti(ByRef ritorno As Integer)
        Dim PS_nomfil As String
        Dim i As Integer

        ' Reads every .ebd file under dirlav into slots 0..149 of the plate and wall arrays.
        ' ritorno ends as 0 if the limit is passed or a file fails to read, and then
        ' RD1_34_PsLetti is not updated.
        ritorno = 1
        i = 0
        For Each PS_nomfil In My.Computer.FileSystem.GetFiles(gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchAllSubDirectories, "*.ebd")
            ' A search pattern with a three-letter extension can also return longer extensions
            ' such as .ebdx, so the lower-cased last four characters are checked again.
            If PS_nomfil.Length > 5 AndAlso Microsoft.VisualBasic.Right(LCase(PS_nomfil), 4) = ".ebd" Then
                ' The limit is tested before storing, so 150 files fit at indexes 0..149 and the
                ' 151st stops the scan.
                If i >= 150 Then
                    MsgBox("Numero massimo di piastre/setti superato: " & 150.ToString, MsgBoxStyle.Exclamation, "LETTURA FILE .EBD")
                    ritorno = 0
                    Exit Sub
                End If
                i = i + 1
                RD1_34_PsNomfil(i - 1) = PS_nomfil
                RD1_10_leggiFilePiastreSetti_nucleo(PS_nomfil, i - 1, ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        Next PS_nomfil
        RD1_34_PsLetti = i

    End Sub

    Sub RD1_10_leggiFilePiastreSetti_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)

        Dim s As String = ""
        Dim s1 As String = ""
        ' Rck is only needed to build the class text, so it lives in this local array indexed by
        ' indice, which stays below 150.
        Dim Ps_rck(150) As Integer

        ritorno = 1

        ' After reading, the class is built as "C", fck/10, "/" and Rck/10, each rounded. For
        ' example, fck 250 and Rck 300 give "C25/30". Math.Round sends halves to the even
        ' neighbour, so 125 gives 12.
        Try
            ' This reader decodes with the system default code page, while the other readers use
            ' the StreamReader default.
            Using pf As New StreamReader(nomfil, System.Text.Encoding.Default)
                ' s starts as an empty string so the loop runs at least once. Each line is offered
                ' to the keys in turn, the first key that takes the value wins, and unmatched
                ' lines are ignored.
                While Not (s Is Nothing)
                    s = pf.ReadLine()
                    If VarieBanali.recordfiledatAssegna_(s, RD1_34_Ps_Data(indice), "dataSalvataggio") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Ps_fck(indice), "fck") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, Ps_rck(indice), "Rck") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Ps_fond(indice), "Fondazione") = 1 Then
                    Else
                    End If
                End While
            End Using

            'compongo classe cls da fck e rck
            RD1_34_Ps_classe(indice) = "C" & Math.Round(RD1_34_Ps_fck(indice) / 10) & "/" & Math.Round(Ps_rck(indice) / 10)

        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ' ritorno 0 makes RD1_10_leggiPiastreSetti stop scanning at once.
            ritorno = 0
        End Try


    End Sub
    'controllo il materiale delle piastre e setti confrontandolo con quello delle travi in elevazione
    Sub RD1_10_ConfrontoMaterialePeS()
        ' The reference fck is the RD1_34_ClsFck entry at RD1_34_TrIndiceElev. A plate or wall is
        ' skipped when its fck is zero or its Fondazione value is "sì", so only non-foundation
        ' elements are compared.
        Dim fck_riferimento As Double
        Dim msgErr As String = ""
        Dim nomeFileRiepilogo As String
        Dim numErr As Integer

        fck_riferimento = RD1_34_ClsFck(RD1_34_TrIndiceElev)

        For i = 0 To RD1_34_PsLetti - 1
            If fck_riferimento <> RD1_34_Ps_fck(i) And RD1_34_Ps_fck(i) <> 0 And RD1_34_Ps_fond(i) <> "sì" Then
                msgErr = "Rilevati setti o piastre con materiale diverso dalle travi in elevazione."
                RD1_34_FlagMsg(2) = 1
                Exit For
            End If
        Next

        'scrivo il riepilogo
        '-----------------------
        nomeFileRiepilogo = RD1_34_PathRel & "RD_riepilogo.txt"
        numErr = 1
        Try
            RD1_pf1 = New System.IO.StreamWriter(nomeFileRiepilogo, True)
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomeFileRiepilogo & vbCr & "Messaggio: " & ex.Message,
                        MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            numErr = 0
            If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
            Exit Sub
        End Try

        If msgErr <> "" Then
            RD1_pf1.WriteLine("- " & msgErr & " Si elencano di seguito tutti i file accettabili con rispettivo materiale:")
            RD1_pf1.WriteLine()
            For i = 0 To RD1_34_PsLetti - 1
                ' The list uses RD1_34_PsFlag and the class text built while reading, so
                ' foundation elements appear here too unless flagged.
                If RD1_34_PsFlag(i) <> 1 Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(RD1_34_PsNomfil(i)) & "   " & RD1_34_Ps_classe(i))
                End If
            Next
        End If
        RD1_pf1.Close()
    End Sub


    Sub RD1_10_leggiPlinti(ByRef ritorno As Integer)
        Dim Pli_nomfil As String
        Dim i As Integer

        ' Works like RD1_10_leggiPiastreSetti for .pli footings, with room for 300. The 301st file
        ' stops the scan and leaves RD1_34_PliLetti unchanged.
        ritorno = 1
        i = 0
        For Each Pli_nomfil In My.Computer.FileSystem.GetFiles(gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchAllSubDirectories, "*.pli")
            If Pli_nomfil.Length > 5 AndAlso Microsoft.VisualBasic.Right(LCase(Pli_nomfil), 4) = ".pli" Then
                If i >= 300 Then
                    MsgBox("Numero massimo di plinti superato: " & 300.ToString, MsgBoxStyle.Exclamation, "LETTURA FILE .PLI")
                    ritorno = 0
                    Exit Sub
                End If
                i = i + 1
                RD1_34_PliNomfil(i - 1) = Pli_nomfil
                RD1_10_leggiFilePlinto_nucleo(Pli_nomfil, i - 1, ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        Next Pli_nomfil
        RD1_34_PliLetti = i

    End Sub
    Sub RD1_10_leggiFilePlinto_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)

        Dim s As String = ""

        ritorno = 1

        Try
            ' Unlike the .ebd reader, the class text is read ready-made from
            ' RD_CLS_Descrizione_classe, and fck comes from RD_CLS_fck.
            Using pf As New StreamReader(nomfil)
                While Not (s Is Nothing)
                    s = pf.ReadLine()
                    If VarieBanali.recordfiledatAssegna_(s, RD1_34_Pli_Data(indice), "dataSalvataggio") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Pli_fck(indice), "RD_CLS_fck") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Pli_classe(indice), "RD_CLS_Descrizione_classe") = 1 Then
                    Else
                    End If
                End While
            End Using
        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try


    End Sub

    Sub RD1_10_leggiPilastri(ByRef ritorno As Integer)
        Dim Pls_nomfil As String
        Dim i As Integer

        ' Slot i moves on only for files that RD1_10_fileConRelazione_ accepts and whose
        ' Nome_Relazione is not "Relaz_Non_Presente". RD1_34_PlLetti and the limit of 300
        ' therefore count only those files, not every .pls file found.
        ritorno = 1
        i = 0
        For Each Pls_nomfil In My.Computer.FileSystem.GetFiles(gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchAllSubDirectories, "*.pls")
            If Pls_nomfil.Length > 5 AndAlso Microsoft.VisualBasic.Right(LCase(Pls_nomfil), 4) = ".pls" Then
                If i >= 300 Then
                    MsgBox("Numero massimo di pilastri superato: " & 300.ToString, MsgBoxStyle.Exclamation, "LETTURA FILE .PLS")
                    ritorno = 0
                    Exit Sub
                End If
                If RD1_10_fileConRelazione_(Pls_nomfil, ritorno) = 1 Then
                    ' The file is read into slot i before it is known whether it is kept. A
                    ' rejected file's values stay in that slot until the next file is read into
                    ' it.
                    RD1_10_leggiFilePilastro_nucleo(Pls_nomfil, i, ritorno)
                    If ritorno = 0 Then Exit Sub
                    If RD1_34_Tab_nomPilas(i) = "Relaz_Non_Presente" Then
                    Else
                        ' The name is stored only for kept files, and only after reading.
                        RD1_34_PlNomfil(i) = Pls_nomfil
                        i = i + 1
                    End If
                End If
            End If
        Next Pls_nomfil
        RD1_34_PlLetti = i

    End Sub
    Sub RD1_10_leggiFilePilastro_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)

        Dim s As String = ""

        ritorno = 1

        Try
            Using pf As New StreamReader(nomfil)
                While Not (s Is Nothing)
                    s = pf.ReadLine()
                    If VarieBanali.recordfiledatAssegna_(s, RD1_34_Pl_Data(indice), "dataSalvataggio") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Tab_nomPilas(indice), "Nome_Relazione") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Pl_fck(indice), "RD_CLS_fck") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_Pl_classe(indice), "RD_CLS_Descrizione_classe") = 1 Then
                    Else
                    End If
                End While
            End Using
        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try

    End Sub


    Sub RD1_10_interpretaMaterialeVerifacc(ByVal stringaAcciaio() As String)

        ' Walks positions 0, 2, 4 and so on of stringaAcciaio until one is Nothing, and tests each
        ' against all 31 names MA4_acc_nome_(0..30) as substrings. Every hit appends that name's
        ' index to RD1_34_AccCarp, so one string can add several entries. Example: entries at 0
        ' and 2 with Nothing at 4 means two strings are tested.
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim acc_carp_nome_i As String = ""

        Do
            For iacc As Integer = 0 To 30
                acc_carp_nome_i = MA4_acc_nome_(iacc)
                If InStr(stringaAcciaio(i), acc_carp_nome_i) <> 0 Then
                    RD1_34_AccCarp(j) = iacc
                    j = j + 1
                End If
            Next iacc
            ' Odd positions are never matched. Element 0 is tested before any end check, so the
            ' array needs a Nothing at an even position within its bounds.
            i = i + 2
        Loop Until stringaAcciaio(i) Is Nothing
    End Sub


    Sub RD1_10_interpretaDataVerifacc(ByVal stringaAcciaio() As String)
        ' Takes the last 16 characters of the first element as the verifacc date, stored in slot 0
        ' with the fixed path of verifacc.txt in dirlav.
        RD1_34_VerifaccData(0) = Microsoft.VisualBasic.Right(stringaAcciaio(0), 16)
        RD1_34_VerifaccNomfil(0) = gest.Gestionale.ge2_dir.dirlav & "\verifacc.txt"
    End Sub

    Sub RD1_10_leggiPropMateriali_tx1()
        Dim nomfil As String
        Dim s As String = ""

        ' Reads the steel modulus E and four gammaM coefficients. A failure here only shows a
        ' warning and sets no return flag, so the caller goes on.
        nomfil = gest.Gestionale.ge2_dir.dirlav & "\PropMateriali.tx1"

        Try
            Using pf As New StreamReader(nomfil)
                While Not (s Is Nothing)
                    s = pf.ReadLine()
                    If VarieBanali.recordfiledatAssegna_(s, RD1_34_AccCarpES, "ACC_CARP_ModuloDiElasticita_E") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_AccCarpGammaM(0), "ACC_CARP_Coefficiente_GammaM 1") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_AccCarpGammaM(1), "ACC_CARP_Coefficiente_GammaM 2") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_AccCarpGammaM(2), "ACC_CARP_Coefficiente_GammaM 3") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(s, RD1_34_AccCarpGammaM(3), "ACC_CARP_Coefficiente_GammaM 4") = 1 Then
                    Else
                    End If
                End While
            End Using
        Catch ex As Exception
            MsgBox("Errore in lettura del file PropMateriali.tx1" & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
        End Try

    End Sub

    Sub RD1_10_leggiNodiAcciaio(ByRef ritorno As Integer)
        Dim NOD_nomfil As String
        Dim i As Integer

        ritorno = 1
        i = 0
        ' Two patterns are searched, extensions starting with .nd and .na101, with no second
        ' extension check. The limit is 100 files.
        For Each NOD_nomfil In My.Computer.FileSystem.GetFiles(gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchAllSubDirectories, "*.nd*", "*.na101")
            If i >= 100 Then
                MsgBox("Numero massimo di nodi superato: " & 100.ToString, MsgBoxStyle.Exclamation, "LETTURA FILE NODI ACCIAIO")
                ritorno = 0
                Exit Sub
            End If
            ' The file is read before its name is stored, so a file that fails leaves no name in
            ' RD1_34_NodiNomfil.
            RD1_10_leggiFileNodiAcc_nucleo(NOD_nomfil, i, ritorno)
            If ritorno = 0 Then Exit Sub
            RD1_34_NodiNomfil(i) = NOD_nomfil
            i = i + 1
        Next NOD_nomfil
        RD1_34_NodiLetti = i

    End Sub

    Sub RD1_10_leggiFileNodiAcc_nucleo(ByVal nomfil As String, ByVal indice As Integer, ByRef ritorno As Integer)

        Dim s As String = ""
        ritorno = 1

        Try
            Using pf As New StreamReader(nomfil)
                While Not (s Is Nothing)
                    s = pf.ReadLine()
                    ' Only the save date is read. Its absence is what
                    ' RD1_10_cercaFileVecchiExeNodiAcc uses to mark files from a partly compatible
                    ' version.
                    If VarieBanali.recordfiledatAssegna_(s, RD1_34_Nodi_Data(indice), "dataSalvataggio") = 1 Then
                    Else
                    End If
                End While
            End Using
        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try


    End Sub

    'ricerco se presenti file vecchi creati da versioni ancora non compatibili con RelazioneDolmen
    'NODI ACCIAIO
    Sub RD1_10_cercaFileVecchiExeNodiAcc(ByVal fileLetti As Integer, ByVal data() As String, ByVal flag() As Integer, ByVal nomeFile() As String, ByVal titolo As String)

        ' Node files carry no fck, so a missing save date is the mark here instead. Such files get
        ' flag 1 and raise RD1_34_FlagMsg(1).
        Dim flagVecchi As Integer = 0
        Dim nomeFileRiepilogo As String
        Dim numErr As Integer

        If fileLetti = 0 Then Exit Sub

        For i = 0 To fileLetti - 1
            ' In Visual Basic, comparing a string with = Nothing is true for both Nothing and an
            ' empty string, so either counts as missing.
            If data(i) = Nothing Then
                flagVecchi = 1
                flag(i) = 1
                RD1_34_FlagMsg(1) = 1
            End If
        Next


        'scrivo il riepilogo
        '-----------------------
        nomeFileRiepilogo = RD1_34_PathRel & "RD_riepilogo.txt"
        numErr = 1
        If flagVecchi = 1 Then
            Try
                RD1_pf1 = New System.IO.StreamWriter(nomeFileRiepilogo, True)
            Catch ex As Exception
                MsgBox("Errore in scrittura del file " & nomeFileRiepilogo & vbCr & "Messaggio: " & ex.Message,
                          MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                numErr = 0
                If Not RD1_pf1 Is Nothing Then RD1_pf1.Close()
                Exit Sub
            End Try
            RD1_pf1.WriteLine("- File creati con una versione di " & titolo & " parzialmente compatibile con 'Relazione Dolmen:")
            RD1_pf1.WriteLine()
            For i = 0 To fileLetti - 1
                ' The list tests the date again, so only the files marked by this check are
                ' written.
                If data(i) = Nothing Then
                    RD1_pf1.WriteLine(VarieBanali.nomefilesenzapath_(nomeFile(i)))
                End If
            Next
            RD1_pf1.WriteLine("Aprire i file elencati con una versione aggiornata di " & titolo & " e salvare.")
            RD1_pf1.WriteLine()
            RD1_pf1.Close()
        End If

    End Sub


End Class
