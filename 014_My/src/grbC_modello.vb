' Keeps tables of text, linear-dimension and reinforcement styles for one model file in parallel
' arrays, loads them from that file, and writes newly appended styles back into it. gr3_legModello
' fills the arrays and sets both the loaded count (numero) and the current count (numNew) of each
' kind. The lookup functions then search the first numNew entries and append through the aggiungi
' functions when nothing matches. gr3_aggiorna_file_modello rewrites the file, copying loaded
' entries from disk and serializing entries from index numero on, so it must run after
' gr3_legModello on the same file. Failures are reported by setting the ByRef ritorno to 0.
Imports VarBan

Friend Class grbC_modello
#Region "Campi Privati"
    ''' <summary>
    ''' Caption of every message box this class shows on read or update errors.
    ''' </summary>
    Private TITOLOLOC As String = "MODELLO DOLMENPLAN"
    ''' <summary>
    ''' Tolerance used only when matching the text distance of dimension styles; every other field
    ''' is compared exactly.
    ''' </summary>
    Const NULLOLOC_geometria As Double = 0.0000001
#End Region
#Region "Variabili - Costanti globali"
    '   Tabella progetto
    Public Const GR1001 As Integer = 30   'n.max stili testo
    ''' <summary>
    ''' These constants are array upper bounds, so each table below has bound + 1 slots, e.g. 21 for
    ''' dimension styles; the same constants are the limits passed to controlloDimMax_ and
    ''' incrIndice_.
    ''' </summary>
    Public Const GR1002 As Integer = 20    'n.max stili cotatura lineare
    Public Const GR1003 As Integer = 20    'n.max stili designazione di composizione armatura


#End Region
#Region "Campi Pubblici"
    ''' <summary>
    ''' Path that is both read by gr3_legModello and overwritten by gr3_aggiorna_file_modello; its
    ''' base name also names the temporary file.
    ''' </summary>
    Public gr2_nomfilModello As String
    ''' <summary>
    ''' Read from the second file line; the update copies that line unchanged, so changes made here
    ''' in memory are not saved.
    ''' </summary>
    Public gr2_scala As Double
    ''' <summary>
    ''' Stored through CInt, so a fractional value in the file is rounded to the nearest integer,
    ''' ties to even (2.5 becomes 2, 3.5 becomes 4).
    ''' </summary>
    Public gr2_unita As Double
    '   Stili testo
    Public gr2_stt_numero As Integer
    ''' <summary>
    ''' Index i in every gr2_stt_ array describes the same style; entries 0 to gr2_stt_numero - 1
    ''' come from the file, later ones were appended in memory.
    ''' </summary>
    Public gr2_stt_nome(GR1001) As String
    Public gr2_stt_base(GR1001) As Double
    Public gr2_stt_altez(GR1001) As Double
    Public gr2_stt_slant(GR1001) As Double
    Public gr2_stt_colore(GR1001) As Integer
    Public gr2_stt_font(GR1001) As String
    '   Stili quote lineari
    Public gr2_stq_numero As Integer
    ''' <summary>
    ''' Same layout for dimension styles; a font of "1" marks a style loaded with the default-font
    ''' flag.
    ''' </summary>
    Public gr2_stq_nome(GR1002) As String
    Public gr2_stq_stile(GR1002) As String
    Public gr2_stq_base(GR1002) As Double
    Public gr2_stq_altez(GR1002) As Double
    Public gr2_stq_slant(GR1002) As Double
    Public gr2_stq_font(GR1002) As String
    Public gr2_stq_decima(GR1002) As Integer
    Public gr2_stq_disTes(GR1002) As Double
    Public gr2_stq_fatSca(GR1002) As Double
    Public gr2_stq_altBar(GR1002) As Double
    Public gr2_stq_L1m(GR1002) As Double
    Public gr2_stq_L2m(GR1002) As Double
    Public gr2_stq_colTes(GR1002) As Integer
    Public gr2_stq_colLin(GR1002) As Integer
    Public gr2_stq_colMar(GR1002) As Integer
    '   Stili armature
    Public gr2_sta_numero As Integer
    ''' <summary>
    ''' Reinforcement styles are only loaded; no method here appends to them, and the update copies
    ''' their file section unchanged.
    ''' </summary>
    Public gr2_sta_nome(GR1003) As String
    Public gr2_sta_colLin(GR1003) As Integer
    Public gr2_sta_desFe_bas(GR1003) As Double
    Public gr2_sta_desFe_alt(GR1003) As Double
    Public gr2_sta_desFe_sla(GR1003) As Double
    Public gr2_sta_desFe_dtl(GR1003) As Double
    Public gr2_sta_desFe_fon(GR1003) As String
    Public gr2_sta_desFe_col(GR1003) As Integer
    Public gr2_sta_quo_bas(GR1003) As Double
    Public gr2_sta_quo_alt(GR1003) As Double
    Public gr2_sta_quo_sla(GR1003) As Double
    Public gr2_sta_quo_fon(GR1003) As String
    Public gr2_sta_quo_col(GR1003) As Integer
    Public gr2_sta_quo_dtq(GR1003) As Double
    Public gr2_sta_quo_fsc(GR1003) As Double
    '
    Public gr2_stt_numNew As Integer 'n. stili testi
    Public gr2_stq_numNew As Integer 'n. stili quote
    Public gr2_sta_numNew As Integer 'n. stili armature
