' Computes and edits the geometry of cross sections kept in the shared se2_ arrays, which are
' indexed by section, contour and vertex, with heights in se2_yver and horizontal positions in
' se2_zver. The width at a given height comes from closed-form rules for the predefined shapes,
' which read fixed vertex indices and the se3_qs_ dimension accessors. For any other shape it
' comes from cutting every contour with a horizontal line, and the minimum-width search reuses
' that width function. The alignment routines test or move top and bottom vertices to given
' heights, and an intermediate section is built by linear blending of index-matched vertices. The
' default-shape routines write the vertex layouts whose index positions the width and alignment
' code rely on, so reordering those vertices affects all of them.
Option Strict Off
Option Explicit On

Imports MideVan
Partial Module Module1_mur

    ''' <summary>
    ''' The width is computed per shape. The three T shapes use their vertex heights to pick the
    ''' flange, web or linear haunch zone. Every other type sums signed chord lengths of all
    ''' contours along the line at height y.
    ''' </summary>
    Function se3_larghezza_y_(ByVal psez As Integer, ByVal y As Double) As Double
        ' ritorna un valore solo se il punto è compreso fra estradosso sup e inf.
        Dim yesup As Double
        Dim yeinf As Double

        yesup = se3_estradosso_sup_(psez, True)
        yeinf = se3_estradosso_inf_(psez, True)
        ' Both bounds are inclusive, so a y lying exactly on the top or bottom extrados still gets
        ' a width.
        If (y < yeinf) Or (y > yesup) Then
            Return 0
        End If

        Select Case se2_tipo(psez)
            'si potrebbero semplificare tutte le sezioni poligonali semplici
            ' ED EVITARE IL CALCOLO DEL VERSORE I CICLI IMBRICATI PER CALCOLARE LA LARGHEZZA 
            ' IRRILEVANTE PER QUESTI TIPI DI SEZIONE.
            Case FormaSezione.Rettangolare
                ' A rectangular width is constant over the height, so y plays no part once it is
                ' inside the band.
                Return se3_qs_rett_b_(psez, 0)

            Case FormaSezione.T_Simmetrica
                ' In the default T_Simmetrica layout vertex 3 is the lower end of the haunch (y
                ' 60) and vertex 2 its upper end (y 75), so heights at or below vertex 3 get the
                ' web width.
                If (y <= se2_yver(psez, 0, 3)) Then
                    Return se3_qs_tsi_d_(psez, 0)
                ElseIf (y < se2_yver(psez, 0, 2)) Then
                    Dim x1 As Double
                    Dim b1 As Double
                    Dim b2 As Double
                    Dim dy As Double
                    x1 = se3_qs_tsi_d_(psez, 0)
                    b1 = se3_qs_tsi_b_(psez, 0)
                    b2 = se3_qs_tsi_e_(psez, 0)
                    dy = y - se2_yver(psez, 0, 3)
                    ' Linear interpolation across the haunch. For example, x1 20, b1 100, b2 15
                    ' and dy 7.5 give 20 + 7.5*80/15 = 60.
                    Return x1 + dy * (b1 - x1) / b2
                Else
                    ' At or above vertex 2 the full flange width applies.
                    Return se3_qs_tsi_b_(psez, 0)
                End If

            Case FormaSezione.T_Rovescia_Simmetrica
                ' Mirror of the T_Simmetrica case with the wide part at the bottom. Below vertex 3
                ' (y 25 in the default layout) the first accessor value is returned, and the
                ' interpolation runs from it toward the web value reached at vertex 2 (y 40).
                If (y <= se2_yver(psez, 0, 3)) Then
                    Return se3_qs_trosi_b_(psez, 0)
                ElseIf (y < se2_yver(psez, 0, 2)) Then
                    Dim x1 As Double
                    Dim b1 As Double
                    Dim b2 As Double
                    Dim dy As Double
                    x1 = se3_qs_trosi_b_(psez, 0)
                    b1 = se3_qs_trosi_d_(psez, 0)
                    b2 = se3_qs_trosi_e_(psez, 0)
                    dy = y - se2_yver(psez, 0, 3)
                    ' When the web is narrower than the flange, b1 - x1 is negative, so the width
                    ' shrinks as dy grows.
                    Return x1 + dy * (b1 - x1) / b2
                Else
                    Return se3_qs_trosi_d_(psez, 0)
                End If

            Case FormaSezione.T_Doppia_Simmetrica
                ' Each branch computes one width and doubles it, matching the two mirrored legs of
                ' this shape. In the default layout one leg spans z 30 to 50 at the top and 33 to
                ' 47 at the bottom. Vertex 4 (y 47) and vertex 3 (y 50) split the height into a
                ' lower leg stretch, a short upper stretch and the zone above.
                If (y <= se2_yver(psez, 0, 4)) Then
                    ' Intervallo 4-5
                    Dim dy, x1, l1, l2 As Double
                    x1 = se3_qs_tdosi_f_(psez, 0)
                    l1 = se3_qs_tdosi_d_(psez, 0) - 2 * se3_qs_tdosi_g_(psez, 0)
                    l2 = se3_qs_tdosi_a_(psez, 0) - se3_qs_tdosi_b_(psez, 0) - se3_qs_tdosi_h_(psez, 0)
                    ' Here dy is measured from vertex 5, the bottom of the leg, while the span l2
                    ' is derived from the a, b and h accessors rather than from vertex heights.
                    dy = y - se2_yver(psez, 0, 5)
                    Return (x1 + dy * (l1 - x1) / l2) * 2
                ElseIf (y < se2_yver(psez, 0, 3)) Then
                    ' Intervallo 3-4
                    Dim dy, x1, l1, l2 As Double
                    ' The lower stretch reaches d - 2g when its dy equals l2, and this stretch
                    ' starts from that same value, then grows to d over height h.
                    x1 = se3_qs_tdosi_d_(psez, 0) - 2 * se3_qs_tdosi_g_(psez, 0)
                    l1 = se3_qs_tdosi_d_(psez, 0)
                    l2 = se3_qs_tdosi_h_(psez, 0)
                    dy = y - se2_yver(psez, 0, 4)
                    Return (x1 + dy * (l1 - x1) / l2) * 2
                Else
                    ' From vertex 3 upward, including the top slab, the doubled e value is
                    ' returned.
                    Return se3_qs_tdosi_e_(psez, 0) * 2
                End If

            ' Each contour becomes a G2dPoligono of its (z, y) vertices and is cut by the
            ' horizontal line through (0, y) with direction (1, 0). LarghezzaSuRetta supplies the
            ' width of that cut.
            Case Else
                ' sezioni poligonali semplici vengono utilizzati i tratti verticali.
                Dim yme As Double
                Dim larg As Double
                Dim psomme As G2dPunto
                Dim vs As G2dVettore
                psomme = New G2dPunto(0, y)
                vs = New G2dVettore(1, 0)
                larg = 0
                Dim poli As G2dPoligono
                For i As Integer = 0 To (se2_ncon(psez) - 1)
                    poli = New G2dPoligono(se2_nver(psez, i))
                    For j As Integer = 0 To (se2_nver(psez, i) - 1)
                        poli.Vertice(j) = New G2dPunto(se2_zver(psez, i, j), se2_yver(psez, i, j))
                    Next j
                    yme = LarghezzaSuRetta(poli, psomme, vs)
                    ' Contours whose se2_padre is negative add their cut width and all others
                    ' subtract it. For example, an outer cut of 100 and one inner cut of 40 give
                    ' 60.
                    If se2_padre(psez, i) < 0 Then
                        larg = larg + yme
                    Else
                        larg = larg - yme
                    End If
                Next i
                'Per non dare problemi alle funzioni di analisi con larghezze nulle
                Return Math.Max(larg, 0)
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Samples the width at every vertex height and at the midpoint of every edge, and keeps the
    ''' smallest strictly positive value. Zero widths, which include heights outside the extrados
    ''' band, are ignored, and if none is positive the result is 0.
    ''' </summary>
    Function se3_larghezza_min_y_(ByVal psez As Integer) As Double
        ' Fornisce la minima larghezza fra zero e la base più piccola.
        ' Esclude quindi i punti dell'estradosso interno che potrebbero essere degeneri nel tratto curvilineo della forma T_Rovescia_Simmetrica.

        Dim t1 As Double
        Dim tmin As Double
        ' flag records that a first positive width has been found, so tmin is seeded from it
        ' instead of from 0, which would make every Math.Min return 0.
        Dim flag As Boolean
        flag = False
        tmin = 0
        For i As Integer = 0 To (se2_ncon(psez) - 1)
            For j As Integer = 0 To (se2_nver(psez, i) - 1)
                t1 = se3_larghezza_y_(psez, se2_yver(psez, i, j))
                If t1 > 0 Then
                    If flag = False Then
                        tmin = t1
                        flag = True
                    Else
                        tmin = Math.Min(tmin, t1)
                    End If
                End If

                Dim yme As Double
                ' The Mod wraps the last vertex back to vertex 0, so the closing edge is sampled
                ' too. For example, an edge from y 60 to y 75 is sampled at y 67.5.
                yme = 0.5 * (se2_yver(psez, i, j) + se2_yver(psez, i, (j + 1) Mod se2_nver(psez, i)))
                t1 = se3_larghezza_y_(psez, yme)
                If t1 > 0 Then
                    If flag = False Then
                        tmin = t1
                        flag = True
                    Else
                        tmin = Math.Min(tmin, t1)
                    End If
                End If
            Next j
        Next i
        'Per non dare problemi alle funzioni di analisi con larghezze nulle
        Return Math.Max(tmin, 0)

    End Function

    ''' <summary>
    ''' True only when the given bottom and top heights are both within toll of the lower and upper
    ''' extrados. toll is an absolute distance and the test is strict, so a difference exactly equal
    ''' to toll still counts as aligned.
    ''' </summary>
    Function se3_allineata_y_(ByVal psez As Integer, ByVal yinf As Double, ByVal ysup As Double, ByVal toll As Double) As Boolean
        Dim yesup, yeinf As Double

        yeinf = se3_estradosso_inf_(psez, True)
        yesup = se3_estradosso_sup_(psez, True)

        If Math.Abs(yinf - yeinf) > toll Then
            Return False
        End If
        If Math.Abs(ysup - yesup) > toll Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' The same tolerance test as se3_allineata_y_, applied only to the top extrados.
    ''' </summary>
    Function se3_allineata_y_sup_(ByVal psez As Integer, ByVal ysup As Double, ByVal toll As Double) As Boolean
        Dim yesup As Double

        yesup = se3_estradosso_sup_(psez, True)
        If Math.Abs(ysup - yesup) > toll Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' The same tolerance test as se3_allineata_y_, applied only to the bottom extrados.
    ''' </summary>
    Function se3_allineata_y_inf_(ByVal psez As Integer, ByVal yinf As Double, ByVal toll As Double) As Boolean
        Dim yeinf As Double

        yeinf = se3_estradosso_inf_(psez, True)
        If Math.Abs(yinf - yeinf) > toll Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Moves the top of section psez to height ysup by adding one offset dy to a fixed set of
    ''' vertices, leaving the bottom vertices in place so the section stretches or shrinks. For the
    ''' predefined shapes dy is measured from vertex 0, which the default layouts put on the top
    ''' edge.
    ''' </summary>
    Sub se3_allinea_y_sup(ByVal psez As Integer, ByVal ysup As Double)
        Dim dy As Double
        Dim yesup, yeinf As Double
        Dim il, ip As Integer

        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare
                dy = ysup - se2_yver(psez, 0, 0)
                se2_yver(psez, 0, 0) = se2_yver(psez, 0, 0) + dy
                se2_yver(psez, 0, 1) = se2_yver(psez, 0, 1) + dy

            ' The flange and haunch vertices (0-3, 6, 7) move together, while the web bottom 4 and
            ' 5 stays, so only the web changes length.
            Case FormaSezione.T_Simmetrica
                dy = ysup - se2_yver(psez, 0, 0)
                se2_yver(psez, 0, 0) = se2_yver(psez, 0, 0) + dy
                se2_yver(psez, 0, 1) = se2_yver(psez, 0, 1) + dy
                se2_yver(psez, 0, 2) = se2_yver(psez, 0, 2) + dy
                se2_yver(psez, 0, 3) = se2_yver(psez, 0, 3) + dy
                se2_yver(psez, 0, 6) = se2_yver(psez, 0, 6) + dy
                se2_yver(psez, 0, 7) = se2_yver(psez, 0, 7) + dy

            ' Only the top corners 0 and 1 move, so the haunch and bottom flange keep their
            ' heights and only the web height changes.
            Case FormaSezione.T_Rovescia_Simmetrica
                dy = ysup - se2_yver(psez, 0, 0)
                se2_yver(psez, 0, 0) = se2_yver(psez, 0, 0) + dy
                se2_yver(psez, 0, 1) = se2_yver(psez, 0, 1) + dy

            ' All vertices except the leg bottoms 5, 6, 11 and 12 move, so the slab, the kinks at
            ' y 47 and the leg tops keep their spacing while the legs lengthen or shorten.
            Case FormaSezione.T_Doppia_Simmetrica
                dy = ysup - se2_yver(psez, 0, 0)
                se2_yver(psez, 0, 0) = se2_yver(psez, 0, 0) + dy
                se2_yver(psez, 0, 1) = se2_yver(psez, 0, 1) + dy
                se2_yver(psez, 0, 2) = se2_yver(psez, 0, 2) + dy
                se2_yver(psez, 0, 3) = se2_yver(psez, 0, 3) + dy
                se2_yver(psez, 0, 4) = se2_yver(psez, 0, 4) + dy
                se2_yver(psez, 0, 7) = se2_yver(psez, 0, 7) + dy
                se2_yver(psez, 0, 8) = se2_yver(psez, 0, 8) + dy
                se2_yver(psez, 0, 9) = se2_yver(psez, 0, 9) + dy
                se2_yver(psez, 0, 10) = se2_yver(psez, 0, 10) + dy
                se2_yver(psez, 0, 13) = se2_yver(psez, 0, 13) + dy
                se2_yver(psez, 0, 14) = se2_yver(psez, 0, 14) + dy
                se2_yver(psez, 0, 15) = se2_yver(psez, 0, 15) + dy

            Case Else
                ' For generic sections dy is measured from the computed top extrados, and each
                ' vertex nearer to the top than to the bottom is moved by it. A vertex exactly
                ' halfway stays because the test is strict. For example, with a band of 0 to 50
                ' and ysup 60, a vertex at 40 moves to 50 while vertices at 10 or 25 stay.
                yeinf = se3_estradosso_inf_(psez, True)
                yesup = se3_estradosso_sup_(psez, True)

                ' sezioni poligonali semplici
                dy = ysup - yesup
                For il = 0 To (se2_ncon(psez) - 1)
                    For ip = 0 To (se2_nver(psez, il) - 1)
                        If Math.Abs(yesup - se2_yver(psez, il, ip)) < Math.Abs(yeinf - se2_yver(psez, il, ip)) Then
                            se2_yver(psez, il, ip) = se2_yver(psez, il, ip) + dy
                        End If
                    Next ip
                Next il
        End Select

    End Sub

    ''' <summary>
    ''' Counterpart of se3_allinea_y_sup for the bottom: it moves the lower vertex set of each
    ''' layout to yinf, taking dy from a bottom vertex of the predefined layout.
    ''' </summary>
    Sub se3_allinea_y_inf(ByVal psez As Integer, ByVal yinf As Double)
        Dim dy As Double
        Dim yesup, yeinf As Double
        Dim il, ip As Integer

        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare
                ' Only the bottom corners 2 and 3 of the rectangle move.
                dy = yinf - se2_yver(psez, 0, 2)
                se2_yver(psez, 0, 2) = se2_yver(psez, 0, 2) + dy
                se2_yver(psez, 0, 3) = se2_yver(psez, 0, 3) + dy

            Case FormaSezione.T_Simmetrica
                ' Only the web bottom corners 4 and 5 move.
                dy = yinf - se2_yver(psez, 0, 4)
                se2_yver(psez, 0, 4) = se2_yver(psez, 0, 4) + dy
                se2_yver(psez, 0, 5) = se2_yver(psez, 0, 5) + dy

            Case FormaSezione.T_Rovescia_Simmetrica
                ' dy is read from vertex 4, a bottom corner in the default layout. The whole
                ' bottom flange with its haunch (2-7) shifts, so only the web above it changes
                ' height.
                dy = yinf - se2_yver(psez, 0, 4)
                se2_yver(psez, 0, 2) = se2_yver(psez, 0, 2) + dy
                se2_yver(psez, 0, 3) = se2_yver(psez, 0, 3) + dy
                se2_yver(psez, 0, 4) = se2_yver(psez, 0, 4) + dy
                se2_yver(psez, 0, 5) = se2_yver(psez, 0, 5) + dy
                se2_yver(psez, 0, 6) = se2_yver(psez, 0, 6) + dy
                se2_yver(psez, 0, 7) = se2_yver(psez, 0, 7) + dy

            Case FormaSezione.T_Doppia_Simmetrica
                ' Only the leg bottoms 5, 6, 11 and 12 move. The kink vertices at y 47 stay, so
                ' the lower leg stretch absorbs the change.
                dy = yinf - se2_yver(psez, 0, 5)
                se2_yver(psez, 0, 5) = se2_yver(psez, 0, 5) + dy
                se2_yver(psez, 0, 6) = se2_yver(psez, 0, 6) + dy
                se2_yver(psez, 0, 11) = se2_yver(psez, 0, 11) + dy
                se2_yver(psez, 0, 12) = se2_yver(psez, 0, 12) + dy

            Case Else
                ' For generic sections, vertices nearer to the bottom than to the top are moved by
                ' yinf minus the lower extrados, and halfway vertices stay.
                yeinf = se3_estradosso_inf_(psez, True)
                yesup = se3_estradosso_sup_(psez, True)

                ' sezioni poligonali semplici
                dy = yinf - yeinf
                For il = 0 To (se2_ncon(psez) - 1)
                    For ip = 0 To (se2_nver(psez, il) - 1)
                        If Math.Abs(yeinf - se2_yver(psez, il, ip)) < Math.Abs(yesup - se2_yver(psez, il, ip)) Then
                            se2_yver(psez, il, ip) = se2_yver(psez, il, ip) + dy
                        End If
                    Next ip
                Next il
        End Select

    End Sub


    ''' <summary>
    ''' Two non-polygonal sections of the same type are accepted at once, without checking vertex
    ''' counts. Otherwise, including two polygonal sections or two of different types, they must
    ''' have the same number of contours and the same vertex count in each contour position, so
    ''' their vertices can be paired by index.
    ''' </summary>
    Function se3_sezioni_compatibili_(ByVal psez0 As Integer, ByVal psez1 As Integer) As Boolean
        If se2_tipo(psez0) = se2_tipo(psez1) And se2_tipo(psez0) <> FormaSezione.Poligonale Then
            Return True
        End If
        If se2_ncon(psez0) <> se2_ncon(psez1) Then
            Return False
        End If
        ' compatibile ma non applicabile (ma comunque non abbiamo controllato se anche la sequenza dei vertici è compatibile
        For j As Integer = 0 To (se2_ncon(psez0) - 1)
            If se2_nver(psez0, j) <> se2_nver(psez1, j) Then
                Return False
            End If
        Next j

        Return True
    End Function


    ''' <summary>
    ''' Fills psez with the linear blend of psez0 at x0 and psez1 at x1, evaluated at x. It returns
    ''' False when the two sections are not compatible or when se3_sezione_limiti reports nsez as 0.
    ''' Vertices, se2_rver values and bw are paired by contour and vertex index, so the blend
    ''' follows the vertex order of both sections.
    ''' </summary>
    Function se3_calcola_sezione_intermedia_(ByVal psez As Integer, ByVal x As Double, ByVal psez0 As Integer, ByVal x0 As Double, ByVal psez1 As Integer, ByVal x1 As Double) As Boolean
        ' le due sezioni devono essere definite in modo compatibile....
        ' poi in generale i punti chiave saranno solo punti estremi, ma avremmo due sezioni intermedie ....
        Dim xm, a0, a1 As Double
        Dim nsez As Integer
        Dim errori As String

        If Not se3_sezioni_compatibili_(psez0, psez1) Then
            Return False
        End If
        ' A zero-length span (x1 = x0) would make the weight below divide by zero, so that case
        ' copies psez0 just as x equal to x0 does. The comparisons are exact Double equalities.
        If x = x0 Or x1 = x0 Then
            ' The parentheses around the arguments make VB pass them by value, even if the
            ' parameters are declared ByRef.
            se3_copia_sezione((psez0), (psez))
            Return True
        End If
        If x = x1 Then
            se3_copia_sezione((psez1), (psez))
            Return True
        End If
        ' For example, x0 0, x1 10 and x 2.5 give xm 0.25, a0 0.75 and a1 0.25, so each coordinate
        ' is 0.75 of psez0 plus 0.25 of psez1. x is not clamped, so a value outside the span
        ' extrapolates.
        xm = (x - x0) / (x1 - x0)
        a1 = xm
        a0 = 1 - xm

        ' per il tipo seguiamo i tipi particolari o facciamo sezione poligonale
        If se2_tipo(psez0) = se2_tipo(psez1) Then
            se2_tipo(psez) = se2_tipo(psez0)
        Else
            se2_tipo(psez) = FormaSezione.Poligonale
        End If
        ' Section indices are shown 1-based and x with two decimals.
        se2_descr(psez) = String.Format("Intermedia fra sez. {0} e sez. {1} a coord. x = {2:N2}", (psez0 + 1), psez1 + 1, x)

        ' Contour count, material and vertex counts all come from psez0. A contour keeps its shape
        ' only when both sources agree; otherwise it becomes polygonal.
        se2_ncon(psez) = se2_ncon(psez0)
        For il As Integer = 0 To (se2_ncon(psez) - 1)
            If se2_tcon(psez0, il) = se2_tcon(psez1, il) Then
                se2_tcon(psez, il) = se2_tcon(psez0, il)
            Else
                se2_tcon(psez, il) = FormaContorno.Poligonale
            End If
            se2_pmat(psez, il) = se2_pmat(psez0, il)
            se2_nver(psez, il) = se2_nver(psez0, il)
            For ip As Integer = 0 To (se2_nver(psez, il) - 1)
                se2_zver(psez, il, ip) = a0 * se2_zver(psez0, il, ip) + a1 * se2_zver(psez1, il, ip)
                se2_yver(psez, il, ip) = a0 * se2_yver(psez0, il, ip) + a1 * se2_yver(psez1, il, ip)
                se2_rver(psez, il, ip) = a0 * se2_rver(psez0, il, ip) + a1 * se2_rver(psez1, il, ip)
            Next ip
        Next il
        ' bw is blended with the same weights as the vertices.
        se2_bw(psez) = a0 * se2_bw(psez0) + a1 * se2_bw(psez1)

        ' la nuova sezione è quasi corretta ma calcoliamo i limiti da correggere
        nsez = 0
        errori = String.Empty
        ' nsez starts at 0, and only a non-zero value left by se3_sezione_limiti counts as
        ' success. The messages written into errori are not inspected here.
        se3_sezione_limiti(psez, "|noerrori=1|", errori, nsez)
        If nsez = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Resets section psez to a default geometry for shape tsez. The rectangular and T types get
    ''' one CAP contour from se3_imposta_contorno_predefinito plus a type-specific bw, while
    ''' Poligonale gets three rectangles written inline. A tsez outside these cases only changes the
    ''' stored type.
    ''' </summary>
    Sub se3_imposta_sezione_predefinita(ByVal psez As Integer, ByVal tsez As FormaSezione)
        ' reimposta dati della sezione in funzione del tipo
        ' T_Simmetrica di b2 -40*b1 -30*h1
        ' T_Rovescia_Simmetrica  di b2 40 b1 30 h1
        Dim ccon0 As Integer
        Dim mm As TipoMaterialeContorno
        ccon0 = 0
        mm = TipoMaterialeContorno.CAP

        se2_tipo(psez) = tsez
        Select Case tsez

            Case FormaSezione.Rettangolare
                    ' Descriptions use the 1-based section number.
                    se2_descr(psez) = "Sezione " & (psez + 1)
                    se2_ncon(psez) = 1
                    se3_imposta_contorno_predefinito(psez, ccon0, FormaContorno.Rettangolare, mm)
                    se2_bw(psez) = 40

                Case FormaSezione.T_Simmetrica
                    se2_descr(psez) = "Sezione " & (psez + 1)
                    se2_ncon(psez) = 1
                    se3_imposta_contorno_predefinito(psez, ccon0, FormaContorno.T_Simmetrica, mm)
                    se2_bw(psez) = 20

                Case FormaSezione.T_Rovescia_Simmetrica
                    se2_descr(psez) = "Sezione " & (psez + 1)
                    se2_ncon(psez) = 1
                    se3_imposta_contorno_predefinito(psez, ccon0, FormaContorno.T_Rovescia_Simmetrica, mm)
                    se2_bw(psez) = 30

                Case FormaSezione.T_Doppia_Simmetrica
                    se2_descr(psez) = "Sezione " & (psez + 1)
                    se2_ncon(psez) = 1
                    se3_imposta_contorno_predefinito(psez, ccon0, FormaContorno.T_Doppia_Simmetrica, mm)
                    se2_bw(psez) = 28

                Case FormaSezione.Poligonale
                    ' Sezione non schematizzabile, ricade nel caso generale
                    ' Viene comunque definito un dominio di vertici di contorno rettangolare di base unitaria e la conseguente
                    ' schematizzazione in poligoni semplici e le sollecitazione unitarie corrispondenti
                    ' rinominato nel 2003 ed usato per operazioni su sezioni generiche
                    se2_descr(psez) = "Sezione " & (psez + 1)
                    ' Three contours: an outer rectangle 100 wide and 50 tall (z -50 to 50, y 0 to
                    ' 50) and two 40 by 40 squares inside it, at z -45 to -5 and 5 to 45 with y 5
                    ' to 45. The inner squares are listed in the opposite turning direction to the
                    ' outer rectangle.
                    se2_ncon(psez) = 3
                    se2_tcon(psez, 0) = FormaContorno.Rettangolare
                    se2_pmat(psez, 0) = TipoMaterialeContorno.CAP
                    se2_nver(psez, 0) = 4
                    se2_zver(psez, 0, 0) = -50
                    se2_zver(psez, 0, 1) = 50
                    se2_zver(psez, 0, 2) = 50
                    se2_zver(psez, 0, 3) = -50
                    se2_yver(psez, 0, 0) = 50
                    se2_yver(psez, 0, 1) = 50
                    se2_yver(psez, 0, 2) = 0
                    se2_yver(psez, 0, 3) = 0
                    se2_rver(psez, 0, 0) = 0
                    se2_rver(psez, 0, 1) = 0
                    se2_rver(psez, 0, 2) = 0
                    se2_rver(psez, 0, 3) = 0


                    se2_tcon(psez, 1) = FormaContorno.Rettangolare
                    se2_pmat(psez, 1) = TipoMaterialeContorno.CAP
                    se2_nver(psez, 1) = 4
                    se2_zver(psez, 1, 0) = -45
                    se2_zver(psez, 1, 1) = -45
                    se2_zver(psez, 1, 2) = -5
                    se2_zver(psez, 1, 3) = -5
                    se2_yver(psez, 1, 0) = 45
                    se2_yver(psez, 1, 1) = 5
                    se2_yver(psez, 1, 2) = 5
                    se2_yver(psez, 1, 3) = 45
                    se2_rver(psez, 1, 0) = 0
                    se2_rver(psez, 1, 1) = 0
                    se2_rver(psez, 1, 2) = 0
                    se2_rver(psez, 1, 3) = 0

                    se2_tcon(psez, 2) = FormaContorno.Rettangolare
                    se2_pmat(psez, 2) = TipoMaterialeContorno.CAP
                    se2_nver(psez, 2) = 4
                    se2_zver(psez, 2, 0) = 5
                    se2_zver(psez, 2, 1) = 5
                    se2_zver(psez, 2, 2) = 45
                    se2_zver(psez, 2, 3) = 45
                    se2_yver(psez, 2, 0) = 45
                    se2_yver(psez, 2, 1) = 5
                    se2_yver(psez, 2, 2) = 5
                    se2_yver(psez, 2, 3) = 45
                    se2_rver(psez, 2, 0) = 0
                    se2_rver(psez, 2, 1) = 0
                    se2_rver(psez, 2, 2) = 0
                    se2_rver(psez, 2, 3) = 0

                    se2_bw(psez) = 20

            End Select

    End Sub

    ''' <summary>
    ''' Writes the default vertices of contour pcon for shape tcon, together with its material, and
    ''' sets every se2_rver entry to 0. The index order fixed here is what se3_larghezza_y_,
    ''' se3_allinea_y_sup and se3_allinea_y_inf address directly, so changing it requires matching
    ''' changes there. Any other tcon value sets only the shape and the material.
    ''' </summary>
    Sub se3_imposta_contorno_predefinito(ByVal psez As Integer, ByVal pcon As Integer, ByVal tcon As FormaContorno, ByVal tm As TipoMaterialeContorno)
        se2_tcon(psez, pcon) = tcon
        se2_pmat(psez, pcon) = tm

        Select Case tcon
            ' A rectangle 100 wide and 30 tall, listed top-left, top-right, bottom-right,
            ' bottom-left, so vertices 0-1 form the top and 2-3 the bottom.
            Case FormaContorno.Rettangolare
                se2_nver(psez, pcon) = 4
                se2_zver(psez, pcon, 0) = -50
                se2_zver(psez, pcon, 1) = 50
                se2_zver(psez, pcon, 2) = 50
                se2_zver(psez, pcon, 3) = -50
                se2_yver(psez, pcon, 0) = 30
                se2_yver(psez, pcon, 1) = 30
                se2_yver(psez, pcon, 2) = 0
                se2_yver(psez, pcon, 3) = 0
                se2_rver(psez, pcon, 0) = 0
                se2_rver(psez, pcon, 1) = 0
                se2_rver(psez, pcon, 2) = 0
                se2_rver(psez, pcon, 3) = 0

            ' The flange is 100 wide from y 75 to 100, and the haunch runs from vertex 2 (y 75)
            ' down to vertex 3 (y 60). There it meets a 20-wide web that runs down to y 0 at
            ' vertices 4 and 5. Vertices 6 and 7 mirror 3 and 2.
            Case FormaContorno.T_Simmetrica
                se2_nver(psez, pcon) = 8
                se2_zver(psez, pcon, 0) = -50
                se2_zver(psez, pcon, 1) = 50
                se2_zver(psez, pcon, 2) = 50
                se2_zver(psez, pcon, 3) = 10
                se2_zver(psez, pcon, 4) = 10
                se2_zver(psez, pcon, 5) = -10
                se2_zver(psez, pcon, 6) = -10
                se2_zver(psez, pcon, 7) = -50
                se2_yver(psez, pcon, 0) = 100
                se2_yver(psez, pcon, 1) = 100
                se2_yver(psez, pcon, 2) = 75
                se2_yver(psez, pcon, 3) = 60
                se2_yver(psez, pcon, 4) = 0
                se2_yver(psez, pcon, 5) = 0
                se2_yver(psez, pcon, 6) = 60
                se2_yver(psez, pcon, 7) = 75
                se2_rver(psez, pcon, 0) = 0
                se2_rver(psez, pcon, 1) = 0
                se2_rver(psez, pcon, 2) = 0
                se2_rver(psez, pcon, 3) = 0
                se2_rver(psez, pcon, 4) = 0
                se2_rver(psez, pcon, 5) = 0
                se2_rver(psez, pcon, 6) = 0
                se2_rver(psez, pcon, 7) = 0

            ' A 30-wide web runs from y 100 down to vertex 2 at y 40, then a haunch to vertex 3 at
            ' y 25. Below it a 100-wide bottom flange spans y 25 to 0, with its bottom at vertices
            ' 4 and 5. Vertices 6 and 7 mirror 3 and 2.
            Case FormaContorno.T_Rovescia_Simmetrica
                se2_nver(psez, pcon) = 8
                se2_zver(psez, pcon, 0) = -15
                se2_zver(psez, pcon, 1) = 15
                se2_zver(psez, pcon, 2) = 15
                se2_zver(psez, pcon, 3) = 50
                se2_zver(psez, pcon, 4) = 50
                se2_zver(psez, pcon, 5) = -50
                se2_zver(psez, pcon, 6) = -50
                se2_zver(psez, pcon, 7) = -15
                se2_yver(psez, pcon, 0) = 100
                se2_yver(psez, pcon, 1) = 100
                se2_yver(psez, pcon, 2) = 40
                se2_yver(psez, pcon, 3) = 25
                se2_yver(psez, pcon, 4) = 0
                se2_yver(psez, pcon, 5) = 0
                se2_yver(psez, pcon, 6) = 25
                se2_yver(psez, pcon, 7) = 40
                se2_rver(psez, pcon, 0) = 0
                se2_rver(psez, pcon, 1) = 0
                se2_rver(psez, pcon, 2) = 0
                se2_rver(psez, pcon, 3) = 0
                se2_rver(psez, pcon, 4) = 0
                se2_rver(psez, pcon, 5) = 0
                se2_rver(psez, pcon, 6) = 0
                se2_rver(psez, pcon, 7) = 0


            ' A slab 200 wide spans y 50 to 60 over two legs. The right leg runs from vertex 3 (z
            ' 50, y 50) through the kink at vertex 4 (y 47) to the bottom corners 5 and 6 (z 47
            ' and 33, y 0), then back up through 7 and 8. That makes it 20 wide at the top and 14
            ' at the bottom, and vertices 9 to 14 mirror it on the left.
            Case FormaContorno.T_Doppia_Simmetrica
                se2_nver(psez, pcon) = 16
                se2_zver(psez, pcon, 0) = -100
                se2_zver(psez, pcon, 1) = 100
                se2_zver(psez, pcon, 2) = 100
                se2_zver(psez, pcon, 3) = 50
                se2_zver(psez, pcon, 4) = 48.5
                se2_zver(psez, pcon, 5) = 47
                se2_zver(psez, pcon, 6) = 33
                se2_zver(psez, pcon, 7) = 31.5
                se2_zver(psez, pcon, 8) = 30
                se2_zver(psez, pcon, 9) = -30
                se2_zver(psez, pcon, 10) = -31.5
                se2_zver(psez, pcon, 11) = -33
                se2_zver(psez, pcon, 12) = -47
                se2_zver(psez, pcon, 13) = -48.5
                se2_zver(psez, pcon, 14) = -50
                se2_zver(psez, pcon, 15) = -100
                se2_yver(psez, pcon, 0) = 60
                se2_yver(psez, pcon, 1) = 60
                se2_yver(psez, pcon, 2) = 50
                se2_yver(psez, pcon, 3) = 50
                se2_yver(psez, pcon, 4) = 47
                se2_yver(psez, pcon, 5) = 0
                se2_yver(psez, pcon, 6) = 0
                se2_yver(psez, pcon, 7) = 47
                se2_yver(psez, pcon, 8) = 50
                se2_yver(psez, pcon, 9) = 50
                se2_yver(psez, pcon, 10) = 47
                se2_yver(psez, pcon, 11) = 0
                se2_yver(psez, pcon, 12) = 0
                se2_yver(psez, pcon, 13) = 47
                se2_yver(psez, pcon, 14) = 50
                se2_yver(psez, pcon, 15) = 50
                se2_rver(psez, pcon, 0) = 0
                se2_rver(psez, pcon, 1) = 0
                se2_rver(psez, pcon, 2) = 0
                se2_rver(psez, pcon, 3) = 0
                se2_rver(psez, pcon, 4) = 0
                se2_rver(psez, pcon, 5) = 0
                se2_rver(psez, pcon, 6) = 0
                se2_rver(psez, pcon, 7) = 0
                se2_rver(psez, pcon, 8) = 0
                se2_rver(psez, pcon, 9) = 0
                se2_rver(psez, pcon, 10) = 0
                se2_rver(psez, pcon, 11) = 0
                se2_rver(psez, pcon, 12) = 0
                se2_rver(psez, pcon, 13) = 0
                se2_rver(psez, pcon, 14) = 0
                se2_rver(psez, pcon, 15) = 0

            ' A generic contour: a 50 by 50 square spanning z -25 to 25 and y 0 to 50.
            Case FormaContorno.Poligonale
                se2_nver(psez, pcon) = 4
                se2_zver(psez, pcon, 0) = -25
                se2_zver(psez, pcon, 1) = 25
                se2_zver(psez, pcon, 2) = 25
                se2_zver(psez, pcon, 3) = -25
                se2_yver(psez, pcon, 0) = 50
                se2_yver(psez, pcon, 1) = 50
                se2_yver(psez, pcon, 2) = 0
                se2_yver(psez, pcon, 3) = 0
                se2_rver(psez, pcon, 0) = 0
                se2_rver(psez, pcon, 1) = 0
                se2_rver(psez, pcon, 2) = 0
                se2_rver(psez, pcon, 3) = 0
        End Select

    End Sub

End Module
