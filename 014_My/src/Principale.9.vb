' Lays out and draws reinforcement-bar annotations into the graphics database dgr(0). It draws
' leader lines with grouped labels beside a cross-section, stirrup lines and bar polylines in the
' longitudinal profile, and exploded bar drawings with dimensions and chain captions.
' disponiFerriEsplosi runs the exploded-bar pipeline: it generates bars and chains, compacts or
' expands the chains, and then calcola_dZesplosi works out each bar's offset Zesplo and each
' chain's extent zminET/zmaxET. disegnoFerriEsplosi later draws every bar through
' disegnoSingoloFerroEsploso at zminlon plus that offset, and zmaxlon tracks the right bound.
' Drawing stops at the first dgr line or dimension call that leaves ritorno at 0.
Imports System.Drawing.Drawing2D
Imports VarBan
Imports v2d

Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws, to the right of section pass pszT, one leader per distinct bar height, ending in a
    ''' label that lists that level's bars grouped by diameter; zMaxSez and xMinSez are only
    ''' widened, never reset.
    ''' </summary>
    Public Sub servizioDisegnoIndicatoriFerri(ByVal pszT As Integer, ByVal Zori As Double, ByVal Xori As Double, ByVal molC As Double, ByRef zMaxSez As Double, ByRef xMinSez As Double)
        Dim ritorno, colorelinee As Integer
        Dim d1car, d2car As Double

        Dim fser As ferriInSezione
        fser = fse(zt1_pas(pszT))

        Dim i, j As Integer
        ' Each leader keeps up to 8 points per row (index 5 is never set); rows go up to 30.
        Dim punxl(30, 7), punzl(30, 7), dLL() As Double
        Dim contaFer, puntaTabFer(), puntaTabFer2(), tabNroDia() As Integer
        Dim tabZFer(), tabDia() As Double
        Dim tabZFS(), tabDescr() As String
        ReDim dLL(6), puntaTabFer(500), puntaTabFer2(500), tabZFer(30), tabZFS(30), tabDescr(30), tabNroDia(30), tabDia(30)

        Dim cont, nroFerStampati As Integer
        Dim tabNro() As Integer

        ' d1car is the character height and d2car the character width of style PIL-normale; all
        ' spacings scale with d1car and text widths are estimated with d2car.
        d1car = dgr(0).altCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        d2car = dgr(0).baseCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        colorelinee = VarieBanDrawing.ColInteroDaWin_(Color.Blue)

        ReDim tabNro(30)

        If fser.nroFer = 0 Then Exit Sub

        ' Bars are grouped into height levels: a bar joins the first level whose Y is within 1 of
        ' it, otherwise it opens a new level; e.g. Yfer 10, 10.5, 40 give levels 10 (bars 0,1) and
        ' 40 (bar 2).
        contaFer = 1                      'numero di descrizioni ferri diversi
        tabZFer(0) = fser.Yfer(0)         'tabella delle quote dei diversi ferri stampati
        puntaTabFer(0) = 0        'tabella di collegamento descrizioni/z
        For i = 1 To fser.nroFer - 1
            puntaTabFer(i) = -1
            For j = 0 To contaFer - 1
                ' The tolerance is measured from the Y of the bar that opened the level, so 10,
                ' 10.9 and 11.8 give two levels, not one.
                If Math.Abs(fser.Yfer(i) - tabZFer(j)) < 1 Then
                    puntaTabFer(i) = j
                    Exit For
                End If
            Next j
            If puntaTabFer(i) = -1 Then
                ' A 31st distinct level aborts the whole routine before anything is drawn.
                If contaFer >= 30 Then Exit Sub
                contaFer = contaFer + 1
                tabZFer(contaFer - 1) = fser.Yfer(i)
                puntaTabFer(i) = contaFer - 1
            End If
        Next i

        ' Sorts the levels by descending Y and remaps every bar when two levels swap, so the
        ' earlier example becomes tabZFer = 40, 10 with puntaTabFer = 1, 1, 0.
        For i = 0 To contaFer - 2
            For j = i + 1 To contaFer - 1
                If tabZFer(i) < tabZFer(j) Then
                    scambio(tabZFer(i), tabZFer(j))
                    For cont = 0 To fser.nroFer - 1
                        If puntaTabFer(cont) = i Then puntaTabFer(cont) = j Else If puntaTabFer(cont) = j Then puntaTabFer(cont) = i
                    Next
                End If
            Next
        Next

        '*************************************************************************************************************
        'descrizione ferri - preparazione quote
        For i = 0 To contaFer - 1
            ' The counting pass gives each bar an ordinal inside its level in bar-index order; the
            ' next pass reorders these ordinals.
            tabNro(i) = 0   'tabNro(i) indica il numero di ferri a cui corrisponde lo stesso Z
            For j = 0 To fser.nroFer - 1
                If puntaTabFer(j) = i Then
                    tabNro(i) = tabNro(i) + 1
                    puntaTabFer2(j) = tabNro(i) - 1 '(puntaTabFer2(j))=> 0, 1, 2, ...
                End If
            Next j
        Next
        ' Swaps ordinals until, inside each level, they rise with Zfer; Continue Do restarts the
        ' scan after every swap, so the pass ends only when no pair is out of order.
        For i = 0 To contaFer - 1
            For j = 0 To fser.nroFer - 2
                If puntaTabFer(j) = i Then
                    Do
                        For cont = j + 1 To fser.nroFer - 1
                            If puntaTabFer(cont) = i AndAlso _
            ((fser.Zfer(j) > fser.Zfer(cont) And puntaTabFer2(j) < puntaTabFer2(cont)) Or _
             (fser.Zfer(j) < fser.Zfer(cont) And puntaTabFer2(j) > puntaTabFer2(cont))) Then
                                scambio(puntaTabFer2(j), puntaTabFer2(cont))
                                Continue Do
                            End If
                        Next
                        Exit Do
                    Loop
                End If
            Next
        Next

        For i = 0 To contaFer - 1
            nroFerStampati = 0
            For j = 0 To tabNro(i) - 1
                For cont = 0 To fser.nroFer - 1
                    If puntaTabFer(cont) = i And puntaTabFer2(cont) = j Then
                        ' Walking a level in ordinal order, a new group starts only when the
                        ' diameter differs from the previous group, so equal diameters split by
                        ' another one form separate groups.
                        If nroFerStampati = 0 OrElse Math.Abs(fser.Dfer(cont) - tabDia(nroFerStampati - 1)) > 0.0000001 Then
                            nroFerStampati = nroFerStampati + 1
                            tabNroDia(nroFerStampati - 1) = 1
                            tabDia(nroFerStampati - 1) = fser.Dfer(cont)
                            ' The chain number is shown 1-based; tabZFS collects the chain numbers
                            ' of the group, comma-separated.
                            tabZFS(nroFerStampati - 1) = (fe3_puncat_da_ferro_in_sezione_(zt1_pas(pszT), cont) + 1)
                        Else
                            tabNroDia(nroFerStampati - 1) = tabNroDia(nroFerStampati - 1) + 1
                            tabZFS(nroFerStampati - 1) = tabZFS(nroFerStampati - 1) & "," & (fe3_puncat_da_ferro_in_sezione_(zt1_pas(pszT), cont) + 1)
                        End If
                    End If
                Next
            Next
            tabDescr(i) = ""
            For j = 0 To nroFerStampati - 1
                If j > 0 Then tabDescr(i) = tabDescr(i) & "+"
                ' With diameters 1.6, 1.6, 2.0 on chains 3, 4, 5 the label is 2, Chr(216),
                ' "16[3,4]+1", Chr(216), "20[5]"; the diameter is multiplied by 10 and rounded to
                ' an integer.
                tabDescr(i) = tabDescr(i) & tabNroDia(j) & Chr(216) & CInt(tabDia(j) * 10) & "[" & tabZFS(j) & "]"
            Next j
        Next i
        ' Offsets in character heights: start gap, first horizontal leg, tick length, text leg,
        ' text gap, tick drop, and stagger step.
        dLL(0) = 0.2 * d1car
        dLL(1) = 2 * d1car
        dLL(2) = 0.5 * d1car
        dLL(3) = 1.5 * d1car
        dLL(4) = 0.5 * d1car
        dLL(5) = 0.08 * d1car
        dLL(6) = 0.2 * d1car

        ' Point 0 sits just right of the section's maximum Z at the level's height; 1 ends the
        ' horizontal leg; 2 drops or rises to the label row; 3 ends the text leg; 4 is the text
        ' origin; 6–7 form a short tick just below point 0.
        For i = 0 To contaFer - 1
            punxl(i, 0) = Zori + pi3(pi2_punsez(zt1_pas(pszT))).seS_zmax * molC + dLL(0)
            punzl(i, 0) = Xori + tabZFer(i) * molC
            punxl(i, 1) = punxl(i, 0) + dLL(1)
            punzl(i, 1) = punzl(i, 0)
            punxl(i, 2) = punxl(i, 1)
            ' Label rows stack downward from the section top; with d1car = 2.5 the rows sit 1.25,
            ' 5 and 8.75 below seS_ymax*molC.
            punzl(i, 2) = Xori + pi3(pi2_punsez(zt1_pas(pszT))).seS_ymax * molC - d1car / 2 - d1car * 1.5 * i
            punxl(i, 3) = punxl(i, 2) + dLL(3)
            punzl(i, 3) = punzl(i, 2)
            punxl(i, 4) = punxl(i, 3) + dLL(4)
            punzl(i, 4) = punzl(i, 3) - d1car / 2
            punxl(i, 6) = punxl(i, 0)
            punzl(i, 6) = punzl(i, 0) - dLL(5)
            punxl(i, 7) = punxl(i, 6) + dLL(2)
            punzl(i, 7) = punzl(i, 6)
        Next i

        ' dx1 is the smallest gap between a tick end and its vertical leg, and dxtesto is the
        ' shortest text leg; both are then updated over every row.
        Dim dx1 As Double = (punxl(0, 1) - punxl(0, 7))
        Dim dxtesto As Double = (punxl(0, 3) - punxl(0, 2))

        For z = 1 To contaFer - 1
            ' When neighbouring vertical legs would overlap in height, the current leg moves one
            ' stagger step left of the previous one, otherwise right; point 3 is not moved, so the
            ' text leg grows or shrinks.
            If punzl(z - 1, 2) - dLL(6) < punzl(z, 1) Then
                punxl(z, 1) = punxl(z - 1, 1) - dLL(6)
                punxl(z, 2) = punxl(z - 1, 2) - dLL(6)
            ElseIf punzl(z - 1, 1) - dLL(6) < punzl(z, 2) Then
                punxl(z, 1) = punxl(z - 1, 1) + dLL(6)
                punxl(z, 2) = punxl(z - 1, 2) + dLL(6)
            End If
            dx1 = Math.Min(dx1, punxl(z, 1) - punxl(z, 7))
            dxtesto = Math.Min(dxtesto, punxl(z, 3) - punxl(z, 2))
        Next z

        ' Pushes every leg right so the smallest tick gap becomes exactly 2*dLL(6); with d1car =
        ' 2.5 the gap starts at 3.75, and six left staggers leave 0.75, so all points 1–4 move
        ' 0.25.
        If dx1 < 2 * dLL(6) Then
            dx1 = 2 * dLL(6) - dx1
            For i = 0 To contaFer - 1
                For j = 1 To 4
                    punxl(i, j) = punxl(i, j) + dx1
                Next
            Next
        End If
        ' Only points 3–4 move here, so a short text leg caused by right staggering is lengthened
        ' back to 2*dLL(6).
        If dxtesto < 2 * dLL(6) Then
            dx1 = 2 * dLL(6) - dxtesto
            For i = 0 To contaFer - 1
                For j = 3 To 4
                    punxl(i, j) = punxl(i, j) + dx1
                Next
            Next
        End If

        'inizio disegno

        For i = 0 To contaFer - 1
            ' Each row draws three leader segments and the tick, then the label at point 4; any
            ' failed line addition ends the routine with later rows undrawn.
            dgr(0).aggiungiLinea(punxl(i, 0), punzl(i, 0), punxl(i, 1), punzl(i, 1), colorelinee, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiLinea(punxl(i, 1), punzl(i, 1), punxl(i, 2), punzl(i, 2), colorelinee, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiLinea(punxl(i, 2), punzl(i, 2), punxl(i, 3), punzl(i, 3), colorelinee, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiLinea(punxl(i, 6), punzl(i, 6), punxl(i, 7), punzl(i, 7), colorelinee, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            dgr(0).aggiungiTesto(tabDescr(i), punxl(i, 4), punzl(i, 4), "PIL-normale", 0, "non_presente", 0, 0, 1, -1)
            ' Label width is estimated as its character count times d2car.
            zMaxSez = Math.Max(zMaxSez, punxl(i, 4) + d2car * Len(tabDescr(i)))
        Next i
        ' The last row is the lowest, because rows descend with i.
        xMinSez = Math.Min(xMinSez, punzl(contaFer - 1, 4))
    End Sub

    ''' <summary>
    ''' Runs the exploded-bar steps in order; each step that reports ritorno = 0 stops the later
    ''' ones, and the checkbox picks compact or expanded chains.
    ''' </summary>
    Public Sub disponiFerriEsplosi()
        Dim ritorno As Integer
        fe3_genera_ferri_esplosi(ritorno)
        If ritorno = 0 Then Exit Sub
        fe3_genera_catene(ritorno)
        If ritorno = 0 Then Exit Sub
        If esplosicompatti_c.Checked = True Then
            fe3_accorpa_catene()
        Else
            fe3_espandi_catene()
        End If
        calcola_dZesplosi(ritorno)
        If ritorno = 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' Finds each bar's offset Zesplo by test-drawing it into dgr(0) and nudging it until its lines
    ''' cross none already accepted. Every count is then restored, so the drawing ends unchanged,
    ''' but disegnoSingoloFerroEsploso still widens zmaxlon.
    ''' </summary>
    Public Sub calcola_dZesplosi(ByRef ritorno As Integer)
        Dim zmaxloc, d2car, xP1(), zP1(), deltaz1 As Double
        Dim colore As Integer
        colore = VarieBanDrawing.ColInteroDaWin_(Color.White)

        Dim i1, i2, i3, i4, i5, i6 As Integer

        Dim NroA As Integer
        ' Snapshots the coordinate, line, dimension and text counts; i2/i1 mark the start of this
        ' run, while i3/i6 move forward as bars are accepted.
        i1 = dgr(0).nrcoor
        i2 = dgr(0).nrolin
        i4 = dgr(0).nroquo
        i5 = dgr(0).nrotes
        i3 = dgr(0).nrolin
        i6 = dgr(0).nrcoor

        d2car = dgr(0).baseCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        ReDim zP1(4), xP1(4)

        ritorno = 1

        deltaz1 = 0
        Dim zmin As Double
        ' Chains with no bars (nroBaT = 0) get no offsets or extents.
        For i = 0 To f3d.nroCaT - 1
            zmin = 99999
            If f3d.nroBaT(i) > 0 Then
                For j = 0 To f3d.nrofer - 1
                    If f3d.punCat(j) = i Then
                        zmin = Math.Min(zmin, f3d.Zbasemin_(j))
                    End If
                Next j
                ' Subtracting the chain's smallest base Z puts its leftmost bar start at the
                ' current deltaz1, which is 0 for the first chain.
                deltaz1 = deltaz1 - zmin
                zmaxloc = deltaz1
                For j = 0 To f3d.nrofer - 1
                    If f3d.punCat(j) = i Then
                        Dim verificainters As Integer
                        verificainters = 0
                        NroA = 0
                        f3d.Zesplo(j) = deltaz1
                        ' Up to 100 attempts, each 5 units further right; the loop ends on the
                        ' first placement without crossings.
                        For cont = 0 To 99
                            disegnoSingoloFerroEsploso(f3d.Zesplo(j), 0, j, ritorno)
                            If ritorno = 0 Then Exit Sub
                            ' Each new text's bounding rectangle is added as white lines with both
                            ' diagonals, so overlapping labels show up as crossing segments.
                            For k = i5 To dgr(0).nrotes - 1
                                dgr(0).rettangoloTesto(k, xP1, zP1, -1, -1, 40, 0, 0)
                                For kk = 0 To 3
                                    dgr(0).aggiungiLinea(xP1(kk), zP1(kk), xP1(kk + 1), zP1(kk + 1), colore, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                    If ritorno = 0 Then Exit Sub
                                Next
                                dgr(0).aggiungiLinea(xP1(0), zP1(0), xP1(2), zP1(2), colore, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                If ritorno = 0 Then Exit Sub
                                dgr(0).aggiungiLinea(xP1(1), zP1(1), xP1(3), zP1(3), colore, 0, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                If ritorno = 0 Then Exit Sub
                            Next k
                            For k1 = i3 To dgr(0).nrolin - 1
                                Dim xP10, zP10, xP20, zP20 As Double    'coordinate del segmento di prova (precedente disegno)
                                xP10 = dgr(0).xCoor(dgr(0).p1lin(k1))
                                zP10 = dgr(0).yCoor(dgr(0).p1lin(k1))
                                xP20 = dgr(0).xCoor(dgr(0).p2lin(k1))
                                zP20 = dgr(0).yCoor(dgr(0).p2lin(k1))
                                ' Only lines accepted earlier in this run (i2 to i3-1) act as
                                ' obstacles; the bar's own new lines are never tested against each
                                ' other.
                                For k2 = i2 To i3 - 1
                                    Dim xP11, zP11, xP21, zP21 As Double
                                    xP11 = dgr(0).xCoor(dgr(0).p1lin(k2))
                                    zP11 = dgr(0).yCoor(dgr(0).p1lin(k2))
                                    xP21 = dgr(0).xCoor(dgr(0).p2lin(k2))
                                    zP21 = dgr(0).yCoor(dgr(0).p2lin(k2))
                                    If op_vett_piani_cond.intersezione_segmenti_(xP10, zP10, xP20, zP20, xP11, zP11, xP21, zP21, 0, 0, 0, 0, 0.0000001) = 1 Then
                                        ' On a crossing the trial lines and coordinates are
                                        ' discarded and the bar is shifted.
                                        dgr(0).nrolin = i3
                                        dgr(0).nrcoor = i6
                                        f3d.Zesplo(j) = f3d.Zesplo(j) + 5
                                        NroA = 0
                                        verificainters = 1
                                        GoTo uscitaGOTO
                                    End If
                                Next
                            Next k1
                            NroA = 1
uscitaGOTO:
                            ' Trial texts and dimensions are always discarded; only accepted lines
                            ' stay, and only until the final restore.
                            dgr(0).nroquo = i4
                            dgr(0).nrotes = i5
                            If NroA = 1 Then
                                ' Accepting the bar advances i3/i6, so its lines and text boxes
                                ' block the bars placed after it.
                                i3 = dgr(0).nrolin
                                i6 = dgr(0).nrcoor
                                Exit For
                            Else
                                dgr(0).nrolin = i3
                                dgr(0).nrcoor = i6
                            End If
                        Next cont
                        zmaxloc = Math.Max(zmaxloc, f3d.Zesplo(j) + f3d.Zmax_(j))
                    End If
                Next j
                f3d.zminET(i) = deltaz1 + zmin
                f3d.zmaxET(i) = zmaxloc
                ' Consecutive chains are separated by a gap of 50.
                deltaz1 = zmaxloc + 50
                Dim lungTestoCat As Double = fe3_stringa_catene_rappresentate_(i).Length * d2car
                ' A caption wider than its chain centres the chain under it: for extents 0–80 and
                ' a caption of 120, dif = 20, the bars move to 20–100 and the next chain starts at
                ' 170 instead of 130.
                If lungTestoCat > f3d.zmaxET(i) - f3d.zminET(i) Then
                    Dim dif As Double = (lungTestoCat - (f3d.zmaxET(i) - f3d.zminET(i))) / 2
                    For j = 0 To f3d.nrofer - 1
                        If f3d.punCat(j) = i Then
                            f3d.Zesplo(j) += dif
                        End If
                    Next
                    f3d.zminET(i) += dif
                    f3d.zmaxET(i) += dif
                    deltaz1 += dif * 2
                End If
            End If
        Next i

        ' Restores all counts so none of the trial geometry remains in dgr(0).
        dgr(0).nroquo = i4
        dgr(0).nrotes = i5
        dgr(0).nrolin = i2
        dgr(0).nrcoor = i1

    End Sub

    ''' <summary>
    ''' Draws the stirrups of each field as lines across the member, spanning the astina's base Z
    ''' range shortened by VuteD(23) at both ends, one per spacing step along X.
    ''' </summary>
    Public Sub disegnoStaffeInCarpenteria(ByRef ritorno As Integer)
        Dim d1, stafi, xmincampo, xmaxcampo, zmincam, zmaxcam As Double
        If pi2_nroStT <= 0 Then Exit Sub
        For ast = 0 To pi2_nroast - 1
            'seleziono i due estremi dell'astina a cui associato il ferro esploso
            zmincam = cr2_ZminBase_(ast) + pr1.VuteD(23)
            zmaxcam = cr2_ZmaxBase_(ast) - pr1.VuteD(23)
            For cam = 0 To 2
                xmincampo = cr2_xminCampo_(ast, cam)
                xmaxcampo = cr2_xmaxCampo_(ast, cam)
                stafi = pi2_pasStC(ast, cam)
                ' Fields with spacing below 0.99 or with no stirrup type are skipped.
                If stafi >= 0.99 AndAlso pi2_punStT(ast, cam) <> -1 Then
                    If fT1(pi2_punStT(ast, cam)).nroPzz <> 0 Then
                        ' A third field narrower than 1 uses the second field's spacing; unless
                        ' VuteI(98) is set, it also extends to the next astina's net start.
                        If cam = 2 Then
                            If xmaxcampo - xmincampo < 1 Then
                                stafi = pi2_pasStC(ast, 1)
                            End If
                            If pr1.VuteI(98) = False Then 'se non voglio la quota negativa nella zona scarico lista
                                xmaxcampo = cr2_xminastaNet_(ast + 1)
                            End If
                        End If
                        ' Rechecked because the spacing taken from the second field may be zero or
                        ' negative, which would keep the loop from advancing.
                        If stafi > 0 Then
                            d1 = xmincampo
                            Do While d1 < xmaxcampo
                                dgr(0).aggiungiLinea(zmincam, d1, zmaxcam, d1, pr1.VuteI(48), 0, "|staffaInProfiloLongitudinale|", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                                If ritorno = 0 Then Exit Sub
                                d1 = d1 + stafi
                            Loop
                        End If
                    End If
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' Draws every bar of f3d as a polyline in the profile, mapping each vertex's Z to base Z
    ''' through cr2_Zbase_ for the bar's astina while X is used as is.
    ''' </summary>
    Public Sub disegnoFerriInCarpenteria(ByRef ritorno As Integer)
        Dim z0, z1 As Double
        Dim w, d2 As Double
        Dim col As Integer
        col = pr1.VuteI(47)
        Dim spessore As Integer = 0
        ritorno = 1
        For fer = 0 To f3d.nrofer - 1
            For ver = 0 To f3d.nroVer(fer) - 2
                'punto iniziale
                z0 = cr2_Zbase_(f3d.punast(fer), f3d.Zfer(f3d.puncor_(fer, ver)))
                w = f3d.Xfer(f3d.puncor_(fer, ver))
                'punto finale
                z1 = cr2_Zbase_(f3d.punast(fer), f3d.Zfer(f3d.puncor_(fer, ver + 1)))
                d2 = f3d.Xfer(f3d.puncor_(fer, ver + 1))
                dgr(0).aggiungiLinea(z0, w, z1, d2, col, spessore, "non_presente", 0, 0, ritorno, DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
            Next ver
        Next fer
    End Sub

    ''' <summary>
    ''' Draws all exploded bars of non-empty chains after moving zminlon right by VuteD(15), then
    ''' adds one caption per chain, with optional dashed separators.
    ''' </summary>
    Public Sub disegnoFerriEsplosi(ByRef ritorno As Integer)
        Dim i As Integer
        Dim stringaTes As String
        ritorno = 1
        zminlon = zminlon + pr1.VuteD(15)
        zmaxlon = zminlon
        For i = 0 To f3d.nrofer - 1
            If f3d.nroBaT(f3d.punCat(i)) > 0 Then
                disegnoSingoloFerroEsploso(zminlon + f3d.Zesplo(i), 0, i, ritorno)
                If ritorno = 0 Then Exit Sub
            End If
        Next i

        ' A single circular section with one parent chain gets no captions or separators.
        If zt1_nro = 1 Then
            If pi3(pi2_punsez(0)).se2_tipo = "CIRCOLARE" Then
                If f3d.numcatpadri_ = 1 Then
                    Exit Sub
                End If
            End If
        End If

        Dim d1car, xposdesc, zposdesc As Double
        ' Captions sit 2.5 character heights below xmincar.
        xposdesc = xmincar - dgr(0).altCarat_(dgr(0).punslt_("PIL-normale", 1), 0) * 2.5
        d1car = dgr(0).baseCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        Dim precedentefin As Integer
        precedentefin = -1
        For i = 0 To f3d.nroCaT - 1
            If f3d.nroBaT(i) > 0 Then
                stringaTes = "[" & fe3_stringa_catene_rappresentate_(i) & "]"
                ' Centres the caption on the chain's extent, estimating its width as character
                ' count times the character width.
                zposdesc = zminlon + (f3d.zmaxET(i) + f3d.zminET(i)) / 2 - d1car * Len(stringaTes) / 2
                dgr(0).aggiungiTesto(stringaTes, zposdesc, xposdesc, "PIL-normale", 0, "non_presente", 0, 0, 1, -1)
                zmaxlon = Math.Max(zmaxlon, zposdesc + d1car * stringaTes.Length)
                If pr1.VuteI(99) = 1 Then
                    If precedentefin <> -1 Then
                        ' With VuteI(99) = 1 a dashed line from xmincar to xmaxcar+10 is drawn
                        ' midway between the previous shown chain's end and this chain's start.
                        zposdesc = zminlon + (f3d.zminET(i) + f3d.zmaxET(precedentefin)) / 2
                        dgr(0).aggiungiLinea(zposdesc, xmincar, zposdesc, xmaxcar + 10, pr1.VuteI(100), 0, "non_presente", 0, 0, ritorno, DashStyle.DashDotDot, "DB grafico")
                        If ritorno = 0 Then Exit Sub
                    End If
                End If
                precedentefin = i
            End If
        Next
    End Sub


    ''' <summary>
    ''' Draws one bar at offset (zspo, xspo): every segment gets a line and a partial dimension
    ''' tagged with the bar index, type and vertex, and one segment also gets the total dimension.
    ''' </summary>
    Public Sub disegnoSingoloFerroEsploso(ByVal zspo As Double, ByVal xspo As Double, ByVal punfer As Integer, Optional ByRef ritorno As Integer = 1)
        Dim col, puncorEsp As Integer
        Dim descr, puntQuota2, info, InfoPunti As String
        Dim Zp1, Zp2, xp1, xp2, ZpIniz As Double
        col = pr1.VuteI(42)
        ZpIniz = pr1.VuteD(43)
        ritorno = 1
        ' The segment at index puntLu_ carries the total dimension, whose text is replaced by bar
        ' count, Chr(216), diameter times 10 and rounded length.
        puncorEsp = f3d.puntLu_(punfer)
        info = "|punf3d=" & punfer & "|tipf3d=" & f3d.tipo(punfer) & "|"
        For ver = 0 To f3d.nroVer(punfer) - 2
            puntQuota2 = aggiungi_info((info), "punver=" & ver, 1, 0, 1)
            Zp1 = f3d.zbasever_(punfer, ver) + zspo
            xp1 = f3d.xastaver_(punfer, ver) + xspo
            Zp2 = f3d.zbasever_(punfer, ver + 1) + zspo
            xp2 = f3d.xastaver_(punfer, ver + 1) + xspo

            InfoPunti = aggiungi_info((puntQuota2), "descri=lineaferroesploso", 1, 0, 1)
            dgr(0).aggiungiLinea(Zp1, xp1, Zp2, xp2, col, ZpIniz, InfoPunti, 2, punfer, ritorno, DashStyle.Solid, "DB grafico")
            If ritorno = 0 Then Exit Sub
            InfoPunti = aggiungi_info((puntQuota2), "descri=ferri_esplosi_parziali", 1, 0, 1)
            dgr(0).aggiungQuota(Zp1, xp1, Zp2, xp2, "PIL-ferriEsplParz", -1, 2, InfoPunti, 1, ritorno, 0, 0, 0, 0)
            If ritorno = 0 Then Exit Sub
            If ver = puncorEsp Then
                descr = f3d.nroBaT(f3d.punCat(punfer)) & Chr(216) & f3d.Dfer(punfer) * 10 & " L=" & Math.Round(f3d.lunfer_(punfer))
                descr = "testosost=" & descr
                InfoPunti = aggiungi_info((puntQuota2), descr, 1, 0, 1)
                InfoPunti = aggiungi_info((InfoPunti), "descri=ferri_esplosi_totale", 1, 0, 1)
                dgr(0).aggiungQuota(Zp1, xp1, Zp2, xp2, "PIL-ferriEsplTot", -1, 1, InfoPunti, 1, ritorno, 0, 0, 0, 0)
                If ritorno = 0 Then Exit Sub
            End If
            ' zmaxlon is widened by each segment start and, after the loop, by the last end; with
            ' fewer than two vertices Zp2 stays 0.
            zmaxlon = Math.Max(zmaxlon, Zp1)
        Next ver
        zmaxlon = Math.Max(zmaxlon, Zp2)
    End Sub

End Class