#End Region
    ''' <summary>
    ''' Only stores the path; the arrays stay empty and the counts zero until gr3_legModello runs.
    ''' </summary>
    Sub New(ByVal nomfilModello As String)
        gr2_nomfilModello = nomfilModello
    End Sub
#Region "Funzioni pubbliche stili testo      gr3_.."
    ''' <summary>
    ''' Returns the index of the first text style whose name, height, colour and slant all match,
    ''' appending a new one otherwise. Base and font are not compared, so they matter only when a
    ''' style is created. On failure ritorno is 0 and the Integer result is Nothing, i.e. 0, which
    ''' is also a valid index, so callers must test ritorno.
    ''' </summary>
    Public Function gr3_puntaStileTesto_(ByVal nome As String _
                                      , ByRef ritorno As Integer _
                                      , Optional ByVal base As Double = 9999 _
                                      , Optional ByVal altez As Double = 2.5 _
                                      , Optional ByVal slant As Integer = 0 _
                                      , Optional ByVal colTes As Integer = 1 _
                                      , Optional ByVal font As String = "Courier New") As Integer

        '   ritorno: indice stile testo da utilizzare

        ritorno = 1

        '   Calcolo indice
        Dim IndiceLoc As Integer = -1
        For i = 0 To gr2_stt_numNew - 1
            ' Both names go through stringaSenzaSpazi_ with 0 before comparison, so the match is
            ' on the transformed names, not the raw text.
            If stringaSenzaSpazi_(gr2_stt_nome(i), 0) = stringaSenzaSpazi_(nome, 0) Then
                ' A colour mismatch falls through to Next just as the Continue For branches do, so
                ' the first entry equal on all four fields wins.
                If gr2_stt_altez(i) <> altez Then Continue For
                If gr2_stt_colore(i) = colTes Then
                    If gr2_stt_slant(i) <> slant Then Continue For
                    IndiceLoc = i
                    Exit For
                End If
            End If
        Next

        ' Example: asking for height 3.5 when the only same-named style has height 2.5 appends a
        ' new entry rather than reusing it.
        If IndiceLoc = -1 Then
            '   Stile nuovo
            IndiceLoc = gr3_aggiungiStileTesto_(nome, ritorno, base, altez, slant, colTes, font)
            If ritorno = 0 Then Return Nothing
        End If

        Return IndiceLoc

    End Function
    ''' <summary>
    ''' Appends without searching, so a direct call can duplicate a style the lookup would have
    ''' found. A base of 9999 means derive it from height as altez / 1.111 rounded to 2 decimals:
    ''' height 2.5 gives 2.2502… and so a base of 2.25.
    ''' </summary>
    Public Function gr3_aggiungiStileTesto_(ByVal nome As String _
                                      , ByRef ritorno As Integer _
                                      , Optional ByVal base As Double = 9999 _
                                      , Optional ByVal altez As Double = 2.5 _
                                      , Optional ByVal slant As Integer = 0 _
                                      , Optional ByVal colTes As Integer = 1 _
                                      , Optional ByVal font As String = "Courier New") As Integer

        '   ritorno: indice stile testo da utilizzare

        If base = 9999 Then base = Math.Round(altez / 1.111, 2)

        '   controllo n.max
        ritorno = incrIndice_(gr2_stt_numNew, GR1001, "stili testi", 1, 0)
        ' When the GR1001 limit is reached, nothing is stored and the result is Nothing (0).
        If ritorno = 0 Then Return Nothing

        ' The style is stored at gr2_stt_numNew - 1, read after incrIndice_ returns, and that slot
        ' is the returned index; because it is at least gr2_stt_numero, the update serializes it
        ' from these arrays.
        gr2_stt_nome(gr2_stt_numNew - 1) = nome
        gr2_stt_base(gr2_stt_numNew - 1) = base
        gr2_stt_altez(gr2_stt_numNew - 1) = altez
        ' The Integer slant is widened into the Double array, so the lookup's exact comparison
        ' with an integer slant works.
        gr2_stt_slant(gr2_stt_numNew - 1) = slant
        gr2_stt_colore(gr2_stt_numNew - 1) = colTes
        gr2_stt_font(gr2_stt_numNew - 1) = font

        Return gr2_stt_numNew - 1

    End Function

