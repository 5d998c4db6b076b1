' Interprets a small BASIC-like script, read line by line from a text file, that builds the bar
' and stirrup layout of the member selected by sf2_punast. sf3_esegui loads the rows into
' sf2_cod_testo, cuts trailing comments, flags rows of other levels as skipped in sf3_righeOK,
' then runs the remaining rows in order: DIM/CONST rows declare user variables, IF rows flag the
' branch not taken as skipped, CALL rows go to sf3_sub and other rows containing '=' assign a
' variable. Numeric arguments pass through sf3_valutaespressione_, which substitutes user and
' system variables as text, collapses parentheses and function calls innermost first, and hands
' flat arithmetic to sf3_valutaEsprNumerisecchi_. Module-level arrays keep the rows, variables and
' applicability reasons between these calls, and a ritorno of 0 travels back up the call chain to
' stop the run.
Imports VarBan.VarieBanali

Module SchemaFerri
    ''' <summary>
    ''' Caption for the error boxes of the row loop, the CALL dispatcher, IF handling, matrix lookup
    ''' and file reading.
    ''' </summary>
    Private Const SF1TITOLO As String = "Lettura schemi ferri"
    ''' <summary>
    ''' Tolerance for every comparison in sf3_valutatest_ and for deciding in
    ''' aggiungi_ferri_circolari whether the chord angle is really below the even spacing; with '='
    ''' the values 2 and 2.00000005 count as equal.
    ''' </summary>
    Private Const SF1NULLO As Double = 0.0000001
    Private Const SF1_DECCOR As Integer = 3      'decimali corretti usati per il calcolo delle intersezioni
    '
    Private Const SF1001 As Integer = 500
    ''' <summary>
    ''' Capacity of the user variable tables, checked through incrIndice_ when a DIM or CONST name
    ''' is appended.
    ''' </summary>
    Private Const SF1002 As Integer = 100
    ''' <summary>
    ''' Shared limit of 20 used for applicability reasons, for stirrup types started by
    ''' inizio_staffa and for operators in one flat expression.
    ''' </summary>
    Private Const SF1003 As Integer = 20
    Private Const SF1004 As Integer = 20
    Private Const SF1005 As Integer = 6
    ''' <summary>
    ''' Length of the name math.round, the only function name sf3_risolvifunzione tests with ten
    ''' characters.
    ''' </summary>
    Private Const SF1006 As Integer = 10
    Private Const SF1007 As Integer = 20
    '
    Public Dim sf2_nomsch As String = "non_definito"            'nome dello schema
    ''' <summary>
    ''' Path of the script being run, stored by sf3_esegui and shown in the applicability message.
    ''' </summary>
    Public Dim sf2_nomfil As String = "non_definito"
    ''' <summary>
    ''' Number of rows loaded by sf3_leggicodice; every row loop in the module stops at this count.
    ''' </summary>
    Dim sf2_cod_nrorig As Integer
    Dim sf2_cod_testo(SF1001) As String
    ''' <summary>
    ''' Reset to 0 at each sf3_esegui, so declarations never carry over from one script to the next.
    ''' </summary>
    Public sf2_var_numero As Integer                            'numero variabili utente
    Public Dim sf2_var_nome(SF1002) As String                   'nome variabile
    ''' <summary>
    ''' 1 for a CONST name, which sf3_assegnazionevariabile refuses to overwrite, 0 for a DIM name.
    ''' </summary>
    Public Dim sf2_var_lettur(SF1002) As Integer                'lettura (o lettura /scrittura)
    ''' <summary>
    ''' Holds 0 at declaration; sf3_SostituzioneVariabiliUtente writes it into expressions as
    ''' invariant-culture text so that Val reads the decimal point back.
    ''' </summary>
    Public Dim sf2_var_valore(SF1002) As Double                 'valore della variabile dopo il calcolo del programma
    Public sf2_punast As Integer                                'puntatore a asta in lavorazione
    ''' <summary>
    ''' Starts at 1 in sf3_esegui and drops to 0 when a condizione_applicabilita test fails; the row
    ''' loop checks it only at the fineintroduzione: label, where 0 ends the run.
    ''' </summary>
    Public sf2_applicabilita As Integer                         '0= schema non applicabile
    Public Dim sf2_appDesRag(SF1003) As String                  'motivazioni per cui lo schema non è applicabile
    Public sf2_appNroRag As Integer                             'numero ragioni di non applicabilita'
    Public sf2_nrolivelli As Integer                             'numero livelli dello schema ferri
    ''' <summary>
    ''' Per-row run flag: 1 means the row loop executes the row, 0 means it is skipped; sf3_esegui
    ''' sets all rows to 1, then level filtering and IF handling clear entries at or after the
    ''' current position.
    ''' </summary>
    Dim sf3_righeOK(SF1001) As Integer
    '
    Public sf2_funzioneReturn As String
    '
    '_________________________________________________
    Public Sub sf3_esegui(ByVal nomfil As String, _
                     Optional ByVal punast As Integer = Nothing, _
                     Optional ByVal livello As Integer = 1, _
                     Optional ByVal cosacaricare As Integer = 0, _
                     Optional ByRef ritorno As Integer = 1)
        ' Runs one script for the member at index punast and returns ritorno 1 on success, 0 after
        ' any failure. livello chooses which iniziolivello block is kept; with cosacaricare = 1
        ' lower levels are dropped and the run stops at the fineintroduzione: label. An omitted
        ' punast arrives as 0, the Integer value of Nothing.
        Dim ir As Integer
        ritorno = 1
        sf2_punast = punast
        sf2_nomfil = nomfil
        ' Variables, reasons and applicability are reset per run, so each script starts with no
        ' user variables and as applicable.
        sf2_var_numero = 0
        sf2_appNroRag = 0
        sf2_applicabilita = 1
        '
        Call sf3_leggicodice(nomfil, ritorno)                                                   'legge il codice nel file ed effettua varie predisposizioni
        If ritorno = 0 Then Exit Sub
        ' Comment cutting happens before the flags are set, so a row holding only a comment
        ' becomes empty and is later treated as a blank row.
        Call sf3_EliminaParteDiRecordCommentata()                                                'virtualmente elimina dall'elenco tutte le righe commentate nel file
        ' All rows are enabled first because sf3_eliminaRigheFuoriLivello and sf3_cicloifthen only
        ' ever clear flags.
        For ir = 0 To sf2_cod_nrorig - 1
            sf3_righeOK(ir) = 1                                                                 'righe utilizzate nel codice oppure no
        Next
        Call sf3_eliminaRigheFuoriLivello(livello, cosacaricare)                                                        'elimina eventuali righe inserite all'interno di livelli e che non riguardano il livello richiesto
        '
        Dim le As Integer
        Dim CodLi As String
        '
        For ir = 0 To sf2_cod_nrorig - 1
            If sf3_righeOK(ir) = 1 Then
                CodLi = Trim(LCase(sf2_cod_testo(ir)))
                le = Len(CodLi)
                If CodLi <> "" Then
                    ' REM rows are not removed by comment cutting, so they are recognised and
                    ' skipped here; the length test keeps the three-character Left meaningful.
                    If Left(CodLi, 1) = "'" Then                                                'tratta le righe commentate
                        'OK (commento)
                    ElseIf le > 2 AndAlso Left(CodLi, 3) = "rem" Then
                        'OK (commento)
                    ElseIf CodLi = "end" Then                                      'tratta le istruzioni END
                        ' END stops the run with ritorno still 1; no later row is executed.
                        Exit Sub
                    ElseIf Right(CodLi, 1) = ":" Then                                           'tratta le labels
                        ' Labels are otherwise ignored; fineintroduzione: ends the run when only
                        ' the introductory phase is requested (cosacaricare = 1) or when a
                        ' condizione_applicabilita call has already marked the schema not
                        ' applicable.
                        If CodLi = "fineintroduzione:" Then
                            If cosacaricare = 1 Or sf2_applicabilita = 0 Then      'Fine FASE 1... funzioni di introduzione dati
                                Exit Sub
                            End If
                        End If
                        'OK (label)
                    ElseIf (le > 5 AndAlso Left(CodLi, 6) = "const ") OrElse (le > 3 AndAlso Left(CodLi, 4) = "dim ") Then
                        Call sf3_DimVariabiledatesto(CodLi, ritorno)            'tratta CONST e DIM
                        If ritorno = 0 Then Exit Sub
                        'OK (DIM / CONST)
                    ElseIf le > 11 AndAlso Left(CodLi, 3) = "if " Then
                        ' The row index rather than the text is passed, because sf3_cicloifthen
                        ' scans forward from it for ELSE and END IF and clears flags by index.
                        Call sf3_cicloifthen(ir, ritorno)                           'tratta i cicli IF
                        If ritorno = 0 Then Exit Sub
                        'OK (Ciclo if)
                    ElseIf le > 7 AndAlso Left(CodLi, 5) = "call " Then                            'CALL
                        ' A failure inside sf3_sub has already shown its own message box, so the
                        ' run just stops.
                        Call sf3_sub(CodLi, ritorno)
                        If ritorno = 0 Then Exit Sub
                        'OK (call)
                    ElseIf InStr(CodLi, "=") > 0 Then                             'assegnazioni di variabili
                        Call sf3_assegnazionevariabile(CodLi, ritorno)          'trattamento dell'assegnazione
                        ' Only a failed assignment jumps to nr, which adds a second message naming
                        ' the row; the other branches leave after their callee's message.
                        If ritorno = 0 Then GoTo nr
                        'OK (ASSEGNAMENTO)
                    Else
                        ' A non-empty row that matches none of the forms above is an error.
                        GoTo nr                                                 'riga non riconosciuta
                    End If
                Else
                    'OK (riga vuota)

                End If
            End If
        Next ir
        Exit Sub
