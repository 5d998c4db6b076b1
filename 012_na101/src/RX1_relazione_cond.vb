Imports System.IO

''' <summary>
''' The writer is held in this object, so RX5_apertura_file must run before any RX5_ins_ call and
''' RX5_chiusura_file after the last one.
''' </summary>
Public Class RX1_relazione_cond
    '********************************************************
    '*   GESTIONE DEL FILE DI DOCUMENTAZIONE
    '*   tramite il comando dtrc 0004 della 99.dat si aprirˆ
    '*   il file tmp
    '*   L'documentazione presenter… le classi di gestione di testo:
    '*   titoli (capitoli),testo comune
    '*
    '********************************************************
    'FILE DI DOCUMENTAZIONE
    Private RX3_pf1 As StreamWriter
    ''' <summary>
    ''' This is the value RX5_ins_impostatab_fine restores. RX5_impostazioni_iniziali may overwrite
    ''' it.
    ''' </summary>
    Private RX3_vari_txt_tablungh_default As Integer = 8
    ''' <summary>
    ''' This is the tab stop width used by the elenco and tab keys inside braces. It stays 0 until
    ''' RX5_impostazioni_iniziali copies the default, so that call should come before any text using
    ''' those keys.
    ''' </summary>
    Private RX3_vari_txt_tablungh As Integer 'default+inserito
    ''' <summary>
    ''' The same width is used for centring titles and for wrapping and justifying text.
    ''' </summary>
    Private RX3_vari_nroc As Integer = 80 'numero caratteri riga
    ''' <summary>
    ''' 1 centres the title. Any other value writes it as given, untrimmed.
    ''' </summary>
    Private RX3_tit1_posi As Integer = 1 'posizione titolo1 (centrato o sinitra)
    Private RX3_tit2_posi As Integer = 1 '       "        2
    '************************************************************************
    'gestione file complesso.
    Function RX5_nomefile_tmp_(Optional ByVal tipofile As Integer = -1) As String
        '*   tipofile
        '*       1=rtf
        '*       0=xml
        '*       -1=txt (default)

        RX5_nomefile_tmp_ = p_gest.gest.Gestionale.ge2_dir.dirTem & "\" & p_gest.gest.Gestionale.ge2_INIFILE & "_tmp" & ".txt"
    End Function
    '************************************************************************
    Public Sub RX5_apertura_file(ByRef ritorno As Integer)
        'apre la documentazione per utilizzarla poi con le funzioni successive

        Dim nomefilecompleto As String = RX5_nomefile_tmp_()
        ' Success is assumed first and only the Catch path sets 0, so callers should not write
        ' when it returns 0.
        ritorno = 1

        Try
            ' Any existing file is deleted first, so each opening starts an empty report.
            If Dir(nomefilecompleto) <> "" Then
                Kill(nomefilecompleto)
            End If
            RX3_pf1 = New StreamWriter(nomefilecompleto)
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomefilecompleto & vbCr & _
                   "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            If Not RX3_pf1 Is Nothing Then
                RX3_pf1.Close()
            End If
            Exit Sub
        End Try
    End Sub
    '************************************************************************
    Public Sub RX5_chiusura_file()
        'chiusura file documentazione.
        RX3_pf1.Close()

    End Sub

    '******************************************************************************
    Public Sub RX5_impostazioni_iniziali(Optional ByVal vari_txt_tablungh As Integer = -1, _
           Optional ByVal tit1_posi As Integer = -1, Optional ByVal tit2_posi As Integer = -1, _
           Optional ByVal tesg_nroc As Integer = -1)
        'impostazione della dimensione del blocco di testo normale gestito da Ins_testo
        'nel caso dell'utile in questione il font č courier11 quindi larghezza carattere =11*0,0044" = 0.0484"
        'tesg_nroc =numero di caratteri presenti in una riga quando si utilizza Courier 11 e normalmente A4 300mm = 294 
        If vari_txt_tablungh <> -1 Then
            RX3_vari_txt_tablungh_default = vari_txt_tablungh
        End If
        If tit1_posi <> -1 Then
            RX3_tit1_posi = tit1_posi
        End If
        If tit2_posi <> -1 Then
            RX3_tit2_posi = tit2_posi
        End If
        If tesg_nroc <> -1 Then
            RX3_vari_nroc = tesg_nroc
        End If
        'impostazioni iniziali.
        RX3_vari_txt_tablungh = RX3_vari_txt_tablungh_default

    End Sub

    '******************************************************************************
    Public Sub RX5_ins_titolo1(ByVal stringa As String, Optional ByVal numerodiparincoda As Integer = 1)
        'inserimento titolo 1
        Dim newstringa As String
        Dim i As Integer
        ' stringa is passed ByRef, so brace blocks are replaced before centring and the padding
        ' counts the substituted text.
        RX6_rtf_eccezioni_base(stringa)
        newstringa = RX6_txt_posizione_(stringa, RX3_tit1_posi)
        ' WriteLine already ends the title, so the loop adds numerodiparincoda - 1 breaks. 3 gives
        ' two extra breaks, and 1 or less gives none.
        For i = 0 To numerodiparincoda - 2
            newstringa = newstringa & vbCrLf
        Next

        RX3_pf1.WriteLine(newstringa)

    End Sub

    '******************************************************************************
    Public Sub RX5_ins_titolo2(ByVal stringa As String, Optional ByVal numerodiparincoda As Integer = 1)
        'inserimento titolo 2
        Dim i As Integer
        Dim newstringa As String
        RX6_rtf_eccezioni_base(stringa)
        newstringa = RX6_txt_posizione_(stringa, RX3_tit2_posi)
        For i = 0 To numerodiparincoda - 2
            newstringa = newstringa & vbCrLf
        Next

        RX3_pf1.WriteLine(newstringa)

    End Sub

    '******************************************************************************
    Public Sub RX5_ins_testo(ByVal stringa As String, Optional ByVal numerodicambiparincoda As Integer = 1)
        'inserimento testo
        ' se viene posta come prima parola la parola tab e dopo il simbolo = 
        ' verra considerata la tabulazione successiva

        Dim tabulazione As Integer
        Dim newstringa As String
        Dim i As Integer
        ' The tab key is read before the braces are replaced. Any nonzero value skips wrapping and
        ' justification.
        tabulazione = Val(VarBan.VarieBanali.estraistringadiretto_(stringa, "tab", "", 0, 0))
        RX6_rtf_eccezioni_base(stringa)
        If tabulazione = 0 Then
            newstringa = RX6_format_lungh_stringa_base_(stringa)
        Else
            newstringa = stringa
        End If
        ' Write does not end the line, so every line end comes from this loop. 0 leaves the next
        ' output on the same line.
        For i = 0 To numerodicambiparincoda - 1
            newstringa = newstringa & vbCrLf
        Next
        RX3_pf1.Write(newstringa)


    End Sub
    '******************************************************************************
    Public Sub RX5_ins_tabella(ByVal stringa As String, _
                                Optional ByVal numerodicambiparincoda As Integer = 1, _
                                Optional ByVal nongestirelaposizione As Integer = 0)
        'inserimento testo
        ' se viene posta come prima parola la parola tab e dopo il simbolo = 
        ' verra considerata la tabulazione successiva
        ' adatta a file apertura riga per riga.

        Dim newstringa As String
        Dim i As Integer
        RX6_rtf_eccezioni_base(stringa)
        ' Nothing is wrapped or justified here, so columns built with tab stops stay aligned.
        newstringa = stringa
        For i = 0 To numerodicambiparincoda - 1
            newstringa = newstringa & vbCrLf
        Next
        RX3_pf1.Write(newstringa)

    End Sub

    '************************************************************************
    Private Function RX6_txt_posizione_(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim newstringa As String
        If posizione = 1 Then
            newstringa = Trim(stringa)
            If RX3_vari_nroc > newstringa.Length Then
                ' The division yields a Double that is converted to Integer with banker's
                ' rounding. Width 80 and a 25 character title give 27.5, so 28 spaces. Only the
                ' left side is padded, and text as long as the line or longer is written trimmed
                ' and unpadded.
                newstringa = Space((RX3_vari_nroc - newstringa.Length) / 2) & newstringa
            End If

        Else
            newstringa = stringa
        End If
        RX6_txt_posizione_ = newstringa

    End Function
    '******************************************************************************
    Public Sub RX5_ins_impostatab_inizio(ByVal txt_tablungh As Integer)
        '*   e' utile per la scrittura della tabella nel caso in cui sia gestita 
        '*   con interlinea  fissa.
        '*   Esempio:
        '*   RX5_ins_impostatab_inizio 8
        '*   ossia tabulazione ogni 8 spazi
        '*   utile per una linea di testo del tipo:
        '*   da gunti a ipo              Q=
        '*   tot

        RX3_vari_txt_tablungh = txt_tablungh
    End Sub
    '************************************************************************
    Public Sub RX5_ins_impostatab_fine()
        'vedi RX5_ins_impostatab_inizio
        RX3_vari_txt_tablungh = RX3_vari_txt_tablungh_default
    End Sub
    '************************************************************************
    Public Sub RX5_ins_cambioparagrafo(Optional ByVal numero As Integer = 1)
        Dim i As Integer
        ' Zero or negative counts write nothing.
        For i = 0 To numero - 1
            RX3_pf1.WriteLine("")
        Next
    End Sub
    '******************************************************************************
    Public Sub RX5_ins_cambiolinea(Optional ByVal numero As Integer = 1)
        Dim i As Integer
        For i = 0 To numero - 1
            ' Each pass writes LF and CR, then the writer's own line terminator.
            RX3_pf1.WriteLine(vbLf & vbCr)
        Next
    End Sub

    '************************************************************************
    '*   RX6_rtf_eccezioni_base 
    '*   {}, <> e le sostituisce con la richiesta del txt= oppure msg=

    Private Sub RX6_rtf_eccezioni_base(ByRef stringa As String)
        'elimina eventuali inserimenti rtf-formatterm del tipo {...}
        'e la sostituisce con la richiesta del txt= oppure msg=
        '   Nella variabile di ambiente rtf è possibile definire se si richiama la documentazione
        '   o se viene richiamato testo diverso.
        Dim virgolette_inizio As Integer
        Dim virgolette_fine As Integer
        Dim trovata As Integer
        Dim trova As Integer
        Dim stringagraffa As String
        Dim stringagraffasostituita As String

        ' Each "{...}" block is replaced by the result of RX6_rtf_eccezioni_nucleo_. An unmatched
        ' "{" ends processing and leaves the rest as it is.
        virgolette_inizio = InStr(stringa, "{")
        trova = 0
        Do While virgolette_inizio <> 0
            ' trovata is relative to the text after the "{". For "a{bc}d" the "{" is at 2, trovata
            ' is 3, the "}" is at 5, and the content is "bc".
            trovata = InStr(Right(stringa, stringa.Length - virgolette_inizio), "}")
            If trovata = 0 Then
                Exit Do
            End If
            virgolette_fine = virgolette_inizio + trovata
            If virgolette_fine <= virgolette_inizio Then
                Exit Sub
            End If
            stringagraffa = Mid(stringa, virgolette_inizio + 1, virgolette_fine - virgolette_inizio - 1)

            ' The brace position is passed so a tab key can subtract the characters already on the
            ' line.
            stringagraffasostituita = RX6_rtf_eccezioni_nucleo_(stringagraffa, virgolette_inizio)

            stringa = Left(stringa, virgolette_inizio - 1) & stringagraffasostituita & Right(stringa, Len(stringa) - virgolette_fine)

            ' The next search runs on the substituted string from just after the old "{" position,
            ' so the inserted text is searched too.
            trovata = InStr(Right(stringa, stringa.Length - virgolette_inizio), "{")
            If trovata = 0 Then
                Exit Do
            End If
            virgolette_inizio = virgolette_inizio + trovata
        Loop
    End Sub

    '******************************************************************************
    Private Function RX6_rtf_eccezioni_nucleo_(ByVal str1 As String, _
                                              ByVal posizioneaperturagraffa As Integer) _
                                              As String
        '   La stringa str1 di ingresso puo' essere sostituita 
        '   dalla procedura premettendo la scritta:
        '   txt=.....
        '   La stringa str1 viene riscritta sulla variabile di ritorno se non sono 
        '   previste sostituzioni col codice txt=
        '   La variabile di ritorno e' quella don e cessa.
        Dim stringa1, uuu, par1 As String
        RX6_rtf_eccezioni_nucleo_ = ""
        stringa1 = ""
        uuu = ""
        par1 = ""

        stringa1 = VarBan.VarieBanali.estraistringadiretto_(str1, "txt", "", 0, 1)
        RX6_rtf_eccezioni_nucl_txt_(str1, stringa1, posizioneaperturagraffa)
        RX6_rtf_eccezioni_nucleo_ = stringa1

    End Function
    '******************************************************************************
    Private Sub RX6_rtf_eccezioni_nucl_txt_(ByVal strtot As String, ByRef strbase As String, _
                                           ByVal posizioneaperturagraffa As Integer)
        Dim i As Integer
        Dim elenco$
        Dim formatterm$
        elenco = ""
        formatterm = ""
        'se esiste la variabile di ambiente elenco
        'al testo viene inserito un "-" ad inzio riga
        If Val(VarBan.VarieBanali.estraistringadiretto_(strtot, "elenco", "", 0, 0)) = 1 Then
            ' The dash plus tab width minus one spaces puts the text on the first tab stop. With
            ' width 8 that is "-" and 7 spaces.
            strbase = "-" & Space(RX3_vari_txt_tablungh - 1) & strbase
        End If

        i = Val(VarBan.VarieBanali.estraistringadiretto_(strtot, "tab", "", 0, 0))
        If i > 0 Then
            ' This pads to column n times the tab width, less the characters before the "{".
            ' tab=2, width 8 and the brace at position 5 give 16 - 4 = 12 spaces. Math.Max keeps
            ' Space from getting a negative count, and these spaces go in front of any elenco
            ' dash.
            i = Math.Max(i * RX3_vari_txt_tablungh - (posizioneaperturagraffa - 1), 0)
            strbase = Space(i) & strbase
        End If

    End Sub
    '************************************************************************
    Private Sub RX6_format_lungh_stringa_nucleo(ByVal strini As String, ByRef nrosudd As Integer, ByVal strsudd() As String)
        'suddivide la stringa iniziale in piu stringhe
        Dim i As Integer
        ' Every piece is justified, including the last one.
        RX6_format_lungh_stringa_suddividi(strini, nrosudd, strsudd)
        For i = 0 To nrosudd - 1
            RX6_format_lungh_stringa_giustifica(strsudd(i))
        Next


    End Sub


    '************************************************************************
    Private Sub RX6_format_lungh_stringa_giustifica(ByRef stringa As String)
        Dim i As Integer = 0
        Dim nrospazi As Integer = 0

        While i < stringa.Length
            ' The loop stops as soon as the width is reached. Gaps are widened left to right in
            ' one pass, so a short piece may stay short and the left gaps end up wider.
            If stringa.Length >= RX3_vari_nroc Then Exit Sub
            i = i + 1
            If Mid(stringa, i, 1) = " " Then
                ' Only the first space of a run gets a partner, so the inserted space is not
                ' widened again. "aa bb" becomes "aa  bb".
                If nrospazi = 0 Then
                    stringa = Left(stringa, i) & " " & Right(stringa, stringa.Length - i)
                    nrospazi = 1
                End If
            Else
                nrospazi = 0
            End If
        End While
    End Sub
    '************************************************************************
    Private Sub RX6_format_lungh_stringa_suddividi _
            (ByVal strini As String, ByRef nrosudd As Integer, ByVal strsudd() As String)
        'suddivide la stringa iniziale in piu stringhe

        Dim inioverflow, ilstring As Integer
        Dim indice As Integer

        nrosudd = 1
        ' The trailing space lets the last word serve as a break point.
        strsudd(0) = strini & " "
        ilstring = 0
        Do
            If strsudd(ilstring) Is Nothing OrElse _
                RTrim(strsudd(ilstring)).Length <= RX3_vari_nroc Then

                ' A piece that fits ends the split. An empty one is dropped from the count.
                strsudd(ilstring) = Trim(strsudd(ilstring))
                If strsudd(ilstring) <> "" Then
                    Exit Do
                End If
                nrosudd = nrosudd - 1
                Exit Sub
            End If
            inioverflow = 0
            For indice = 1 To strsudd(ilstring).Length
                If Mid(strsudd(ilstring), indice, 1) = " " Then
                    ' This is the first space past the width. The break goes at the last space
                    ' seen that still fitted.
                    If indice > RX3_vari_nroc + 1 Then
                        ' If that space lies before column nroc - 30 (50 for width 80), or none
                        ' was seen, splitting is abandoned and the whole text is returned as one
                        ' piece.
                        If inioverflow < RX3_vari_nroc - 30 Then
                            nrosudd = 1
                            strsudd(0) = strini
                            Exit Sub
                        End If
                        nrosudd = nrosudd + 1

                        ' The remainder gets a trailing space back for its own pass.
                        strsudd(nrosudd - 1) = _
                            Trim(Right(strsudd(ilstring), _
                            strsudd(ilstring).Length - inioverflow)) & " "
                        strsudd(ilstring) = Microsoft.VisualBasic.Left(strsudd(ilstring), _
                            inioverflow - 1)
                        Exit For
                    Else
                        inioverflow = indice
                    End If
                End If
            Next
            strsudd(ilstring) = RTrim(strsudd(ilstring))
            ilstring = ilstring + 1
        Loop While ilstring <= 9

    End Sub


    '************************************************************************
    Private Function RX6_format_lungh_stringa_base_(ByVal stringa As String) As String
        '325= fogli migliori.
        Dim i, nrosudd As Integer

        ' This array holds indices 0 to 10.
        Dim temp(10) As String
        RX6_format_lungh_stringa_base_ = ""

        stringa = RTrim(stringa)
        ' Text within the width is returned unchanged, without justification.
        If stringa.Length <= RX3_vari_nroc Then Return stringa
        RX6_format_lungh_stringa_nucleo(stringa, nrosudd, temp)
        For i = 0 To nrosudd - 1
            RX6_format_lungh_stringa_base_ = RX6_format_lungh_stringa_base_ & temp(i)
            ' Pieces are joined with line breaks, with none after the last.
            If i < nrosudd - 1 Then RX6_format_lungh_stringa_base_ = RX6_format_lungh_stringa_base_ & vbCrLf
        Next

    End Function

End Class
