Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports na101.VarBan
Imports p_gest

Public Class RL1_relazione_cond
    ''' <summary>
    ''' Capacity of the font registry: once RL3_nrofont reaches this count, RL6_puntatore_font_
    ''' stops adding names and returns index 0 for any new one.
    ''' </summary>
    Const NROMAXFONT As Integer = 10
    ''' <summary>
    ''' Capacity of the colour registry: once RL3_nrocolori reaches this count,
    ''' RL6_puntatore_colore_ stops adding colours and returns index 0 for any new one.
    ''' </summary>
    Const NROMAXCOLORI As Integer = 10
    ''' <summary>
    ''' Used for every size written in twips, rounded by CInt: 10 mm gives 567 twips, and the
    ''' default 15 mm tab gives CInt(850.5) = 850, because CInt rounds halves to the even integer.
    ''' </summary>
    Const DA_MM_A_TWIPS As Double = 56.7 'numero di twips in 1 mm in un foglio word
    ''' <summary>
    ''' Pixel sizes are divided by this to get millimetres, so an image 378 pixels wide counts as
    ''' 100 mm.
    ''' </summary>
    Const DA_MM_A_PIXEL As Double = 3.78  'numero di pixel in 1 mm
    Const LARG_FOGLIO_MM As Integer = 160 'larghezza foglio A4 portrait al netto dei margini in millimetri in w.update. Va modificato se si cambia orientamento foglio o margini

    '********************VARIABILI GLOBALI PER SET IMPOSTAZIONI DI DEFAULT *************************
    Private RL3_pf1 As System.IO.StreamWriter
    ''' <summary>
    ''' Header text that RL5_apertura_file trims and writes into the page header, after any header
    ''' image.
    ''' </summary>
    Private RL3_vari_intestazione_pagine As String = ""
    ''' <summary>
    ''' Footer text that RL5_apertura_file trims and writes centred, only when it receives
    ''' tipo_piede = 1.
    ''' </summary>
    Private RL3_vari_piede_pagine As String = ""
    ''' <summary>
    ''' Default tab spacing in millimetres, written as \deftab in twips when the file is opened.
    ''' </summary>
    Private RL3_vari_rtf_tablungh_default As Integer = 15
    'Dichirazione font e colori nel file rtf---------------------------------------     
    Private RL3_nrofont As Integer = 0
    ''' <summary>
    ''' Font names indexed by RTF font number: slot i becomes \fi in the font table, and
    ''' RL6_formattazione_font writes that same index.
    ''' </summary>
    Private RL3_nomefont(NROMAXFONT) As String
    Private RL3_nrocolori As Integer = 0
    ''' <summary>
    ''' Colours as integers from ColInteroDaWin_, stored in colour-table order, so entry i is
    ''' selected with \cfi.
    ''' </summary>
    Private RL3_colore(NROMAXCOLORI) As Integer

    Private RL3_tit1_font As String = "Verdana"
    ''' <summary>
    ''' RTF font sizes are in half-points, so 28 gives 14-point first-level titles; every *_dime
    ''' value follows the same unit.
    ''' </summary>
    Private RL3_tit1_dime As Integer = 28
    Private RL3_tit1_colo As Integer = ColInteroDaWin_(Color.Black)
    ''' <summary>
    ''' Position code passed to RL6_formattazione_posizione: 0 left, 1 centred, 2 justified, any
    ''' other value right.
    ''' </summary>
    Private RL3_tit1_posi As Integer = 1
    ''' <summary>
    ''' 1 makes RL6_formattazione_grassetto write \b; any other value writes \b0.
    ''' </summary>
    Private RL3_tit1_gras As Integer = 1
    ''' <summary>
    ''' Paragraph style number written as \s. In the stylesheet written at open time 0 is Normal, 1
    ''' is heading 1 and 2 is heading 2, so by default the three title levels map to Normal, heading
    ''' 1 and heading 2.
    ''' </summary>
    Private RL3_tit1_stile As Integer = 0

    Private RL3_tit2_font As String = "Verdana"
    Private RL3_tit2_dime As Integer = 24
    Private RL3_tit2_colo As Integer = ColInteroDaWin_(Color.Black)
    Private RL3_tit2_posi As Integer = 1
    Private RL3_tit2_gras As Integer = 1
    Private RL3_tit2_stile As Integer = 1

    Private RL3_tit3_font As String = "Verdana"
    Private RL3_tit3_dime As Integer = 20
    Private RL3_tit3_colo As Integer = ColInteroDaWin_(Color.Black)
    Private RL3_tit3_posi As Integer = 1
    Private RL3_tit3_gras As Integer = 1
    Private RL3_tit3_stile As Integer = 2

    Private RL3_tesg_font As String = "Verdana"
    Private RL3_tesg_dime As Integer = 18
    Private RL3_tesg_colo As Integer = ColInteroDaWin_(Color.Black)
    Private RL3_tesg_stile As Integer = 0 'stile raccomandato con 0
    ''' <summary>
    ''' Courier New is fixed-width, so plain text columns written line by line through
    ''' RL5_ins_tabella keep their alignment.
    ''' </summary>
    Private RL3_tabe_font As String = "Courier New"
    Private RL3_tabe_dime As Integer = 18
    Private RL3_tabe_colo As Integer = ColInteroDaWin_(Color.Black)
    Private RL3_tabe_stile As Integer = 0 'stile raccomandato con 0

    ''' <summary>
    ''' Background colour of text boxes, applied only when RL5_ins_casella_di_testo receives a
    ''' positive height.
    ''' </summary>
    Private RL3_casTXT_colo As Integer = ColInteroDaWin_(Color.LightYellow)

    Private RL3_tesP_font As String = "Verdana"
    Private RL3_tesP_dime As Integer = 16
    ''' <summary>
    ''' Settings used only by RL5_ins_testo_personalizzato.
    ''' </summary>
    Private RL3_tesP_colo As Integer = ColInteroDaWin_(Color.DarkGray)
    Private RL3_tesP_posi As Integer = 1
    Private RL3_tesP_stile As Integer = 0 'stile raccomandato con 0

    ''' <summary>
    ''' Used only for the page header, where 2 selects \posxr. In body text,
    ''' RL6_formattazione_posizione treats 2 as justified instead.
    ''' </summary>
    Public RL2_head_posi As Integer = 1 'posizione intestazione (0=left, 1=center, 2=right)
    Public RL2_titoliNum As Integer = 1
    '********************VARIABILI GLOBALI PER SET IMPOSTAZIONI DI FORMATTAZIONE SUCCESSIVE *************************
    Private RL3_formattazione_precedente_grassetto As Integer
    ''' <summary>
    ''' Last formatting values written to the stream. Each RL6_formattazione_* helper writes its
    ''' command only when its argument differs from the stored value, and -1 means unknown, which
    ''' forces the next command out. Commands written to the stream outside those helpers are not
    ''' tracked here.
    ''' </summary>
    Private RL3_formattazione_precedente_posizione As Integer
    Private RL3_formattazione_precedente_font As Integer
    Private RL3_formattazione_precedente_colore As Integer
    Private RL3_formattazione_precedente_dimensione As Integer
    Private RL3_formattazione_precedente_stile As Integer

    '********************VARIABILI GLOBALI DI UTILITA' GENERALE 
    Public RL2_avviaContatori As Integer = 0
    ''' <summary>
    ''' RL5_ins_titolo2 increments the level-2 count and resets level 3, and RL5_ins_titolo3
    ''' increments level 3. The counts are printed as title prefixes only when RL2_avviaContatori is
    ''' 1, and RL5_apertura_file resets all three to 0.
    ''' </summary>
    Public RL2_contatoreTitolo2 As Integer = 0
    Public RL2_contatoreTitolo3 As Integer = 0

    '---------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------------------
    Public Function RL5_nomefile_tmp_(Optional ByVal tipofile As Integer = 1) As String
        'tipofile= 1 per file di testo output rtf 
        'tipofile= 2 per file di immagine jpg 
        '/***************************************************************************************
        '      riferimento per tutte le cartelle per liscrizione e la lettura dei file temporanei
        '/***************************************************************************************
        RL5_nomefile_tmp_ = gest.Gestionale.ge2_dir.dirTem & "\" & gest.Gestionale.ge2_INIFILE & "_tmp"
        ' Both temporary files share one base name, built from the temporary directory and the INI
        ' name in gest.Gestionale, so only the extension separates the RTF output from the JPEG
        ' written by RL5_ins_immagine_da_pictureBox. Any tipofile other than 2 gives .rtf.
        If tipofile = 2 Then
            RL5_nomefile_tmp_ = RL5_nomefile_tmp_ & ".jpg"
        Else
            RL5_nomefile_tmp_ = RL5_nomefile_tmp_ & ".rtf"
        End If
    End Function
    ''' <summary>
    ''' Creates the temporary RTF file and writes everything up to the end-of-header marker. If the
    ''' old file cannot be deleted or the new one cannot be created, a message is shown, ritorno
    ''' becomes 0 and the method returns before writing anything; the caller must then not go on
    ''' with the other writers. The colour and font tables are built from the current RL3_ settings,
    ''' so RL5_impostazioni_iniziali must run before this method for its values to appear in them.
    ''' </summary>
    Public Sub RL5_apertura_file(ByRef ritorno As Integer, _
                         Optional ByVal tipo_piede As Integer = 0, _
                         Optional ByVal tipo_head As Integer = 0, _
                         Optional ByVal nomeLogo As String = "", _
                         Optional ByVal stringaPiede As String = "", _
                         Optional ByVal pb1 As PictureBox = Nothing)
        'tipo_head = 0 per testo da RL 2 paramentri di default (predefinita)
        'tipo_head = 1 per immagine da nomeLogo(se non vuoto)testo da RL (se non vuoto)
        'tipo_head = 2 per immagine da pb1(se non vuoto)testo da RL (se non vuoto)
        'tipo_piede = 0 numero pagina corrente/totale (predefinita)
        'tipo_piede = 1 testo da RL (se non vuoto)
        'tipo_piede = 2 numero pagina corrente/totale + testo da stringa_piede (se stringa_piede non  vuoto)

        Dim riga As String
        Dim nometmp As String
        '/***************************************************************************************
        '      RICHIAMO ROUTINE DI CONTROLLO E ASSEGNAZIONE
        '      ROUTINE CHE ASSEGNA I NOMI DEI FILE UTILIZZATI NEL PRESENTE MODULO
        '/***************************************************************************************

        nometmp = RL5_nomefile_tmp_()
        ' ritorno starts at 1 and is changed only by the failure branch below.
        ritorno = 1
        ' Heading numbering restarts with every new file.
        RL2_contatoreTitolo2 = 0
        RL2_contatoreTitolo3 = 0
        RL2_avviaContatori = 0
        'apertura del file temporaneo----------------------------------------------------------------------
        Try 'Try+Catch permettono di intercettare un errore
            ' A temporary file left by a previous run is deleted first; a failure while deleting
            ' it or while opening the writer lands in the same handler.
            If Dir(nometmp) <> "" Then
                Kill(nometmp)
            End If
            RL3_pf1 = New System.IO.StreamWriter(nometmp)
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nometmp & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            If Not RL3_pf1 Is Nothing Then RL3_pf1.Close()
            Exit Sub
        End Try
        'assegnazione della tabella dei font
        RL3_formattazione_precedente_colore = -1
        'intestazione rtf+impostazioni default------------------------------------------------------------
        RL3_pf1.WriteLine("{\rtf1\ansi\ansicpg1252\deff0")
        'dichiarazione di variabile di default per l'utilizzo delle tabulazioni
        RL3_pf1.WriteLine("\deftab" & CInt(RL3_vari_rtf_tablungh_default * DA_MM_A_TWIPS))

        '/***************************************************************************************
        '      Dichirazione font e colori nel file rtf
        '/***************************************************************************************
        RL3_nrocolori = 0
        ' Registering the seven colour settings in this order fixes their table indexes, and equal
        ' colours share one slot. With the defaults the five black settings become index 0,
        ' LightYellow index 1 and DarkGray index 2, so the table below holds three entries.
        RL6_puntatore_colore_(RL3_tit1_colo)
        RL6_puntatore_colore_(RL3_tit2_colo)
        RL6_puntatore_colore_(RL3_tit3_colo)
        RL6_puntatore_colore_(RL3_tesg_colo)
        RL6_puntatore_colore_(RL3_tabe_colo)
        RL6_puntatore_colore_(RL3_casTXT_colo)
        RL6_puntatore_colore_(RL3_tesP_colo)
        ' Each entry is the \red\green\blue triple from RL6_rtf_colore_rgb_ followed by ';'. There
        ' is no leading empty entry, so \cf0 selects the first registered colour.
        riga = "{\colortbl "
        For ii = 0 To RL3_nrocolori - 1
            riga = riga & RL6_rtf_colore_rgb_(RL3_colore(ii)) & ";"
        Next ii
        riga = riga & "}"
        RL3_pf1.WriteLine(riga)

        ' Fonts are registered the same way, sharing slots for equal names; the defaults give \f0
        ' Verdana and \f1 Courier New.
        RL3_nrofont = 0
        RL6_puntatore_font_(RL3_tit1_font)
        RL6_puntatore_font_(RL3_tit2_font)
        RL6_puntatore_font_(RL3_tit3_font)
        RL6_puntatore_font_(RL3_tesg_font)
        RL6_puntatore_font_(RL3_tabe_font)
        ' With the defaults the loop builds {\fonttbl {\f0 Verdana;\f1 Courier New;}}: every name
        ' gets ';', and the last one also closes both groups.
        riga = "{\fonttbl {"
        For ii = 0 To RL3_nrofont - 1
            riga = riga & "\f" & ii & " " & RL3_nomefont(ii)
            If ii = RL3_nrofont - 1 Then
                riga = riga & ";}}"
            Else
                riga = riga & ";"
            End If
        Next ii
        RL3_pf1.WriteLine(riga)
        'dichiarazione di stile di default
        riga = "{\stylesheet{\ql \li0\ri0\widctlpar\wrapdefault\faauto\adjustright\rin0\lin0\itap0 \snext0 Normal;}{\s1\ql \li0\ri0\sb240\sa60\keepn\widctlpar\wrapdefault\faauto\outlinelevel0\adjustright\rin0\lin0\itap0 \b\f0\fs32\kerning32 \sbasedon0 \snext0 heading 1;}{\s2\ql \li0\ri0\sb240\sa60\keepn\widctlpar\wrapdefault\faauto\outlinelevel1\adjustright\rin0\lin0\itap0 \b\i\f0\fs28 \sbasedon0 \snext0 heading 2;}{\s3\ql \li0\ri0\sb240\sa60\keepn\widctlpar\wrapdefault\faauto\outlinelevel2\adjustright\rin0\lin0\itap0 \b\f0\fs26 \sbasedon0 \snext0 heading 3;}{\s4\ql \li0\ri0\sb240\sa60\keepn\widctlpar\wrapdefault\faauto\outlinelevel3\adjustright\rin0\lin0\itap0 \b\f0\fs28 \sbasedon0 \snext0 heading 4;}{\s5\ql \li0\ri0\sb240\sa60\widctlpar\wrapdefault\faauto\outlinelevel4\adjustright\rin0\lin0\itap0 \b\i\f0\fs26 \sbasedon0 \snext0 heading 5;}{\s6\ql \li0\ri0\sb240\sa60\widctlpar\wrapdefault\faauto\outlinelevel5\adjustright\rin0\lin0\itap0 \b\f0\fs22 \sbasedon0 \snext0 heading 6;}{\s7\ql \li0\ri0\sb240\sa60\widctlpar\wrapdefault\faauto\outlinelevel6\adjustright\rin0\lin0\itap0 \f0\fs24 \sbasedon0 \snext0 heading 7;}{\s8\ql \li0\ri0\sb240\sa60\widctlpar\wrapdefault\faauto\outlinelevel7\adjustright\rin0\lin0\itap0 \i\f0\fs24 \sbasedon0 \snext0 heading 8;}{\s9\ql \li0\ri0\sb240\sa60\widctlpar\wrapdefault\faauto\outlinelevel8\adjustright\rin0\lin0\itap0 \f0\fs22 \sbasedon0 \snext0 heading 9;}}"
        RL3_pf1.WriteLine(riga)
        'intestazione file nell'intenstazione di ogni pagina----------------------------------------------
        If RL3_vari_intestazione_pagine <> "" Or tipo_head <> 0 Then
            If RL2_head_posi = 0 Then
                riga = "{\header\pard\plain\posxl\fs"
            ElseIf RL2_head_posi = 1 Then
                riga = "{\header\pard\plain\posxc\fs"
            ElseIf RL2_head_posi = 2 Then
                riga = "{\header\pard\plain\posxr\fs"
            End If
            riga = riga & RL3_tesg_dime & " "
            RL3_pf1.WriteLine(riga)
            ' The image writers run while the header group is still open, so the picture lands
            ' inside it. The header text follows, and '\par\line}' closes the group.
            If tipo_head = 1 Then
                'da immagine file nomeLogo + testo datoRL
                RL5_ins_immagine_da_file(nomeLogo, -1, 10, -1, 0)
                riga = Trim(RL3_vari_intestazione_pagine) & " "
                RL3_pf1.WriteLine(riga)
                riga = "\par\line}"
                RL3_pf1.WriteLine(riga)
            ElseIf tipo_head = 2 And Not pb1 Is Nothing Then
                'da immagine pb1 + testo datoRL
                RL5_ins_immagine_da_pictureBox(pb1, 20, -1, -1, 0)
                riga = Trim(RL3_vari_intestazione_pagine) & " "
                RL3_pf1.WriteLine(riga)
                riga = "\par\line}"
                RL3_pf1.WriteLine(riga)
            Else
                'testo datoRL
                riga = Trim(RL3_vari_intestazione_pagine)
                ' Also reached when tipo_head is 2 but no PictureBox was passed, giving a
                ' text-only header.
                riga = riga & " \par}"
                RL3_pf1.WriteLine(riga)
            End If
        End If
        'piede pagine------------------------------------------------------------------------------------
        If tipo_piede = 1 Then
            ' tipo_piede 1 centres the text with \posxc. With 0 or 2 the footer is right-aligned
            ' and carries the PAGE and NUMPAGES fields, which the reader fills in as the current
            ' page and the page count, for example '3 / 12'; with 2, stringaPiede comes before
            ' them.
            riga = "{\footer\pard\plain\posxc\fs" & RL3_tesg_dime & " "
            riga = riga & Trim(RL3_vari_piede_pagine)
            riga = riga & "}"
        ElseIf tipo_piede = 0 Then
            riga = "{\footer\pard\plain\posxr\fs" & RL3_tesg_dime & " "
            riga = riga & "{\field{\*\fldinst PAGE}}" & " / " & "{\field{\*\fldinst NUMPAGES}}}"
        ElseIf tipo_piede = 2 Then
            riga = "{\footer\pard\plain\posxr\fs" & RL3_tesg_dime & " " & stringaPiede & " "
            riga = riga & "{\field{\*\fldinst PAGE}}" & " / " & "{\field{\*\fldinst NUMPAGES}}}"
        End If
        ' After the footer comes the end-of-header marker, an RTF comment group that readers
        ' ignore. RL5_ins_fileRtf looks for this exact text to find where the body of such a file
        ' starts.
        RL3_pf1.WriteLine(riga)
        'prima pagina page host-----------------------------------------------------------------------
        RL3_pf1.WriteLine("{\*\comment   fineHeader}")
    End Sub
    ''' <summary>
    ''' Writes the end-of-file marker that RL5_ins_fileRtf stops at, then the brace that closes the
    ''' group opened by {\rtf1, then closes the writer, which flushes its buffer. The file is
    ''' complete only after this call, and no writer may run afterwards until RL5_apertura_file
    ''' opens a new file.
    ''' </summary>
    Public Sub RL5_chiusura_file()
        'prima pagina page host-----------------------------------------------------------------------
        RL3_pf1.WriteLine("{\*\comment   fineFile}")
        'file chiusura------------------------------------------------------------------------------
        RL3_pf1.WriteLine("}")
        RL3_pf1.Close()
    End Sub