nr:
        ritorno = 0
        ' ir is the zero-based buffer index, so the first row of the file is reported as 0; Str
        ' puts a space before a non-negative number.
        CodLi = "Errore alla riga" & Str(ir) & " :" & Chr(13) & sf2_cod_testo(ir)
        MsgBox(CodLi, vbExclamation, SF1TITOLO)
        Exit Sub
    End Sub
    '
    Public Sub sf3_messaggioapplicabilita()
        '
        If sf2_applicabilita = 0 Then
            ' Shows nothing when the last run left the schema applicable; otherwise lists the
            ' member, schema name, file and each collected reason in one box.
            Dim ir As Integer
            Dim st As String
            ' Numeric + binds tighter than &, so the member index is shown one-based: sf2_punast =
            ' 0 prints 'Asta :1'.
            st = "Asta :" & sf2_punast + 1
            st = st & Chr(13) & "Nome schema :" & sf2_nomsch
            st = st & Chr(13) & "Nome file :" & sf2_nomfil
            st = st & Chr(13) & Chr(13) & "Motivazioni :"
            For ir = 0 To sf2_appNroRag - 1
                st = st & Chr(13) & sf2_appDesRag(ir)
            Next
            MsgBox(st, vbExclamation, "SCHEMA FERRI NON INSERIBILE")
        End If
        '
    End Sub
    '
    Public Function sf3_schemaFerriDefault_(ByVal punsez As Integer) As Integer
        If pi3(punsez).se2_tipo = "RETTANGOLARE" Then
            sf3_schemaFerriDefault_ = pr1.VuteI(25)                 'puntatore a schema ferri standard per sezione rettangolare
        ElseIf pi3(punsez).se2_tipo = "CIRCOLARE" Then
            sf3_schemaFerriDefault_ = pr1.VuteI(26)                 'puntatore a schema ferri standard per sezione circolare
        Else
            ' -1 tells the caller that the section type has no default schema.
            sf3_schemaFerriDefault_ = -1
        End If
    End Function
    '
    Public Function sf3_nomfil_(ByVal numsch As Integer) As String
        ' The pattern ###000 pads to at least three digits: 7 gives '007' and 1234 gives '1234',
        ' so schema 7 maps to pil_007.dbs in the pilastro folder under dirCus.
        sf3_nomfil_ = Format(numsch, "###000")
        sf3_nomfil_ = p_gest.gest.Gestionale.ge2_dir.dirCus & "\" & "pilastro" & "\" & "pil_" & sf3_nomfil_ & ".dbs"
    End Function
    '______________________________________________________________________________________________________________________
    'FUNZIONI REALIZZATE
    '- sub chiamate
    '- assegnazione variabili utente
    '______________________________________________________________________________________________________________________________________________
    Public Sub sf3_sub(ByVal testo As String, ByRef ritorno As Integer)
        ' Executes one CALL row: the text between 'call ' and the first '(' is the command name,
        ' the text up to the last ')' is split on commas into strarg within UBound(strarg), and
        ' the name picks one of the blocks below. Each block checks its exact argument count,
        ' evaluates its arguments with sf3_valutaespressione_ in order and returns; an unknown
        ' name falls through to errsub. Results go into shared tables for the member sf2_punast,
        ' whose section index J is read first.
        Dim nsfe As Integer
        Dim nomsub As String
        Dim ini, fin As Integer
        Dim i As Integer
        Dim sinptx As String
        Dim strarg(10) As String
        Dim narg As Integer
        Dim sinsub As String
        Dim ba, hh As Double
        '
        Dim dab, add As Double              'passo e angoli tra i ferri
        Dim vab(1) As Double                'vettore di lavoro
        Dim sezper(20) As Double            'vertici della staffa circolare (z: 0-9, y: 10-19)
        Dim agi As Double                   'coordinata z del centro dei ferri
        Dim alfa As Double
        Dim msgerr As String = ""           'messaggio di errore
        Dim J As Integer
        Dim b1, b2, b11, b22 As Double
        Dim ir, ie, adc, adf, ptr As Integer
        Dim ps, z, ip As Integer
        Dim strsin As String = ""
        Dim i1, nrf, pux, ncz As Integer
        Dim puntoStTddferro, puntoStTudferro As Integer
        Dim akly, dik, dctz, ctzc, dsi, xtem, ytem As Double
        '
        sinsub = LCase(Trim(testo))
        '
        '_________________________________________________________________________________________________________
        J = pi2_punsez(sf2_punast)
        '___________________________________________________________
        Dim elerec As Double            'elemento record che si desidera assegnare
        '================================================================================================================================= 
        If sinsub.Length > 7 Then                                                       'definizione di nomi e di note
            If Left(sinsub, 5) <> "call " Then                                          'controlla di avere effettivamente a che fare con una chiamata a funzione
            Else
                ' ini must be at least 6 to leave room for a name after 'call ', and fin is the
                ' last ')' so parentheses inside the arguments stay in sinptx. Example: 'call
                ' elimina_ferri(2)' gives nomsub 'elimina_ferri' and sinptx '2'.
                ini = InStr(sinsub, "(")
                fin = ultimaricorrenza_(sinsub, ")")
                If (ini < 6) Or (fin <= ini) Then                                       'controlla la sintassi
                    GoTo errsub
                End If
                nomsub = Trim(Mid(sinsub, 6, ini - 6))                                  'estrae nome della chiamata
                sinptx = Trim(Mid(sinsub, ini + 1, fin - ini - 1))                     'estrae argomenti della chiamata
                If nomsub = "" Then
                    GoTo errsub
                End If
                Call sf3_argomentiestrapola(sinptx, narg, strarg, ritorno)              'genera un vettore di argomenti
                If ritorno = 0 Then Exit Sub
                '================================================================================================================================= 
                '_________________________________________________________________________________________________________
                '   Assegna un nome logico allo schema corrente
                If nomsub = "nome_schema" Then                                  '1 argomento
                    If narg <> 1 Then GoTo errnumarg
                    ' The argument is stored as raw text, not evaluated, and is already lowercase.
                    sf2_nomsch = Trim(strarg(0))
                    Exit Sub
                End If
                '------------------------------------------------------------------------------Numero livelli degli schemi ferri
                If nomsub = "numero_livelli" Then
                    If narg <> 1 Then GoTo errnumarg
                    ' The evaluated Double is converted to the Integer field, so a fractional
                    ' result is rounded.
                    sf2_nrolivelli = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    Exit Sub
                End If
                '________________________________________________________________________________________________________
                '   Condizione applicabilita
                If nomsub = "condizione_applicabilita" Then                                    '2 argomenti
                    If narg <> 2 Then GoTo errnumarg
                    ' A true test returns at once; a false one marks the schema not applicable and
                    ' appends the second argument, unevaluated, as a reason, so several failing
                    ' conditions collect several reasons up to SF1003.
                    elerec = sf3_valutatest_(strarg(0), ritorno)
                    If elerec = 1 Then Exit Sub
                    If ritorno = 0 Then Exit Sub
                    sf2_applicabilita = 0                                                                       'SCHEMA NON APPLICABILE        
                    ritorno = incrIndice_(sf2_appNroRag, SF1003, "numero ragioni di applicabilita'", ritorno, 0)
                    If ritorno = 0 Then Exit Sub
                    sf2_appDesRag(sf2_appNroRag - 1) = strarg(1)
                    Exit Sub
                End If
                '::::::::::::::::::: Assegna diametro a campo    
                If nomsub = "assegna_diametro_a_campo" Then                     '3 argomenti
                    If narg <> 3 Then GoTo errnumarg
                    ' nsfe selects one of the field entries 0 to 2 of pi2_diaStC for this member,
                    ' or all three when it is -1.
                    nsfe = sf3_valutaespressione_(strarg(0), ritorno)           'inx / -1
                    If ritorno = 0 Then Exit Sub
                    i = sf3_valutaespressione_(strarg(1), ritorno)       '( 1 / 2 / 3 )  rif.vuteD
                    If ritorno = 0 Then Exit Sub
                    ini = sf3_valutaespressione_(strarg(2), ritorno)     'indice
                    If ritorno = 0 Then Exit Sub
                    If nsfe = -1 Then
                        adc = 0
                        adf = 2
                    Else
                        adc = nsfe
                        adf = nsfe
                    End If
                    For ie = adc To adf
                        ' Mode 0 takes preset ini, 1 to 3, from pr1.VuteD(19) to pr1.VuteD(21),
                        ' e.g. ini = 2 reads VuteD(20); any other mode uses ini itself; both
                        ' results are divided by 10.
                        If i = 0 Then
                            If ini < 1 Or ini > 3 Then
                                msgerr = "Puntatore a diametro errato!"
                                GoTo err1
                            Else
                                pi2_diaStC(sf2_punast, ie) = pr1.VuteD(19 + ini - 1) / 10          'resitui v.dimensionali nella cartella PARAMDEFAULT
                            End If
                        Else
                            pi2_diaStC(sf2_punast, ie) = ini / 10                                 'assegnazione delle misure dimensionali espresse in mm.
                        End If
                    Next ie
                    Exit Sub
                End If
                '------------------------------------------------------------------- Assegna passo standard
                If nomsub = "assegna_passo_a_campo" Then
                    If narg <> 2 Then GoTo errnumarg
                    nsfe = sf3_valutaespressione_(strarg(0), ritorno)           'inx / -1
                    If ritorno = 0 Then Exit Sub
                    b1 = sf3_valutaespressione_(strarg(1), ritorno)              'passo
                    If ritorno = 0 Then Exit Sub
                    If nsfe = -1 Then
                        ' Unlike the diameter, the pitch is stored exactly as evaluated, without
                        ' dividing by 10.
                        pi2_pasStC(sf2_punast, 0) = b1
                        pi2_pasStC(sf2_punast, 1) = b1
                        pi2_pasStC(sf2_punast, 2) = b1
                    Else
                        pi2_pasStC(sf2_punast, nsfe) = b1
                    End If
                    Exit Sub
                End If
                '--------------------------------------------------------Inizio staffa
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                If nomsub = "inizio_staffa" Then
                    ' Prepares slot pi2_nroStT with one empty piece at distance 0 but does not
                    ' advance the count; chiudi_staffa does that, so vertices and pieces added in
                    ' between go into this slot.
                    If narg <> 0 Then GoTo errnumarg
                    ritorno = controlloDimMax_(pi2_nroStT + 1, SF1003, "numero staffe-tipo", 1)
                    If ritorno = 0 Then Exit Sub
                    fT1(pi2_nroStT).nroPzz = 1                                      'aggiunge un pezzo
                    fT1(pi2_nroStT).Dstf(fT1(pi2_nroStT).nroPzz - 1) = 0                'distanza dal pezzo precedente
                    fT1(pi2_nroStT).nroVeS(fT1(pi2_nroStT).nroPzz - 1) = 0              'numero vertici del pezzo
                    Exit Sub
                End If
                '--------------------------------------------------------chiude una staffa
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                If nomsub = "chiudi_staffa" Then
                    If narg <> 0 Then GoTo errnumarg
                    ' Advancing pi2_nroStT makes the slot just built count as a stirrup type; if
                    ' stf_StTesistente_ then returns an index above -1 for it, stf_eliminaStT
                    ' receives the new index and that one.
                    pi2_nroStT = pi2_nroStT + 1
                    nsfe = stf_StTesistente_(pi2_nroStT - 1)
                    If nsfe > -1 Then
                        Call stf_eliminaStT(pi2_nroStT - 1, nsfe)                   'elimina una staffa già presente
                    End If
                    Exit Sub
                End If
                '-------------------------------------------------------------------------Aggiungi vertice alla staffa corrente
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                If nomsub = "staffa_aggiungi_vertice" Then
                    If narg <> 2 Then GoTo errnumarg
                    b1 = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    b2 = sf3_valutaespressione_(strarg(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    ' The vertex goes to the last piece of the stirrup under construction with 0
                    ' as fifth value, the slot the circular piece fills with rr for arc vertices.
                    Call stf_aggiungivertice(fT1(pi2_nroStT), fT1(pi2_nroStT).nroPzz - 1, b1, b2, 0, ritorno)     'aggiunge il vertice al pezzo corrente
                    If ritorno = 0 Then Exit Sub
                    Exit Sub
                End If
                '-----------------------------------------------------------------------------inserisci un pezzo rettangolare
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                If nomsub = "staffa_pezzo_rettangolare" Then
                    If narg <> 4 Then GoTo errnumarg                                        'verifica numero parametri
                    Dim mdx As Double, mdy As Double                                        'mezze dimensioni x,y  
                    mdx = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    mdy = sf3_valutaespressione_(strarg(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    Dim xc As Double, yc As Double
                    xc = sf3_valutaespressione_(strarg(2), ritorno)
                    If ritorno = 0 Then Exit Sub
                    yc = sf3_valutaespressione_(strarg(3), ritorno)
                    If ritorno = 0 Then Exit Sub

                    '------------------------------------------------------------
                    fT1(pi2_nroStT).nroPzz -= 1
                    Call stf_pezzo_inserisciRettangolare(pi2_nroStT, mdx, mdy, xc, yc, 1)
                    '------------------------------------------------------------
                    Exit Sub
                End If
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                If nomsub = "staffa_pezzo_circolare" Then                                 'definizione della staffa curva
                    If narg <> 5 Then GoTo errnumarg                                        'verifica numero parametri
                    Dim xcr As Double, ycr As Double                                        'vertici centro figura
                    xcr = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    ycr = sf3_valutaespressione_(strarg(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    Dim rr As Double, ang As Double                                      'raggio del cerchio, angolo massimo tra vertici consecutivi
                    rr = sf3_valutaespressione_(strarg(2), ritorno)
                    If ritorno = 0 Then Exit Sub
                    ang = sf3_valutaespressione_(strarg(3), ritorno)
                    If ritorno = 0 Then Exit Sub
                    Dim dv As Double                                                        'dimensione massima del pezzo
                    dv = sf3_valutaespressione_(strarg(4), ritorno)
                    If ritorno = 0 Then Exit Sub

                    ' alfa is half of ang divided by the radius: rr = 10 and ang = 4 give 0.2 rad.
                    alfa = ang / 2 / rr                                                  'angolo centrale al passo
                    '
                    Call v2d.op_vett_piani_cond.vettore_da_segmento(xcr, ycr, xcr + rr, ycr, vab)       'determina vettore da primo a secondo parametro
                    Call v2d.op_vett_piani_cond.puntopiuvettore(xcr, ycr, sezper(2), sezper(2 + 10), vab)       'trova vertice successivo
                    Call v2d.op_vett_piani_cond.ruota_vettore(vab, alfa)                                        'ruota il vettore ab
                    Call v2d.op_vett_piani_cond.puntopiuvettore(xcr, ycr, sezper(1), sezper(1 + 10), vab)       'trova vertice successivo
                    Call v2d.op_vett_piani_cond.invertiversovettore(vab)
                    Call v2d.op_vett_piani_cond.fissa_lunghezza_vettore(vab, dv, 0)
                    Call v2d.op_vett_piani_cond.puntopiuvettore(sezper(1), sezper(1 + 10), sezper(0), sezper(10), vab)              'punto per punto: adotta i vertici  1-0
                    ' Points 6 and 7 mirror points 1 and 0 about the horizontal line through the
                    ' centre: only the second coordinate is reflected, y' = 2*ycr - y.
                    sezper(6) = sezper(1)
                    sezper(6 + 10) = ycr - (sezper(1 + 10) - ycr)

                    sezper(7) = sezper(0)
                    sezper(7 + 10) = ycr - (sezper(0 + 10) - ycr)

                    ' Points 3, 4 and 5 lie rr below, left of and above the centre along the axes.
                    sezper(3) = xcr
                    sezper(3 + 10) = ycr - rr
                    sezper(4) = xcr - rr
                    sezper(4 + 10) = ycr
                    sezper(5) = xcr
                    sezper(5 + 10) = ycr + rr


                    ' The vertex count of the current piece is reset so the nine vertices below
                    ' replace anything added earlier. The order 0, 1, 2, 3, 4, 5, 2, 6, 7 runs
                    ' from the inner end onto the circle, once round through the axis points back
                    ' to 2, then out through the mirrored points; arc vertices carry rr, the
                    ' straight ends 0, 6 and 7 carry 0.
                    ptr = fT1(pi2_nroStT).nroPzz - 1
                    fT1(pi2_nroStT).nroVeS(ptr) = 0
                    '
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(0), sezper(0 + 10), 0, ritorno)             'vertici gruppo 1
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(1), sezper(1 + 10), rr, ritorno)             'vertici gruppo 1
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(2), sezper(2 + 10), rr, ritorno)             'vertici gruppo 1
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(3), sezper(3 + 10), rr, ritorno)
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(4), sezper(4 + 10), rr, ritorno)
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(5), sezper(5 + 10), rr, ritorno)
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(2), sezper(2 + 10), rr, ritorno)             'vertici gruppo 2
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(6), sezper(6 + 10), 0, ritorno)             'vertici gruppo 2
                    If ritorno = 0 Then Exit Sub
                    Call stf_aggiungivertice(fT1(pi2_nroStT), ptr, sezper(7), sezper(7 + 10), 0, ritorno)             'vertici gruppo 2
                    If ritorno = 0 Then Exit Sub
                    Exit Sub
                End If
                '------------------------------------------------------------------------Assegna la staffa corrente al campo
                If nomsub = "staffa_assegna_a_campo" Then
                    If narg <> 1 Then GoTo errnumarg                                        'verifica numero parametri
                    nsfe = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    ' -1 assigns to all three fields. The value is pi2_nroStT at call time: before
                    ' chiudi_staffa it is the index of the stirrup being built, after it the index
                    ' one past it.
                    If nsfe = -1 Then
                        pi2_punStT(sf2_punast, 0) = pi2_nroStT
                        pi2_punStT(sf2_punast, 1) = pi2_nroStT
                        pi2_punStT(sf2_punast, 2) = pi2_nroStT
                    Else
                        pi2_punStT(sf2_punast, nsfe) = pi2_nroStT
                    End If
                    Exit Sub
                End If
                '-------------------------------------------------------------------Aggiungi ferro in vertice
                If nomsub = "aggiungi_ferro_in_vertice" Then
                    If narg <> 4 Then GoTo errnumarg
                    nsfe = sf3_valutaespressione_(strarg(0), ritorno)               'numero vertice
                    If ritorno = 0 Then Exit Sub
                    ini = sf3_valutaespressione_(strarg(1), ritorno)                'tipodiam
                    If ritorno = 0 Then Exit Sub
                    fin = sf3_valutaespressione_(strarg(2), ritorno)                'intera / diametro in mm.
                    If ritorno = 0 Then Exit Sub
                    i = sf3_valutaespressione_(strarg(3), ritorno)                  'stadio
                    If ritorno = 0 Then Exit Sub

                    ' A diameter error jumps to err1 so the text set by sf3_diamFerro_ is shown
                    ' with the row; the bar position is cover vertex nsfe of the member's section,
                    ' read into b1, b2, and the bar gets stage i.
                    ba = sf3_diamFerro_(ini, fin, msgerr, ritorno)
                    If ritorno = 0 Then GoTo err1
                    Call SezioniGenerali.sg3_VertCopriferro(pi3(J), 0, nsfe, b1, b2, 2)
                    Call fer_aggiungiFerro(sf2_punast, -1, b1, b2, ba, i, 1, ritorno)
                    If ritorno = 0 Then Exit Sub
                    Exit Sub
                End If
                '///////////////////////////////////////////////////////////////////////////////////////////////////////
                '-------------------------------------------------------------------Modifica diametro ferro esistente
                If nomsub = "ferri_modifica_diametro" Then
                    If narg <> 3 Then GoTo errnumarg
                    i = sf3_valutaespressione_(strarg(0), ritorno)          'tipodiam
                    If ritorno = 0 Then Exit Sub
                    ini = sf3_valutaespressione_(strarg(1), ritorno)        'intera / diametro in mm.
                    If ritorno = 0 Then Exit Sub
                    fin = sf3_valutaespressione_(strarg(2), ritorno)        '-1 - stadio
                    If ritorno = 0 Then Exit Sub
                    '
                    For ir = 0 To fse(sf2_punast).nroFer - 1
                        ' fin = -1 changes every bar of the member, otherwise only bars whose idfe
                        ' equals fin. In mode 3 the bar's own diameter times 10 replaces ini, so
                        ' each bar moves to the next larger preset: 1.6 becomes 16 and is looked
                        ' up against the presets.
                        If (fin = -1) Or (fin = fse(sf2_punast).idfe(ir)) Then
                            If i = 3 Then
                                ini = fse(sf2_punast).Dfer(ir) * 10
                            End If
                            hh = sf3_diamFerro_(i, ini, msgerr, ritorno)
                            If ritorno = 0 Then GoTo err1
                            fse(sf2_punast).Dfer(ir) = hh
                        End If
                    Next
                    Exit Sub
                End If
                '----------------------------------------------------------------------------------
                If nomsub = "elimina_ferri" Then                          'elimina i ferri
                    If narg <> 1 Then GoTo errnumarg
                    i = sf3_valutaespressione_(strarg(0), ritorno)     'numero ferro
                    If ritorno = 0 Then Exit Sub
                    ir = 0
                    ' ir advances only when no bar is removed at that index, and the bound is
                    ' re-read from nroFer on every pass; i = -1 matches every bar.
                    Do While ir <= fse(sf2_punast).nroFer - 1
                        If (i = -1) Or (i = fse(sf2_punast).idfe(ir)) Then
                            Call fer_eliminaFerro(sf2_punast, ir)
                        Else
                            ir = ir + 1
                        End If
                    Loop
                    '------------------------------------------------------------------------Eliminazione dei pezzi dalle staffe tipo
                    For ir = 0 To 2
                        ps = pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, ir))     'ps punta alla staffa tipo da esaminare
                        z = -1
                        For ip = 0 To fT1(ps).nroPzz - 1
                            ' estraistringadatesto_ returning 1 means an idfe value was found in
                            ' the piece's tipPez text; Val of that value is compared with i.
                            If estraistringadatesto_(fT1(ps).tipPez(ip), "idfe", strsin, "=", "|", 0) = 1 AndAlso Val(strsin) = i Then
                                Call stf_duplica(ps, ritorno)                                             'duplica la staffa tipo
                                If ritorno = 0 Then Exit Sub
                                ' The copy is taken to be the last stirrup type, index pi2_nroStT
                                ' - 1, after stf_duplica.
                                z = pi2_nroStT - 1                                                           'puntatore alla staffa tipo in edit
                                Exit For
                            End If
                        Next ip
                        If z <> -1 Then
                            '
                            ip = 0
                            ' Same removal pattern as for the bars: ip advances only when the
                            ' piece at ip is kept.
                            Do While ip <= fT1(z).nroPzz - 1
                                If estraistringadatesto_(fT1(z).tipPez(ip), "idfe", strsin, "=", "|", 0) = 1 AndAlso Val(strsin) = i Then
                                    Call stf_pezzo_elimina(z, ip, 1)                            'elimina il pezzo
                                Else
                                    ip = ip + 1
                                End If
                            Loop
                            '
                            For ip = ir To 2
                                If pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, ip)) = ps Then
                                    pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, ip)) = z             'riporta nel nuovo puntatore
                                End If
                            Next ip
                        End If
                    Next ir

                    Call stf_eliminStTdoppie()                                  'elimina staffe con vertici coincidenti
                    Call stf_eliminStTorfane()                                  'elimina staffe non utilizzate o che denunciano anomalie
                    Exit Sub
                End If
                '------------------------------------------------------------aggiunge ferri intermedi
                If nomsub = "aggiungi_ferri_intermedi" Then
                    ' Arguments: first vertex of the side, maximum spacing, diameter mode and
                    ' value, stage, and an optional tie flag.
                    If narg <> 5 And narg <> 6 Then GoTo errnumarg
                    '
                    nsfe = sf3_valutaespressione_(strarg(0), ritorno)
                    If ritorno = 0 Then Exit Sub
                    dab = sf3_valutaespressione_(strarg(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    i = sf3_valutaespressione_(strarg(2), ritorno)          'tipodiam
                    If ritorno = 0 Then Exit Sub
                    ini = sf3_valutaespressione_(strarg(3), ritorno)        'intera / diametro in mm.
                    If ritorno = 0 Then Exit Sub
                    fin = sf3_valutaespressione_(strarg(4), ritorno)        'stadio
                    If ritorno = 0 Then Exit Sub
                    '-----------------
                    ' In zona sismica e in duttilità bassa la probabilita maggiore di rottura si inesce sul ferro medio
                    ' di vette i1 allora viene imposto l'inseimnto di una staffetta nel ferro intermedio
                    '-----------------
                    If (pi3(pi2_punsez(sf2_punast)).se2_tipo <> "RETTANGOLARE") Or nr1_zonasismica = 0 Then
                        i1 = 0
                    ElseIf narg = 6 Then
                        i1 = sf3_valutaespressione_(strarg(5), ritorno)
                        If ritorno = 0 Then Exit Sub
                    Else
                        i1 = 0
                    End If
                    '----------------
                    Call SezioniGenerali.sg3_VertCopriferro(pi3(J), 0, nsfe, b1, b2, 2)                'individua coord. vertice 1
                    Call SezioniGenerali.sg3_VertCopriferro(pi3(J), 0, nsfe + 1, b11, b22, 2)          'individua coord. vertice 2
                    akly = lunghezza_segmento_piano_(b1, b2, b11, b22)         'lunghezza lato
                    ' nrf is the number of equal spaces so that none exceeds dab: akly = 50 and
                    ' dab = 20 give 2.5 + 0.99999 truncated to 3 spaces, hence 2 intermediate bars
                    ' at 16.67 and 33.33; akly = 40 gives exactly 2.
                    nrf = Fix(akly / dab + 0.99999)                        'numero ferri
                    ' A side no longer than dab needs no intermediate bar.
                    If nrf <= 1 Then Exit Sub
                    pux = 1
                    ncz = 0               'conta staffe in zona critica
                    ' With ties requested, the stirrup types of fields 0 and 2 are duplicated
                    ' first so ties go to separate copies; if both fields share one type a single
                    ' copy serves both. pux receives stf_duplica's status and ties are placed only
                    ' while it is 1.
                    If i1 = 1 Then
                        puntoStTddferro = pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, 0))
                        Call stf_duplica(puntoStTddferro, pux)
                        puntoStTudferro = pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, 2))
                        If puntoStTddferro <> puntoStTudferro Then
                            Call stf_duplica(puntoStTudferro, pux)
                            puntoStTddferro = pi2_nroStT - 2                                     'nuova staffa partenza
                            puntoStTudferro = pi2_nroStT - 1
                        Else
                            puntoStTddferro = pi2_nroStT - 1
                            puntoStTudferro = pi2_nroStT - 1
                        End If
                        pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, 0)) = puntoStTddferro     'orienta prima e ultima staffa del pilastro
                        pi2_punStT(sf2_punast, cr2_pcstf_(sf2_punast, 2)) = puntoStTudferro
                    End If
                    '----------------
                    dik = akly / nrf
                    dctz = dik              ' in zona crit. distanza staffa dal filo del ferro teorico
                    ' ctzc is the threshold compared with dctz + dik, taken from pr1.VuteD(101)
                    ' when nr1_duttilita = 1 and from pr1.VuteD(102) otherwise.
                    If nr1_duttilita = 1 Then
                        ctzc = pr1.VuteD(101)   'distanza dal ferro inserita
                    Else
                        ctzc = pr1.VuteD(102)   'distanza dal ferro inserita
                    End If
                    For ir = 0 To nrf - 2
                        ba = dik * (ir + 1)
                        ' b11, b22 are overwritten with each new bar position, yet reusing them as
                        ' the segment end keeps the direction because every placed point lies on
                        ' the same side; only the length ba = dik*(ir+1) changes.
                        Call v2d.op_vett_piani_cond.vettore_da_segmento(b1, b2, b11, b22, vab)    'determina vettore da primo a secondo parametro
                        Call v2d.op_vett_piani_cond.fissa_lunghezza_vettore(vab, ba, 0)
                        Call v2d.op_vett_piani_cond.puntopiuvettore(b1, b2, b11, b22, vab)       'trova vertice successivo
                        hh = sf3_diamFerro_(i, ini, msgerr, ritorno)
                        If ritorno = 0 Then GoTo err1
                        Call fer_aggiungiFerro(sf2_punast, -1, b11, b22, hh, fin, 1, ritorno)
                        If ritorno = 0 Then Exit Sub
                        If i1 = 1 And pux = 1 Then
                            ' A tie is placed when one more spacing would push the untied run past
                            ' ctzc, and the run restarts at one spacing. With dik = 10 and ctzc =
                            ' 25: bar 1 gives 20 (no tie), bar 2 gives 30 (tie, run back to 10),
                            ' bar 3 none, bar 4 tie, so every second bar is tied.
                            If dctz + dik > ctzc Then
                                Call stt_moiette_in_zone_critiche(sf2_punast, nsfe, b11, b22, fin, pux)          'inserimento staffetta
                                ncz = ncz + 1
                                dctz = dik
                            Else
                                dctz = dctz + dik
                            End If
                        End If
                    Next ir
                    Call stf_eliminStTdoppie()                                  'elimina staffe con vertici coincidenti
                    Call stf_eliminStTorfane()                                  'elimina staffe non utilizzate o che denunciano anomalie
                    Exit Sub
                End If
                '------------------------------------------------------------aggiunge ferri lungo circonferenza
                If nomsub = "aggiungi_ferri_circolari" Then
                    If narg <> 8 Then GoTo errnumarg
                    '
                    agi = sf3_valutaespressione_(strarg(0), ritorno)       'centro dei ferri
                    If ritorno = 0 Then Exit Sub
                    ba = sf3_valutaespressione_(strarg(1), ritorno)
                    If ritorno = 0 Then Exit Sub
                    dik = sf3_valutaespressione_(strarg(2), ritorno)       'raggio di posizione dei ferri
                    If ritorno = 0 Then Exit Sub
                    nrf = sf3_valutaespressione_(strarg(3), ritorno)       'numero ferri
                    If ritorno = 0 Then Exit Sub
                    dsi = sf3_valutaespressione_(strarg(4), ritorno)       'distanza massima tra i ferri
                    If ritorno = 0 Then Exit Sub
                    i = sf3_valutaespressione_(strarg(5), ritorno)          'tipodiam
                    If ritorno = 0 Then Exit Sub
                    ini = sf3_valutaespressione_(strarg(6), ritorno)        'intera / diametro in mm.
                    If ritorno = 0 Then Exit Sub
                    fin = sf3_valutaespressione_(strarg(7), ritorno)        'stadio
                    If ritorno = 0 Then Exit Sub
                    '------------------
                    If nrf < 4 Then
                        msgerr = "aggiungi_ferri_circolari: numero minimo-ferri minore di 4."
                        GoTo err1
                    End If
                    If dik < 1 Then
                        msgerr = "aggiungi_ferri_circolari: raggio inaccettabile."
                        GoTo err1
                    End If
                    '
                    '-------------
                    dab = 2 * Math.PI / nrf                                       'angolo massimo tra due ferri consecutivi
                    If dsi > 1 And dsi < dik * Math.Sqrt(2) Then
                        add = 2 * Math.Asin(dsi / 2 / dik)                        'angolo sotteso dalla corda "dsi"
                        If add < dab - SF1NULLO Then
                            nrf = 2 * Math.PI / add + 0.9999
                            dab = 2 * Math.PI / nrf
                        End If
                    End If
                    '-------------
                    Call v2d.op_vett_piani_cond.vettore_da_segmento(agi, ba, agi, ba + dik, vab)
                    For ir = 0 To nrf - 1
                        Call v2d.op_vett_piani_cond.puntopiuvettore(agi, ba, xtem, ytem, vab)   'trova vertice successivo
                        hh = sf3_diamFerro_(i, ini, msgerr, ritorno)
                        If ritorno = 0 Then GoTo err1
                        Call fer_aggiungiFerro(sf2_punast, -1, xtem, ytem, hh, fin, 1, ritorno)
                        If ritorno = 0 Then Exit Sub
                        Call v2d.op_vett_piani_cond.ruota_vettore(vab, -dab)
                    Next ir
                    Exit Sub
                End If
                '__________________________________________________________________
            End If
        End If                '-------- Fine larga serie di test per comandi particolari
