' Builds the drawing of the left-hand window in the graphic database dgr(0), plus the result
' table, interaction diagrams and case title drawn within it. disegnoFinestraAttiva routes to the
' right or left window. disegnoFinestraSX empties the database and calls the drawing routines in a
' fixed order. Each band of the sheet starts where the previous one ended, through the shared
' zmin/zmax pairs (car, lon, sol, DI, tab). Every step reports through the ByRef flag ritorno, and
' the first 0 stops the sequence before plotting. The result table turns per-asta verdicts into a
' string grid that disegnTabella lays out, while disegnoDiagInt scales and stacks one interaction
' diagram per asta and stores each frame in the it1_ arrays.
Imports System.Drawing.Drawing2D
Imports VarBan

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' punfin 1 selects the right window, with its last argument fixed at 0. Any other value draws
    ''' the left window without exploded bars, since dispFerriEsplosi keeps its default; ritorno is
    ''' passed through so the caller sees a failure.
    ''' </summary>
    Public Sub disegnoFinestraAttiva(ByVal punfin As Integer, _
                                     Optional ByVal punast As Integer = -1, _
                                     Optional ByVal puncam As Integer = -1, _
                                     Optional ByVal ottimizza As Integer = 0, _
                                     Optional ByRef ritorno As Integer = 1)

        If punfin = 1 Then
            disegnoFinestraDX(punast, puncam, ottimizza, ritorno, 0)
        Else
            disegnoFinestraSX(punast, puncam, , ottimizza, ritorno)
        End If
    End Sub

    Public Sub disegnoFinestraSX(Optional ByVal punast As Integer = -1, _
                                 Optional ByVal puncam As Integer = -1, _
                                 Optional ByVal dispFerriEsplosi As Integer = 0, _
                                 Optional ByVal ottimizza As Integer = 0, _
                                 Optional ByRef ritorno As Integer = 1)

        ' The carpentry extents are reset so the first band starts from zero; every later band
        ' chains from zmaxcar.
        zmincar = 0
        zmaxcar = 0
        xmincar = 0
        xmaxcar = 0

        ' ritorno starts at 1; any step below may set it to 0, and the sequence then stops at
        ' once, so nothing is plotted.
        ritorno = 1

        ' With no asta given, the current asta and campo are used; a campo passed alone with
        ' punast -1 is overwritten.
        If punast = -1 Then
            punast = astacor_()
            puncam = campocor_()
        End If

        ' The database is emptied first, so each call rebuilds the whole window from scratch.
        dgr(0).svuotaDataBase(pr1.VuteD(10), pr1.VuteI(1))
        '                                         ^
        '                                         |
        '         visualizzazione larghezza -------

        '------------------------------------ aggiunta livello 1 GENERICO
        dgr(0).aggiungiLivello("Generico", ritorno)
        If ritorno = 0 Then Exit Sub

        ' Bars are laid out exploded only on request; disegnoFinestraAttiva never requests it.
        If dispFerriEsplosi = 1 Then
            disponiFerriEsplosi()
        End If


        servizioDisegnoPlinto(ritorno)
        If ritorno = 0 Then Exit Sub

        componiSezioniTipo()

        servizioDisegnoAste(ritorno)
        If ritorno = 0 Then Exit Sub

        If infagg_staffatipo_c.Checked Then
            servizioDisegnoNumStaffaTipo()
        End If

        If infagg_SchIns_c.Checked Then
            servizioDisegnoschedeInstabilita()
        End If

        servizioDisSezioniInFSX(ritorno)
        If ritorno = 0 Then Exit Sub

        disegnoFerriInCarpenteria(ritorno)
        If ritorno = 0 Then Exit Sub

        disegnoStaffeInCarpenteria(ritorno)
        If ritorno = 0 Then Exit Sub

        ' Each band opens with min equal to max at the end of the band above, so a band that draws
        ' nothing takes no room and the next one starts in the same place.
        zminlon = zmaxcar
        zmaxlon = zminlon

        disegnoFerriEsplosi(ritorno)
        If ritorno = 0 Then Exit Sub

        zminsol = zmaxlon
        zmaxsol = zminsol

        ' The two diagram routines fill these flags; disegnoDiagInt sets its flag to 1 once past
        ' its visibility checks, and the case title is drawn when either flag is 1.
        Dim errorediagInt As Integer
        Dim erroresoll As Integer

        disegnoSollecitazioni(erroresoll, ritorno)
        If ritorno = 0 Then Exit Sub


        zminDI = zmaxsol
        zmaxDI = zminDI

        disegnoDiagInt(errorediagInt, ritorno)
        If ritorno = 0 Then Exit Sub

        If erroresoll = 1 Or errorediagInt = 1 Then
            disegnoTitoloSollec()
        End If

        ' The table band starts below the interaction diagrams; disegnoTabellaRisultati adds the
        ' gap VuteD(49).
        zmintab = zmaxDI
        zmaxtab = zmintab
        ' ------------------------------------------------- disegno Tabelle risultati
        If tabellaRisultati_c.Checked = True Then
            dgr(0).aggiungiLivello("Tabelle risultati", ritorno)

            disegnoTabellaRisultati(ritorno)
            If ritorno = 0 Then Exit Sub
        End If


        ' Optimised scaling is applied just before plotting, so it acts on everything added above.
        If ottimizza = 1 Then dgr(0).scalaOttimizzata(lonDis_c)

        dgr(0).plottoDatabase(lonDis_c)
    End Sub


    ''' <summary>
    ''' Adds the 3D name of case puncas to a "NO (...)" list in testo. Text without "NO" (such as
    ''' "SI" or "-") becomes "NO (name)". Otherwise the closing parenthesis is cut and ",name)"
    ''' appended, unless the name already follows "(" or ",". Example: "NO (A)" with B gives "NO
    ''' (A,B)"; adding A again leaves it unchanged.
    ''' </summary>
    Public Sub stringadiNonverifica_(ByRef testo As String, ByVal puncas As Integer)
        If InStr(testo, "NO") = 0 Then
            testo = "NO (" & pcs_nom3d(puncas) & ")"
        Else
            If InStr(testo, "(" & pcs_nom3d(puncas)) = 0 And InStr(testo, "," & pcs_nom3d(puncas)) = 0 Then
                testo = Strings.Left(testo, Len(testo) - 1) & "," & pcs_nom3d(puncas) & ")"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lays out an nrorig by nrocol grid of texts from origin (zori, xori): columns grow along the
    ''' first coordinate from zori, rows go down the second from xori. A cell whose text starts with
    ''' "|" shows the text without that mark and has no left border on its row. colcel gives each
    ''' cell's text colour, and sbarra 1 crosses the whole table with two red diagonals.
    ''' </summary>
    Public Sub disegnTabella(ByVal nrorig As Integer, _
                             ByVal nrocol As Integer, _
                             ByVal desCel(,) As String, _
                             ByVal colcel(,) As Integer, _
                             ByVal zori As Double, _
                             ByVal xori As Double, _
                             ByRef ritorno As Integer, _
                             Optional ByVal sbarra As Integer = 0)
        Dim punrig As Integer
        Dim puncol As Integer
        Dim maxcardesc As Integer
        Dim larCel0 As Double
        Dim larcel As Double
        Dim altcel As Double
        Dim semralt As Double
        Dim semrlar As Double
        Dim coltabella As Integer
        Dim rigIniz As Integer
        Dim rigfin As Integer
        Dim descella As String
        ' Fixed bounds: the arrays hold nrocol+1 and nrorig+1 edges, so at most 20 columns and 51
        ' rows.
        Dim larcol(20) As Double
        Dim rigord(51) As Double
        Dim xrig As Double
        Dim yrig As Double

        coltabella = VarieBanDrawing.ColInteroDaWin_(Color.White)
        ' Cell sizes come from the "PIL-tabellaRisult" text style: one character width and the
        ' character height.
        larCel0 = dgr(0).baseCarat_(dgr(0).punslt_("PIL-tabellaRisult", 1), 0)
        altcel = dgr(0).altCarat_(dgr(0).punslt_("PIL-tabellaRisult", 1), 0)
        semralt = altcel * 0.5
        semrlar = larCel0 * 0.5

        ' ritorno stays 0 until the first drawing call sets it.
        ritorno = 0

        larcol(0) = zori
        rigord(0) = xori
        ' Row edges step down by altcel + 2*semralt, twice the character height: with altcel 3 the
        ' edges are xori, xori-6, xori-12 and so on.
        For punrig = 1 To nrorig
            rigord(punrig) = rigord(punrig - 1) - altcel - 2 * semralt
        Next


        For puncol = 0 To nrocol - 1
            maxcardesc = 0
            ' Text sits half a character width in from the column's left edge and half a character
            ' height above the row's lower edge.
            xrig = larcol(puncol) + semrlar
            For punrig = 0 To nrorig - 1
                descella = desCel(punrig, puncol)
                If Mid(descella, 1, 1) = "|" Then
                    descella = Strings.Right(descella, Len(descella) - 1)
                End If

                If descella <> "" Then
                    yrig = rigord(punrig + 1) + semralt

                    dgr(0).aggiungiTesto(descella, xrig, yrig, "PIL-tabellaRisult", 0, "|punliv=1|", 0, 0, ritorno, colcel(punrig, puncol))
                    If ritorno = 0 Then Exit Sub
                    maxcardesc = Math.Max(maxcardesc, Len(descella))
                End If
            Next

            ' Column width is the longest text in characters times the character width, plus one
            ' character height of padding: 5 characters of width 2 with height 3 give 13.
            larcel = larCel0 * maxcardesc + 2 * semralt
            larcol(puncol + 1) = larcol(puncol) + larcel
        Next

        If sbarra = 1 Then
            dgr(0).aggiungiLinea(larcol(0), rigord(0), larcol(nrocol), rigord(nrorig), VarieBanDrawing.ColInteroDaWin_(Color.Red), 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiLinea(larcol(0), rigord(nrorig), larcol(nrocol), rigord(0), VarieBanDrawing.ColInteroDaWin_(Color.Red), 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
        End If

        ' Every row edge, top and bottom included, is a full-width line.
        For punrig = 0 To nrorig
            dgr(0).aggiungiLinea(larcol(0), rigord(punrig), larcol(nrocol), rigord(punrig), coltabella, 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
        Next

        ' Left borders: consecutive rows whose cell does not start with "|" merge into one
        ' vertical segment from rigIniz to rigfin, and a "|" cell ends the run. Empty cells count
        ' as bordered.
        For puncol = 0 To nrocol - 1
            rigIniz = -1
            For punrig = 0 To nrorig - 1
                If Mid(desCel(punrig, puncol), 1, 1) <> "|" Then
                    If rigIniz = -1 Then rigIniz = punrig
                    rigfin = punrig + 1
                Else
                    If rigIniz <> -1 Then
                        ' una linea:
                        dgr(0).aggiungiLinea(larcol(puncol), rigord(rigIniz), larcol(puncol), rigord(rigfin), coltabella, 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                        If ritorno = 0 Then Exit Sub
                        rigIniz = -1
                    End If
                End If
            Next

            ' A run that reaches the last row is closed here, after the loop.
            If rigIniz <> -1 Then
                ' una linea:
                dgr(0).aggiungiLinea(larcol(puncol), rigord(rigIniz), larcol(puncol), rigord(rigfin), coltabella, 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
            End If
        Next

        ' The right edge is drawn once over all rows, whatever marks the last column has.
        dgr(0).aggiungiLinea(larcol(nrocol), rigord(0), larcol(nrocol), rigord(nrorig), coltabella, 0, "|punliv=1|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
        If ritorno = 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' Tabella riassuntiva dei risultati a destra dei diagrammi: una riga per asta con l'esito della
    ''' flessione (deformazioni limite) e del taglio nei casi SLU, "NO (casi)" dove non verifica, e il
    ''' rapporto di armatura longitudinale presente rispetto al minimo e al massimo dell'asta.
    ''' </summary>
    Public Sub disegnoTabellaRisultati(ByRef ritorno As Integer)
        ' One header row plus one row per asta, in four columns.
        Dim nrorig As Integer = pi2_nroast + 1
        Dim desCel(nrorig - 1, 3) As String
        Dim colcel(nrorig - 1, 3) As Integer
        Dim punast, punsol, puncam, punass, pt, i As Integer
        Dim colNO As Integer = VarieBanDrawing.ColInteroDaWin_(Color.Red)
        Dim testo As String
        Dim presente As Boolean

        ' -1 stays as the colour of cells without a failure; only cells containing "NO" are
        ' recoloured red below.
        For punast = 0 To nrorig - 1
            For i = 0 To 3
                colcel(punast, i) = -1
            Next
        Next
        desCel(0, 0) = "ASTA"
        desCel(0, 1) = "FLESSIONE"
        desCel(0, 2) = "TAGLIO"
        desCel(0, 3) = "ARMATURA %"

        For punast = 0 To pi2_nroast - 1
            desCel(punast + 1, 0) = CStr(punast + 1)

            'flessione: deformazioni entro i limiti in ogni campo delle soluzioni SLU
            testo = "SI"
            ' Only solutions of this asta whose case is of SLU type count; if there are none the
            ' cell shows "-". Each of the three campi that fails the deformation check adds its
            ' case to the NO list.
            presente = False
            For punsol = 0 To po1_nrosol - 1
                If po1_punast(punsol) = punast AndAlso pc2_tipslu_(po1_puncas(punsol), 1, 1, 1) = 1 Then
                    presente = True
                    For puncam = 0 To 2
                        If Not po2_verPFDpunsol_(punsol, puncam) Then stringadiNonverifica_(testo, po1_puncas(punsol))
                    Next
                End If
            Next
            If Not presente Then testo = "-"
            desCel(punast + 1, 1) = testo

            'taglio: rapporto sollecitazione / resistenza in ogni campo e in ogni direzione
            testo = "-"
            ' Shear starts at "-" and turns to "SI" at the first campo and direction where pt, as
            ' left by the call, is not -1. A ratio above 1 adds the case of solution pt instead.
            ' Once the text holds NO, later passing ratios leave it unchanged.
            For puncam = 0 To 2
                For punass = 0 To 1
                    If po2_taglioRapportoMaxCampo_(punast, puncam, punass, pt) > 1 Then
                        stringadiNonverifica_(testo, po1_puncas(pt))
                    ElseIf pt <> -1 AndAlso testo = "-" Then
                        testo = "SI"
                    End If
                Next
            Next
            desCel(punast + 1, 2) = testo

            'armatura longitudinale
            testo = CStr(Math.Round(100 * ra1_presente(punast), 2))
            ' Shown as a percentage with two decimals and marked NO when above the maximum or
            ' below the larger of the asta minimum and VuteD(106)/100. Example: ratio 0.008 shows
            ' 0.8; with VuteD(106) at 1 the floor is at least 0.01, so the cell reads "0.8 NO".
            If ra1_presente(punast) > ra1_massimo(punast) Or ra1_presente(punast) < Math.Max(ra1_minimo(punast), pr1.VuteD(106) / 100) Then
                testo = testo & " NO"
            End If
            desCel(punast + 1, 3) = testo

            ' Any of the three result cells that contains NO is coloured red.
            For i = 1 To 3
                If InStr(desCel(punast + 1, i), "NO") > 0 Then colcel(punast + 1, i) = colNO
            Next
        Next

        ' The table starts the gap VuteD(49) past zmintab, level with the net end of the last
        ' asta.
        disegnTabella(nrorig, 4, desCel, colcel, zmintab + pr1.VuteD(49), cr2_xmaxastaNet_(pi2_nroast - 1), ritorno)
    End Sub

    ''' <summary>
    ''' Draws one interaction diagram per asta for the selected case in the DI band. Each is scaled
    ''' to the band height less 20 and stacked from the end of the last asta, with optional solution
    ''' points, a dimension of the largest Z and Nmin/Nmax labels. disegnatoQualcosa is 0 when the
    ''' case is missing or not shown.
    ''' </summary>
    Public Sub disegnoDiagInt(ByRef disegnatoQualcosa As Integer, ByRef ritorno As Integer)
        Dim punast As Integer
        Dim puncam As Integer
        Dim punPun As Integer
        Dim txtSped As Double
        Dim altSpaz As Double
        Dim altSol As Double
        Dim larcar As Double
        Dim devedi As Double
        Dim devedi_p As Double
        Dim larcarplot As Double
        Dim punliv As Integer
        Dim scalaAsta(50) As Double
        Dim puncas As Integer
        Dim punses As Integer
        Dim ycentro As Double
        Dim xmax As Double
        Dim xmin As Double
        Dim ymax As Double
        Dim ymin As Double
        Dim zcentro As Double
        Dim xcalco As Double
        Dim yori As Double
        Dim yiniz As Double
        Dim ali As Integer
        Dim ll_soglia As Double
        Dim ylMaxDI As Double
        Dim punSolNor As Integer
        Dim Xmax_carp As Double
        Dim punsol As Integer
        Dim descri As String

        puncas = solCas_c.SelectedIndex
        punses = solsest_c.SelectedIndex

        ' devedi_p is the room for a diagram: the band height VuteD(50) less a margin of 20, used
        ' for both directions.
        devedi_p = pr1.VuteD(50) - 20
        larcarplot = devedi_p

        altSpaz = dgr(0).altCarat_(dgr(0).punslt_("PIL-titoloSez", 1), 0)
        txtSped = dgr(0).altCarat_(dgr(0).punslt_("PIL-titoloSez", 1), 0)
        larcar = dgr(0).baseCarat_(dgr(0).puntipquo_("PIL-sollecitazioni", 1), 1)
        altSol = dgr(0).altCarat_(dgr(0).puntipquo_("PIL-sollecitazioni", 1), 1)

        disegnatoQualcosa = 1

        ' visualizzazione sollecitazioni di progetto non attiva
        ' oppure
        ' caso di sollecitazione non associato alla sezione corrente
        ' oppure
        ' flag visualizzazione diagrammi di interazione spento
        If puncas = -1 OrElse Not (solvis_c.Checked And it1_attivo(puncas) = 1 And diagInt_c.Checked) Then
            disegnatoQualcosa = 0
            Exit Sub
        End If

        ' -------------------------------------------------------------------------------------
        ' calcolo moltiplicatore di disegno diagrammi di interazione
        ' -------------------------------------------------------------------------------------

        If DInorMin_c.Checked And DInorMax_c.Checked Then
            ' due valori min e max associati all'Asta DI
            punSolNor = -1
        ElseIf DInorMin_c.Checked Then
            ' valore min associati all'Asta DI
            punSolNor = 0
        Else
            ' valore max associato all'Asta DI
            punSolNor = 1
        End If

        ' Per-asta scale: the diagram range in Z and Y for the chosen curve must fit devedi_p both
        ' ways. When the solution points are shown, that range is widened to the range of the
        ' design moments. Example: room 100, Z range 500 and Y range 200 give min(0.2, 0.5) = 0.2.
        ' 9999 marks an asta with no drawable diagram.
        For punast = 0 To pi2_nroast - 1
            If it2_nullo_(puncas, punast) = 1 Then
                ' caso nullo: non disegno
                scalaAsta(punast) = 9999
                Continue For
            End If

            larcar = it2_maxZ_(puncas, punast, punSolNor) - it2_minZ_(puncas, punast, punSolNor)
            devedi = it2_maxY_(puncas, punast, punSolNor) - it2_minY_(puncas, punast, punSolNor)


            If DIpuntiSol_c.Checked = True Then
                ' scale con punti delle sollecitazioni
                larcar = Math.Max(larcar, (po2_sollecMaxAsta_(punast, puncas, 5) - po2_sollecMinAsta_(punast, puncas, 5)))
                devedi = Math.Max(devedi, (po2_sollecMaxAsta_(punast, puncas, 4) - po2_sollecMinAsta_(punast, puncas, 4)))
            End If

            If larcar < 0.0000001 Or devedi < 0.0000001 Then
                scalaAsta(punast) = 9999
                Continue For
            End If

            larcar = larcarplot / larcar
            devedi = devedi_p / devedi

            scalaAsta(punast) = Math.Min(larcar, devedi)
        Next punast

        ' Without differentiated scales every drawable asta takes the smallest scale, so diagrams
        ' compare at one size. The 9999 marks are kept; if every asta is marked, the minimum stays
        ' 9999 and nothing changes.
        If DIscalaDifferenziata_c.Checked = False Then
            ' ricerca minima scala
            larcar = 9999
            For punast = 0 To pi2_nroast - 1
                larcar = Math.Min(larcar, scalaAsta(punast))
            Next punast

            ' scala unica
            For punast = 0 To pi2_nroast - 1

                If scalaAsta(punast) <> 9999 Then
                    scalaAsta(punast) = larcar
                End If
            Next punast

        End If
        '-----------------

        zminDI = zminDI + pr1.VuteD(49)
        ' The band opens after the gap VuteD(49) and is VuteD(50) tall.
        zmaxDI = zminDI + pr1.VuteD(50)
        ylMaxDI = zmaxDI


        ' Xmax_carp tracks the lowest point reached so far along the asta direction, starting at
        ' the net end of the last asta.
        Xmax_carp = cr2_xmaxastaNet_(pi2_nroast - 1)


        ' Aste are drawn from last to first, each one below the labels of the one drawn before it.
        For punast = pi2_nroast - 1 To 0 Step -1
            If it1_numdia(puncas, punast) = 0 Then
                Continue For
            End If

            If scalaAsta(punast) = 9999 Then
                Continue For
            End If

            xcalco = devedi_p + 20 + txtSped

            If soltest_c.Checked = True Then
                xcalco = xcalco + altSol * 1.5
            End If

            If DInorMin_c.Checked = True Then
                xcalco = xcalco + txtSped * 1.5
            End If

            If it1_numdia(puncas, punast) = 2 And DInorMax_c.Checked = True Then
                xcalco = xcalco + txtSped * 1.5
            End If

            yiniz = zminDI

            yori = zmaxDI

            ylMaxDI = Math.Max(ylMaxDI, yori)

            ' zcentro centres the full Z range of both curves in the band. ycentro puts the
            ' diagram's top 10 units below whichever is lower: the previous labels or this asta's
            ' net end.
            zcentro = (yori + yiniz) * 0.5 - (it2_maxZ_(puncas, punast, -1) + it2_minZ_(puncas, punast, -1)) * 0.5 * scalaAsta(punast)
            ll_soglia = Math.Min(Xmax_carp, cr2_xmaxastaNet_(punast))
            ycentro = ll_soglia - it2_maxY_(puncas, punast, -1) * scalaAsta(punast) - 10


            ' sollecitazioni partizionate
            For puncam = 0 To it1_numdia(puncas, punast) - 1

                ' With punSolNor -1 both curves are drawn, otherwise only the curve with that
                ' index.
                If punSolNor = -1 Or punSolNor = puncam Then

                    ' Consecutive points form one segment, so a curve of n points gives n-1
                    ' segments. The info string carries the case, asta, curve, point index and
                    ' both moment pairs.
                    For punPun = 0 To it1_nropun(puncas, punast, puncam) - 2
                        xmin = zcentro + it1_Mz(puncas, punast, puncam, punPun) * scalaAsta(punast)
                        ymax = ycentro + it1_My(puncas, punast, puncam, punPun) * scalaAsta(punast)

                        xmax = zcentro + it1_Mz(puncas, punast, puncam, punPun + 1) * scalaAsta(punast)
                        ymin = ycentro + it1_My(puncas, punast, puncam, punPun + 1) * scalaAsta(punast)

                        descri = "|descri=lineaDI|"
                        VarieBanali.aggiungi_info(descri, "puncas=" & puncas, 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "punast=" & punast, 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "pundia=" & puncam, 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "punpun=" & punPun, 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "Mz1=" & it1_Mz(puncas, punast, puncam, punPun), 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "My1=" & it1_My(puncas, punast, puncam, punPun), 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "Mz2=" & it1_Mz(puncas, punast, puncam, punPun + 1), 1, 0, 1)
                        VarieBanali.aggiungi_info(descri, "My2=" & it1_My(puncas, punast, puncam, punPun + 1), 1, 0, 1)

                        dgr(0).aggiungiLinea(xmin, ymax, xmax, ymin, colDInor_(puncam), 0, descri, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                        If ritorno = 0 Then Exit Sub

                        ' Optional contour points are marked with a small cross of half-size 1.
                        If DIpunticontorno_c.Checked = True Then
                            ' aggiunge il punto in corrispondenza del punto del diag int

                            dgr(0).aggiungiLinea(xmin + 1, ymax, xmin - 1, ymax, 500000, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                            If ritorno = 0 Then Exit Sub

                            dgr(0).aggiungiLinea(xmin, ymax + 1, xmin, ymax - 1, 500000, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                            If ritorno = 0 Then Exit Sub
                        End If

                    Next punPun
                End If
            Next puncam

            ' disegno boundin box sollecitazioni
            xmin = zcentro + it2_minZ_(puncas, punast, punSolNor) * scalaAsta(punast) - 10
            xmax = zcentro + it2_maxZ_(puncas, punast, punSolNor) * scalaAsta(punast) + 10
            ymax = ycentro + it2_minY_(puncas, punast, punSolNor) * scalaAsta(punast) - 10
            ymin = ycentro + it2_maxY_(puncas, punast, punSolNor) * scalaAsta(punast) + 10

            ' The frame widens the range of the chosen curve by 10 on each side; only the two axes
            ' through the origin are drawn, in the colour from colgrigioinvisibile_.
            dgr(0).aggiungiLinea(xmin, ycentro, xmax, ycentro, colgrigioinvisibile_(), 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub

            dgr(0).aggiungiLinea(zcentro, ymax, zcentro, ymin, colgrigioinvisibile_(), 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub

            ' Frame, origin and scale of each asta go into the it1_ arrays. The value in ymax, the
            ' lower bound in the asta direction, goes to it1_xmin, and ymin goes to it1_xmax.
            it1_zmin(punast) = xmin
            it1_zmax(punast) = xmax
            it1_xmin(punast) = ymax
            it1_xmax(punast) = ymin
            it1_zori(punast) = zcentro
            it1_xori(punast) = ycentro
            it1_scal(punast) = scalaAsta(punast)

            If DIpuntiSol_c.Checked = True Then
                ' disegno punti delle sollecitazioni


                For punliv = 0 To 1
                    ' Pass 0 draws solution points of the other sections in colage_(0), and is
                    ' skipped when vissescor_c is checked; pass 1 draws those of the current
                    ' section punses in light red.
                    If vissescor_c.Checked = True And punliv = 0 Then
                        Continue For
                    End If

                    If punliv = 0 Then
                        ali = colage_(0)
                    Else
                        ali = VarieBanDrawing.ColInteroDaWin_(255, 200, 200)
                    End If


                    For punsol = 0 To po1_nrosol - 1
                        If po1_punast(punsol) <> punast Or po1_puncas(punsol) <> puncas Then
                            Continue For
                        End If

                        ' And binds tighter than Or, so this reads (pass 0 and another section) or
                        ' (pass 1 and the current section).
                        If punliv = 0 And po1_punses(punsol) <> punses Or punliv = 1 And po1_punses(punsol) = punses Then
                            For puncam = 0 To 2

                                descri = "|descri=puntiSollDI|"
                                VarieBanali.aggiungi_info(descri, "puncas=" & puncas, 1, 0, 1)
                                VarieBanali.aggiungi_info(descri, "punses=" & po1_punses(punsol), 1, 0, 1)
                                VarieBanali.aggiungi_info(descri, "punast=" & punast, 1, 0, 1)
                                VarieBanali.aggiungi_info(descri, "puncam=" & puncam, 1, 0, 1)

                                ' Index 5 gives the Z moment, 4 the Y moment and 0 the axial
                                ' force, as the info keys Mzed, Myed and Ned show; each campo
                                ' gives a cross of half-size 2.
                                xmin = po2_sollecDaIndice_(punsol, puncam, 5, 1, 1)
                                ymax = po2_sollecDaIndice_(punsol, puncam, 4, 1, 1)
                                larcar = po2_sollecDaIndice_(punsol, puncam, 0, 1, 1)

                                VarieBanali.aggiungi_info(descri, "Mzed=" & xmin, 1, 0, 1)
                                VarieBanali.aggiungi_info(descri, "Myed=" & ymax, 1, 0, 1)
                                VarieBanali.aggiungi_info(descri, "Ned=" & larcar, 1, 0, 1)

                                xmin = zcentro + xmin * scalaAsta(punast)
                                ymax = ycentro + ymax * scalaAsta(punast)

                                dgr(0).aggiungiLinea(xmin + 2, ymax, xmin - 2, ymax, ali, 0, descri, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                If ritorno = 0 Then Exit Sub

                                dgr(0).aggiungiLinea(xmin, ymax + 2, xmin, ymax - 2, ali, 0, descri, 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                If ritorno = 0 Then Exit Sub

                            Next puncam
                        End If
                    Next punsol
                Next punliv
            End If

            ' Xmax_carp moves to the frame's lower edge; the dimension and labels below push it
            ' further.
            Xmax_carp = ycentro + it2_minY_(puncas, punast, punSolNor) * scalaAsta(punast) - 10

            ' The dimension runs from the origin to the largest Z, shows that value rounded, and
            ' takes 1.5 line heights.
            If soltest_c.Checked = True Then

                xmax = it2_maxZ_(puncas, punast, punSolNor)

                descri = CStr(Math.Round(xmax))

                xmax = zcentro + xmax * scalaAsta(punast)
                ymax = Xmax_carp

                dgr(0).aggiungQuota(zcentro, ymax, xmax, ymax, "PIL-sollecitazioni", 0, 2, "|grbposiztesto=1|testosost=" & descri & "|", 1, 1, 0, 0, 0, 0)

                Xmax_carp = Xmax_carp - altSol * 1.5
            End If

            xmin = zcentro + it2_minZ_(puncas, punast, punSolNor) * scalaAsta(punast)
            ymax = Xmax_carp - txtSped

            ' The Nmin and Nmax labels start one text height below and each take 1.5 more; Nmax
            ' appears only when the asta has two curves.
            If DInorMin_c.Checked = True Then

                descri = "Nmin = " & Math.Round(it1_Nr(puncas, punast, 0))
                ymax = ymax - txtSped * 1.5
                dgr(0).aggiungiTesto(descri, xmin, ymax, "PIL-titoloSez", 0, "non_presente", 0, 0, 1, -1)
            End If

            If it1_numdia(puncas, punast) = 2 And DInorMax_c.Checked = True Then

                descri = "Nmax = " & Math.Round(it1_Nr(puncas, punast, 1))
                ymax = ymax - txtSped * 1.5
                dgr(0).aggiungiTesto(descri, xmin, ymax, "PIL-titoloSez", 0, "non_presente", 0, 0, 1, -1)
            End If

            ' The last label position becomes the limit for the next asta.
            Xmax_carp = ymax


        Next punast


        zmaxDI = ylMaxDI

    End Sub

    ''' <summary>
    ''' Writes the case name and its description at the start of the solicitations band (zmaxlon
    ''' plus the gap VuteD(49)). The name sits 8 units plus 3 character heights past the net end of
    ''' the last asta, and the description 2 character heights back from it.
    ''' </summary>
    Public Sub disegnoTitoloSollec()
        Dim altcar As Double
        Dim puncas As Integer
        Dim ydes As Double
        Dim xdes As Double
        Dim Descri As String
        Dim spaz As Double
        Dim larctitulcaso As Double

        spaz = 8
        larctitulcaso = 3

        altcar = dgr(0).altCarat_(dgr(0).punslt_("PIL-normale", 1), 0)

        puncas = solCas_c.SelectedIndex

        ydes = zmaxlon + pr1.VuteD(49)
        xdes = cr2_xmaxastaNet_(pi2_nroast - 1) + spaz

        Descri = "CASO " & pcs_nom3d(puncas)
        xdes = xdes + larctitulcaso * altcar

        dgr(0).aggiungiTesto(Descri, ydes, xdes, "PIL-normale", 0, "non_presente", 0, 0, 1, -1)

        Descri = "(" & Trim(pcs_descr(puncas)) & ")"
        xdes = xdes - 2 * altcar

        dgr(0).aggiungiTesto(Descri, ydes, xdes, "PIL-normale", 0, "non_presente", 0, 0, 1, -1)
    End Sub

    ''' <summary>
    ''' Returns 1 as soon as any of the six solicitation components or the deformation is checked, 0
    ''' when none is.
    ''' </summary>
    Public Function sollecitazioniAccese_() As Integer
        If solNd_c.Checked = True Then
            Return 1
        End If

        If solVyd_c.Checked = True Then
            Return 1
        End If

        If solVzd_c.Checked = True Then
            Return 1
        End If

        If solTd_c.Checked = True Then
            Return 1
        End If

        If solMyd_c.Checked = True Then
            Return 1
        End If

        If solMzd_c.Checked = True Then
            Return 1
        End If

        If deform_c.Checked = True Then
            Return 1
        End If

        Return 0
    End Function


End Class
