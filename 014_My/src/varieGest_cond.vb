' Helpers for the menu program: building the pipe-delimited parameter string for launched modules,
' showing info boxes, reading and writing the tagged first line of parameter files, keeping an
' optional trace log and opening files in an external editor. Module-level state links these
' steps. vg4_traceAttivo gates both trace routines, and vg4_tracesis_inizzializza truncates the
' log that vg4_tracesis_agg appends to. vg3_editStampe must be filled by vg3_settaEditorStampe
' before vg3_lanciaBloccoNote can open anything.
Imports VarBan.VarieBanali
Imports p_leggi3D.leggivar
Imports p_genPar.modificaDolmenPR
Imports p_calsez.ctrlnorm
Imports p_gest.gest
Imports System.IO

Module varieGest_cond
    ''' <summary>
    ''' Holds the editor executable used by vg3_lanciaBloccoNote; while it is empty, launching shows
    ''' an error box instead of opening the file.
    ''' </summary>
    Public vg3_editStampe As String = ""
    ''' <summary>
    ''' Zero turns both trace routines into no-ops, and any other value enables the log file.
    ''' </summary>
    Public vg4_traceAttivo As Integer = 0
    'Restituisce la stringa standard da preporre per il lancio di
    'un modulo.
    Public Function vg4_StringaLancioModuli_(ByVal idtempo As String, _
                                  Optional ByVal dachi As String = "menu", _
                                    Optional ByVal versioneDemo As Integer = 0) As String

        Dim risu As String

        '1.RIGA COMANDO SPECIFICA PER LA SOTTOTIP. ESECUTIVO
        risu = vg4_str_root_()
        ' The key fields are added only when ge5_idce is set, and a demo launch writes "_" as the
        ' IDM value while still adding IDC, RCO and IDT. The dachi field is always appended.
        If ge5_idce <> "" Then
            aggiungi_info(risu, "IDC=" & ge5_idce, 1, 0, 1)
            aggiungi_info(risu, "RCO=18", 1, 0, 1)
            If versioneDemo = 0 Then
                aggiungi_info(risu, "IDM=" & ge5_idmi, 1, 0, 1)
            Else
                aggiungi_info(risu, "IDM=_", 1, 0, 1)

            End If
            aggiungi_info(risu, "IDT=" & idtempo, 1, 0, 1)
        End If
        ' campi complementari
        aggiungi_info(risu, "dachi=" & dachi, 1, 0, 1)

        vg4_StringaLancioModuli_ = risu
    End Function

    Public Function vg4_str_root_(Optional ByVal apici As Integer = 0) As String
        Dim ris As String
        ' For example, diroot C:\App gives |diroot=C:\App|, and with apici = 1 the whole string is
        ' wrapped in double quotes.
        ris = "|diroot=" & ge2_dir.diroot & "|"

        If apici = 1 Then
            ris = Chr(34) & ris & Chr(34)
        End If
        vg4_str_root_ = ris
    End Function

    'Visualizza alcune informazioni sull'assistenza.
    Public Sub vg4_infosu()
        MsgBox("Esempio Software srl" & Chr(13) & _
                "Via Esempio, 1" & Chr(13) & _
                "00000 - CITTA" & Chr(13) & _
                "Tel. 000/000.00.00" & Chr(13) & _
                "Fax. 000/000.00.01" & Chr(13), MsgBoxStyle.Information, _
                ge2_TITOLOPROG)
    End Sub

    ' visualizza l'ID della chiave fisica
    Public Sub vg4_infoChiave(ByVal rigacomando As String, Optional ByVal infoagg As Integer = 0)
        Dim riga As String
        Dim lunstr As Integer = 0
        ' Looks up the IDC field in the given string, the same field that vg4_StringaLancioModuli_
        ' writes.
        riga = estraistringadiretto_(rigacomando, "IDC", "", lunstr, 0)

        If riga = "" Then
            riga = "Chiave hardware non trovata."
        Else
            riga = "ID chiave:" & Chr(13) & riga
        End If
        ' With infoagg = 1 the box also shows the process's own command line from Command(), not
        ' rigacomando.
        If infoagg = 1 Then
            riga = riga & Chr(13) & Chr(13) & "command:" & Chr(13) & Command()
        End If
        MsgBox(riga, MsgBoxStyle.Information, ge2_TITOLOPROG)
    End Sub

    'dato il nome del file PARAM.DOL ne legge la prima riga e restituisce alcune informazioni
    Public Sub vg4_DatiDaPrimaRiga_(ByVal nomfil As String, Optional ByRef FenbeRio As Double = 0, _
                                      Optional ByRef RelFil As Double = 0, Optional ByRef oggetto As String = "", _
                                      Optional ByRef ritorno As Integer = 1)
        Dim riga As String = ""
        Dim valstr As String = ""

        ' The outputs are reset first, so a failed read hands back zeros, an empty object and
        ' ritorno 0 rather than the caller's earlier values.
        FenbeRio = 0
        RelFil = 0
        oggetto = ""
        ritorno = 1

        'LEGGE LA PRIMA RIGA
        Try
            Using sr As StreamReader = New StreamReader(nomfil)
                riga = sr.ReadLine()
                sr.Close()
            End Using
        Catch e As Exception
            MsgBox("Errore in lettura del file " & nomfil & Chr(13) & _
                   "Messaggio: " & e.Message, _
                   MsgBoxStyle.Exclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try

        ' RELEASE takes precedence over ReleaseDolmen, and Val turns a non-numeric value into 0.
        ' The ReleaseDolmen and ReleaseQuestoFile tags match the ones written by
        ' vg4_salvaFilePrimaRiga_.
        If estraistringadatesto_(riga, "RELEASE", valstr, "=", "[]", 0) = 1 Then
            FenbeRio = Val(valstr)
        ElseIf estraistringadatesto_(riga, "ReleaseDolmen", valstr, "=", "[]", 0) = 1 Then
            FenbeRio = Val(valstr)
        End If

        If estraistringadatesto_(riga, "ReleaseQuestoFile", valstr, "=", "[]", 0) = 1 Then
            RelFil = Val(valstr)
        End If

        If estraistringadatesto_(riga, "oggetto", valstr, "=", "[]", 0) = 1 Then
            oggetto = valstr
        End If
        Exit Sub
    End Sub

    ' restituisce la prima riga da salvare nel file
    Public Function vg4_salvaFilePrimaRiga_(Optional ByVal descrizione As String = "non_presente", _
                                    Optional ByVal oggetto As String = "non_presente", _
                                   Optional ByVal RelFil As Double = 0) As String
        Dim risu As String
        ' With the defaults this gives DOLMENWIN [QuestoProgramma=title]
        ' [Descrizione=non_presente] [Oggetto=non_presente] [ReleaseDolmen=18]
        ' [ReleaseQuestoFile=0], where Val("18") turns the release into the number 18.
        risu = "DOLMENWIN" & _
                " [QuestoProgramma=" & ge2_TITOLOPROG & "]" & _
                " [Descrizione=" & descrizione & "]" & _
                " [Oggetto=" & oggetto & "]" & _
                " [ReleaseDolmen=" & Val("18") & "]" & _
                " [ReleaseQuestoFile=" & RelFil & "]"
        vg4_salvaFilePrimaRiga_ = risu
    End Function

    'se la variabile traceattivo è attiva, crea il file ausiliario

    Public Sub vg4_tracesis_inizzializza(Optional ByVal cartella As String = "", Optional ByRef ritorno As Integer = 1)

        ritorno = 1
        ' When tracing is off, ritorno stays 1 and no file is touched.
        If vg4_traceAttivo = 0 Then
            Exit Sub
        End If

        If cartella = "" Then
            cartella = ge2_dir.dirTem
        End If

        Dim nomfil As String
        nomfil = cartella & "\" & ge2_INIFILE & "_tracesis.log"

        Try
            ' Opening without append truncates any earlier log, so each call restarts it with a
            ' header holding the program title and the current time.
            Using sw As StreamWriter = New StreamWriter(nomfil)
                'scrive le prime righe
                sw.WriteLine(ge2_TITOLOPROG & "  " & Now.ToString)
                sw.Close()
            End Using
        Catch e As Exception
            MsgBox("Errore in scrittura del file " & nomfil & Chr(13) & _
                   "Messaggio: " & e.Message, _
                   MsgBoxStyle.Exclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try
    End Sub

    'aggiunge informazioni in coda al file temporaneo
    Public Sub vg4_tracesis_agg(ByVal testo As String, Optional ByVal descrizione As String = "Generico", _
                                Optional ByVal cartella As String = "", Optional ByRef ritorno As Integer = 1)


        ' ritorno is assigned only after this check, so with tracing off the caller's ByRef
        ' variable keeps its value.
        If vg4_traceAttivo = 0 Then
            Exit Sub
        End If

        If cartella = "" Then
            cartella = ge2_dir.dirTem
        End If

        Dim nomfil As String
        nomfil = cartella & "\" & ge2_INIFILE & "_tracesis.log"

        ritorno = 1

        Try
            ' Append mode adds to the log created by vg4_tracesis_inizzializza, and creates the
            ' file if it does not exist.
            Using sw As StreamWriter = New StreamWriter(nomfil, True)
                SalvaDatoFile(sw, testo, descrizione, "")
                sw.Close()
            End Using
        Catch e As Exception
            MsgBox("Errore in scrittura del file " & nomfil & Chr(13) & _
                   "Messaggio: " & e.Message, _
                   MsgBoxStyle.Exclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try
    End Sub

    ' DEFINISCE LA FINESTRA (O LA PRESENZA O MENO) DI EDIT DELLE STAMPE
    Public Sub vg3_settaEditorStampe(Optional ByVal edStampe As String = "")
        Dim nomfil As String = ""

        ' An editor passed in explicitly wins over dolmen.ini and also skips the existence check
        ' below.
        If edStampe <> "" Then
            vg3_editStampe = edStampe
            Exit Sub
        End If

        nomfil = ge2_dir.dirimp & "\dolmen.ini"

        ' nomfil is reused here: it goes in as the ini path and, when MENU.editor is found, comes
        ' out as the editor path, in which (windir) is then replaced by the Windows directory from
        ' the environment.
        If impostazionesufile_(nomfil, "MENU.editor", nomfil, "", 0, " ") = 1 Then
            'sostituisce le variabili

            sostituisci_stringa(nomfil, "(windir)", Environment.GetEnvironmentVariable("windir"), 0, 0, 1, 0)
        Else
            nomfil = Environment.GetEnvironmentVariable("windir") & "\notepad.exe"
        End If
        ' verifica l'esistenza del file
        If Dir(nomfil) = "" Then
            ' When Dir finds nothing at the chosen path, explorer.exe is used as the last
            ' fallback.
            nomfil = "explorer.exe"
        End If

        vg3_editStampe = Trim(nomfil)

    End Sub

    'Lancia la finestra di NOTEPAD  on senza modifca
    Public Sub vg3_lanciaBloccoNote(ByVal nomfil As String, Optional ByVal soloSeEsiste As Integer = 0)

        'finestra di blocco note
        If soloSeEsiste = 1 Then
            ' With soloSeEsiste = 1 the file must exist first, and the missing path is shown as
            ' the title of the message box.
            If Dir(nomfil) = "" Then
                'file inesistente
                MsgBox("File inesistente.", MsgBoxStyle.Exclamation, nomfil)
                Exit Sub
            End If
        End If
        If vg3_editStampe <> "" Then
            Dim argomenti As String = nomfil
            ' The path is quoted unless it already starts with a quote, so a path with spaces
            ' reaches the editor as one argument.
            If argomenti IsNot Nothing AndAlso Not argomenti.StartsWith(Chr(34)) Then
                argomenti = Chr(34) & argomenti & Chr(34)
            End If
            Call Process.Start(vg3_editStampe, argomenti)
        Else
            MsgBox("Nessun editor previsto per la visualizzazione delle stampe!", MsgBoxStyle.Exclamation, ge2_TITOLOPROG)

        End If


    End Sub
End Module
