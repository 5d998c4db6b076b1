' Holds a drawing model's text, dimension ("quota") and reinforcement ("armatura") styles in
' parallel arrays, and keeps them in step with the model file named at construction.
' gr3_legModello must run first: it fills the arrays from the file and sets each gr2_*_numNew
' counter equal to the matching gr2_*_numero count just read. gr3_puntaStileTesto_ and
' gr3_puntaStileQuota_ then look up a matching style or append one through the gr3_aggiungi*
' functions, which only raise the numNew counters. gr3_aggiorna_file_modello rewrites the file. It
' copies the entries already on disk and serializes only the indices from numero to numNew - 1.
' Success or failure goes back through the ByRef ritorno argument, 1 or 0.
Imports na101.VarBan

Friend Class grbC_modello

    ''' <summary>
    ''' Caption used for every message box this class shows.
    ''' </summary>
    Private TITOLOLOC As String = "MODELLO DOLMENPLAN"
    ''' <summary>
    ''' Tolerance used only when comparing text distances in gr3_puntaStileQuota_; every other match
    ''' uses exact equality.
    ''' </summary>
    Private Const NULLOLOC_geometria As Double = 0.0000001

    'PARAMETRI modello
    Public Const GR1001 As Integer = 30    'max numero stili di testo
    ''' <summary>
    ''' Each style array below is declared with one of these constants as its upper bound, so it has
    ''' indices 0 to the constant, for example 0..20 for dimension styles.
    ''' </summary>
    Public Const GR1002 As Integer = 20    'max numero stili di quota
    Public Const GR1003 As Integer = 20    'max numero stili di armatura

    'PARAMETRI modello 2
    Public gr2_nomfilModello As String
    ''' <summary>
    ''' Both are read from the model's second line by gr3_legModello; gr2_unita receives a value
    ''' already passed through CInt, so it always holds a whole number.
    ''' </summary>
    Public gr2_scala As Double
    Public gr2_unita As Double

    ''' <summary>
    ''' Count of text styles as found in the file by the last gr3_legModello.
    ''' gr3_aggiorna_file_modello requires the file to still declare exactly this many, and treats
    ''' indices below it as entries already on disk.
    ''' </summary>
    Public gr2_stt_numero As Integer
    ''' <summary>
    ''' The seven gr2_stt_* arrays are parallel: index i of each describes the same text style.
    ''' </summary>
    Public gr2_stt_nome(GR1001) As String
    Public gr2_stt_base(GR1001) As Double
    Public gr2_stt_altez(GR1001) As Double
    Public gr2_stt_slant(GR1001) As Double
    Public gr2_stt_colore(GR1001) As Integer
    Public gr2_stt_font(GR1001) As String

    ''' <summary>
    ''' Dimension styles use the same scheme: gr2_stq_numero is the count read from the file, and
    ''' the gr2_stq_* arrays are parallel by index.
    ''' </summary>
    Public gr2_stq_numero As Integer
    Public gr2_stq_nome(GR1002) As String
    Public gr2_stq_stile(GR1002) As String

    Public gr2_stq_base(GR1002) As Double
    Public gr2_stq_altez(GR1002) As Double
    Public gr2_stq_slant(GR1002) As Double
    Public gr2_stq_font(GR1002) As String
    Public gr2_stq_decima(GR1002) As Integer          'numeri decimali quote
    Public gr2_stq_disTes(GR1002) As Double           'distanza testo da linea misurata
    Public gr2_stq_fatSca(GR1002) As Double           'fattore scala testo
    Public gr2_stq_altBar(GR1002) As Double           'altezza tacche
    Public gr2_stq_L1m(GR1002) As Double              'lunghezza linea 1 richiamo
    Public gr2_stq_L2m(GR1002) As Double              'lunghezza linee successive

    Public gr2_stq_colTes(GR1002) As Integer          'colore testo
    Public gr2_stq_colLin(GR1002) As Integer          'colore linearee
    Public gr2_stq_colMar(GR1002) As Integer          'colore marcature convenzionali

    ''' <summary>
    ''' Reinforcement styles are filled only by gr3_legModello; nothing in this class appends to
    ''' them or writes them back.
    ''' </summary>
    Public gr2_sta_numero As Integer         'numero stili di armatura
    Public gr2_sta_nome(GR1003) As String   'numero stili di armatura

    Public gr2_sta_colLin(GR1003) As Integer         'colore linee armature
    Public gr2_sta_desFe_bas(GR1003) As Double       'base lettere e numeri
    Public gr2_sta_desFe_alt(GR1003) As Double       'altezza lettere e numeri
    Public gr2_sta_desFe_sla(GR1003) As Double       'inclinazione lettere e numeri
    Public gr2_sta_desFe_dtl(GR1003) As Double       'distanza tra lettere e numeri
    Public gr2_sta_desFe_fon(GR1003) As String       'fonte lettere e numeri
    Public gr2_sta_desFe_col(GR1003) As Integer      'colore lettere e numeri
    Public gr2_sta_quo_bas(GR1003) As Double         'base testo quota
    Public gr2_sta_quo_alt(GR1003) As Double         'altezza testo quota
    Public gr2_sta_quo_sla(GR1003) As Double         'slant testo quota
    Public gr2_sta_quo_fon(GR1003) As String         'fonte testo quota
    Public gr2_sta_quo_col(GR1003) As Integer        'colore testo quota
    Public gr2_sta_quo_dtq(GR1003) As Double         'distanza testo quota
    Public gr2_sta_quo_fsc(GR1003) As Double         'fattore scala quota

    'VARIABILI
    Public gr2_stt_numNew As Integer             'numero stili di testo
    ''' <summary>
    ''' The numNew counters are the in-memory counts, including styles appended since the last read;
    ''' lookups scan up to them and the append functions put the next style at numNew - 1.
    ''' </summary>
    Public gr2_stq_numNew As Integer             'numero stili di quota
    Public gr2_sta_numNew As Integer             'numero stili di armatura

    ''' <summary>
    ''' Only stores the path; the arrays stay empty, and every counter stays 0, until gr3_legModello
    ''' is called.
    ''' </summary>
    Public Sub New(ByVal nomfilModello As String)
        gr2_nomfilModello = nomfilModello
    End Sub

    '------------------------------------------------------------------------------------------------------------------*
    '   AGGIUNTA in modello di STILE di TESTO spèecificato (rigenerativo)                                              *
    '   No ritorno        - modello non correttamente inserito                                                         *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Int               - indice stile di testo inserito                                                             *
    '                                                                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Function gr3_puntaStileTesto_(ByVal nome As String, ByRef ritorno As Integer,
                                         Optional ByVal base As Double = 9999, Optional ByVal altez As Double = 2.5,
                                         Optional ByVal slant As Integer = 0, Optional ByVal colTes As Integer = 1,
                                         Optional ByVal font As String = "Courier New") As Integer

        ' Linear search for a text style matching the request; only when none matches does it
        ' delegate to gr3_aggiungiStileTesto_, so repeated calls with the same arguments return
        ' the same index instead of adding duplicates.
        Dim ind, ind_t As Integer
        ' Preset to success so that the found-existing path reports 1; only the append path can
        ' turn it into 0.
        ritorno = 1

        'ricerca stile esistente
        ind_t = -1
        ' Searches up to numNew, not numero, so styles appended earlier in the same session are
        ' found too.
        For ind = 0 To gr2_stt_numNew - 1
            ' Both names go through stringaSenzaSpazi_ with the same argument before comparing, so
            ' whatever it does to one side it also does to the other.
            If stringaSenzaSpazi_(gr2_stt_nome(ind), 0) <> stringaSenzaSpazi_(nome, 0) Then Continue For
            ' Height, colour and slant must match exactly, but base and font are not compared: a
            ' request differing only in those returns the existing style unchanged.
            If gr2_stt_altez(ind) <> altez Then Continue For
            If gr2_stt_colore(ind) <> colTes Then Continue For
            If gr2_stt_slant(ind) <> slant Then Continue For

            ind_t = ind
            Exit For
        Next

        'se non trovato lo aggiunge
        If ind_t = -1 Then
            ' Base and font are passed on as received. A base of 9999 is recomputed from the
            ' height.
            ind_t = gr3_aggiungiStileTesto_(nome, ritorno, base, altez, slant, colTes, font)
            ' 0 is also a valid index (the first style), so callers must test ritorno rather than
            ' the return value to detect failure.
            If ritorno = 0 Then Return 0
        End If

        'restituisce indice
        Return ind_t

    End Function

    '------------------------------------------------------------------------------------------------------------------*
    '   AGGIUNTA in modello di STILE di TESTO spèecificato (rigenerativo)     
    '   No ritorno        - altezza lettere <=0                                                                        *
    '   No ritorno        - nome duplicato                                                                             *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Int               - indice stile di testo inserito                                                             *
    '                                                                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Function gr3_aggiungiStileTesto_(ByVal nome As String, ByRef ritorno As Integer,
                                              Optional ByVal base As Double = 9999, Optional ByVal altez As Double = 2.5,
                                              Optional ByVal slant As Integer = 0, Optional ByVal colTes As Integer = 1,
                                              Optional ByVal font As String = "Courier New") As Integer

        ' Always appends, with no search. With the default height 2.5 and base 9999, base becomes
        ' Math.Round(2.5 / 1.111, 2) = 2.25; height 3 gives 3 / 1.111 = 2.70027, rounded to 2.7.
        Dim ind As Integer

        'base
        If base = 9999 Then base = Math.Round(altez / 1.111, 2)

        'valorizzazione nuovo stile
        ritorno = incrIndice_(gr2_stt_numNew, GR1001, "stili testi", 1, 0)
        ' incrIndice_ signals failure with 0, for example when the limit GR1001 is involved; the
        ' arrays are then left untouched and 0 is returned with ritorno = 0.
        If ritorno = 0 Then Return 0
        ' The new slot is taken as numNew - 1, i.e. the counter is read after incrIndice_ has run
        ' on it.
        ind = gr2_stt_numNew - 1

        ' All six arrays are written at the same index so the parallel arrays stay aligned; a
        ' later gr3_aggiorna_file_modello serializes this slot because it lies at or above
        ' gr2_stt_numero.
        gr2_stt_nome(ind) = nome
        gr2_stt_base(ind) = base
        gr2_stt_altez(ind) = altez
        gr2_stt_slant(ind) = slant
        gr2_stt_colore(ind) = colTes
        gr2_stt_font(ind) = font

        'restituisce indice
        Return ind

    End Function

    '------------------------------------------------------------------------------------------------------------------*
    '   AGGIUNTA in modello di STILE di QUOTA spèecificato (rigenerativo)                                              *
    '   No ritorno        - modello non correttamente inserito                                                         *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Int               - indice stile di quota inserito                                                             *
    '                                                                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Function gr3_puntaStileQuota_(ByVal nome As String, ByRef ritorno As Integer,
                                         Optional ByVal stile As String = "C", Optional ByVal base As Double = 9999,
                                         Optional ByVal altez As Double = 9999, Optional ByVal slant As Integer = 0,
                                         Optional ByVal font As String = "Courier New", Optional ByVal decima As Integer = -1,
                                         Optional ByVal disTes As Double = 9999, Optional ByVal fatSca As Double = 1,
                                         Optional ByVal altBar As Double = -1, Optional ByVal L1m As Double = -1, Optional ByVal L2m As Double = -1,
                                         Optional ByVal colTes As Integer = -1, Optional ByVal colLin As Integer = -1,
                                         Optional ByVal colMar As Integer = -1) As Integer

        ' Like the text lookup, but every criterion except the name is optional: the sentinel
        ' defaults (9999 for sizes and distances, -1 for decimals and colours) mean "any value",
        ' so calling with only a name returns the first style of that name.
        Dim ind, ind_t As Integer
        ' Preset to success; only the append path below can set it to 0.
        ritorno = 1

        'ricerca stile esistente
        ind_t = -1
        For ind = 0 To gr2_stq_numNew - 1
            If stringaSenzaSpazi_(gr2_stq_nome(ind), 0) <> stringaSenzaSpazi_(nome, 0) Then Continue For
            ' Nested single-line If: the field is compared only when the caller supplied a value,
            ' otherwise the check is skipped.
            If altez <> 9999 Then If gr2_stq_altez(ind) <> altez Then Continue For
            If colTes <> -1 Then If gr2_stq_colTes(ind) <> colTes Then Continue For
            If decima <> -1 Then If gr2_stq_decima(ind) <> decima Then Continue For
            ' Text distance is compared within NULLOLOC_geometria (1e-7) instead of exactly,
            ' because stored values come from rounding such as Math.Round(altez / 2, 2); base,
            ' style, slant, font, scale factor, bar height, leader lengths and mark colour are
            ' never compared.
            If disTes <> 9999 Then If Math.Abs(gr2_stq_disTes(ind) - disTes) > NULLOLOC_geometria Then Continue For
            If colLin <> -1 Then If gr2_stq_colLin(ind) <> colLin Then Continue For

            ind_t = ind
            Exit For
        Next

        'se non trovato lo aggiunge
        If ind_t = -1 Then
            ' Unset height, decimals and colours take the defaults of gr3_aggiungiStileQuota_.
            ' Base, text distance, bar height, leader lengths and mark colour are filled in there.
            If altez = 9999 Then altez = 2.5
            ' Example: a call with only a name and no match creates a style with height 2.5, 1
            ' decimal, text colour 1 and line colour 2, the same values gr3_aggiungiStileQuota_
            ' uses as its own defaults.
            If decima = -1 Then decima = 1
            If colTes = -1 Then colTes = 1
            If colLin = -1 Then colLin = 2
            ' The replacements must happen before this call because the append function treats
            ' 9999 and -1 only for some parameters; an unreplaced -1 decimal count would be stored
            ' as is.
            ind_t = gr3_aggiungiStileQuota_(nome, ritorno, stile, base, altez, slant, font, decima, disTes, fatSca, altBar, L1m, L2m, colTes, colLin, colMar)
            ' As with text styles, index 0 is valid, so failure is known only from ritorno = 0.
            If ritorno = 0 Then Return 0
        End If

        'restituisce indice
        Return ind_t

    End Function

    '------------------------------------------------------------------------------------------------------------------*
    '   AGGIUNTA in modello di STILE di QUOTA spèecificato (rigenerativo)     
    '   No ritorno        - altezza lettere <=0                                                                        *
    '   No ritorno        - nome duplicato                                                                             *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Int               - indice stile di quota inserito                                                             *
    '                                                                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Function gr3_aggiungiStileQuota_(ByVal nome As String, ByRef ritorno As Integer,
                                            Optional ByVal stile As String = "C", Optional ByVal base As Double = 9999,
                                            Optional ByVal altez As Double = 2.5, Optional ByVal slant As Integer = 0,
                                            Optional ByVal font As String = "Courier New", Optional ByVal decima As Integer = 1,
                                            Optional ByVal disTes As Double = 9999, Optional ByVal fatSca As Double = 1,
                                            Optional ByVal altBar As Double = -1, Optional ByVal L1m As Double = -1, Optional ByVal L2m As Double = -1,
                                            Optional ByVal colTes As Integer = 1, Optional ByVal colLin As Integer = 2,
                                            Optional ByVal colMar As Integer = -1) As Integer

        ' Always appends. Missing values are derived from the height. With altez = 2.5: base =
        ' round(2.5 / 1.111, 2) = 2.25, disTes = round(1.25, 2) = 1.25, altBar = 2.5, L1m = 0.5,
        ' L2m = 2.5, and colMar falls back to colLin (2 by default).
        Dim ind As Integer

        'setta default
        If base = 9999 Then base = Math.Round(altez / 1.111, 2)
        ' Unlike base and disTes, L1m is not rounded, so altez = 3.3 gives L1m = 0.66 subject to
        ' floating-point representation.
        If disTes = 9999 Then disTes = Math.Round(altez / 2, 2)
        If colMar = -1 Then colMar = colLin
        If altBar = -1 Then altBar = altez
        If L1m = -1 Then L1m = altez / 5
        If L2m = -1 Then L2m = altez

        'valorizzazione nuovo stile
        ritorno = incrIndice_(gr2_stq_numNew, GR1002, "stili quote", 1, 0)
        ' On failure nothing is written and ritorno stays 0 for the caller.
        If ritorno = 0 Then Return 0
        ' Slot index is read from the counter as it stands after incrIndice_, the same pattern as
        ' for text styles.
        ind = gr2_stq_numNew - 1

        ' Every gr2_stq_* array is written at the same index, keeping the parallel arrays aligned
        ' for lookup and for serialization.
        gr2_stq_nome(ind) = nome
        gr2_stq_stile(ind) = stile

        gr2_stq_base(ind) = base
        gr2_stq_altez(ind) = altez
        gr2_stq_slant(ind) = slant
        gr2_stq_font(ind) = font
        gr2_stq_decima(ind) = decima
        gr2_stq_disTes(ind) = disTes
        gr2_stq_fatSca(ind) = fatSca
        gr2_stq_altBar(ind) = altBar
        gr2_stq_L1m(ind) = L1m
        gr2_stq_L2m(ind) = L2m

        gr2_stq_colTes(ind) = colTes
        gr2_stq_colLin(ind) = colLin
        gr2_stq_colMar(ind) = colMar

        'restituisce indice
        Return ind

    End Function

    '------------------------------------------------------------------------------------------------------------------*
    '   AGGIORNAMENTO ultima parte modello DOLMENPLAN                                                                  *
    '   No ritorno        - file non corretto                                                                          *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Ritorno           - parte letta correttamente                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Sub gr3_aggiorna_file_modello(ByRef ritorno As Integer)

        'input
        Dim ind, kntEle As Integer

        ' Streams the model file into a temporary file, line by line, in the same section order
        ' gr3_legModello reads: two header lines, text styles, a reinforcement block, dimension
        ' styles, then everything else unchanged. Only the two style counts and the appended
        ' styles differ from the original. It needs gr3_legModello to have run on the same
        ' unchanged file, since it trusts gr2_stt_numero and gr2_stq_numero to describe the
        ' on-disk layout.
        Dim elemento1 As String = ""
        Dim elemento2 As String = ""
        Dim elemento3 As String = ""
        Dim elemento4 As String = ""
        Dim elemento5 As String = ""
        Dim elemento6 As String = ""
        Dim elemento7 As String = ""

        ' The temporary name is nomebase_ of the model path plus ".tmp"; the original is touched
        ' only by the final FileCopy, so a failure part-way leaves it intact.
        Dim filestore_org As String = nomebase_(gr2_nomfilModello, 0) & ".tmp"
        ' Reader and writer both use Encoding.Default, so copied lines are re-encoded with the
        ' same code page they were read with.
        Dim filemod_org As New System.IO.StreamReader(gr2_nomfilModello, System.Text.Encoding.Default)
        Dim filestore_des As New System.IO.StreamWriter(filestore_org, False, System.Text.Encoding.Default)

        'lettura NOME, DESCRIZIONE, NUMERO STILI TESTI
        elemento1 = filemod_org.ReadLine
        ' The first two lines go out unchanged; the third is the text-style count and is replaced
        ' below.
        filestore_des.WriteLine(elemento1)
        elemento1 = filemod_org.ReadLine
        filestore_des.WriteLine(elemento1)
        elemento1 = filemod_org.ReadLine
        ' The file must still declare the count read earlier, otherwise the per-entry line counts
        ' below would be out of step with the file; on mismatch nothing is copied over the
        ' original.
        kntEle = Valore_(elemento1, " ")
        If kntEle <> gr2_stt_numero Then
            MsgBox("Lettura del file :" & vbCr & gr2_nomfilModello & vbCr & "Numero di stili testo non corretto.", MsgBoxStyle.Exclamation, TITOLOLOC)
            GoTo fine
        End If

        'sostituisce numero stili testo
        filestore_des.WriteLine(gr2_stt_numNew & "  [Stili testi]")

        'lettura nuova STILI TESTI
        For ind = 0 To gr2_stt_numNew - 1
            'scarta solo se già esistente
            If ind <= gr2_stt_numero - 1 Then
                ' Index below the on-disk count: the entry's three lines are consumed from the
                ' original and written back unchanged, so memory edits to existing styles are not
                ' saved. Example: numero 5 and numNew 7 copies 15 lines, then serializes indices 5
                ' and 6.
                elemento1 = filemod_org.ReadLine     'tolgo nome testo
                elemento2 = filemod_org.ReadLine     'e definizione 
                elemento3 = filemod_org.ReadLine     'tolgo font
            Else
                ' Appended style: rebuilt from the arrays in the layout gr3_legModello expects,
                ' namely the name, a line with base, height, slant and colour passed to
                ' recordperfile_ in that order, then the font.
                elemento1 = gr2_stt_nome(ind)
                elemento2 = recordperfile_(gr2_stt_base(ind), gr2_stt_altez(ind), gr2_stt_slant(ind), gr2_stt_colore(ind), "", 0, 20)
                elemento3 = gr2_stt_font(ind)
            End If
            ' Both branches produce exactly three lines per text style, matching the three
            ' ReadLine calls per style in gr3_legModello.
            filestore_des.WriteLine(elemento1)
            filestore_des.WriteLine(elemento2)
            filestore_des.WriteLine(elemento3)
        Next

        'lettura numero stili armature
        elemento1 = filemod_org.ReadLine
        ' Reinforcement block: its count line and four lines per entry are passed through
        ' verbatim; this block's count is not checked against memory.
        filestore_des.WriteLine(elemento1)
        kntEle = Valore_(elemento1, " ")
        For ind = 0 To kntEle - 1
            elemento1 = filemod_org.ReadLine     'tolgo nome quota
            filestore_des.WriteLine(elemento1)
            elemento1 = filemod_org.ReadLine     'e definizione
            filestore_des.WriteLine(elemento1)
            elemento1 = filemod_org.ReadLine     'tolgo nome quota
            filestore_des.WriteLine(elemento1)
            elemento1 = filemod_org.ReadLine     'e definizione
            filestore_des.WriteLine(elemento1)
        Next

        'lettura numero stili quote
        elemento1 = filemod_org.ReadLine
        ' The count line is not echoed here because it is replaced by gr2_stq_numNew; a mismatch
        ' with the count read earlier aborts like the text-style check.
        kntEle = Valore_(elemento1, " ")
        If kntEle <> gr2_stq_numero Then
            MsgBox("Lettura del file :" & vbCr & gr2_nomfilModello & vbCr & "Numero di stili quota non corretto.", MsgBoxStyle.Exclamation, TITOLOLOC)
            GoTo fine
        End If

        'sostituisce numero stili quote
        filestore_des.WriteLine(gr2_stq_numNew & "  [Stili quote]")

        ' Existing dimension styles are copied and new ones serialized, in the same way as the
        ' text styles.
        For ind = 0 To gr2_stq_numNew - 1

            'scarta solo se già esistente
            If ind <= gr2_stq_numero - 1 Then

                ' The third line starts with the value tested below to decide whether a separate
                ' font line follows it.
                elemento1 = filemod_org.ReadLine     'tolgo nome quota
                elemento2 = filemod_org.ReadLine     'e definizione del tipo
                elemento3 = filemod_org.ReadLine     'tolgo definizione linea

                'se di tipo testo aggiorna il font
                kntEle = Valore_((elemento3), " ")
                ' Only when that leading value is 0 is a font line present and consumed; otherwise
                ' elemento4 keeps an old value but is not written, because the write below uses
                ' the same test.
                If kntEle = 0 Then
                    elemento4 = filemod_org.ReadLine    'tolgo fonte
                End If

                elemento5 = filemod_org.ReadLine     'tolgo definizione testo
                elemento6 = filemod_org.ReadLine     'tolgo definizione tacche
                elemento7 = filemod_org.ReadLine     'tolgo definizione linea
            Else

                ' kntEle = 0 serves twice: it is the leading field of the record built below,
                ' marking that a font line follows, and it makes the write loop emit elemento4.
                kntEle = 0
                elemento1 = gr2_stq_nome(ind)
                elemento2 = gr2_stq_stile(ind)
                ' Serialized in the order gr3_legModello reads: leading value, base, height,
                ' slant; the following records follow its order of decimals/distance/scale,
                ' bar/L1m/L2m and the three colours.
                elemento3 = recordperfile_(kntEle, gr2_stq_base(ind), gr2_stq_altez(ind), gr2_stq_slant(ind), "", 0, 20)
                elemento4 = gr2_stq_font(ind)
                elemento5 = recordperfile_(gr2_stq_decima(ind), gr2_stq_disTes(ind), gr2_stq_fatSca(ind), "", "", 0, 20)
                elemento6 = recordperfile_(gr2_stq_altBar(ind), gr2_stq_L1m(ind), gr2_stq_L2m(ind), "", "", 0, 20)
                elemento7 = recordperfile_(gr2_stq_colTes(ind), gr2_stq_colLin(ind), gr2_stq_colMar(ind), "", "", 0, 20)

            End If

            'scrive riga
            filestore_des.WriteLine(elemento1)
            filestore_des.WriteLine(elemento2)
            filestore_des.WriteLine(elemento3)
            ' Font line is emitted under the same condition under which it was read or built, so
            ' each entry is written with the line count it had.
            If kntEle = 0 Then
                filestore_des.WriteLine(elemento4)
            End If
            filestore_des.WriteLine(elemento5)
            filestore_des.WriteLine(elemento6)
            filestore_des.WriteLine(elemento7)

        Next

        '---------------------------------------------------------------------------------*
        '   LETTURA RESTO DEL FILE                                                        *
        '---------------------------------------------------------------------------------*
        Do While Not elemento1 Is Nothing

            ' Copies the rest of the file verbatim until ReadLine returns Nothing at end of
            ' stream.
            elemento1 = filemod_org.ReadLine
            If elemento1 IsNot Nothing Then filestore_des.WriteLine(elemento1)

        Loop

        ' Both streams are closed first so the temporary file is fully flushed and the original is
        ' not held open when FileCopy replaces it.
        filestore_des.Close()
        filemod_org.Close()

        ' Overwrites the model file with the temporary copy; ritorno is not changed on this path,
        ' so it keeps whatever value the caller set.
        FileCopy(filestore_org, gr2_nomfilModello)
        Exit Sub

fine:

        ' Failure path, reached only on a count mismatch: ritorno = 0, both streams closed, and
        ' the model file left as it was.
        ritorno = 0
        filestore_des.Close()
        filemod_org.Close()

    End Sub

    '------------------------------------------------------------------------------------------------------------------*
    '   LETTURA file MODELLO                                                                                           *
    '   No ritorno        - file non corretto                                                                          *
    '   No ritorno        - superamento limite dimesionale                                                             *
    '   Ritorno           - parte letta correttamente                                                                  *
    '------------------------------------------------------------------------------------------------------------------*
    Public Sub gr3_legModello(ByRef ritorno As Integer)

        'input
        Dim ind, kntEle As Integer
        ' Parses the whole model file into the arrays in a fixed order: two header lines, text
        ' styles, a reinforcement block that is only skipped, dimension styles, then reinforcement
        ' styles. It ends by setting the numNew counters. Any exception shows a message and sets
        ' ritorno = 0.
        Dim elemento As String
        Dim elemento1 As String = ""

        ' Stays 1 only if the whole file parses and all three counts pass controlloDimMax_.
        ritorno = 1

        '-------------------------------------------------------------------------------------*
        '   LETTURA DATI DEL MODELLO                                                          *
        '-------------------------------------------------------------------------------------*
        Try
            ' The Using block disposes the reader even when an exception leaves it; the explicit
            ' Close at its end is then redundant but harmless.
            Using mytextreader As System.IO.StreamReader = New System.IO.StreamReader(gr2_nomfilModello)

                'lettura NOME, DESCRIZIONE
                elemento = mytextreader.ReadLine
                ' The second read overwrites the name line, so scale and unit are taken from the
                ' second line, labelled as the description in the comment above.
                elemento = mytextreader.ReadLine

                'valore scala e unità di misura
                gr2_scala = Valore_(elemento, " ")
                gr2_unita = CInt(Valore_(elemento, " "))

                '----------------------------------*
                '   LETTURA STILI TESTI            *
                '----------------------------------*
                elemento = mytextreader.ReadLine
                ' The count read here is stored as gr2_stt_numero and later checked by
                ' gr3_aggiorna_file_modello against the file.
                gr2_stt_numero = Valore_(elemento, " ")

                ' A count rejected by controlloDimMax_ jumps to fine before any style is read; the
                ' numNew counters are then not updated.
                If controlloDimMax_(gr2_stt_numero, GR1001, "stili testi", 1) = 0 Then GoTo fine

                For ind = 0 To gr2_stt_numero - 1

                    elemento = mytextreader.ReadLine
                    ' Names and fonts are trimmed, whereas gr3_aggiorna_file_modello copies
                    ' existing lines verbatim, so whitespace in the file survives a rewrite.
                    gr2_stt_nome(ind) = Trim(elemento)

                    elemento = mytextreader.ReadLine
                    ' Four values from one line in fixed order: base, height, slant, colour.
                    gr2_stt_base(ind) = Valore_(elemento, " ")
                    gr2_stt_altez(ind) = Valore_(elemento, " ")
                    gr2_stt_slant(ind) = Valore_(elemento, " ")
                    gr2_stt_colore(ind) = Valore_(elemento, " ")

                    elemento = mytextreader.ReadLine
                    gr2_stt_font(ind) = Trim(elemento)

                Next

                '----------------------------------*
                '   LETTURA STILI ARMATURE         *
                '----------------------------------*
                elemento = mytextreader.ReadLine
                ' This first reinforcement block is skipped at four lines per entry; the same
                ' four-line step is used by gr3_aggiorna_file_modello when copying it.
                kntEle = Valore_(elemento, " ")

                For ind = 0 To kntEle - 1
                    elemento = mytextreader.ReadLine
                    elemento = mytextreader.ReadLine
                    elemento = mytextreader.ReadLine
                    elemento = mytextreader.ReadLine
                Next

                '----------------------------------*
                '   LETTURA STILI QUOTE            *
                '----------------------------------*
                elemento = mytextreader.ReadLine
                ' Dimension-style count, kept as gr2_stq_numero for the later rewrite check.
                gr2_stq_numero = Valore_(elemento, " ")

                If controlloDimMax_(gr2_stq_numero, GR1002, "stili quote", 1) = 0 Then GoTo fine

                For ind = 0 To gr2_stq_numero - 1

                    elemento = mytextreader.ReadLine
                    gr2_stq_nome(ind) = Trim(elemento)
                    elemento = mytextreader.ReadLine
                    gr2_stq_stile(ind) = Trim(elemento)

                    elemento = mytextreader.ReadLine
                    ' The first value on the size line is a type flag that decides whether a font
                    ' line follows; it is read only to choose the branch.
                    kntEle = Valore_(elemento, " ")
                    gr2_stq_base(ind) = Valore_(elemento, " ")
                    gr2_stq_altez(ind) = Valore_(elemento, " ")
                    gr2_stq_slant(ind) = Valore_(elemento, " ")

                    'per retrocompatibilità se di tipo testo legge nome font
                    If kntEle = 1 Then
                        ' Flag 1 means no font line is present in the file, and the string "1" is
                        ' stored as the font.
                        gr2_stq_font(ind) = "1"
                    Else
                        elemento = mytextreader.ReadLine
                        gr2_stq_font(ind) = Trim(elemento)
                    End If

                    ' The next three lines hold decimals, text distance and scale factor; bar
                    ' height and the two leader lengths; then the text, line and mark colours.
                    elemento = mytextreader.ReadLine
                    gr2_stq_decima(ind) = Valore_(elemento, " ")
                    gr2_stq_disTes(ind) = Valore_(elemento, " ")
                    gr2_stq_fatSca(ind) = Valore_(elemento, " ")
                    elemento = mytextreader.ReadLine
                    gr2_stq_altBar(ind) = Valore_(elemento, " ")
                    gr2_stq_L1m(ind) = Valore_(elemento, " ")
                    gr2_stq_L2m(ind) = Valore_(elemento, " ")

                    elemento = mytextreader.ReadLine
                    gr2_stq_colTes(ind) = Valore_(elemento, " ")
                    gr2_stq_colLin(ind) = Valore_(elemento, " ")
                    gr2_stq_colMar(ind) = Valore_(elemento, " ")
                Next

                '----------------------------------*
                '   LETTURA STILI ARMATURE         *
                '----------------------------------*
                elemento = mytextreader.ReadLine
                ' Second reinforcement section: here the entries are actually parsed into the
                ' gr2_sta_* arrays and their count is checked against GR1003.
                gr2_sta_numero = Valore_(elemento, " ")

                If controlloDimMax_(gr2_sta_numero, GR1003, "stili armature", 1) = 0 Then GoTo fine

                For ind = 0 To gr2_sta_numero - 1

                    elemento = mytextreader.ReadLine
                    gr2_sta_nome(ind) = Trim(elemento)

                    elemento = mytextreader.ReadLine
                    ' Each entry starts with a name line and a line colour line, then a text line
                    ' for the bar description with base, height, slant and letter distance.
                    gr2_sta_colLin(ind) = Valore_(elemento, " ")        'colorazione linee
                    '
                    elemento = mytextreader.ReadLine
                    gr2_sta_desFe_bas(ind) = Valore_(elemento, " ")     'base testo descrizione ferro
                    gr2_sta_desFe_alt(ind) = Valore_(elemento, " ")     'altezza testo descrizione ferro
                    gr2_sta_desFe_sla(ind) = Valore_(elemento, " ")     'slant testo descrizione ferro
                    gr2_sta_desFe_dtl(ind) = Valore_(elemento, " ")     'distanza tra le lettere
                    elemento = mytextreader.ReadLine
                    ' Same flag rule as for dimension styles: a leading 1 means no font line
                    ' follows and "1" is stored; any other value means the next line is the font.
                    kntEle = Valore_(elemento, " ")
                    gr2_sta_desFe_col(ind) = Valore_(elemento, " ")     'colorazione testo descrizione ferro
                    If kntEle = 1 Then                  'font testo descrizione ferro
                        gr2_sta_desFe_fon(ind) = "1"
                    Else
                        elemento = mytextreader.ReadLine
                        gr2_sta_desFe_fon(ind) = Trim(elemento) 'font testo descrizione ferro
                    End If
                    '
                    elemento = mytextreader.ReadLine
                    gr2_sta_quo_bas(ind) = Valore_(elemento, " ")       'base testo quota
                    gr2_sta_quo_alt(ind) = Valore_(elemento, " ")       'altezza testo quota
                    gr2_sta_quo_sla(ind) = Valore_(elemento, " ")       'slant testo quota

                    elemento = mytextreader.ReadLine
                    ' The dimension-text colour line also starts with a font flag that decides
                    ' whether a font line follows.
                    kntEle = Valore_(elemento, " ")
                    gr2_sta_quo_col(ind) = Valore_(elemento, " ")

                    If kntEle = 1 Then                  'font testo quota
                        gr2_sta_quo_fon(ind) = "1"
                    Else
                        elemento = mytextreader.ReadLine
                        gr2_sta_quo_fon(ind) = Trim(elemento)   'font testo quota
                    End If

                    elemento = mytextreader.ReadLine
                    ' The last line of an entry carries a leading value that is read but not
                    ' stored, then the text distance and the scale factor.
                    kntEle = Valore_(elemento, " ")
                    gr2_sta_quo_dtq(ind) = Valore_(elemento, " ")       'distanza quota
                    gr2_sta_quo_fsc(ind) = Valore_(elemento, " ")       'fattore scala quota

                Next
                mytextreader.Close()

            End Using

            'imposta variabili
            gr2_stt_numNew = gr2_stt_numero
            ' The in-memory counts start equal to the on-disk counts, so lookups see exactly the
            ' loaded styles and appends start right after them.
            gr2_stq_numNew = gr2_stq_numero
            gr2_sta_numNew = gr2_sta_numero

            Exit Sub

        Catch ex As Exception
            ' Any exception during reading, including a line that runs past end of file, lands
            ' here with ritorno = 0, leaving the arrays partly filled and the counters unchanged.
            ritorno = 0
            MsgBox("Errore in lettura del file :" & vbCr & gr2_nomfilModello & vbCr & "Try: " & ex.Message, MsgBoxStyle.Information, TITOLOLOC)
            Exit Sub
        End Try

fine:

        ' Reached only when a style count fails controlloDimMax_; ritorno = 0 and the numNew
        ' counters keep their previous values.
        ritorno = 0

    End Sub

End Class