#End Region
#Region "Funzioni pubbliche stili quote       gr3_.."
    ''' <summary>
    ''' Sentinels mean "any": altez 9999, disTes 9999, decima -1, colTes -1 and colLin -1 match
    ''' every stored value. Stile, base, slant, font, fatSca, altBar, L1m, L2m and colMar are never
    ''' compared, so they count only when a new style is appended.
    ''' </summary>
    Public Function gr3_puntaStileQuota_(ByVal nome As String _
                                      , ByRef ritorno As Integer _
                                      , Optional ByVal stile As String = "C" _
                                      , Optional ByVal base As Double = 9999 _
                                      , Optional ByVal altez As Double = 9999 _
                                      , Optional ByVal slant As Integer = 0 _
                                      , Optional ByVal font As String = "Courier New" _
                                      , Optional ByVal decima As Integer = -1 _
                                      , Optional ByVal disTes As Double = 9999 _
                                      , Optional ByVal fatSca As Double = 1 _
                                      , Optional ByVal altBar As Double = -1 _
                                      , Optional ByVal L1m As Double = -1 _
                                      , Optional ByVal L2m As Double = -1 _
                                      , Optional ByVal colTes As Integer = -1 _
                                      , Optional ByVal colLin As Integer = -1 _
                                      , Optional ByVal colMar As Integer = -1) As Integer

        '   ritorno: indice stile quota da utilizzare

        ritorno = 1

        '   Calcolo indice
        Dim IndiceLoc As Integer = -1
        For i = 0 To gr2_stq_numNew - 1
            If stringaSenzaSpazi_(gr2_stq_nome(i), 0) = stringaSenzaSpazi_(nome, 0) Then
                ' Example: with altez left at 9999, a same-named style of height 3.0 can still
                ' match on the remaining fields.
                If altez <> 9999 Then
                    If gr2_stq_altez(i) <> altez Then Continue For
                End If
                If colTes = -1 OrElse gr2_stq_colTes(i) = colTes Then
                    If decima = -1 OrElse gr2_stq_decima(i) = decima Then
                        If disTes <> 9999 Then
                            ' Distances are often stored as rounded derived values, so they are
                            ' compared within the tolerance; a requested 1.25 still matches a
                            ' stored 1.2500000001.
                            If Math.Abs(gr2_stq_disTes(i) - disTes) > NULLOLOC_geometria Then
                                Continue For
                            End If
                        End If
                        If colLin = -1 OrElse gr2_stq_colLin(i) = colLin Then
                            IndiceLoc = i
                            Exit For
                        End If
                    End If
                End If
            End If
        Next

        ' Before appending, the "any" sentinels become concrete values: height 2.5, 1 decimal,
        ' text colour 1 and line colour 2, the same defaults the append function declares. The
        ' remaining 9999 and -1 values are resolved there.
        If IndiceLoc = -1 Then
            '   Stile nuovo
            If altez = 9999 Then altez = 2.5
            If decima = -1 Then decima = 1
            If colTes = -1 Then colTes = 1
            If colLin = -1 Then colLin = 2
            IndiceLoc = gr3_aggiungiStileQuota_(nome, ritorno, stile, base, altez, slant, font, decima _
                     , disTes, fatSca, altBar, L1m, L2m, colTes, colLin, colMar)
            If ritorno = 0 Then Return Nothing
        End If

        Return IndiceLoc

    End Function
    ''' <summary>
    ''' Derives every unspecified value from the height. With height 2.5 and all defaults: base
    ''' 2.25, disTes 1.25, altBar 2.5, L1m 0.5, L2m 2.5, and colMar equal to colLin (2).
    ''' </summary>
    Public Function gr3_aggiungiStileQuota_(ByVal nome As String _
                                      , ByRef ritorno As Integer _
                                      , Optional ByVal stile As String = "C" _
                                      , Optional ByVal base As Double = 9999 _
                                      , Optional ByVal altez As Double = 2.5 _
                                      , Optional ByVal slant As Integer = 0 _
                                      , Optional ByVal font As String = "Courier New" _
                                      , Optional ByVal decima As Integer = 1 _
                                      , Optional ByVal disTes As Double = 9999 _
                                      , Optional ByVal fatSca As Double = 1 _
                                      , Optional ByVal altBar As Double = -1 _
                                      , Optional ByVal L1m As Double = -1 _
                                      , Optional ByVal L2m As Double = -1 _
                                      , Optional ByVal colTes As Integer = 1 _
                                      , Optional ByVal colLin As Integer = 2 _
                                      , Optional ByVal colMar As Integer = -1) As Integer

        '   ritorno: indice stile quota da utilizzare

        If base = 9999 Then base = Math.Round(altez / 1.111, 2)

        ' Computed from the final height, like base, and rounded to 2 decimals; L1m below is not
        ' rounded.
        If disTes = 9999 Then disTes = Math.Round(altez / 2, 2)

        ' Marker colour follows line colour unless it is given.
        If colMar = -1 Then colMar = colLin

        If altBar = -1 Then altBar = altez
        If L1m = -1 Then L1m = altez / 5
        If L2m = -1 Then L2m = altez

        '   controllo n.max
        ritorno = incrIndice_(gr2_stq_numNew, GR1002, "stili quote", 1, 0)
        ' When the GR1002 limit is reached, nothing is stored and the result is Nothing (0).
        If ritorno = 0 Then Return Nothing

        ' Stored at gr2_stq_numNew - 1, which is the returned index, so the update writes this
        ' style in the seven-line new-style layout.
        gr2_stq_nome(gr2_stq_numNew - 1) = nome
        gr2_stq_stile(gr2_stq_numNew - 1) = stile
        gr2_stq_base(gr2_stq_numNew - 1) = base
        gr2_stq_altez(gr2_stq_numNew - 1) = altez
        gr2_stq_slant(gr2_stq_numNew - 1) = slant
        gr2_stq_font(gr2_stq_numNew - 1) = font
        gr2_stq_decima(gr2_stq_numNew - 1) = decima
        gr2_stq_disTes(gr2_stq_numNew - 1) = disTes
        gr2_stq_fatSca(gr2_stq_numNew - 1) = fatSca
        gr2_stq_altBar(gr2_stq_numNew - 1) = altBar
        gr2_stq_L1m(gr2_stq_numNew - 1) = L1m
        gr2_stq_L2m(gr2_stq_numNew - 1) = L2m
        gr2_stq_colTes(gr2_stq_numNew - 1) = colTes
        gr2_stq_colLin(gr2_stq_numNew - 1) = colLin
        gr2_stq_colMar(gr2_stq_numNew - 1) = colMar

        Return gr2_stq_numNew - 1

    End Function

#End Region
#Region "File di progetto                    gr3_.."
    ''' <summary>
    ''' Streams the model file into a temporary file, keeping each loaded line as read and inserting
    ''' appended text and dimension styles after the loaded ones, then copies the temporary file
    ''' over the original. The file's counts must equal gr2_stt_numero and gr2_stq_numero, so
    ''' gr3_legModello must have loaded this file first. There is no exception handling here, so I/O
    ''' errors propagate to the caller.
    ''' </summary>
    Public Sub gr3_aggiorna_file_modello(ByRef ritorno As Integer)
        '------------------------------------------------------------
        '
        '           AGGIORNAMENTO FILE DI MODELLO
        '
        '   OUTPUT
        '       RITORNO
        '
        '--------------------------------------------------------------------------
        '
        '   METODO        Creazione nuovo file .tmp
        '                 copia del file .tmp sul file di modello
        '
        '--------------------------------------------------------------------------
        Dim i, nrecord As Integer

        Dim stringa As String = ""
        Dim stringa_file As String = ""

        Dim stringa1 As String = ""
        Dim stringa2 As String = ""
        Dim stringa3 As String = ""
        Dim stringa4 As String = ""
        Dim stringa0 As String = ""

        Dim nomefilTmp As String = nomebase_(gr2_nomfilModello, 0) & ".tmp"

        '
        '   Apertura file originale da cui inserire le righe iniziali e finali 
        '
        Dim fai As New System.IO.StreamReader(Me.gr2_nomfilModello, System.Text.Encoding.Default)
        '
        '   Apertura file temporaneo
        '
        Dim fat As New System.IO.StreamWriter(nomefilTmp, False, System.Text.Encoding.Default)
        '
        '   Righe iniziali fino a STILI TESTI ==>  ..numero..
        stringa = fai.ReadLine
        ' The title and scale lines are copied unchanged.
        fat.WriteLine(stringa)
        '
        stringa = fai.ReadLine
        fat.WriteLine(stringa)
        '
        stringa_file = fai.ReadLine
        nrecord = Valore_(stringa_file, " ")
        ' A count that differs from the loaded one aborts through Err_ before anything is copied
        ' over the original.
        If nrecord <> gr2_stt_numero Then
            MsgBox("Lettura del file :" & vbCr _
                & gr2_nomfilModello & vbCr _
                & "Numero di stili testo non corretto.", MsgBoxStyle.Exclamation, TITOLOLOC)
            GoTo Err_ 'errore
        End If

        ' The header carries the new total; 5 loaded plus 2 appended writes "7  [Stili testi]".
        fat.WriteLine(CStr(gr2_stt_numNew) & "  " & "[Stili testi]")

        ' Loaded styles are copied from the file, three lines each, so in-memory edits to them are
        ' not saved; only indices from gr2_stt_numero on are built from the arrays.
        For i = 0 To gr2_stt_numNew - 1
            '
            If i <= gr2_stt_numero - 1 Then
                '   stile da file
                stringa1 = fai.ReadLine
                stringa2 = fai.ReadLine
                stringa3 = fai.ReadLine
            Else
                '   Nuovo stile
                stringa1 = gr2_stt_nome(i)
                ' Fields are in the same order gr3_legModello reads them back: base, height,
                ' slant, colour.
                stringa2 = recordperfile_(gr2_stt_base(i), gr2_stt_altez(i), gr2_stt_slant(i), gr2_stt_colore(i), "", 0, 20)
                stringa3 = gr2_stt_font(i)
            End If
            '
            fat.WriteLine(stringa1)
            fat.WriteLine(stringa2)
            fat.WriteLine(stringa3)
        Next

        '   Sezione successiva copiata senza modifiche (gruppi di 4 righe)
        stringa = fai.ReadLine
        fat.WriteLine(stringa)
        ' The count line of this section, followed by four-line groups copied verbatim; the loader
        ' skips the same layout.
        nrecord = Valore_(stringa, " ")
        For i = 0 To nrecord - 1
            stringa = fai.ReadLine
            fat.WriteLine(stringa)
            stringa = fai.ReadLine
            fat.WriteLine(stringa)
            stringa = fai.ReadLine
            fat.WriteLine(stringa)
            stringa = fai.ReadLine
            fat.WriteLine(stringa)
        Next

        '   STILI QUOTE LINEARI
        stringa1 = fai.ReadLine
        nrecord = Valore_(stringa1, " ")
        If nrecord <> gr2_stq_numero Then
            MsgBox("Lettura del file :" & vbCr _
                & gr2_nomfilModello & vbCr _
                & "Numero di stili quota non corretto.", MsgBoxStyle.Exclamation, TITOLOLOC)
            GoTo Err_ 'errore
        End If

        fat.WriteLine(CStr(gr2_stq_numNew) & "  " & "[Stili quote]")

        ' Each dimension style: name, stile, a line whose first field is a font flag, an optional
        ' font line, then decimals/distance/scale, bar/L1m/L2m and the three colours.
        For i = 0 To gr2_stq_numNew - 1
            '
            If i <= gr2_stq_numero - 1 Then
                '   stile letto da file
                stringa1 = fai.ReadLine
                stringa2 = fai.ReadLine
                stringa3 = fai.ReadLine
                Dim stringa3bis As String = stringa3
                nrecord = Valore_(stringa3bis, " ")
                ' A flag of 0 means an explicit font line follows, and it is copied; the loader
                ' reads a font line for any flag other than 1.
                If nrecord = 0 Then
                    stringa_file = fai.ReadLine
                End If
                stringa4 = fai.ReadLine
                stringa0 = fai.ReadLine
                stringa = fai.ReadLine
            Else
                '   Nuovo stile
                nrecord = 0
                stringa1 = gr2_stq_nome(i)
                stringa2 = gr2_stq_stile(i)
                stringa3 = recordperfile_(nrecord, gr2_stq_base(i), gr2_stq_altez(i), gr2_stq_slant(i), "", 0, 20)
                stringa_file = gr2_stq_font(i)
                stringa4 = recordperfile_(gr2_stq_decima(i), gr2_stq_disTes(i), gr2_stq_fatSca(i), "", "", 0, 20)
                stringa0 = recordperfile_(gr2_stq_altBar(i), gr2_stq_L1m(i), gr2_stq_L2m(i), "", "", 0, 20)
                stringa = recordperfile_(gr2_stq_colTes(i), gr2_stq_colLin(i), gr2_stq_colMar(i), "", "", 0, 20)
            End If
            '
            fat.WriteLine(stringa1)
            fat.WriteLine(stringa2)
            fat.WriteLine(stringa3)
            ' nrecord drives both branches: the flag read from the file, or 0 for a new style.
            If nrecord = 0 Then fat.WriteLine(stringa_file)
            fat.WriteLine(stringa4)
            fat.WriteLine(stringa0)
            fat.WriteLine(stringa)
        Next

        ' Copies the rest of the file, reinforcement styles included, until ReadLine returns
        ' Nothing at end of file; stringa1 still holds the last name or count line on entry.
        While Not stringa1 Is Nothing
            stringa1 = fai.ReadLine
            If stringa1 IsNot Nothing Then fat.WriteLine(stringa1)
        End While

        fat.Close()
        fai.Close()

        ' Reached only after both streams are closed; the error path never gets here, so the
        ' original stays unchanged.
        FileCopy(nomefilTmp, gr2_nomfilModello)

        Exit Sub
