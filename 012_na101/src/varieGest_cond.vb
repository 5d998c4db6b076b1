' Groups helpers that read settings from the shared p_gest.gest.Gestionale object. They build the
' parameter string passed to launched modules, and they read and build the tagged header line at
' the top of a data file. They also write a trace log switched by vg4_traceAttivo, and choose and
' start an external editor. vg3_settaEditorStampe fills vg3_editStampe, which vg3_lanciaBloccoNote
' then needs. vg4_tracesis_inizzializza starts a fresh log that vg4_tracesis_agg appends to. File
' errors are shown in a message box and reported through a ByRef ritorno set to 0, not thrown.
Imports System.IO

Module varieGest_cond
    ' questo modulo e' stato creato solo per ingannare un compilatore che non riuscivo a gestire

    Public vg3_editStampe As String = ""

    ''' <summary>
    ''' Any nonzero value enables both trace routines; at 0 they return without touching the disk.
    ''' </summary>
    Public vg4_traceAttivo As Integer = 0

    ''' <summary>
    ''' Starts from the pipe-delimited diroot item and hands the string to aggiungi_info once per
    ''' KEY=value item, with the same trailing arguments each time.
    ''' </summary>
    Function vg4_StringaLancioModuli_(ByVal idtempo As String, Optional ByVal dachi As String = "menu", Optional ByVal versioneDemo As Integer = 0) As String
        Dim fcomando As String

        fcomando = vg4_str_root_(0)

        ' The IDC, RCO, IDM and IDT items are added only when ge5_idce is non-empty; with
        ' versioneDemo nonzero, IDM carries "_" in place of ge5_idmi.
        If p_gest.gest.Gestionale.ge5_idce <> "" Then
            VarBan.VarieBanali.aggiungi_info(fcomando, "IDC=" + p_gest.gest.Gestionale.ge5_idce, 1, 0, 1)
            VarBan.VarieBanali.aggiungi_info(fcomando, "RCO=18", 1, 0, 1)
            If versioneDemo = 0 Then
                VarBan.VarieBanali.aggiungi_info(fcomando, "IDM=" + p_gest.gest.Gestionale.ge5_idmi, 1, 0, 1)
            Else
                VarBan.VarieBanali.aggiungi_info(fcomando, "IDM=_", 1, 0, 1)
            End If
            VarBan.VarieBanali.aggiungi_info(fcomando, "IDT=" + idtempo, 1, 0, 1)
        End If

        ' Added in every case, so the callee always gets a dachi item, "menu" by default.
        VarBan.VarieBanali.aggiungi_info(fcomando, "dachi=" + dachi, 1, 0, 1)

        Return fcomando
    End Function

    ''' <summary>
    ''' With diroot C:\x the result is |diroot=C:\x|; apici = 1 wraps it in double quotes so it
    ''' travels as one command-line argument.
    ''' </summary>
    Function vg4_str_root_(Optional ByVal apici As Integer = 0) As String
        Dim doot As String

        doot = "|diroot=" + p_gest.gest.Gestionale.ge2_dir.diroot + "|"

        If apici = 1 Then
            doot = """" + doot + """"
        End If

        Return doot
    End Function

    Sub vg4_infosu()
        MsgBox("Ditta Esempio" & vbCr & "Via Esempio, 1" & vbCr & "00000 - CITTA" & vbCr & "Tel. 000/000.00.00" & vbCr & "Fax. 000/000.00.01" & vbCr, vbInformation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
    End Sub

    Sub vg4_infoChiave(ByVal rigacomando As String, Optional ByVal infoagg As Integer = 0)

        Dim IdChiave As String
        ' Looks up the IDC item in the given line, the same key vg4_StringaLancioModuli_ writes.
        IdChiave = VarBan.VarieBanali.estraistringadiretto_(rigacomando, "IDC", "", 0, 0)
        If IdChiave = "" Then
            IdChiave = "Chiave hardware non trovata."
        Else
            IdChiave = "ID chiave:" + vbCr + IdChiave
        End If

        ' Command() is this process's own command line, appended for diagnosis only when infoagg
        ' is 1.
        If infoagg = 1 Then IdChiave = IdChiave + vbCr & vbCr & "command:" & vbCr & Command()

        MsgBox(IdChiave, vbInformation, p_gest.gest.Gestionale.ge2_TITOLOPROG)

    End Sub

    Sub vg4_DatiDaPrimaRiga_(ByVal nomfil As String, _
                      Optional ByRef FenbeRio As Double = 0, _
                      Optional ByRef RelFil As Double = 0, _
                      Optional ByRef oggetto As String = "", _
                      Optional ByRef ritorno As Integer = 1)

        Dim primariga As String = ""
        Dim dato As String = ""

        ' Outputs are reset before reading, so any tag missing from the line leaves its output at
        ' 0 or empty; ritorno becomes 0 only when the file cannot be read.
        FenbeRio = 0
        RelFil = 0
        oggetto = ""

        ritorno = 1
        Try
            Using sr_temp As New StreamReader(nomfil)
                ' Only the first line matters; every tag below is searched within it.
                primariga = sr_temp.ReadLine
                sr_temp.Close()
            End Using
        Catch ex As Exception
            MsgBox("Errore in lettura del file " & nomfil & vbCr _
             & "Messaggio: " & ex.Message,
             vbExclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try

        ' riporta tutti i dati che trova. Al programma chiamante la decisione da prendere

        'nella riga compare "[ReleaseDolmen=ab-cdef]" )
        '                   "[ReleaseQuestoFile=ab-cdef]" )
        '                   "[oggetto=xxxxx]" )
        Dim risu As Integer
        ' A "RELEASE" tag takes precedence. "ReleaseDolmen" is looked at only when it is absent,
        ' and both go into FenbeRio.
        risu = VarBan.VarieBanali.estraistringadatesto_(primariga, "RELEASE", dato, "=", "[]", 0)
        If risu = 1 Then
            FenbeRio = Val(dato)
        Else
            risu = VarBan.VarieBanali.estraistringadatesto_(primariga, "ReleaseDolmen", dato, "=", "[]", 0)
            If risu = 1 Then
                FenbeRio = Val(dato)
            End If
        End If

        ' Each tag is looked up on its own, so their order in the line does not matter; dato is
        ' used only when the lookup reports 1.
        risu = VarBan.VarieBanali.estraistringadatesto_(primariga, "ReleaseQuestoFile", dato, "=", "[]", 0)
        If risu = 1 Then
            RelFil = Val(dato)
        End If

        risu = VarBan.VarieBanali.estraistringadatesto_(primariga, "oggetto", dato, "=", "[]", 0)
        If risu = 1 Then
            oggetto = dato
        End If

    End Sub
    ''' <summary>
    ''' Builds, but does not write, the header line: descrizione "x", oggetto "y", RelFil 2 give
    ''' DOLMENWIN [QuestoProgramma=title] [Descrizione=x] [Oggetto=y] [ReleaseDolmen=18]
    ''' [ReleaseQuestoFile=2].
    ''' </summary>
    Function vg4_salvaFilePrimaRiga_(Optional ByVal descrizione As String = "non_presente", _
                                   Optional ByVal oggetto As String = "non_presente", _
                                   Optional ByVal RelFil As Double = 0) As String


        Dim rigatesto As String

        rigatesto = "DOLMENWIN" _
          & " [QuestoProgramma=" & p_gest.gest.Gestionale.ge2_TITOLOPROG _
           & "] [Descrizione=" & descrizione _
           & "] [Oggetto=" & oggetto _
           & "] [ReleaseDolmen=" & Val("18") _
           & "] [ReleaseQuestoFile=" & RelFil _
           & "]"

        Return rigatesto
    End Function

    Sub vg4_tracesis_inizzializza(Optional ByVal cartella As String = "", _
                              Optional ByRef ritorno As Integer = 1)

        ritorno = 1

        If vg4_traceAttivo = 0 Then Exit Sub

        If cartella = "" Then
            cartella = p_gest.gest.Gestionale.ge2_dir.dirTem
        End If

        Dim nomfile As String
        ' Same path as vg4_tracesis_agg: the folder, a backslash, then the INIFILE name plus
        ' _tracesis.log, with dirTem as the default folder.
        nomfile = cartella + "\" + p_gest.gest.Gestionale.ge2_INIFILE + "_tracesis.log"

        Try
            ' Opened without append, so any earlier log is replaced by a single line holding the
            ' title and the current time.
            Using sw As New StreamWriter(nomfile)
                sw.WriteLine(p_gest.gest.Gestionale.ge2_TITOLOPROG + "  " + Now.ToString)
                sw.Close()
            End Using
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomfile & vbCr _
             & "Messaggio: " & ex.Message,
             vbExclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try

    End Sub
    Sub vg4_tracesis_agg(ByVal testo As String, _
                          Optional ByVal descrizione As String = "Generico", _
                          Optional ByVal cartella As String = "", _
                          Optional ByRef ritorno As Integer = 1)


        ' Exits before ritorno is assigned, so while tracing is off the caller's value is left as
        ' it was.
        If vg4_traceAttivo = 0 Then Exit Sub
        If cartella = "" Then
            cartella = p_gest.gest.Gestionale.ge2_dir.dirTem
        End If

        Dim nomfil As String
        nomfil = cartella + "\" + p_gest.gest.Gestionale.ge2_INIFILE + "_tracesis.log"

        ritorno = 1

        Try
            ' The append flag also creates the file if it is missing, so this works even if the
            ' log was never initialised.
            Using sw As New StreamWriter(nomfil, True)
                VarBan.VarieBanali.SalvaDatoFile(sw, testo, descrizione, "")
                sw.Close()
            End Using
        Catch ex As Exception

            MsgBox("Errore in scrittura del file " & nomfil & vbCr _
             & "Messaggio: " & ex.Message,
             vbExclamation, "DOLMENWIN")
            ritorno = 0
            Exit Sub
        End Try

    End Sub

    Sub vg3_settaEditorStampe(Optional ByVal edStampe As String = "")

        Dim testostringa As String = ""

        ' An explicit editor is stored as given, skipping both the ini lookup and the existence
        ' check below.
        If edStampe <> "" Then
            vg3_editStampe = edStampe
            Exit Sub
        End If

        testostringa = p_gest.gest.Gestionale.ge2_dir.dirimp + "\dolmen.ini"

        Dim sor_status As Integer
        Dim extchar As String = " "
        ' Reads MENU.editor from dolmen.ini in dirimp; the result comes back in testostringa, the
        ' same variable that held the ini path.
        sor_status = VarBan.VarieBanali.impostazionesufile_(testostringa, "MENU.editor", _
                                       testostringa, "", 0, extchar)

        If sor_status = 1 Then

            Dim com_rimpiazzo As String
            Dim com_rimpiazzante As String
            Dim num_occor As Integer
            Dim ritorno As Integer

            ' A literal (windir) token in the configured path is replaced by the WINDIR
            ' environment value.
            com_rimpiazzo = "(windir)"
            com_rimpiazzante = System.Environment.GetEnvironmentVariable("windir")

            num_occor = 0
            ritorno = 0

            Call VarBan.VarieBanali.sostituisci_stringa(testostringa, com_rimpiazzo, com_rimpiazzante, num_occor, ritorno, 1, 0)

        Else
            testostringa = System.Environment.GetEnvironmentVariable("windir") & "\notepad.exe"
        End If

        ' When Dir finds nothing at the chosen path, explorer.exe is used instead, so
        ' vg3_editStampe is never left empty by this route.
        If Dir(testostringa) = "" Then testostringa = "explorer.exe"
        vg3_editStampe = Trim(testostringa)

    End Sub
    ''' <summary>
    ''' Relies on vg3_editStampe being set first by vg3_settaEditorStampe; otherwise only a message
    ''' is shown.
    ''' </summary>
    Sub vg3_lanciaBloccoNote(ByVal nomfil As String, Optional ByVal soloSeEsiste As Integer = 0)
        Dim avvio As System.Diagnostics.Process

        If soloSeEsiste = 1 Then
            If Dir(nomfil) = "" Then
                MsgBox("File inesistente.", vbExclamation, nomfil)
                Exit Sub
            End If
        End If

        If vg3_editStampe <> "" Then

            ' The file name is quoted so a path with spaces reaches the editor as a single
            ' argument.
            avvio = System.Diagnostics.Process.Start(vg3_editStampe, """" & nomfil & """")

        Else
            MsgBox("Nessun editor previsto per la visualizzazione delle stampe!", vbExclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)

        End If

    End Sub


End Module
