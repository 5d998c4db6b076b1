' Holds a vector drawing in memory and draws it with GDI+ into a PictureBox. A shared coordinate
' pool (xCoor/yCoor) sits alongside parallel arrays for segments, arcs, texts, dimensions and
' filled polylines. Every element stores indices into the pool rather than coordinates, and
' aggiungiCoordinata_ reuses the index of any stored point within tolerance, so elements share
' vertices. aggiungQuota builds a dimension from arcs, lines and a text, each tagged with group 1
' and the dimension index, and the te1_ functions then resolve text styles through that tag. A
' view transform (scala, xOri, yOri) maps real units to pixels; the zoom, pan and fit methods
' change it and save the previous values so rb2_spostapuntoform can reproject rubber-band points.
' plottoDatabase paints everything into a fresh background bitmap, while rubber-band, trap and
' preselection overlays go straight onto the control and disappear on the next Refresh.
Option Explicit On
Imports System.Math
Imports System.Drawing.Drawing2D

Friend Class dbGrafico_cond
    Private Const TITOLOLOC As String = "DB grafico"
    ''' <summary>
    ''' General tolerance for zero tests on scales, sweeps and steps; anything smaller counts as
    ''' zero.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.0000001
    ''' <summary>
    ''' Geometric tolerance: aggiungiCoordinata_ treats two points closer than this as one
    ''' coordinate, and aggiungQuota treats a smaller sideways offset as none.
    ''' </summary>
    Private Const NULLOLOC_geometria As Double = 0.0000001
    ''' <summary>
    ''' Zoom range: mouserotellina refuses a step that would cross it, and ScalaDaLimiti and
    ''' scalaZoomOut clamp their computed scale into SCALMIN..SCALMAX.
    ''' </summary>
    Private Const SCALMIN As Double = 0.05
    Private Const SCALMAX As Double = 1000.0
    ''' <summary>
    ''' Millimetres per typographic point; converts between screen points and form millimetres, and
    ''' sizes label fonts so they do not follow the zoom.
    ''' </summary>
    Private Const PUNTI_MM As Double = 0.353
    'codice del gruppo cui appartiene il generico elemento, comune a tutti i tipi
    '0 = non appartenente a gruppo
    'altri numeri = gruppo oggetti 

    '-definizione dimensioni------------------------------------------

    Public DBG001 As Integer 'dimensione max vettore coordinate
    ''' <summary>
    ''' Capacities are set once in New and size their arrays; each add method refuses a new item
    ''' once its counter reaches the matching capacity.
    ''' </summary>
    Public DBG002 As Integer 'dimensione max vettore segmenti
    Public DBG003 As Integer 'dimensione max vettore cerchi
    Public DBG004 As Integer 'dimensione max vettore testi
    Public DBG005 As Integer 'dimensione max vettore quote
    Public DBG006 As Integer 'dimensione max vettore polilinee
    ''' <summary>
    ''' Vertex capacity is one pool shared by every polyline; New sets it to four times the polyline
    ''' capacity, so the default 50 polylines get 200 vertices in total.
    ''' </summary>
    Public DBG007 As Integer 'dimensione max vertici polilinee
    ''' <summary>
    ''' Capacities of the preselection index lists sp1_punlin, sp1_punarc and sp1_puntes.
    ''' </summary>
    Public DBG008 As Integer 'dimens max vettore swerveLinea
    Public DBG009 As Integer 'dimens max vettore swerveArco
    Public DBG010 As Integer 'dimens max vettore swerveTesto
    Public DBG011 As Integer 'dimenzione vettore livelli
    ''' <summary>
    ''' Used as index 0 or 1 into the two-element rb1_col* colour pairs, and read by
    ''' coloreAggiustaPerSfondo_ to swap colours that would vanish on the background.
    ''' </summary>
    Public dbg_colsfondo As Integer 'colore di fondo 1=nero 0=bianco(default)

    '-definizione grandezze elementi associate alla costruz.----------

    Public scala As Double 'rapporto tra coordinate e pixel usato per forma Foglio
    'di disegno: più è grande, più lo zoom è ravvicinato
    'scala=1 le coordinate coincidono con i punti dell'immagine

    Public scalPre As Double 'scala precedente all'eventuale cambio scala in corso
    ''' <summary>
    ''' Pixel position of real (0,0): xForm_ is x*scala + xOri and yForm_ is -y*scala + yOri, so
    ''' real y grows upward while pixel y grows downward.
    ''' </summary>
    Public xOri As Double 'coordinate del punto corrispondente all'origine degli assi
    Public yOri As Double 'coordinate del punto corrispondente all'origine degli assi
    ''' <summary>
    ''' Snapshot of scale and origin saved before each view change; rb2_spostapuntoform uses it to
    ''' carry rubber-band base points into the new view.
    ''' </summary>
    Public xOrPre As Double 'coordinate origine precedente al cambio scala in corso
    Public yOrPre As Double 'coordinate origine precedente al cambio scala in corso

    '-vettore coordinate----------------------------------------------

    Public xCoor() As Double 'puntatore ai punti nei reali
    ''' <summary>
    ''' Shared coordinate pool: lines, arcs, texts, dimensions and polyline vertices hold indices
    ''' into xCoor/yCoor, and only the first nrcoor entries are live.
    ''' </summary>
    Public yCoor() As Double 'puntatore ai punti nei reali
    Public nrcoor As Integer = 0 'numero di coordinate caricate

    '-apertura database---------------------------------------------------

    Public numliv As Integer = 0 'numero dei livelli caricati
    Public desliv() As String 'contiene i nomi dei livelli

    '-polilinee-----------------------------------------------------------

    Public pl1_nro As Integer = 0 'numero delle polilinee attualmente inserite nel database 
    ''' <summary>
    ''' Polyline i owns slots pl1_P1(i)..pl1_P2(i) of pl1_puncor. A new polyline starts empty with
    ''' P2 = P1 - 1, and aggVericePolilinea extends only the last one.
    ''' </summary>
    Public pl1_P1() As Integer      'puntatore alla prima coordinata 
    Public pl1_P2() As Integer      'puntatore all'ultima coordinata 
    ''' <summary>
    ''' plottoDatabase draws polylines with False before lines, and those with True last, above the
    ''' texts.
    ''' </summary>
    Public pl1_sopra() As Boolean    'se true indica che la polilinea va plottata sopra
    Public pl1_col() As Integer      'colore
    Public pl1_npu As Integer = 0               'numero dei vertici delle polilinee
    ''' <summary>
    ''' Vertex indices into the coordinate pool, one shared list for all polylines in insertion
    ''' order.
    ''' </summary>
    Public pl1_puncor() As Integer           'indice alle coordinate dei vertici

    '-segmenti------------------------------------------------------------
    Public nrolin As Integer = 0 'numero di linee caricate

    Public p1lin() As Integer  'coordinate estremo iniziale (puntatore)
    Public p2lin() As Integer  'coordinate estremo finale (puntatore)
    ''' <summary>
    ''' aggiungQuota stores 1 here for the base line and ticks it creates, and grplin then holds the
    ''' index of the owning dimension.
    ''' </summary>
    Public grulin() As Integer  'codice gruppo
    Public grplin() As Integer  'codice gruppo oggetto
    Public collin() As Integer 'colore
    ''' <summary>
    ''' The sign picks the unit in plottoLinea: positive is sheet millimetres and follows the zoom,
    ''' negative is its absolute value in form millimetres, and zero gives the thinnest pen.
    ''' </summary>
    Public spelin() As Double  'spessore
    Public tralin() As Drawing2D.DashStyle 'tratteggio
    Public deslin() As String  'descrizione


    '-cerchi e archi------------------------------------------------------

    Public nroarc As Integer = 0 'numero di archi
    Public p1arc() As Integer 'coordinate centro
    Public gruarc() As Integer 'codice gruppo
    Public grparc() As Integer 'codice del gruppo oggetto
    ''' <summary>
    ''' A positive radius is in real units and follows the zoom; plottoArco treats zero or negative
    ''' as a fixed on-screen size.
    ''' </summary>
    Public ragarc() As Double 'raggio
    Public anParc() As Double 'angolo iniziale
    ''' <summary>
    ''' Angles are in radians: start angle and counterclockwise sweep in real coordinates, with a
    ''' full turn by default.
    ''' </summary>
    Public anAarc() As Double 'angolo di apertura
    Public colarc() As Integer 'colore
    Public spearc() As Double 'spessore
    Public desarc() As String 'descrizione

    '-testi---------------------------------------------------------------

    Public scaPlo As Double = 1 'rapporto cm reali tra foglio elettronico e foglio di lavoro
    Public nrotes As Integer = 0 'numero di testi caricati
    Public p1tes() As Integer 'coordinate punto inizio stampa
    Public grutes() As Integer 'codice gruppo
    Public grptes() As Integer 'codice del gruppo oggetto
    ''' <summary>
    ''' When grutes is 1 the text belongs to dimension grptes and takes its style from that
    ''' dimension's pslquo; otherwise psltes indexes the text style list. The te1_ functions hide
    ''' this switch from callers.
    ''' </summary>
    Public psltes() As Integer 'puntatore allo stile
    Public strtes() As String 'vettore contenente i testi
    Public angtes() As Double 'angolo
    ''' <summary>
    ''' -1 means no explicit colour; te1_colore_ then falls back to the style colour.
    ''' </summary>
    Public coltes() As Integer 'colore
    Public destes() As String 'descrizione

    '-quote---------------------------------------------------------------

    Public nroquo As Integer = 0 'numero di quote
    ''' <summary>
    ''' Index into the dimension style list, found by puntipquo_ from the style description.
    ''' </summary>
    Public pslquo() As Integer 'tipo quota
    Public p1quo() As Integer 'coordinata punto tratto sinistra
    Public p2quo() As Integer 'coordinata punto tratto destra
    ''' <summary>
    ''' Starts as the caller's option string; aggiungQuota then appends the computed keys spoquo,
    ''' xtessx, ytessx, xtescen and ytescen through aggiungi_info.
    ''' </summary>
    Public desquo() As String  'descrizione

    '-preselezione--------------------------------------------------------

    Public sp1_nrolin As Integer = 0 'numero di linee in preselezione
    ''' <summary>
    ''' Indices into the line, arc and text tables; sp2_plotto highlights the first sp1_nro*
    ''' entries, and sp2_annulla empties the lists by zeroing the counts.
    ''' </summary>
    Public sp1_punlin() As Integer 'puntatori alle linee in preselezione
    Public sp1_nroarc As Integer = 0 'numero di archi in preselezione
    Public sp1_punarc() As Integer 'puntatori agli archi in preselezione
    Public sp1_nrotes As Integer = 0 'numero di testi in preselezione
    Public sp1_puntes() As Integer 'puntatori ai testi in preselezione

    '-servizio-rubberline-------------------------------------------------

    Private ImmFondo As Image  'immagine disegno senza rubberline
    ''' <summary>
    ''' Two rubber-band slots, 0 and 1, each with a base point (x1,y1) and a moving end (x2,y2) in
    ''' pixels. The pan and zoom-window methods read slot 1.
    ''' </summary>
    Public rb1_x1(1) As Integer 'coordinate base rubberline
    Public rb1_y1(1) As Integer 'coordinate base rubberline
    Public rb1_x2(1) As Integer 'coordinate base rubberline
    Public rb1_y2(1) As Integer 'coordinate base rubberline
    ''' <summary>
    ''' Mode per slot: 0 inactive, 1 a line from base to cursor, 3 a rectangle with the two points
    ''' as its diagonal, as drawn by rb2_rabberlinemove.
    ''' </summary>
    Public rb1_attiva(1) As Integer 'se <> 0 rubberline attivo
    Public rb1_xtrap As Integer 'margine laterale trappola in metri-linea
    Public rb1_ytrap As Integer 'margine laterale trappola in metri-linea
    ''' <summary>
    ''' Trap radius in pixels; rb2_trappolareale_ turns it into real units, so 8 pixels at scala 2
    ''' is 4 units.
    ''' </summary>
    Public rb1_rtrap As Integer = 8 'margine laterale trappola in pixel
    Public rb1_atttra(1) As Integer 'se <>0 rubberline attivo trappola

    ''' <summary>
    ''' Each pair is indexed by dbg_colsfondo. rb1_colrab colours the rubber band, the preselection
    ''' and edited text. coltr0, coltr1 and coltr2 colour the trap circle when nothing, a segment or
    ''' a point is caught.
    ''' </summary>
    Public rb1_colrab(1) As Color
    Public rb1_coltr0(1) As Color
    Public rb1_coltr1(1) As Color
    Public rb1_coltr2(1) As Color

    '--metodi di gestione main------------------------------------------------------

    Public Sub New(Optional ByVal colsfon As Integer = 0, Optional ByVal MaxCoordinate As Integer = 32000, Optional ByVal MaxLinee As Integer = 32000, Optional ByVal MaxCerchi As Integer = 500, Optional ByVal MaxTesti As Integer = 500, Optional ByVal MaxQuote As Integer = 500, Optional ByVal MaxPolilinee As Integer = 50, Optional ByVal MaxSpecialLinee As Integer = 10, Optional ByVal MaxSpecialArchi As Integer = 10, Optional ByVal MaxSpecialTesti As Integer = 10, Optional ByVal MaxLivelli As Integer = 10)
        ' Stores the capacities, then sizes every table. ReDim with upper bound N gives N+1 slots,
        ' but the add methods stop at N, so the last slot of each array goes unused. The defaults
        ' favour coordinates and lines (32000) over arcs, texts and dimensions (500).
        DBG001 = MaxCoordinate
        DBG002 = MaxLinee
        DBG003 = MaxCerchi
        DBG004 = MaxTesti
        DBG005 = MaxQuote
        DBG006 = MaxPolilinee
        DBG007 = DBG006 * 4
        DBG008 = MaxSpecialLinee
        DBG009 = MaxSpecialArchi
        DBG010 = MaxSpecialTesti
        DBG011 = MaxLivelli

        ReDim Me.xCoor(DBG001)
        ReDim Me.yCoor(DBG001)
        ReDim Me.desliv(DBG011)
        ReDim Me.pl1_P1(DBG006)
        ReDim Me.pl1_P2(DBG006)
        ReDim Me.pl1_sopra(DBG006)
        ReDim Me.pl1_col(DBG006)
        ReDim Me.pl1_puncor(DBG007)
        ReDim Me.p1lin(DBG002)
        ReDim Me.p2lin(DBG002)
        ReDim Me.grulin(DBG002)
        ReDim Me.grplin(DBG002)
        ReDim Me.collin(DBG002)
        ReDim Me.spelin(DBG002)
        ReDim Me.tralin(DBG002)
        ReDim Me.deslin(DBG002)
        ReDim Me.p1arc(DBG003)
        ReDim Me.gruarc(DBG003)
        ReDim Me.grparc(DBG003)
        ReDim Me.ragarc(DBG003)
        ReDim Me.anParc(DBG003)
        ReDim Me.anAarc(DBG003)
        ReDim Me.colarc(DBG003)
        ReDim Me.spearc(DBG003)
        ReDim Me.desarc(DBG003)

        ReDim Me.p1tes(DBG004)
        ReDim Me.grutes(DBG004)
        ReDim Me.grptes(DBG004)
        ReDim Me.psltes(DBG004)
        ReDim Me.strtes(DBG004)
        ReDim Me.angtes(DBG004)
        ReDim Me.coltes(DBG004)
        ReDim Me.destes(DBG004)
        ReDim Me.pslquo(DBG005)
        ReDim Me.p1quo(DBG005)
        ReDim Me.p2quo(DBG005)
        ReDim Me.desquo(DBG005)

        ReDim Me.sp1_punlin(DBG008)
        ReDim Me.sp1_punarc(DBG009)
        ReDim Me.sp1_puntes(DBG010)
        ' The background code selects which element of every colour pair is used: index 0 for the
        ' default white background, index 1 for black.
        dbg_colsfondo = colsfon
        Me.rb1_colrab(0) = Drawing.Color.Cyan
        Me.rb1_colrab(1) = Drawing.Color.Gray
        Me.rb1_coltr0(0) = Drawing.Color.Cyan
        Me.rb1_coltr0(1) = Drawing.Color.Cyan
        Me.rb1_coltr1(0) = Drawing.Color.WhiteSmoke
        Me.rb1_coltr1(1) = Drawing.Color.Gray
        Me.rb1_coltr2(0) = Drawing.Color.Orange
        Me.rb1_coltr2(1) = Drawing.Color.Orange
    End Sub

    '--Metodi per verificare lo stato del data base--------------------------------

    'puntatore allo stile del testo (stile testo o tipo quota)
    Public Function te1_punfon_(ByVal puntes As Integer) As Integer
        ' Returns an index into the dimension style list for dimension texts (grutes 1), otherwise
        ' into the text style list. Callers must pass grutes along to altCarat_ and baseCarat_ so
        ' the same list is read.
        If grutes(puntes) = 1 Then
            te1_punfon_ = pslquo(grptes(puntes))
        Else
            te1_punfon_ = psltes(puntes)
        End If
    End Function

    Public Function te1_colore_(ByVal puntes As Integer) As Integer
        ' An explicit colour wins; -1 falls back to the colour of the dimension style or of the
        ' text style.
        If coltes(puntes) <> -1 Then
            te1_colore_ = coltes(puntes)
        ElseIf grutes(puntes) = 1 Then
            te1_colore_ = dqf.cotslq(pslquo(grptes(puntes)))
        Else
            te1_colore_ = dqf.colslt(psltes(puntes))
        End If
    End Function

    Public Function te1_altezza_(ByVal puntes As Integer) As Double
        ' Raw style height, unconverted; DisTesto turns it into a font size.
        If grutes(puntes) = 1 Then
            te1_altezza_ = dqf.altslq(pslquo(grptes(puntes)))
        Else
            te1_altezza_ = dqf.altslt(psltes(puntes))
        End If
    End Function

    Public Function te1_etichetta_(ByVal puntes As Integer) As Integer
        ' Dimension texts never use label placement, so they report 0.
        If grutes(puntes) = 1 Then
            te1_etichetta_ = 0
        Else
            te1_etichetta_ = dqf.etcslt(psltes(puntes))
        End If
    End Function

    Public Function te1_punCarTipo_(ByVal puntes As Integer) As Integer
        If grutes(puntes) = 1 Then
            te1_punCarTipo_ = dqf.pctslq(pslquo(grptes(puntes)))
        Else
            te1_punCarTipo_ = dqf.pctslt(psltes(puntes))
        End If
    End Function

    Public Function te1_grassetto_(ByVal puntes As Integer) As Boolean
        ' Dimension texts are never bold.
        If grutes(puntes) = 1 Then
            te1_grassetto_ = False
        Else
            te1_grassetto_ = dqf.grsslt(psltes(puntes))
        End If
    End Function

    Public Function te1_origineFont_(ByVal puntes As Integer) As String
        ' Builds a reference that counts from one, so style index 2 shows as "font: 3".
        If grutes(puntes) = 1 Then
            te1_origineFont_ = "tipo quota: " & (pslquo(grptes(puntes)) + 1)
        Else
            te1_origineFont_ = "font: " & (psltes(puntes) + 1)
        End If
    End Function

    Public Function te1_descrizioneFont_(ByVal puntes As Integer) As String
        If grutes(puntes) = 1 Then
            te1_descrizioneFont_ = dqf.desslq(pslquo(grptes(puntes)))
        Else
            te1_descrizioneFont_ = dqf.desslt(psltes(puntes))
        End If
    End Function

    '--metodi per l'aggiunta di nuovi elementi geometrici e parametri-------------
    Public Sub aggiungiLivello(ByVal descrizione As String, Optional ByRef ritorno As Integer = 1)
        ' Names are stored from index 0. numliv is incremented before the write, so the new name
        ' lands at numliv-1. Once DBG011 levels exist, nothing is stored and ritorno is 0.
        ritorno = 1
        If numliv >= DBG011 Then
            MsgBox("Superato il numero massimo di livelli.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        numliv = numliv + 1
        desliv(numliv - 1) = descrizione
    End Sub

    Public Sub aggiungiTesto(ByVal str1 As String, ByVal x1 As Double, ByVal y1 As Double, _
      Optional ByVal descrSlt As String = "", Optional ByVal ang As Double = 0.0, Optional ByVal descrizione As String = "non_presente", Optional ByRef gruppo As Integer = 0, Optional ByRef grupunogg As Integer = 0, Optional ByRef ritorno As Integer = 1, Optional ByVal col As Integer = -1)
        ' Dimension texts (gruppo 1) skip the style lookup and keep psltes 0, since their style is
        ' reached through grptes. Any other text needs descrSlt to match a text style, or nothing
        ' is added.
        Dim ipuntatoreafont As Integer = 0
        If gruppo <> 1 Then
            ipuntatoreafont = punslt_(descrSlt, ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        If nrotes >= DBG004 Then
            MsgBox("Superato il numero massimo di testi.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        ' The coordinate is stored before any field; if the pool is full the sub returns with
        ' nrotes unchanged.
        p1tes(nrotes) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        grutes(nrotes) = gruppo
        grptes(nrotes) = grupunogg
        psltes(nrotes) = ipuntatoreafont
        strtes(nrotes) = str1
        angtes(nrotes) = ang
        ' The default -1 defers the colour to the style.
        coltes(nrotes) = col
        destes(nrotes) = descrizione
        nrotes = nrotes + 1
    End Sub
    ''' <summary>
    ''' Builds one dimension. It stores the two endpoints and the style, derives helper points, then
    ''' adds two dot arcs, a base line, two ticks and a label text, each tagged gruppo 1 with this
    ''' dimension's index. descriQuota is an option string with '=' and '|' separators, read for
    ''' orientasegmento, xquo, yquo, decimali, testoprima, testodopo, testosost, allitesto and
    ''' testoopaco. xmin..ymax are widened to cover the result, not reset. nroquo advances only at
    ''' the end, so a failure part-way leaves earlier pieces in their tables.
    ''' </summary>
    Public Sub aggiungQuota(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, _
        ByVal desTipquo As String, Optional ByVal posizLinea As Integer = 0, Optional ByVal posizTesto As Integer = 0, _
        Optional ByVal descriQuota As String = "", Optional ByVal moltiplicatoreQuota As Double = 1.0, Optional ByRef ritorno As Integer = 1, _
        Optional ByRef xmin As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymax As Double = 0)
        '##### posizLinea: 0=linea di quota quota passante per la quota e le due linee ortogonali, 1=linea di quota comunque al
        '##### di sopra, e le linee ortogonali leggermente inclinate, 2=linea di quota comunque al di sotto, valgono gli stessi criteri
        '##### visti con le linee al di sopra. Indipendentemente da posizLinea, le linee ortogonali sono fisse, sempre sopra o sotto 
        '##### la linea base.
        '##### posizTesto:
        '##### se linee al di sopra allora 0=comunque al di sopra, 1=sopra, 2=sotto (il testo rimane dalla parte della pancia)
        '##### se linee al di sotto allora 0=comunque al di sotto, 1=sopra, 2=sotto (il testo rimane dalla parte della pancia)

        Dim altezza0 As Double
        Dim rapporto As Double
        Dim lunghezzaslo As Double
        Dim dims As Integer = 0
        Dim lug1 As Double
        Dim distanza As Double
        Dim inum As Integer
        Dim nultimo As Integer
        Dim lunghezza As Double
        Dim spostamentoX As Double
        Dim zstr1 As String
        Dim spostamentoY As Double
        Dim spoQuo As Double
        Dim stringa0 As String
        Dim vetSinistra() As Double
        Dim vettore() As Double
        Dim vettQuo() As Double
        Dim puntiSeg() As Double 'ascisse dei punti della quota
        Dim sx0 As Double = x0
        Dim xrett() As Double
        Dim punTest() As Double 'ordinate dei punti della quota
        Dim py0 As Double = y0
        ' Slot map for puntiSeg (x) and punTest (y). 0 and 1 are the measured endpoints; 2 and 3
        ' are those endpoints moved sideways by the reference point's offset; 4 and 5 are the
        ' dimension-line ends. 6 is the text start; 7,8 and 9,10 are the tick ends around 4 and 5;
        ' 11 and 12 are the base line extended past 4 and 5.
        ReDim puntiSeg(20)
        ReDim punTest(20)
        ReDim xrett(4)
        Dim yrett(4) As Double
        ReDim vettore(1)
        ReDim vetSinistra(1)
        ReDim vettQuo(1)
        zstr1 = ""
        spoQuo = 0
        '------------------------------MAIN------------------------
        ritorno = VarBan.VarieBanali.controlloDimMax_(nroquo, DBG005, "numero quote", 1)
        If ritorno = 0 Then Exit Sub

        ' Orientation applies unless orientasegmento is present with value 0; a missing key also
        ' orients.
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "orientasegmento", zstr1, "=", "|", 0) <> 1 OrElse CInt(Val(zstr1)) <> 0 Then
            v2d.op_vett_piani_cond.orientaSegmento_(x0, y0, x1, y1)
        End If
        ' Endpoints are pooled after orientation, so an existing coordinate may be reused.
        p1quo(nroquo) = aggiungiCoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub
        p2quo(nroquo) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        ' The style is looked up after the coordinates; on failure those coordinates stay in the
        ' pool.
        pslquo(nroquo) = puntipquo_(desTipquo, ritorno)
        If ritorno = 0 Then Exit Sub
        desquo(nroquo) = descriQuota
        ' rapporto is one character width and altezza0 one character height in real units, both
        ' from the dimension style. distanza and lug1 are two sheet-millimetre sizes of the style
        ' converted to real units. lunghezzaslo, 0.6 times lug1, is the half-length of each tick
        ' and the base-line overshoot: lug1 2 gives 1.2.
        rapporto = baseCarat_(pslquo(nroquo), 1)
        altezza0 = altCarat_(pslquo(nroquo), 1)
        distanza = mmFoglio_cmReali_(dqf.ditslq(pslquo(nroquo)))
        lug1 = mmFoglio_cmReali_(dqf.dipslq(pslquo(nroquo)))
        lunghezzaslo = lug1 / 2 * 1.2
        spostamentoY = altezza0
        ' The reference point defaults to the first endpoint, which gives zero offset; xquo and
        ' yquo move it so the dimension line sits at that point's distance from the segment.
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "xquo", zstr1, "=", "|", 0) = 1 Then sx0 = Val(zstr1)
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "yquo", zstr1, "=", "|", 0) = 1 Then py0 = Val(zstr1)
        ' The decimal count comes from the style unless the decimali option overrides it.
        dims = dqf.decslq(pslquo(nroquo))
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "decimali", zstr1, "=", "|", 0) = 1 Then dims = CInt(Val(zstr1))
        puntiSeg(0) = x0
        punTest(0) = y0
        puntiSeg(1) = x1
        punTest(1) = y1
        'distanza del punto di quota dal segmento quotato
        spostamentoX = v2d.op_vett_piani_cond.distanza_punto_segmento_(puntiSeg(0), punTest(0), puntiSeg(1), punTest(1), sx0, py0, 0, 0)
        ' vettore runs from the first to the second endpoint; vetSinistra is that vector turned by
        ' PI/2 and gives the sideways direction for every offset below.
        v2d.op_vett_piani_cond.vettore_da_segmento(puntiSeg(0), punTest(0), puntiSeg(1), punTest(1), vettore)
        v2d.op_vett_piani_cond.copia_vettore(vettore, vetSinistra)
        v2d.op_vett_piani_cond.ruota_vettore(vetSinistra, PI / 2)
        ' Only the distance is used, not the side the reference point lies on: the offset always
        ' goes along vetSinistra.
        If spostamentoX > NULLOLOC_geometria Then
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetSinistra, vettQuo, spostamentoX, 1)
            v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(0), punTest(0), puntiSeg(2), punTest(2), vettQuo)
            v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(1), punTest(1), puntiSeg(3), punTest(3), vettQuo)
        Else
            puntiSeg(2) = puntiSeg(0)
            punTest(2) = punTest(0)
            puntiSeg(3) = puntiSeg(1)
            punTest(3) = punTest(1)
        End If
        ' An unspecified text side follows the line: below for posizLinea 2, above otherwise.
        If posizTesto = 0 Then 'indifferente al di sopra o al di sotto
            If posizLinea = 2 Then 't indifferetne sotto
                posizTesto = 2
            Else 't indifferente sopra o linee passanti
                posizTesto = 1
            End If
        End If
        ' spoQuo is the extra sideways shift of the dimension line. With altezza0 0.5, distanza
        ' 0.2 and lug1 0.4, posizLinea 1 with text below gives 0.5+0.5+0.2 = 1.2, leaving room for
        ' the text; text above gives 0.5+0.2 = 0.7. posizLinea 0 or -1 keep 0.
        If posizLinea = 1 Then
            If posizTesto = 2 Then
                '----------prima al di sopra 
                spoQuo = spostamentoY + altezza0 + distanza
            Else
                spoQuo = spostamentoY + lug1 / 2
            End If
        ElseIf posizLinea = 2 Then
            If posizTesto = 1 Then
                spoQuo = spostamentoY + altezza0 + distanza
            Else
                spoQuo = spostamentoY + lug1 / 2
            End If
        End If
        ' The shift is recorded in the dimension description for later readers.
        VarBan.VarieBanali.aggiungi_info(desquo(nroquo), "spoquo=" & spoQuo, 1, 0, 1)
        lunghezza = VarBan.VarieBanali.lunghezza_segmento_piano_(puntiSeg(0), punTest(0), puntiSeg(1), punTest(1))
        ' Example: length 250.456, multiplier 1 and 1 decimal give "250.5", and testoprima "L="
        ' gives "L=250.5". testosost is applied last, so it replaces any prefix or suffix.
        stringa0 = CStr(Math.Round(lunghezza * moltiplicatoreQuota, dims))
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "testoprima", zstr1, "=", "|", 0) = 1 Then stringa0 = zstr1 & stringa0
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "testodopo", zstr1, "=", "|", 0) = 1 Then stringa0 = stringa0 & zstr1
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "testosost", zstr1, "=", "|", 0) = 1 Then stringa0 = zstr1
        'tracciamento delle linee delle quote

        If posizLinea > 0 Then
            ' Only posizLinea 1 or 2 shift the line; 0 and -1 draw it through points 2 and 3.
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetSinistra, vettQuo, spoQuo, 1)
            v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(2), punTest(2), puntiSeg(4), punTest(4), vettQuo)
            v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(3), punTest(3), puntiSeg(5), punTest(5), vettQuo)
        Else
            puntiSeg(4) = puntiSeg(2)
            punTest(4) = punTest(2)
            puntiSeg(5) = puntiSeg(3)
            punTest(5) = punTest(3)
        End If
        ' Centred start along the line: length 100, 5 characters of width 2 give 50 - 5 = 45 from
        ' point 4.
        spostamentoX = lunghezza / 2 - Len(stringa0) * rapporto / 2
        ' allitesto "sx<n>" starts n from the left end, with half a character when n is about
        ' zero. "dx<n>" right-aligns plus n, and "cen<n>" adds n to the centred position.
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "allitesto", zstr1, "=", "|", 0) = 1 Then
            If InStr(zstr1, "sx") = 1 Then
                spostamentoX = Val(Right(zstr1, Len(zstr1) - 2))
                If Math.Abs(spostamentoX) < NULLOLOC_geometria Then
                    spostamentoX = 0.5 * rapporto
                End If
            ElseIf InStr(zstr1, "dx") = 1 Then
                spostamentoX = Val(Right(zstr1, Len(zstr1) - 2)) + (lunghezza - Len(stringa0) * rapporto)
            ElseIf InStr(zstr1, "cen") = 1 Then
                spostamentoX = spostamentoX + Val(Right(zstr1, Len(zstr1) - 3))
            End If
        End If
        ' The text start is point 4 moved spostamentoX along the segment direction, then shifted
        ' sideways below.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vettore, vettQuo, spostamentoX, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(4), punTest(4), puntiSeg(6), punTest(6), vettQuo)
        If posizTesto = 2 Then 'testo al di sotto (e quindi nella parte inferiore della prima linea delle quote)
            spostamentoX = -(altezza0 + distanza)
        Else
            spostamentoX = distanza
        End If
        ' +distanza puts the baseline distanza above the line; -(altezza0+distanza) puts the text
        ' top distanza below it.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetSinistra, vettQuo, spostamentoX, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(6), punTest(6), puntiSeg(6), punTest(6), vettQuo)

        'determinazione delle due linee ortogonali
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vetSinistra, vettQuo, lunghezzaslo, 1)
        ' Each tick is centred on a line end and runs lunghezzaslo each way along vetSinistra.
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(4), punTest(4), puntiSeg(8), punTest(8), vettQuo)
        v2d.op_vett_piani_cond.puntomenovettore(puntiSeg(4), punTest(4), puntiSeg(7), punTest(7), vettQuo)
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(5), punTest(5), puntiSeg(10), punTest(10), vettQuo)
        v2d.op_vett_piani_cond.puntomenovettore(puntiSeg(5), punTest(5), puntiSeg(9), punTest(9), vettQuo)

        'linea base prolungata oltre i due estremi
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vettore, vettQuo, lunghezzaslo, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(5), punTest(5), puntiSeg(12), punTest(12), vettQuo)
        v2d.op_vett_piani_cond.puntomenovettore(puntiSeg(4), punTest(4), puntiSeg(11), punTest(11), vettQuo)

        If posizLinea <> -1 Then 'aggiunta dei due pallini, della linea base e delle due linee ortogonali
            ' Both dots are circles of radius lug1/2 at the line ends. Every piece gets a marker
            ' in its description plus gruppo 1 and this dimension index, and any failure returns
            ' before nroquo advances.
            aggiungiArco(puntiSeg(4), punTest(4), lug1 / 2, dqf.copslq(pslquo(nroquo)), , , , "|pallino1|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiArco(puntiSeg(5), punTest(5), lug1 / 2, dqf.copslq(pslquo(nroquo)), , , , "|pallino2|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub

            aggiungiLinea(puntiSeg(11), punTest(11), puntiSeg(12), punTest(12), dqf.copslq(pslquo(nroquo)), , "|lineabase|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiLinea(puntiSeg(7), punTest(7), puntiSeg(8), punTest(8), dqf.copslq(pslquo(nroquo)), , "|croce1|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiLinea(puntiSeg(9), punTest(9), puntiSeg(10), punTest(10), dqf.copslq(pslquo(nroquo)), , "|croce2|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            ' nultimo bounds the helper slots that enter the bounding box: up to 11 with pieces
            ' drawn, 6 without.
            nultimo = 11
        Else
            nultimo = 6
        End If

        'aggiunta del testo sulla quota------------------------------------
        If VarBan.VarieBanali.estraistringadatesto_(descriQuota, "testoopaco", zstr1, "=", "|", 0) = 1 Then
            ' zstr1 is reused as the description of the label text, optionally carrying testoopaco
            ' for an opaque background.
            zstr1 = "|testoquota|testoopaco=" & zstr1 & "|"
        Else
            zstr1 = "|testoquota|"
        End If
        ' Records the text start so callers can find it from the dimension description.
        VarBan.VarieBanali.aggiungi_info(desquo(nroquo), "xtessx=" & Math.Round(puntiSeg(6), 2), 1, 0, 1)
        VarBan.VarieBanali.aggiungi_info(desquo(nroquo), "ytessx=" & Math.Round(punTest(6), 2), 1, 0, 1)
        ' x1 and y1 are no longer needed as endpoints and now hold the label centre: the start
        ' plus half the label width along the segment.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vettore, vettQuo, rapporto * Len(stringa0) / 2, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(puntiSeg(6), punTest(6), x1, y1, vettQuo)
        VarBan.VarieBanali.aggiungi_info(desquo(nroquo), "xtescen=" & Math.Round(x1, 2), 1, 0, 1)
        VarBan.VarieBanali.aggiungi_info(desquo(nroquo), "ytescen=" & Math.Round(y1, 2), 1, 0, 1)
        ' The label follows the segment angle; as gruppo 1 with grptes = nroquo, it takes its
        ' style from this dimension.
        aggiungiTesto(stringa0, puntiSeg(6), punTest(6), "", v2d.op_vett_piani_cond.angolo_vettore_(vettore), zstr1, 1, nroquo, ritorno)
        If ritorno = 0 Then Exit Sub
        ' Grows the caller's box over the helper points, then over the corners of the just-added
        ' text (index nrotes-1).
        For inum = 0 To nultimo
            xmin = Math.Min(xmin, puntiSeg(inum))
            xmax = Math.Max(xmax, puntiSeg(inum))
            ymin = Math.Min(ymin, punTest(inum))
            ymax = Math.Max(ymax, punTest(inum))
        Next

        rettangoloTesto(nrotes - 1, xrett, yrett)
        For inum = 0 To 3
            xmin = Math.Min(xmin, xrett(inum))
            xmax = Math.Max(xmax, xrett(inum))
            ymin = Math.Min(ymin, yrett(inum))
            ymax = Math.Max(ymax, yrett(inum))
        Next
        '---------------------------------------------------------------
        nroquo = nroquo + 1
    End Sub

    ''' <summary>
    ''' Opens an empty polyline whose first vertex slot is the next free one in the shared pool;
    ''' pl2_nrovertici_ reports 0 until aggVericePolilinea adds vertices. Negative colours are
    ''' refused.
    ''' </summary>
    Public Sub aggiungiPolilinea(ByVal col As Integer, Optional ByVal sopra As Boolean = True, Optional ByRef ritorno As Integer = 1)
        'determina la coordinata iniziale e finale delle polilinee
        ritorno = 1
        If pl1_nro >= DBG006 Then
            MsgBox("Superato il numero massimo di polilinee.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        If col < 0 Then
            MsgBox("aggiungiPolilinea: colore inaccettabile.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        pl1_nro = pl1_nro + 1 'aggiornamento contatore polilinee
        pl1_P1(pl1_nro - 1) = pl1_npu 'puntatore alla prima coordinata 
        pl1_P2(pl1_nro - 1) = pl1_npu - 1 'puntatore all'ultima coordinata [pl1_npu]
        pl1_col(pl1_nro - 1) = col 'colore
        pl1_sopra(pl1_nro - 1) = sopra
    End Sub
    ''' <summary>
    ''' Appends only to the last opened polyline, so its vertices must come before the next
    ''' aggiungiPolilinea, and at least one polyline must exist. The vertex slot is taken only when
    ''' the coordinate is stored.
    ''' </summary>
    Public Sub aggVericePolilinea(ByVal x1 As Double, ByVal y1 As Double, Optional ByRef ritorno As Integer = 1)
        'aggiunge un vertice all'ultima polilinea

        If pl1_npu >= DBG007 Then
            MsgBox("Superato il numero massimo di vertici-polilinee.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        pl1_puncor(pl1_npu) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        pl1_npu = pl1_npu + 1               'numero dei vertici delle polilinee
        ' P2 moves to the new last slot: P1 5 with three vertices gives P2 7 and a count of 3.
        pl1_P2(pl1_nro - 1) = pl1_npu - 1 'puntatore all'ultima coordinata [pl1_npu]

    End Sub
    'segmenti
    Public Sub aggiungiLinea(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, _
      ByVal col As Integer, Optional ByVal spessore As Double = 0.0, Optional ByVal descrizione As String = "non_presente", _
      Optional ByVal gruppo As Integer = 0, Optional ByVal grupunogg As Integer = 0, Optional ByRef ritorno As Integer = 1, _
        Optional ByVal tratteggio As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid, Optional ByVal titolomessaggi As String = TITOLOLOC)
        ' Refuses a full table and negative colours; titolomessaggi changes only the message box
        ' title.
        ritorno = 1
        If nrolin >= DBG002 Then
            MsgBox("Superato il numero massimo di linee.", MsgBoxStyle.Exclamation, titolomessaggi) : ritorno = 0 : Exit Sub
        End If
        If col < 0 Then
            MsgBox("aggiungiLinea: colore inaccettabile." & ControlChars.Cr & descrizione, MsgBoxStyle.Exclamation, titolomessaggi) : ritorno = 0 : Exit Sub
        End If
        ' Both endpoints are pooled before the remaining checks.
        p1lin(nrolin) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub
        p2lin(nrolin) = aggiungiCoordinata_(x2, y2, ritorno)
        If ritorno = 0 Then Exit Sub
        'controllo che non siano lo stesso punto
        If p1lin(nrolin) = p2lin(nrolin) Then Exit Sub
        grulin(nrolin) = gruppo
        grplin(nrolin) = grupunogg
        collin(nrolin) = col
        spelin(nrolin) = spessore
        tralin(nrolin) = tratteggio
        deslin(nrolin) = descrizione
        nrolin = nrolin + 1 'aggiornamento contatore linee
    End Sub
    'cerchi
    Public Sub aggiungiArco(ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, _
      ByVal col As Integer, Optional ByVal spessore As Double = 0.0, Optional ByVal angPar As Double = 0.0, _
      Optional ByVal angApe As Double = PI * 2, Optional ByVal descrizione As String = "non_presente", _
      Optional ByRef gruppo As Integer = 0, Optional ByRef grupunogg As Integer = 0, Optional ByRef ritorno As Integer = 1)
        '       Raggio > 0 e spessore = uguale alla dimensione in cm sulla carta spessore > 0
        If nroarc >= DBG003 Then
            MsgBox("Superato il numero massimo di cerchi.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        If angApe < -NULLOLOC_generico Then
            MsgBox("Apertura arco non ammissibile (negativa).", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        p1arc(nroarc) = aggiungiCoordinata_(xc, yc, ritorno)
        If ritorno = 0 Then Exit Sub
        gruarc(nroarc) = gruppo
        grparc(nroarc) = grupunogg
        ragarc(nroarc) = Raggio
        anParc(nroarc) = angPar
        anAarc(nroarc) = angApe
        colarc(nroarc) = col
        spearc(nroarc) = spessore
        desarc(nroarc) = descrizione
        nroarc = nroarc + 1 'aggiornamento contatore archi
    End Sub

    'aggiunge le coordinate controllando che non ci siano già
    Public Function aggiungiCoordinata_(ByVal x1 As Double, ByVal y1 As Double, Optional ByRef ritorno As Integer = 1) As Integer
        ' Linear scan: the first stored point closer than NULLOLOC_geometria is returned, so equal
        ' points share one index and each add costs time proportional to nrcoor. Only a new point
        ' meets the capacity check; on overflow ritorno is 0 and the function returns its default
        ' 0.
        ritorno = 1
        Dim ninum As Integer
        For ninum = 0 To nrcoor - 1
            If VarBan.VarieBanali.lunghezza_segmento_piano_(x1, y1, xCoor(ninum), yCoor(ninum)) < NULLOLOC_geometria Then
                aggiungiCoordinata_ = ninum
                Exit Function
            End If
        Next
        If nrcoor >= DBG001 Then
            MsgBox("Superato il numero massimo di coordinate.", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Function
        End If
        nrcoor = nrcoor + 1
        xCoor(nrcoor - 1) = x1
        yCoor(nrcoor - 1) = y1
        aggiungiCoordinata_ = nrcoor - 1
    End Function

    '--metodi per la gestione delle scale-------------------------------------

    Public Function cmReali_puntiForm_(ByVal cmReali As Double) As Double
        ' Real units to pixels: 10 units at scala 2.5 give 25 pixels.
        cmReali_puntiForm_ = cmReali * scala '1 punto = 0.353 mm----
    End Function

    Public Function mmFoglio_puntiForm_(ByVal mmFoglio As Double) As Double
        ' Sheet millimetres to pixels: /10 gives centimetres, *scaPlo gives real units, *scala
        ' gives pixels. So 5 mm with scaPlo 100 and scala 0.5 give 25.
        mmFoglio_puntiForm_ = mmFoglio / 10 * scaPlo * scala '1 punto = 0.353 mm----
    End Function
    Public Function puntiForm_mmFoglio_(ByVal puntiForm As Double) As Double
        ' Inverse of mmFoglio_puntiForm_; with either factor near zero the input comes back
        ' unchanged.
        If scaPlo > NULLOLOC_generico And scala > NULLOLOC_generico Then
            puntiForm_mmFoglio_ = puntiForm * 10 / scaPlo / scala '1 punto = 0.353 mm----
        Else
            puntiForm_mmFoglio_ = puntiForm
        End If
    End Function

    Public Function mmFoglio_mmForm_(ByVal mmFoglio As Double) As Double
        ' Pixels are counted as points and turned into form millimetres through PUNTI_MM.
        mmFoglio_mmForm_ = mmFoglio_puntiForm_(mmFoglio) * PUNTI_MM '1 punto = 0.353 mm----
    End Function
    Public Function mmForm_mmfoglio_(ByVal mmForm As Double) As Double
        ' Inverse of mmFoglio_mmForm_.
        mmForm_mmfoglio_ = puntiForm_mmFoglio_(mmForm / PUNTI_MM)
    End Function
    Public Function mmFoglio_cmReali_(ByVal mmFoglio As Double) As Double
        ' Sheet millimetres to real units without the view; aggiungQuota and altCarat_ use it for
        ' style sizes.
        mmFoglio_cmReali_ = mmFoglio / 10 * scaPlo
    End Function

    Public Function mmForm_cmReali_(ByVal mmForm As Double) As Double
        ' mmForm/PUNTI_MM gives points, and dividing by scala gives real units; with a zero scale
        ' the input is returned.
        If Math.Abs(scala) > NULLOLOC_generico Then
            mmForm_cmReali_ = mmForm / scala / PUNTI_MM
        Else
            mmForm_cmReali_ = mmForm
        End If
    End Function

    '--tavola linee
    Public Function lunlin_(ByVal punlin As Integer) As Double
        lunlin_ = VarBan.VarieBanali.lunghezza_segmento_piano_(xCoor(p1lin(punlin)), yCoor(p1lin(punlin)), xCoor(p2lin(punlin)), yCoor(p2lin(punlin)))
    End Function

    '-tavola polilinee----------------------------------------------------------

    Public Function pl2_nrovertici_(ByVal punpol As Integer) As Integer
        ' Count from the slot range; a newly opened polyline gives 0 because P2 = P1 - 1.
        pl2_nrovertici_ = pl1_P2(punpol) - pl1_P1(punpol) + 1
    End Function

    Public Function pl2_puncor_(ByVal punpol As Integer, ByVal punver As Integer) As Integer
        ' punver counts from 0 within the polyline.
        pl2_puncor_ = pl1_puncor(pl1_P1(punpol) + punver)
    End Function


    '-tavola tipi testi---------------------------------------------------------
    'il punSlt_ trova il puntatore al tipo di stile
    Public Function altCarat_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        'grandezza dei caratteri in cm
        Dim altnum As Double
        ' gruppo 1 reads the dimension style list, anything else the text style list. Label text
        ' styles (etcslt > 0) convert through the current view, so their size stays fixed on
        ' screen; others follow the drawing through scaPlo. The result is scaled by the
        ' character-type factor read as a percentage.
        If gruppo = 1 Then
            altnum = dqf.altslq(punslt)
        Else
            altnum = dqf.altslt(punslt)
        End If
        'ora in altnum è riportata l'altezza del carattere espressa in mm-foglio elettronico
        'se etic > 0 segue in altezza l'etichetta prima determinata
        If gruppo <> 1 AndAlso dqf.etcslt(punslt) > 0 Then
            altnum = mmForm_cmReali_(altnum)
        Else
            altnum = mmFoglio_cmReali_(altnum)
        End If
        If gruppo = 1 Then
            altCarat_ = altnum * dqf.RiCcat(dqf.pctslq(punslt)) / 100
        Else
            altCarat_ = altnum * dqf.RiCcat(dqf.pctslt(punslt)) / 100
        End If
    End Function
    'il punSlt_ trova il puntatore al tipo di stile
    Public Function altCarPunti_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        ' Character height in pixels at the current zoom.
        altCarPunti_ = altCarat_(punslt, gruppo) * scala
    End Function
    'il punSlt_ trova il puntatore al tipo di stile
    Public Function baseCarat_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        ' Width is height divided by the ratio factor read as a percentage: height 1 with factor
        ' 200 gives 0.5.
        If gruppo = 0 Then
            baseCarat_ = altCarat_(punslt, gruppo) / (dqf.RaCcat(dqf.pctslt(punslt)) / 100)
        Else
            baseCarat_ = altCarat_(punslt, gruppo) / (dqf.RaCcat(dqf.pctslq(punslt)) / 100)
        End If
    End Function
    'il punSlt_ trova il puntatore al tipo di stile
    Public Function baseCarPunti_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        baseCarPunti_ = baseCarat_(punslt, gruppo) * scala
    End Function

    '-tavola testi--------------------------------------------------------------
    'Calcolo del rettangolo che contine il testo
    'rettangolo che contine il testo della linea
    '---------------------------------------------------------------------------------------------
    '----------x1,y1--------x2,y2----
    '-------------------------------
    '--x0,y0--------------------x3,y3
    '-------------------------------
    '---------------------------------------------------------------------------------------------
    'con attenzione: pc1 gestito solo col default, ma impostabile.

    Public Sub rettangoloTesto(ByVal puntes As Integer, ByVal xr() As Double, ByVal yr() As Double, Optional ByVal pc1 As Integer = -1, Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 0, Optional ByVal spoX As Double = 0, Optional ByVal spoY As Double = 0)
        ' Empty text returns at once and leaves xr and yr untouched. Both arrays need at least
        ' five elements, since slot 4 closes the polygon.
        If strtes(puntes) = "" Then Exit Sub 'previene un messaggio di errore a causa di rettangoli indefiniti---------------
        Dim ipuntatoreafont As Integer 'puntatore al font associato
        Dim angoloLi As Double 'angolo della linea rispetto al semiasse positivo delle ascissse
        Dim altezza As Double 'altezza del font
        Dim base As Double 'base del font
        Dim baseY As Double
        Dim alpheight As Double
        Dim altY As Double
        Dim altX As Double
        ' pc1 = -1 selects the whole string and then overrides pc2 as well, so pc2 alone cannot
        ' narrow the range.
        If pc1 = -1 Then
            pc1 = 0
            pc2 = Len(strtes(puntes)) - 1
        End If
        ipuntatoreafont = te1_punfon_(puntes)
        angoloLi = angtes(puntes)
        altezza = altCarat_(ipuntatoreafont, grutes(puntes))
        base = baseCarat_(ipuntatoreafont, grutes(puntes))
        ' (altX, altY) is one character advance along the text angle; (alpheight, baseY) is the
        ' full height turned a quarter turn, across the baseline.
        altX = base * Math.Cos(angoloLi)
        altY = base * Math.Sin(angoloLi)
        alpheight = -altezza * Math.Sin(angoloLi)
        baseY = altezza * Math.Cos(angoloLi)
        Dim spostX As Double
        Dim spostY As Double
        Dim XP As Double
        Dim yp As Double
        ' The start moves along the baseline by DxCcat percent of one character width.
        XP = xCoor(p1tes(puntes)) + altX * dqf.DxCcat(te1_punCarTipo_(puntes)) / 100
        yp = yCoor(p1tes(puntes)) + altY * dqf.DxCcat(te1_punCarTipo_(puntes)) / 100
        ' Labels are pulled back by fractions of total width and height, matching the shift
        ' DisTesto applies when drawing them.
        If te1_etichetta_(puntes) > 0 Then
            Call spostamentoTestoEtichetta(te1_etichetta_(puntes), spostX, spostY)
            XP = XP - (spostX * altX * Len(strtes(puntes)) + spostY * alpheight)
            yp = yp - (spostX * altY * Len(strtes(puntes)) + spostY * baseY)
        End If
        ' Corners run start, top-start, top-end, end. At angle 0 with width 0.5, height 1 and 4
        ' characters anchored at (10,20), they are (10,20), (10,21), (12,21), (12,20).
        xr(0) = XP + altX * pc1
        yr(0) = yp + altY * pc1
        xr(1) = xr(0) + alpheight
        yr(1) = yr(0) + baseY
        xr(2) = xr(1) + altX * (pc2 - pc1 + 1)
        yr(2) = yr(1) + altY * (pc2 - pc1 + 1)
        xr(3) = xr(0) + altX * (pc2 - pc1 + 1)
        yr(3) = yr(0) + altY * (pc2 - pc1 + 1)
        ' Grows the box by espandi percent of the text height on every side, first along the
        ' baseline and then across it.
        If espandi > 0 Then
            Dim puntoseg(1) As Double
            'espansione laterale nei due versi del rettangolo con due passaggi
            'ricerca vettore da x0,y0 a x3,y3
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xr(0), yr(0), xr(3), yr(3), puntoseg, altezza * espandi / 100)
            'traslazione dei due primi punti in verso negativo, e dei secondi due vertici in verso positivo
            v2d.op_vett_piani_cond.puntomenovettore(xr(0), yr(0), xr(0), yr(0), puntoseg)
            v2d.op_vett_piani_cond.puntomenovettore(xr(1), yr(1), xr(1), yr(1), puntoseg)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(2), yr(2), xr(2), yr(2), puntoseg)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(3), yr(3), xr(3), yr(3), puntoseg)
            'analogamente al punto precedente per x1,y1
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xr(0), yr(0), xr(1), yr(1), puntoseg, altezza * espandi / 100)
            v2d.op_vett_piani_cond.puntomenovettore(xr(0), yr(0), xr(0), yr(0), puntoseg)
            v2d.op_vett_piani_cond.puntomenovettore(xr(3), yr(3), xr(3), yr(3), puntoseg)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(1), yr(1), xr(1), yr(1), puntoseg)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(2), yr(2), xr(2), yr(2), puntoseg)

        End If
        'chiusura del poligono: il quinto vertice coincide con il primo
        xr(4) = xr(0)
        yr(4) = yr(0)
    End Sub

    Public Sub rettangoloTesto(ByVal puntes As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef x1 As Double, _
        ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef x3 As Double, ByRef y3 As Double, Optional ByVal pc1 As Integer = -1, _
        Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 0)
        '###gestione compatibilità

        Dim ripuntoseg(4), riyseg(4) As Double
        ' Wraps the array form for callers that want the four corners in separate variables; the
        ' closing slot 4 is dropped.
        rettangoloTesto(puntes, ripuntoseg, riyseg, pc1, pc2, espandi)
        x0 = ripuntoseg(0)
        y0 = riyseg(0)
        x1 = ripuntoseg(1)
        y1 = riyseg(1)
        x2 = ripuntoseg(2)
        y2 = riyseg(2)
        x3 = ripuntoseg(3)
        y3 = riyseg(3)

    End Sub

    '--mappe reale-pixel e viceversa----------------------------
    Public Function xForm_(ByVal xreale As Double) As Double
        ' Example: scala 2 and xOri 50 map x 25 to pixel 100, and xReale_ maps 100 back to 25.
        xForm_ = xreale * scala + xOri
    End Function
    Public Function yForm_(ByVal yreale As Double) As Double
        yForm_ = -yreale * scala + yOri
    End Function
    Public Function xReale_(ByVal xform As Integer) As Double
        xReale_ = (xform - xOri) / scala
    End Function
    Public Function yReale_(ByVal yform As Integer) As Double
        ' The sign flip undoes the upward real y axis.
        yReale_ = -(yform - yOri) / scala
    End Function

    'svuotamento database-------------------------------------------------------

    Public Sub svuotaDataBase(Optional ByVal scaplottaggiopertesti As Double = -1, Optional ByVal dimTrappola As Integer = -1)
        ' Only counters are reset, so old contents stay in the arrays but are ignored.
        ' Preselection counts, view and capacities are untouched, and the optional arguments apply
        ' only when positive.
        If scaplottaggiopertesti > 0 Then scaPlo = scaplottaggiopertesti
        If dimTrappola > 0 Then rb1_rtrap = dimTrappola
        numliv = 0
        nrcoor = 0
        nrolin = 0
        pl1_nro = 0
        pl1_npu = 0
        nroarc = 0
        nrotes = 0
        nroquo = 0
    End Sub

    '--metodi per il reperimento di informazioni (puntatori, aree, etc)------------------------------------
    Public Function punslt_(ByVal strfon As String, Optional ByRef ritorno As Integer = 1) As Integer
        ' The first style whose description contains strfon as a key wins. A miss shows a message
        ' and sets ritorno 0, and the return value 0 is also a valid index, so callers must check
        ' ritorno.
        ritorno = 1
        Dim nloc As Integer
        For nloc = 0 To dqf.nroslt - 1
            'trova il puntatore al tipo testo
            If VarBan.VarieBanali.estraistringadatesto_(dqf.desslt(nloc), strfon, "", "=", "|", 0) = 1 Then
                punslt_ = nloc
                Exit Function
            End If
        Next nloc
        MsgBox("font non trovato.", MsgBoxStyle.Critical, TITOLOLOC) : ritorno = 0
    End Function
    Public Function puntipquo_(ByVal destipquo As String, Optional ByRef ritorno As Integer = 1) As Integer
        ' Same search over the dimension style list.
        ritorno = 1
        Dim nloc As Integer
        For nloc = 0 To dqf.nroslq - 1
            'trova il puntatore al tipo quota
            If VarBan.VarieBanali.estraistringadatesto_(dqf.desslq(nloc), destipquo, "", "=", "|", 0) = 1 Then
                puntipquo_ = nloc
                Exit Function
            End If
        Next nloc
        MsgBox("tipo-quota non trovata.", MsgBoxStyle.Critical, TITOLOLOC) : ritorno = 0
    End Function

    '--metodi di controllo e verifica della consistenza del database-------------
    '--metodi per l'inserimento e la modifica degli oggetti (Input mediante form)-------------

    Public Sub disTestInModifica(ByVal nomogg As PictureBox, ByRef tesold As String, ByVal tesnew As String, ByVal puntes As Integer, Optional ByVal punca1 As Integer = 0, Optional ByVal punca2 As Integer = -1, Optional ByVal colsfo As Integer = -1, Optional ByRef ritorno As Integer = 1)
        ' Previews an in-place edit that replaces characters punca1..punca2 with tesnew. With
        ' "ABCDEF", punca1 2, punca2 3 and tesold "CD", a box over all 6 old characters is
        ' blanked. "AB" is redrawn at the anchor, "EF" at 2 + length of tesnew advances, and
        ' tesnew at 2 advances in the rubber-band colour.
        Dim vetinsert() As Double
        Dim carini As Integer
        Dim carfin As Integer 'puntatore ai caratteri iniziale e finale
        'prima della modifica
        Dim nlocal As Integer 'variabile intera locale
        Dim ipuntatoreafont As Integer 'puntatore al font associato
        Dim altezza As Double 'altezza del font
        Dim noggdis As System.Drawing.Graphics 'oggetto grafico associato a nomogg
        Dim strfin As String

        ReDim vetinsert(1)
        ipuntatoreafont = te1_punfon_(puntes)
        ' altezza actually holds the character width from baseCarat_, used as the advance per
        ' character.
        altezza = baseCarat_(ipuntatoreafont, grutes(puntes))
        noggdis = nomogg.CreateGraphics()
        strfin = ""
        ritorno = 1
        ' With no colour given, the blanking box takes the control's background colour.
        If colsfo = -1 Then colsfo = VarBan.VarieBanDrawing.ColInteroDaWin_(nomogg.BackColor)
        If punca2 = -1 Then punca2 = strtes(puntes).Length - 1
        carini = punca1
        ' carfin counts the characters after punca2. nlocal spans prefix, old middle and suffix,
        ' so the opaque box, enlarged by 40 percent, covers the text as it was drawn before this
        ' edit.
        carfin = strtes(puntes).Length - punca2 - 1
        nlocal = carini + tesold.Length + carfin
        Call TestoOpaco(noggdis, puntes, colsfo, 0, nlocal - 1, 40)
        'stampa dei due spezzoni di testo esistenti--------------------------------
        Dim x0 As Double
        Dim y0 As Double
        If carini > 0 Then
            strfin = Left(strtes(puntes), carini)
            DisTesto(noggdis, strfin, xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), angtes(puntes), _
                  te1_altezza_(puntes), te1_colore_(puntes), te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))
        End If
        If carfin > 0 Then
            ' The suffix starts carini plus the new length advances from the anchor, rotated by
            ' the text angle.
            vetinsert(0) = altezza * (carini + tesnew.Length)
            vetinsert(1) = 0
            v2d.op_vett_piani_cond.ruota_vettore(vetinsert, angtes(puntes))
            v2d.op_vett_piani_cond.puntopiuvettore(xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), x0, y0, vetinsert)
            strfin = Right(strtes(puntes), carfin)
            DisTesto(noggdis, strfin, x0, y0, angtes(puntes), _
                  te1_altezza_(puntes), te1_colore_(puntes), te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))
        End If
        If carini > 0 Then
            vetinsert(0) = altezza * carini
            vetinsert(1) = 0
            v2d.op_vett_piani_cond.ruota_vettore(vetinsert, angtes(puntes))
            v2d.op_vett_piani_cond.puntopiuvettore(xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), x0, y0, vetinsert)
        Else
            x0 = xCoor(p1tes(puntes))
            y0 = yCoor(p1tes(puntes))
        End If
        ' tesold becomes tesnew so the next call blanks the width just drawn.
        DisTesto(noggdis, tesnew, x0, y0, angtes(puntes), _
              te1_altezza_(puntes), VarBan.VarieBanDrawing.ColInteroDaWin_(rb1_colrab(dbg_colsfondo)), te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))

        tesold = tesnew
    End Sub

    'aggancio degli oggetti e snap 
    Public Sub selezioneDiretta(ByVal xf As Integer, ByVal yf As Integer, ByRef cosaBeccato As Integer, _
      Optional ByRef punEle As Integer = 0, Optional ByRef puncar As Integer = 0, Optional _
      ByRef ritorno As Integer = 1, Optional ByVal includiLinee As Integer = 1, Optional _
      ByVal includiArchi As Integer = 1, Optional ByVal includiTesti As Integer = 1)
        ' cosaBeccato returns 2 for a text, 0 for a line, 1 for an arc, or -1 for nothing. punEle
        ' is the element index; puncar is the character index for texts or the nearer endpoint for
        ' lines.
        Dim ndbg As Integer
        '*********variabili locali******************
        Dim trappolareale As Double
        Dim dist As Double
        Dim distV As Double
        Dim distMin As Double
        Dim xAgg As Double
        Dim yAgg As Double
        Dim xr As Double 'corrispondente reale delle coordinate cursore
        Dim yr As Double 'corrispondente reale delle coordinate cursore
        'parte assegnazione dei parametri iniziali
        trappolareale = rb2_trappolareale_()
        distMin = 9999999.0
        xr = xReale_(xf)
        yr = yReale_(yf)
        Dim xtesrel(4) As Double
        Dim ytesrel(4) As Double

        ritorno = 1
        cosaBeccato = -1
        ' Texts take priority: the first text whose rectangle contains the point is returned
        ' without any distance comparison.
        If includiTesti = 1 Then
            'analizzo i testi
            For ndbg = 0 To nrotes - 1
                'analizzo il punto per vedere se e' trappolato il rettangolo testo
                Call rettangoloTesto(ndbg, xtesrel, ytesrel)
                If VarBan.VarieBanali.RegionMember_(xr, yr, 4, xtesrel, ytesrel, 0.000001) <> 0 Then
                    cosaBeccato = 2 : punEle = ndbg
                    'il punto e' proiettato sul segmento inferiore del rettangolo testo
                    Call v2d.op_vett_piani_cond.proiezione_punto_su_retta(xtesrel(0), ytesrel(0), xtesrel(3), ytesrel(3), xr, yr, xAgg, yAgg)
                    dist = VarBan.VarieBanali.lunghezza_segmento_piano_(xtesrel(0), ytesrel(0), xAgg, yAgg)
                    distV = VarBan.VarieBanali.lunghezza_segmento_piano_(xtesrel(3), ytesrel(3), xAgg, yAgg)
                    ' Character from the projection onto the bottom edge: edge length 10, 5
                    ' characters and a projection at 4.3 give 4.3/2 = 2.15, so index 2, clamped to
                    ' the last character.
                    puncar = Math.Min(CInt(Int(dist / ((dist + distV) / strtes(punEle).Length))), strtes(punEle).Length - 1)
                    Exit Sub
                End If
            Next ndbg
        End If
        ' Lines then arcs compete on distance, and the strict comparison keeps the earlier
        ' candidate on ties, so a line beats an arc at equal distance.
        If includiLinee = 1 Then

            'analizzo le linee
            For ndbg = 0 To nrolin - 1
                'analizzo il punto
                dist = v2d.op_vett_piani_cond.distanza_punto_segmento_(xCoor(p1lin(ndbg)), yCoor(p1lin(ndbg)), xCoor(p2lin(ndbg)), yCoor(p2lin(ndbg)), xr, yr, 0, 0)
                If distMin > dist Then
                    cosaBeccato = 0 : distMin = dist : punEle = ndbg
                End If
            Next ndbg
        End If
        If includiArchi = 1 Then
            'analizzo gli archi
            For ndbg = 0 To nroarc - 1
                'analizzo il punto
                dist = VarBan.VarieBanali.lunghezza_segmento_piano_(xCoor(p1arc(ndbg)), yCoor(p1arc(ndbg)), xr, yr)
                If distMin > dist Then
                    cosaBeccato = 1 : distMin = dist : punEle = ndbg
                End If
            Next ndbg
        End If
        ' The closest candidate counts only inside the trap radius.
        If distMin > trappolareale Then cosaBeccato = -1

        If cosaBeccato = 0 Then
            ' puncar is 1 when the point is farther from the first endpoint; equal distances give
            ' 0.
            If VarBan.VarieBanali.lunghezza_segmento_piano_(xCoor(p1lin(punEle)), yCoor(p1lin(punEle)), xr, yr) > VarBan.VarieBanali.lunghezza_segmento_piano_(xCoor(p2lin(punEle)), yCoor(p2lin(punEle)), xr, yr) Then
                puncar = 1
            Else
                puncar = 0
            End If
        End If
    End Sub


    '--metodi comuni per grafica e snap------------------------------------------
    Public Sub rb2_aggancPuntPlottoInfo(ByVal nomogg As PictureBox, ByVal xr As Double, ByVal yr As Double, ByVal beccato As Integer, ByVal strinf As String)
        ' Draws a temporary length label straight onto the control for a snap made by
        ' rb2_aggancioPunto, whose strinf carries the oggetto and punlin keys. It uses the text
        ' style "PIL-infoVolDX", which must exist.
        If beccato = 0 Or strinf = "" Then Exit Sub
        Dim octp1 As Integer
        Dim odysps As String 'tipo oggetto
        Dim oglung As Double 'lunghezza totale dell'oggetto
        Dim lunMedia As String 'testo della lunghezza
        Dim vdholdt() As Double
        Dim vSpost() As Double
        Dim xhold As Double
        Dim yhold As Double
        Dim xfin As Double
        Dim yfin As Double
        Dim spotesX As Double
        Dim spotesY As Double
        Dim tessto As String
        Dim rotazione As Double 'rotazione della scritta
        Dim nomogg2 As Graphics
        Dim ipuntatoreafont As Integer 'impostazione testo centrale delle dimensioni
        Dim altcar As Double
        Dim basecar As Double

        nomogg2 = nomogg.CreateGraphics()
        'inizio di impostazione dimension e campo
        ipuntatoreafont = punslt_("PIL-infoVolDX")
        altcar = altCarat_(ipuntatoreafont)
        basecar = baseCarat_(ipuntatoreafont)

        tessto = strinf
        odysps = VarBan.VarieBanali.estraistringadiretto_(tessto, "oggetto", "", 0, 0)
        ReDim vdholdt(1)
        ReDim vSpost(1)
        'graduazione-------------------------------------------------------------
        'costruzione delle informazioni circa la lunghezza dei segmenti
        If odysps = "lungosegmenti" Or odysps = "lungsegmencm" Then
            'aggancio all'estremo del segmento più vicino
            'voce della tabella: punlin(nrolin)
            octp1 = CInt(VarBan.VarieBanali.estraistringadiretto_(tessto, "punlin", "", 0, 0))
            ' Measures from the endpoint lying within half the segment length of the snapped
            ' point.
            If VarBan.VarieBanali.lunghezza_segmento_piano_(xCoor(p1lin(octp1)), yCoor(p1lin(octp1)), xr, yr) _
            <= lunlin_(octp1) / 2 Then
                xhold = xCoor(p1lin(octp1))
                yhold = yCoor(p1lin(octp1))
            Else
                xhold = xCoor(p2lin(octp1))
                yhold = yCoor(p2lin(octp1))
            End If
            'orientamento segmento secondo criterio della tavola cartesiana
            xfin = xr
            yfin = yr
            v2d.op_vett_piani_cond.orientaSegmento_(xhold, yhold, xfin, yfin)
            ' The length is rounded to one decimal before formatting.
            oglung = Math.Round(VarBan.VarieBanali.lunghezza_segmento_piano_(xhold, yhold, xfin, yfin), 1)
            lunMedia = frm.formatta.formatta2_(oglung, "(DV_01)(ZR_0)", 1)
            ' The label is skipped when it does not fit: with width 0.5 and label "12.3",
            ' 0.5*(4+1) = 2.5 exceeds a length of 2.
            If basecar * (Math.Max(lunMedia.Length, 3) + 1) > oglung Then
                nomogg2.Dispose()
                Exit Sub
            End If
            ' The text starts where the label becomes centred on the measured part, then moves
            ' half a character height sideways.
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xhold, yhold, xfin, yfin, vdholdt, (oglung - basecar * lunMedia.Length) / 2)
            v2d.op_vett_piani_cond.puntopiuvettore(xhold, yhold, spotesX, spotesY, vdholdt)
            v2d.op_vett_piani_cond.vettoreortogonale_e_fissa_lunghezza(vdholdt, vSpost, altcar / 2)
            v2d.op_vett_piani_cond.puntopiuvettore(spotesX, spotesY, spotesX, spotesY, vSpost)
            ' The label angle follows the measured direction.
            rotazione = v2d.op_vett_piani_cond.angolo_vettore_(vdholdt)
            'inizio di disegno del testo
            DisTesto(nomogg2, lunMedia, spotesX, spotesY, rotazione, _
                  dqf.altslt(ipuntatoreafont), dqf.colslt(ipuntatoreafont), False, dqf.pctslt(ipuntatoreafont), dqf.etcslt(ipuntatoreafont))
        End If
        nomogg2.Dispose()
    End Sub
    'estremo antico
    Public Sub rb2_aggancioPunto(ByRef xr As Double, ByRef yr As Double, Optional ByVal tipiOggetto As String = "|tutti|", Optional ByVal descrOggetto As String = "|tutti|", _
      Optional ByRef beccato As Integer = 1, Optional ByRef xf As Integer = 0, Optional ByRef yf As Integer = 0, Optional ByRef strinf As String = "")

        ' Snaps a real point. tipiOggetto is a '|'-separated list of up to 10 modes tried in
        ' order; the first mode with a candidate inside the trap radius wins. xr and yr then get
        ' that point and xf and yf its pixel position. beccato is 2 for point snaps, 1 for a point
        ' on a segment, 0 for none, and descrOggetto filters elements by a field of their
        ' description.
        Dim idist As Integer
        Dim tesnum As Integer
        Dim xAgg As Double
        Dim yAgg As Double
        Dim xpNext As Double
        Dim ypNext As Double
        Dim dist As Double 'distanza in funzione degli aggiornamenti
        Dim itineg As Integer
        Dim ndysgp As Integer
        Dim nsuper As Integer
        Dim lunghezzaT As Double
        Dim strinfNext As String
        Dim nmod As Double
        Dim distaceT As Double
        Dim stringa As String
        Dim trappolareale As Double
        Dim vetObj() As Double
        Dim xp As Double
        Dim yp As Double
        trappolareale = rb2_trappolareale_()
        ReDim vetObj(1)
        stringa = ""
        beccato = 0
        strinf = ""

        For itineg = 1 To 10
            'un tentativo per ogni sistema di aggancio impostato
            strinfNext = VarBan.VarieBanali.stringaDaElenco_(tipiOggetto, itineg, tesnum, "|")
            ' A zero tesnum ends the list, and the sub returns with beccato 0.
            If tesnum = 0 Then Exit Sub
            If strinfNext = "" Then Continue For
            VarBan.VarieBanali.stringaSenzaSpazi_(strinfNext, 0)
            'qui inizia la parte relativa a un solo tentativo
            If InStr(strinfNext, "tutti") > 0 Or InStr(strinfNext, "centriarchi") > 0 Then
                'centri degli archi
                dist = 9999999.0
                ' "tutti" tries arc centres, vertices and segments in turn within one entry; each
                ' mode restarts dist, so candidates of different modes are never compared.
                For ndysgp = 0 To nroarc - 1
                    If descrOggetto = "|tutti|" OrElse VarBan.VarieBanali.campostringapresente_(desarc(ndysgp), descrOggetto) = 1 Then
                        Call servizioPiuVicino(xr, yr, xCoor(p1arc(ndysgp)), yCoor(p1arc(ndysgp)), dist, xpNext, ypNext)
                    End If
                Next ndysgp
                If dist <= trappolareale Then beccato = 2 : GoTo fine
            End If
            'vertici dei segmenti: estremi iniziali e finali
            If InStr(strinfNext, "tutti") > 0 Or InStr(strinfNext, "verticisegmenti") > 0 Then
                dist = 9999999.0
                ' Candidates are both endpoints and the midpoint of each segment.
                For ndysgp = 0 To nrolin - 1
                    If descrOggetto = "|tutti|" OrElse VarBan.VarieBanali.campostringapresente_(deslin(ndysgp), descrOggetto) = 1 Then
                        servizioPiuVicino(xr, yr, xCoor(p1lin(ndysgp)), yCoor(p1lin(ndysgp)), dist, xpNext, ypNext)
                        servizioPiuVicino(xr, yr, xCoor(p2lin(ndysgp)), yCoor(p2lin(ndysgp)), dist, xpNext, ypNext)
                        'punto medio del segmento
                        servizioPiuVicino(xr, yr, (xCoor(p1lin(ndysgp)) + xCoor(p2lin(ndysgp))) / 2, (yCoor(p1lin(ndysgp)) + yCoor(p2lin(ndysgp))) / 2, dist, xpNext, ypNext)
                    End If
                Next ndysgp
                If dist <= trappolareale Then beccato = 2 : GoTo fine
            End If
            ' The step follows '='; a step that is not positive switches this entry to the plain
            ' lungosegmenti handling below.
            If InStr(strinfNext, "lungosegmencm") > 0 Then
                VarBan.VarieBanali.estraistringadatesto_(strinfNext, "lungosegmencm", stringa, "=", "|", 0)
                nmod = Val(stringa)
                If nmod < NULLOLOC_generico Then
                    'casistica tornata a dimensioni in m
                    strinfNext = "lungosegmenti"
                Else
                    dist = 9999999.0
                    For ndysgp = 0 To nrolin - 1
                        If descrOggetto = "|tutti|" OrElse VarBan.VarieBanali.campostringapresente_(deslin(ndysgp), descrOggetto) = 1 Then
                            'determina la lunghezza del segmento
                            lunghezzaT = lunlin_(ndysgp)
                            'determina il vettore del passo sulla prosecuzione del segmento
                            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xCoor(p1lin(ndysgp)), yCoor(p1lin(ndysgp)), xCoor(p2lin(ndysgp)), yCoor(p2lin(ndysgp)), vetObj, nmod)
                            'determina il numero delle divisioni
                            tesnum = CInt(Math.Round(lunghezzaT / nmod / 2))
                            'parte dalla prima metà del segmento
                            For nsuper = 0 To tesnum - 1
                                ' round(length/step/2) points are tried from each end. Length 10
                                ' with step 1 gives 5, so distances 0 to 4 from the start and 6 to
                                ' 10 from it, counted back from the end. strinf names the segment
                                ' of the current best.
                                xp = xCoor(p1lin(ndysgp)) + vetObj(0) * nsuper
                                yp = yCoor(p1lin(ndysgp)) + vetObj(1) * nsuper
                                Call servizioPiuVicino(xr, yr, xp, yp, dist, xpNext, ypNext, idist)
                                If idist = 1 Then strinf = "|oggetto=lungsegmencm|punlin=" & ndysgp & "|"
                            Next nsuper
                            'parte dall'ultima metà del segmento
                            For nsuper = 0 To tesnum - 1
                                xp = xCoor(p2lin(ndysgp)) - vetObj(0) * nsuper
                                yp = yCoor(p2lin(ndysgp)) - vetObj(1) * nsuper
                                Call servizioPiuVicino(xr, yr, xp, yp, dist, xpNext, ypNext, idist)
                                If idist = 1 Then strinf = "|oggetto=lungsegmencm|punlin=" & ndysgp & "|"
                            Next nsuper
                        End If
                    Next ndysgp
                    If dist <= trappolareale Then beccato = 2 : GoTo fine
                End If
            End If
            'segmenti
            If InStr(strinfNext, "tutti") > 0 Or InStr(strinfNext, "lungosegmenti") > 0 Then
                'trova la distanza più breve dai segmenti
                dist = 9999999.0
                For ndysgp = 0 To nrolin - 1
                    If descrOggetto = "|tutti|" OrElse VarBan.VarieBanali.campostringapresente_(deslin(ndysgp), descrOggetto) = 1 Then
                        ' Nearest point on each segment, with the projection returned in xAgg,
                        ' yAgg.
                        distaceT = v2d.op_vett_piani_cond.distanza_punto_segmento_(xCoor(p1lin(ndysgp)), yCoor(p1lin(ndysgp)), _
                                                                          xCoor(p2lin(ndysgp)), yCoor(p2lin(ndysgp)), xr, yr, xAgg, yAgg)
                        If dist > distaceT Then dist = distaceT : xpNext = xAgg : ypNext = yAgg : strinf = "|oggetto=lungosegmenti|punlin=" & ndysgp & "|"
                    End If
                Next ndysgp
                ' A point on a segment reports beccato 1, unlike the point snaps above.
                If (dist <= trappolareale) Then beccato = 1 : GoTo fine
            End If

        Next itineg
        Exit Sub
