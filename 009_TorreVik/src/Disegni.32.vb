' Draws every active load case onto the drawing passed in as arrow symbols and labels, and keeps
' the generated shapes in module-level arrays. The loads come from the CAR1_* module fields: point
' loads, distributed loads, loads at the wall head and point loads on the structure, each section
' gated by its own flag. All arrows come from one eight-vertex downward arrow template. The
' template is scaled about its tip by 0.5 and then by the global factor
' g_dp.ParGlo(0).ParDouble(16). Distributed and point loads can be snapped onto the profile
' poldb_prfM, so that polygon and the head polygons must be filled before the call. The polfr_*
' arrays must be sized for the load counts, since each shape is written into them by load index.
Imports MideVan

Partial Module Disegni

    ''' <summary>
    ''' dis receives all shapes, styles and texts. etic turns the load labels on or off. lc chooses
    ''' English labels when it equals "en" (case ignored); any other value gives Italian labels. The
    ''' four sections run in order and do not depend on each other. Each one writes its own polfr_*
    ''' fields or array slots, and the last call leaves its shapes there.
    ''' </summary>
    Public Sub DisegnaCarichi(dis As ICadDisegno, etic As Boolean, lc As String)
        With dis
            Dim sty As CadStileTesto = New CadStileTesto

            ' Adds a boxed text style with height opz_h_txt_str to the drawing's style table
            ' before any label is placed. It has a 0.01 border, a solid dark violet border fill
            ' and a light background.
            sty = .Stili.AggiungiStileTesto(opz_h_txt_str, "Arial")
            sty.UsaSfondo = True
            sty.UsaBordo = True
            sty.TrattoBordo.Spessore = 0.01
            sty.RiempimentoBordo.Tipo = 0 'solid
            sty.RiempimentoBordo.Colore = Color.DarkViolet
            sty.RiempimentoSfondo.Colore = Color.WhiteSmoke

            ' Adds a thin 0.01 line style to the drawing's style table alongside the text style.
            Dim stt As CadStileTratto =
                 .Stili.AggiungiStileTratto(0.01)

            ' Two hatch styles are added one after the other. str_r ends up pointing at the
            ' second, whose fill is set to type 2 with two linear gradient colours at an angle of
            ' 90.
            Dim str_r As CadStileRetino = New CadStileRetino
            str_r = .Stili.AggiungiStileRetino
            str_r.UsaRiempimento = True

            str_r = New CadStileRetino
            str_r = .Stili.AggiungiStileRetino
            str_r.UsaRiempimento = True
            str_r.Riempimento.Tipo = 2
            str_r.Riempimento.GradLinColore0 = Color.FromArgb(255, 255, 130, 255)
            str_r.Riempimento.GradLinColore1 = Color.FromArgb(255, 255, 230, 255)
            str_r.Riempimento.GradLinAngolo = 90

            ' Full unscaled height of the arrow template, from tip to shaft top. The later halving
            ' scale turns it into 25 when the global factor is 1.
            Dim h_pf As Double = 50
            Dim j As Integer

            ' In each template, i is the arrow tip on the loaded point. m and p are the outer
            ' corners of the head, and o only supplies the Y of the shaft top.
            Dim i, m, o, p As G2dPunto
            Dim pol As G2dPoligono
            Dim trs, trs1 As G2dTrasf
            Dim tsto As String
            Dim alt_aus As Double

            ' Point loads: one arrow per entry from index 0 to CAR1_Tpun_num - 1, placed at X and
            ' Z from the CAR1_Tpun_X and CAR1_Tpun_Z arrays.
            If CAR1_Tpun_si Then
                For j = 0 To CAR1_Tpun_num - 1
                    i = New G2dPunto(CAR1_Tpun_X(j), CAR1_Tpun_Z(j))
                    'calcolo quota intersez T/muro
                    If CAR1_Tpun_z_tipo(j) = 0 Then
                        ' With height type 0, the given Z is replaced by the height where a
                        ' vertical line through the load's X meets the profile poldb_prfM.
                        ' Segments are tried in vertex order and the first hit wins. If no segment
                        ' is hit, i keeps CAR1_Tpun_Z.
                        Dim pA, pB, intsc As G2dPunto, intersect0 As Integer
                        intsc = New G2dPunto
                        For k = 0 To poldb_prfM.NumVertici - 2
                            pA = poldb_prfM.Vertice(k)
                            pB = poldb_prfM.Vertice(k + 1)
                            intersect0 = G2d.IntersecaSegmentoRetta(pA, pB, i, New G2dVettore(0, 1), intsc)
                            If intersect0 = 1 Then 'esiste intersez
                                i.y = intsc.y
                                Exit For
                            End If
                        Next
                    End If
                    'fine intersez 
                    o = i.Traslato(0, h_pf)
                    m = i.Traslato(-6, 15)
                    p = i.Traslato(+6, 15)
                    ' Traces a closed downward arrow. For i = (0,0) the vertices are (0,0),
                    ' (-6,15), (-2,15), (-2,50), (2,50), (2,15), (6,15) and back to (0,0): a
                    ' 4-wide shaft on a 12-wide head. Vertex 4 is set after vertex 5 because it
                    ' copies vertex 5's X.
                    pol = New G2dPoligono(8)
                    pol.Vertice(0) = i
                    pol.Vertice(1) = m
                    pol.Vertice(2) = m.Traslato(4, 0)
                    pol.Vertice(3) = New G2dPunto(pol.Vertice(2).x, o.y)
                    pol.Vertice(5) = p.Traslato(-4, 0)
                    pol.Vertice(6) = p
                    pol.Vertice(4) = New G2dPunto(pol.Vertice(5).x, o.y)
                    pol.Vertice(7) = i
                    ' Both scalings are centred on the tip, so the tip stays on the loaded point
                    ' while the body shrinks. After the first, the shaft top is at i.y + 25. With
                    ' a global factor of 2 the second brings it back to i.y + 50.
                    trs = New G2dTrasf
                    trs.ImpScala(0.5, 0.5, i.x, i.y)
                    pol.Trasforma(trs)
                    trs1 = New G2dTrasf
                    trs1.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i.x, i.y)
                    pol.Trasforma(trs1)
                    .AggiungiPoligono(pol)

                    ' Label text: 1-based load number, the type text from lin_txt_, the
                    ' description and the intensity in daN/cm, on three lines. Only the header
                    ' word differs between English and Italian.
                    tsto = String.Empty
                    If String.Compare(lc, "en", True) = 0 Then
                        tsto = "Load C." & (j + 1).ToString _
                                    & " (" & lin_txt_(CAR1_Tpun_tipo(j), lc) & ")" & vbCrLf _
                                    & CAR1_Tpun_desc(j) & vbCrLf _
                                    & CAR1_Tpun_N(j).ToString & " daN/cm"
                    Else
                        tsto = "Carico P." & (j + 1).ToString _
                                      & " (" & lin_txt_(CAR1_Tpun_tipo(j), lc) & ")" & vbCrLf _
                                      & CAR1_Tpun_desc(j) & vbCrLf _
                                      & CAR1_Tpun_N(j).ToString & " daN/cm"
                    End If
                    ' Short-label mode replaces the whole multi-line text with just the prefix and
                    ' the 1-based index, for example "Cp.3".
                    If opz_etich_stringate Then
                        tsto = "Cp." & (j + 1).ToString
                    End If

                    ' Vertex 3 is the upper-left corner of the shaft after both scalings, so the
                    ' label hangs from the top of the arrow.
                    If etic Then
                        Dim pA As G2dPunto = pol.Vertice(3)
                        .AggiungiTesto(pA, tsto, 0, New G2d.Allineamento(1, 1), , Color.DarkViolet)
                    End If
                    ' Stores the finished arrow for load j. Index j must lie within polfr_P_fr's
                    ' bounds for every load.
                    polfr_P_fr(j) = pol
                Next
            End If

            ' Unscaled start heights for distributed-load arrows. With the 0.5 scale and a factor
            ' of 1 they are drawn 17.5, 12.5 and 22.5 tall.
            Dim a As Double = 35
            Dim b As Double
            Dim y As Double = 25
            Dim c As Double = 45

            ' Distributed loads: each entry spans CAR1_Tnas_xi to CAR1_Tnas_xf at height
            ' CAR1_Tnas_z. It is drawn as a start arrow, an end arrow and intermediate arrows
            ' between them.
            If CAR1_Tnas_si Then
                Dim i2, i3 As G2dPunto
                For j = 0 To CAR1_Tnas_num - 1
                    i = New G2dPunto(CAR1_Tnas_xi(j), CAR1_Tnas_z(j))
                    'aggiustamento quota inizio
                    If CAR1_Tnas_z_tipo(j) = 0 Then
                        ' Same profile snapping as for point loads, applied to the start point
                        ' only. The non-rectangular branch with a straight base later copies this
                        ' snapped height to the end point.
                        Dim pA, pB, intsc As G2dPunto, intersect0 As Integer
                        intsc = New G2dPunto
                        For k = 0 To poldb_prfM.NumVertici - 2
                            pA = poldb_prfM.Vertice(k)
                            pB = poldb_prfM.Vertice(k + 1)
                            intersect0 = G2d.IntersecaSegmentoRetta(pA, pB, i, New G2dVettore(0, 1), intsc)
                            If intersect0 = 1 Then 'esiste intersez
                                i.y = intsc.y
                                Exit For
                            End If
                        Next
                    End If
                    ' Rectangular loads and loads with equal start and end values use a (35). A
                    ' start value greater than the end gives the tall c (45) at the start, and a
                    ' smaller one gives y (25). The end arrow later takes the opposite height, so
                    ' the two outer arrows show the slope.
                    If CAR1_Tnas_rett(j) Then
                        b = a
                        o = i.Traslato(0, b)
                    ElseIf CAR1_Tnas_int0(j) > CAR1_Tnas_int1(j) Then 'triangolare
                        b = c
                        o = i.Traslato(0, b)
                    ElseIf CAR1_Tnas_int0(j) < CAR1_Tnas_int1(j) Then
                        b = y
                        o = i.Traslato(0, b)
                    Else
                        b = a
                        o = i.Traslato(0, b)
                    End If
                    m = i.Traslato(-6, 15)
                    p = i.Traslato(6, 15)

                    ' Start arrow, built and scaled exactly like the point-load template but with
                    ' shaft top at the chosen height b.
                    pol = New G2dPoligono(8)
                    pol.Vertice(0) = i
                    pol.Vertice(1) = m
                    pol.Vertice(2) = m.Traslato(4, 0)
                    pol.Vertice(3) = New G2dPunto(pol.Vertice(2).x, o.y)
                    pol.Vertice(5) = p.Traslato(-4, 0)
                    pol.Vertice(6) = p
                    pol.Vertice(4) = New G2dPunto(pol.Vertice(5).x, o.y)
                    pol.Vertice(7) = i
                    trs = New G2dTrasf
                    trs.ImpScala(0.5, 0.5, i.x, i.y)
                    pol.Trasforma(trs)
                    trs1 = New G2dTrasf
                    trs1.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i.x, i.y)
                    pol.Trasforma(trs1)
                    .AggiungiPoligono(pol)
                    ' The start arrow is kept per load in polfr_N_fri. The end arrow goes to
                    ' polfr_N_frf, the intermediates to polfr_N_fr_i(j, l) and their count to
                    ' polfr_N_numfr.
                    polfr_N_fri(j) = pol

                    ' With CAR1_Tnas_prz equal to 0, every arrow keeps the start's base height.
                    ' Any other value re-snaps each arrow onto the profile (second branch below).
                    If CAR1_Tnas_prz(j) = 0 Then
                        Dim frf As Double = 10
                        ' The span divided by 10 is rounded to the nearest integer by the implicit
                        ' conversion, with ties going to the even integer. A 125 span gives 12.5 →
                        ' 12, and a 100 span gives 10. Intermediate arrows take l = 1 .. s_nf - 1,
                        ' spaced 10 apart from xi.
                        Dim s_nf As Integer = (CAR1_Tnas_xf(j) - CAR1_Tnas_xi(j)) / frf
                        polfr_N_numfr(j) = s_nf
                        If CAR1_Tnas_rett(j) Then
                            ' The end arrow is a copy of the start arrow moved by the span length,
                            ' so it has the same base height and shaft length.
                            Dim pf As G2dPoligono = New G2dPoligono
                            pf = pol.Clone
                            pf.Trasla(New G2dVettore(CAR1_Tnas_xf(j) - CAR1_Tnas_xi(j), 0))
                            .AggiungiPoligono(pf)
                            polfr_N_frf(j) = pf
                            ' Intermediate arrows are clones of the start arrow shifted by 10·l.
                            ' For a 100 span that puts nine arrows at xi + 10 … xi + 90.
                            For l = 1 To s_nf - 1
                                Dim pf1 As G2dPoligono = New G2dPoligono
                                pf1 = pol.Clone
                                pf1.Trasla(New G2dVettore(frf * l, 0))
                                .AggiungiPoligono(pf1)

                                ' Only indices that fit the second dimension of polfr_N_fr_i are
                                ' stored. Arrows beyond it are still drawn.
                                If l <= polfr_N_fr_i.GetUpperBound(1) Then
                                    polfr_N_fr_i(j, l) = pf1
                                End If
                            Next
                            ' Label header plus the load intensity in daN/cm2. For a rectangular
                            ' load only the start value is printed.
                            tsto = String.Empty
                            If String.Compare(lc, "en", True) = 0 Then
                                tsto = "Load N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            Else
                                tsto = "Carico N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            End If
                            ' Adds a line with the X range: start and end value separated by a
                            ' Unicode symbol, in cm.
                            tsto = tsto & vbCrLf _
                                        & "X: " & CAR1_Tnas_xi(j).ToString _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_xf(j).ToString _
                                        & " cm"

                            ' Short-label mode keeps only "Cn." and the 1-based index.
                            If opz_etich_stringate Then
                                tsto = "Cn." & (j + 1).ToString
                            End If

                            ' By default the label hangs from the top of the start arrow's shaft.
                            If etic Then
                                Dim pA As G2dPunto = pol.Vertice(3)
                                If g_dp.ParGlo(0).ParBoolean(20) Then 'case numerate piano quota
                                    pA = poldb_prfM.Vertice(0)
                                    ' With ParBoolean(20) set, labels are stacked above the first
                                    ' profile vertex instead, at X of the start arrow. dq is five
                                    ' times the length the drawing gives for the text style at
                                    ' reference size. With three loads the offsets above that
                                    ' vertex are 30 + 2.1·dq, 30 + 1.1·dq and 30 + 0.1·dq, so
                                    ' earlier loads sit higher.
                                    Dim dq As Double = 5 * .LunghezzaRealeDaStile(opz_h_txt_str, Cad.DimensioniStile.Riferimento)
                                    pA.x = pol.Vertice(3).x
                                    pA.y += 30 + dq * (0.1 + CAR1_Tnas_num - 1) - dq * j
                                End If
                                .AggiungiTesto(pA, tsto, 0, New G2d.Allineamento(1, 1), , Color.DarkViolet)
                            End If
                        Else
                            ' The non-rectangular end arrow is rebuilt from the template at xf
                            ' instead of copying the start arrow, because its height differs.
                            i2 = New G2dPunto(CAR1_Tnas_xf(j), CAR1_Tnas_z(j))
                            If CAR1_Tnas_z_tipo(j) = 0 Then
                                ' For height type 0 the end point takes the start point's snapped
                                ' height. No intersection is computed at xf, so both ends share
                                ' one base line.
                                i2.y = i.y
                            End If
                            ' The end height mirrors the start: c (45) for an increasing load, y
                            ' (25) for a decreasing one, a when the two values are equal.
                            If CAR1_Tnas_rett(j) Then
                                i3 = i2.Traslato(0, a)
                            ElseIf CAR1_Tnas_int0(j) > CAR1_Tnas_int1(j) Then
                                i3 = i2.Traslato(0, y)
                            ElseIf CAR1_Tnas_int0(j) < CAR1_Tnas_int1(j) Then
                                i3 = i2.Traslato(0, c)
                            Else
                                i3 = i2.Traslato(0, a)
                            End If
                            m = i2.Traslato(-6, 15)
                            p = i2.Traslato(+6, 15)
                            ' Same arrow template and the same two scalings about i2, so the end
                            ' tip stays on i2.
                            Dim pf As G2dPoligono = New G2dPoligono(8)
                            pf.Vertice(0) = i2
                            pf.Vertice(1) = m
                            pf.Vertice(2) = m.Traslato(4, 0)
                            pf.Vertice(3) = New G2dPunto(pf.Vertice(2).x, i3.y)
                            pf.Vertice(5) = p.Traslato(-4, 0)
                            pf.Vertice(6) = p
                            pf.Vertice(4) = New G2dPunto(pf.Vertice(5).x, i3.y)
                            pf.Vertice(7) = i2
                            Dim trs3, trs4 As G2dTrasf
                            trs3 = New G2dTrasf
                            trs3.ImpScala(0.5, 0.5, i2.x, i2.y)
                            pf.Trasforma(trs3)
                            trs4 = New G2dTrasf
                            trs4.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i2.x, i2.y)
                            pf.Trasforma(trs4)
                            .AggiungiPoligono(pf)
                            polfr_N_frf(j) = pf
                            ' delty is the full height change between the unscaled end heights. It
                            ' is +20 for increasing loads, −20 for decreasing loads and 0 when the
                            ' values are equal.
                            Dim delty As Double = c - y
                            If CAR1_Tnas_int0(j) < CAR1_Tnas_int1(j) Then
                                'triangolare crescente 
                                delty = c - y
                            ElseIf CAR1_Tnas_int0(j) > CAR1_Tnas_int1(j) Then
                                'triangolare calante
                                delty = y - c
                            Else
                                delty = 0
                            End If
                            ' Per-step rise for intermediate arrows. For a 100 span, s_nf = 10 and
                            ' an increasing load give ndy = 20 / 20 = 1, so arrow l has its shaft
                            ' top raised by l. The shift is applied after the clone's scaling, so
                            ' the global factor does not multiply it.
                            Dim ndy As Double = delty / (s_nf + 10)
                            For l = 1 To s_nf - 1
                                Dim pf1 As G2dPoligono = New G2dPoligono
                                pf1 = pol.Clone
                                pf1.Trasla(New G2dVettore(frf * l, 0))
                                ' Only vertices 3 and 4, the shaft's top corners, move. The tip
                                ' and head stay on the base line, so only the shaft lengthens or
                                ' shortens.
                                pf1.Vertice(3) = pf1.Vertice(3).Traslato(0, ndy * l)
                                pf1.Vertice(4) = pf1.Vertice(4).Traslato(0, ndy * l)
                                .AggiungiPoligono(pf1)
                                If l <= polfr_N_fr_i.GetUpperBound(1) Then
                                    polfr_N_fr_i(j, l) = pf1
                                End If
                            Next
                            tsto = String.Empty
                            If String.Compare(lc, "en", True) = 0 Then
                                tsto = "Load N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            Else
                                tsto = "Carico N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            End If
                            ' For non-rectangular loads the Q line also shows the end intensity,
                            ' separated by the same symbol used in the X range.
                            tsto = tsto _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_int1(j).ToString _
                                        & " daN/cm2"
                            tsto = tsto & vbCrLf _
                                        & "X: " & CAR1_Tnas_xi(j).ToString _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_xf(j).ToString _
                                        & " cm"
                            If opz_etich_stringate Then
                                tsto = "Cn." & (j + 1).ToString
                            End If
                            If etic Then 'posiz etich
                                ' The label anchor takes the start shaft's X and the higher of the
                                ' start and end shaft tops, so it clears both outer arrows.
                                Dim pA As New G2dPunto(pol.Vertice(3).x, Math.Max(pol.Vertice(3).y, pf.Vertice(3).y))
                                If g_dp.ParGlo(0).ParBoolean(20) Then 'case numerate piano quota
                                    pA = poldb_prfM.Vertice(0)
                                    Dim dq As Double = 5 * .LunghezzaRealeDaStile(opz_h_txt_str, Cad.DimensioniStile.Riferimento)
                                    pA.x = pol.Vertice(3).x
                                    pA.y += 30 + dq * (0.1 + CAR1_Tnas_num - 1) - dq * j
                                End If
                                .AggiungiTesto(pA, tsto, 0, New G2d.Allineamento(1, 1), , Color.DarkViolet)
                            End If
                        End If
                    Else
                        ' Profile-following branch: every arrow tip is moved onto poldb_prfM at
                        ' its own X. Arrow count and spacing are computed first as in the other
                        ' branch.
                        Dim frf As Double = 10
                        Dim s_nf As Integer = (CAR1_Tnas_xf(j) - CAR1_Tnas_xi(j)) / frf

                        ' Intermediate arrows are stored in polfr_N_fr_i without a bounds check,
                        ' so the count is capped at the array's second length minus one. The
                        ' spacing is then stretched so the step l = s_nf lands exactly at xf, on
                        ' the end arrow. For example, a cap of 10 on a 150 cm span gives frf = 150 / 9.
                        If s_nf >= polfr_N_fr_i.GetLength(1) Then 'fr inseriti col. numerica
                            s_nf = polfr_N_fr_i.GetLength(1) - 1
                            frf = (CAR1_Tnas_xf(j) - CAR1_Tnas_xi(j)) / s_nf
                        End If
                        ' polfr_N_numfr records the possibly capped count, which matches the
                        ' highest intermediate index stored, plus one.
                        polfr_N_numfr(j) = s_nf
                        If CAR1_Tnas_rett(j) Then
                            Dim pf As G2dPoligono = New G2dPoligono
                            Dim alt_f As Double
                            ' The end arrow is first shifted by the span, then moved vertically by
                            ' alt_f so that its tip lands on the profile at xf.
                            pf = pol.Clone
                            pf.Trasla(New G2dVettore(CAR1_Tnas_xf(j) - CAR1_Tnas_xi(j), 0))
                            Dim pInt As G2dPunto = New G2dPunto
                            ' alt_f is the vertical gap between the shifted tip and the first
                            ' profile segment hit by a vertical line through it. If nothing is
                            ' hit, alt_f keeps its default of 0 and the arrow stays at the start's
                            ' height.
                            For k = 0 To poldb_prfM.NumVertici - 2
                                Dim pA0 As G2dPunto = poldb_prfM.Vertice(k)
                                Dim pB As G2dPunto = poldb_prfM.Vertice(k + 1)
                                Dim intersect As Integer
                                intersect = G2d.IntersecaSegmentoRetta(pA0, pB, pf.Vertice(0), New G2dVettore(0, 1), pInt)
                                If intersect = 1 Then 'esiste intersez
                                    alt_f = pInt.y - pf.Vertice(0).y
                                    Exit For
                                End If
                            Next
                            pf.Trasla(New G2dVettore(0, alt_f))
                            .AggiungiPoligono(pf)
                            polfr_N_frf(j) = pf
                            ' Each intermediate arrow is snapped the same way. If its vertical
                            ' line misses the profile, alt_f still holds the previous arrow's
                            ' offset, which is then reused.
                            For l = 1 To s_nf - 1
                                Dim pf1 As G2dPoligono = New G2dPoligono
                                pf1 = pol.Clone
                                pf1.Trasla(New G2dVettore(frf * l, 0))
                                For k = 0 To poldb_prfM.NumVertici - 2
                                    Dim pA0 As G2dPunto = poldb_prfM.Vertice(k)
                                    Dim pB As G2dPunto = poldb_prfM.Vertice(k + 1)
                                    Dim intersect As Integer
                                    intersect = G2d.IntersecaSegmentoRetta(pA0, pB, pf1.Vertice(0), New G2dVettore(0, 1), pInt)
                                    If intersect = 1 Then 'esiste intersez
                                        alt_f = pInt.y - pf1.Vertice(0).y
                                        Exit For
                                    End If
                                Next
                                pf1.Trasla(New G2dVettore(0, alt_f))
                                .AggiungiPoligono(pf1)
                                polfr_N_fr_i(j, l) = pf1
                            Next
                            tsto = String.Empty
                            If String.Compare(lc, "en", True) = 0 Then
                                tsto = "Load N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            Else
                                tsto = "Carico N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            End If
                            tsto = tsto & vbCrLf _
                                        & "X: " & CAR1_Tnas_xi(j).ToString _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_xf(j).ToString _
                                        & " cm"
                            If opz_etich_stringate Then
                                tsto = "Cn." & (j + 1).ToString
                            End If

                            If etic Then
                                ' The anchor is the start shaft's X at the higher of the start and
                                ' end shaft tops, with the same optional stacking as the other
                                ' branches.
                                Dim pA As New G2dPunto(pol.Vertice(3).x, Math.Max(pol.Vertice(3).y, pf.Vertice(3).y))
                                If g_dp.ParGlo(0).ParBoolean(20) Then 'case numerate piano quota
                                    pA = poldb_prfM.Vertice(0)
                                    Dim dq As Double = 5 * .LunghezzaRealeDaStile(opz_h_txt_str, Cad.DimensioniStile.Riferimento)
                                    pA.x = pol.Vertice(3).x
                                    pA.y += 30 + dq * (0.1 + CAR1_Tnas_num - 1) - dq * j
                                End If
                                .AggiungiTesto(pA, tsto, 0, New G2d.Allineamento(1, 1), , Color.DarkViolet)
                            End If
                        Else
                            ' The end point is snapped whatever CAR1_Tnas_z_tipo says. The loop
                            ' has no Exit For, so when several segments are hit the last one in
                            ' vertex order sets i2.y. With no hit, i2 keeps CAR1_Tnas_z.
                            i2 = New G2dPunto(CAR1_Tnas_xf(j), CAR1_Tnas_z(j))
                            Dim pInt As G2dPunto = New G2dPunto
                            For k = 0 To poldb_prfM.NumVertici - 2
                                Dim pA0 As G2dPunto = poldb_prfM.Vertice(k)
                                Dim pB As G2dPunto = poldb_prfM.Vertice(k + 1)
                                Dim intersect As Integer
                                intersect = G2d.IntersecaSegmentoRetta(pA0, pB, i2, New G2dVettore(0, 1), pInt)
                                If intersect = 1 Then 'esiste intersez
                                    i2.y = pInt.y
                                End If
                            Next
                            ' End height: y for a decreasing load, c for an increasing one, a when
                            ' equal. These are the opposite of the start heights picked above.
                            If CAR1_Tnas_int0(j) > CAR1_Tnas_int1(j) Then
                                i3 = i2.Traslato(0, y)
                            ElseIf CAR1_Tnas_int0(j) < CAR1_Tnas_int1(j) Then
                                i3 = i2.Traslato(0, c)
                            Else
                                i3 = i2.Traslato(0, a)
                            End If
                            m = i2.Traslato(-6, 15)
                            p = i2.Traslato(+6, 15)
                            Dim pf As G2dPoligono = New G2dPoligono(8)
                            pf.Vertice(0) = i2
                            pf.Vertice(1) = m
                            pf.Vertice(2) = m.Traslato(4, 0)
                            pf.Vertice(3) = New G2dPunto(pf.Vertice(2).x, i3.y)
                            pf.Vertice(5) = p.Traslato(-4, 0)
                            pf.Vertice(6) = p
                            pf.Vertice(4) = New G2dPunto(pf.Vertice(5).x, i3.y)
                            pf.Vertice(7) = i2
                            Dim trs3, trs4 As G2dTrasf
                            trs3 = New G2dTrasf
                            trs3.ImpScala(0.5, 0.5, i2.x, i2.y)
                            pf.Trasforma(trs3)
                            trs4 = New G2dTrasf
                            trs4.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i2.x, i2.y)
                            pf.Trasforma(trs4)
                            .AggiungiPoligono(pf)
                            polfr_N_frf(j) = pf
                            Dim delty As Double = c - y
                            If CAR1_Tnas_int0(j) < CAR1_Tnas_int1(j) Then
                                'triangolare crescente 
                                delty = c - y
                            ElseIf CAR1_Tnas_int0(j) > CAR1_Tnas_int1(j) Then
                                'triangolare calante
                                delty = y - c
                            Else
                                delty = 0
                            End If

                            ' alt_f starts at 0. Like the rectangular branch, an arrow whose
                            ' vertical line misses the profile reuses the previous arrow's offset.
                            Dim alt_f As Double
                            Dim ndy As Double = delty / (s_nf + 10)
                            For l = 1 To s_nf - 1
                                Dim pf1 As G2dPoligono = New G2dPoligono
                                pf1 = pol.Clone
                                pf1.Trasla(New G2dVettore(frf * l, 0))
                                ' The shaft top is raised by ndy·l before snapping. Snapping then
                                ' moves the whole arrow, so each arrow keeps its sloped length
                                ' while its tip sits on the profile.
                                pf1.Vertice(3) = pf1.Vertice(3).Traslato(0, ndy * l)
                                pf1.Vertice(4) = pf1.Vertice(4).Traslato(0, ndy * l)
                                Dim pInt1 As G2dPunto = New G2dPunto
                                For k = 0 To poldb_prfM.NumVertici - 2
                                    Dim pA0 As G2dPunto = poldb_prfM.Vertice(k)
                                    Dim pB As G2dPunto = poldb_prfM.Vertice(k + 1)
                                    Dim intersect As Integer
                                    intersect = G2d.IntersecaSegmentoRetta(pA0, pB, pf1.Vertice(0), New G2dVettore(0, 1), pInt1)
                                    If intersect = 1 Then 'esiste intersez
                                        alt_f = pInt1.y - pf1.Vertice(0).y
                                        Exit For
                                    End If
                                Next
                                pf1.Trasla(New G2dVettore(0, alt_f))
                                .AggiungiPoligono(pf1)
                                polfr_N_fr_i(j, l) = pf1
                            Next
                            tsto = String.Empty
                            If String.Compare(lc, "en", True) = 0 Then
                                tsto = "Load N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            Else
                                tsto = "Carico N." & (j + 1).ToString _
                                            & " (" & lin_txt_(CAR1_Tnas_tipo(j), lc) & ")" & vbCrLf _
                                            & CAR1_Tnas_desc(j) & vbCrLf _
                                            & "Q: " & CAR1_Tnas_int0(j).ToString & " daN/cm2"
                            End If
                            tsto = tsto _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_int1(j).ToString _
                                        & " daN/cm2"
                            tsto = tsto & vbCrLf _
                                        & "X: " & CAR1_Tnas_xi(j).ToString _
                                        & " " & Char.ConvertFromUtf32(8596) _
                                        & " " & CAR1_Tnas_xf(j).ToString _
                                        & " cm"
                            If opz_etich_stringate Then
                                tsto = "Cn." & (j + 1).ToString
                            End If
                            If etic Then 'posiz etich
                                ' The label anchor uses the higher of the start and end shaft
                                ' tops, as in the straight-base branch.
                                Dim pA As G2dPunto = New G2dPunto(pol.Vertice(3).x, Math.Max(pol.Vertice(3).y, pf.Vertice(3).y))
                                If g_dp.ParGlo(0).ParBoolean(20) Then 'case numerate piano quota
                                    pA = poldb_prfM.Vertice(0)
                                    Dim dq As Double = 5 * .LunghezzaRealeDaStile(opz_h_txt_str, Cad.DimensioniStile.Riferimento)
                                    pA.x = pol.Vertice(3).x
                                    pA.y += 30 + dq * (0.1 + CAR1_Tnas_num - 1) - dq * j
                                End If
                                .AggiungiTesto(pA, tsto, 0, New G2d.Allineamento(1, 1), , Color.DarkViolet)
                            End If
                        End If
                    End If

                Next
            End If

            ' Head loads: up to three load cases act at one point. Each component (axial, moment
            ' about x, shear) gets a symbol only when at least one enabled case has a nonzero
            ' value.
            If CAR1_Tst_si Then
                Dim i1 As New G2dPunto
                Dim vup, vdw As G2dVettore

                ' Adds the vector style "Ntesta" with a 6-high Arial label, a shaft thickness of
                ' 1, a head size of 5 and shaft-length limits of 20 and 46.
                Dim sty_v As CadStileVettore = .Stili.AggiungiStileVettore _
                    ("Ntesta", 6, "Arial", True)
                sty_v.DimensioniStile = Cad.DimensioniStile.Orizzontali
                sty_v.UsaLunghezzaMinAsta = True
                sty_v.LunghezzaMinAsta = 20
                sty_v.UsaLunghezzaMaxAsta = True
                sty_v.LunghezzaMaxAsta = 46
                sty_v.Asta.Spessore = 1
                sty_v.DimensioniPuntaFreccia = 5

                'punto testa muro su asse tempo 1
                i1 = G2d.PuntoMedio(poldb_prfV_muro.Vertice(0), poldb_prfM_muro.Vertice(0))
                .AggiungiCerchio(i1, 2, , Color.Orange)

                ' Same arrow template and scalings as the loads above, with the tip on the head
                ' point.
                i = New G2dPunto(i1.x, i1.y)
                o = i.Traslato(0, h_pf)
                m = i.Traslato(-6, 15)
                p = i.Traslato(+6, 15)
                Dim pol1 As G2dPoligono = New G2dPoligono(8)
                pol1.Vertice(0) = i
                pol1.Vertice(1) = m
                pol1.Vertice(2) = m.Traslato(4, 0)
                pol1.Vertice(3) = New G2dPunto(pol1.Vertice(2).x, o.y)
                pol1.Vertice(5) = p.Traslato(-4, 0)
                pol1.Vertice(6) = p
                pol1.Vertice(4) = New G2dPunto(pol1.Vertice(5).x, o.y)
                pol1.Vertice(7) = i
                Dim trs2 As G2dTrasf
                trs2 = New G2dTrasf
                trs2.ImpScala(0.5, 0.5, i.x, i.y)
                pol1.Trasforma(trs2)
                trs1 = New G2dTrasf
                trs1.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i.x, i.y)
                pol1.Trasforma(trs1)
                ' Stores four orientations of one arrow. Each copy is rotated about the tip and
                ' then shifted by the arrow height h = v3.y − v0.y: up by h after a half turn, by
                ' −h and +h in X after the two quarter turns.
                polfr_tst_giu = pol1
                polfr_tst_su = pol1.Clone
                polfr_tst_su.Ruota(Math.PI, i.x, i.y)
                polfr_tst_su.Trasla(New G2dVettore(0, pol1.Vertice(3).y - pol1.Vertice(0).y))
                polfr_tst_sx = pol1.Clone
                polfr_tst_sx.Ruota(3 / 2 * Math.PI, i.x, i.y)
                polfr_tst_sx.Trasla(New G2dVettore(pol1.Vertice(0).y - pol1.Vertice(3).y, 0))
                polfr_tst_dx = pol1.Clone
                polfr_tst_dx.Ruota(1 / 2 * Math.PI, i.x, i.y)
                polfr_tst_dx.Trasla(New G2dVettore(pol1.Vertice(3).y - pol1.Vertice(0).y, 0))

                'nodo centrale testa
                Dim aste As Double = pol1.Vertice(3).y - pol1.Vertice(0).y
                ' aste is the arrow height after scaling (25 with factor 1). traveto is the shaft
                ' width (2 with factor 1) and becomes the radial thickness of the moment band
                ' below.
                Dim traveto As Double = pol1.Vertice(5).x - pol1.Vertice(2).x
                Dim traverso As Double = pol1.Vertice(6).x - pol1.Vertice(1).x

                ' The inner radius of the moment band is 1.5 times the arrow height, so 37.5 with
                ' factor 1. The outer radius adds the shaft width, giving 39.5.
                Dim pm As Double = 1.5 * 1
                ' The head moment polygon is a single module field. It is emptied first so that
                ' repeated calls do not keep appending, and vertex indices 10 and 19 below rely on
                ' it starting empty.
                polfr_tst_Ma.Svuota()
                polfr_tst_Ma.Aggiungi(i.Traslato(0, aste * pm))
                ' Inner arc: points at 10° steps from straight up (k = 0) toward −X, ending at 90°
                ' with vertex 9 at (−r, 0). The outer arc then runs back from vertex 10 at (−R, 0)
                ' to vertex 19 at (0, R), giving 20 vertices before closing.
                For k = 1 To 8
                    polfr_tst_Ma.Aggiungi(i.Traslato _
(-(aste * pm) * Math.Sin(10 / 180 * Math.PI * k), aste * pm * Math.Cos(10 / 180 * Math.PI * k)))
                Next
                polfr_tst_Ma.Aggiungi(i.Traslato(-(aste * pm), 0))
                polfr_tst_Ma.Aggiungi(i.Traslato(-(aste * pm + traveto), 0))
                For k = 8 To 1 Step -1
                    polfr_tst_Ma.Aggiungi(i.Traslato _
(-(aste * pm + traveto) * Math.Sin(10 / 180 * Math.PI * k), (aste * pm + traveto) * Math.Cos(10 / 180 * Math.PI * k)))
                Next
                polfr_tst_Ma.Aggiungi(i.Traslato(0, aste * pm + traveto))
                ' Vertex 10, the outer point at 90°, is replaced by a point 4 left of and 1 above
                ' vertex 8, the inner point at 80°. This reshapes the band's left end.
                polfr_tst_Ma.Vertice(10) = New G2dPunto(polfr_tst_Ma.Vertice(8).x - 4, polfr_tst_Ma.Vertice(8).y + 1)

                'closed pol
                polfr_tst_Ma.Aggiungi(polfr_tst_Ma.Vertice(0))


                ' Built with the same 20 arc vertices as the first band. This copy differs only in
                ' the end that is reshaped.
                polfr_tst_Mo.Svuota()
                polfr_tst_Mo.Aggiungi(i.Traslato(0, aste * pm))
                For k = 1 To 8
                    polfr_tst_Mo.Aggiungi(i.Traslato _
            (-(aste * pm) * Math.Sin(10 / 180 * Math.PI * k), aste * pm * Math.Cos(10 / 180 * Math.PI * k)))
                Next
                polfr_tst_Mo.Aggiungi(i.Traslato(-(aste * pm), 0))
                polfr_tst_Mo.Aggiungi(i.Traslato(-(aste * pm + traveto), 0))
                For k = 8 To 1 Step -1
                    polfr_tst_Mo.Aggiungi(i.Traslato _
            (-(aste * pm + traveto) * Math.Sin(10 / 180 * Math.PI * k), (aste * pm + traveto) * Math.Cos(10 / 180 * Math.PI * k)))
                Next
                polfr_tst_Mo.Aggiungi(i.Traslato(0, aste * pm + traveto))
                ' Vertex 19, the outer point straight up, is replaced by a point 1 left of and 4
                ' above vertex 1, the inner point at 10°. This reshapes the band's top end.
                polfr_tst_Mo.Vertice(19) = New G2dPunto(polfr_tst_Mo.Vertice(1).x - 1, polfr_tst_Mo.Vertice(1).y + 4)

                'closed pol
                polfr_tst_Mo.Aggiungi(polfr_tst_Mo.Vertice(0))

                'AGG ETICH
                Dim etN As String = ""
                Dim eticN, eticN1 As Double
                ' N_e counts enabled cases and N_e1 counts enabled cases with nonzero axial value.
                ' etN stacks the enabled values one per line, and eticN1 ends up holding the last
                ' enabled case's value.
                Dim N_e As Integer = 0
                Dim N_e1 As Integer = 0
                eticN1 = 0
                ' Example: cases 1 and 3 enabled with values 12 and 0 give etN = "12" and "0" on
                ' two lines, N_e = 2 and N_e1 = 1.
                If CAR1_Tst_1_si Then
                    etN = CAR1_Tst_N.ToString
                    N_e += 1
                    eticN1 = CAR1_Tst_N
                    If CAR1_Tst_N <> 0 Then N_e1 += 1
                End If
                If CAR1_Tst_2_si Then
                    If etN <> "" Then etN += vbCrLf
                    etN += CAR1_Tst_2_N.ToString
                    N_e += 1
                    eticN1 = CAR1_Tst_2_N
                    If CAR1_Tst_2_N <> 0 Then N_e1 += 1
                End If
                If CAR1_Tst_3_si Then
                    If etN <> "" Then etN += vbCrLf
                    etN += CAR1_Tst_3_N.ToString
                    N_e += 1
                    eticN1 = CAR1_Tst_3_N
                    If CAR1_Tst_3_N <> 0 Then N_e1 += 1
                End If

                ' With one enabled case the vector is (0, −value): a positive value draws downward
                ' and a negative one upward, with the extra flag set. A zero value draws nothing.
                If N_e = 1 Then
                    If eticN1 > 0 Then
                        vup = New G2dVettore(0, -eticN1)
                        .AggiungiVettore(i1, vup, , , New G2d.Allineamento(0, 1), , Color.Red)
                    ElseIf eticN1 < 0 Then
                        vdw = New G2dVettore(0, -eticN1)
                        .AggiungiVettore(i1, vdw, True, , New G2d.Allineamento(0, 1), , Color.Red)
                    End If
                ElseIf N_e > 1 Then
                    If N_e1 > 0 Then
                        ' With several cases a fixed (0, −1000) vector carries all values as its
                        ' text. It is drawn only if at least one of them is nonzero.
                        Dim veta As New G2dVettore(0, -1000)
                        .AggiungiVettore(i1, veta, False, etN, New G2d.Allineamento(-1, -1), , Color.Red)
                    End If
                End If

                ' Adds a red-filled hatch style, a 0.1 line style and a 0.6-high text style to the
                ' drawing's style table.
                Dim stroz As New CadStileRetino
                stroz = New CadStileRetino
                stroz = .Stili.AggiungiStileRetino
                stroz.UsaRiempimento = True
                stroz.Riempimento.Colore = Color.Red

                Dim sttt As New CadStileTratto
                sttt = .Stili.AggiungiStileTratto(0.1)

                Dim veto As New G2dVettore(0, -0.001)
                Dim stex As New CadStileTesto
                stex = .Stili.AggiungiStileTesto(0.6, "Arial")
                'AGG ETICH

                'momento asse x
                Dim etMx As String = ""
                Dim eticM, eticM1 As Double
                ' Same counting as for the axial values, applied to the moments of the enabled
                ' cases.
                Dim Me_M As Integer = 0
                Dim Me_M1 As Integer = 0
                eticM1 = 0
                If CAR1_Tst_1_si Then
                    etMx = CAR1_Tst_M.ToString
                    Me_M += 1
                    eticM1 = CAR1_Tst_M
                    If CAR1_Tst_M <> 0 Then Me_M1 += 1
                End If
                If CAR1_Tst_2_si Then
                    If etMx <> "" Then etMx += vbCrLf
                    etMx += CAR1_Tst_2_M.ToString
                    Me_M += 1
                    eticM1 = CAR1_Tst_2_M
                    If CAR1_Tst_2_M <> 0 Then Me_M1 += 1
                End If
                If CAR1_Tst_3_si Then
                    If etMx <> "" Then etMx += vbCrLf
                    etMx += CAR1_Tst_3_M.ToString
                    Me_M += 1
                    eticM1 = CAR1_Tst_3_M
                    If CAR1_Tst_3_M <> 0 Then Me_M1 += 1
                End If

                ' The moment symbol is a radius-50 quarter arc from (−50, 0) through (−35.3553,
                ' 35.3553) to (0, 50) around the head point. 35.3553 is 50·cos 45°, so the value
                ' is written at the arc's midpoint, rotated π/4.
                If Me_M = 1 Then
                    If eticM1 > 0 Then
                        .AggiungiTesto(i1.Traslato(-35.3553, 35.3553), eticM1.ToString, Math.PI / 4, New G2d.Allineamento(0, 1), , Color.Red)
                        .AggiungiArco(i1.Traslato(-50, 0), i1.Traslato(-35.3553, 35.3553), i1.Traslato(0, 50), " ", Color.Red)
                        Dim stt1 As New CadStileTratto
                        stt1 = .Stili.AggiungiStileTratto(0.01)
                        Dim pg As G2dPoligono
                        pg = New G2dPoligono
                        ' For a positive moment the arrowhead triangle sits at the arc's left end:
                        ' (−47.5, 0), (−52.5, 0) and (−50, −5) relative to i1.
                        pg.Aggiungi(i1.Traslato(-50, 0).x + 2.5, i1.Traslato(-50, 0).y)
                        pg.Aggiungi(pg.Vertice(0).Traslato(-5, 0))
                        pg.Aggiungi(pg.Vertice(0).Traslato(-2.5, -5))
                        .AggiungiPoligono(pg, , Color.Red)
                    ElseIf eticM1 < 0 Then
                        ' A negative moment prints its absolute value. The arrowhead triangle
                        ' moves to the arc's top end at (0, 47.5), (0, 52.5) and (5, 50) relative
                        ' to i1.
                        .AggiungiTesto(i1.Traslato(-35.3553, 35.3553), (-eticM1).ToString, Math.PI / 4, New G2d.Allineamento(0, 1), , Color.Red)
                        .AggiungiArco(i1.Traslato(-50, 0), i1.Traslato(-35.3553, 35.3553), i1.Traslato(0, 50), " ", Color.Red)
                        Dim stt1 As New CadStileTratto
                        stt1 = .Stili.AggiungiStileTratto(0.01)
                        Dim pg As G2dPoligono
                        pg = New G2dPoligono
                        pg.Aggiungi(i1.Traslato(0, 50).x, i1.Traslato(0, 50).y - 2.5)
                        pg.Aggiungi(pg.Vertice(0).Traslato(0, 5))
                        pg.Aggiungi(pg.Vertice(0).Traslato(5, 2.5))
                        .AggiungiPoligono(pg, , Color.Red)
                    End If
                ElseIf Me_M > 1 Then
                    If Me_M1 > 0 Then
                        ' Several cases print all values stacked on the arc and always use the
                        ' left-end arrowhead, whatever the signs.
                        .AggiungiTesto(i1.Traslato(-35.3553, 35.3553), etMx, Math.PI / 4, New G2d.Allineamento(0, 1), , Color.Red)
                        .AggiungiArco(i1.Traslato(-50, 0), i1.Traslato(-35.3553, 35.3553), i1.Traslato(0, 50), " ", Color.Red)
                        Dim stt1 As New CadStileTratto
                        stt1 = .Stili.AggiungiStileTratto(0.01)
                        Dim pg As G2dPoligono
                        pg = New G2dPoligono
                        pg.Aggiungi(i1.Traslato(-50, 0).x + 2.5, i1.Traslato(-50, 0).y)
                        pg.Aggiungi(pg.Vertice(0).Traslato(-5, 0))
                        pg.Aggiungi(pg.Vertice(0).Traslato(-2.5, -5))
                        .AggiungiPoligono(pg, , Color.Red)
                    End If
                End If
                'fine momento x

                'taglio y
                Dim etTy As String = ""
                Dim eticT, eticT1 As Double
                ' Same counting as for axial values and moments, applied to the shears of the
                ' enabled cases.
                Dim Te_M As Integer = 0
                Dim Te_M1 As Integer = 0
                eticT1 = 0
                If CAR1_Tst_1_si Then
                    etTy = CAR1_Tst_T.ToString
                    Te_M += 1
                    eticT1 = CAR1_Tst_T
                    If CAR1_Tst_T <> 0 Then Te_M1 += 1
                End If
                If CAR1_Tst_2_si Then
                    If etTy <> "" Then etTy += vbCrLf
                    etTy += CAR1_Tst_2_T.ToString
                    Te_M += 1
                    eticT1 = CAR1_Tst_2_T
                    If CAR1_Tst_2_T <> 0 Then Te_M1 += 1
                End If
                If CAR1_Tst_3_si Then
                    If etTy <> "" Then etTy += vbCrLf
                    etTy += CAR1_Tst_3_T.ToString
                    Te_M += 1
                    eticT1 = CAR1_Tst_3_T
                    If CAR1_Tst_3_T <> 0 Then Te_M1 += 1
                End If

                ' With one case the vector is (−value, 0). A positive shear points toward −X with
                ' the extra flag set, and a negative one points toward +X.
                If Te_M = 1 Then
                    If eticT1 > 0 Then
                        Dim veta As New G2dVettore(-eticT1, 0)
                        .AggiungiVettore(i1, veta, True, , New G2d.Allineamento(0, 1), , Color.Red)
                    ElseIf eticT1 < 0 Then
                        Dim veta As New G2dVettore(-eticT1, 0)
                        .AggiungiVettore(i1, veta, , , New G2d.Allineamento(0, 1), , Color.Red)
                    End If
                ElseIf Te_M > 1 Then
                    If Te_M1 > 0 Then
                        ' Several cases draw a fixed (−1000, 0) vector labelled with all values,
                        ' if any of them is nonzero.
                        Dim veta As New G2dVettore(-1000, 0)
                        .AggiungiVettore(i1, veta, True, etTy, New G2d.Allineamento(1, -1), , Color.Red)
                    End If
                End If
                'fine taglio

            End If


            'PUNTUALE STRUTTURA
            If CAR1_Spun_si Then
                ' Point loads on the structure: for each index up to CAR1_Spun_num − 1 the same
                ' arrow set and moment bands are built and stored per index, and N, M and T are
                ' drawn with a purple colour.
                Dim sty_v As CadStileVettore = .Stili.AggiungiStileVettore("N_stru_punt", 6, "Arial", True)
                sty_v.DimensioniStile = Cad.DimensioniStile.Orizzontali
                sty_v.UsaLunghezzaMinAsta = True
                sty_v.LunghezzaMinAsta = 20
                sty_v.UsaLunghezzaMaxAsta = True
                sty_v.LunghezzaMaxAsta = 46
                sty_v.Asta.Spessore = 1
                sty_v.DimensioniPuntaFreccia = 5

                Dim strz1 As New CadStileRetino
                strz1 = New CadStileRetino
                strz1 = .Stili.AggiungiStileRetino
                strz1.UsaRiempimento = True
                strz1.Riempimento.Colore = Color.FromArgb(255, 240, 21, 240)

                Dim sttt1 As New CadStileTratto
                sttt1 = .Stili.AggiungiStileTratto(0.1)

                Dim stex1 As New CadStileTesto
                stex1 = .Stili.AggiungiStileTesto(0.6, "Arial")
                Dim i1 As G2dPunto
                For j = 0 To CAR1_Spun_num - 1
                    ' The load point comes from CalcolaPuntoCaricoPuntualeStruttura for index j
                    ' and is marked by a radius-2 circle.
                    i1 = CalcolaPuntoCaricoPuntualeStruttura(j)
                    .AggiungiCerchio(i1, 2, , Color.Orange)

                    ' Arrow template built as for the head loads, anchored at a new point with the
                    ' load point's coordinates.
                    Dim i_c As G2dPunto = New G2dPunto(i1.x, i1.y)
                    o = i_c.Traslato(0, h_pf)
                    m = i_c.Traslato(-6, 15)
                    p = i_c.Traslato(+6, 15)
                    Dim pol1 As G2dPoligono = New G2dPoligono(8)
                    pol1.Vertice(0) = i_c
                    pol1.Vertice(1) = m
                    pol1.Vertice(2) = m.Traslato(4, 0)
                    pol1.Vertice(3) = New G2dPunto(pol1.Vertice(2).x, o.y)
                    pol1.Vertice(5) = p.Traslato(-4, 0)
                    pol1.Vertice(6) = p
                    pol1.Vertice(4) = New G2dPunto(pol1.Vertice(5).x, o.y)
                    pol1.Vertice(7) = i_c
                    Dim trs2 As G2dTrasf
                    trs2 = New G2dTrasf
                    trs2.ImpScala(0.5, 0.5, i_c.x, i_c.y)
                    pol1.Trasforma(trs2)
                    trs1 = New G2dTrasf
                    trs1.ImpScala(g_dp.ParGlo(0).ParDouble(16), g_dp.ParGlo(0).ParDouble(16), i_c.x, i_c.y)
                    pol1.Trasforma(trs1)

                    ' Four orientations stored per load index, each rotated about the tip and then
                    ' shifted by the arrow height as for the head arrows.
                    polfr_pun_giu(j) = pol1
                    polfr_pun_su(j) = pol1.Clone
                    polfr_pun_su(j).Ruota(Math.PI, i_c.x, i_c.y)
                    polfr_pun_su(j).Trasla(New G2dVettore(0, pol1.Vertice(3).y - pol1.Vertice(0).y))
                    polfr_pun_sx(j) = pol1.Clone
                    polfr_pun_sx(j).Ruota(3 / 2 * Math.PI, i_c.x, i_c.y)
                    polfr_pun_sx(j).Trasla(New G2dVettore(pol1.Vertice(0).y - pol1.Vertice(3).y, 0))
                    polfr_pun_dx(j) = pol1.Clone
                    polfr_pun_dx(j).Ruota(1 / 2 * Math.PI, i_c.x, i_c.y)
                    polfr_pun_dx(j).Trasla(New G2dVettore(pol1.Vertice(3).y - pol1.Vertice(0).y, 0))

                    'nodo centrale testa
                    Dim aste As Double = pol1.Vertice(3).y - pol1.Vertice(0).y
                    Dim traveto As Double = pol1.Vertice(5).x - pol1.Vertice(2).x
                    Dim traverso As Double = pol1.Vertice(6).x - pol1.Vertice(1).x

                    Dim pm As Double = 1.5 * 1
                    ' A new polygon is created for each index, so this array slot starts empty
                    ' without clearing. Vertices 10 and 19 below have the same meaning as in the
                    ' head bands.
                    polfr_pun_Ma(j) = New G2dPoligono
                    polfr_pun_Ma(j).Aggiungi(i_c.Traslato(0, aste * pm))
                    For k = 1 To 8
                        polfr_pun_Ma(j).Aggiungi(i_c.Traslato _
(-(aste * pm) * Math.Sin(10 / 180 * Math.PI * k), aste * pm * Math.Cos(10 / 180 * Math.PI * k)))
                    Next
                    polfr_pun_Ma(j).Aggiungi(i_c.Traslato(-(aste * pm), 0))
                    polfr_pun_Ma(j).Aggiungi(i_c.Traslato(-(aste * pm + traveto), 0))
                    For k = 8 To 1 Step -1
                        polfr_pun_Ma(j).Aggiungi(i_c.Traslato _
(-(aste * pm + traveto) * Math.Sin(10 / 180 * Math.PI * k), (aste * pm + traveto) * Math.Cos(10 / 180 * Math.PI * k)))
                    Next
                    polfr_pun_Ma(j).Aggiungi(i_c.Traslato(0, aste * pm + traveto))
                    polfr_pun_Ma(j).Vertice(10) = New G2dPunto(polfr_pun_Ma(j).Vertice(8).x - 4, polfr_pun_Ma(j).Vertice(8).y + 1)

                    'closed pol
                    polfr_pun_Ma(j).Aggiungi(polfr_pun_Ma(j).Vertice(0))

                    polfr_pun_Mo(j) = New G2dPoligono
                    polfr_pun_Mo(j).Aggiungi(i_c.Traslato(0, aste * pm))
                    For k = 1 To 8
                        polfr_pun_Mo(j).Aggiungi(i_c.Traslato _
(-(aste * pm) * Math.Sin(10 / 180 * Math.PI * k), aste * pm * Math.Cos(10 / 180 * Math.PI * k)))
                    Next
                    polfr_pun_Mo(j).Aggiungi(i_c.Traslato(-(aste * pm), 0))
                    polfr_pun_Mo(j).Aggiungi(i_c.Traslato(-(aste * pm + traveto), 0))
                    For k = 8 To 1 Step -1
                        polfr_pun_Mo(j).Aggiungi(i_c.Traslato _
(-(aste * pm + traveto) * Math.Sin(10 / 180 * Math.PI * k), (aste * pm + traveto) * Math.Cos(10 / 180 * Math.PI * k)))
                    Next
                    polfr_pun_Mo(j).Aggiungi(i_c.Traslato(0, aste * pm + traveto))
                    polfr_pun_Mo(j).Vertice(19) = New G2dPunto(polfr_pun_Mo(j).Vertice(1).x - 1, polfr_pun_Mo(j).Vertice(1).y + 4)

                    'closed pol
                    polfr_pun_Mo(j).Aggiungi(polfr_pun_Mo(j).Vertice(0))


                    'PRINT AGG N
                    Dim eticN As String = Math.Abs(CAR1_Spun_N(j)).ToString
                    ' Labels use the absolute value because the arrow direction shows the sign.
                    ' Negative N draws (0, 1000) with the extra flag, positive N draws (0, −1000),
                    ' and zero draws nothing.
                    If CAR1_Spun_N(j) < 0 Then
                        Dim veto As New G2dVettore(0, 1000)
                        .AggiungiVettore(i1, veto, True, eticN, New G2d.Allineamento(1, -1), , Color.FromArgb(255, 240, 21, 240))

                    ElseIf CAR1_Spun_N(j) > 0 Then
                        Dim veto As New G2dVettore(0, -1000)
                        .AggiungiVettore(i1, veto, , eticN, New G2d.Allineamento(-1, -1), , Color.FromArgb(255, 240, 21, 240))

                    End If
                    'PRINT AGG M
                    Dim eticM As String = Math.Abs(CAR1_Spun_M(j)).ToString
                    ' A nonzero moment draws the same radius-50 arc and midpoint text as at the
                    ' head.
                    If CAR1_Spun_M(j) <> 0 Then
                        .AggiungiTesto(i1.Traslato(-35.3553, 35.3553), eticM, Math.PI / 4, New G2d.Allineamento(0, 1), , Color.FromArgb(255, 240, 21, 240))
                        .AggiungiArco(i1.Traslato(-50, 0), i1.Traslato(-35.3553, 35.3553), i1.Traslato(0, 50), " ", Color.FromArgb(255, 240, 21, 240))
                        Dim stt4 As New CadStileTratto
                        stt4 = .Stili.AggiungiStileTratto(0.01)
                        Dim pg As G2dPoligono
                        pg = New G2dPoligono
                        ' The arrowhead triangle goes at the left end for positive moments and at
                        ' the top end for negative ones, with the same offsets as the head moment.
                        If CAR1_Spun_M(j) > 0 Then
                            pg.Aggiungi(i1.Traslato(-50, 0).x + 2.5, i1.Traslato(-50, 0).y)
                            pg.Aggiungi(pg.Vertice(0).Traslato(-5, 0))
                            pg.Aggiungi(pg.Vertice(0).Traslato(-2.5, -5))
                        Else
                            pg.Aggiungi(i1.Traslato(0, 50).x, i1.Traslato(0, 50).y - 2.5)
                            pg.Aggiungi(pg.Vertice(0).Traslato(0, 5))
                            pg.Aggiungi(pg.Vertice(0).Traslato(5, 2.5))
                        End If
                        .AggiungiPoligono(pg, , Color.FromArgb(255, 240, 21, 240))
                    End If
                    'PRINT AGG T
                    Dim etiT As String = Math.Abs(CAR1_Spun_T(j)).ToString
                    ' Negative shear draws (1000, 0) and positive shear draws (−1000, 0) with the
                    ' extra flag. Both are labelled with the absolute value, and zero draws
                    ' nothing.
                    If CAR1_Spun_T(j) < 0 Then
                        Dim veta As New G2dVettore(1000, 0)
                        .AggiungiVettore(i1, veta, , etiT, New G2d.Allineamento(-1, -1), , Color.FromArgb(255, 240, 21, 240))
                    ElseIf CAR1_Spun_T(j) > 0 Then
                        Dim veta As New G2dVettore(-1000, 0)
                        .AggiungiVettore(i1, veta, True, etiT, New G2d.Allineamento(1, -1), , Color.FromArgb(255, 240, 21, 240))
                    End If

                Next

            End If

        End With
    End Sub

End Module
