' Prepares the folders and files the program needs, and loads image lists from plain-text
' key/value files into shared RD1_34_ arrays. The folder checks create missing directories, and if
' that fails they stop the application. The file check copies the logo and RD_PropRel.txt from the
' custom folder into the support folder, then loads or creates the settings. Each reader scans its
' file line by line and offers every line to recordfiledatAssegna_ with a key. A count key must
' match first, because that count bounds the index loop for every later key, and each reader
' reports 1 or 0 through ritorno. The last routine picks a foundation type from the files in the
' working directory.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text


Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Makes sure the custom folder exists and creates it if it does not.
    ''' </summary>
    Sub RD1_10_controllo_cartelleCustom()

        Dim dip As IO.DirectoryInfo
        Dim path As String = ""

        ' The stored path ends with one separator, which is removed before the directory check.
        ' For example, "C:\Dati\Cus\" becomes "C:\Dati\Cus".
        path = Strings.Left(RD1_34_PathCus, RD1_34_PathCus.Length - 1)
        dip = New IO.DirectoryInfo(path)

        Try
            If dip.Exists Then
                Exit Sub
            Else
                dip.Create()
            End If
        Catch ex As Exception
            ' If creation fails, the user sees the full exception text. End then terminates the
            ' whole application at once, so no caller resumes.
            MsgBox("Cartelle di installazione assenti." & ex.ToString, MsgBoxStyle.Exclamation, "RELAZIONE DOLMEN")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same check to the support and report folders. Both share one Try, so if creating
    ''' the first fails, the second is never tried before the program ends.
    ''' </summary>
    Sub RD1_10_controllo_cartelleLavori()

        Dim dip As IO.DirectoryInfo
        Dim dir As IO.DirectoryInfo
        Dim path As String = ""

        path = Strings.Left(RD1_34_PathSup, RD1_34_PathSup.Length - 1)
        dip = New IO.DirectoryInfo(path)

        path = Strings.Left(RD1_34_PathRel, RD1_34_PathRel.Length - 1)
        dir = New IO.DirectoryInfo(path)

        Try
            If Not dip.Exists Then dip.Create()
            If Not dir.Exists Then dir.Create()
        Catch ex As Exception
            MsgBox("Cartelle di lavoro assenti." & ex.ToString, MsgBoxStyle.Exclamation, "RELAZIONE DOLMEN")
            End
        End Try

    End Sub

    ''' <summary>
    ''' Copies the logo and the settings file into the support folder when needed, then loads or
    ''' creates the settings.
    ''' </summary>
    Sub RD1_10_controllo_presenzaFile()

        Dim ritorno As Integer

        ' The logo is copied only when the support folder lacks it and the custom folder has it.
        ' An existing support copy is never overwritten.
        If Not System.IO.File.Exists(RD1_34_PathSup & "Logo.bmp") Then
            If System.IO.File.Exists(RD1_34_PathCus & "Logo.bmp") Then FileCopy(RD1_34_PathCus & "Logo.bmp", RD1_34_PathSup & "Logo.bmp")
        End If


        ' There are four cases. If the custom file exists and the support file does not, the
        ' custom file is copied and loaded. If both exist, the support copy wins and is loaded as
        ' is. If neither exists, defaults are written to a new support file. If only the support
        ' file exists, it is loaded.
        If System.IO.File.Exists(RD1_34_PathCus & "RD_PropRel.txt") Then
            If Not System.IO.File.Exists(RD1_34_PathSup & "RD_PropRel.txt") Then
                FileCopy(RD1_34_PathCus & "RD_PropRel.txt", RD1_34_PathSup & "RD_PropRel.txt")
                RD1_00_impostazioni.RD1_10_fil_aprifile(RD1_34_PathSup & "RD_PropRel.txt", ritorno)
                If ritorno = 0 Then Exit Sub
            Else
                RD1_00_impostazioni.RD1_10_fil_aprifile(RD1_34_PathSup & "RD_PropRel.txt", ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        Else
            If Not System.IO.File.Exists(RD1_34_PathSup & "RD_PropRel.txt") Then
                ' With no settings file anywhere, the settings are reset to defaults first, and
                ' then saved as the new support file.
                RD1_00_impostazioni.RD1_10_AssegnaDefault_impost()
                RD1_00_impostazioni.RD1_10_fil_salvaImpostazioniPerLav(RD1_34_PathSup & "RD_PropRel.txt", 0, ritorno)
                If ritorno = 0 Then Exit Sub
            Else
                RD1_00_impostazioni.RD1_10_fil_aprifile(RD1_34_PathSup & "RD_PropRel.txt", ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads RelViste.i3i from the program directory, not the support folder. It fills the base
    ''' image names and descriptions and sets ritorno to 0 on any failure.
    ''' </summary>
    Sub RD1_10_Imm3D_LeggiRelVisteInput(ByRef ritorno As Integer)

        'Legge file i3d

        Dim k As Integer
        Dim i As Integer
        Dim j As Integer
        Dim file As String
        Dim rec As String = ""

        file = p_gest.gest.Gestionale.ge2_dir.dirpro & "\" & "RelViste.i3i"
        ' The count is reset before reading. If the key is never found, it stays 0 and no names
        ' are read.
        RD1_34_Imm3DI_numImmBase = 0

        ritorno = 1

        Try
            ' No encoding is passed here, unlike the .i3o reader, which uses Encoding.Default.
            Using SR As New IO.StreamReader(file)
                ' First pass: lines are skipped until NumeroImmaginiBase matches.
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DI_numImmBase, "NumeroImmaginiBase") = 1 Then Exit Do
                Loop
                ' Above 50 base images, the reader shows a message, returns 0 and reads nothing
                ' more.
                If RD1_34_Imm3DI_numImmBase <= 50 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        ' Each line is tested against k from 0 to n-1, trying "NomeFileImmagine k"
                        ' and then "DescrizioneFileImmagine k", and the loop stops at the first
                        ' match. For example, with n = 3, a line for "DescrizioneFileImmagine 2"
                        ' fails both keys for k = 0 and k = 1 before it matches.
                        For k = 0 To RD1_34_Imm3DI_numImmBase - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DI(k), "NomeFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DI_descr(k), "DescrizioneFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            End If
                        Next k
                    Loop
                Else
                    MsgBox("Numero massimo di immagini base da 3D superato: " & (50).ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using


            ' Tabs are removed before the trim below, so the two dropped characters are never
            ' tabs.
            For k = 0 To RD1_34_Imm3DI_numImmBase - 1
                RD1_34_Imm3DI(k) = Replace(RD1_34_Imm3DI(k), vbTab, "")
            Next k
            For k = 0 To RD1_34_Imm3DI_numImmBase - 1
                ' The last two characters are dropped, so "Pianta01" becomes "Pianta". An entry
                ' shorter than two characters makes Left throw, and the Catch then returns 0.
                RD1_34_Imm3DI(k) = Strings.Left(RD1_34_Imm3DI(k), RD1_34_Imm3DI(k).Length - 2)
            Next k

        Catch ex As Exception
            ' Any read error, including a missing file, shows the file name and message and
            ' returns 0.
            MsgBox("Errore in lettura del file " & file & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reads RelViste.i3o from the support folder in three passes: scalar values per image, then
    ''' case names, then condition names.
    ''' </summary>
    Sub RD1_10_Imm3D_LeggiRelVisteOutput(ByRef ritorno As Integer)

        Dim k As Integer
        Dim i As Integer
        Dim j As Integer
        Dim file As String
        Dim rec As String = ""

        file = RD1_34_PathSup & "RelViste.i3o"
        RD1_34_Imm3DO_numImm = 0

        ritorno = 1

        Try
            ' Encoding.Default reads the file with the system's ANSI code page.
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_numImm, "NumeroImmaginiSalvate") = 1 Then Exit Do
                Loop
                ' Above 100 saved images, the reader shows a message, returns 0 and does not
                ' continue.
                If RD1_34_Imm3DO_numImm <= 100 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        ' For each line, five indexed keys are tried for every k. These include
                        ' the per-image case and condition counts that the later passes rely on.
                        For k = 0 To RD1_34_Imm3DO_numImm - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO(k), "NomeFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_descr(k), "DescrizioneFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_vista(k), "TipoVistaImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_numCasi(k), "NumeroCasiImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_numCond(k), "NumeroCondImmagine " & k.ToString) = 1 Then
                                Exit For
                            End If
                        Next k
                    Loop
                Else
                    MsgBox("Numero massimo di immagini base da 3D superato: " & (100).ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using

            rec = ""
            ' The file is reopened because the per-image case counts are known only after the
            ' first pass ends. Keys look like "CasoImmagine_3 1" for image 3, case 1. Continue Do
            ' moves straight to the next line after the first match.
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    For k = 0 To RD1_34_Imm3DO_numImm - 1
                        For j = 0 To RD1_34_Imm3DO_numCasi(k) - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_nomeCasi(k, j), "CasoImmagine_" & k.ToString & " " & j.ToString) = 1 Then
                                Continue Do
                            End If
                        Next j
                    Next k
                Loop
            End Using

            rec = ""
            ' Third pass, the same as the second but for condition names, bounded by each image's
            ' condition count.
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    For k = 0 To RD1_34_Imm3DO_numImm - 1
                        For j = 0 To RD1_34_Imm3DO_numCond(k) - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_Imm3DO_nomeCond(k, j), "CondizioneImmagine_" & k.ToString & " " & j.ToString) = 1 Then
                                Continue Do
                            End If
                        Next j
                    Next k
                Loop
            End Using


            For k = 0 To RD1_34_Imm3DO_numImm - 1
                ' Names are trimmed and given the .bmp extension, so " Vista2 " becomes
                ' "Vista2.bmp".
                RD1_34_Imm3DO(k) = Trim(RD1_34_Imm3DO(k)) & ".bmp"
            Next k

        Catch ex As Exception
            MsgBox("Errore in lettura del file " & file & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' For each base image, counts the .bmp files in the support folder whose path contains its
    ''' name.
    ''' </summary>
    Sub RD1_10_Imm3D_contaQuante()

        Dim i As Integer

        Dim contaf As String

        For i = 0 To RD1_34_Imm3DI_numImmBase - 1
            ' The folder is listed again for every base image, so the work grows with images times
            ' files.
            For Each contaf In My.Computer.FileSystem.GetFiles(RD1_34_PathSup, FileIO.SearchOption.SearchTopLevelOnly, "*.bmp")

                ' The first true case wins, and the empty cases simply skip the file.
                Select Case True
                    Case Not contaf.Length > 5
                    Case Strings.Right(LCase(contaf), 4) <> ".bmp"
                    ' The match is a case-insensitive substring test on the full path. For
                    ' example, "pianta" matches both "pianta_1.bmp" and "piantaB.bmp", which adds
                    ' 2. Nothing here resets the counts, so they add to any existing values.
                    Case InStr(LCase(contaf), LCase(RD1_34_Imm3DI(i))) = 0
                    Case Else
                        RD1_34_Imm3DI_quante(i) += 1

                End Select

            Next

        Next i

    End Sub

    ''' <summary>
    ''' Reads RelViste_defo.out into the animated-deformed image arrays, with a limit of 50 entries.
    ''' </summary>
    Sub RD1_50_LeggiRelVisteDefoOut(ByRef ritorno As Integer)

        Dim k As Integer
        Dim file As String
        Dim rec As String = ""

        file = RD1_34_PathSup & "RelViste_defo.out"
        RD1_34_ImmDefo_numImm = 0

        ritorno = 1

        ' The Catch is empty, so a missing or unreadable file leaves ritorno at 1 and keeps
        ' whatever was read so far.
        Try
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmDefo_numImm, "NumeroImmagini") = 1 Then Exit Do
                Loop
                If RD1_34_ImmDefo_numImm <= 50 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        For k = 0 To RD1_34_ImmDefo_numImm - 1

                            ' The four keys are tried in order. A later key's call runs only when
                            ' the earlier calls did not return 1.
                            Select Case True
                                Case VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmDefo_nome(k), "NomeFileImmagine " & k.ToString) = 1
                                    Exit For

                                Case VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmDefo_tipoSelezione(k), "Tiposelezione " & k.ToString) = 1
                                    Exit For

                                Case VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmDefo_nomeCaso(k), "NomeCaso " & k.ToString) = 1
                                    Exit For

                                Case VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmDefo_sestettoCaso(k), "SestettoCaso " & k.ToString) = 1
                                    Exit For
                            End Select
                        Next k
                    Loop
                Else
                    MsgBox("Numero massimo di immagini base da deformate animate superato: " & (50).ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads RelViste_neve.out into image names and panel names, with a limit of 20.
    ''' </summary>
    Sub RD1_50_LeggiRelVisteNeveOut(ByRef ritorno As Integer)

        Dim k As Integer
        Dim file As String
        Dim rec As String = ""

        file = RD1_34_PathSup & "RelViste_neve.out"
        RD1_34_ImmNeve_numImm = 0

        ritorno = 1

        ' As in the other .out readers, errors are swallowed and ritorno stays 1.
        Try
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmNeve_numImm, "NumeroImmagini") = 1 Then Exit Do
                Loop
                If RD1_34_ImmNeve_numImm <= 20 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        For k = 0 To RD1_34_ImmNeve_numImm - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmNeve_nome(k), "NomeFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmNeve_descrImm(k), "NomePannello " & k.ToString) = 1 Then
                                Exit For
                            End If
                        Next k
                    Loop
                Else
                    ' This message shows the count that was read rather than the limit.
                    MsgBox("Numero massimo di immagini base da neve superato: " & RD1_34_ImmNeve_numImm.ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads RelViste_vento.out into image names and panel names, with a limit of 20. Its errors
    ''' are swallowed in the same way.
    ''' </summary>
    Sub RD1_50_LeggiRelVisteVentoOut(ByRef ritorno As Integer)

        Dim k As Integer
        Dim file As String
        Dim rec As String = ""

        file = RD1_34_PathSup & "RelViste_vento.out"
        RD1_34_ImmVento_numImm = 0

        ritorno = 1

        Try
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmVento_numImm, "NumeroImmagini") = 1 Then Exit Do
                Loop
                If RD1_34_ImmVento_numImm <= 20 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        For k = 0 To RD1_34_ImmVento_numImm - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmVento_nome(k), "NomeFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmVento_descrImm(k), "NomePannello " & k.ToString) = 1 Then
                                Exit For
                            End If
                        Next k
                    Loop
                Else
                    MsgBox("Numero massimo di immagini base da vento superato: " & RD1_34_ImmVento_numImm.ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads RelViste_tracon.out into image and text file names, with a limit of 300. Errors leave
    ''' ritorno at 1.
    ''' </summary>
    Sub RD1_50_LeggiRelVisteTraconOut(ByRef ritorno As Integer)

        Dim k As Integer
        Dim file As String
        Dim rec As String = ""

        file = RD1_34_PathSup & "RelViste_tracon.out"
        RD1_34_ImmTracon_numImm = 0

        ritorno = 1

        Try
            Using SR As New IO.StreamReader(file, System.Text.Encoding.Default)
                Do While rec IsNot Nothing
                    rec = SR.ReadLine()
                    If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmTracon_numImm, "NumeroImmagini") = 1 Then Exit Do
                Loop
                If RD1_34_ImmTracon_numImm <= 300 Then
                    Do While rec IsNot Nothing
                        rec = SR.ReadLine()
                        For k = 0 To RD1_34_ImmTracon_numImm - 1
                            If VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmTracon_nome(k), "NomeFileImmagine " & k.ToString) = 1 Then
                                Exit For
                            ElseIf VarBan.VarieBanali.recordfiledatAssegna_(rec, RD1_34_ImmTracon_nomeTxt(k), "NomeFileTxt " & k.ToString) = 1 Then
                                Exit For
                            End If
                        Next k
                    Loop
                Else
                    MsgBox("Numero massimo di immagini base da trave continua superato: " & RD1_34_ImmTracon_numImm.ToString, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    ritorno = 0
                    Exit Sub
                End If
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Later loops overwrite earlier ones, so the result is, in order of priority: 0 for a .trc
    ''' file with a type-2 element, 1 for any .pli file, 2 for an .ebd file with a "sì" entry. If no
    ''' rule fires, RD1_34_FondTipo is -1 (no foundation).
    ''' </summary>
    Sub RD1_10_RiconosciTipoFond()

        Dim contaf As String
        Dim contaf1 As String
        Dim contaf2 As String

        Dim i As Integer

        ' The value is reset before scanning, so a stale result from an earlier call cannot
        ' survive.
        RD1_34_FondTipo = -1
        ' The .ebd file itself is never opened. Its presence only triggers a scan of the
        ' RD1_34_Ps_fond values already in memory, and with several .ebd files the same scan just
        ' repeats.
        For Each contaf In My.Computer.FileSystem.GetFiles(p_gest.gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.ebd")

            Select Case True
                ' The explicit extension test keeps only names that end exactly in .ebd.
                Case Strings.Right(LCase(contaf), 4) <> ".ebd"
                Case Else
                    For i = 0 To RD1_34_PsLetti - 1
                        Select Case True
                            ' The comparison is exact and case-sensitive, so "Sì" or "si" do not
                            ' count.
                            Case RD1_34_Ps_fond(i) = "sì"
                                RD1_34_FondTipo = 2
                        End Select
                    Next i
            End Select


        Next contaf

        For Each contaf In My.Computer.FileSystem.GetFiles(p_gest.gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.pli")

            Select Case True
                Case Strings.Right(LCase(contaf), 4) <> ".pli"
                Case Else
                    ' Any single .pli file is enough. Its content is not read.
                    RD1_34_FondTipo = 1
            End Select

        Next contaf

        For Each contaf In My.Computer.FileSystem.GetFiles(p_gest.gest.Gestionale.ge2_dir.dirlav, FileIO.SearchOption.SearchTopLevelOnly, "*.trc")

            Select Case True
                Case Strings.Right(LCase(contaf), 4) <> ".trc"
                Case Else
                    For i = 0 To RD1_34_TrLette - 1
                        Select Case True
                            ' Only entries up to RD1_34_TrLette are checked, and type 2 is the
                            ' only value that sets 0.
                            Case RD1_34_TrTipo(i) = 2
                                RD1_34_FondTipo = 0
                        End Select
                    Next i
            End Select

        Next contaf

    End Sub

End Class