#Region "IMPOSTAZIONI INIZIALI"
    ''' <summary>
    ''' Each optional argument has a sentinel meaning keep the current value: -1 for numbers,
    ''' "default" for font names. Settings therefore persist across calls on the same instance. At
    ''' the end the cached formatting is reset, so the first writer after this call emits every
    ''' command again.
    ''' </summary>
    Public Sub RL5_impostazioni_iniziali(Optional ByVal vari_rtf_tablungh As Integer = -1, _
                                       Optional ByVal intestazione_pagine As String = "", _
                                       Optional ByVal tit1_font As String = "default", Optional ByVal tit1_dime As Integer = -1, Optional ByVal tit1_colo As Integer = -1, Optional ByVal tit1_posi As Integer = -1, Optional ByVal tit1_gras As Integer = -1, _
                                       Optional ByVal tit2_font As String = "default", Optional ByVal tit2_dime As Integer = -1, Optional ByVal tit2_colo As Integer = -1, Optional ByVal tit2_posi As Integer = -1, Optional ByVal tit2_gras As Integer = -1, _
                                       Optional ByVal tit3_font As String = "default", Optional ByVal tit3_dime As Integer = -1, Optional ByVal tit3_colo As Integer = -1, Optional ByVal tit3_posi As Integer = -1, Optional ByVal tit3_gras As Integer = -1, _
                                       Optional ByVal tesg_font As String = "default", Optional ByVal tesg_dime As Integer = -1, Optional ByVal tesg_colo As Integer = -1, _
                                       Optional ByVal tabe_font As String = "default", Optional ByVal tabe_dime As Integer = -1, Optional ByVal tabe_colo As Integer = -1, _
                                       Optional ByVal piede_pagine As String = "", _
                                       Optional ByVal tesP_font As String = "default", Optional ByVal tesP_dime As Integer = -1, Optional ByVal tesP_colo As Integer = -1, Optional ByVal tesP_posi As Integer = -1)

        If vari_rtf_tablungh <> -1 Then RL3_vari_rtf_tablungh_default = vari_rtf_tablungh
        ' Unlike the other settings these are always assigned, so omitting them clears any earlier
        ' header or footer text.
        RL3_vari_intestazione_pagine = intestazione_pagine
        RL3_vari_piede_pagine = piede_pagine

        If tit1_font <> "default" Then RL3_tit1_font = tit1_font
        If tit1_dime <> -1 Then RL3_tit1_dime = tit1_dime
        If tit1_colo <> -1 Then RL3_tit1_colo = tit1_colo
        If tit1_posi <> -1 Then RL3_tit1_posi = tit1_posi
        If tit1_gras <> -1 Then RL3_tit1_gras = tit1_gras

        If tit2_font <> "default" Then RL3_tit2_font = tit2_font
        If tit2_dime <> -1 Then RL3_tit2_dime = tit2_dime
        If tit2_colo <> -1 Then RL3_tit2_colo = tit2_colo
        If tit2_posi <> -1 Then RL3_tit2_posi = tit2_posi
        If tit2_gras <> -1 Then RL3_tit2_gras = tit2_gras

        If tit3_font <> "default" Then RL3_tit3_font = tit3_font
        If tit3_dime <> -1 Then RL3_tit3_dime = tit3_dime
        If tit3_colo <> -1 Then RL3_tit3_colo = tit3_colo
        If tit3_posi <> -1 Then RL3_tit3_posi = tit3_posi
        If tit3_gras <> -1 Then RL3_tit3_gras = tit3_gras

        If tesg_font <> "default" Then RL3_tesg_font = tesg_font
        If tesg_dime <> -1 Then RL3_tesg_dime = tesg_dime
        If tesg_colo <> -1 Then RL3_tesg_colo = tesg_colo

        If tabe_font <> "default" Then RL3_tabe_font = tabe_font
        If tabe_dime <> -1 Then RL3_tabe_dime = tabe_dime
        If tabe_colo <> -1 Then RL3_tabe_colo = tabe_colo

        If tesP_font <> "default" Then RL3_tesP_font = tesP_font
        If tesP_dime <> -1 Then RL3_tesP_dime = tesP_dime
        If tesP_colo <> -1 Then RL3_tesP_colo = tesP_colo
        If tesP_posi <> -1 Then RL3_tesP_posi = tesP_posi


        ' No stored value equals -1 unless -1 itself is passed, so the next call of each
        ' RL6_formattazione_* helper writes its command.
        RL3_formattazione_precedente_grassetto = -1
        RL3_formattazione_precedente_posizione = -1
        RL3_formattazione_precedente_font = -1
        RL3_formattazione_precedente_colore = -1
        RL3_formattazione_precedente_dimensione = -1
        RL3_formattazione_precedente_stile = -1

    End Sub
