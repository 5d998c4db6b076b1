Imports System.Drawing.Drawing2D
Imports System.Math
Imports na101.frm
Imports na101.VarBan

''' <summary>
''' Contiene la classe che gestisce il grafico.<para/>
''' Le unità di misura si riferiscono alla carta (in mm e punti in alcuni casi, per i caratteri dei testi e delle quote).<para/>
'''</summary>
Friend Class dbGrafico_cond

    ''' <summary>
    ''' Every object stores indexes into the shared xCoor/yCoor pool, not its own coordinates.
    ''' Counters such as nrolin give how many slots of each table are in use. Slots at or beyond a
    ''' counter hold whatever was there before.
    ''' </summary>
    Private Const TITOLOLOC As String = "DB grafico"
    ''' <summary>
    ''' Tolerance used to guard divisions by scale and to accept tiny negative arc openings.
    ''' </summary>
    Private Const NULLOLOC_generico As Double = 0.0000001
    ''' <summary>
    ''' Tolerance below which two points merge into one coordinate index and a dimension offset
    ''' counts as zero.
    ''' </summary>
    Private Const NULLOLOC_geometria As Double = 0.0000001
    ''' <summary>
    ''' Range kept for scala: the wheel refuses a step that would leave it, and the fit functions
    ''' clamp into it.
    ''' </summary>
    Private Const SCALMIN As Double = 0.05
    Private Const SCALMAX As Double = 1000
    ''' <summary>
    ''' Millimetres per typographic point, applied by division: a 3.53 mm label height becomes a 10
    ''' pt font.
    ''' </summary>
    Private Const PUNTI_MM As Double = 0.353

    ''' <summary>
    ''' Each table is sized 0 To its limit, one more than the counter checks allow, so the index
    ''' equal to the limit is never filled.
    ''' </summary>
    Public DBG001 As Integer ' MaxCoord
    Public DBG002 As Integer ' MaxLinee
    Public DBG003 As Integer ' MaxCerchi
    Public DBG004 As Integer ' MaxTesti
    Public DBG005 As Integer ' MaxQuote
    Public DBG006 As Integer ' MaxPolilinee
    ''' <summary>
    ''' One vertex pool shared by all polylines, sized at four vertices each on average; one
    ''' polyline may use more if others use fewer.
    ''' </summary>
    Public DBG007 As Integer ' MaxPuntiPolili = MaxPolilinee * 4
    Public DBG008 As Integer ' MaxSpecialLinee  non sono gestite le quote slp2 (troppo impegnative e poco utili)
    Public DBG009 As Integer ' MaxSpecialArchi
    Public DBG010 As Integer ' MaxSpecialTesti
    Public DBG011 As Integer ' MaxLivelli
    ''' <summary>
    ''' Only 0 or 1 is valid: it indexes the two-element rb1_col* arrays and selects the swaps in
    ''' coloreAggiustaPerSfondo_.
    ''' </summary>
    Public dbg_colsfondo As Integer ' colore di sfondo: che vale 0 oppure 1. in modo che se foglio bianco uso questa variabile per cambiare le cose
    ''' <summary>
    ''' scala is form pixels per real unit, and xOri,yOri is where the real origin falls on the
    ''' form. The *Pre copies hold the previous view so that rb2_spostapuntoform can move
    ''' rubber-band corners into the new one.
    ''' </summary>
    Public scala As Double
    Public scalPre As Double
    Public xOri, yOri As Double
    Public xOrPre, yOrPre As Double



    Public nrcoor As Integer = 0
    Public xCoor As Double()
    Public yCoor As Double()

    Public numliv As Integer = 0
    Public desliv As String()
    ''' <summary>
    ''' Polyline k uses pl1_puncor(pl1_P1(k)) to pl1_puncor(pl1_P2(k)). These ranges are contiguous
    ''' and in creation order, and each entry is a coordinate index.
    ''' </summary>
    Public pl1_nro As Integer = 0

    Public pl1_P1, pl1_P2 As Integer()
    Public pl1_sopra As Boolean()
    Public pl1_col As Integer()

    Public pl1_npu As Integer = 0
    Public pl1_puncor As Integer()


    Public nrolin As Integer = 0
    Public p1lin, p2lin As Integer()
    ''' <summary>
    ''' grulin 1 marks a line that belongs to a dimension, whose index grplin then holds; arcs and
    ''' texts use the same pair.
    ''' </summary>
    Public grulin, grplin As Integer()
    Public collin As Integer()
    Public spelin As Double()
    Public tralin As DashStyle()
    Public deslin As String()

    Public nroarc As Integer = 0
    Public p1arc As Integer()
    Public gruarc As Integer()
    Public grparc As Integer()
    Public ragarc, anParc, anAarc As Double()
    Public colarc As Integer()
    Public spearc As Double()
    Public desarc As String()

    Public scaPlo As Double = 1 ' rapporto tra caratteri dei testi e quote nella tavola e nella realtà
    Public nrotes As Integer = 0
    Public p1tes As Integer()
    Public grutes As Integer()
    Public grptes As Integer()
    Public psltes As Integer()
    Public strtes As String()
    Public angtes As Double()
    Public coltes As Integer()
    Public destes As String()

    Public nroquo As Integer = 0
    Public pslquo, p1quo, p2quo As Integer()
    Public desquo As String()

    ''' <summary>
    ''' Indexes of the selected lines, arcs and texts that sp2_plotto redraws.
    ''' </summary>
    Public sp1_nrolin As Integer = 0
    Public sp1_punlin As Integer()
    Public sp1_nroarc As Integer = 0
    Public sp1_punarc As Integer()
    Public sp1_nrotes As Integer = 0
    Public sp1_puntes As Integer()

    ''' <summary>
    ''' Bitmap drawn by plottoDatabase and set as the picture box image. Anything drawn through
    ''' CreateGraphics is erased by the next Refresh, which repaints from this image.
    ''' </summary>
    Private ImmFondo As System.Drawing.Image ' 20170716

    ''' <summary>
    ''' Index 0 and 1 are the two rubber-band dimensions; panning and zooming to the window read
    ''' dimension 1. rb1_rtrap is the snap circle radius in form pixels.
    ''' </summary>
    Public rb1_x1(1), rb1_y1(1), rb1_x2(1), rb1_y2(1), rb1_attiva(1) As Integer
    Public rb1_xtrap, rb1_ytrap As Integer, rb1_rtrap As Integer = 8, rb1_atttra(1) As Integer
    Public rb1_colrab(1), rb1_coltr0(1), rb1_coltr1(1), rb1_coltr2(1) As Color


    Public Sub New(
                  Optional ByVal colsfon As Integer = 0,
                  Optional ByVal MaxCoordinate As Integer = 32000,
                  Optional ByVal MaxLinee As Integer = 32000,
                  Optional ByVal MaxCerchi As Integer = 500,
                  Optional ByVal MaxTesti As Integer = 500,
                  Optional ByVal MaxQuote As Integer = 500,
                  Optional ByVal MaxPolilinee As Integer = 50,
                  Optional ByVal MaxSpecialLinee As Integer = 10,
                  Optional ByVal MaxSpecialArchi As Integer = 10,
                  Optional ByVal MaxSpecialTesti As Integer = 10,
                  Optional ByVal MaxLivelli As Integer = 10
              )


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

        ReDim xCoor(0 To DBG001)
        ReDim yCoor(0 To DBG001)
        ReDim desliv(0 To DBG011)

        ReDim pl1_P1(0 To DBG006)
        ReDim pl1_P2(0 To DBG006)
        ReDim pl1_sopra(0 To DBG006)
        ReDim pl1_col(0 To DBG006)
        ReDim pl1_puncor(0 To DBG007)

        ReDim p1lin(0 To DBG002)
        ReDim p2lin(0 To DBG002)
        ReDim grulin(0 To DBG002)
        ReDim grplin(0 To DBG002)
        ReDim collin(0 To DBG002)
        ReDim spelin(0 To DBG002)
        ReDim tralin(0 To DBG002)
        ReDim deslin(0 To DBG002)

        ReDim p1arc(0 To DBG003)
        ReDim gruarc(0 To DBG003)
        ReDim grparc(0 To DBG003)
        ReDim ragarc(0 To DBG003)
        ReDim anParc(0 To DBG003)
        ReDim anAarc(0 To DBG003)
        ReDim colarc(0 To DBG003)
        ReDim spearc(0 To DBG003)
        ReDim desarc(0 To DBG003)

        ReDim p1tes(0 To DBG004)
        ReDim grutes(0 To DBG004)
        ReDim grptes(0 To DBG004)
        ReDim psltes(0 To DBG004)
        ReDim strtes(0 To DBG004)
        ReDim angtes(0 To DBG004)
        ReDim coltes(0 To DBG004)
        ReDim destes(0 To DBG004)

        ReDim pslquo(0 To DBG005)
        ReDim p1quo(0 To DBG005)
        ReDim p2quo(0 To DBG005)
        ReDim desquo(0 To DBG005)

        ReDim sp1_punlin(0 To DBG008)
        ReDim sp1_punarc(0 To DBG009)
        ReDim sp1_puntes(0 To DBG010)

        dbg_colsfondo = colsfon
        ' Each colour pair is indexed by dbg_colsfondo.
        rb1_colrab(0) = Color.Cyan ' no tracciato
        rb1_colrab(1) = Color.Gray ' tracciato

        rb1_coltr0(0) = Color.Cyan ' no punto trovato
        rb1_coltr0(1) = Color.Cyan

        rb1_coltr1(0) = Color.WhiteSmoke ' punto trovato
        rb1_coltr1(1) = Color.Gray

        rb1_coltr2(0) = Color.Orange ' punto trovato ancoraggio
        rb1_coltr2(1) = Color.Orange

    End Sub


    ''' <summary>
    ''' Gets font punter filtering form texts
    ''' </summary>
    ''' <param name="puntes"></param>
    ''' <returns></returns>
    Public Function te1_punfon_(ByVal puntes As Integer) As Integer
        ' A text with grutes 1 is the text of dimension grptes and takes its style from the
        ' dimension type. The returned index then points into the dimension-type tables, not the
        ' font tables, so callers must pass grutes along.
        If grutes(puntes) = 1 Then
            te1_punfon_ = pslquo(grptes(puntes))
        Else
            te1_punfon_ = psltes(puntes)
        End If
    End Function


    ''' <summary>
    ''' Get character color from draw-database
    ''' </summary>
    ''' <param name="puntes"></param>
    ''' <returns></returns>
    Public Function te1_colore_(ByVal puntes As Integer) As Integer
        ' -1 means the text has no colour of its own and falls back to the font or dimension-type
        ' colour.
        If coltes(puntes) <> -1 Then
            te1_colore_ = coltes(puntes)
        ElseIf (grutes(puntes) = 1) Then
            te1_colore_ = dqf.cotslq(pslquo(grptes(puntes)))
        Else
            te1_colore_ = dqf.colslt(psltes(puntes))
        End If
    End Function


    ''' <summary>
    ''' Gets height of font characters.
    ''' </summary>
    ''' <param name="puntes"></param>
    ''' <returns>Height in mm. of the font characters.</returns>
    Public Function te1_altezza_(ByVal puntes As Integer) As Double
        ' ritorna solo l'altezza in mm (senza eventuali riduzioni)
        If (grutes(puntes) = 1) Then
            te1_altezza_ = dqf.altslq(pslquo(grptes(puntes)))
        Else
            te1_altezza_ = dqf.altslt(psltes(puntes))
        End If

    End Function


    ''' <summary>
    ''' Gets type positioning of the label (punt.car).
    ''' </summary>
    ''' <param name="puntes"></param>
    ''' <returns>Type of label: 0=not a label, others see function aggiungiTesto;</returns>
    Public Function te1_etichetta_(ByVal puntes As Integer) As Integer
        ' Dimension texts are never labels.
        te1_etichetta_ = If((grutes(puntes) = 1), 0, dqf.etcslt(psltes(puntes)))
    End Function


    ''' <summary>
    ''' Gets the type of character corresponding to the label type specified.
    ''' (punt.car)
    ''' </summary>
    ''' <param name="puntes">Pointer to the text.</param>
    ''' <returns>Punt.car corresponding.</returns>
    Public Function te1_punCarTipo_(ByVal puntes As Integer) As Integer
        If (grutes(puntes) = 1) Then
            te1_punCarTipo_ = dqf.pctslq(pslquo(grptes(puntes)))
        Else
            te1_punCarTipo_ = dqf.pctslt(psltes(puntes))
        End If
    End Function

    ''' <summary>
    ''' Gets indication of bold font or not. 
    ''' </summary>
    ''' <param name="puntes">Pointer to the text.</param>
    ''' <returns>Bold font indication.</returns>
    Public Function te1_grassetto_(ByVal puntes As Integer) As Boolean
        ' IIf evaluates both branches, so dqf.grsslt(psltes(puntes)) also runs for dimension
        ' texts. aggiungiTesto stores 0 in psltes for them, keeping that index valid.
        te1_grassetto_ = IIf((grutes(puntes) = 1), False, dqf.grsslt(psltes(puntes)))
    End Function

    ''' <summary>
    ''' For debug.
    ''' </summary>
    ''' <param name="puntes">Pointer text.</param>
    ''' <returns>Info on Font.</returns>
    Public Function te1_origineFont_(ByVal puntes As Integer) As String
        ' Shown 1-based.
        te1_origineFont_ = If((grutes(puntes) = 1),
                                "tipo quota: " & CStr(pslquo(grptes(puntes)) + 1),
                                "font: " & CStr(psltes(puntes) + 1))
    End Function

    ''' <summary>
    ''' For debug.
    ''' </summary>
    ''' <param name="puntes">Pointer text.</param>
    ''' <returns>Font description.</returns>
    Public Function te1_descrizioneFont_(ByVal puntes As Integer) As String
        te1_descrizioneFont_ = If((grutes(puntes) = 1),
                                    dqf.desslq(pslquo(grptes(puntes))),
                                    dqf.desslt(psltes(puntes)))
    End Function

    Public Sub aggiungiLivello(ByVal descrizione As String, Optional ByRef ritorno As Integer = 1)


        ritorno = 1
        ' On overflow ritorno is 0 and numliv is unchanged; levels occupy slots 0 to numliv-1.
        If numliv >= DBG011 Then
            MsgBox("Superato il numero massimo di livelli.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If

        numliv += 1
        desliv(numliv - 1) = descrizione

    End Sub


    ''' <summary>
    ''' Adds a text to the database.
    ''' </summary>
    ''' <param name="str1">Text.</param>
    ''' <param name="x1">X coordinate.</param>
    ''' <param name="y1">Y coordinate.</param>
    ''' <param name="descrSlt">Description of the font.</param>
    ''' <param name="ang">Angle in radians.</param>
    ''' <param name="descrizione"></param>
    ''' <param name="gruppo">0=primitive, 1=quota plot.</param>
    ''' <param name="grupunogg">Reference object group for grouping process.</param>
    ''' <param name="ritorno">0 error (dimensional control).</param>
    Public Sub aggiungiTesto(ByVal str1 As String, ByVal x1 As Double, ByVal y1 As Double,
            Optional ByVal descrSlt As String = "",
            Optional ByVal ang As Double = 0,
            Optional ByVal descrizione As String = "non_presente",
            Optional ByRef gruppo As Integer = 0,
            Optional ByRef grupunogg As Integer = 0,
            Optional ByRef ritorno As Integer = 1,
            Optional ByVal col As Integer = -1
            )


        Dim ptcs As Integer = 0

        ' Dimension texts take their style from the dimension type, so descrSlt is not looked up
        ' and psltes gets 0.
        If gruppo <> 1 Then
            ptcs = punslt_(descrSlt, ritorno)
            If ritorno = 0 Then Exit Sub
        End If

        If nrotes >= DBG004 Then
            MsgBox("Superato il numero massimo di testi.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0

            Exit Sub
        End If

        ' The coordinate is added before the counter moves, so a failure leaves nrotes unchanged
        ' and the slot is reused.
        p1tes(nrotes) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub

        grutes(nrotes) = gruppo
        grptes(nrotes) = grupunogg
        psltes(nrotes) = ptcs
        strtes(nrotes) = str1
        angtes(nrotes) = ang
        coltes(nrotes) = col
        destes(nrotes) = descrizione
        nrotes += 1


    End Sub


    Public Sub aggiungQuota(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal desTipquo As String,
                         Optional ByVal posizLinea As Integer = 0, Optional ByVal posizTesto As Integer = 0,
                         Optional ByVal descriQuota As String = "", Optional ByVal moltiplicatoreQuota As Double = 1,
                         Optional ByRef ritorno As Integer = 1,
                         Optional ByRef xmin As Double = 0, Optional ByRef ymin As Double = 0, Optional ByRef xmax As Double = 0, Optional ByRef ymax As Double = 0)


        ' ok v1.0 
        Dim base, alt As Double
        Dim decim As Integer = 0
        Dim semicar As Double
        Dim dx, dy, lunquo As Double
        Dim i, num_pun As Integer
        Dim spoquo, lunqut As Double
        Dim stringa As String
        Dim testoQuota As String
        Dim spostaTestoPOSmm_Quota As Double
        Dim xquothg, yquothg As Double
        Dim x_(0 To 20), y_(0 To 20), quota(0 To 1), qq(0 To 1), q(0 To 1), quot(0 To 4), quoi(0 To 4) As Double


        ' xquothg/yquothg default to x0,y0 as passed, a point on the measured segment. The offset
        ' computed below is therefore zero unless xquo or yquo is given.
        xquothg = x0
        yquothg = y0

        spoquo = 0
        stringa = ""

        ' nroquo is incremented only at the very end. Every early exit therefore leaves this slot
        ' free for the next call, and all parts added below carry this index as their group
        ' number.
        ritorno = controlloDimMax_(nroquo, DBG005, "numero quote", 1)
        If ritorno = 0 Then Exit Sub

        ' Only an explicit orientasegmento=0 in descriQuota skips the call; a missing key or any
        ' other value runs it.
        If (estraistringadatesto_(descriQuota, "orientasegmento", stringa, "=", "|", 0) <> 1) OrElse (CInt(Val(stringa)) <> 0) Then
            v2d.op_vett_piani_cond.orientaSegmento_(x0, y0, x1, y1)
        End If

        ' aggiunta del punto 1
        p1quo(nroquo) = aggiungiCoordinata_(x0, y0, ritorno)
        If ritorno = 0 Then Exit Sub

        ' aggiunta del punto 2
        p2quo(nroquo) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub


        pslquo(nroquo) = puntipquo_(desTipquo, ritorno)
        If ritorno = 0 Then Exit Sub

        desquo(nroquo) = descriQuota

        'rapporti con i font
        base = baseCarat_(pslquo(nroquo), 1)
        alt = altCarat_(pslquo(nroquo), 1)

        ' dx and dy are the dimension type's two distances, converted from sheet mm to real units
        ' independently of zoom: 5 mm with scaPlo 1 gives 0.5.
        dx = mmFoglio_cmReali_(dqf.ditslq(pslquo(nroquo)))
        dy = mmFoglio_cmReali_(dqf.dipslq(pslquo(nroquo)))
        ' Half-length of the end crosses and overshoot of the base line: dy 0.5 gives 0.25 * 1.2 =
        ' 0.3.
        semicar = dy / 2 * 1.2

        spostaTestoPOSmm_Quota = alt
        If (estraistringadatesto_(descriQuota, "xquo", stringa, "=", "|", 0) = 1) Then
            xquothg = Val(stringa)
        End If
        If (estraistringadatesto_(descriQuota, "yquo", stringa, "=", "|", 0) = 1) Then
            yquothg = Val(stringa)
        End If

        decim = dqf.decslq(pslquo(nroquo))
        If (estraistringadatesto_(descriQuota, "decimali", stringa, "=", "|", 0) = 1) Then
            decim = CInt(Val(stringa))
        End If

        x_(0) = x0 : y_(0) = y0
        x_(1) = x1 : y_(1) = y1


        ' calcolo la distanza del punto XYQUOTA dalla retta passante per x0,y0   x1,y1
        ' il primo ed il secondo vettore ho x_(2),y_(2) e x_(3),y_(3) (norderl)
        lunquo = v2d.op_vett_piani_cond.distanza_punto_segmento_(x_(0), y_(0), x_(1), y_(1), xquothg, yquothg, 0, 0)

        v2d.op_vett_piani_cond.vettore_da_segmento(x_(0), y_(0), x_(1), y_(1), quota)
        v2d.op_vett_piani_cond.copia_vettore(quota, qq)
        v2d.op_vett_piani_cond.ruota_vettore(qq, PI / 2)

        ' A near-zero offset copies the points instead of resizing qq to that length.
        If (lunquo > NULLOLOC_geometria) Then
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(qq, q, lunquo, 1)
            v2d.op_vett_piani_cond.puntopiuvettore(x_(0), y_(0), x_(2), y_(2), q)
            v2d.op_vett_piani_cond.puntopiuvettore(x_(1), y_(1), x_(3), y_(3), q)
        Else
            x_(2) = x_(0) : y_(2) = y_(0)
            x_(3) = x_(1) : y_(3) = y_(1)
        End If

        ' posizTesto 0 means "choose": 2 when posizLinea is 2, otherwise 1.
        If posizTesto = 0 Then
            If posizLinea = 2 Then
                posizTesto = 2
            Else
                posizTesto = 1
            End If
        End If

        ' spoquo is how far the drawn line moves past x_(2)/x_(3). With alt 0.25, dx 0.1, dy 0.2:
        ' posizLinea and posizTesto different gives 0.25+0.25+0.1 = 0.6; equal gives 0.25+0.1 =
        ' 0.35. posizLinea 0 or -1 keeps 0.
        If posizLinea = 1 Then
            If posizTesto = 2 Then
                spoquo = spostaTestoPOSmm_Quota + alt + dx
            Else
                spoquo = spostaTestoPOSmm_Quota + dy / 2
            End If

        ElseIf posizLinea = 2 Then
            If posizTesto = 1 Then
                spoquo = spostaTestoPOSmm_Quota + alt + dx
            Else
                spoquo = spostaTestoPOSmm_Quota + dy / 2
            End If
        End If
        aggiungi_info(desquo(nroquo), "spoquo=" & CStr(spoquo), 1, 0, 1)


        ' Measured on the original points, so moving the drawn line does not change the value
        ' shown.
        lunqut = lunghezza_segmento_piano_(x_(0), y_(0), x_(1), y_(1))

        ' CStr formats with the current culture, so the decimal separator follows the system
        ' settings. 123.456 with multiplier 1 and decim 1 gives 123.5.
        testoQuota = CStr(Math.Round(lunqut * moltiplicatoreQuota, decim))
        If (estraistringadatesto_(descriQuota, "testoprima", stringa, "=", "|", 0) = 1) Then
            testoQuota = stringa & testoQuota
        End If
        If (estraistringadatesto_(descriQuota, "testodopo", stringa, "=", "|", 0) = 1) Then
            testoQuota = testoQuota & stringa
        End If
        ' testosost is applied last, so it discards any prefix or suffix added above.
        If (estraistringadatesto_(descriQuota, "testosost", stringa, "=", "|", 0) = 1) Then
            testoQuota = stringa
        End If


        ' 2013
        If (posizLinea > 0) Then
            v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(qq, q, spoquo, 1)
            v2d.op_vett_piani_cond.puntopiuvettore(x_(2), y_(2), x_(4), y_(4), q)
            v2d.op_vett_piani_cond.puntopiuvettore(x_(3), y_(3), x_(5), y_(5), q)

        Else
            x_(4) = x_(2) : y_(4) = y_(2)
            x_(5) = x_(3) : y_(5) = y_(3)
        End If

        ' lunquo is reused here as the distance from x_(4) to the text start along the line,
        ' centring the text. Length 10, text "123.5" of 5 characters and base 0.2 give 5 - 0.5 =
        ' 4.5.
        lunquo = lunqut / 2 - Len(testoQuota) * base / 2
        ' allitesto is read as a prefix plus a number. "sx<n>" puts the start n from x_(4); 0 or
        ' no number gives half a character. "dx<n>" puts it n past the right-aligned start.
        ' "cen<n>" moves the centred start by n. With the numbers above, "dx0.2" gives 0.2 + 9 =
        ' 9.2.
        If (estraistringadatesto_(descriQuota, "allitesto", stringa, "=", "|", 0) = 1) Then
            If InStr(stringa, "sx") = 1 Then
                lunquo = Val(Right(stringa, Len(stringa) - 2))
                If Abs(lunquo) < NULLOLOC_geometria Then
                    lunquo = 0.5 * base ' come per lo 0
                End If

            ElseIf InStr(stringa, "dx") = 1 Then
                lunquo = Val(Right(stringa, Len(stringa) - 2)) + (lunqut - Len(testoQuota) * base)


            ElseIf InStr(stringa, "cen") = 1 Then
                lunquo = lunquo + Val(Right(stringa, Len(stringa) - 3))
            End If
        End If

        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(quota, q, lunquo, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(4), y_(4), x_(6), y_(6), q)

        ' The anchor then moves across the line: dx for posizTesto 1, -(alt+dx) for posizTesto 2.
        If (posizTesto = 2) Then
            lunquo = -(alt + dx)
        Else
            lunquo = dx
        End If
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(qq, q, lunquo, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(6), y_(6), x_(6), y_(6), q)


        ' x_(7) to x_(10) are the end crosses through x_(4) and x_(5), reaching semicar each way
        ' along qq.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(qq, q, semicar, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(4), y_(4), x_(8), y_(8), q)
        v2d.op_vett_piani_cond.puntomenovettore(x_(4), y_(4), x_(7), y_(7), q)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(5), y_(5), x_(10), y_(10), q)
        v2d.op_vett_piani_cond.puntomenovettore(x_(5), y_(5), x_(9), y_(9), q)


        ' The base line from x_(11) to x_(12) runs past both ends by semicar along quota.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(quota, q, semicar, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(5), y_(5), x_(12), y_(12), q)
        v2d.op_vett_piani_cond.puntomenovettore(x_(4), y_(4), x_(11), y_(11), q)


        ' posizLinea -1 adds only the text, and num_pun then limits the bounds loop to
        ' x_(0)-x_(6).
        If (posizLinea <> -1) Then

            ' Dots and lines carry gruppo 1 and this dimension's index, tying them to it like the
            ' text. Their colour comes from the dimension type.
            aggiungiArco(x_(4), y_(4), dy / 2, dqf.copslq(pslquo(nroquo)), , , , "|pallino1|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiArco(x_(5), y_(5), dy / 2, dqf.copslq(pslquo(nroquo)), , , , "|pallino2|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiLinea(x_(11), y_(11), x_(12), y_(12), dqf.copslq(pslquo(nroquo)), , "|lineabase|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiLinea(x_(7), y_(7), x_(8), y_(8), dqf.copslq(pslquo(nroquo)), , "|croce1|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub
            aggiungiLinea(x_(9), y_(9), x_(10), y_(10), dqf.copslq(pslquo(nroquo)), , "|croce2|", 1, nroquo, ritorno)
            If ritorno = 0 Then Exit Sub

            num_pun = 12
        Else
            num_pun = 6

        End If

        ' testoopaco is carried into the text description, where plottotesto reads it to fill the
        ' text background first.
        If (estraistringadatesto_(descriQuota, "testoopaco", stringa, "=", "|", 0) = 1) Then
            stringa = "|testoquota|testoopaco=" & stringa & "|"
        Else
            stringa = "|testoquota|"
        End If

        aggiungi_info(desquo(nroquo), "xtessx=" & CStr(Math.Round(x_(6), 2)), 1, 0, 1)
        aggiungi_info(desquo(nroquo), "ytessx=" & CStr(Math.Round(y_(6), 2)), 1, 0, 1)
        ' x1,y1 are free here because the measured point is already in x_(1); they are reused for
        ' the text centre.
        v2d.op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(quota, q, base * Len(testoQuota) / 2, 1)
        v2d.op_vett_piani_cond.puntopiuvettore(x_(6), y_(6), x1, y1, q)
        aggiungi_info(desquo(nroquo), "xtescen=" & CStr(Math.Round(x1, 2)), 1, 0, 1)
        aggiungi_info(desquo(nroquo), "ytescen=" & CStr(Math.Round(y1, 2)), 1, 0, 1)

        ' Added with gruppo 1 and nroquo, so the te1_* functions resolve its style through the
        ' dimension type.
        aggiungiTesto(testoQuota, x_(6), y_(6), "", v2d.op_vett_piani_cond.angolo_vettore_(quota), stringa, 1, nroquo, ritorno, -1)
        If ritorno = 0 Then Exit Sub


        ' Bounds only widen the values passed in; with the default zeros the origin is always
        ' inside.
        For i = 0 To num_pun
            xmin = Min(xmin, x_(i))
            xmax = Max(xmax, x_(i))
            ymin = Min(ymin, y_(i))
            ymax = Max(ymax, y_(i))
        Next

        ' 2013 modifico ......
        rettangoloTesto((nrotes - 1), quot, quoi, -1, -1, 0, 0, 0)

        For i = 0 To 3
            xmin = Min(xmin, quot(i))
            xmax = Max(xmax, quot(i))
            ymin = Min(ymin, quoi(i))
            ymax = Max(ymax, quoi(i))
        Next

        nroquo += 1

    End Sub


    ''' <summary>
    ''' Prepares the database for a polyline at this call, makes the coordinates of the vertices.<para/>
    ''' The polyline is made up of vertices added by the specific function also used.<para/>
    ''' </summary>
    ''' <param name="col"></param>
    ''' <param name="ritorno">0 = error.</param>
    Public Sub aggiungiPolilinea(ByVal col As Integer, Optional ByVal sopra As Boolean = True, Optional ByRef ritorno As Integer = 1)
        ' ok 

        ritorno = 1

        If pl1_nro >= DBG006 Then
            MsgBox("Superato il numero massimo di polilinee.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0

            Exit Sub
        End If

        ' Negative colours are refused before any slot is taken.
        If col < 0 Then
            MsgBox("aggiungiPolilinea: colore inaccettabile.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If

        pl1_nro += 1
        pl1_P1(pl1_nro - 1) = pl1_npu
        ' P2 = P1-1 makes pl2_nrovertici_ return 0 until the first vertex: P1 7 and P2 6 give 0.
        pl1_P2(pl1_nro - 1) = pl1_npu - 1 ' assegnazione meno uno (inferiore al pl1_p1) in attesa di inserimento vertici         
        pl1_col(pl1_nro - 1) = col
        pl1_sopra(pl1_nro - 1) = sopra


    End Sub


    ''' <summary>
    ''' Adds a vertex in the database at this call.<para/>
    ''' It should be preceded by calling the function that adds the polyline and after, if there are more vertices of the same polyline.<para/>
    ''' </summary>
    ''' <param name="x1">Coordinate X of the vertex.</param>
    ''' <param name="y1">Coordinate Y of the vertex.</param>
    ''' <param name="ritorno">0 if capacity exceeded or assignment not made.</param>
    Public Sub aggVericePolilinea(ByVal x1 As Double, ByVal y1 As Double, Optional ByRef ritorno As Integer = 1)

        If pl1_npu >= DBG007 Then
            MsgBox("Superato il numero massimo di vertici-polilinee.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If

        ' Vertices always go to the last polyline created (pl1_nro-1). aggiungiPolilinea must come
        ' first, and all vertices of one polyline must be added before the next polyline starts.
        ' With pl1_nro 0 the index here would be -1.
        pl1_puncor(pl1_npu) = aggiungiCoordinata_(x1, y1, ritorno)

        If ritorno = 0 Then Exit Sub

        pl1_npu += 1
        pl1_P2(pl1_nro - 1) = pl1_npu - 1
    End Sub


    ''' <summary>
    ''' Adds a line to the database.<para/>
    ''' DashStyle options are:<para/>
    ''' &lt;DashStyle.DashDotDot: tratti puntti puntTestasTemplate.&gt;<para/>
    ''' &lt;DashStyle.Solid linea continua.&gt;<para/>
    ''' </summary>
    ''' <param name="x1">X coordinate of the first point.</param>
    ''' <param name="y1">Y coordinate of the first point.</param>
    ''' <param name="x2">X coordinate of the second point.</param>
    ''' <param name="y2">Y coordinate of the second point.</param>
    ''' <param name="col">Line color.</param>
    ''' <param name="spessore">Indicates the width of the line. If you specify a negative value, the line width is set absolute and will not be dependent on the scale but only on the resolution of the output device. </param>
    ''' <param name="descrizione"></param>
    ''' <param name="gruppo"></param>
    ''' <param name="grupunogg"></param>
    ''' <param name="ritorno">0 error.</param>
    Public Sub aggiungiLinea(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal col As Integer, Optional ByVal spessore As Double = 0, Optional ByVal descrizione As String = "non_presente", Optional ByVal gruppo As Integer = 0, Optional ByVal grupunogg As Integer = 0, Optional ByRef ritorno As Integer = 1, Optional ByVal tratteggio As DashStyle = DashStyle.Solid, Optional ByVal titolomessaggi As String = TITOLOLOC)

        ritorno = 1

        If nrolin >= DBG002 Then
            MsgBox("Superato il numero massimo di linee.", MsgBoxStyle.Exclamation, titolomessaggi)
            ritorno = 0
            Exit Sub
        End If

        If col < 0 Then
            MsgBox("aggiungiLinea: colore inaccettabile." & vbCr & descrizione, MsgBoxStyle.Exclamation, titolomessaggi)
            ritorno = 0
            Exit Sub
        End If

        p1lin(nrolin) = aggiungiCoordinata_(x1, y1, ritorno)
        If ritorno = 0 Then Exit Sub

        p2lin(nrolin) = aggiungiCoordinata_(x2, y2, ritorno)
        If ritorno = 0 Then Exit Sub

        ' When both ends merge into one coordinate, the line is dropped with ritorno still 1 and
        ' nrolin unchanged. The coordinate stays in the pool.
        If p1lin(nrolin) = p2lin(nrolin) Then Exit Sub

        grulin(nrolin) = gruppo
        grplin(nrolin) = grupunogg
        collin(nrolin) = col
        spelin(nrolin) = spessore
        tralin(nrolin) = tratteggio
        deslin(nrolin) = descrizione
        nrolin += 1

    End Sub
    ''' <summary>
    ''' Adds an arc to the database.<para/>
    ''' We specify the parameters below to indicate in the case of a rectangular texture system (on which the circle is drawn) the circle starting angle and angle opening.<para/>
    ''' If angPar = 0 and angApe = 2 * PI (points to 90 degrees) the circle rappresentato will cover the entire plane. <para/>
    ''' If angApe &lt;= 0 then angApe = 2* PI<para/>
    ''' If angApe is negative, error.
    ''' </summary>
    ''' <param name="xc">X coordinate of the center of the circle.</param>
    ''' <param name="yc">Y coordinate of the center of the circle.</param>
    ''' <param name="Raggio">Ray of the circle</param>
    ''' <param name="col"></param>
    ''' <param name="spessore">Indicates the width of the arc.</param>
    ''' <param name="angPar">Initial angle (Radians to the system of Coordinates)</param>
    ''' <param name="angApe">Angle opening</param>
    ''' <param name="descrizione"></param>
    ''' <param name="gruppo"></param>
    ''' <param name="grupunogg"></param>
    ''' <param name="ritorno">0 = error.</param>
    Public Sub aggiungiArco(ByVal xc As Double, ByVal yc As Double, ByVal Raggio As Double, ByVal col As Integer, Optional ByVal spessore As Double = 0, Optional ByVal angPar As Double = 0, Optional ByVal angApe As Double = Math.PI * 2, Optional ByVal descrizione As String = "non_presente", Optional ByRef gruppo As Integer = 0, Optional ByRef grupunogg As Integer = 0, Optional ByRef ritorno As Integer = 1)
        '    ' il centro dell'arco e puntatore al database coordinate, questo per gestire la trasformazione dei punti con le function di aggiornamento 
        '    ' rispetto al database principale 

        If nroarc >= DBG003 Then
            MsgBox("Superato il numero massimo di cerchi.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If

        ' Small negative openings within tolerance are accepted and stored as given.
        If angApe < -NULLOLOC_generico Then
            MsgBox("Apertura arco non ammissibile (negativa).", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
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
        nroarc = nroarc + 1

    End Sub

    ' function convertita per uso esterno
    ''' <summary>
    ''' Adds the coordinates to the database .<para/>
    ''' Returns the pointer coordinates (if the coordinate already exists.<para/>
    ''' If maximum capacity is exceeded, return 0 and ritorno = 0.
    ''' </summary>
    ''' <param name="x1">X coordinate.</param>
    ''' <param name="y1">Y coordinate.</param>
    ''' <param name="ritorno">0 error.</param>
    ''' <returns></returns>
    Public Function aggiungiCoordinata_(ByVal x1 As Double, ByVal y1 As Double, Optional ByRef ritorno As Integer = 1) As Integer

        ritorno = 1
        ' uscita se il punto esiste
        For i As Integer = 0 To nrcoor - 1
            If lunghezza_segmento_piano_(x1, y1, xCoor(i), yCoor(i)) < NULLOLOC_geometria Then
                Return (i)
            End If
        Next

        ' uscita per superamento
        If nrcoor >= DBG001 Then
            MsgBox("Superato il numero massimo di coordinate.", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            ' 0 is also a valid index, so callers must test ritorno, not the result.
            Return (0)
        End If

        nrcoor += 1
        xCoor(nrcoor - 1) = x1
        yCoor(nrcoor - 1) = y1

        Return (nrcoor - 1)

    End Function


    Public Function cmReali_puntiForm_(ByVal cmReali As Double) As Double
        ' Real units to form pixels: 2.5 at scala 40 gives 100.
        cmReali_puntiForm_ = cmReali * scala

    End Function


    Public Function mmFoglio_puntiForm_(ByVal mmFoglio As Double) As Double

        ' Sheet mm to form pixels: 5 mm with scaPlo 1 and scala 40 gives 5/10*1*40 = 20.
        mmFoglio_puntiForm_ = mmFoglio / 10 * scaPlo * scala

    End Function

    Public Function puntiForm_mmFoglio_(ByVal puntiForm As Double) As Double
        ' Inverse of mmFoglio_puntiForm_. When scaPlo or scala is not positive, the value comes
        ' back unchanged.
        If scaPlo > NULLOLOC_generico And scala > NULLOLOC_generico Then
            puntiForm_mmFoglio_ = puntiForm * 10 / scaPlo / scala
        Else
            puntiForm_mmFoglio_ = puntiForm
        End If


    End Function

    Public Function mmFoglio_mmForm_(ByVal mmFoglio As Double) As Double
        ' si ipotizzi di conoscere il rapporto: mm_foglio/punti_form 
        ' i divisori logici sarebbero diversi /10 /punti_mm


        mmFoglio_mmForm_ = mmFoglio_puntiForm_(mmFoglio) * PUNTI_MM

    End Function

    Public Function mmForm_mmfoglio_(ByVal mmForm As Double) As Double

        mmForm_mmfoglio_ = puntiForm_mmFoglio_(mmForm / PUNTI_MM)

    End Function

    ''' <summary>
    ''' Independent of zoom: 5 mm with scaPlo 1 gives 0.5 real units.
    ''' </summary>
    Public Function mmFoglio_cmReali_(ByVal mmFoglio As Double) As Double
        ' NB attenz. per font, testi e dimensioni objart

        mmFoglio_cmReali_ = mmFoglio / 10 * scaPlo

    End Function

    Public Function mmForm_cmReali_(ByVal mmForm As Double) As Double
        ' NB: attenz.se si usa dimensionamento_quote anche scaplo!?!?
        If Abs(scala) > NULLOLOC_generico Then
            ' Depends on zoom, so the on-screen size stays fixed: 3.53 at scala 40 gives
            ' 3.53/40/0.353 = 0.25 real units, which draw as 10 pixels at any scale.
            mmForm_cmReali_ = mmForm / scala / PUNTI_MM
        Else
            mmForm_cmReali_ = mmForm
        End If

    End Function

    Public Function lunlin_(ByVal punlin As Integer) As Double
        lunlin_ = lunghezza_segmento_piano_(xCoor(p1lin(punlin)), yCoor(p1lin(punlin)), xCoor(p2lin(punlin)), yCoor(p2lin(punlin)))
    End Function

    ''' <summary>
    ''' P1 4 and P2 9 give 6 vertices; a polyline just created gives 0.
    ''' </summary>
    Public Function pl2_nrovertici_(ByVal punpol As Integer) As Integer
        ' ritorna il numero dei vertici. al disotto del vert.iniziale
        pl2_nrovertici_ = pl1_P2(punpol) - pl1_P1(punpol) + 1
    End Function


    Public Function pl2_puncor_(ByVal punpol As Integer, ByVal punver As Integer) As Integer
        ' punver counts from 0 within the polyline, up to pl2_nrovertici_-1.
        pl2_puncor_ = pl1_puncor(pl1_P1(punpol) + punver)
    End Function


    ''' <summary>
    ''' Gets the height of a character.<para/>
    ''' Manages the reduction if present and etichetta character type.<para/>
    ''' Warning::It is also used if no graphic environment.<para/>
    ''' 
    ''' </summary>
    ''' <param name="punslt">Font. punter.</param>
    ''' <param name="gruppo">0=primitive, 1=quota plot.</param>
    ''' <returns></returns>
    Public Function altCarat_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        Dim altezza As Double

        ' With gruppo 1, punslt is a dimension-type index.
        If gruppo = 1 Then
            altezza = dqf.altslq(punslt) ' altezza da decidere se modificare
        Else
            altezza = dqf.altslt(punslt)
        End If

        ' Labels take their height in form mm, which looks the same at any zoom; other texts take
        ' sheet mm scaled by scaPlo.
        If gruppo <> 1 AndAlso dqf.etcslt(punslt) > 0 Then
            altezza = mmForm_cmReali_(altezza)
        Else
            altezza = mmFoglio_cmReali_(altezza)
        End If

        If gruppo = 1 Then
            ' RiCcat is a percentage: 0.35 with 80 gives 0.28.
            altCarat_ = altezza * dqf.RiCcat(dqf.pctslq(punslt)) / 100
        Else
            altCarat_ = altezza * dqf.RiCcat(dqf.pctslt(punslt)) / 100
        End If

    End Function

    Public Function altCarPunti_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double

        altCarPunti_ = altCarat_(punslt, gruppo) * scala

    End Function


    ''' <summary>
    ''' Gets the width of a generic character.<para/>
    ''' We add management and reductions therein.<para/>
    ''' If there is no graphic environment is called directly the function.<para/>
    ''' </summary>
    ''' <param name="punslt">Font. punter.</param>
    ''' <param name="gruppo">0=primitive, 1=quota plot.</param>
    ''' <returns></returns>
    Public Function baseCarat_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double
        ' This splits on gruppo = 0 while altCarat_ splits on gruppo = 1, so only 0 and 1 give
        ' matching pairs. Width = height / (RaCcat/100): 0.28 with 140 gives 0.2.
        If gruppo = 0 Then
            baseCarat_ = altCarat_(punslt, gruppo) / (dqf.RaCcat(dqf.pctslt(punslt)) / 100)
        Else
            baseCarat_ = altCarat_(punslt, gruppo) / (dqf.RaCcat(dqf.pctslq(punslt)) / 100)
        End If

    End Function


    Public Function baseCarPunti_(ByVal punslt As Integer, Optional ByVal gruppo As Integer = 0) As Double

        baseCarPunti_ = baseCarat_(punslt, gruppo) * scala

    End Function

    ''' <summary>
    ''' find the 4 corners of a string<para/>
    '''   [3]________c1________________[2]<para/>
    '''     |                         |<para/>
    '''   c2|                        c2|<para/>
    '''     |___________c1____________|<para/>
    '''   [0]                        [1]<para/>
    ''' </summary>
    ''' <param name="puntes"></param>
    ''' <param name="xr"></param>
    ''' <param name="yr"></param>
    ''' <param name="pc1"></param>
    ''' <param name="pc2"></param>
    ''' <param name="espandi"></param>
    Public Sub rettangoloTesto(ByVal puntes As Integer, ByVal xr As Double(), ByVal yr As Double(), Optional ByVal pc1 As Integer = -1, Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 0, Optional ByVal spoX As Double = 0, Optional ByVal spoY As Double = 0)

        Dim PuntiFor As Integer
        Dim angolo_ As Double
        Dim calti, ralti_, dalti_, dbase_, dxot, dyot As Double
        Dim spostX, spostY As Double

        ' idea del 2013

        If strtes(puntes) = "" Then Exit Sub

        ' pc1 -1 selects the whole string and overrides pc2.
        If pc1 = -1 Then
            pc1 = 0
            pc2 = Len(strtes(puntes)) - 1
        End If

        PuntiFor = te1_punfon_(puntes)

        angolo_ = angtes(puntes)

        calti = altCarat_(PuntiFor, grutes(puntes))

        ' ricavo la direzione della scritta
        dbase_ = baseCarat_(PuntiFor, grutes(puntes))
        ' dxot,dyot is one character width along the text angle; ralti_,dalti_ is one character
        ' height turned 90 degrees from it.
        dxot = dbase_ * Cos(angolo_)
        dyot = dbase_ * Sin(angolo_)

        ' stesso aorientamento ortogonale
        ralti_ = -calti * Sin(angolo_)
        dalti_ = calti * Cos(angolo_)

        Dim dxt, dyt As Double

        ' The start moves along the text by DxCcat percent of a character width.
        dxt = xCoor(p1tes(puntes)) + dxot * dqf.DxCcat(te1_punCarTipo_(puntes)) / 100
        dyt = yCoor(p1tes(puntes)) + dyot * dqf.DxCcat(te1_punCarTipo_(puntes)) / 100

        ' Labels are anchored by fractions of the whole text width and of one character height.
        ' Code 10 moves back half the width and half a height.
        If te1_etichetta_(puntes) > 0 Then ' 2013
            spostamentoTestoEtichetta(te1_etichetta_(puntes), spostX, spostY)
            dxt = dxt - (spostX * dxot * Len(strtes(puntes)) + spostY * ralti_)
            dyt = dyt - (spostX * dyot * Len(strtes(puntes)) + spostY * dalti_)
        End If

        ' Corners as computed: 0 is the baseline start after pc1 characters, 1 is one height above
        ' 0, 3 is the baseline end after pc2-pc1+1 characters, and 2 is above 3. pc1 2 and pc2 4
        ' start two widths in and span three.
        xr(0) = dxt + dxot * pc1
        yr(0) = dyt + dyot * pc1
        xr(1) = xr(0) + ralti_
        yr(1) = yr(0) + dalti_
        xr(2) = xr(1) + dxot * (pc2 - pc1 + 1)
        yr(2) = yr(1) + dyot * (pc2 - pc1 + 1)
        xr(3) = xr(0) + dxot * (pc2 - pc1 + 1)
        yr(3) = yr(0) + dyot * (pc2 - pc1 + 1)

        ' espandi is a percentage of character height added on every side: height 0.3 with 10
        ' gives 0.03.
        If espandi > 0 Then
            Dim norderl_ As Double()
            ReDim norderl_(0 To 1)
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xr(0), yr(0), xr(3), yr(3), norderl_, calti * espandi / 100)
            v2d.op_vett_piani_cond.puntomenovettore(xr(0), yr(0), xr(0), yr(0), norderl_)
            v2d.op_vett_piani_cond.puntomenovettore(xr(1), yr(1), xr(1), yr(1), norderl_)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(2), yr(2), xr(2), yr(2), norderl_)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(3), yr(3), xr(3), yr(3), norderl_)
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xr(0), yr(0), xr(1), yr(1), norderl_, calti * espandi / 100)
            v2d.op_vett_piani_cond.puntomenovettore(xr(0), yr(0), xr(0), yr(0), norderl_)
            v2d.op_vett_piani_cond.puntomenovettore(xr(3), yr(3), xr(3), yr(3), norderl_)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(1), yr(1), xr(1), yr(1), norderl_)
            v2d.op_vett_piani_cond.puntopiuvettore(xr(2), yr(2), xr(2), yr(2), norderl_)
        End If


        ' Index 4 closes the outline, so xr and yr need at least five elements.
        xr(4) = xr(0) : yr(4) = yr(0)

    End Sub

    Public Sub rettangoloTesto(ByVal puntes As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef x2 As Double, ByRef y2 As Double, ByRef x3 As Double, ByRef y3 As Double, Optional ByVal pc1 As Integer = -1, Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 0)

        Dim xr As Double()
        Dim yr As Double()
        ReDim xr(0 To 4)
        ReDim yr(0 To 4)

        rettangoloTesto(puntes, xr, yr, pc1, pc2, espandi, 0, 0)
        x0 = xr(0) : y0 = yr(0)
        x1 = xr(1) : y1 = yr(1)
        x2 = xr(2) : y2 = yr(2)
        x3 = xr(3) : y3 = yr(3)

    End Sub


    ''' <summary>
    ''' Converts the coordinate real X form the current scale.
    ''' </summary>
    ''' <param name="xreale"></param>
    ''' <returns>Returns x-form.</returns>
    Public Function xForm_(ByVal xreale As Double) As Double
        ' 2.5 at scala 40 with xOri 100 gives 200.
        xForm_ = xreale * scala + xOri
    End Function

    ''' <summary>
    ''' Converts the coordinate real Y form the current scale.
    ''' </summary>
    ''' <param name="yreale"></param>
    ''' <returns>Returns y-form.</returns>
    Public Function yForm_(ByVal yreale As Double) As Double
        ' Y is negated because real y grows upward and form y grows downward: y 2, scala 40 and
        ' yOri 300 give 220.
        yForm_ = -yreale * scala + yOri
    End Function

    Public Function xReale_(ByVal xform As Integer) As Double
        ' Divides by scala, so scala must not be zero.
        Return (xform - xOri) / scala
    End Function

    Public Function yReale_(ByVal yform As Integer) As Double
        Return -(yform - yOri) / scala
    End Function

    Public Sub svuotaDataBase(Optional ByVal scaplottaggiopertesti As Double = -1, Optional ByVal dimTrappola As Integer = -1)
        ' ok v2.0

        If scaplottaggiopertesti > 0 Then scaPlo = scaplottaggiopertesti
        ' Values of 0 or below keep the current scaPlo and trap radius.
        If dimTrappola > 0 Then rb1_rtrap = dimTrappola

        ' Only counters are reset. Table contents stay and are overwritten as objects are added;
        ' the selection counts sp1_* are not touched.
        numliv = 0
        nrcoor = 0
        nrolin = 0
        pl1_nro = 0
        pl1_npu = 0
        nroarc = 0
        nrotes = 0
        nroquo = 0


    End Sub

    Public Function punslt_(ByVal strfon As String, Optional ByRef ritorno As Integer = 1) As Integer
        ' cerca il puntfon su dqf.comune.
        Dim i As Integer
        ritorno = 1

        ' The first font whose description holds strfon as a field wins. When none does, the
        ' function returns the Integer default 0 with ritorno 0, so ritorno must be tested.
        For i = 0 To dqf.nroslt - 1
            If estraistringadatesto_(dqf.desslt(i), strfon, "", "=", "|", 0) = 1 Then
                punslt_ = i
                Exit Function
            End If
        Next
        MsgBox("font non trovato.", vbCritical, TITOLOLOC)
        ritorno = 0
        Exit Function

    End Function

    Public Function puntipquo_(ByVal destipquo As String, Optional ByRef ritorno As Integer = 1) As Integer

        ' cerca il puntfon su dqf.comune.
        Dim i As Integer
        ritorno = 1

        ' Same lookup over the dimension types.
        For i = 0 To dqf.nroslq - 1
            If estraistringadatesto_(dqf.desslq(i), destipquo, "", "=", "|", 0) = 1 Then
                puntipquo_ = i
                Exit Function
            End If
        Next
        MsgBox("tipo-quota non trovata.", vbCritical, TITOLOLOC)
        ritorno = 0
        Exit Function

    End Function



    ''' <summary>
    ''' If b.selezione is activated, the text is modified in the desktop and not graphically draw database<para/>
    ''' grudaModificato = puntes<para/>
    ''' </summary>
    ''' <param name="nomogg">Environment graphic.</param>
    ''' <param name="tesold">Old text.</param>
    ''' <param name="tesnew">New text.</param>
    ''' <param name="puntes">Pointer to the object text.</param>
    ''' <param name="punca1">Numbers added to the char string text to delete portion of text.</param>
    ''' <param name="punca2">Numbers added to the char string text to delete portion of text.</param>
    ''' <param name="colsfo">Color of translucent background (specified otherwise background is not translucent).</param>
    Public Sub disTestInModifica(ByVal nomogg As PictureBox, ByRef tesold As String, ByVal tesnew As String, ByVal puntes As Integer, Optional ByVal punca1 As Integer = 0, Optional ByVal punca2 As Integer = -1, Optional ByVal colsfo As Integer = -1, Optional ByRef ritorno As Integer = 1)
        ' il parametro tesold deve essere variabile.

        Dim dbase_ As Double
        Dim grgegr As Graphics
        Dim poscar11, poscar12, poscar21, pfon As Integer

        Dim vettor(0 To 1) As Double
        Dim tesstr As String

        pfon = te1_punfon_(puntes)
        dbase_ = baseCarat_(pfon, grutes(puntes))


        ' poscar?: sono gli indici dei caratteri 
        '   poscar11    ' tes || tes ||
        '                   poscar21   ' poscar21: pos.carat.gruppo1 fine,, pos.carat.gruppo2 inizio
        grgegr = nomogg.CreateGraphics()

        tesstr = ""
        ritorno = 1

        ' Without a given colour, the erase uses the picture box background.
        If colsfo = -1 Then colsfo = ColInteroDaWin_(nomogg.BackColor)

        ' punca2 -1 means through the last character.
        If punca2 = -1 Then punca2 = strtes(puntes).Length - 1

        ' poscar12 characters before the edit are kept, and poscar21 after it. poscar11 is the
        ' length of the text now on screen, which is then filled over from 0 to poscar11-1 with
        ' 40% expansion. "ABCDEF" with punca1 2, punca2 3 and tesold "xy" gives 2, 2 and 6.
        poscar12 = punca1
        poscar21 = strtes(puntes).Length - punca2 - 1

        poscar11 = poscar12 + tesold.Length + poscar21

        '//cancelliamo la porzione oggetto della modifica
        TestoOpaco(grgegr, puntes, colsfo, 0, poscar11 - 1, 40)

        Dim x1, y1 As Double

        If poscar12 > 0 Then
            '1 la parte a sx opaca!!                                                                               
            tesstr = Left(strtes(puntes), poscar12)


            DisTesto(grgegr, tesstr, xCoor(p1tes(puntes)), yCoor(p1tes(puntes)),
                     angtes(puntes), te1_altezza_(puntes), te1_colore_(puntes),
                     te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))
        End If

        ' The right part starts after the kept left part plus the new text: (poscar12 +
        ' tesnew.Length) character widths along the text angle.
        If poscar21 > 0 Then
            '2 la parte a dx

            vettor(0) = dbase_ * (poscar12 + tesnew.Length)
            vettor(1) = 0
            v2d.op_vett_piani_cond.ruota_vettore(vettor, angtes(puntes))
            v2d.op_vett_piani_cond.puntopiuvettore(xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), x1, y1, vettor)

            tesstr = Right(strtes(puntes), poscar21)

            DisTesto(grgegr, tesstr, x1, y1, angtes(puntes), te1_altezza_(puntes), te1_colore_(puntes),
                     te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))
        End If

        If (poscar12 > 0) Then
            '3 testo nuovo
            vettor(0) = dbase_ * poscar12
            vettor(1) = 0
            v2d.op_vett_piani_cond.ruota_vettore(vettor, angtes(puntes))
            v2d.op_vett_piani_cond.puntopiuvettore(xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), x1, y1, vettor)
        Else
            x1 = xCoor(p1tes(puntes))
            y1 = yCoor(p1tes(puntes))
        End If
        ' The new text is drawn in the rubber-band colour. strtes is not changed here, and
        ' everything drawn through CreateGraphics is lost at the next Refresh.
        DisTesto(grgegr, tesnew, x1, y1, angtes(puntes), te1_altezza_(puntes), ColInteroDaWin_(rb1_colrab(dbg_colsfondo)),
                     te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes))


        ' tesold must be a variable; it now holds what is on screen, ready for the next call.
        tesold = tesnew

    End Sub

    ''' <summary>
    ''' Returns the type and the pointer object database closest.<para/>
    ''' cosabeccato: -1 nothing - 0 line - 1 circle - 2 text.<para/>
    ''' Here we set the trap to the maximum, sets the distance between the points.<para/>
    ''' If desired, to save computing time, can control only those considered suitable passing the boolean parameters with value of 0 (see default value 1).
    ''' </summary>
    ''' <param name="xf">X-Form.</param>
    ''' <param name="yf">Y-Form.</param>
    ''' <param name="cosaBeccato"></param>
    ''' <param name="punEle">Pointers coordinates.</param>
    ''' <param name="puncar">-1 nothing 0 start line, 1 end line.</param>
    ''' <param name="ritorno">0 = error.</param>
    ''' <param name="includiLinee">-1 nothing, 0 start, 1 end.</param>
    ''' <param name="includiArchi">0 = ignores arches.</param>
    ''' <param name="includiTesti">0 = ignores texts.</param>
    Public Sub selezioneDiretta(ByVal xf As Integer, ByVal yf As Integer, ByRef cosaBeccato As Integer, Optional ByRef punEle As Integer = Nothing, Optional ByRef puncar As Integer = Nothing, Optional ByRef ritorno As Integer = 1, Optional ByVal includiLinee As Integer = 1, Optional ByVal includiArchi As Integer = 1, Optional ByVal includiTesti As Integer = 1)
        Dim nEle As Integer
        Dim dist, distp1, distp2 As Double
        Dim trap As Double
        Dim xr As Double
        Dim yr As Double


        ' Trap radius in real units: 8 pixels at scala 40 gives 0.2.
        trap = rb2_trappolareale_()
        distp1 = 9999999
        xr = xReale_(xf)
        yr = yReale_(yf)

        Dim xter(0 To 4) As Double
        Dim yter(0 To 4) As Double
        Dim xpp As Double
        Dim ypp As Double

        ritorno = 1
        cosaBeccato = -1

        ' seleziona prioritariamente i testi...

        If includiTesti = 1 Then
            ' Texts come first, and the first rectangle containing the point is returned at once
            ' with no trap distance test. Lines and arcs compete by distance only when no text
            ' contains the point.
            For nEle = 0 To nrotes - 1
                rettangoloTesto(nEle, xter, yter, -1, -1, 0)
                If RegionMember_(xr, yr, 4, xter, yter) Then
                    cosaBeccato = 2
                    punEle = nEle
                    v2d.op_vett_piani_cond.proiezione_punto_su_retta(xter(0), yter(0), xter(3), yter(3), xr, yr, xpp, ypp)
                    distp1 = lunghezza_segmento_piano_(xter(0), yter(0), xpp, ypp)
                    distp2 = lunghezza_segmento_piano_(xter(3), yter(3), xpp, ypp)
                    ' The character under the point comes from its share of the baseline, capped
                    ' at the last character. 5 characters with distp1 0.3 and distp2 0.7 give
                    ' Int(0.3/0.2) = 1.
                    puncar = Min(CInt(Int(distp1 / ((distp1 + distp2) / strtes(punEle).Length))), strtes(punEle).Length - 1)
                    Exit Sub
                End If
            Next
        End If

        If includiLinee = 1 Then

            For nEle = 0 To nrolin - 1
                dist = v2d.op_vett_piani_cond.distanza_punto_segmento_(xCoor(p1lin(nEle)), yCoor(p1lin(nEle)), xCoor(p2lin(nEle)), yCoor(p2lin(nEle)), xr, yr, 0, 0)
                ' Strictly smaller wins, so on ties the earlier line stays.
                If (distp1 > dist) Then
                    cosaBeccato = 0
                    distp1 = dist
                    punEle = nEle
                End If
            Next
        End If

        If includiArchi = 1 Then
            For nEle = 0 To nroarc - 1
                ' Arcs are measured to their centre, not to the curve.
                dist = lunghezza_segmento_piano_(xCoor(p1arc(nEle)), yCoor(p1arc(nEle)), xr, yr)
                If (distp1 > dist) Then
                    cosaBeccato = 1
                    distp1 = dist
                    punEle = nEle
                End If
            Next

        End If

        ' Beyond the trap nothing is reported, though punEle still holds the nearest candidate.
        If distp1 > trap Then
            cosaBeccato = -1
        End If

        ' puncar is 1 when the point is nearer the line's end p2lin, otherwise 0.
        If cosaBeccato = 0 Then
            ' se sta catturando un segmento controllo se e' vicino alla fine o inizio, serve per le quote
            ' secondo lotto (temporaneo) per poter eventualmente effettuare automaticamente delle quote specifiche
            If lunghezza_segmento_piano_(xCoor(p1lin(punEle)), yCoor(p1lin(punEle)), xr, yr) > lunghezza_segmento_piano_(xCoor(p2lin(punEle)), yCoor(p2lin(punEle)), xr, yr) Then
                puncar = 1
            Else
                puncar = 0
            End If
        End If

    End Sub


    ''' <summary>
    ''' Effect db info passing the cursor over the line (different from the one of selection of the characteristics of the object.
    ''' </summary>
    ''' <param name="nomogg">PictureBox graphic environment.</param>
    ''' <param name="xr">X-Real.</param>
    ''' <param name="yr">Y-Real.</param>
    ''' <param name="beccato">Object type as in b.sel(6) + 1.</param>
    ''' <param name="strinf">Info.</param>
    Public Sub rb2_aggancPuntPlottoInfo(ByVal nomogg As PictureBox, ByVal xr As Double, ByVal yr As Double, ByVal beccato As Integer, ByVal strinf As String)
        ' b.beccato + 1
        If beccato = 0 Or strinf = "" Then Exit Sub

        Dim alturaCaratt, dbase_, angolo_ As Double
        Dim grgegr As Graphics
        Dim pScrit, igruppo As Integer
        Dim idescri, spoxYtest As String
        Dim longiz, dx1, dy1, dx2, dy2, dx_, dy_ As Double
        Dim vettori(), corori() As Double

        grgegr = nomogg.CreateGraphics()

        ' The font is found by name. If no font description holds it, punslt_ shows its message
        ' and index 0 is used.
        pScrit = punslt_("PIL-infoVolDX")
        alturaCaratt = altCarat_(pScrit)
        dbase_ = baseCarat_(pScrit)

        idescri = estraistringadiretto_(strinf, "oggetto", "", 0, 0)

        ReDim vettori(0 To 1)
        ReDim corori(0 To 1)

        ' Only snaps along segments, as reported in strinf by rb2_aggancioPunto, get a length
        ' label.
        If idescri = "lungosegmenti" Or idescri = "lungsegmencm" Then
            igruppo = CInt(estraistringadiretto_(strinf, "punlin", "", 0, 0))

            ' Length is measured from whichever end of the line is nearer the snapped point.
            If lunghezza_segmento_piano_(xCoor(p1lin(igruppo)), yCoor(p1lin(igruppo)), xr, yr) <= lunlin_(igruppo) / 2 Then
                dx1 = xCoor(p1lin(igruppo))
                dy1 = yCoor(p1lin(igruppo))

            Else
                dx1 = xCoor(p2lin(igruppo))
                dy1 = yCoor(p2lin(igruppo))

            End If

            dx2 = xr
            dy2 = yr

            v2d.op_vett_piani_cond.orientaSegmento_(dx1, dy1, dx2, dy2)

            longiz = Round(lunghezza_segmento_piano_(dx1, dy1, dx2, dy2), 1)
            spoxYtest = formatta2_(longiz, "(DV_01)(ZR_0)", 1)
            ' Nothing is drawn when the label, counted as at least 3 characters plus one, is wider
            ' than the length: with base 0.2 that needs 0.8, so a length of 0.6 shows nothing.
            If dbase_ * (Max(spoxYtest.Length, 3) + 1) > longiz Then
                grgegr.Dispose()
                Exit Sub
            End If

            ' The text starts so that it is centred on the measured part, then moves half a
            ' character height across it.
            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(dx1, dy1, dx2, dy2, vettori, (longiz - dbase_ * spoxYtest.Length) / 2)
            v2d.op_vett_piani_cond.puntopiuvettore(dx1, dy1, dx_, dy_, vettori)
            v2d.op_vett_piani_cond.vettoreortogonale_e_fissa_lunghezza(vettori, corori, alturaCaratt / 2)
            v2d.op_vett_piani_cond.puntopiuvettore(dx_, dy_, dx_, dy_, corori)

            angolo_ = v2d.op_vett_piani_cond.angolo_vettore_(vettori)
            DisTesto(grgegr, spoxYtest, dx_, dy_, angolo_, dqf.altslt(pScrit), dqf.colslt(pScrit), False, dqf.pctslt(pScrit), dqf.etcslt(pScrit), 1)
        End If
        grgegr.Dispose()

    End Sub

    ''' <summary>
    ''' Object hooking.<para/>
    ''' Returns the coordinates of the real prominent object.
    ''' </summary>
    ''' <param name="xr">X-Real.</param>
    ''' <param name="yr">Y-Real.</param>
    ''' <param name="tipiOggetto">STRING OF POINTERS (line start and end), arch);</param>
    ''' <param name="descrOggetto">Text description (generally reference to the type of object testato).</param>
    ''' <param name="beccato">Indicates whether the object has been found.</param>
    ''' <param name="xf"> Returns the X-form.</param>
    ''' <param name="yf">Returns the Y-form.</param>
    ''' <param name="strinf"></param>
    Public Sub rb2_aggancioPunto(ByRef xr As Double, ByRef yr As Double, Optional ByVal tipiOggetto As String = "|tutti|", Optional ByVal descrOggetto As String = "|tutti|", Optional ByRef beccato As Integer = 1, Optional ByRef xf As Integer = Nothing, Optional ByRef yf As Integer = Nothing, Optional ByRef strinf As String = "")


        Dim trap As Double
        Dim NRiferimenti As Integer
        Dim percorsopil, pili As Integer
        Dim accettato As Integer
        Dim punr As Integer
        Dim distmin, distcmp, potx, poty As Double
        Dim stringarif As String
        Dim puntat As Integer
        Dim puntdx, puntdy, lunpasso, lunpil As Double
        Dim xproi, yproi As Double
        Dim stringa As String

        trap = rb2_trappolareale_()
        Dim puntder(0 To 1) As Double

        stringa = ""
        beccato = 0

        strinf = ""

        ' Up to ten "|"-separated fields of tipiOggetto are tried in order, stopping when
        ' NRiferimenti comes back 0. Empty fields are skipped.
        For pili = 1 To 10

            stringarif = stringaDaElenco_(tipiOggetto, pili, NRiferimenti, "|")
            If (NRiferimenti = 0) Then '//se non ci sono riferimenti esco
                Exit Sub
            End If
            If (stringarif = "") Then Continue For '//se non ce l'ho va a quello dopo

            stringaSenzaSpazi_(stringarif, 0)


            ' leggo archi
            ' se non trovato leggo verticipoligono
            If InStr(stringarif, "tutti") > 0 Or InStr(stringarif, "centriarchi") > 0 Then

                ' Within one field the order is arc centres, line ends and midpoints, points at a
                ' fixed step, then the nearest point on a line. The first kind with a candidate
                ' inside the trap wins, even if a later kind is closer.
                distmin = 9999999

                For puntat = 0 To nroarc - 1

                    ' Exactly "|tutti|" means no filter; anything else must be a field of the
                    ' object's description.
                    If descrOggetto = "|tutti|" OrElse (campostringapresente_(desarc(puntat), descrOggetto) = 1) Then
                        servizioPiuVicino(xr, yr, xCoor(p1arc(puntat)), yCoor(p1arc(puntat)), distmin, potx, poty, 0)


                    End If
                Next

                If distmin <= trap Then
                    ' beccato 2 means a discrete point and 1 a projection on a line;
                    ' rb2_rabberlinemove picks the trap colour from it.
                    beccato = 2
                    GoTo uscitaconbeccato
                End If
            End If

            ' leggo verticisegmenti
            If (InStr(stringarif, "tutti") > 0 Or InStr(stringarif, "verticisegmenti") > 0) Then

                distmin = 9999999

                For puntat = 0 To nrolin - 1

                    If descrOggetto = "|tutti|" OrElse (campostringapresente_(deslin(puntat), descrOggetto) = 1) Then

                        servizioPiuVicino(xr, yr, xCoor(p1lin(puntat)), yCoor(p1lin(puntat)), distmin, potx, poty, 0)
                        servizioPiuVicino(xr, yr, xCoor(p2lin(puntat)), yCoor(p2lin(puntat)), distmin, potx, poty, 0)
                        servizioPiuVicino(xr, yr, (xCoor(p1lin(puntat)) + xCoor(p2lin(puntat))) / 2, (yCoor(p1lin(puntat)) + yCoor(p2lin(puntat))) / 2, distmin, potx, poty, 0)

                    End If
                Next

                If distmin <= trap Then
                    beccato = 2
                    GoTo uscitaconbeccato
                End If


            End If

            ' punti lungo i segmenti a intervalli regolari: si controllano le trasformazioni xr.yr


            If (InStr(stringarif, "lungosegmencm") > 0) Then
                estraistringadatesto_(stringarif, "lungosegmencm", stringa, "=", "|", 0)
                lunpasso = Val(stringa)

                ' A step of 0 or less turns this field into "lungosegmenti", so the projection
                ' search below runs instead.
                If lunpasso < NULLOLOC_generico Then
                    stringarif = "lungosegmenti"
                Else
                    distmin = 9999999

                    For puntat = 0 To nrolin - 1


                        If descrOggetto = "|tutti|" OrElse (campostringapresente_(deslin(puntat), descrOggetto) = 1) Then
                            lunpil = lunlin_(puntat)
                            v2d.op_vett_piani_cond.vettore_da_segmento_e_fissa_lunghezza(xCoor(p1lin(puntat)), yCoor(p1lin(puntat)), xCoor(p2lin(puntat)), yCoor(p2lin(puntat)), puntder, lunpasso)

                            ' Steps taken from each end to cover half the line. Length 10 and step
                            ' 1 give 5, with points 0 to 4 steps from each end. CInt rounds halves
                            ' to even, so 2.5 gives 2.
                            percorsopil = CInt(lunpil / lunpasso / 2)
                            For punr = 0 To percorsopil - 1
                                puntdx = xCoor(p1lin(puntat)) + puntder(0) * punr
                                puntdy = yCoor(p1lin(puntat)) + puntder(1) * punr
                                servizioPiuVicino(xr, yr, puntdx, puntdy, distmin, potx, poty, accettato)
                                If (accettato = 1) Then
                                    ' strinf names the line of the last accepted point even if the
                                    ' final distance ends up beyond the trap; callers read it
                                    ' together with beccato.
                                    strinf = "|oggetto=lungsegmencm|punlin=" & CStr(puntat) & "|"
                                End If
                            Next

                            For punr = 0 To percorsopil - 1
                                puntdx = xCoor(p2lin(puntat)) - puntder(0) * punr
                                puntdy = yCoor(p2lin(puntat)) - puntder(1) * punr
                                servizioPiuVicino(xr, yr, puntdx, puntdy, distmin, potx, poty, accettato)
                                If (accettato = 1) Then
                                    strinf = "|oggetto=lungsegmencm|punlin=" & CStr(puntat) & "|"
                                End If
                            Next

                        End If
                    Next

                    If (distmin <= trap) Then
                        beccato = 2
                        GoTo uscitaconbeccato
                    End If
                End If


            End If
            ' qui va messe le formule che possono esistere nella stringa di riferimento 
            ' come la distanza della proiezione se sul segmento, la proiezione su uno dei vertici...

            If InStr(stringarif, "tutti") > 0 Or InStr(stringarif, "lungosegmenti") > 0 Then

                distmin = 9999999

                For puntat = 0 To nrolin - 1
                    If descrOggetto = "|tutti|" OrElse (campostringapresente_(deslin(puntat), descrOggetto) = 1) Then

                        distcmp = v2d.op_vett_piani_cond.distanza_punto_segmento_(xCoor(p1lin(puntat)), yCoor(p1lin(puntat)), xCoor(p2lin(puntat)), yCoor(p2lin(puntat)), xr, yr, xproi, yproi)
                        If distmin > distcmp Then
                            distmin = distcmp
                            potx = xproi
                            poty = yproi
                            strinf = "|oggetto=lungosegmenti|punlin=" & CStr(puntat) & "|"
                        End If
                    End If
                Next

                If distmin <= trap Then
                    beccato = 1
                    GoTo uscitaconbeccato
                End If
            End If


        Next


        Exit Sub

uscitaconbeccato:

        ' Only a hit inside the trap moves xr,yr; xf,yf become the rounded form position.
        If (distmin <= trap) Then
            xr = potx
            yr = poty
            xf = CInt(xForm_(potx))
            yf = CInt(yForm_(poty))
        End If

    End Sub


    Public Sub servizioPiuVicino(ByVal xr As Double, ByVal yr As Double, ByVal xdb As Double, ByVal ydb As Double, ByRef dist As Double, ByRef xp As Double, ByRef yp As Double, Optional ByRef accettato As Integer = 0)

        Dim distcrit As Double
        distcrit = lunghezza_segmento_piano_(xr, yr, xdb, ydb)

        accettato = 0
        ' Only a strictly closer point replaces, so ties keep the first candidate; accettato
        ' reports whether this one was taken.
        If dist > distcrit Then
            dist = distcrit
            xp = xdb
            yp = ydb
            accettato = 1
        End If

    End Sub


    ''' <summary>
    ''' Zoom.control in movement.<para/>
    ''' Uses the mouse wheel.
    ''' </summary>
    ''' <param name="nomogg">PictureBox environment graphic.</param>
    ''' <param name="delta">Increment value.</param>
    ''' <param name="xf">X-Form.</param>
    ''' <param name="yf">Y-Form.</param>
    ''' <param name="accelera"></param>
    ''' <param name="plottadatabase"></param>
    Public Sub mouserotellina(ByVal nomogg As PictureBox, ByVal delta As Integer, ByVal xf As Integer, ByVal yf As Integer, Optional ByVal accelera As Integer = 0, Optional ByVal plottadatabase As Integer = 1)

        Dim moltiplica, fattore, xr, yr As Double

        ' Each notch scales by a fixed factor, whatever the size of delta.
        If accelera = 1 Then
            moltiplica = 1.5
        Else
            moltiplica = 1.1
        End If

        If (delta > 0) Then
            fattore = moltiplica
        Else
            fattore = 1 / moltiplica
        End If
        ' A step that would leave SCALMIN-SCALMAX is refused, not clamped: at 950 with factor 1.1
        ' the wheel stops there.
        If scala * fattore > SCALMAX And delta > 0 Then Exit Sub
        If scala * fattore < SCALMIN And delta < 0 Then Exit Sub

        ' The real point under the cursor is taken with the old scale, before scala changes.
        xr = xReale_(xf)
        yr = yReale_(yf)

        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri

        ' il punto corrente si trasforma nel punto enominatore
        ' si calcola il secondo punto e di conseuenza il terzo
        scala *= fattore


        ' Keeps that point on the same pixel: xf 200, xr 5 and new scala 44 give xOri -20. yOri
        ' adds because yForm_ negates y.
        xOri = xf - xr * scala
        yOri = yf + yr * scala

        If plottadatabase = 1 Then plottoDatabase(nomogg)

    End Sub
    ''' <summary>
    ''' Scales the drawing from the boundaries being designed.
    ''' </summary>
    ''' <param name="nomogg">PictureBox environment graphic.</param>
    ''' <param name="xmin">Minimal X.</param>
    ''' <param name="xmax">Maximum X.</param>
    ''' <param name="ymin">Minimal Y.</param>
    ''' <param name="ymax">Maximum Y.</param>
    ''' <returns>Ratlo scale.</returns>
    Public Function scalaPloPerTesti_(ByVal nomogg As PictureBox, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double) As Double
        ' 2013: questa function doveva garantire una uguale dimensione carattere plottaggio testo
        ' 2017 attualmente non è più usola
        ScalaDaLimiti(nomogg, xmin, xmax, ymin, ymax)

        ' With this scaPlo, mmFoglio_puntiForm_(mm) = mm/10*(10/scala/0.353)*scala = mm/0.353.
        ' Sheet sizes then map to a fixed screen size: 3.53 mm gives 10.
        If scala > NULLOLOC_generico Then
            scalaPloPerTesti_ = 10 / scala / PUNTI_MM
        Else
            scalaPloPerTesti_ = 1
        End If

    End Function

    Public Sub scalaOttimizzata(ByVal nomogg As PictureBox)
        ' ok v2.0
        Dim ymax, xmin, ymin, xmax As Double

        limitiDisegno(xmin, xmax, ymin, ymax)
        ScalaDaLimiti(nomogg, xmin, xmax, ymin, ymax)

        ' Rubber-band corners are moved to match the new view.
        rb2_spostapuntoform()

    End Sub

    Public Sub limitiDisegno(ByRef xmin As Double, ByRef xmax As Double, ByRef ymin As Double, ByRef ymax As Double)
        Dim j, i As Integer
        Dim norderl(0 To 1), quota(0 To 1) As Double
        Dim xr(0 To 4), yr(0 To 4) As Double

        ' Seeded from extreme values, so every object widens the bounds; an empty drawing gives zeros.
        xmin = Double.MaxValue
        xmax = -Double.MaxValue
        ymin = Double.MaxValue
        ymax = -Double.MaxValue

        For i = 0 To nrolin - 1
            xmin = Min(xmin, xCoor(p1lin(i)))
            xmax = Max(xmax, xCoor(p1lin(i)))
            ymin = Min(ymin, yCoor(p1lin(i)))
            ymax = Max(ymax, yCoor(p1lin(i)))

            xmin = Min(xmin, xCoor(p2lin(i)))
            xmax = Max(xmax, xCoor(p2lin(i)))
            ymin = Min(ymin, yCoor(p2lin(i)))
            ymax = Max(ymax, yCoor(p2lin(i)))


        Next

        For i = 0 To nroarc - 1
            ' Arcs with radius 0 or below are skipped, since plottoArco draws negative radii at a
            ' fixed screen size.
            If ragarc(i) > 0 Then _
             v2d.op_vett_piani_cond.limitiArco(xCoor(p1arc(i)), yCoor(p1arc(i)), ragarc(i), anParc(i), anAarc(i), xmin, xmax, ymin, ymax, 1)
        Next

        For i = 0 To nrotes - 1
            ' Labels are left out because their size follows the screen, not the drawing.
            ' Polylines do not enter the bounds.
            If te1_etichetta_(i) = 0 Then

                rettangoloTesto(i, xr, yr, -1, -1, 0, 0, 0)
                For j = 0 To 3
                    xmin = Min(xmin, xr(j))
                    xmax = Max(xmax, xr(j))
                    ymin = Min(ymin, yr(j))
                    ymax = Max(ymax, yr(j))
                Next
            End If
        Next

        If xmin > xmax Then
            xmin = 0 : xmax = 0 : ymin = 0 : ymax = 0
        End If

    End Sub


    Public Sub spostaFinestra()
        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri

        ' Pans by the drag vector of dimension 1: dragging from 100 to 160 moves everything 60
        ' pixels right.
        xOri = xOri - rb1_x1(1) + rb1_x2(1)
        yOri = yOri - rb1_y1(1) + rb1_y2(1)
        rb2_spostapuntoform()

    End Sub


    Public Sub scalaZoomOut(ByVal nomogg As PictureBox)
        ' ok v2.0
        Dim scalay, xmin, xmax, ymin, ymax As Double

        limitiDisegno(xmin, xmax, ymin, ymax)

        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri

        ' Fits the whole drawing into rubber-band rectangle 1 using the smaller of the two axis
        ' scales, then clamps it. A rectangle 200 wide and a drawing 50 wide give 4.
        scala = 1
        If xmax - xmin > NULLOLOC_generico Then
            scala = (rb1_x2(1) - rb1_x1(1)) / (xmax - xmin)
        End If

        If ymax - ymin > NULLOLOC_generico Then
            scalay = (rb1_y2(1) - rb1_y1(1)) / (ymax - ymin)
            If (scala > scalay) Then scala = scalay
        End If

        scala = Min(scala, SCALMAX)
        scala = Max(scala, SCALMIN)

        ' Puts the middle of the drawing at the middle of the rectangle.
        xOri = rb1_x1(1) + (rb1_x2(1) - rb1_x1(1)) / 2 - (xmin + xmax) / 2 * scala
        yOri = rb1_y1(1) + (rb1_y2(1) - rb1_y1(1)) / 2 + (ymin + ymax) / 2 * scala

        rb2_spostapuntoform()

    End Sub

    Public Sub ScalaDaLimiti(ByVal nomogg As PictureBox, ByVal xmin As Double, ByVal xmax As Double, ByVal ymin As Double, ByVal ymax As Double)
        ' ok v2.0
        Dim scalay As Double
        Dim pamargini As Double

        scalPre = scala
        xOrPre = xOri
        yOrPre = yOri

        ' With both extents near zero, the scale stays 1.
        scala = 1
        pamargini = margineDisegno_(nomogg)

        If xmax - xmin > NULLOLOC_generico Then
            ' Margin on each side: a 600x450 box gives 30, so the x scale is (600-60)/(xmax-xmin).
            scala = (nomogg.Size.Width - pamargini * 2) / (xmax - xmin)
        End If

        If ymax - ymin > NULLOLOC_generico Then
            scalay = (nomogg.Size.Height - pamargini * 2) / (ymax - ymin)
            If (scala > scalay) Then scala = scalay
        End If

        scala = Min(scala, SCALMAX)
        scala = Max(scala, SCALMIN)
        ' Centres the limits in the picture box.
        xOri = nomogg.Size.Width / 2 - (xmax + xmin) / 2 * scala
        yOri = nomogg.Size.Height / 2 + (ymax + ymin) / 2 * scala

    End Sub

    Public Function margineDisegno_(ByVal nomogg As PictureBox) As Integer

        With nomogg.Size
            ' One fifteenth of the shorter side.
            margineDisegno_ = Min(.Width, nomogg.Size.Height) / 15
        End With

    End Function

    Public Sub sp2_annulla()

        ' Only the counts are cleared.
        sp1_nrolin = 0
        sp1_nroarc = 0
        sp1_nrotes = 0

    End Sub

    Public Sub sp2_plotto(ByVal nomogg As PictureBox)

        ' P.S.S. qui non svuotiamo le special servono per visualizzare la selezione fuori redraw
        ' la redraw deve in questo punto cancellare solo la parte dedotta oppure riscrivere in colore di sfondo
        ' tutto quello che ce selezionato 
        ' dunque abbiamo bisogno di puntatori a tutti gli oggetti di qualsisi tipo selezionati 
        ' ancora di più: separare quelli selezionati nella parte aperta ma anche dentro l'open
        ' probabilmente li mettiamo tutti scanditi nella stessa ....
        Dim puntot, punva As Integer
        Dim pencemp As Pen
        Dim grgegr As Graphics

        grgegr = nomogg.CreateGraphics()
        pencemp = New Pen(rb1_colrab(dbg_colsfondo))

        ' Selected objects are overdrawn in the rubber-band colour through CreateGraphics, so the
        ' highlight disappears at the next Refresh. Arcs get default arguments: full circles with
        ' a thin pen.
        For puntot = 0 To sp1_nrolin - 1
            punva = sp1_punlin(puntot)
            plottoLinea(grgegr, xCoor(p1lin(punva)), yCoor(p1lin(punva)), xCoor(p2lin(punva)), yCoor(p2lin(punva)), ColInteroDaWin_(rb1_colrab(dbg_colsfondo)))
        Next

        For puntot = 0 To sp1_nroarc - 1
            punva = sp1_punarc(puntot)
            plottoArco(grgegr, xCoor(p1arc(punva)), yCoor(p1arc(punva)), ragarc(punva), ColInteroDaWin_(rb1_colrab(dbg_colsfondo)))
        Next

        For puntot = 0 To sp1_nrotes - 1
            punva = sp1_puntes(puntot)

            DisTesto(grgegr, strtes(punva), xCoor(p1tes(punva)), yCoor(p1tes(punva)),
                     angtes(punva), te1_altezza_(punva), ColInteroDaWin_(rb1_colrab(dbg_colsfondo)),
                     te1_grassetto_(punva), te1_punCarTipo_(punva), te1_etichetta_(punva), 1)

        Next

    End Sub

    ''' <summary>
    ''' Plots the main database.<para/>
    ''' Operates on the database are fully open.
    ''' </summary>
    ''' <param name="nc">The Delegate picturebox for graphic.</param>
    Public Sub plottoDatabase(ByVal nc As PictureBox)
        ' ok v1.0
        Dim puntot As Integer
        Dim grgegr As Graphics
        Dim ritorno As Integer

        ' Each call makes a new bitmap sized to the control and sets it as the image, so later
        ' Refresh calls repaint this drawing.
        Dim immPrec As System.Drawing.Image = ImmFondo
        nc.Image = New Bitmap(nc.Width, nc.Height)
        ImmFondo = nc.Image
        If immPrec IsNot Nothing Then immPrec.Dispose()

        grgegr = Graphics.FromImage(ImmFondo)

        grgegr.Clear(nc.BackColor)

        ' Polylines with sopra False are drawn first, under everything; those with True are drawn
        ' last, on top.
        For puntot = 0 To pl1_nro - 1
            If pl1_sopra(puntot) = False Then
                plottoPolilinea(grgegr, puntot)
            End If
        Next


        For puntot = 0 To nrolin - 1
            plottoLinea(grgegr, xCoor(p1lin(puntot)), yCoor(p1lin(puntot)), xCoor(p2lin(puntot)), yCoor(p2lin(puntot)), collin(puntot), spelin(puntot), tralin(puntot))
        Next

        For puntot = 0 To nroarc - 1
            plottoArco(grgegr, xCoor(p1arc(puntot)), yCoor(p1arc(puntot)), ragarc(puntot), colarc(puntot), spearc(puntot), anParc(puntot), anAarc(puntot))
        Next

        For puntot = 0 To nrotes - 1
            plottotesto(grgegr, puntot, ritorno)
            ' A failing text ends the plot, including the top polylines.
            If ritorno = 0 Then
                grgegr.Dispose()
                Exit Sub
            End If
        Next

        For puntot = 0 To pl1_nro - 1
            If pl1_sopra(puntot) = True Then
                plottoPolilinea(grgegr, puntot)
            End If
        Next
        grgegr.Dispose()

    End Sub

    ''' <summary>
    ''' Plots the text. <para/>
    ''' This is a function to use after converting objects and prior to plot from database. <para/>
    ''' In the case of translucent background deletes the text using the same function used for opaque text.<para/>
    ''' </summary>
    ''' <param name="gr"></param>
    ''' <param name="puntes"></param>
    ''' <param name="ritorno"></param>
    ''' <param name="pertest">0=pieno, 1=inverso.</param>
    Public Sub plottotesto(ByVal gr As Graphics, ByVal puntes As Integer, Optional ByRef ritorno As Integer = 1, Optional ByVal pertest As Integer = 0)

        Dim stringa As String
        Dim index As Integer

        index = grutes(puntes)
        stringa = ""
        ritorno = 1
        If (index = 0 And psltes(puntes) > dqf.nroslt - 1) Or (index = 1 And pslquo(grptes(puntes)) > dqf.nroslq - 1) Then
            MsgBox("Puntatore a font inesistente!", MsgBoxStyle.Exclamation, TITOLOLOC)
            ritorno = 0
            Exit Sub
        End If

        ' testoopaco=<colour> first fills the text rectangle with that colour, hiding what lies
        ' under it.
        If estraistringadatesto_(destes(puntes), "testoopaco", stringa, "=", "|", 0) > 0 Then
            TestoOpaco(gr, puntes, Val(stringa))
        End If

        DisTesto(gr, strtes(puntes), xCoor(p1tes(puntes)), yCoor(p1tes(puntes)), angtes(puntes), te1_altezza_(puntes), te1_colore_(puntes),
             te1_grassetto_(puntes), te1_punCarTipo_(puntes), te1_etichetta_(puntes), ritorno)


    End Sub


    ''' <summary>
    ''' Draws a text opaque background, that is drawn a rectangle of the same color of the background to cancel the drawing of a text in the database that overlaps the area of the rectangle formed by this text.<para/>
    ''' pc1 and pc2 set up the part of the string to deal with. <para/>
    ''' If not specified the parts are processed the entire string. <para/>
    ''' The espandi enlarges the rectangle, setting this value equal to zero the rectangle is cut to the limits of the text .<para/>
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="puntes">Text punter.</param>
    ''' <param name="colsfo">Colore sfondo.</param>
    ''' <param name="pc1">Start character.</param>
    ''' <param name="pc2">End character.</param>
    ''' <param name="espandi">Space to add to monolite text.</param>
    Public Sub TestoOpaco(ByVal gr As Graphics, ByVal puntes As Integer, ByVal colsfo As Integer, Optional ByVal pc1 As Integer = -1, Optional ByVal pc2 As Integer = -1, Optional ByVal espandi As Integer = 10)

        Dim i As Integer
        Dim pencemp As SolidBrush
        Dim pathScritt As GraphicsPath
        Dim puntiscrit() As PointF
        Dim xr(0 To 4), yr(0 To 4) As Double


        pathScritt = New GraphicsPath()

        pencemp = New SolidBrush(ColWinDaIntero_(colsfo))

        ReDim puntiscrit(0 To 4)


        ' Default espandi 10 adds 10% of a character height on each side.
        rettangoloTesto(puntes, xr, yr, pc1, pc2, espandi, 0, 0)

        For i = 0 To 3
            puntiscrit(i).X = xForm_(xr(i))
            puntiscrit(i).Y = yForm_(yr(i))
        Next

        ' The fifth point repeats the first to close the outline.
        puntiscrit(4).X = xForm_(xr(0))
        puntiscrit(4).Y = yForm_(yr(0))

        pathScritt.AddPolygon(puntiscrit)
        gr.FillPath(pencemp, pathScritt)

    End Sub

    ''' <summary>
    ''' Charger-front set for the display of a solid filled polygon.
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="punpol">Puntat.polyline.</param>
    Public Sub plottoPolilinea(ByVal gr As Graphics, ByVal punpol As Integer)

        Dim i As Integer
        Dim verpol() As PointF

        ' One slot more than the vertex count, for the closing point.
        ReDim verpol(0 To pl2_nrovertici_(punpol))

        For i = 0 To pl2_nrovertici_(punpol) - 1
            verpol(i).X = xForm_(xCoor(pl2_puncor_(punpol, i)))
            verpol(i).Y = yForm_(yCoor(pl2_puncor_(punpol, i)))


        Next

        verpol(pl2_nrovertici_(punpol)).X = verpol(0).X
        verpol(pl2_nrovertici_(punpol)).Y = verpol(0).Y

        DisPolilinea(gr, verpol, pl1_col(punpol))

    End Sub

    ''' <summary>
    ''' Charger front set for the display of a solid filled polygon.
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="verpol">Polilinea vertex.</param>
    ''' <param name="col">Color WIN.</param>
    Public Sub DisPolilinea(ByVal gr As Graphics, ByVal verpol() As PointF, ByVal col As Integer)
        Dim pencemp As SolidBrush
        Dim penarchileggeri As GraphicsPath


        penarchileggeri = New GraphicsPath()
        pencemp = New SolidBrush(ColWinDaIntero_(coloreAggiustaPerSfondo_(col)))
        penarchileggeri.AddPolygon(verpol)
        gr.FillPath(pencemp, penarchileggeri)

    End Sub


    ''' <summary>
    ''' Draws a text.
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="str1">Text.</param>
    ''' <param name="xr1">Coordinate x-real.</param>
    ''' <param name="yr1">Coordinate y-real.</param>
    ''' <param name="ang">Angle in plots expressed in radians.</param>
    ''' <param name="altFon">Height in mm.</param>
    ''' <param name="colFon">Color of the font (color of Windows).</param>
    ''' <param name="grsfon">Boolean bold.</param>
    ''' <param name="punCat">Punt.Char.</param>
    ''' <param name="etichetta">If zero, nothing to do with control alignment otherwise.</param>
    ''' <param name="ritorno">0 = error.</param>
    Public Sub DisTesto(ByVal gr As Graphics, ByVal str1 As String, ByVal xr1 As Double, ByVal yr1 As Double, ByVal ang As Double, ByVal altFon As Double, ByVal colFon As Integer, Optional ByVal grsfon As Boolean = False, Optional ByVal punCat As Integer = 0, Optional ByVal etichetta As Integer = 0, Optional ByRef ritorno As Integer = 1)

        Dim otmpa As Single
        Dim y, x As Single
        Dim angf_ As Double
        Dim buono As SolidBrush
        Dim sizefon As Double
        Dim Fontino As Font
        Dim stylefon As FontStyle
        Dim spox, spoy As Double

        colFon = coloreAggiustaPerSfondo_(colFon)

        If str1 = "" Then Exit Sub

        ritorno = 1

        If grsfon = True Then
            stylefon = FontStyle.Bold
        Else
            stylefon = FontStyle.Regular
        End If

        ' The anchor is snapped to whole pixels before any rotation.
        x = CInt(xForm_(xr1))
        y = CInt(yForm_(yr1))

        ' A label's altFon mm becomes a point size directly, the same at any zoom: 3.53 gives 10
        ' pt. Other texts follow zoom: 3.5 mm with scaPlo 1 and scala 40 gives 14 pt.
        If etichetta > 0 Then
            otmpa = CSng(altFon / PUNTI_MM)
        Else
            otmpa = altFon / 10 * scaPlo * scala

        End If


        ' gli spostamenti individuati sono relativi al box

        Fontino = New Font(dqf.nomcat(punCat), otmpa, stylefon, GraphicsUnit.Point)

        buono = New SolidBrush(ColWinDaIntero_(colFon))

        ' RotateTransform turns about the form origin. The anchor is first rotated by the opposite
        ' angle so that the transform brings it back onto its pixel. The angle is negated because
        ' form y points down. With ang near zero, angf_ stays 0.
        If Math.Abs(ang) > NULLOLOC_generico Then
            '//GIRARE GLI SPOSTAMENTI X Y taratura o spostamento ottico nellap rossimià del punto

            Dim xTemp As Double
            angf_ = -ang


            xTemp = x * Cos(angf_) + y * Sin(angf_)
            y = -x * Sin(angf_) + y * Cos(angf_)
            x = xTemp

            angf_ = angoloDaRadAGradi_(angf_)
        End If

        ' Optical offset in the rotated frame, as percentages of the font line height.
        x += Fontino.GetHeight * dqf.DxOcat(punCat) / 100
        y += Fontino.GetHeight * dqf.DyOcat(punCat) / 100


        ' Label alignment: the width is estimated from size and RaCcat, and the anchor shifts by
        ' spox of that width and spoy of the size.
        If etichetta > 0 Then

            sizefon = otmpa * dqf.RiCcat(punCat) / 100 '//97                     '
            Dim larghezza As Double

            larghezza = sizefon / (dqf.RaCcat(punCat) / 100)
            larghezza = larghezza * Len(str1)

            spostamentoTestoEtichetta(etichetta, spox, spoy)
            x = x - spox * larghezza
            y = y + spoy * sizefon

        End If


        gr.RotateTransform(angf_)

        ' A DrawString failure only sets ritorno to 0; the transform is still reset afterwards.
        Try
            gr.DrawString(str1, Fontino, buono, x, y)

        Catch ex As Exception

            ritorno = 0
        End Try

        ' ResetTransform also clears any transform the caller had set on gr.
        gr.ResetTransform()
        Fontino.Dispose()
        buono.Dispose()

    End Sub

    Public Sub spostamentoTestoEtichetta(ByVal etichetta As Integer, ByRef spoX As Double, ByRef spoY As Double)

        ' Codes 10-18 give fractions of text width (spoX) and character height (spoY): 10 centre,
        ' 11 (0,1), 12 (0.5,1), 13 (1,1), 14 (1,0.5), 15 (1,0), 16 (0.5,0), 17 (0,0), 18 (0,0.5).
        ' Other positive codes leave spoX and spoY as the caller set them.
        If etichetta > 0 Then
            If etichetta = 10 Then
                spoX = 0.5
                spoY = 0.5
            ElseIf etichetta = 11 Then
                spoX = 0
                spoY = 1
            ElseIf etichetta = 12 Then
                spoX = 0.5
                spoY = 1
            ElseIf etichetta = 13 Then
                spoX = 1
                spoY = 1
            ElseIf etichetta = 14 Then
                spoX = 1
                spoY = 0.5
            ElseIf etichetta = 15 Then
                spoX = 1
                spoY = 0
            ElseIf etichetta = 16 Then
                spoX = 0.5
                spoY = 0
            ElseIf etichetta = 17 Then
                spoX = 0
                spoY = 0
            ElseIf etichetta = 18 Then
                spoX = 0
                spoY = 0.5
            End If

        Else
            spoX = 0
            spoY = 0
        End If



    End Sub

    ''' <summary>
    ''' Plots a line.
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="xr1">X-Real of the first point.</param>
    ''' <param name="yr1">Y-Real of the first point.</param>
    ''' <param name="xr2">X-Real of the second point.</param>
    ''' <param name="yr2">Y-Real of the second point.</param>
    ''' <param name="col">Color.</param>
    ''' <param name="spessore">Width. of the line (real cm.).</param>
    ''' <param name="tratteggio">option are:
    ''' &lt;li&gt;DashStyle.DashDotDot: tratti puntti puntTestasTemplate.&lt;/li&gt;
    ''' &lt;li&gt;DashStyle.Solid linea continua.&lt;/li&gt;.
    ''' </param>
    Public Sub plottoLinea(ByVal gr As Graphics, ByVal xr1 As Double, ByVal yr1 As Double, ByVal xr2 As Double, ByVal yr2 As Double, ByVal col As Integer, Optional ByVal spessore As Double = 0, Optional ByVal tratteggio As Drawing2D.DashStyle = DashStyle.Solid)

        Dim penna As Pen


        col = coloreAggiustaPerSfondo_(col)

        ' spessore above 0 is sheet mm and follows zoom: 0.5 mm with scaPlo 1 and scala 40 gives 2
        ' px. Below 0 it is a fixed size: -0.7 gives about 1.98 px. 0 goes to the pen as is.
        If spessore > 0 Then
            spessore = mmFoglio_puntiForm_(spessore)
        ElseIf spessore < 0 Then
            spessore = Math.Abs(spessore / PUNTI_MM)

        End If
        penna = New Pen(ColWinDaIntero_(col), spessore)
        penna.DashStyle = tratteggio

        Dim x, x2, y, y2 As Integer


        ' Endpoints are rounded to whole pixels.
        x = xForm_(xr1)
        y = yForm_(yr1)
        x2 = xForm_(xr2)
        y2 = yForm_(yr2)

        gr.DrawLine(penna, x, y, x2, y2)
        penna.Dispose()

    End Sub


    Public Function coloreAggiustaPerSfondo_(ByVal col As Integer) As Integer
        ' trasforma i colori sulla base della scelta per sfondo chiaro 0 o scuro  1 (si limitano ai bianchi-neri e alcuni colori visibili
        ' anche su fondo chiaro...
        If dbg_colsfondo = 1 Then
            ' Light sheet (1): white becomes black and three palette colours become green or blue.
            ' Dark sheet (0): black becomes white. Other colours pass through unchanged.
            If col = ColInteroDaWin_(Color.White) Then
                Return ColInteroDaWin_(Color.Black)
            ElseIf col = ColInteroDaDolmen_(4) Then
                Return ColInteroDaWin_(Color.Green)
            ElseIf col = ColInteroDaDolmen_(2) Then
                Return ColInteroDaWin_(Color.Blue)
            ElseIf col = ColInteroDaDolmen_(8) Then
                Return ColInteroDaWin_(Color.Blue)
            End If
        Else
            If col = ColInteroDaWin_(Color.Black) Then
                Return ColInteroDaWin_(Color.White)
            End If
        End If
        Return col
    End Function


    ''' <summary>
    ''' Plots an arch.
    ''' </summary>
    ''' <param name="gr">Graphic.</param>
    ''' <param name="xr1">X-real.</param>
    ''' <param name="yr1">Y-real.</param>
    ''' <param name="raggio">Radius (real cm.).</param>
    ''' <param name="col">Color.</param>
    ''' <param name="spessore">Width. of the line (real cm.).</param>
    ''' <param name="angPar">Start angle (Radians to the system of Coordinates).</param>
    ''' <param name="angApe">Angle opening (Radians to the system of Coordinates).</param>
    Public Sub plottoArco(ByVal gr As Graphics, ByVal xr1 As Double, ByVal yr1 As Double, ByVal raggio As Double, ByVal col As Integer,
                          Optional ByVal spessore As Double = 0, Optional ByVal angPar As Double = 0, Optional ByVal angApe As Double = Math.PI * 2)

        Dim penna As Pen


        col = coloreAggiustaPerSfondo_(col)
        If spessore > 0 Then
            spessore = mmFoglio_puntiForm_(spessore)
        ElseIf spessore < 0 Then
            spessore = Math.Abs(spessore / PUNTI_MM)

        End If

        ' A radius above 0 is in real units and follows zoom; 0 or below is a fixed screen size,
        ' and 0 draws nothing.
        If raggio > 0 Then
            raggio = cmReali_puntiForm_(raggio)
        Else
            raggio = Math.Abs(raggio / PUNTI_MM)
        End If


        Dim ry, rx, rh, rapFoNo, diametro As Single
        penna = New Pen(ColWinDaIntero_(col), spessore)

        rx = xForm_(xr1) - raggio
        ry = yForm_(yr1) - raggio
        ' DrawArc takes degrees clockwise on the form, where y points down, so start and sweep are
        ' mirrored. angPar 0 and angApe PI/2 give sweep 90 starting at 270: the quarter from real
        ' 0 to 90 degrees counterclockwise.
        rapFoNo = angApe / PI * 180
        rh = 360 - angPar / PI * 180 - rapFoNo


        diametro = raggio * 2
        If diametro > 0 Then gr.DrawArc(penna, rx, ry, diametro, diametro, rh, rapFoNo)
        penna.Dispose()

    End Sub

    ''' <summary>
    ''' Control the presence of points.<para/>
    ''' </summary>
    ''' <param name="xP">X-real.</param>
    ''' <param name="yP">Y-real.</param>
    ''' <param name="dimensione"></param>
    ''' <returns>If the point is internal to the frame returns 1.<para/>
    ''' If the point is not within the frame returns 0.<para/></returns>
    Public Function rb2_puntodentrorabberline_(ByVal xP As Double, ByVal yP As Double, Optional ByVal dimensione As Integer = 0) As Integer
        ' Edges count as inside. The test assumes x1<=x2 and y1<=y2 in that dimension.
        If xP >= rb1_x1(dimensione) And xP <= rb1_x2(dimensione) And yP >= rb1_y1(dimensione) And yP <= rb1_y2(dimensione) Then
            Return 1
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Manage the minimum size of the rubber band.
    ''' </summary>
    ''' <param name="dmini">In mm.</param>
    Public Sub rb2_finestraminima(ByVal dmini As Integer)
        ' Works on dimension 1. Corners are ordered first, then a side shorter than dmini grows by
        ' dmini/2 each way: width 4 with dmini 10 becomes 14.
        Dim scambioTemp As Integer
        ' non tiene conto della scala 
        If rb1_x2(1) < rb1_x1(1) Then
            scambioTemp = rb1_x2(1)
            rb1_x2(1) = rb1_x1(1)
            rb1_x1(1) = scambioTemp
        End If

        If rb1_y2(1) < rb1_y1(1) Then
            scambioTemp = rb1_y2(1)
            rb1_y2(1) = rb1_y1(1)
            rb1_y1(1) = scambioTemp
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

    ''' <summary>
    ''' Attivates management of the frame.
    ''' </summary>
    ''' <param name="nomogg">An array that indicates whether the tracking rubber band is active or not.</param>
    ''' <param name="attiva">There are two possible values:
    ''' &lt;li&gt;Attiva(0) = 0; started but not yet complete (when the first click)&lt;/li&gt;
    ''' &lt;li&gt;Attiva(0) = -1; It was operative and returned (to fix the concept that the desired object is not is in the frame)&lt;/li&gt;
    ''' &lt;li&gt;Attiva(1) = 1; rubber band active.&lt;/li&gt;
    ''' &lt;li&gt;Attiva(1) = 3; rectangular selection mode.&lt;/li&gt;
    ''' </param>
    ''' <param name="atttra">There are two possible values:
    ''' &lt;li&gt;AttTra(0) = 0; trapped search start.&lt;/li&gt;
    ''' &lt;li&gt;AttTra(1) = 1; trapped research activated.&lt;/li&gt;
    ''' </param>
    ''' <param name="x1">X-coordinate of the first click on the area of the tracking rubber band.</param>
    ''' <param name="y1">Y-coordinate of the first click on the area of the tracking rubber band.</param>
    ''' <param name="dimatt"></param>
    ''' <param name="xt">Trapping coordinate X.</param>
    ''' <param name="yt">Trapping coordinate Y.</param>
    ''' <param name="scambiapunti">=1 deve scambiare: tipicamente serve in rubberband per riposizionare da x1 &lt; x2.</param>
    Public Sub rb2_rabberlineattiva(ByVal nomogg As PictureBox, ByVal attiva As Integer, ByVal atttra As Integer, Optional ByVal x1 As Integer = -1, Optional ByVal y1 As Integer = -1, Optional ByVal dimatt As Integer = 0, Optional ByVal xt As Integer = -1, Optional ByVal yt As Integer = -1,
                                      Optional ByVal scambiapunti As Integer = 0)

        ' b.ok v2.1

        ' setta le variabili punto del maschera e' necessaria una pre-cancellazione
        ' del rubber-band se fuori da una redraw oppure è stata lanciata un func e rubber attivo
        ' è distinta dalla function di reset dell'ambiente (vedi sopra)

        ' 20120517
        ' nell'uscita offfinestra ripristino gli attributi di attivazione rabber (di qui non passa la manutenzione del
        ' trapping

        If rb1_attiva(0) <> 0 Or rb1_attiva(1) <> 0 Then
            ' Refresh repaints from the image, erasing the previous band before its state changes.
            nomogg.Refresh()
        End If

        ' attiva -1 switches off both dimensions. attiva 0 takes the point as second corner, and
        ' any other value as first corner. Coordinates of -1 leave the stored ones.
        If attiva = -1 Then
            rb1_attiva(0) = 0
            rb1_attiva(1) = 0

        Else

            rb1_attiva(dimatt) = attiva
            If attiva = 0 Then
                If x1 <> -1 Then rb1_x2(dimatt) = x1
                If y1 <> -1 Then rb1_y2(dimatt) = y1
            Else
                If x1 <> -1 Then rb1_x1(dimatt) = x1
                If y1 <> -1 Then rb1_y1(dimatt) = y1
            End If
        End If


        ' atttra -1 switches trapping off on both dimensions.
        If atttra = -1 Then
            rb1_atttra(0) = 0
            rb1_atttra(1) = 0
        Else

            If xt <> -1 Then rb1_xtrap = xt
            If yt <> -1 Then rb1_ytrap = yt

            rb1_atttra(dimatt) = atttra

            If scambiapunti = 1 Then
                If rb1_x2(dimatt) < rb1_x1(dimatt) Then scambio(rb1_x2(dimatt), rb1_x1(dimatt))
                If rb1_y2(dimatt) < rb1_y1(dimatt) Then scambio(rb1_y2(dimatt), rb1_y1(dimatt))
            End If

        End If


    End Sub


    Public Sub rb2_spostapuntoform()

        ' There is nothing to remap before a previous scale has been saved.
        If scalPre < NULLOLOC_generico Then Exit Sub
        ' A corner assignment that overflows Integer is skipped by On Error Resume Next, and the
        ' corner keeps its old value.
        On Error Resume Next
        Dim i As Integer

        For i = 0 To 1
            ' Form to real with the old view, then real to form with the new one. x1 140, xOrPre
            ' 100, scalPre 40, scala 80 and xOri 50 give 130. Only the first corners are remapped.
            rb1_x1(i) = (rb1_x1(i) - xOrPre) / scalPre * scala + xOri
            rb1_y1(i) = (rb1_y1(i) - yOrPre) / scalPre * scala + yOri
        Next

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Management of the connection line.<para/>
    ''' First is calculated variable of the second point, making sure (sizing) that there are no excesses, then draws the frame itself (erasing the old).<para/>
    ''' There is also the possibility of monitoring the trap (geometric detection link coordinates - database).<para/>
    ''' </summary>
    ''' <param name="nomogg">PictureBox environment graphic.</param>
    ''' <param name="x2">Coordinate X of the second point.</param>
    ''' <param name="y2">Coordinate Y of the second point.</param>
    ''' <param name="beccato"> = 1 indica che è beccato, minore di uno: non beccato.</param>
    ''' <param name="soloDimen1">Se = 0 non solo la dimensione 1 ma se esiste, la dimensione 2 (cancella le trappole). Usato in omologo specifico di seltestogr_</param>
    Public Sub rb2_rabberlinemove(ByVal nomogg As PictureBox, ByVal x2 As Integer, ByVal y2 As Integer, Optional ByVal beccato As Integer = 1, Optional ByVal soloDimen1 As Integer = 0)
        '                            attivorabberlineTragitto
        Dim grgegr As Graphics
        Dim penemp As Pen
        Dim trapbeccato As Pen
        Dim i As Integer
        Dim pilla(), pann1(), pann2() As Double
        Dim spposi(0 To 1) As Single

        grgegr = nomogg.CreateGraphics()
        penemp = New Pen(rb1_colrab(dbg_colsfondo)) ' anziché double 1, 3

        trapbeccato = New Pen(rb1_coltr1(dbg_colsfondo))

        ' Dash pattern of 3 on and 3 off, in pen widths.
        spposi(0) = 3 ' 1 + 2
        spposi(1) = 3 ' 1 + 2

        penemp.DashPattern = spposi

        ' Refresh wipes the band and trap circle drawn on the previous move.
        nomogg.Refresh()

        ' calcolo punto di intersezione con le varie rette passanti per il punto di inizio rubber band
        ' correntemente la distanza vale zero..
        ' dy è la componente sulla retta su cui esso deve stare
        ' di conseguenza dx= sqrt(lunghezzacorda2 +dy2)
        ' PROBLEMA /0 se la retta è parallela all'asse
        ' intanto trasformo tutto in x1,y1


        ReDim pilla(0 To 1)
        ReDim pann1(0 To 1)
        ReDim pann2(0 To 1)


        ' cancello
        If rb1_attiva(0) <> 0 Or rb1_attiva(1) <> 0 Then


            ' Runs from dimension 1 down to soloDimen1 and stops at the first active one, so only
            ' one band is drawn: mode 1 is a line from the first corner, mode 3 a rectangle.
            For i = 1 To soloDimen1 Step -1 ' 1 A 0   ' per ora uno solo...

                If rb1_attiva(i) = 1 Then
                    rb1_x2(i) = x2
                    rb1_y2(i) = y2


                    grgegr.DrawLine(penemp, rb1_x1(i), rb1_y1(i), rb1_x2(i), rb1_y2(i))
                    Exit For

                ElseIf rb1_attiva(i) = 3 Then
                    rb1_x2(i) = x2
                    rb1_y2(i) = y2

                    grgegr.DrawLine(penemp, rb1_x1(i), rb1_y1(i), rb1_x2(i), rb1_y1(i))
                    grgegr.DrawLine(penemp, rb1_x1(i), rb1_y2(i), rb1_x2(i), rb1_y2(i))
                    grgegr.DrawLine(penemp, rb1_x1(i), rb1_y1(i), rb1_x1(i), rb1_y2(i))
                    grgegr.DrawLine(penemp, rb1_x2(i), rb1_y1(i), rb1_x2(i), rb1_y2(i))
                    Exit For

                End If
            Next

        End If
        '//////////////inserendo qui tutta la procedura di trapping del punto disposto mi semplifica l'uso indipendentemente dalla logica del programmatore
        If (rb1_atttra(1) = 1) Or (rb1_atttra(0) = 1 And soloDimen1 = 0) Then
            ' disegno trappola

            If beccato = 1 Then
                ' The colour follows beccato from rb2_aggancioPunto: 1 on a line, 2 on a point,
                ' anything else not found.
                trapbeccato.Color = rb1_coltr1(dbg_colsfondo)
            ElseIf beccato = 2 Then
                trapbeccato.Color = rb1_coltr2(dbg_colsfondo)
            Else
                trapbeccato.Color = rb1_coltr0(dbg_colsfondo)

            End If

            rb1_xtrap = x2
            rb1_ytrap = y2


            ' Circle of rb1_rtrap pixels around the cursor; rb2_trappolareale_ converts the same
            ' radius to real units.
            grgegr.DrawEllipse(trapbeccato, x2 - rb1_rtrap, y2 - rb1_rtrap, rb1_rtrap * 2, rb1_rtrap * 2)

        End If
        trapbeccato.Dispose()
        penemp.Dispose()
        grgegr.Dispose()
    End Sub


    Public Function rb2_trappolareale_() As Double
        ' 8 pixels at scala 40 give 0.2; scala must not be zero.
        rb2_trappolareale_ = rb1_rtrap / scala
    End Function


End Class