fine:
        ' The replacement is guarded by the trap again, since every mode jumps here only after the
        ' same test.
        If dist <= trappolareale Then xr = xpNext : yr = ypNext : xf = CInt(xForm_(xpNext)) : yf = CInt(yForm_(ypNext))

    End Sub
    Public Sub servizioPiuVicino(ByVal xr As Double, ByVal yr As Double, ByVal xdb As Double, ByVal ydb As Double, _
      ByRef dist As Double, ByRef xp As Double, ByRef yp As Double, Optional ByRef accettato As Integer = 0)
        Dim distaceT As Double

        ' Running-minimum helper: dist and the point change only on strict improvement, flagged in
        ' accettato, so the first of equal candidates is kept.
        distaceT = VarBan.VarieBanali.lunghezza_segmento_piano_(xr, yr, xdb, ydb)
        accettato = 0
        If dist > distaceT Then
            dist = distaceT : xp = xdb : yp = ydb : accettato = 1
        End If
    End Sub
    Public Sub mouserotellina(ByVal nomogg As PictureBox, ByVal delta As Integer, ByVal xf As Integer, ByVal yf As Integer, Optional ByVal accelera As Integer = 0, Optional ByVal plottadatabase As Integer = 1)
        ' Zooms about the cursor: the real point under (xf,yf) is found with the old view, then
        ' the origin is set so it maps back to the same pixel. With xOri 50, scala 2 and xf 100
        ' the real x is 25; at scala 2.2, xOri = 100 - 25*2.2 = 45, and 25*2.2 + 45 = 100.
        Dim ratio As Double 'rapporto di ridimensionamento, in questa fase FISSO

        If accelera = 1 Then
            ratio = 1.5
        Else : ratio = 1.1
        End If
        Dim fattore As Double 'fattore della corrente rotella
        Dim xr As Double
        Dim yr As Double
        If delta > 0 Then
            fattore = ratio
        Else : fattore = 1 / ratio
        End If
        'il riferimento e' al 100% dell'originale
        If scala * fattore > SCALMAX And delta > 0 Then Exit Sub
        If scala * fattore < SCALMIN And delta < 0 Then Exit Sub
        xr = xReale_(xf)
        yr = yReale_(yf)
        ' The old view is saved for rb2_spostapuntoform.
        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri
        scala = scala * fattore
        xOri = xf - xr * scala
        yOri = yf + yr * scala
        If plottadatabase = 1 Then Call plottoDatabase(nomogg)
    End Sub
    Public Function scalaPloPerTesti_(ByVal nomogg As PictureBox, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double) As Double
        ' Fits the view to the box as a side effect, then returns the scaPlo at which sheet
        ' millimetres equal form millimetres, since mmFoglio_puntiForm_(m) becomes m/PUNTI_MM
        ' points. Scala 2 gives 10/2/0.353, about 14.16; a zero scale gives 1.
        ScalaDaLimiti(nomogg, xmin, xmax, ymin, ymax)
        If Me.scala > NULLOLOC_generico Then
            scalaPloPerTesti_ = 10 / Me.scala / PUNTI_MM : Exit Function
        End If
        scalaPloPerTesti_ = 1
    End Function
    Public Sub scalaOttimizzata(ByVal nomogg As PictureBox)
        ' Zoom to extents: takes the drawing bounds, fits them to the control, then moves the
        ' rubber-band base points into the new view.
        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        limitiDisegno(xmin, xmax, ymin, ymax)
        ScalaDaLimiti(nomogg, xmin, xmax, ymin, ymax)
        rb2_spostapuntoform()
    End Sub
    Public Sub limitiDisegno(ByRef xmin As Double, ByRef xmax As Double, ByRef ymin As Double, ByRef ymax As Double)
        Dim y1 As Integer
        Dim itesto As Integer

        Dim xseg(4) As Double
        Dim Yseg(4) As Double
        ' Starts from inverted extremes so the first point sets all four. Polylines are not
        ' included, and arcs with a positive radius go through limitiArco.
        xmin = Double.MaxValue
        xmax = -Double.MaxValue
        ymin = Double.MaxValue
        ymax = -Double.MaxValue

        For y1 = 0 To nrolin - 1
            xmin = Math.Min(xmin, xCoor(p1lin(y1))) : xmax = Math.Max(xmax, xCoor(p1lin(y1)))
            ymin = Math.Min(ymin, yCoor(p1lin(y1))) : ymax = Math.Max(ymax, yCoor(p1lin(y1)))
            xmin = Math.Min(xmin, xCoor(p2lin(y1))) : xmax = Math.Max(xmax, xCoor(p2lin(y1)))
            ymin = Math.Min(ymin, yCoor(p2lin(y1))) : ymax = Math.Max(ymax, yCoor(p2lin(y1)))
        Next y1
        For y1 = 0 To nroarc - 1
            If ragarc(y1) > 0 Then v2d.op_vett_piani_cond.limitiArco(xCoor(p1arc(y1)), yCoor(p1arc(y1)), _
              ragarc(y1), anParc(y1), anAarc(y1), xmin, xmax, ymin, ymax, 1)
        Next y1
        'prende tutti i testi non etichettati
        For y1 = 0 To nrotes - 1
            ' Label texts are skipped because their size is fixed on screen, not in real units.
            If te1_etichetta_(y1) = 0 Then
                rettangoloTesto(y1, xseg, Yseg)
                For itesto = 0 To 3
                    xmin = Math.Min(xmin, xseg(itesto)) : xmax = Math.Max(xmax, xseg(itesto))
                    ymin = Math.Min(ymin, Yseg(itesto)) : ymax = Math.Max(ymax, Yseg(itesto))
                Next itesto
            End If
        Next y1
        ' Nothing widened the box, so an empty drawing reports all zeros.
        If xmin > xmax Then
            xmin = 0 : xmax = 0 : ymin = 0 : ymax = 0
        End If
    End Sub

    ''' <summary>
    ''' Pans by the drag vector of rubber-band slot 1: a drag from (100,100) to (130,90) adds 30 to
    ''' xOri and -10 to yOri, so the drawing follows the cursor. The unchanged scale is still saved
    ''' for rb2_spostapuntoform.
    ''' </summary>
    Public Sub spostaFinestra()
        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri
        xOri = xOri - rb1_x1(1) + rb1_x2(1)
        yOri = yOri - rb1_y1(1) + rb1_y2(1)
        rb2_spostapuntoform()
    End Sub

    ''' <summary>
    ''' Fits the whole drawing into the pixel rectangle of rubber-band slot 1, so a small rectangle
    ''' zooms out: 200 pixels over a drawing 1000 units wide give scala 0.2. The smaller axis ratio
    ''' is kept and clamped, and the drawing centre lands on the rectangle centre.
    ''' </summary>
    Public Sub scalaZoomOut(ByVal nomogg As PictureBox)
        'assegna i valori del preriquadro al rettangolo 
        Dim xmax As Double
        Dim xmin As Double
        Dim ymin As Double
        Dim ymax As Double
        Dim scapre2 As Double
        limitiDisegno(xmin, xmax, ymin, ymax)
        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri
        scala = 1
        If xmax - xmin > NULLOLOC_generico Then
            scala = (rb1_x2(1) - rb1_x1(1)) / (xmax - xmin)
        End If
        If ymax - ymin > NULLOLOC_generico Then
            scapre2 = (rb1_y2(1) - rb1_y1(1)) / (ymax - ymin)
            If scala > scapre2 Then scala = scapre2
        End If
        scala = Math.Min(scala, SCALMAX)
        scala = Math.Max(scala, SCALMIN)
        xOri = rb1_x1(1) + (rb1_x2(1) - rb1_x1(1)) / 2 - (xmax + xmin) / 2 * scala
        yOri = rb1_y1(1) + (rb1_y2(1) - rb1_y1(1)) / 2 + (ymax + ymin) / 2 * scala
        rb2_spostapuntoform()
    End Sub

    ''' <summary>
    ''' Fits a real box into the control less a margin on every side. For a 600x400 control (margin
    ''' 27) and a box 0..100 by 0..50, x gives 546/100 = 5.46 and y gives 346/50 = 6.92. The
    ''' smaller, 5.46, is kept, so xOri = 300 - 50*5.46 = 27 and yOri = 200 + 25*5.46 = 336.5.
    ''' </summary>
    Public Sub ScalaDaLimiti(ByVal nomogg As PictureBox, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double)
        'assegna i valori del preriquadro al rettangolo 
        Dim scapre2 As Double
        Dim marginX As Double
        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri
        scala = 1
        marginX = margineDisegno_(nomogg)
        ' A degenerate axis keeps scale 1 or the other axis's ratio.
        If xmax - xmin > NULLOLOC_generico Then
            scala = (nomogg.Size.Width - 2 * marginX) / (xmax - xmin)
        End If
        If ymax - ymin > NULLOLOC_generico Then
            scapre2 = (nomogg.Size.Height - 2 * marginX) / (ymax - ymin)
            If scala > scapre2 Then scala = scapre2
        End If
        scala = Math.Min(scala, SCALMAX)
        scala = Math.Max(scala, SCALMIN)
        ' passo al sistema di coordinate pixel per calcolare origine degli assi
        'il centro del disegno coincide con il centro dell'immagine
        xOri = nomogg.Size.Width / 2 - (xmax + xmin) / 2 * scala
        yOri = nomogg.Size.Height / 2 + (ymax + ymin) / 2 * scala
    End Sub
    Public Function margineDisegno_(ByVal nomogg As PictureBox) As Integer
        Dim msize As Size
        msize = nomogg.Size
        ' One fifteenth of the shorter side, rounded to a whole pixel on return: 400/15 = 26.67
        ' gives 27.
        margineDisegno_ = Math.Min(msize.Width, nomogg.Size.Height) / 15
    End Function
    '--metodi comuni per grafica e rubberline------------------------------------------
    'serve ad annullare il preselect
    Public Sub sp2_annulla()
        ' Zeroing the counts empties the lists; the index arrays keep their old values.
        sp1_nrolin = 0
        sp1_nroarc = 0
        sp1_nrotes = 0
    End Sub

    ''' <summary>
    ''' Draws the preselected elements onto the control in the rubber-band colour, with arcs as full
    ''' circles and lines solid whatever their stored angles and dash. The next Refresh removes the
    ''' highlight.
    ''' </summary>
    Public Sub sp2_plotto(ByVal nomogg As PictureBox)
        Dim ndyspl As Integer
        Dim nsparc As Integer
        'dichiaro la penna locale per disegnare in preselect
        Dim noggdis As System.Drawing.Graphics 'oggetto grafico associato a nomogg

        noggdis = nomogg.CreateGraphics()
        Dim penlin As System.Drawing.Pen
        penlin = New Pen(rb1_colrab(dbg_colsfondo))

        For ndyspl = 0 To sp1_nrolin - 1
            nsparc = sp1_punlin(ndyspl)
            plottoLinea(noggdis, xCoor(p1lin(nsparc)), yCoor(p1lin(nsparc)), _
                  xCoor(p2lin(nsparc)), yCoor(p2lin(nsparc)), _
                  VarBan.VarieBanDrawing.ColInteroDaWin_(rb1_colrab(dbg_colsfondo)), , Drawing2D.DashStyle.Solid)
        Next ndyspl
        'plotta gli archi in preselect
        For ndyspl = 0 To sp1_nroarc - 1
            nsparc = sp1_punarc(ndyspl)
            plottoArco(noggdis, xCoor(p1arc(nsparc)), yCoor(p1arc(nsparc)), ragarc(nsparc), _
                  VarBan.VarieBanDrawing.ColInteroDaWin_(rb1_colrab(dbg_colsfondo)))
        Next ndyspl
        'plotta i testi in preselect
        For ndyspl = 0 To sp1_nrotes - 1
            nsparc = sp1_puntes(ndyspl)
            DisTesto(noggdis, strtes(nsparc), xCoor(p1tes(nsparc)), yCoor(p1tes(nsparc)), angtes(nsparc), _
                  te1_altezza_(nsparc), VarBan.VarieBanDrawing.ColInteroDaWin_(rb1_colrab(dbg_colsfondo)), te1_grassetto_(nsparc), te1_punCarTipo_(nsparc), te1_etichetta_(nsparc))
        Next ndyspl
    End Sub

    '-metodi input/output e processi particolari-------------------------------------
    'plotto database
    Public Sub plottoDatabase(ByVal nc As PictureBox)
        ' Repaints the whole database into a new bitmap the size of the control, which becomes its
        ' image; the previous image is disposed after the switch. The order sets stacking:
        ' under-polylines, lines, arcs, texts, over-polylines. A failing text stops the redraw,
        ' leaving the over-polylines undrawn.
        Dim gr As System.Drawing.Graphics
        Dim nloc As Integer
        Dim stestes As Integer

        'deve impostare la grafica di disegno su Immagine di fondo

        Dim immPrec As Image = ImmFondo
        nc.Image = New Bitmap(nc.Width, nc.Height)
        ImmFondo = nc.Image
        If immPrec IsNot Nothing Then immPrec.Dispose()
        'disegna con la grafica di default la stampa dello sfondo
        gr = System.Drawing.Graphics.FromImage(ImmFondo)
        gr.Clear(nc.BackColor)
        'plotta prima le polilinee sotto

        For nloc = 0 To pl1_nro - 1
            If pl1_sopra(nloc) = False Then plottoPolilinea(gr, nloc)
        Next nloc

        For nloc = 0 To nrolin - 1
            plottoLinea(gr, xCoor(p1lin(nloc)), yCoor(p1lin(nloc)), xCoor(p2lin(nloc)), yCoor(p2lin(nloc)), _
                  collin(nloc), spelin(nloc), tralin(nloc))
        Next nloc

        'plotta gli archi
        For nloc = 0 To nroarc - 1
            plottoArco(gr, xCoor(p1arc(nloc)), yCoor(p1arc(nloc)), _
                  ragarc(nloc), colarc(nloc), spearc(nloc), anParc(nloc), anAarc(nloc))
        Next nloc
        'plotta i testi
        For nloc = 0 To nrotes - 1
            Call plottotesto(gr, nloc, stestes, 0)
            If stestes = 0 Then
                gr.Dispose()
                Exit Sub
            End If
        Next nloc
        For nloc = 0 To pl1_nro - 1
            If pl1_sopra(nloc) Then plottoPolilinea(gr, nloc)
        Next nloc
        gr.Dispose()

    End Sub
    Public Sub plottotesto(ByVal gr As System.Drawing.Graphics, ByVal puntes As Integer, Optional ByRef ritorno As Integer = 1, Optional ByVal pertest As Integer = 0)
        ' A style index past the end of its list is refused. A testoopaco=<colour> option in the
        ' text description paints a background box first.
        Dim daquale As Integer
        Dim strtestoopaco As String = ""
        daquale = grutes(puntes)
        ritorno = 1
        'controllo di correttezza del puntatore al font
        If (daquale = 0 And psltes(puntes) > dqf.nroslt - 1) _
        Or (daquale = 1 And pslquo(grptes(puntes)) > dqf.nroslq - 1) Then
            MsgBox("Puntatore a font inesistente!", MsgBoxStyle.Exclamation, TITOLOLOC) : ritorno = 0 : Exit Sub
        End If
        If VarBan.VarieBanali.estraistringadatesto_(destes(puntes), "testoopaco", strtestoopaco, "=", "|", 0) > 0 Then
            Call TestoOpaco(gr, puntes, CInt(Val(strtestoopaco)))
        End If
        DisTesto(gr, strtes(puntes), xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), angtes(puntes), _
                 te1_altezza_(puntes), te1_colore_(puntes), te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes), ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub
    'disegno dei testi se opachi: in pratica scrive il rettangolino del colore giusto, nel quale
    'poi verra scritto il testo dopo
    Public Sub TestoOpaco(ByVal gr As System.Drawing.Graphics, ByVal puntes As Integer, ByVal colsfo As Integer, Optional ByVal pc1 As Integer = -1, Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 10)
        ' Fills the text rectangle, enlarged by espandi percent of the height (10 by default), in
        ' colour colsfo after conversion to pixels, so text drawn afterwards sits on a solid
        ' patch.
        Dim gra As Drawing2D.GraphicsPath
        Dim punVet As Integer
        Dim puntiSeg(4) As Double
        Dim puntoYseg(4) As Double
        gra = New Drawing2D.GraphicsPath()
        Dim rett1 As System.Drawing.SolidBrush
        rett1 = New System.Drawing.SolidBrush(VarBan.VarieBanDrawing.ColWinDaIntero_(colsfo))
        Dim vetPuntiForm(4) As PointF

        'ridefinizione delle coordinate del rettangolo del testo in pixel
        rettangoloTesto(puntes, puntiSeg, puntoYseg, pc1, pc2, espandi)
        For punVet = 0 To 3
            vetPuntiForm(punVet).X = xForm_(puntiSeg(punVet))
            vetPuntiForm(punVet).Y = yForm_(puntoYseg(punVet))
        Next punVet
        vetPuntiForm(4).X = xForm_(puntiSeg(0))
        vetPuntiForm(4).Y = yForm_(puntoYseg(0))
        gra.AddPolygon(vetPuntiForm)
        gr.FillPath(rett1, gra)
    End Sub
    ''' <summary>
    ''' Converts vertices to pixels into an array one longer than the vertex count, copying the
    ''' first vertex into the extra slot to close the outline. The shape is filled, not stroked.
    ''' </summary>
    Public Sub plottoPolilinea(ByVal gr As System.Drawing.Graphics, ByVal punpol As Integer)
        Dim ndyspl As Integer
        Dim verpol() As PointF 'vertici delle polilinee
        ReDim verpol(pl2_nrovertici_(punpol))

        For ndyspl = 0 To pl2_nrovertici_(punpol) - 1
            verpol(ndyspl).X = xForm_(xCoor(pl2_puncor_(punpol, ndyspl)))
            verpol(ndyspl).Y = yForm_(yCoor(pl2_puncor_(punpol, ndyspl)))
        Next ndyspl
        'ricopio il primo vertice
        verpol(pl2_nrovertici_(punpol)).X = verpol(0).X
        verpol(pl2_nrovertici_(punpol)).Y = verpol(0).Y
        'infine plottaggio
        DisPolilinea(gr, verpol, pl1_col(punpol))

    End Sub
    ''' <summary>
    ''' Fills the polygon in the background-adjusted colour.
    ''' </summary>
    Public Sub DisPolilinea(ByVal gr As System.Drawing.Graphics, ByVal verpol As PointF(), ByVal col As Integer)
        'disegna una polilinea identificata dai vettori dei vertici e dal colore
        'sulla grafica indicata
        Dim graphic2d As Drawing2D.GraphicsPath
        graphic2d = New Drawing2D.GraphicsPath()
        Dim rett1 As System.Drawing.SolidBrush
        rett1 = New System.Drawing.SolidBrush(VarBan.VarieBanDrawing.ColWinDaIntero_(coloreAggiustaPerSfondo_(col)))
        graphic2d.AddPolygon(verpol)
        gr.FillPath(rett1, graphic2d)
    End Sub
    ''' <summary>
    ''' Draws one string from a real anchor at angle ang, given in radians, with a height in sheet
    ''' or form millimetres depending on the label code.
    ''' </summary>
    Public Sub DisTesto(ByVal gr As System.Drawing.Graphics, ByVal str1 As String, ByVal xr1 As Double, ByVal yr1 As Double, ByVal ang As Double, ByVal altFon As Double, ByVal colFon As Integer, Optional ByVal grsfon As Boolean = False, Optional ByVal punCat As Integer = 0, Optional ByVal etichetta As Integer = 0, Optional ByRef ritorno As Integer = 1)

        ' The colour is adjusted before the empty check, so an empty string draws nothing.
        colFon = coloreAggiustaPerSfondo_(colFon)
        If str1 = "" Then Exit Sub
        ritorno = 1
        Dim fnsz As Single
        Dim ccarat As Double
        Dim colFon2 As System.Drawing.SolidBrush
        Dim xFon As Single
        Dim yFon As Single
        Dim gratxt As System.Drawing.Font
        Dim grasse As FontStyle
        If grsfon = True Then
            grasse = FontStyle.Bold
        Else : grasse = FontStyle.Regular
        End If
        Dim spoX As Double
        Dim spoY As Double
        xFon = CInt(xForm_(xr1))
        yFon = CInt(yForm_(yr1))
        ' Labels convert millimetres straight to points, so 3.53 gives 10 pt at any zoom. Other
        ' texts follow the view: 5 mm with scaPlo 100 and scala 0.5 give 25.
        If etichetta > 0 Then 'trasformazione in pixel indipendente dalla scala
            fnsz = altFon / PUNTI_MM
        Else
            'assegnamento carattere
            fnsz = altFon / 10 * scaPlo * scala
        End If
        gratxt = New Font(dqf.nomcat(punCat), fnsz, grasse, GraphicsUnit.Point)
        colFon2 = New System.Drawing.SolidBrush(VarBan.VarieBanDrawing.ColWinDaIntero_(colFon))
        'in funzione dell'angolo si ruotano le coordinate dell'origine dei caratteri
        If Math.Abs(ang) > NULLOLOC_generico Then
            ccarat = -ang
            spoX = xFon * Math.Cos(ccarat) + yFon * Math.Sin(ccarat)
            yFon = -xFon * Math.Sin(ccarat) + yFon * Math.Cos(ccarat)
            xFon = spoX
            ccarat = VarBan.VarieBanali.angoloDaRadAGradi_(ccarat)
        End If
        'la coordinata pixel dell'oggetto testo va dall'alto verso il basso,
        'quindi l'angolo cambia di segno rispetto al sistema cartesiano
        xFon = xFon + gratxt.GetHeight() * dqf.DxOcat(punCat) / 100

        ' Offsets of DxOcat/DyOcat percent of the line height are added in the rotated frame, so
        ' they follow the text direction.
        yFon = yFon + gratxt.GetHeight() * dqf.DyOcat(punCat) / 100
        'per le etichette il testo viene spostato rispetto al punto
        If etichetta > 0 Then
            'spostamento verso sinistra
            Dim altez As Double
            ' Labels are pulled back by fractions of their width and height from
            ' spostamentoTestoEtichetta.
            Dim ba As Double
            altez = fnsz * dqf.RiCcat(punCat) / 100
            ba = altez / (dqf.RaCcat(punCat) / 100) * Len(str1)
            Call spostamentoTestoEtichetta(etichetta, spoX, spoY)
            xFon = xFon - spoX * ba
            yFon = yFon + spoY * altez
        End If
        ' The rotation lasts for this draw only: the transform is reset even when DrawString
        ' throws, and the failure comes back as ritorno 0.
        gr.RotateTransform(ccarat)
        Try
            gr.DrawString(str1, gratxt, colFon2, xFon, yFon)
        Catch
            ritorno = 0
        End Try
        gr.ResetTransform()
        gratxt.Dispose()
        colFon2.Dispose()
    End Sub
    Public Sub spostamentoTestoEtichetta(ByVal etichetta As Integer, ByRef spoX As Double, ByRef spoY As Double)
        ' Codes 10 to 18 map to the fractions of width (spoX) and height (spoY) by which a label
        ' is pulled back from its anchor; 10 centres it. Other positive codes leave both outputs
        ' as passed in, and zero or negative gives 0,0.
        If etichetta > 0 Then
            If etichetta = 10 Then 'centro e default
                spoX = 0.5
                spoY = 0.5
            ElseIf etichetta = 11 Then 'basso
                spoX = 0
                spoY = 1
            ElseIf etichetta = 12 Then 'sinistrabasso
                spoX = 0.5
                spoY = 1
            ElseIf etichetta = 13 Then 'sinistra
                spoX = 1
                spoY = 1
            ElseIf etichetta = 14 Then 'sinistraalto
                spoX = 1
                spoY = 0.5
            ElseIf etichetta = 15 Then 'alto
                spoX = 1
                spoY = 0
            ElseIf etichetta = 16 Then 'altodestra
                spoX = 0.5
                spoY = 0
            ElseIf etichetta = 17 Then 'destra
                spoX = 0
                spoY = 0
            ElseIf etichetta = 18 Then 'bassodestra
                spoX = 0
                spoY = 0.5
            End If
        Else
            spoX = 0
            spoY = 0
        End If
    End Sub
    Public Sub plottoLinea(ByVal gr As System.Drawing.Graphics, ByVal xr1 As Double, ByVal yr1 As Double, _
      ByVal xr2 As Double, ByVal yr2 As Double, ByVal col As Integer, _
      Optional ByVal spessore As Double = 0.0, Optional ByVal tratteggio As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid)
        col = coloreAggiustaPerSfondo_(col)
        ' Positive thickness is in sheet millimetres and follows the zoom; negative is form
        ' millimetres converted to points. Zero stays a zero-width pen, which GDI+ draws one pixel
        ' wide.
        If spessore > 0.0 Then
            'spessore in mm sulla stampa 
            spessore = mmFoglio_puntiForm_(spessore)
        ElseIf spessore < 0 Then
            spessore = Math.Abs(spessore / PUNTI_MM)
        End If
        Dim linea As System.Drawing.Pen
        linea = New System.Drawing.Pen(VarBan.VarieBanDrawing.ColWinDaIntero_(col), spessore)
        linea.DashStyle = tratteggio
        Dim x_1 As Integer
        Dim y_1 As Integer
        Dim x_2 As Integer
        Dim y_2 As Integer
        ' Integer assignment rounds the pixel coordinates.
        x_1 = xForm_(xr1)
        y_1 = yForm_(yr1)
        x_2 = xForm_(xr2)
        y_2 = yForm_(yr2)
        gr.DrawLine(linea, x_1, y_1, x_2, y_2)
        linea.Dispose()
    End Sub
    Public Function coloreAggiustaPerSfondo_(ByVal col As Integer) As Integer
        ' With dbg_colsfondo 1, white maps to black and palette codes 4, 2 and 8 map to green,
        ' blue and blue; otherwise black maps to white. All other colours pass through.
        If dbg_colsfondo = 1 Then
            If col = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.White) Then
                coloreAggiustaPerSfondo_ = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.Black)
            ElseIf col = VarBan.VarieBanDrawing.ColInteroDaDolmen_(4) Then
                coloreAggiustaPerSfondo_ = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.Green)
            ElseIf col = VarBan.VarieBanDrawing.ColInteroDaDolmen_(2) Then
                coloreAggiustaPerSfondo_ = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.Blue)
            ElseIf col = VarBan.VarieBanDrawing.ColInteroDaDolmen_(8) Then
                coloreAggiustaPerSfondo_ = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.Blue)
            Else
                coloreAggiustaPerSfondo_ = col
            End If
        Else
            If col = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.Black) Then
                coloreAggiustaPerSfondo_ = VarBan.VarieBanDrawing.ColInteroDaWin_(System.Drawing.Color.White)
            Else
                coloreAggiustaPerSfondo_ = col
            End If
        End If
    End Function
    Public Sub plottoArco(ByVal gr As System.Drawing.Graphics, ByVal xr1 As Double, ByVal yr1 As Double, _
      ByVal raggio As Double, ByVal col As Integer, Optional ByVal spessore As Double = 0.0, Optional ByVal angPar As Double = 0.0, Optional ByVal angApe As Double = PI * 2)
        'spessore > 0 la dimensione e' in mm_foglio
        'raggio > 0 la dimensione e' in cm reali
        col = coloreAggiustaPerSfondo_(col)
        ' Thickness units follow plottoLinea.
        If spessore > 0.0 Then
            spessore = mmFoglio_puntiForm_(spessore)
        ElseIf spessore < 0 Then
            spessore = Math.Abs(spessore / PUNTI_MM)
        End If
        ' A positive radius is in real units and follows the zoom; otherwise its absolute value is
        ' taken in form millimetres.
        If raggio > 0.0 Then
            raggio = cmReali_puntiForm_(raggio)
        Else
            raggio = Math.Abs(raggio / PUNTI_MM)
        End If
        Dim tondo As System.Drawing.Pen
        tondo = New Pen(VarBan.VarieBanDrawing.ColWinDaIntero_(col), spessore)

        Dim xInizio As Single
        Dim YInizio As Single
        Dim angoLarghezza As Single
        Dim verso As Single
        Dim xdimens As Single            'dimensione del cerchio (diametro)
        xInizio = xForm_(xr1) - raggio
        YInizio = yForm_(yr1) - raggio
        ' GDI+ measures degrees clockwise with y down, so the counterclockwise real arc is
        ' mirrored. angPar 0 with angApe PI/2 gives sweep 90 from 270, which appears as the
        ' upper-right quadrant.
        angoLarghezza = angApe / Math.PI * 180
        verso = 360.0 - angPar / Math.PI * 180 - angoLarghezza
        xdimens = raggio * 2

        ' A zero diameter draws nothing.
        If xdimens > 0 Then gr.DrawArc(tondo, xInizio, YInizio, xdimens, xdimens, verso, angoLarghezza)
        tondo.Dispose()

    End Sub
    '-------------------------------------------------------------------
    Public Function rb2_puntodentrorabberline_(ByVal xP As Double, ByVal yP As Double, _
    Optional ByVal dimensione As Integer = 0) As Integer
        ' Returns 1 when the point lies inside the slot's rectangle, edges included, and 0
        ' otherwise; the corners must already be ordered.
        If xP >= rb1_x1(dimensione) And xP <= rb1_x2(dimensione) And _
        yP >= rb1_y1(dimensione) And yP <= rb1_y2(dimensione) Then rb2_puntodentrorabberline_ = 1
    End Function

    Public Sub rb2_finestraminima(ByVal dmini As Integer)
        ' Orders the corners of slot 1, then widens any side shorter than dmini by dmini/2 each
        ' way: a width of 3 with dmini 10 becomes 13.
        Dim dstore As Int32 'variabile di appoggio
        If rb1_x2(1) < rb1_x1(1) Then
            dstore = rb1_x2(1)
            rb1_x2(1) = rb1_x1(1)
            rb1_x1(1) = dstore
        End If
        If rb1_y2(1) < rb1_y1(1) Then
            dstore = rb1_y2(1)
            rb1_y2(1) = rb1_y1(1)
            rb1_y1(1) = dstore
        End If
        If rb1_y2(1) - rb1_y1(1) < dmini Then
            rb1_y2(1) = rb1_y2(1) + dmini / 2
            rb1_y1(1) = rb1_y1(1) - dmini / 2
        End If
        If rb1_x2(1) - rb1_x1(1) < dmini Then
            rb1_x2(1) = rb1_x2(1) + dmini / 2
            rb1_x1(1) = rb1_x1(1) - dmini / 2
        End If
    End Sub

    Public Sub rb2_rabberlineattiva(ByVal nomogg As PictureBox, ByVal attiva As Integer, ByVal atttra As Integer, Optional ByVal x1 As Integer = -1, Optional ByVal y1 As Integer = -1, _
                                    Optional ByVal dimatt As Integer = 0, Optional ByVal xt As Integer = -1, Optional ByVal yt As Integer = -1, Optional ByVal scambiapunti As Integer = 0)
        ' Redraws from the background image first if any slot was active, erasing the overlay
        ' drawn on the control.
        If Not (rb1_attiva(0) = 0 And rb1_attiva(1) = 0) Then nomogg.Refresh()
        If attiva = -1 Then
            rb1_attiva(0) = 0
            rb1_attiva(1) = 0
        Else
            ' attiva -1 clears both slots. Otherwise mode 0 stores (x1,y1) as the end point and
            ' any other mode as the base point, and -1 coordinates leave the stored value alone.
            rb1_attiva(dimatt) = attiva
            If attiva = 0 Then
                If x1 <> -1 Then rb1_x2(dimatt) = x1
                If y1 <> -1 Then rb1_y2(dimatt) = y1
            Else
                If x1 <> -1 Then rb1_x1(dimatt) = x1
                If y1 <> -1 Then rb1_y1(dimatt) = y1
            End If
        End If
        'trappola Puntuale
        If atttra = -1 Then
            ' atttra -1 clears both traps; otherwise the trap flag of slot dimatt is set, and
            ' scambiapunti 1 orders that slot's corners.
            rb1_atttra(0) = 0
            rb1_atttra(1) = 0
        Else
            If xt <> -1 Then rb1_xtrap = xt
            If yt <> -1 Then rb1_ytrap = yt
            rb1_atttra(dimatt) = atttra
            If scambiapunti = 1 Then
                If rb1_x2(dimatt) < rb1_x1(dimatt) Then VarBan.VarieBanali.scambio(rb1_x2(dimatt), rb1_x1(dimatt))
                If rb1_y2(dimatt) < rb1_y1(dimatt) Then VarBan.VarieBanali.scambio(rb1_y2(dimatt), rb1_y1(dimatt))
            End If
        End If
    End Sub
    Public Sub rb2_spostapuntoform()
        Dim nsp As Integer

        ' Moves the base points of both slots with the view: pixel to real with the saved view,
        ' then back to pixels with the current one. x1 100 with xOrPre 50 and scalPre 2 is real
        ' 25, which becomes 100 at scala 4 and xOri 0.
        If scalPre > NULLOLOC_generico Then

            ' Errors in the conversion, such as an Integer result out of range, are skipped and
            ' the loop goes on.
            On Error Resume Next
            For nsp = 0 To 1
                rb1_x1(nsp) = (rb1_x1(nsp) - xOrPre) / scalPre * scala + xOri
                rb1_y1(nsp) = (rb1_y1(nsp) - yOrPre) / scalPre * scala + yOri
            Next nsp
            On Error GoTo 0
        End If
    End Sub

    Public Sub rb2_rabberlinemove(ByVal nomogg As PictureBox, ByVal x2 As Integer, ByVal y2 As Integer, Optional ByVal beccato As Integer = 1, Optional ByVal soloDimen1 As Integer = 0)
        'inizio prima sezione
        Dim noggdis As System.Drawing.Graphics 'oggetto grafico associato a nomogg
        Dim nsp As Integer
        'dichiaro le due penne locali per disegnare rubberline attivo
        noggdis = nomogg.CreateGraphics()
        Dim penbase As System.Drawing.Pen = New Pen(rb1_colrab(dbg_colsfondo))
        Dim pentrap As System.Drawing.Pen = New Pen(rb1_coltr1(dbg_colsfondo))
        Dim vtphold() As Double
        Dim xHold() As Double
        Dim yHold() As Double
        Dim dash() As Single
        ReDim dash(1)
        dash(0) = 3.0F
        dash(1) = 3.0F
        penbase.DashPattern = dash
        ' The refresh repaints from the background image, removing the previous overlay before the
        ' new one is drawn.
        nomogg.Refresh()
        'fine prima sezione

        ReDim vtphold(1)
        ReDim xHold(1)
        ReDim yHold(1)

        'disegna la base rubberline se esiste
        If Not (rb1_attiva(0) = 0 And rb1_attiva(1) = 0) Then
            ' Slots run from 1 down to soloDimen1, so 0 tries slot 1 then 0, while 1 tries only
            ' slot 1; the first active slot drawn ends the loop, and the cursor becomes its end
            ' point.
            For nsp = 1 To soloDimen1 Step -1
                If rb1_attiva(nsp) = 1 Then
                    'linea dal punto base alla posizione corrente
                    rb1_x2(nsp) = x2 : rb1_y2(nsp) = y2

                    noggdis.DrawLine(penbase, rb1_x1(nsp), rb1_y1(nsp), rb1_x2(nsp), rb1_y2(nsp))
                    Exit For
                ElseIf rb1_attiva(nsp) = 3 Then
                    'si tratta di due estremi che fungono da diagonale per un rettangolo
                    rb1_x2(nsp) = x2 : rb1_y2(nsp) = y2

                    noggdis.DrawLine(penbase, rb1_x1(nsp), rb1_y1(nsp), rb1_x2(nsp), rb1_y1(nsp))
                    noggdis.DrawLine(penbase, rb1_x1(nsp), rb1_y2(nsp), rb1_x2(nsp), rb1_y2(nsp))
                    noggdis.DrawLine(penbase, rb1_x1(nsp), rb1_y1(nsp), rb1_x1(nsp), rb1_y2(nsp))
                    noggdis.DrawLine(penbase, rb1_x2(nsp), rb1_y1(nsp), rb1_x2(nsp), rb1_y2(nsp))
                    Exit For
                End If
            Next nsp
        End If
        'disegna eventuale trappola======================================
        If rb1_atttra(1) = 1 Or (rb1_atttra(0) = 1 And soloDimen1 = 0) Then

            'cambia colore se beccato
            If beccato = 1 Then
                ' Trap colour shows the snap result: 1 a segment, 2 a point, anything else nothing
                ' caught.
                pentrap.Color = rb1_coltr1(dbg_colsfondo)
            ElseIf beccato = 2 Then
                pentrap.Color = rb1_coltr2(dbg_colsfondo)
            Else
                pentrap.Color = rb1_coltr0(dbg_colsfondo)
            End If
            ' The trap follows the cursor and is drawn as a circle of rb1_rtrap pixels around it.
            rb1_xtrap = x2 : rb1_ytrap = y2
            noggdis.DrawEllipse(pentrap, x2 - rb1_rtrap, y2 - rb1_rtrap, rb1_rtrap * 2, rb1_rtrap * 2)
        End If
        pentrap.Dispose()
        penbase.Dispose()
        noggdis.Dispose()

    End Sub

    Public Function rb2_trappolareale_() As Double
        ' Trap radius converted from pixels to real units at the current zoom.
        rb2_trappolareale_ = rb1_rtrap / scala
    End Function

End Class