errsub:
        ritorno = 0
        MsgBox("Funzione CALL non riconosciuta:" & Chr(13) & testo, vbExclamation, SF1TITOLO)
        Exit Sub
errnumarg:
        ritorno = 0
        MsgBox("Funzione CALL - numero argomenti errato :" & Chr(13) & testo, vbExclamation, SF1TITOLO)
        Exit Sub
err1:
        ritorno = 0
        MsgBox(msgerr & Chr(13) & testo, vbExclamation, SF1TITOLO)
        Exit Sub
    End Sub
    '------------------------------------------------------------------------------------------
    Function sf3_diamFerro_(ByVal tipo As Integer, _
                            ByVal pundia As Integer, _
                            ByRef desErr As String, _
                            ByRef ritorno As Integer) As Double

        ' Turns a diameter request into a diameter value: mode 0 reads preset 1 to 4 from
        ' pr1.VuteD(16), (17), (18) or (80), mode 1 uses pundia, mode 3 takes the smallest of
        ' VuteD(16) to (18) strictly above pundia, or pundia if none is larger; these are divided
        ' by 10, while mode 2 returns fer_diametroParametriMinimo_() unchanged. Any other mode
        ' returns 1 with ritorno 1.
        Dim i As Integer
        Dim trovato As Integer
        Dim difer As Double, ddd As Double

        difer = 1

        ritorno = 1

        If tipo = 0 Then
            If pundia = 1 Then
                difer = pr1.VuteD(16) / 10
            ElseIf pundia = 2 Then
                difer = pr1.VuteD(17) / 10
            ElseIf pundia = 3 Then
                difer = pr1.VuteD(18) / 10
            ElseIf pundia = 4 Then
                difer = pr1.VuteD(80) / 10
            Else
                ritorno = 0
                desErr = "Puntatore a diametro errato!"
            End If
        ElseIf tipo = 2 Then
            difer = fer_diametroParametriMinimo_()
        ElseIf tipo = 1 Then
            difer = pundia / 10
        ElseIf tipo = 3 Then
            difer = pundia
            '------------------------------------------------------------------- cerco il diametro
            ddd = difer
            ' Example for mode 3 with presets 12, 16, 20 and pundia = 14: 12 is skipped, 16 is
            ' kept, 20 is rejected as larger than 16, giving 1.6; pundia = 20 finds nothing above
            ' and gives 2.
            trovato = 0
            For i = 16 To 18
                If pr1.VuteD(i) > ddd Then
                    If trovato = 0 Or difer > pr1.VuteD(i) Then
                        trovato = 1
                        difer = pr1.VuteD(i)
                    End If
                End If
            Next
            difer = difer / 10
            '------------------------------------------------------------------- fine cerco il diametro
        End If

        sf3_diamFerro_ = difer
        Exit Function
    End Function
    '--------------------------------------------------------------------------------------------------------------------------------------------------------------------
    Sub sf3_argomentiestrapola(ByVal testo As String, _
                               ByRef narg As Integer, _
                               ByVal targ() As String, _
                               ByRef ritorno As Integer)
        ' Splits an argument list on commas into targ; the caller's array receives the values
        ' because an array is a reference even when passed ByVal. The first ValoreDaTestoDati_
        ' call fills narg, the count is checked against UBound(targ), then elements 0 to narg - 1
        ' are read one by one.
        Dim sinisera As String
        Dim ie As Integer
        '
        sinisera = Trim(testo)
        ritorno = 1
        Call ValoreDaTestoDati_(sinisera, 0, narg, ",", 0)                               'stringa con indici
        '
        ritorno = controlloDimMax_(narg, UBound(targ), "numero argomenti di funzione ( " & testo & " )", 1)
        If ritorno = 0 Then Exit Sub
        For ie = 0 To narg - 1
            targ(ie) = ValoreDaTestoDati_(sinisera, ie, 0, ",", 0)
        Next ie
    End Sub
    '___________________________
    '----------------------------------------------------------------------------------------------------------------------------
    ' Lettura delle variabili utente
    '
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------
    Sub sf3_assegnazionevariabile(ByVal testo As String, _
                                  ByRef ritorno As Integer)
        ' Handles 'name = expression': the text before the first '=' is normalised like a
        ' declaration (lowercase, no spaces) and must name a declared, writable variable; the text
        ' after it is evaluated and stored. '=' as first or last character is rejected, e.g. '=5'
        ' or 'a='.
        Dim nmvar As String
        Dim i, ini As Integer
        ritorno = 1
        '
        ini = InStr(testo, "=")                                                 '0 / >0
        If ini < 2 Or ini > Len(testo) - 1 Then
            MsgBox("Errore: formato non corretto.", vbExclamation, "Assegnazione variabile")
            ritorno = 0
            Exit Sub
        End If
        '
        nmvar = Left(testo, ini - 1)
        Call sf3_OrdinaVariabile_(nmvar, 1)
        i = sf3_punvar_(nmvar)
        If i = -1 Then
            MsgBox("Errore: variabile non trovata (" & nmvar & ")", vbExclamation, "Assegnazione variabile")
            ritorno = 0
            Exit Sub
        End If
        If sf2_var_lettur(i) = 1 Then
            MsgBox("Errore: variabile di sola lettura (" & nmvar & ")", vbExclamation, "Assegnazione variabile")
            ritorno = 0
            Exit Sub
        End If

        ' If evaluation fails the variable receives 0 and ritorno 0 goes back to the row loop.
        sf2_var_valore(i) = sf3_valutaespressione_(Right(testo, Len(testo) - ini), ritorno)
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------
    Sub sf3_cicloifthen(ByVal riga As Integer, _
                        ByRef ritorno As Integer)
        ' Decides an IF block by clearing run flags: the IF pairs with the first END IF or ENDIF
        ' after it, and the last bare ELSE seen before that row is its ELSE. A true test skips
        ' ELSE through END IF; a false one skips from the IF row through ELSE, or through END IF
        ' without an ELSE. Only the text between 'if ' and 'then' is tested, so the branch bodies
        ' sit on the following rows.
        Dim cod As String, cico As Integer
        Dim tes, tesif, tesel As Integer
        Dim test As String
        Dim lu As Integer
        ritorno = 1
        '
        cod = Trim(LCase(sf2_cod_testo(riga)))                       'riga di codice pulita
        lu = Len(cod)
        '
        If lu > 11 Then
            If Left(cod, 3) = "if " Then
                tes = InStr(cod, "then")                         'ricerca di THEN
                ' 'then' must start at position 8 or later, which leaves at least four characters
                ' of test after 'if '.
                If tes < 8 Then
                Else
                    test = Mid(cod, 4, tes - 4)                     'test
                    '
                    tesif = 0                                       'ricerca di ELSE
                    tesel = 0
                    For cico = riga + 1 To sf2_cod_nrorig - 1
                        If Trim(LCase(sf2_cod_testo(cico))) = "else" Then
                            tesif = cico
                        ElseIf Trim(LCase(sf2_cod_testo(cico))) = "end if" Then
                            tesel = cico
                            Exit For
                        ElseIf Trim(LCase(sf2_cod_testo(cico))) = "endif" Then
                            tesel = cico
                            Exit For
                        End If
                    Next cico
                    '
                    If tesel = 0 Then                                                           'ricerca di ENDIF
                        MsgBox("Ciclo IF THEN: non e' stato trovato l'ENDIF di chiusura..", vbExclamation, SF1TITOLO)
                        GoTo err1
                    End If
                    '
                    sf3_righeOK(tesif) = 0                                                  'cominciano a preparare i dati per le righe da saltare
                    sf3_righeOK(tesel) = 0
                    '
                    tes = sf3_valutatest_(test, ritorno)                               'risolve il test logico
                    If ritorno = 0 Then GoTo err1
                    '
                    If tes = 1 Then                                                         'if = .T.
                        If tesif > 0 Then                                                   'ELSE presente: salta da ELSE a ENDIF
                            For cico = tesif To tesel
                                sf3_righeOK(cico) = 0
                            Next
                        End If
                    Else                                                                    'if = .F.
                        If tesif > 0 Then                                                   'ELSE presente: salta da IF fino a ELSE
                            tesel = tesif
                        End If
                        ' Example: IF at row 3, ELSE at 6, END IF at 9; false clears rows 3 to 6
                        ' so rows 7 and 8 run, true clears 6 to 9 so rows 4 and 5 run.
                        For cico = riga To tesel
                            sf3_righeOK(cico) = 0
                        Next
                    End If
                    Exit Sub
                End If
            End If
        End If                                                              'confronto su lunghezza stringa