#End Region

#Region "STANDARDIZZAZOINE DI INSERIMENTO RIGHE di TESTO "
    ''' <summary>
    ''' Writes a first-level title. Markup groups in the text are expanded first. Then bold,
    ''' position, font, colour, size and style go through the caching helpers, and the trimmed text
    ''' is written followed by numerodiparincoda \par. Unlike the other title levels it touches no
    ''' counter and takes its bold setting only from RL3_tit1_gras.
    ''' </summary>
    Public Sub RL5_ins_titolo1(ByVal stringa As String, Optional ByVal numerodiparincoda As Integer = 1, Optional ByVal forzaPosizione As Integer = 0, Optional ByVal attivaStile As Integer = 1)
        'forzaPosizione = 0 posizione uguale a quella predefinita
        'forzaPosizione = 1 posizione orizzontale forzata al centro
        Dim stringa_riga As String
        Dim i As Integer
        RL6_rtf_eccezioni_base(stringa)
        RL6_formattazione_grassetto(RL3_tit1_gras)
        ' A forzaPosizione other than 0 writes \qc directly and records 1 in the cache by hand, so
        ' later calls to the position helper compare against the right value.
        If forzaPosizione = 0 Then
            RL6_formattazione_posizione(RL3_tit1_posi)
        Else
            RL3_pf1.WriteLine("\qc")
            RL3_formattazione_precedente_posizione = 1
        End If
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tit1_font))
        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tit1_colo))
        RL6_formattazione_dimensione(RL3_tit1_dime)
        ' An attivaStile other than 1 falls back to the body text style number, so the title keeps
        ' its font and size but is not tagged with a heading style.
        If attivaStile = 1 Then
            RL6_formattazione_stile(RL3_tit1_stile)
        Else
            RL6_formattazione_stile(RL3_tesg_stile)
        End If
        stringa_riga = Trim(stringa)
        ' Zero gives no paragraph break, so the next write continues the same paragraph; 2 gives
        ' 'text\par\par'.
        For i = 0 To numerodiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        RL3_pf1.WriteLine(stringa_riga)
    End Sub
    ''' <summary>
    ''' Second-level title built like RL5_ins_titolo1; grassetto and posizione override the defaults
    ''' when they are not -1. Every call increments the level-2 counter and resets level 3, whether
    ''' or not numbering is printed, so numbering switched on halfway continues from the running
    ''' count.
    ''' </summary>
    Public Sub RL5_ins_titolo2(ByVal stringa As String, Optional ByVal numerodiparincoda As Integer = 1, Optional ByVal grassetto As Integer = -1, Optional ByVal posizione As Integer = -1, Optional ByVal attivaStile As Integer = 1)
        Dim stringa_riga As String
        Dim i As Integer
        RL2_contatoreTitolo3 = 0
        RL2_contatoreTitolo2 = RL2_contatoreTitolo2 + 1
        RL6_rtf_eccezioni_base(stringa)
        If grassetto = -1 Then
            RL6_formattazione_grassetto(RL3_tit2_gras)
        Else
            RL6_formattazione_grassetto(grassetto)
        End If
        If posizione = -1 Then
            RL6_formattazione_posizione(RL3_tit2_posi)
        Else
            RL6_formattazione_posizione(posizione)
        End If
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tit2_font))
        RL6_formattazione_colore((RL6_puntatore_colore_(RL3_tit2_colo)))
        RL6_formattazione_dimensione((RL3_tit2_dime))
        If attivaStile = 1 Then
            RL6_formattazione_stile(RL3_tit2_stile)
        Else
            RL6_formattazione_stile(RL3_tesg_stile)
        End If
        stringa_riga = Trim(stringa)
        For i = 0 To numerodiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        ' With numbering on, the third RL5_ins_titolo2 call since opening writes '3 - text\par'.
        If RL2_avviaContatori = 1 Then
            RL3_pf1.WriteLine((RL2_contatoreTitolo2.ToString & " - " & stringa_riga))
        Else
            RL3_pf1.WriteLine(stringa_riga)
        End If
    End Sub
    ''' <summary>
    ''' Third-level title built like RL5_ins_titolo2, but only the level-3 counter is incremented,
    ''' so its number restarts at 1 after each RL5_ins_titolo2.
    ''' </summary>
    Public Sub RL5_ins_titolo3(ByVal stringa As String, Optional ByVal numerodiparincoda As Integer = 1, Optional ByVal grassetto As Integer = -1, Optional ByVal posizione As Integer = -1, Optional ByVal attivaStile As Integer = 1)
        Dim stringa_riga As String
        Dim i As Integer
        RL2_contatoreTitolo3 = RL2_contatoreTitolo3 + 1
        RL6_rtf_eccezioni_base(stringa)
        If grassetto = -1 Then
            RL6_formattazione_grassetto(RL3_tit3_gras)
        Else
            RL6_formattazione_grassetto(grassetto)
        End If
        If posizione = -1 Then
            RL6_formattazione_posizione(RL3_tit3_posi)
        Else
            RL6_formattazione_posizione(posizione)
        End If
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tit3_font))
        RL6_formattazione_colore((RL6_puntatore_colore_(RL3_tit3_colo)))
        RL6_formattazione_dimensione((RL3_tit3_dime))
        If attivaStile = 1 Then
            RL6_formattazione_stile(RL3_tit3_stile)
        Else
            RL6_formattazione_stile(RL3_tesg_stile)
        End If
        stringa_riga = Trim(stringa)
        For i = 0 To numerodiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        ' The second title3 after the third title2 is written as '3.2 - text\par'; before any
        ' title2, the prefix reads '0.1'.
        If RL2_avviaContatori = 1 Then
            RL3_pf1.WriteLine(RL2_contatoreTitolo2.ToString & "." & RL2_contatoreTitolo3.ToString & " - " & stringa_riga)
        Else
            RL3_pf1.WriteLine(stringa_riga)
        End If
    End Sub
    ''' <summary>
    ''' Writes a body-text paragraph: markup groups are expanded, bold is off, the requested
    ''' position is applied (default 2, justified), and the body font, colour, size and style are
    ''' used. Unlike titles the text is not trimmed, so leading spaces reach the RTF.
    ''' </summary>
    Public Sub RL5_ins_testo(ByVal stringa As String, Optional ByVal numerodicambiparincoda As Integer = 1, _
                             Optional ByVal posizione As Integer = 2)


        Dim rtf_tablungh As Integer
        rtf_tablungh = Val(estraistringadiretto_(stringa, "tab", ""))

        Dim i As Integer
        Dim stringa_riga As String
        RL6_rtf_eccezioni_base(stringa)
        RL6_formattazione_grassetto(0)
        RL6_formattazione_posizione(posizione)
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tesg_font))
        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tesg_colo))
        RL6_formattazione_dimensione(RL3_tesg_dime)
        RL6_formattazione_stile(RL3_tesg_stile)
        stringa_riga = stringa
        For i = 0 To numerodicambiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        RL3_pf1.WriteLine(stringa_riga)

    End Sub
    ''' <summary>
    ''' Same steps as RL5_ins_testo, but always bold, centred by default, and with the RL3_tesP_*
    ''' font, colour, size and style.
    ''' </summary>
    Public Sub RL5_ins_testo_personalizzato(ByVal stringa As String, Optional ByVal numerodicambiparincoda As Integer = 1, _
                                            Optional ByVal posizione As Integer = 1)
        Dim rtf_tablungh As Integer
        rtf_tablungh = Val(estraistringadiretto_(stringa, "tab", ""))

        Dim i As Integer
        Dim stringa_riga As String
        RL6_rtf_eccezioni_base(stringa)
        RL6_formattazione_grassetto(1)
        RL6_formattazione_posizione(posizione)
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tesP_font))
        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tesP_colo))
        RL6_formattazione_dimensione(RL3_tesP_dime)
        RL6_formattazione_stile(RL3_tesP_stile)
        stringa_riga = stringa
        For i = 0 To numerodicambiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        RL3_pf1.WriteLine(stringa_riga)

    End Sub

    ''' <summary>
    ''' Embeds the PictureBox image as inline JPEG data. The image is re-encoded to the temporary
    ''' .jpg file, read back, and written as hex after a {\pict\jpegblip header that carries the
    ''' target size in twips. pb1.Image must be set. When only a width is given the height follows
    ''' the aspect ratio, and the other way round; with neither, no goal size is written and the
    ''' reader uses the picture's own size.
    ''' </summary>
    Public Sub RL5_ins_immagine_da_pictureBox(pb1 As PictureBox, _
                                              Optional ByVal larghezza_in_mm As Integer = -1, _
                                              Optional ByVal altezza_in_mm As Integer = -1, _
                                              Optional ByVal posizione As Integer = -1, _
                                              Optional ByVal parinfondo As Integer = 1)

        'l'immagine è inserita come inline
        '-1 indica che il valore non va inserito
        'la larghezza viene calcolata dal programma
        Dim i As Integer
        Dim stringa_dim As String
        Dim stringa_riga As String
        Dim nomjpgtmp As String
        Dim w1 As Integer
        Dim h1 As Integer
        Dim fs As IO.FileStream
        Dim byteread() As Byte

        ' Pixel sizes become millimetres, rounded to whole numbers by the Integer assignment: a
        ' 378x189 image gives w1 = 100 and h1 = 50.
        w1 = pb1.Image.Width / DA_MM_A_PIXEL
        h1 = pb1.Image.Height / DA_MM_A_PIXEL
        stringa_dim = ""
        stringa_riga = "{\pict\jpegblip"
        nomjpgtmp = RL5_nomefile_tmp_(2)
        ' The position is written only when requested, before the picture, and goes through the
        ' cache.
        If posizione <> -1 Then RL6_formattazione_posizione(posizione)
        ' Width wins when both sizes are positive. Example: w1 = 100, h1 = 50 and larghezza 20
        ' give \picwgoal1134 and \pichgoal CInt(50*20/100*56.7) = 567.
        If larghezza_in_mm > 0 Then
            stringa_riga = stringa_riga & "\picwgoal" & CInt(larghezza_in_mm * DA_MM_A_TWIPS)
            stringa_riga = stringa_riga & "\pichgoal" & CInt(h1 * larghezza_in_mm / w1 * DA_MM_A_TWIPS)
        ElseIf altezza_in_mm > 0 Then
            stringa_riga = stringa_riga & "\pichgoal" & CInt(altezza_in_mm * DA_MM_A_TWIPS)
            stringa_riga = stringa_riga & "\picwgoal" & CInt(w1 * altezza_in_mm / h1 * DA_MM_A_TWIPS)
        End If
        ' The temporary JPEG is overwritten on each call. The stream is closed before ReadAllBytes
        ' so the saved data is complete when it is read back.
        fs = IO.File.Create(nomjpgtmp)
        pb1.Image.Save(fs, System.Drawing.Imaging.ImageFormat.Jpeg)
        fs.Close()

        RL3_pf1.WriteLine(stringa_riga)
        byteread = My.Computer.FileSystem.ReadAllBytes(nomjpgtmp)
        ' Hex gives uppercase digits with no leading zero, so single-digit values are padded to
        ' keep exactly two characters per byte, as RTF picture data needs. Write keeps all the
        ' data on one line.
        For i = 0 To byteread.Length - 1
            stringa_dim = Hex(byteread(i))
            If stringa_dim.Length < 2 Then stringa_dim = "0" & stringa_dim
            RL3_pf1.Write(stringa_dim)
        Next
        ' The closing brace ends the \pict group; with parinfondo 0 the picture stays in the
        ' current paragraph.
        stringa_dim = "}"
        For i = 1 To parinfondo
            stringa_dim = stringa_dim & "\par"
        Next i
        RL3_pf1.WriteLine(stringa_dim)

    End Sub
    ''' <summary>
    ''' Embeds an image file's bytes unchanged as hex picture data after a {\pict\pngblip header.
    ''' The Bitmap is opened only to read the pixel size and is disposed before the bytes are read.
    ''' A missing file shows a message and writes nothing, not even the position command.
    ''' </summary>
    Public Sub RL5_ins_immagine_da_file(ByVal nomefile As String, _
                                        Optional ByVal larghezza_in_mm As Integer = -1, _
                                        Optional ByVal altezza_in_mm As Integer = -1, _
                                        Optional ByVal posizione As Integer = -1, _
                                        Optional ByVal parinfondo As Integer = 1)

        'l'immagine è inserita come inline
        '-1 indica che il valore non va inserito
        'la larghezza viene verificata e se maggiore di 150mm viene ridotta a 150mm con rapporto delle diemnsioni
        Dim w1 As Integer
        Dim h1 As Integer
        Dim stringa_riga As String
        Dim i As Integer

        If IO.File.Exists(nomefile) Then
            Dim nomefileinput As String = nomefile
            Dim myImage As New Drawing.Bitmap(nomefileinput)
            w1 = myImage.Width / DA_MM_A_PIXEL
            h1 = myImage.Height / DA_MM_A_PIXEL
            stringa_riga = "{\pict\pngblip"
            myImage.Dispose()
            If posizione <> -1 Then RL6_formattazione_posizione(posizione)
            ' With the default width of -1 the second test holds for any positive image width, so
            ' the scaling branch runs; with no positive size given it then writes no goal size.
            ' The natural-size branch runs only when the image is at most 150 mm wide and
            ' larghezza is at least its width. For example, w1 = 80 and larghezza 100 give
            ' \picwgoal4536, taken from the image and not from the requested 100.
            If w1 > 150 Or larghezza_in_mm < w1 Then
                If larghezza_in_mm > 0 Then
                    stringa_riga = stringa_riga & "\picwgoal" & CInt(larghezza_in_mm * DA_MM_A_TWIPS)
                    stringa_riga = stringa_riga & "\pichgoal" & CInt(h1 * larghezza_in_mm / w1 * DA_MM_A_TWIPS)
                ElseIf altezza_in_mm > 0 Then
                    stringa_riga = stringa_riga & "\pichgoal" & CInt(altezza_in_mm * DA_MM_A_TWIPS)
                    stringa_riga = stringa_riga & "\picwgoal" & CInt(w1 * altezza_in_mm / h1 * DA_MM_A_TWIPS)
                End If
            Else
                stringa_riga = stringa_riga & "\picwgoal" & CInt(w1 * DA_MM_A_TWIPS)
                stringa_riga = stringa_riga & "\pichgoal" & CInt(h1 * DA_MM_A_TWIPS)
            End If
            RL3_pf1.WriteLine(stringa_riga)
            Dim byteread() As Byte
            byteread = My.Computer.FileSystem.ReadAllBytes(nomefileinput)
            ' Same two-digit hex encoding as in RL5_ins_immagine_da_pictureBox.
            For i = 0 To byteread.Length - 1
                stringa_riga = Hex(byteread(i))
                If stringa_riga.Length < 2 Then stringa_riga = "0" & stringa_riga
                RL3_pf1.Write(stringa_riga)
            Next
            stringa_riga = "}"
            For i = 1 To parinfondo
                stringa_riga = stringa_riga & "\par"
            Next i
            RL3_pf1.WriteLine(stringa_riga)
        Else
            MsgBox("File non trovato: " & nomefile & vbCr, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
        End If
    End Sub
    ''' <summary>
    ''' Writes a framed paragraph positioned relative to the page, centred horizontally, with a thin
    ''' single border on all four sides. stringa1 is bold, centred and 14-point, optionally followed
    ''' by stringa2 at 9 points. The formatting is written directly, not through the caching
    ''' helpers, and sits inside the outer brace group, so the cached values are left unchanged.
    ''' </summary>
    Public Sub RL5_ins_casella_di_testo(ByVal stringa1 As String, _
        Optional ByVal stringa2 As String = "", _
Optional ByVal larghezza_in_mm As Integer = -1, _
Optional ByVal altezza_in_mm As Integer = -1, _
Optional ByVal posizione_y_mm As Integer = 1, _
Optional ByVal parinfondo As Integer = 1)

        'stringa 1 e' la stringa principale con caretteri grandi e in grassetto centrati
        'stringa 2 e' la stringa secondaria difetto viene gestita e centrata
        'la larghezza è asoluta miniama necessaia viene gestita automaticamente ( larghezza_in_mm>=10 )

        Dim myStr As String
        myStr = "{\pard\pvpg\phpg\posxc"
        ' Millimetres become twips: the default posizione_y_mm of 1 gives \posy57, 1 mm from the
        ' top of the page.
        If posizione_y_mm > 0 Then myStr = myStr & "\posy" & CInt(posizione_y_mm * DA_MM_A_TWIPS)
        If larghezza_in_mm > 0 Then myStr = myStr & "\absw" & CInt(larghezza_in_mm * DA_MM_A_TWIPS)
        ' The background colour index is added only together with a height, so a box without a
        ' height has no fill.
        If altezza_in_mm > 0 Then myStr = myStr & "\absh" & CInt(altezza_in_mm * DA_MM_A_TWIPS) & "\cbpat" & RL6_puntatore_colore_(RL3_casTXT_colo)
        RL3_pf1.WriteLine(myStr)
        ' \brdrs draws a single line and \brdrw10 sets its width in twips. \brsp is the gap to the
        ' text: 20 twips at top and bottom, 80 at left and right.
        myStr = "\brdrt \brdrs \brdrw10 \brsp20"
        RL3_pf1.WriteLine(myStr)
        myStr = "\brdrl \brdrs \brdrw10 \brsp80"
        RL3_pf1.WriteLine(myStr)
        myStr = "\brdrb \brdrs \brdrw10 \brsp20"
        RL3_pf1.WriteLine(myStr)
        myStr = "\brdrr \brdrs \brdrw10 \brsp80"
        RL3_pf1.WriteLine(myStr)
        ' \f0 and \cf0 are fixed, so the box always uses the first registered font and colour,
        ' which are Verdana and black with the defaults.
        myStr = "\b\qc\f0\cf0\fs28\s0\line"
        RL3_pf1.WriteLine(myStr)
        ' \plain clears the bold and size just set, so stringa2 starts from default character
        ' formatting before \fs18 applies.
        myStr = stringa1 & "\line" & "\plain\line"
        RL3_pf1.WriteLine(myStr)
        If stringa2 <> "" Then
            myStr = "\fs18" & stringa2
            RL3_pf1.WriteLine(myStr)
        End If
        myStr = "\par}"

        RL3_pf1.WriteLine(myStr)
    End Sub
    '==========================================================================================
    '
    '   riga di testo corrsiondente alla riga di calcolo riprsa dal file "AnalisiCarichi.txt"
    '
    '==========================================================================================
    Public Sub RL5_ins_tabella(ByVal stringa As String, Optional ByVal numerodicambiparincoda As Integer = 1, _
                                                        Optional ByVal nongestirelaposizione As Integer = 0, _
                                                        Optional ByVal fontDime As Integer = -1)
        ' Writes one line of fixed-width text. Bold is off, the line is left-aligned unless
        ' nongestirelaposizione is non-zero (then the current alignment stays), and the table font
        ' and colour are used, at size fontDime or the table default when it is -1. Markup groups
        ' are expanded first, and the text is not trimmed, so leading spaces keep columns aligned.
        Dim stringa_riga As String
        Dim i As Integer
        RL6_rtf_eccezioni_base(stringa)
        RL6_formattazione_grassetto(0)
        If nongestirelaposizione = 0 Then RL6_formattazione_posizione(0)
        RL6_formattazione_font(RL6_puntatore_font_(RL3_tabe_font))
        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tabe_colo))
        If fontDime = -1 Then
            RL6_formattazione_dimensione(RL3_tabe_dime)
        Else
            RL6_formattazione_dimensione(fontDime)
        End If
        RL6_formattazione_stile(RL3_tabe_stile)
        stringa_riga = ""
        stringa_riga = stringa_riga & stringa
        For i = 0 To numerodicambiparincoda - 1
            stringa_riga = stringa_riga & "\par"
        Next i
        RL3_pf1.WriteLine(stringa_riga)
    End Sub
    ''' <summary>
    ''' Replaces each character the RTF output cannot carry directly with an RTF escape, calling
    ''' sostituisci_stringa once per pair with zeroed counters and running the replacements in order
    ''' over the whole line. '^2' becomes a key=value markup group with apice=1, which
    ''' RL6_rtf_eccezioni_nucleo_ reads when a later writer passes the line through
    ''' RL6_rtf_eccezioni_base.
    ''' </summary>
    Public Function RL5_sostituzioni_caratteri_stringa_(ByVal riga As String) As String

        Dim aT As String
        Dim bT As String
        Dim cont1 As Integer
        Dim cont2 As Integer


        '*********************************************************
        ' 
        ' ROUTINE che sostituisce tutte le sostituzioni dei caratteri non compatibli 
        '          con il file di stampa 
        '*********************************************************
        '*********************************************************
        ' caratteri speciali su file di testo
        '*********************************************************
        ' a accentata minuscola 
        aT = "à" : bT = "\'E0" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        ' a accentata maiuscola 
        aT = "À" : bT = "\'C0" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        ' e accentata minuscola 
        aT = "è" : bT = "\'E8" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  e accentata maiuscola 
        aT = "È" : bT = "\'C8" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        ' e accentata minuscola 
        aT = "é" : bT = "\'E9" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  i accentata minuscola 
        aT = "ì" : bT = "\'EC" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  o accentata minuscola 
        aT = "ò" : bT = "\'F2" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  u accentata minuscola 
        aT = "ù" : bT = "\'F9" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  ° grado 
        aT = "°" : bT = "\'B0" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        ' apostrofo
        aT = "’" : bT = "'" : cont1 = 0 : cont2 = 0
        ' The typographic apostrophe becomes a plain one rather than an escape.
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  pi + meno
        aT = "±" : bT = "\'B1" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  ^ 2 
        aT = "^2" : bT = "{|txt=2|apice=1|}" : cont1 = 0 : cont2 = 0
        ' 'm^2' becomes 'm{|txt=2|apice=1|}', and RL6_rtf_eccezioni_base later cuts out that brace
        ' group and replaces it.
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  simbolo Euro 
        aT = "€" : bT = "\'80" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  simbolo Infinito 
        aT = "∞" : bT = "\u8734\'38" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  simbolo Fratto 
        aT = "÷" : bT = "\'f7" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  simbolo Moltiplicato 
        aT = "×" : bT = "\'d7" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  o maiuscolo barrato 
        aT = "Ø" : bT = "\u0934?" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        '  simbolo permill 
        aT = "‰" : bT = "\u8240?" : cont1 = 0 : cont2 = 0
        sostituisci_stringa(riga, aT, bT, cont1, cont2)

        Return riga
    End Function
    ''' <summary>
    ''' Copies a text file into the report line by line. Each line first goes through
    ''' RL5_sostituzioni_caratteri_stringa_ and is then written as a table line (formato 0), an
    ''' underlined line (formato 2) or a justified body-text line (any other value). ritorno is 1
    ''' when the file exists and is read without error; it is 0, with a message, when the file is
    ''' missing or a read fails. Lines written before a failure stay in the report.
    ''' </summary>
    Public Sub RL5_ins_fileTxt(ByVal fileIn As String, ByRef ritorno As Integer, ByVal formato As Integer, ByVal encoding As System.Text.Encoding, _
                                Optional ByVal righeSkip As Integer = 0, _
                                Optional ByVal inizio As Integer = -1, _
                                Optional ByVal fine As Integer = -1, _
                                Optional ByVal tabeFontDime As Integer = -1)

        'formato=0 per materiale lineare con caratteri come Courier New
        'formato=1 per materiale non lineare con caratteri senza spaziatu unitaria come Arial
        'formato=2 come formato 0 ma in material sottolineato. nel caso a riga nell record E_record"  allora prende solo come ldxd (necessaria la compatilta con NC rtf dei geometri)
        'righeSkip = numero di righe da skippare all'inizio                               
        'inizio e fine sono i numeri di riga app. da inserire. se uguali a -1 vengono inseriti tutti
        Dim riga As String
        Dim iii As Integer
        Dim trovainizio As Integer = 0
        If File.Exists(fileIn) Then
            ritorno = 1
            Try
                Using sr As New StreamReader(fileIn, encoding)
                    ' A non-negative righeSkip skips that many lines and then copies all the rest.
                    ' inizio and fine are used only in the -1 branch, and any other negative value
                    ' reads nothing.
                    If righeSkip >= 0 Then
                        '   questo ciclo salta le prime righeSkip righe
                        iii = 0
                        For ii = 1 To righeSkip
                            sr.ReadLine()
                        Next
                        'questo ciclo ciclo  fino alla fine
                        Do
                            ' ReadLine returns Nothing at end of file, which both skips the body
                            ' and ends the loop.
                            riga = sr.ReadLine()
                            If Not riga Is Nothing Then
                                riga = RL5_sostituzioni_caratteri_stringa_(riga)
                                If formato = 0 Then
                                    RL5_ins_tabella(riga, 1, 0, tabeFontDime)
                                ElseIf formato = 2 Then
                                    If fileIn.Contains("AnalisiCarichi.txt") Then
                                        rl1.RL5_ins_tabella("", 0, 0)
                                        RL3_pf1.WriteLine("{" & "\ul")
                                        RL5_ins_tabella(riga, 1, 0)
                                        RL3_pf1.WriteLine("}")
                                    Else
                                        rl1.RL5_ins_testo("", 0, 2)
                                        RL3_pf1.WriteLine("{" & "\ul")
                                        RL5_ins_testo(riga, 1, 2)
                                        RL3_pf1.WriteLine("}")
                                    End If
                                Else
                                    RL5_ins_testo(riga, 1, 2)
                                End If
                            End If
                        Loop Until riga Is Nothing
                    Else
                        ' Here iii counts lines from 0 and is compared with inizio and fine to set
                        ' trovainizio, which decides whether each line is written with the table
                        ' font at size tabeFontDime.
                        If righeSkip = -1 Then
                            iii = 0
                            Do
                                riga = sr.ReadLine()
                                If riga Is Nothing Then Exit Do
                                riga = RL5_sostituzioni_caratteri_stringa_(riga)
                                If iii >= inizio Then trovainizio = 1
                                If iii > fine Then trovainizio = 0

                                If trovainizio <> 1 Then
                                    RL5_ins_tabella(riga, 1, 0, tabeFontDime)
                                End If
                                iii = iii + 1
                            Loop Until riga Is Nothing
                        End If
                    End If
                End Using
            Catch ex As Exception
                MsgBox("Errore in lettura del file" & fileIn & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                ritorno = 0
                Exit Sub
            End Try
        Else
            MsgBox("File non trovato: " & fileIn & vbCr, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End If




    End Sub
    ''' <summary>
    ''' Copies into the report the body of an RTF file written by this class: the lines after the
    ''' one holding the end-of-header marker and before the one holding the end-of-file marker.
    ''' Neither marker is copied, nor the source's prologue or closing brace. Empty lines are
    ''' dropped, and every copied line goes through RL5_sostituzioni_caratteri_stringa_.
    ''' </summary>
    Public Sub RL5_ins_fileRtf(ByVal fileIn As String, ByRef ritorno As Integer)
        'inserisce il contenuto rtf del file royato dall'intestazione iniziale del documento rtf sino al comando che indica la fine dell'intenstazione
        'inseirice le acapo necessarie e modifica gli accenti prodotti dal ritorno di "open text"
        '   fa la ricerca in file mlolto grandi

        'definisce l'inizio e la fine del file da prendere

        Dim riga As String
        Dim cmd1 As String = "{\*\comment   fineHeader}"
        Dim cmd2 As String = "{\*\comment   fineFile}"
        ' Starts at 1 (skip) so the source's tables and page header are not copied. It drops to 0
        ' only after the line holding cmd1 has itself been tested, so that line is skipped too.
        Dim ritorno_stmp_call As Integer = 1
        Dim iii As Integer
        If File.Exists(fileIn) Then
            ritorno = 1

            Try
                Using sr As New StreamReader(fileIn, Text.Encoding.Default)
                    iii = 0
                    Do
                        riga = sr.ReadLine()
                        ' The end marker is tested before writing, so its line is not copied and
                        ' every later line is skipped. At end of file riga is Nothing, which InStr
                        ' treats as an empty string.
                        If InStr(riga, cmd2) <> 0 Then ritorno_stmp_call = 1
                        If ritorno_stmp_call <> 1 Then
                            ' In Visual Basic string comparison Nothing equals "", so the final
                            ' end-of-file read writes nothing.
                            If riga <> "" Then RL3_pf1.WriteLine(RL5_sostituzioni_caratteri_stringa_(riga))
                        End If
                        If InStr(riga, cmd1) <> 0 Then ritorno_stmp_call = 0
                        iii = iii + 1
                    Loop Until riga Is Nothing
                End Using
            Catch ex As Exception
                MsgBox("Errore in lettura del file" & fileIn & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                ritorno = 0
                Exit Sub
            End Try
        Else
            MsgBox("File non trovato: " & fileIn & vbCr, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End If

    End Sub
    ''' <summary>
    ''' Copies the lines of a file into the report unchanged, after skipping righeSkip lines, under
    ''' formatting set once before the copy: \pard, bold off, left-aligned, and the table font,
    ''' colour and size for formato 0 or the body ones otherwise. The lines do not go through
    ''' character replacement or markup expansion. No \par is added between them, so line breaks in
    ''' the source do not become paragraph breaks; a single \par follows the whole block.
    ''' </summary>
    Public Sub RL5_ins_fileTxtperRTF(ByVal fileIn As String, _
                                                ByVal formato As Integer, _
                                                ByRef ritorno As Integer, _
                                                Optional ByVal righeSkip As Integer = 0)
        'riprende un file di testo (es. AnalisiCarichi.txt) per inserirlo nel file rtf saltnado le prime righe (spesso le lascia uguali al file rlt
        'formato=0 per materiale lineare con caratteri come Courier New
        'formato=1 per materiale non lineare con caratteri senza spaziatu unitaria come Arial

        Dim riga As String
        If File.Exists(fileIn) Then


            ritorno = 1
            Try
                Using sr As New StreamReader(fileIn, Text.Encoding.Default)
                    For ii = 1 To righeSkip
                        sr.ReadLine()
                    Next

                    RL3_pf1.WriteLine("\pard")
                    RL6_formattazione_grassetto(0)
                    RL6_formattazione_posizione(0)
                    If formato = 0 Then
                        RL6_formattazione_font(RL6_puntatore_font_(RL3_tabe_font))
                        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tabe_colo))
                        RL6_formattazione_dimensione(RL3_tabe_dime)
                    Else
                        RL6_formattazione_font(RL6_puntatore_font_(RL3_tesg_font))
                        RL6_formattazione_colore(RL6_puntatore_colore_(RL3_tesg_colo))
                        RL6_formattazione_dimensione(RL3_tesg_dime)
                    End If
                    Do
                        riga = sr.ReadLine()
                        ' When riga is Nothing at end of file, WriteLine writes only a line
                        ' terminator.
                        RL3_pf1.WriteLine(riga)
                    Loop Until riga Is Nothing

                End Using
                RL3_pf1.WriteLine("\par")

            Catch ex As Exception
                MsgBox("Errore in lettura del file" & fileIn & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
                ritorno = 0
                Exit Sub
            End Try

        Else
            MsgBox("File non trovato: " & fileIn & vbCr, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End If

    End Sub
#End Region

#Region "FUNZIONI PER LA FORMATTAZIONE CHIARA E COERENTE DEL TESTO"
    ''' <summary>
    ''' Returns the table index of a colour, appending it when it is new: registering Black, then
    ''' LightYellow, then Black again yields 0, 1, 0. When the registry already holds NROMAXCOLORI
    ''' colours, a new one is not added; a message is shown and 0 is returned, so the text falls
    ''' back to the first colour.
    ''' </summary>
    Private Function RL6_puntatore_colore_(ByVal colIntWin As Integer) As Integer
        'anagrafe dei colori
        For ii = 0 To RL3_nrocolori - 1
            If colIntWin = RL3_colore(ii) Then
                Return ii
            End If
        Next ii
        If RL3_nrocolori = NROMAXCOLORI Then
            MsgBox("Raggiunto il numero massimo di colore.", MsgBoxStyle.Critical, "AGGIUNGI FONT")
            Return 0
        End If
        RL3_nrocolori = RL3_nrocolori + 1
        RL3_colore(RL3_nrocolori - 1) = colIntWin
        Return RL3_nrocolori - 1
    End Function
    ''' <summary>
    ''' Same registry logic for font names, compared as whole strings; at NROMAXFONT entries a new
    ''' name gets a message and falls back to index 0.
    ''' </summary>
    Private Function RL6_puntatore_font_(ByVal stringafont As String) As Integer
        'anagrafe dei font
        For ii = 0 To RL3_nrofont - 1
            If stringafont = RL3_nomefont(ii) Then
                Return ii
            End If
        Next ii
        If RL3_nrofont = NROMAXFONT Then
            MsgBox("Raggiunto il numero massimo di font.", MsgBoxStyle.Critical, "AGGIUNGI FONT")
            Return 0
        End If
        RL3_nrofont = RL3_nrofont + 1
        RL3_nomefont(RL3_nrofont - 1) = stringafont
        Return RL3_nrofont - 1
    End Function
    ''' <summary>
    ''' Maps the position code to an RTF alignment command and writes it only when it differs from
    ''' the last one written: 1 gives \qc, 0 \ql, 2 \qj, and any other value \qr. Repeated calls
    ''' with the same value write nothing.
    ''' </summary>
    Private Sub RL6_formattazione_posizione(ByVal posizionetesto As Integer)
        'assegna i comandi rtf di posizione solo per ottimizzare il listato del file rtf
        Dim stringa As String
        If posizionetesto <> RL3_formattazione_precedente_posizione Then
            If posizionetesto = 1 Then
                stringa = "\qc"
            ElseIf posizionetesto = 0 Then
                stringa = "\ql"
            ElseIf posizionetesto = 2 Then
                stringa = "\qj"
            Else
                stringa = "\qr"
            End If
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_posizione = posizionetesto
        End If
    End Sub
    ''' <summary>
    ''' Any value other than 1 turns bold off. The cache stores the raw value, so passing 0 and then
    ''' 2 writes \b0 twice.
    ''' </summary>
    Private Sub RL6_formattazione_grassetto(ByVal attivagrassetto As Integer)
        'assegna i comandi rtf di grassetto solo per ottimizzare il listato del file rtf
        Dim stringa As String
        If attivagrassetto <> RL3_formattazione_precedente_grassetto Then
            If attivagrassetto = 1 Then
                stringa = "\b"
            Else
                stringa = "\b0"
            End If
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_grassetto = attivagrassetto
        End If
    End Sub
    ''' <summary>
    ''' Writes \f followed by the registry index, so the index must come from RL6_puntatore_font_ to
    ''' match the font table written at open time.
    ''' </summary>
    Private Sub RL6_formattazione_font(ByVal numerofont As Integer)
        'assegna i comandi rtf di font solo per ottimizzare il listato del file rtf
        Dim stringa As String

        If numerofont <> RL3_formattazione_precedente_font Then
            stringa = "\f" & numerofont
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_font = numerofont
        End If

    End Sub
    ''' <summary>
    ''' Writes \cf with the registry index. RL5_apertura_file resets the cached colour, so the first
    ''' text after opening always writes its colour.
    ''' </summary>
    Private Sub RL6_formattazione_colore(ByVal numerocolore As Integer)
        'assegna i comandi rtf di colore solo per ottimizzare il listato del file rtf
        Dim stringa As String

        If numerocolore <> RL3_formattazione_precedente_colore Then
            stringa = "\cf" & numerocolore
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_colore = numerocolore
        End If

    End Sub
    ''' <summary>
    ''' Size in half-points: 18 writes \fs18, which is 9 points.
    ''' </summary>
    Private Sub RL6_formattazione_dimensione(ByVal dimensione As Integer)
        'assegna i comandi rtf di dimensione solo per ottimizzare il listato del file rtf

        Dim stringa As String
        If dimensione <> RL3_formattazione_precedente_dimensione Then
            stringa = "\fs" & dimensione
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_dimensione = dimensione
        End If

    End Sub
    ''' <summary>
    ''' Writes \s with a stylesheet number; font, size and bold are still set by the separate
    ''' commands written around it.
    ''' </summary>
    Private Sub RL6_formattazione_stile(ByVal stile As Integer)
        'assegna i comandi rtf di stile solo per ottimizzare il listato del file rtf

        Dim stringa As String
        If stile <> RL3_formattazione_precedente_stile Then
            stringa = "\s" & stile
            RL3_pf1.WriteLine(stringa)
            RL3_formattazione_precedente_stile = stile
        End If

    End Sub
#End Region

#Region "FUNZIONI PER LA FORMATTAZIONE DELLE TABULAZIONI"
    ''' <summary>
    ''' Opens a brace group with one tab stop at rtf_tablungh millimetres (30 mm gives \tx1701).
    ''' RL5_ins_impostatab_fine must close the group so the braces stay balanced.
    ''' </summary>
    Public Sub RL5_ins_impostatab_inizio(ByVal rtf_tablungh As Integer, ByVal txt_tablungh As Integer)
        RL3_pf1.WriteLine("{" & "\tx" & CInt(rtf_tablungh * DA_MM_A_TWIPS))
    End Sub
    Public Sub RL5_ins_impostatab_fine()
        RL3_pf1.WriteLine("}")
    End Sub
#End Region

#Region "A CAPO DI PARAGRAFO, RIGA E PAGINA"
    ''' <summary>
    ''' Each \par ends a paragraph; a numero of 0 or less writes nothing.
    ''' </summary>
    Public Sub RL5_ins_cambioparagrafo(Optional ByVal numero As Integer = 1)
        For ii = 0 To numero - 1
            RL3_pf1.WriteLine("\par")
        Next ii
    End Sub
    ''' <summary>
    ''' \line breaks the line inside the current paragraph, which keeps its alignment and
    ''' formatting.
    ''' </summary>
    Public Sub RL5_ins_cambiolinea(Optional ByVal numero As Integer = 1)
        For ii = 0 To numero - 1
            RL3_pf1.WriteLine("\line")
        Next ii
    End Sub
    ''' <summary>
    ''' \page forces a page break, so values above 1 produce blank pages in between.
    ''' </summary>
    Public Sub RL5_ins_cambiopagina(Optional ByVal numero As Integer = 1)
        For ii = 0 To numero - 1
            RL3_pf1.WriteLine("\page")
        Next ii
    End Sub
#End Region
    ''' <summary>
    ''' Splits the stored integer into components with ColWinDaIntero_ and returns the colour-table
    ''' fragment without the ';' separator; components 255, 255 and 224 give
    ''' '\red255\green255\blue224'.
    ''' </summary>
    Private Function RL6_rtf_colore_rgb_(ByVal colIntWin As Integer) As String
        Dim bb As Integer
        Dim rr, vv, bb1 As Integer
        rr = ColWinDaIntero_(colIntWin).R
        vv = ColWinDaIntero_(colIntWin).G
        bb1 = ColWinDaIntero_(colIntWin).B
        bb = bb1
        RL6_rtf_colore_rgb_ = "\red" & rr
        RL6_rtf_colore_rgb_ = RL6_rtf_colore_rgb_ & "\green" & vv
        RL6_rtf_colore_rgb_ = RL6_rtf_colore_rgb_ & "\blue" & bb
    End Function
#Region "SOSTITUZIONE DELLE STRINGHE RICHIAMATE DA {}"
    ''' <summary>
    ''' Expands every brace group in stringa from left to right. For each '{', the first '}' after
    ''' it closes the group; the text between them goes to RL6_rtf_eccezioni_nucleo_, and the
    ''' returned text replaces the whole group including the braces. Groups do not nest: in
    ''' '{a{b}c}' the first group taken is 'a{b'. A '{' with no later '}' stops the expansion and
    ''' leaves the rest as it is.
    ''' </summary>
    Private Sub RL6_rtf_eccezioni_base(ByRef stringa As String)
        Dim str1 As String
        Dim posch As Integer
        Dim posch1 As Integer
        Dim lungstring1 As Integer
        'verifica la parentesi {}
        '   strbase e' un testo associato a graffe interne
        posch = InStr(stringa, "{")
        posch1 = 0
        If Not (stringa = "") Then
            Do While Not (posch = 0)
                ' Example: for 'm{|txt=2|apice=1|}', posch = 2 and the '}' is the 16th of the
                ' remaining 16 characters, so posch1 = 18 and str1 is the 15 characters
                ' '|txt=2|apice=1|'.
                lungstring1 = InStr(Right(stringa, stringa.Length - posch), "}")
                If lungstring1 = 0 Then Exit Do
                posch1 = posch + lungstring1
                '   in caso la stringa non ha i delimiatori adeguati
                If posch1 <= posch Then Exit Sub
                str1 = Mid(stringa, posch + 1, posch1 - posch - 1)
                '   str1 =testo salvato nella stringa compreso tra parentesi
                Dim strritorno As String = RL6_rtf_eccezioni_nucleo_(str1, posch)
                ' Left keeps the characters before the '{' and Right those after the '}'. With
                ' posch 2 and posch1 18 in an 18-character string, only 'm' and the returned text
                ' remain.
                stringa = Left(stringa, posch - 1) & strritorno & Right(stringa, Len(stringa) - posch1)
                '   strritorno =testo salvato nella stringa compreso tra 
                If stringa = "" Then Exit Do
                ' The search restarts just after posch, so a '{' that opens the returned text is
                ' not expanded again.
                lungstring1 = InStr(Right(stringa, stringa.Length - posch), "{")
                If lungstring1 = 0 Then Exit Do
                posch = posch + lungstring1
            Loop
        End If

    End Sub
    Private Sub RL6_rtf_eccezioni_nucl_rtf_(ByVal strtot As String, ByRef strbase As String)
        Dim num As Integer
        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim conteggio1, conteggio2, conteggio3 As Integer

        '*********************************************************
        ' caratteri speciali e simboli su file di testo
        '*********************************************************
        If strbase <> "" Then
            '   sostituisce \\ con \ prima che vengano promossi gli altri caratere speciali
            conteggio2 = 0 : conteggio3 = 0
            ' Runs before the shortcut replacements, so '\\a' first becomes '\a' and is then
            ' replaced like '\a'.
            sostituisci_stringa(strbase, "\\", "\", conteggio2, conteggio3)
            ' per ogni minuscola seguata da accento devo determinare anche la unico intero per codificarlo (sul Web ce ne sono diversi)
            '   l'unicode è composto da \u seguito dal cod ascii con segno - (compema 65536). per l'acapo dle comando Word, 
            '   suivvi da il segno di domanda \u0000? 
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\a", "\u0945?", conteggio3, conteggio2) ' alfa
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\t", "\u0964?", conteggio3, conteggio2) ' TAU
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\s", "\u0963?", conteggio3, conteggio2) ' sigma
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\g", "\u0947?", conteggio3, conteggio2) ' gamma
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\w", "\u0969?", conteggio3, conteggio2) ' omega
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\b", "\u0946?", conteggio3, conteggio2) ' beta
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\l", "\u0955?", conteggio3, conteggio2) ' lambda
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\r", "\u0961?", conteggio3, conteggio2) ' ro
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\e", "\u0949?", conteggio3, conteggio2) ' epsilon
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\S", "\u0931?", conteggio3, conteggio2) 'Sigma maiuscolo
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\psi", "\u0968?", conteggio3, conteggio2) 'psi MIN
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\mu", "\u0956?", conteggio3, conteggio2) ' mikro
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\nu", "\u0957?", conteggio3, conteggio2) 'ni
            conteggio3 = 0 : conteggio2 = 0
            sostituisci_stringa(strbase, "\D", "\u0916?", conteggio3, conteggio2) ' Delta maisucolo

            ' str1 starts as '{', so a length above 1 later means at least one flag was added.
            str1 = "{"

            '/************************************************************
            '       BLD Imposta il carattere 
            '       BLD- Sempre Grassetto
            '       BLD- Corsivo
            '       BLD- Pedice
            '       BLD- Esponente
            '/************************************************************

            If Val(estraistringadiretto_(strtot, "bold", "")) = 1 Then
                str1 = str1 & "\b"
            End If
            If Val(estraistringadiretto_(strtot, "corsivo", "")) = 1 Then
                str1 = str1 & "\i"
            End If
            If Val(estraistringadiretto_(strtot, "pedice", "")) = 1 Then
                str1 = str1 & "\sub"
            End If
            If Val(estraistringadiretto_(strtot, "apice", "")) = 1 Then
                str1 = str1 & "\super"
            End If

        End If

        ' Genera l'elenco puntato
        If Val(estraistringadiretto_(strtot, "elenco", "")) = 1 Then
            str2 = str2 & "\bullet\tab"
        End If
        ' mette un Tab
        num = Val(estraistringadiretto_(strtot, "tab", ""))
        ' mette i Tab
        If Not num = 0 Then
            ' tab=3 yields '\tab\tab\tab'; a value of 0 adds none.
            For ii = 0 To num - 1
                str2 = str2 & "\tab"
            Next ii
        End If

        '/***********************************************************
        '      Inserisce Graffe se la stringa str1 non e' vuota
        '/***********************************************************
        If str1.Length > 1 Then
            ' Example: the flag \super with content '2' gives '{\super 2}'. The space ends the
            ' last control word so the content is not read as part of it.
            strbase = str1 & " " & strbase & "}"
        End If

        '/***********************************************************
        '      Aggiunge MARKER o Tabulatori prima di STR1
        '/***********************************************************
        If str2.Length > 1 Then
            ' The tab or bullet prefix sits outside the formatting group, so it is never bold or
            ' raised.
            strbase = str2 & " " & strbase
        End If

    End Sub
    ''' <summary>
    ''' Takes the text between one pair of braces and returns its RTF replacement. The content is
    ''' the value under the 'rtf' key, or under 'txt' when that one is empty;
    ''' RL6_rtf_eccezioni_nucl_rtf_ then rewrites it in place, using the whole group text for the
    ''' option keys. When neither key gives a value, only bullet and tab prefixes can come back, so
    ''' such a group is otherwise replaced by an empty string.
    ''' </summary>
    Private Function RL6_rtf_eccezioni_nucleo_(ByVal str1 As String, ByVal posizioneaperturagraffa As Integer) As String
        'analizza le eccezioni (sostituzioni) alla scrittura dei comandi di testo. Il testo deve essere compreso tra due graffe
        'se la graffa di apertura e la graffa di chiusura sono accoppiate, allora lo stesso problema se c'è ne sono altre interne, fino a quelle di chiusura
        'str1 è il testo passato da analizzare

        'necessario per trasformare i simboli speciali

        Dim strtot As String = ""
        Dim strbase As String = ""
        Dim strritorno As String = ""

        'restituisce un gruppo di stringhe separate da speciali
        strtot = estraistringadiretto_(str1, "rtf", "", , 1)
        If strtot = "" Then strtot = estraistringadiretto_(str1, "txt", "", , 1)
        RL6_rtf_eccezioni_nucl_rtf_(str1, strtot)

        Return strtot

    End Function
#End Region

End Class