' Only this path assigns ritorno; on success it keeps whatever value the caller passed in.
Err_:
        ritorno = 0
        fat.Close()
        fai.Close()
    End Sub
    ''' <summary>
    ''' Reads the title line, then scale and unit, then the text, skipped, dimension and
    ''' reinforcement sections in file order. The fields of each line come from successive Valore_
    ''' calls on the same string. A count above its limit jumps to Err_lettura with no message from
    ''' this method; any exception shows a message. Both paths set ritorno to 0.
    ''' </summary>
    Public Sub gr3_legModello(ByRef ritorno As Integer)
        '------------------------------------------------------------
        '   Lettura file di Modello
        '--------------------------------------------------------------------
        Dim str, str1 As String
        Dim i, ic, n As Integer
        ritorno = 1
        '
        Try
            Using fai As New System.IO.StreamReader(Me.gr2_nomfilModello)
                '   scala
                str1 = fai.ReadLine
                str = fai.ReadLine
                gr2_scala = Valore_(str, " ")
                gr2_unita = CInt(Valore_(str, " "))
                '   STILI TESTI
                str = fai.ReadLine
                gr2_stt_numero = Valore_(str, " ")

                ' GoTo leaves both the Using and the Try blocks, so the reader is disposed before
                ' Err_lettura runs.
                If controlloDimMax_(gr2_stt_numero, GR1001, "stili testi", 1) = 0 Then GoTo Err_lettura

                ' Three lines per text style: name; base, height, slant, colour; font.
                For i = 0 To gr2_stt_numero - 1
                    str = fai.ReadLine
                    gr2_stt_nome(i) = Trim(str)
                    str = fai.ReadLine
                    gr2_stt_base(i) = Valore_(str, " ")
                    gr2_stt_altez(i) = Valore_(str, " ")
                    gr2_stt_slant(i) = Valore_(str, " ")
                    gr2_stt_colore(i) = Valore_(str, " ")
                    str = fai.ReadLine
                    gr2_stt_font(i) = Trim(str)
                Next i
                '   Sezione successiva saltata (gruppi di 4 righe)
                str = fai.ReadLine
                n = Valore_(str, " ")
                For i = 0 To n - 1
                    str = fai.ReadLine
                    str = fai.ReadLine
                    str = fai.ReadLine
                    str = fai.ReadLine
                Next i

                '   STILI QUOTE
                str = fai.ReadLine
                gr2_stq_numero = Valore_(str, " ")

                If controlloDimMax_(gr2_stq_numero, GR1002, "stili quote", 1) = 0 Then GoTo Err_lettura

                For i = 0 To gr2_stq_numero - 1
                    str = fai.ReadLine
                    gr2_stq_nome(i) = Trim(str)
                    str = fai.ReadLine
                    gr2_stq_stile(i) = Trim(str)
                    str = fai.ReadLine
                    ' The first field is a font flag: 1 stores "1" and no font line follows; any
                    ' other value means the next line holds the font name.
                    ic = Valore_(str, " ")
                    gr2_stq_base(i) = Valore_(str, " ")
                    gr2_stq_altez(i) = Valore_(str, " ")
                    gr2_stq_slant(i) = Valore_(str, " ")
                    If ic = 1 Then  'FONT predefinito
                        gr2_stq_font(i) = "1"
                    Else
                        str = fai.ReadLine
                        gr2_stq_font(i) = Trim(str)
                    End If
                    str = fai.ReadLine
                    gr2_stq_decima(i) = Valore_(str, " ")
                    gr2_stq_disTes(i) = Valore_(str, " ")
                    gr2_stq_fatSca(i) = Valore_(str, " ")
                    str = fai.ReadLine
                    gr2_stq_altBar(i) = Valore_(str, " ")
                    gr2_stq_L1m(i) = Valore_(str, " ")
                    gr2_stq_L2m(i) = Valore_(str, " ")
                    str = fai.ReadLine
                    gr2_stq_colTes(i) = Valore_(str, " ")
                    gr2_stq_colLin(i) = Valore_(str, " ")
                    gr2_stq_colMar(i) = Valore_(str, " ")
                Next i
                '   STILI ARMATURE
                str = fai.ReadLine
                gr2_sta_numero = Valore_(str, " ")

                If controlloDimMax_(gr2_sta_numero, GR1003, "stili armature", 1) = 0 Then GoTo Err_lettura

                For i = 0 To gr2_sta_numero - 1
                    str = fai.ReadLine
                    gr2_sta_nome(i) = Trim(str)
                    str = fai.ReadLine
                    gr2_sta_colLin(i) = Valore_(str, " ")
                    '   Designazione di composizione
                    '       testo
                    str = fai.ReadLine
                    gr2_sta_desFe_bas(i) = Valore_(str, " ")
                    gr2_sta_desFe_alt(i) = Valore_(str, " ")
                    gr2_sta_desFe_sla(i) = Valore_(str, " ")
                    gr2_sta_desFe_dtl(i) = Valore_(str, " ")
                    '       font
                    str = fai.ReadLine
                    ' Reinforcement font lines hold the flag first, then the colour, with the same
                    ' optional font line.
                    ic = Valore_(str, " ")
                    gr2_sta_desFe_col(i) = Valore_(str, " ")
                    If ic = 1 Then  'FONT predefinito
                        gr2_sta_desFe_fon(i) = "1"
                    Else
                        str = fai.ReadLine
                        gr2_sta_desFe_fon(i) = Trim(str)
                    End If
                    '   Quota
                    '       testo
                    str = fai.ReadLine
                    gr2_sta_quo_bas(i) = Valore_(str, " ")
                    gr2_sta_quo_alt(i) = Valore_(str, " ")
                    gr2_sta_quo_sla(i) = Valore_(str, " ")
                    '       font
                    str = fai.ReadLine
                    ic = Valore_(str, " ")
                    gr2_sta_quo_col(i) = Valore_(str, " ")
                    If ic = 1 Then  'FONT predefinito
                        gr2_sta_quo_fon(i) = "1"
                    Else
                        str = fai.ReadLine
                        gr2_sta_quo_fon(i) = Trim(str)
                    End If
                    '       decima quota
                    str = fai.ReadLine
                    ' The first field of this line lands in ic and is not stored.
                    ic = Valore_(str, " ")
                    gr2_sta_quo_dtq(i) = Valore_(str, " ")
                    gr2_sta_quo_fsc(i) = Valore_(str, " ")
                Next i

                fai.Close()
                '
                '   Adegua il numero dei N aggiunti allo stato del file
                gr2_stt_numNew = gr2_stt_numero
                gr2_stq_numNew = gr2_stq_numero
                gr2_sta_numNew = gr2_sta_numero
            End Using
            Return
        Catch eccez As System.Exception
            ritorno = 0
            MsgBox("Errore in lettura del file :" & vbCr _
                   & gr2_nomfilModello & vbCr _
                   & "Try: " & eccez.Message, MsgBoxStyle.Information, TITOLOLOC)
            Exit Sub
        End Try
Err_lettura:
        ritorno = 0
    End Sub
#End Region
End Class