nittnov:
        ritorno = 0
        MsgBox("Ciclo IF THEN non riconosciuto.", vbExclamation, SF1TITOLO)
        Exit Sub
err1:
        ritorno = 0
    End Sub
    '_____________________________________________
    Function sf3_valutatest_(ByVal testo As String, _
                         ByRef ritorno As Integer) As Integer
        '
        Dim t1, t2 As Integer
        ' Evaluates 'left op right' for op >=, <=, >, < or = and returns 1 or 0, each side going
        ' through sf3_valutaespressione_. Comparisons allow SF1NULLO: 2 >= 2.00000005 is true,
        ' while 2 > 1.99999995 is false because '>' needs a margin above the tolerance.
        Dim v1, v2 As Double
        Dim ris As Integer
        '
        ritorno = 1
        ris = 0

        ' Two-character operators are searched first, otherwise ">=" would be read as "=" with
        ' "a>" on the left. Only the first operator found is used.
        t1 = InStr(testo, ">=")
        If t1 > 0 Then
            t2 = t1 + 1
            ris = 1
        Else
            t1 = InStr(testo, "<=")
            If t1 > 0 Then
                t2 = t1 + 1
                ris = 2
            Else
                t1 = InStr(testo, ">")
                If t1 > 0 Then
                    t2 = t1
                    ris = 3
                Else
                    t1 = InStr(testo, "<")
                    If t1 > 0 Then
                        t2 = t1
                        ris = 4
                    Else
                        t1 = InStr(testo, "=")
                        If t1 > 0 Then
                            t2 = t1
                            ris = 5
                        End If
                    End If
                End If
            End If
        End If
        '
        If ris = 0 Or t2 > Len(testo) - 1 Or t1 < 2 Then
            MsgBox("Errore:" & Chr(13) & testo, vbExclamation, "Valutazione test")
            ritorno = 0
            sf3_valutatest_ = 0
            Exit Function
        End If
        '
        v1 = sf3_valutaespressione_(Left(testo, t1 - 1), ritorno)                       'valuta elemento precedente
        If ritorno = 0 Then Exit Function
        v2 = sf3_valutaespressione_(Right(testo, Len(testo) - t2), ritorno)        'valuta elemento successivo
        '
        If ris = 1 Then
            If v1 > v2 - SF1NULLO Then                                      'v1 >= v2
                sf3_valutatest_ = 1
            Else
                sf3_valutatest_ = 0
            End If
        ElseIf ris = 2 Then
            If v1 < v2 + SF1NULLO Then                                      'v1 <= v2
                sf3_valutatest_ = 1
            Else
                sf3_valutatest_ = 0
            End If
        ElseIf ris = 3 Then
            If v1 > v2 + SF1NULLO Then                                      'v1 > v2
                sf3_valutatest_ = 1
            Else
                sf3_valutatest_ = 0
            End If
        ElseIf ris = 4 Then
            If v1 < v2 - SF1NULLO Then                                      'v1 < v2
                sf3_valutatest_ = 1
            Else
                sf3_valutatest_ = 0
            End If
        ElseIf ris = 5 Then
            If Math.Abs(v1 - v2) < SF1NULLO Then                            'v1 = v2
                sf3_valutatest_ = 1
            Else
                sf3_valutatest_ = 0
            End If
        End If
        Exit Function
    End Function
    ' --------------------------------------------------
    Function sf3_valutaespressione_(ByVal testo As String, _
             ByRef ritorno As Integer) As Double

        ' Reduces an expression to a Double: 'math.pi', then user and system variables are
        ' replaced by their values as text, then the innermost group (last '(' and the first ')'
        ' after it) is evaluated, merged with any function name before it and written back until
        ' no parentheses remain; the flat rest goes to sf3_valutaEsprNumerisecchi_. Example:
        ' '2*(3+(4-1))' becomes '2*(3+3)', then '2*6', then 12.
        Dim sin As String, strseg As String
        Dim q As Double
        Dim ie As Integer, i2 As Integer, ef As Integer
        '
        ritorno = 1
        sin = Trim(LCase(testo))
        '-- valori trigonometrici
        Call sostituisci_stringa(sin, "math.pi", Math.PI.ToString(System.Globalization.CultureInfo.InvariantCulture), 0, 0, 0, 0)

        '--------------
        Call sf3_SostituzioneVariabiliUtente(sin, ritorno)          '(...)
        If ritorno = 0 Then Exit Function
        Call sf3_SostituzioneVariabiliSistema(sin, ritorno)         '(...)
        If ritorno = 0 Then Exit Function

        ' At most 21 groups are resolved; ie then tells how many passes ran, and the count is
        ' checked by controlloDimMax_ below.
        For ie = 0 To 20
            i2 = ultimaricorrenza_(sin, "(")
            If i2 = 0 Then                                      'evidenzia primo elemento
                ef = 1
            Else
                ef = i2
            End If
            ef = InStr(ef, sin, ")")
            ' And binds tighter than Or: the error fires for a ')' with no '(' or a '(' with no
            ' later ')'.
            If i2 = 0 And ef <> 0 Or i2 <> 0 And ef = 0 Then
                GoTo ErrValEsp
            End If
            If i2 = 0 Then                                      'se non ci sono parentesi esce
                Exit For
            Else
                ' An empty group such as '()' is an error.
                If ef <= i2 + 1 Then
                    GoTo ErrValEsp
                Else
                    '
                    strseg = Mid(sin, i2 + 1, ef - i2 - 1)     'evidenzia l'elemento tra parentesi
                    q = sf3_valutaEsprNumerisecchi_(strseg, ritorno)        'compone il valore in parentesi
                    If ritorno = 0 Then Exit Function
                    '
                    Call sf3_risolvifunzione(sin, i2, q, ritorno)           'cerca e risolve una funzione
                    If ritorno = 0 Then Exit Function
                    '
                    sin = Left(sin, i2 - 1) & q.ToString(System.Globalization.CultureInfo.InvariantCulture) & Right(sin, Len(sin) - ef)               'ricostruisce il testo originario
                End If
                '
            End If
        Next
        '-----------------------------------
        ritorno = controlloDimMax_(ie + 1, 20, "numero massimo di parentesi ( " & sin & " )", 1)         'controlla il numero di parentesi per evitare loop infiniti
        If ritorno = 0 Then Exit Function
        '
        q = sf3_valutaEsprNumerisecchi_(sin, ritorno)
        If ritorno = 0 Then Exit Function
        sf3_valutaespressione_ = q
        '
        Exit Function
ErrValEsp:
        ritorno = 0
        MsgBox("Errore sulle parentesi:" & Chr(13) & sin, vbExclamation, "Valuta espressione")
        sf3_valutaespressione_ = 0
        Exit Function
    End Function
    '-------------------------------------------------------------
    ' Si ipotizza che non ci siano parentesi.
    ' Al massimo ci possono essere funzioni senza parentesi al loro interno
    Sub sf3_risolvifunzione(ByVal testo As String, _
                            ByRef PunCar As Integer, _
                            ByRef valore As Double, _
                            ByRef ritorno As Integer)
        ' Checks whether the text just before the '(' at PunCar is a supported name, applies that
        ' function to valore and moves PunCar back to the name's first character; otherwise both
        ' stay unchanged. Names are matched by length, 8, 9 and 10 characters, and the PunCar >
        ' length tests keep Mid's start at 1 or more. Angles are in radians, as the Math functions
        ' take them, and Math.Round rounds halves to even.
        Dim caso As Integer
        Dim sinfun As String

        ritorno = 1

        '------------------------ controllo funzioni a 8 caratteri
        If (PunCar > 8) Then
            caso = 8
            sinfun = Mid(testo, PunCar - caso, caso)
            If sinfun = "math.sin" Then
                valore = Math.Sin(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.cos" Then
                valore = Math.Cos(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.tan" Then
                valore = Math.Tan(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.abs" Then
                valore = Math.Abs(valore)
                PunCar = PunCar - caso
                Exit Sub
            End If
        End If
        '------------------------ controllo funzioni a 9 caratteri
        If (PunCar > 9) Then
            caso = 9
            sinfun = Mid(testo, PunCar - caso, caso)
            If sinfun = "math.asin" Then
                valore = Math.Asin(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.acos" Then
                valore = Math.Acos(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.atan" Then
                valore = Math.Atan(valore)
                PunCar = PunCar - caso
                Exit Sub
            ElseIf sinfun = "math.sqrt" Then
                valore = Math.Sqrt(valore)
                PunCar = PunCar - caso
                Exit Sub
            End If
        End If
        '------------------------ controllo funzioni a 10 caratteri
        If (PunCar > SF1006) Then
            caso = SF1006
            sinfun = Mid(testo, PunCar - caso, caso)
            If sinfun = "math.round" Then
                valore = Math.Round(valore)
                PunCar = PunCar - caso
                Exit Sub
            End If
        End If
        '
    End Sub
    '__________________________________
    Function sf3_valutaEsprNumerisecchi_(ByVal testo As String, _
            ByRef ritorno As Integer) As Double

        ' Evaluates a parenthesis-free chain of numbers joined by + - * /, multiplication and
        ' division first, left to right. aspp holds operator positions, valore each number and
        ' opesuc the operator after it (0 add, 1 multiply, 2 divide); subtraction stores the
        ' following number as negative and adds it. An empty string evaluates to 0.
        Dim ie As Integer, i2 As Integer, i3 As Integer, nmo As Integer = 0
        Dim opesuc(20) As Integer, aspp(20) As Integer, valore(20) As Double
        Dim sin As String

        ritorno = 1
        sin = Trim(LCase(testo))
        ' The two sostituisci_stringa calls aim at the sign pairs '+-' and '--', so 'a+-b' and
        ' 'a--b' reach the scanner with a single operator.
        Call sostituisci_stringa(sin, "+-", "-", 0, 0, 0, 0)
        Call sostituisci_stringa(sin, "--", "+", 0, 0, 0, 0)
        If sin = "" Then                                        'stringa vuota
            sf3_valutaEsprNumerisecchi_ = 0
            Exit Function
        End If
        '
        If Left(sin, 1) <> "+" And Left(sin, 1) <> "-" Then     'inserisce il segno +  in testa al primo argomento se la stringa non ne ha
            sin = "+" & sin
        End If
        '
        For ie = 1 To Len(sin)                 'determina elenco elementi numerici e operatori
            If Mid(sin, ie, 1) = "*" Or Mid(sin, ie, 1) = "/" Or Mid(sin, ie, 1) = "+" Or Mid(sin, ie, 1) = "-" Then
                ' A '+' or '-' after 'e' belongs to an exponent such as 1e-05; an operator right
                ' after another stays with the number, so '+2*-3' records '+' at 1 and '*' at 3
                ' and leaves '-3' to Val.
                If ie = 1 OrElse Mid(sin, ie - 1, 1) <> "e" Then               'esclude il segno di un esponente reale
                    If nmo <= 1 OrElse aspp(nmo - 1) <> ie - 1 Then            'con due operatori consecutivi il secondo e' il segno del numero
                        ritorno = incrIndice_(nmo, SF1003, "numero massimo di operatori ( " & sin & " )", 1, 0)
                        If ritorno = 0 Then
                            sf3_valutaEsprNumerisecchi_ = 0
                            Exit Function
                        Else
                            aspp(nmo - 1) = ie
                        End If
                    End If
                End If
            End If
        Next

        ' aspp(nmo) is a sentinel one past the end, so the last number's length is computed like
        ' the others.
        aspp(nmo) = Len(sin) + 1                                'valore - operatore successivo
        For ie = 0 To nmo - 1                                 'identificazione dei valori
            i2 = aspp(ie) + 1                                  'punto iniziale valore
            i3 = aspp(ie + 1) - aspp(ie) - 1                   'lunghezza stringa
            ' Only a '-' negates the number; after '*' or '/' the text goes to Val with any sign
            ' it carries.
            If Mid(sin, aspp(ie), 1) = "-" Then                 '-n.
                valore(ie) = -Val(Mid(sin, i2, i3))
            Else                                                '+n.
                valore(ie) = Val(Mid(sin, i2, i3))
            End If

            If ie < nmo - 1 Then
                If Mid(sin, aspp(ie + 1), 1) = "+" Then
                    opesuc(ie) = 0
                ElseIf Mid(sin, aspp(ie + 1), 1) = "-" Then
                    opesuc(ie) = 0
                ElseIf Mid(sin, aspp(ie + 1), 1) = "*" Then
                    opesuc(ie) = 1
                ElseIf Mid(sin, aspp(ie + 1), 1) = "/" Then
                    opesuc(ie) = 2
                End If
            End If
        Next

        ' Example '+2*-3+4': values 2, -3, 4 with opesuc 1, 0; this pass folds them into -6 and 4,
        ' the next adds them to -2.
        ie = 0                                              'moltiplicazioni e divisioni, quindi addizioni e sottrazioni
        ' ie stays put after a merge, so a chain like 2*3*4 keeps folding into the same slot.
        Do While ie < nmo - 1
            If opesuc(ie) = 1 Then
                valore(ie) = valore(ie) * valore(ie + 1)
                Call sf3_eliminavalore(ie + 1, nmo, opesuc, valore)
            ElseIf opesuc(ie) = 2 Then
                valore(ie) = valore(ie) / valore(ie + 1)
                Call sf3_eliminavalore(ie + 1, nmo, opesuc, valore)
            Else
                ie = ie + 1
            End If
        Loop
        ie = 0
        Do While ie < nmo - 1
            If opesuc(ie) = 0 Then
                valore(ie) = valore(ie) + valore(ie + 1)
                Call sf3_eliminavalore(ie + 1, nmo, opesuc, valore)
            Else
                ie = ie + 1
            End If
        Loop
        '____________________________________________
        If nmo <> 1 Then
            ritorno = 0
            MsgBox("Errore:" & Chr(13) & sin, vbExclamation, "valuta espressione di soli numeri")
            sf3_valutaEsprNumerisecchi_ = 0
            Exit Function
        End If
        '
        sf3_valutaEsprNumerisecchi_ = valore(0)
        Exit Function
    End Function
    ' --------------------------------------------------
    Sub sf3_eliminavalore(ByVal punval As Integer, ByRef nroval As Integer, ByVal opesuc() As Integer, ByVal valore() As Double)
        ' Removes entry punval after it was merged into punval - 1: the operator that followed the
        ' removed value now follows the merged one, later entries shift down and nroval drops by
        ' one. The arrays are the caller's, since an array passed ByVal is still a reference.
        Dim ie As Integer

        If (nroval > 1) Then
            opesuc(punval - 1) = opesuc(punval)                 'l'operatore del valore eliminato passa al precedente
            For ie = punval To nroval - 2
                opesuc(ie) = opesuc(ie + 1)
                valore(ie) = valore(ie + 1)
            Next
            nroval = nroval - 1

        End If
    End Sub
    '-------------------------------------------------------------------------
    Sub sf3_SostituzioneVariabiliSistema(ByRef testo As String, _
                                         ByRef ritorno As Integer)

        ' Replaces the system names for the section of member sf2_punast: nroversez, the type
        ' codes rettangolare and circolare, formasezione, and each
        ' zverN/yverN/zverS/yverS/zverF/yverF(index) reference with the matching cover-line
        ' coordinate from SezioniGenerali. Each pass replaces only the first occurrence of each
        ' array name, so passes repeat while any name was found.
        Dim nmm, nmp, iv, sef, ema As Integer      '0=no - 1=si
        Dim J As Integer
        Dim cer(6) As Integer
        '
        J = pi2_punsez(sf2_punast)
        Call sf3_SostituzioneSingolaVariabileSecca(testo, "nroversez", CStr(pi3(J).se2_NroVer(0)))
        Call sf3_SostituzioneSingolaVariabileSecca(testo, "rettangolare", CStr(sg7_tipoIntero_("rettangolare")))        'rende intero il tipo "sezione"
        Call sf3_SostituzioneSingolaVariabileSecca(testo, "circolare", CStr(sg7_tipoIntero_("circolare")))           'rende intero il tipo "sezione"
        Call sf3_SostituzioneSingolaVariabileSecca(testo, "formasezione", CStr(sg7_tipoIntero_(pi3(J))))              'rende intero il tipo "sezione"

        '
        ' zverN(idv) = vertice normale                  pi3(j).se2_disveri(idv, 0, 0)
        ' yverN(idv) = vertice normale                  pi3(j).se2_disveri(idv, 0, 1)
        '
        ' zverS(idv) = vertice spostato per lbarra      pi3(j).se2_disveri(idv, 1, 0)
        ' yverS(idv) = vertice spostato per lbarra      pi3(j).se2_disveri(idv, 1, 1)
        '
        ' zverF(idv) = vertice a filo                  pi3(j).se2_disveri(idv, 2, 0)
        ' yverF(idv) = vertice a filo                  pi3(j).se2_disveri(idv, 2, 1)
        '
        nmm = 1
        ' nmm is set to 1 by sf3_CercaMatrice whenever a name is present, so the loop ends after a
        ' pass that finds none; a failing lookup leaves with ritorno 0.
        Do While nmm = 1
            nmm = 0
            '-------------------------------------------
            Call sf3_CercaMatrice(testo, 1, "zverN", 1, iv, cer, sef, nmm, nmp, ema, ritorno)                     'ricerca la matrice
            If ritorno = 0 Then Exit Sub
            ' sef = 1 means the name was found with its single index in cer(0); the span nmp to
            ' ema, name through closing ')', is replaced by the coordinate in invariant culture,
            ' and the last argument 0, 1 or 2 picks the N, S or F variant.
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_zvertCopriferro_(pi3(J), 0, cer(0), 0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '-------------------------------------------
            Call sf3_CercaMatrice(testo, 1, "yverN", 1, iv, cer, sef, nmm, nmp, ema, ritorno)
            If ritorno = 0 Then Exit Sub
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_yvertCopriferro_(pi3(J), 0, cer(0), 0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '---------------------------------
            Call sf3_CercaMatrice(testo, 1, "zverS", 1, iv, cer, sef, nmm, nmp, ema, ritorno)
            If ritorno = 0 Then Exit Sub
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_zvertCopriferro_(pi3(J), 0, cer(0), 1).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '----------------------------------
            Call sf3_CercaMatrice(testo, 1, "yverS", 1, iv, cer, sef, nmm, nmp, ema, ritorno)
            If ritorno = 0 Then Exit Sub
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_yvertCopriferro_(pi3(J), 0, cer(0), 1).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '----------------------------------
            Call sf3_CercaMatrice(testo, 1, "zverF", 1, iv, cer, sef, nmm, nmp, ema, ritorno)
            If ritorno = 0 Then Exit Sub
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_zvertCopriferro_(pi3(J), 0, cer(0), 2).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '----------------------------------
            Call sf3_CercaMatrice(testo, 1, "yverF", 1, iv, cer, sef, nmm, nmp, ema, ritorno)
            If ritorno = 0 Then Exit Sub
            If sef = 1 Then                                                 'ricerca coordinate passante per filo copriferro
                Call sf3_SostituisciTestoDaIndici(testo, nmp, ema, SezioniGenerali.sg3_yvertCopriferro_(pi3(J), 0, cer(0), 2).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
            '----------------------------------
        Loop
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------
    Sub sf3_SostituisciTestoDaIndici(ByRef testo As String, _
                                ByVal ini As Integer, _
                                ByVal fin As Integer, _
                                ByVal nuovo As String)
        'ricostruisce il testo facendo la sostituizione
        testo = Left(testo, ini - 1) & nuovo & Right(testo, testo.Length - fin)
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------
    Sub sf3_CercaMatrice(ByVal testo As String, _
                         ByVal ir As Integer, _
                         ByVal nommat As String, _
                         ByVal nid As Integer, _
                         ByRef nit As Integer, _
                         ByVal vit() As Integer, _
                         ByRef beccata As Integer, _
                         ByRef trovata As Integer, _
                         ByRef ini As Integer, _
                         ByRef fin As Integer, _
                         ByRef ritorno As Integer)
        ' Finds the first occurrence of nommat from position ir and reads its index list: ini and
        ' fin return the span from the name to the closing ')', nit and vit the indices, and
        ' beccata and trovata become 1 on a find. trovata is left untouched when the name is
        ' absent, so the caller's flag gathers finds across several searches. At least three
        ' characters must follow the name and the index count must equal nid.
        Dim i, ini2, fin2, nar As Integer
        Dim testarg As String
        Dim arg(6) As String
        '
        ritorno = 1
        '
        beccata = 0                                             'elemento che assume il valore "1" quando il vettore viene identificato nel testo
        ini = InStr(ir, testo, LCase(nommat))                   'controlla sintassi chiamata matrice
        If ini = 0 Then Exit Sub                              'exit SUB se la matrice non compare nel testo
        '----------------------------------------------------------------------- ci sono vettori da gestire
        beccata = 1
        trovata = 1
        fin = ini + nommat.Length - 1
        If fin <= testo.Length - 3 Then                                                       'se ci sta la parentesi
            '----------------------
            '-- controlla che sia una matrice !!!
            ini2 = InStr(fin + 1, testo, "(")
            fin2 = InStr(fin + 1, testo, ")")
            ' The first '(' and first ')' after the name are used, with at least one character
            ' between them: 'zvern(2)' passes, 'zvern()' is rejected.
            If ini2 = 0 Or fin2 < ini2 + 2 Then                                                     'il punto iniziale si prende la prima "("
                GoTo ErrGen
            End If
            nit = 0
            testarg = Mid(testo, ini2 + 1, fin2 - ini2 - 1)                                    'testo degli indici
            Call sf3_argomentiestrapola(testarg, nar, arg, ritorno)      'genera un vettore di argomenti
            If ritorno = 0 Then Exit Sub
            nit = nar
            For i = 0 To nit - 1
                ' Val reads each index text as a number, so indices must already be plain numbers,
                ' which user-variable substitution provides for declared names.
                vit(i) = Val(arg(i))
            Next i
            fin = fin2
            If nit <> nid Then
                GoTo ErrNum1
            End If
            Exit Sub
            '====================
        End If
ErrGen:
        ritorno = 0
        MsgBox("Lettura matrice: errore nella ricerca degli indici." & Chr(13) & nommat, vbExclamation, SF1TITOLO)
        Exit Sub
ErrNum1:
        ritorno = 0
        testarg = "Numero indici errato." & Chr(13) & "Matrice: " & testarg & Chr(13) & "Testo: " & testo
        testarg = testarg & Chr(13) & "N. indici dichiarati: " & nid
        testarg = testarg & Chr(13) & "N. indici trovati   : " & nit
        MsgBox(testarg, vbExclamation, SF1TITOLO)
        Exit Sub
    End Sub
    '-------------------------------------------------------------------------
    Sub sf3_SostituzioneVariabiliUtente(ByRef testo As String, _
                                        ByRef ritorno As Integer)
        ' Replaces each declared user variable, in declaration order, with its current value as
        ' invariant-culture text.
        Dim ie As Integer
        For ie = 0 To sf2_var_numero - 1
            Call sf3_SostituzioneSingolaVariabileSecca(testo, sf2_var_nome(ie), sf2_var_valore(ie).ToString(System.Globalization.CultureInfo.InvariantCulture))
        Next
    End Sub
    '----------------------------------------------------------------------------------------------------------------------
    Sub sf3_SostituzioneSingolaVariabileSecca(ByRef testo As String, _
                                              ByVal nomvar As String, _
                                              ByVal valvar As String)

        ' Replaces whole-word occurrences only: a match counts when the characters on both sides
        ' are not ASCII letters or digits, so with nomvar 'h' the text 'hh+h' becomes 'hh+'
        ' followed by the value. After a replacement the search resumes just past the inserted
        ' value, so a value containing the name is not replaced again.
        Dim ie As Integer, i1 As Integer
        nomvar = LCase(nomvar)                                  'porta in minuscolo il nome (non dovrebbe essere necessario)
        ie = InStr(testo, nomvar)                               'controlla la prima occorrenza del nome utente
        Do While (ie > 0 And ie <= testo.Length)
            i1 = ie + nomvar.Length - 1
            If Mid(testo, ie, nomvar.Length) = nomvar Then       'potrebbe essere?
                If ie = 1 OrElse sf3_SeparVarCarCompatibile_(Mid(testo, ie - 1, 1)) = 1 Then         'controlla quello prima
                    If testo.Length = i1 OrElse sf3_SeparVarCarCompatibile_(Mid(testo, i1 + 1, 1)) = 1 Then    'controlla quello dopo
                        testo = Left(testo, ie - 1) & valvar & Right(testo, testo.Length - i1)
                        ie = ie + valvar.Length
                        Continue Do
                    End If
                End If
            End If                                                         'ricerca le prossime occorrenze
            ie = InStr(ie + 1, testo, nomvar)
        Loop
    End Sub
    '----------------------------------------------------------------------------------------------------------------------
    Function sf3_SeparVarCarCompatibile_(ByVal Car As String) As Integer
        ' Returns 0 for ASCII digits and letters, the characters that continue a name, and 1 for
        ' anything else, including '_' and '.', which therefore act as name boundaries.
        Dim codasc As Integer

        codasc = Asc(Car)
        If codasc >= 48 And codasc <= 57 Then                             '0 - 9
            sf3_SeparVarCarCompatibile_ = 0
            Exit Function
        ElseIf codasc >= 65 And codasc <= 90 Then                        'A - Z
            sf3_SeparVarCarCompatibile_ = 0
            Exit Function
        ElseIf codasc >= 97 And codasc <= 122 Then                        'a - z
            sf3_SeparVarCarCompatibile_ = 0
            Exit Function
        Else
            sf3_SeparVarCarCompatibile_ = 1
        End If
    End Function
    '-------------------------------------------------------------------------------------------------------------------------------------------------------------
    Sub sf3_DimVariabiledatesto(ByVal testo As String, _
                                ByRef ritorno As Integer)
        ' Declares the names of a DIM or CONST row: the first Valore_ call on sinisera yields the
        ' keyword, later calls with ',' are relied on to yield one name each until an empty
        ' string. Each name is normalised by sf3_OrdinaVariabile_, must be new and is appended
        ' with value 0; CONST names are marked read-only, so no assignment row can change them
        ' later.
        Dim sinisera As String
        Dim varva As String, lettur As Integer
        '
        ritorno = 1
        sinisera = LCase(Trim(testo))
        varva = Valore_(sinisera, " ")
        If varva = "const" Then
            lettur = 1
        ElseIf varva = "dim" Then
            lettur = 0
        Else
            MsgBox("Errore in dimensionamento variabile:" & Chr(13) & testo, vbExclamation, SF1TITOLO)
            ritorno = 0
            Exit Sub
        End If
        '
        varva = Valore_(sinisera, ",")            'primo dimensionamento
        Do While varva <> ""
            Call sf3_OrdinaVariabile_(varva, 1)
            ' A duplicate aborts the whole row; names appended before it stay declared.
            If sf3_punvar_(varva) <> -1 Then          'variabile dichiarata
                MsgBox("Si e' tentato di dimesionare una variabile gia' esistente.", vbExclamation, SF1TITOLO)
                ritorno = 0
                Exit Sub
            End If
            '
            ritorno = incrIndice_(sf2_var_numero, SF1002, "numero di variabili utente", 1, 0)
            If ritorno = 0 Then Exit Sub
            sf2_var_lettur(sf2_var_numero - 1) = lettur
            sf2_var_nome(sf2_var_numero - 1) = varva
            sf2_var_valore(sf2_var_numero - 1) = 0
            varva = Valore_(sinisera, ",")            'altro dimensionamento
        Loop

    End Sub
    '------------------------------------------------------------------------------
    Function sf3_punvar_(ByVal nomvar As String) As Integer
        ' Linear search by exact text, first match wins, -1 when absent; both callers normalise
        ' the name first, so the match ignores case and spaces.
        Dim ie As Integer
        For ie = 0 To sf2_var_numero - 1
            If sf2_var_nome(ie) = nomvar Then
                sf3_punvar_ = ie
                Exit Function
            End If
        Next
        sf3_punvar_ = -1
    End Function
    '-----------------------------------------------------------------
    Sub sf3_OrdinaVariabile_(ByRef testo As String, _
                             Optional ByRef ritorno As Integer = 1)
        ' Normalises a name in place, e.g. ' My Var ' becomes 'myvar'; ritorno is always 1.
        ritorno = 1
        testo = LCase(Trim(testo))
        Call sostituisci_stringa(testo, " ", "", 0, 0, 0, 0)                        'rimuove i caratteri vuoti

    End Sub
    '-----------------------------------------------------------------
    Sub sf3_eliminaRigheFuoriLivello(ByVal punliv As Integer, _
                                     ByVal cosacaricare As Integer)
        ' Clears rows of other levels. 'iniziolivelloNN:' opens level NN (characters 14 and 15,
        ' read with Val) and 'finelivello' with two more characters and ':' closes it; both marker
        ' rows are cleared. Unlevelled rows and rows of level punliv are kept; lower levels are
        ' kept only when cosacaricare is 0. With punliv = 2: levels 1 and 2 run for cosacaricare =
        ' 0, only level 2 for cosacaricare = 1, level 3 never.
        Dim ir As Integer
        Dim livatt As Integer = 0
        For ir = 0 To sf2_cod_nrorig - 1
            If Len(sf2_cod_testo(ir)) > 15 AndAlso LCase(Left(sf2_cod_testo(ir), 13)) = "iniziolivello" AndAlso Mid(sf2_cod_testo(ir), 16, 1) = ":" Then
                livatt = Val(Mid(sf2_cod_testo(ir), 14, 2))
                sf3_righeOK(ir) = 0
                '
            ElseIf Len(sf2_cod_testo(ir)) > 13 AndAlso LCase(Left(sf2_cod_testo(ir), 11)) = "finelivello" AndAlso Mid(sf2_cod_testo(ir), 14, 1) = ":" Then
                livatt = 0
                sf3_righeOK(ir) = 0
            ElseIf (livatt = 0 Or livatt = punliv Or (livatt < punliv And cosacaricare = 0)) Then
            Else
                sf3_righeOK(ir) = 0
            End If
        Next ir                                                                          'elimina le righe non relative al livello in oggetto

    End Sub
    '-----------------------------------------------------------------
    Sub sf3_EliminaParteDiRecordCommentata()
        ' Cuts each row at the first apostrophe outside double quotes, each quote character
        ' toggling the inside state: the row dim a 'note keeps only dim a and its trailing space,
        ' while an apostrophe between quotes stays.
        Dim ir, ie As Integer
        Dim stri As String
        Dim punaprsingolava As Integer
        '
        For ir = 0 To sf2_cod_nrorig - 1
            stri = sf2_cod_testo(ir)
            punaprsingolava = 0
            For ie = 1 To stri.Length
                If Mid(stri, ie, 1) = """" Then         'apri-chiudi virgolette
                    If punaprsingolava = 0 Then
                        punaprsingolava = 1
                    Else
                        punaprsingolava = 0
                    End If
                ElseIf Mid(stri, ie, 1) = "'" Then               'apostrofo fuori dalle virgolette: inizio commento
                    If punaprsingolava = 0 Then
                        sf2_cod_testo(ir) = Left(stri, ie - 1)
                        Exit For
                    End If
                End If
            Next ie
        Next ir

    End Sub
    '-----------------------------------------------------------------
    Sub sf3_leggicodice(ByVal nomfil As String, _
                        Optional ByRef ritorno As Integer = 1)
        ' Loads the file into sf2_cod_testo, one trimmed line per entry, counting them in
        ' sf2_cod_nrorig through incrIndice_. Reading happens before EndOfStream is tested, so an
        ' empty file still yields one row: ReadLine gives Nothing and Trim turns it into an empty
        ' string. Any exception, such as a missing file, sets ritorno to 0 and shows its message.
        Dim sinfil As String = ""
        '
        ritorno = 1
        sf2_cod_nrorig = 0
        Try
            Using OriginalFile As New System.IO.StreamReader(nomfil)
                Do
                    sinfil = OriginalFile.ReadLine()
                    ' When incrIndice_ returns 0 reading stops, and the 0 in ritorno makes
                    ' sf3_esegui abort.
                    ritorno = incrIndice_(sf2_cod_nrorig, UBound(sf2_cod_testo), "numero righe del file " & nomfil, 1, 0)
                    If ritorno = 0 Then Exit Do
                    sf2_cod_testo(sf2_cod_nrorig - 1) = Trim(sinfil)
                    '
                Loop Until OriginalFile.EndOfStream
                OriginalFile.Close()
            End Using
        Catch e As Exception
            ritorno = 0
            MsgBox("Errore in lettura del file " & nomfil & Chr(13) & "Try: " & e.Message, MsgBoxStyle.Information, SF1TITOLO)
        End Try
        '
    End Sub


End Module
