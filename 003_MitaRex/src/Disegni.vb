' Builds the drawable content for a 3D view of a slope model and its simulated block results, and
' also produces 2D CAD drawings: slope-stability sections and colour legends. The 3D routines
' append XnaElemento objects to a list owned by the caller. They read geometry from DBGeoMassi and
' results from DBRisultati, first checking that cm2_da and the needed data block are not Nothing,
' and take colours and sizes from g_dp.ParGlo(Pgl.R0). Result colouring works in two steps: a
' coefficient function turns a value into a fraction, then a colour function blends two palette
' entries by that fraction. The 2D legends blend the same palette entries, so the swatches match
' the scene. Shown lengths are divided by 100 before a [m] label and energies by 1000 before [kJ],
' and elements are tagged "|vid=...|pid=...|sn=...|" to name their kind and source index.
Imports MideVan


Module Disegni

#Region "D3D - Quote in z su versante"
    ''' <summary>
    ''' Draws the isolines of one result quantity as vertical ribbons. Each stored line is the
    ''' bottom edge, and a copy raised by elev*coe is the top edge, so higher levels get taller
    ''' walls. A legend image is appended afterwards when the results provide one.
    ''' </summary>
    Friend Sub d3D_versante_risultati_iso(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento), ByVal pmr As ColoreTriangoli, ByVal trsp As Boolean, ByVal elev As Double)

        If (ri.cm2_da Is Nothing) Then Return
        If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return
        ' A height at or below 1e-6 would give flat, invisible ribbons, so the method returns
        ' before adding anything. Zero and negative values of elev are treated the same way.
        If (elev <= 0.000001) Then Return
        Dim nlvl As Integer = 0
        ' The lambda selects the isoline collection once per quantity, so the loop below is the
        ' same for all five kinds. For example, Energia reads IsoProfiloEcin(i) and its count from
        ' NumeroIsoProfiloEcin.
        Dim GetDatiLivello As Func(Of Integer, GeoCadutaMassi3D.DatiIsolinea)

        Select Case pmr
            Case ColoreTriangoli.Energia
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloEcin(i)
            Case ColoreTriangoli.Velocita
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloVtr(i)
            Case ColoreTriangoli.Altezza
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloHpr(i)
            Case ColoreTriangoli.MassiTransitati
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumTr(i)
            Case ColoreTriangoli.MassiFermi
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumFe(i)
            ' Any other kind, such as Normale, leaves the method here, so it adds neither ribbons
            ' nor a legend image. Because of this, the Normale test further down is always true
            ' whenever it is reached.
            Case Else
                Return
        End Select


        ' For each level, coe is that level divided by the profile maximum of the same quantity
        ' (see d3D_coe_da_risultati_iso). For example, level 300 with ProMaxEcin 1200 gives coe
        ' 0.25, and with elev 40 the ribbon is 10 units tall.
        For ilvl As Integer = 0 To nlvl - 1
            Dim coe As Double = d3D_coe_da_risultati_iso(ri, ilvl, pmr)
            Dim zaggiunta As Double = elev * coe
            For isl As Integer = 0 To GetDatiLivello(ilvl).NumeroLinee - 1
                ' The colour depends only on ilvl, so every line of one level gets the same colour
                ' and transparency.
                Dim c As Microsoft.Xna.Framework.Color = d3D_colore_da_risultati_iso(ri, ilvl, pmr, trsp)
                Dim pl As G3dPolilinea = GetDatiLivello(ilvl).Linea(isl).Clone
                ' pl2 is a second clone that is shifted up along z only. pl and pl2 keep matching
                ' vertices, which the ribbon needs to pair bottom and top points one to one.
                Dim pl2 As G3dPolilinea = pl.Clone
                pl2.Trasla(New G3dVettore(0, 0, zaggiunta))

                ' The tag's sn is the line index within its level, not the level index. Lines from
                ' different levels can therefore carry the same sn value.
                Dim ele As New XnaEleIVBPoli3dCollegateColori(pl, pl2, c, c, 1, True, trsp, False, String.Format("|vid=geomassi|pid=isolinea|sn={0}|", isl))
                iele.Add(ele)
            Next

        Next

        ' The legend image is anchored top-left with a 5,5 offset. It is added only when the
        ' results report that an image exists for this quantity.
        If (pmr <> ColoreTriangoli.Normale) Then
            If (ri.il3_esiste_immagine_legenda_(pmr)) Then
                Dim nominm As String = ri.il3_nome_immagine_legenda_(pmr)
                Dim eleim As New XnaEleTexture2D(G2d.Allineamento.SopraSinistra, G2d.Allineamento.SottoDestra, 5, 5, Nothing, Nothing, nominm)
                iele.Add(eleim)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds optional annotations to the slope model. With qs set, it labels up to four points with
    ''' their coordinates. With qt set, it draws dimension arrows along the x, y and z extents. With
    ''' sr set, it draws a small X/Y/Z reference triad. When qt and sr are both set, the extents
    ''' move from the axis labels to the dimension arrows.
    ''' </summary>
    Friend Sub d3D_quote_versante(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal qs As Boolean, ByVal qt As Boolean, ByVal sr As Boolean)

        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))
        Dim col01 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        ' R comes from cols1, while G and B are read again from the same palette entry 16, so the
        ' result equals that colour. The three-channel XNA constructor makes it opaque, discarding
        ' any palette alpha. The same pattern builds the background colour from entry 17.
        col01 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)


        If (qs) Then

            'punti significativi
            Dim is2 As Integer = db.ve3_indice_sinsot_()
            Dim is1 As Integer = db.ve3_indice_sinsop_()
            Dim id2 As Integer = db.ve3_indice_dessot_()
            Dim id1 As Integer = db.ve3_indice_dessop_()


            If (is2 >= 0) Then
                Dim x As Double = db.ve2_x(is2)
                Dim y As Double = db.ve2_y(is2)
                Dim z As Double = db.ve2_z(is2)
                Dim p0 As New G3dPunto(x, y, z)
                ' The coordinates are divided by 100 and formatted N2 in the current culture. For
                ' example, x=12345 is shown as 123.45. The three values are joined with commas.
                Dim teq As New XnaEleTesto2D(p0, String.Format("{0:N2},{1:N2},{2:N2}", x / 100, y / 100, z / 100), _
                                             rsca, "|vid=geomassi|pid=testo|sn=0|")
                teq.ColoreTesto = col01
                teq.ColoreSfondoTesto = colfo
                iele.Add(teq)
            End If
            If (id2 >= 0) Then
                Dim x As Double = db.ve2_x(id2)
                Dim y As Double = db.ve2_y(id2)
                Dim z As Double = db.ve2_z(id2)
                Dim p0 As New G3dPunto(x, y, z)
                Dim teq As New XnaEleTesto2D(p0, _
                    String.Format("{0:N2},{1:N2},{2:N2}", x / 100, y / 100, z / 100), _
                    rsca, "|vid=geomassi|pid=testo|sn=0|")
                teq.ColoreTesto = col01
                teq.ColoreSfondoTesto = colfo
                iele.Add(teq)
            End If
            If (is1 >= 0) Then
                Dim x As Double = db.ve2_x(is1)
                Dim y As Double = db.ve2_y(is1)
                Dim z As Double = db.ve2_z(is1)
                Dim p0 As New G3dPunto(x, y, z)
                Dim teq As New XnaEleTesto2D(p0, String.Format("{0:N2},{1:N2},{2:N2}", x / 100, y / 100, z / 100), _
                                             rsca, "|vid=geomassi|pid=testo|sn=0|")
                teq.ColoreTesto = col01
                teq.ColoreSfondoTesto = colfo
                iele.Add(teq)
            End If
            If (id1 >= 0) Then
                Dim x As Double = db.ve2_x(id1)
                Dim y As Double = db.ve2_y(id1)
                Dim z As Double = db.ve2_z(id1)
                Dim p0 As New G3dPunto(x, y, z)
                Dim teq As New XnaEleTesto2D(p0, String.Format("{0:N2},{1:N2},{2:N2}", x / 100, y / 100, z / 100), _
                                             rsca, "|vid=geomassi|pid=testo|sn=0|")
                teq.ColoreTesto = col01
                teq.ColoreSfondoTesto = colfo
                iele.Add(teq)
            End If
        End If

        Dim zmin As Double
        Dim zmax As Double
        ' The bounding box and delta are needed by both the reference triad and the dimension
        ' arrows. They are computed once when either option is on.
        If (qt OrElse sr) Then
            Dim xmin As Double
            Dim xmax As Double
            Dim ymin As Double
            Dim ymax As Double
            db.ve3_x_minmax(xmin, xmax)
            ' Math.Max(...,1) keeps every extent at least 1, so a flat or single-point model still
            ' gets a non-zero delta.
            Dim deltax As Double = Math.Max(xmax - xmin, 1)
            db.ve3_y_minmax(ymin, ymax)
            Dim deltay As Double = Math.Max(ymax - ymin, 1)
            db.ve3_z_minmax(zmin, zmax)
            Dim deltaz As Double = Math.Max(zmax - zmin, 1)

            ' delta is a tenth of the mean extent. For example, extents 1000, 600 and 200 give
            ' (1800/3)/10 = 60, and this sets both arrow offsets and arrow lengths.
            Dim delta As Double = (deltax + deltay + deltaz) / 3

            delta = delta / 10

            ' The triad origin sits delta outside the box in x and y, on the lowest z.
            Dim p0 As New G3dPunto(xmin - delta, ymin - delta, zmin)

            ' The z dimension arrow is drawn exactly at (xmin-delta, ymin-delta). With qt on, the
            ' triad moves a further delta so the two do not coincide.
            If (qt) Then
                p0.x -= delta
                p0.y -= delta
            End If
            If (sr) Then
                Dim tx As String = "X"
                ' Without dimension arrows, the axis text carries the extent. For example,
                ' xmax-xmin=25000 gives "X (250.00 [m])". With qt on, the axes show only the
                ' letter.
                If (Not qt) Then tx = String.Format("X ({0:N2} [m])", (xmax - xmin) / 100)
                ' Each triad arrow runs between p0 and a point delta away along one axis. Its size
                ' argument is delta/5, and it uses red and blue end colours with a 1.1 text
                ' factor.
                Dim eleX As New XnaEleFrecciaColori(p0.Traslato(delta, 0, 0), p0, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, tx, 1.1, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleX)
                Dim ty As String = "Y"
                If (Not qt) Then ty = String.Format("Y ({0:N2} [m])", (ymax - ymin) / 100)
                Dim eleY As New XnaEleFrecciaColori(p0.Traslato(0, delta, 0), p0, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, ty, 1.1, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleY)
                Dim tz As String = "Z"
                If (Not qt) Then tz = String.Format("Z ({0:N2} [m])", (zmax - zmin) / 100)
                Dim eleZ As New XnaEleFrecciaColori(p0.Traslato(0, 0, delta), p0, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, tz, 1.1, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleZ)
            End If

            If (qt) Then

                ' The x and y dimension arrows lie on the plane z=zmin, offset delta outside the
                ' box. They span exactly from min to max, so the arrow length equals the labelled
                ' extent.
                Dim p0x1 As New G3dPunto(xmin, ymin - delta, zmin)
                Dim p0x2 As New G3dPunto(xmax, ymin - delta, zmin)
                Dim tx As String = String.Format("{0:N2} [m]", (xmax - xmin) / 100)
                ' The axis letter is added to the dimension text only when the triad is absent, so
                ' the reader can still tell x, y and z apart.
                If (Not sr) Then tx = "X: " & tx
                Dim eleX As New XnaEleFrecciaColori(p0x2, p0x1, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, tx, 0.5, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleX)

                Dim p0y1 As New G3dPunto(xmin - delta, ymin, zmin)
                Dim p0y2 As New G3dPunto(xmin - delta, ymax, zmin)
                Dim ty As String = String.Format("{0:N2} [m]", (ymax - ymin) / 100)
                If (Not sr) Then ty = "Y: " & ty
                Dim eleY As New XnaEleFrecciaColori(p0y2, p0y1, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, ty, 0.5, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleY)

                Dim p0z1 As New G3dPunto(xmin - delta, ymin - delta, zmin)
                Dim p0z2 As New G3dPunto(xmin - delta, ymin - delta, zmax)
                Dim tz As String = String.Format("{0:N2} [m]", (zmax - zmin) / 100)
                If (Not sr) Then tz = "Z: " & tz
                Dim eleZ As New XnaEleFrecciaColori(p0z2, p0z1, delta / 5, Microsoft.Xna.Framework.Color.Red, Microsoft.Xna.Framework.Color.Blue, tz, 0.5, False, False, "|vid=geomassi|pid=sis_rif|sn=0|")
                iele.Add(eleZ)

            End If
        End If


    End Sub

    ''' <summary>
    ''' Maps an elevation to one of four colour bands. Below 5% of the range it is blue, up to 40%
    ''' GreenYellow, up to 80% Brown, and above that WhiteSmoke. With trsp the alpha is set to 100.
    ''' </summary>
    Private Function d3D_colore_da_quote_(ByVal zmin As Double, ByVal zmax As Double, ByVal z As Double, ByVal trsp As Boolean) As Microsoft.Xna.Framework.Color


        Dim ablue As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.Blue
        Dim agreen As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.GreenYellow
        Dim abrown As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.Brown
        Dim agray As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.WhiteSmoke

        Dim col As Microsoft.Xna.Framework.Color = ablue
        ' The thresholds are tested in ascending order and each passing test overwrites col, so
        ' the highest band reached wins. For example, zmin 0, zmax 1000 and z=500 passes 50 and
        ' 400 but not 800, giving Brown. A value exactly on a threshold stays in the lower band
        ' because the test is strict.
        If (z > zmin + 0.05 * (zmax - zmin)) Then
            col = agreen
        End If
        If (z > zmin + 0.4 * (zmax - zmin)) Then
            col = abrown
        End If
        If (z > zmin + 0.8 * (zmax - zmin)) Then
            col = agray
        End If
        If (trsp) Then
            ' Color is an XNA structure, so changing col.A here leaves the shared predefined
            ' colours unchanged.
            col.A = 100
        End If


        Return col

    End Function
#End Region

#Region "D3D - Versante"

#Region "Triangoli"
    ''' <summary>
    ''' Gives a triangle's colouring fraction: the triangle's maximum for the chosen quantity
    ''' divided by the profile-wide maximum. For example, TrMaxVtr 8 with ProMaxVtr 16 gives 0.5. It
    ''' returns 0 when there are no results, and -1 when no block crossed the triangle.
    ''' </summary>
    Private Function d3D_coe_da_risultati_tri(ByVal ri As DBRisultati, ByVal itri As Integer, _
                                          ByVal pmr As ColoreTriangoli) As Double

        If (ri.cm2_da Is Nothing) Then Return 0
        If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return 0
        ' The transit count is checked before the quantity, so a triangle with NumTr <= 0 returns
        ' -1 for every kind, including MassiFermi and Normale.
        If (ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumTr <= 0) Then
            Return -1
        End If

        Dim d As Double = 0
        If (pmr = ColoreTriangoli.Energia) Then
            d = ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrMaxEcin
            d = d / ri.cm2_da.DatiTriangoli.ProMaxEcin
        ElseIf (pmr = ColoreTriangoli.Velocita) Then
            d = ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrMaxVtr
            d = d / ri.cm2_da.DatiTriangoli.ProMaxVtr
        ElseIf (pmr = ColoreTriangoli.Altezza) Then
            d = ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).TrMaxHpr
            d = d / ri.cm2_da.DatiTriangoli.ProMaxHpr
        ElseIf (pmr = ColoreTriangoli.MassiTransitati) Then
            d = ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumTr
            d = d / ri.cm2_da.DatiTriangoli.ProMaxNumTr
        ElseIf (pmr = ColoreTriangoli.MassiFermi) Then
            ' For stopped blocks, a triangle that was crossed but where nothing stopped also
            ' returns -1, so it is drawn in the no-data colour rather than at zero.
            If (ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumFe <= 0) Then
                Return -1
            End If
            d = ri.cm2_da.DatiTriangoli.TriangoloProfilo(itri).NumFe
            d = d / ri.cm2_da.DatiTriangoli.ProMaxNumFe
        End If

        ' A zero profile maximum makes the division give NaN or Infinity, and these are turned
        ' into 0. Normale matches no branch and also yields 0.
        If (Double.IsNaN(d) OrElse Double.IsInfinity(d)) Then
            d = 0
        End If


        Return d

    End Function

    ''' <summary>
    ''' Gives a triangle's colour. It starts from palette entry 24 and, when the coefficient is 0 or
    ''' more, replaces it with a blend of palette entries 5 and 6 weighted by the coefficient. Only
    ''' the -1 "no data" case keeps entry 24.
    ''' </summary>
    Private Function d3D_colore_da_risultati_tri(ByVal ri As DBRisultati, ByVal itri As Integer, _
                                          ByVal pmr As ColoreTriangoli, ByVal trsp As Boolean) As Microsoft.Xna.Framework.Color

        Dim colp As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(24)

        If Not ri.cm2_da Is Nothing AndAlso Not ri.cm2_da.DatiTriangoli Is Nothing Then
            Dim coe As Double = d3D_coe_da_risultati_tri(ri, itri, pmr)
            ' A coefficient of exactly 0, from a zero value or the NaN guard, still takes the
            ' blended colour, not the fallback.
            If (coe >= 0) Then
                colp = Col.ColoreMedio(g_dp.ParGlo(Pgl.R0).ParColor(5), _
                                       g_dp.ParGlo(Pgl.R0).ParColor(6), System.Convert.ToSingle(coe))
            End If
        End If
        ' Transparent drawing forces alpha 100; otherwise the palette colour's own alpha is kept.
        Dim colr As Microsoft.Xna.Framework.Color = New Microsoft.Xna.Framework.Color(colp.R, colp.G, colp.B, If(Not trsp, colp.A, 100))

        Return colr

    End Function


    ''' <summary>
    ''' Gives an isoline level as a fraction of the quantity's profile maximum. Unlike the triangle
    ''' version, it never returns -1. A zero maximum gives 0 through the NaN/Infinity guard.
    ''' </summary>
    Private Function d3D_coe_da_risultati_iso(ByVal ri As DBRisultati, ByVal ilvl As Integer, _
                                      ByVal pmr As ColoreTriangoli) As Double

        If (ri.cm2_da Is Nothing) Then Return 0
        If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return 0

        Dim d As Double = 0
        If (pmr = ColoreTriangoli.Energia) Then
            d = ri.cm2_da.DatiTriangoli.IsoProfiloEcin(ilvl).Livello
            d = d / ri.cm2_da.DatiTriangoli.ProMaxEcin
        ElseIf (pmr = ColoreTriangoli.Velocita) Then
            d = ri.cm2_da.DatiTriangoli.IsoProfiloVtr(ilvl).Livello
            d = d / ri.cm2_da.DatiTriangoli.ProMaxVtr
        ElseIf (pmr = ColoreTriangoli.Altezza) Then
            d = ri.cm2_da.DatiTriangoli.IsoProfiloHpr(ilvl).Livello
            d = d / ri.cm2_da.DatiTriangoli.ProMaxHpr
        ElseIf (pmr = ColoreTriangoli.MassiTransitati) Then
            d = ri.cm2_da.DatiTriangoli.IsoProfiloNumTr(ilvl).Livello
            d = d / ri.cm2_da.DatiTriangoli.ProMaxNumTr
        ElseIf (pmr = ColoreTriangoli.MassiFermi) Then
            d = ri.cm2_da.DatiTriangoli.IsoProfiloNumFe(ilvl).Livello
            d = d / ri.cm2_da.DatiTriangoli.ProMaxNumFe
        End If

        If (Double.IsNaN(d) OrElse Double.IsInfinity(d)) Then
            d = 0
        End If


        Return d

    End Function

    ''' <summary>
    ''' Gives an isoline level's colour. It uses a blend of palette entries 25 and 26 for a positive
    ''' fraction. It falls back to entry 28 when the fraction is 0, for example a level at 0 or a
    ''' zero maximum.
    ''' </summary>
    Private Function d3D_colore_da_risultati_iso(ByVal ri As DBRisultati, ByVal ilvl As Integer, _
                                                  ByVal pmr As ColoreTriangoli, ByVal trsp As Boolean) As Microsoft.Xna.Framework.Color

        Dim d As Double = d3D_coe_da_risultati_iso(ri, ilvl, pmr)
        Dim cisol As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(28)
        ' The test is strictly greater than 0. This differs from the triangle colour, which blends
        ' at 0 as well.
        If (d > 0) Then
            cisol = Col.ColoreMedio(g_dp.ParGlo(Pgl.R0).ParColor(25), _
                                    g_dp.ParGlo(Pgl.R0).ParColor(26), System.Convert.ToSingle(d))

        End If
        Dim colr As Microsoft.Xna.Framework.Color = New Microsoft.Xna.Framework.Color(cisol.R, cisol.G, cisol.B, If(Not trsp, cisol.A, 100))


        Return colr

    End Function
#End Region

#End Region

#Region "D3D - Isoipse"
    ''' <summary>
    ''' Draws contour lines from the ii2_* arrays. ic selects a contour, icc one of its chains, and
    ''' iv a vertex. Each chain becomes a black polyline, and with isotes set, a label with the
    ''' contour elevation is placed at the chain's first vertex.
    ''' </summary>
    Friend Sub d3D_isoipse(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal isotes As Boolean)

        ' With no contours, the method returns before reading any palette values.
        If (db.ii2_nro <= 0) Then Return
        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)


        For ic As Integer = 0 To db.ii2_nro - 1
            For icc As Integer = 0 To db.ii2_nc(ic) - 1
                ' Empty chains are skipped. This also guarantees that vertex 0 exists for the
                ' label below.
                If (db.ii2_npt(ic, icc) <= 0) Then Continue For

                Dim pl As New G3dPolilinea(db.ii2_npt(ic, icc))
                For iv As Integer = 0 To db.ii2_npt(ic, icc) - 1
                    ' Each vertex is raised by 0.5 in z, so the line is drawn just above a surface
                    ' at the same elevation.
                    pl.Vertice(iv) = New G3dPunto(db.ii2_px(ic, icc, iv), db.ii2_py(ic, icc, iv), db.ii2_pz(ic, icc, iv) + 0.5)
                Next

                ' The tag reuses pid=sis_rif, and sn is the contour index. All chains of one
                ' contour therefore share the same tag.
                Dim el As New XnaElePolilineaColore(pl, Microsoft.Xna.Framework.Color.Black, _
                                                    String.Format("|vid=geomassi|pid=sis_rif|sn={0}|", ic))
                iele.Add(el)


                If (isotes) Then
                    ' ii2_lz holds one elevation per contour, and every chain of that contour
                    ' repeats it. For example, 125000 is shown as 1250.00 [m], with grouping per
                    ' the current culture.
                    Dim tiso As String = String.Format("{0:N2} [m]", db.ii2_lz(ic) / 100)
                    Dim ele3t As New XnaEleTesto2D(G3dPunto.Zero, String.Empty, rsca, _
                        String.Format("|vid=geomassi|pid=sis_rif|sn={0}|", ic))
                    ele3t.Allineamento = G2d.Allineamento.SopraCentro
                    ' Punto and Vertice are set to the same point, so the label has no raised
                    ' offset. Compare d3d_punto_evi, which lifts Punto above Vertice.
                    ele3t.Punto = New XnaPosFissa(New G3dPunto(db.ii2_px(ic, icc, 0), db.ii2_py(ic, icc, 0), db.ii2_pz(ic, icc, 0)))
                    ele3t.Vertice = New XnaPosFissa(New G3dPunto(db.ii2_px(ic, icc, 0), db.ii2_py(ic, icc, 0), db.ii2_pz(ic, icc, 0)))
                    ele3t.Testo = New XnaStrFissa(tiso)
                    ele3t.ColoreTesto = col1
                    ele3t.ColoreSfondoTesto = colfo
                    iele.Add(ele3t)
                End If

            Next
        Next

    End Sub
#End Region

#Region "D3D - Zone di distacco e velocita iniziali"

    ''' <summary>
    ''' Draws detachment zones. Segment zones get a polyline with flag models at both ends and an
    ''' optional text at the midpoint. Other zones get a single flag. With vin set, an arrow shows
    ''' each zone's initial velocity direction, labelled with its magnitude.
    ''' </summary>
    Friend Sub d3D_zone(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), _
                        ByVal zondisa As Boolean, ByVal vin As Boolean, ByVal tes As Boolean)

        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)

        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        db.ve3_x_minmax(xmin, xmax)
        Dim deltax As Double = Math.Max(xmax - xmin, 1)
        db.ve3_y_minmax(ymin, ymax)
        Dim deltay As Double = Math.Max(ymax - ymin, 1)
        Dim zmin As Double
        Dim zmax As Double
        db.ve3_z_minmax(zmin, zmax)
        Dim deltaz As Double = Math.Max(zmax - zmin, 1)

        ' delta is a tenth of the mean model extent, as in d3D_quote_versante. It sets the
        ' velocity arrow length.
        Dim delta As Double = (deltax + deltay + deltaz) / 3

        delta = delta / 10

        ' ds scales the flag models. For example, delta 60 with ParDouble(4)=0.5 gives flags
        ' scaled by 30.
        Dim ds As Double = delta * g_dp.ParGlo(Pgl.R0).ParDouble(4)


        For izdi As Integer = 0 To db.zd2_nro - 1

            ' A zone is skipped only when it is inactive and zondisa is False. Active zones are
            ' always drawn.
            If Not zondisa AndAlso Not db.zd2_att(izdi) Then Continue For

            ' Every type other than Segmento is drawn as a single point at (x0,y0,z0). The
            ' velocity arrow uses the same point.
            If (db.zd2_tipo(izdi) = TipoDistacco.Segmento) Then
                Dim pl As New G3dPolilinea(2)
                pl.Vertice(0) = New G3dPunto(db.zd2_x0(izdi), db.zd2_y0(izdi), db.zd2_z0(izdi))
                pl.Vertice(1) = New G3dPunto(db.zd2_x1(izdi), db.zd2_y1(izdi), db.zd2_z1(izdi))
                Dim cglo As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.Black
                If Not db.zd2_att(izdi) Then
                    Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(36)
                    cglo = New Microsoft.Xna.Framework.Color(colos.R, g_dp.ParGlo(Pgl.R0).ParColor(36).G, g_dp.ParGlo(Pgl.R0).ParColor(36).B)
                End If
                Dim el As New XnaElePolilineaColore(pl, cglo, String.Format("|vid=geomassi|pid=distacco|sn={0}|", izdi))
                iele.Add(el)

                If (tes) Then
                    Dim s As String = d3D_testo_zona_(db, izdi)
                    Dim t As New XnaEleTesto2D(G3dPunto.Zero, String.Empty, rsca, _
                                               String.Format("|vid=geomassi|pid=distacco|sn={0}|", izdi))
                    ' The label sits at the segment midpoint, with Punto equal to Vertice.
                    Dim pp As G3dPunto = G3d.PuntoMedio(pl.Vertice(0), pl.Vertice(1), 0.5)
                    t.Allineamento = G2d.Allineamento.SopraCentro
                    t.Punto = New XnaPosFissa(pp)
                    t.Vertice = New XnaPosFissa(pp)
                    t.Testo = New XnaStrFissa(s)
                    t.ColoreTesto = col1
                    t.ColoreSfondoTesto = colfo
                    iele.Add(t)
                End If

                Dim trasf0 As New XnaTrFissa
                trasf0.ImpostaScala(ds, ds, ds)
                trasf0.ImpostaTraslazione(db.zd2_x0(izdi), db.zd2_y0(izdi), db.zd2_z0(izdi))
                ' pn=0 and pn=1 tell the two end flags apart in the tag. The single flag of a
                ' point zone has no pn field.
                Dim ele0 As New XnaEleModello("flag", trasf0, String.Format("|vid=geomassi|pid=distacco|sn={0}|pn=0|", izdi))
                Dim trasf1 As New XnaTrFissa
                trasf1.ImpostaScala(ds, ds, ds)
                trasf1.ImpostaTraslazione(db.zd2_x1(izdi), db.zd2_y1(izdi), db.zd2_z1(izdi))
                Dim ele1 As New XnaEleModello("flag", trasf1, String.Format("|vid=geomassi|pid=distacco|sn={0}|pn=1|", izdi))
                iele.Add(ele0)
                iele.Add(ele1)


            Else
                ' Point zones share the same flag model and scale as the segment ends.
                Dim trasf As New XnaTrFissa
                trasf.ImpostaScala(ds, ds, ds)
                trasf.ImpostaTraslazione(db.zd2_x0(izdi), db.zd2_y0(izdi), db.zd2_z0(izdi))
                Dim sta As String = "flag"
                Dim ele As New XnaEleModello(sta, trasf, String.Format("|vid=geomassi|pid=distacco|sn={0}|", izdi))
                iele.Add(ele)
            End If

            'velocita
            If (vin) Then
                Dim vel As New G3dVettore(db.zd2_di_velx(izdi), db.zd2_di_vely(izdi), db.zd2_di_velz(izdi))
                ' Speeds at or below 1e-6 draw no arrow, so a zone without an initial velocity
                ' shows none.
                If (vel.Modulo > 0.000001) Then
                    Dim pm As G3dPunto
                    If (db.zd2_tipo(izdi) = TipoDistacco.Segmento) Then
                        pm = New G3dPunto(0.5 * (db.zd2_x0(izdi) + db.zd2_x1(izdi)), _
                                         0.5 * (db.zd2_y0(izdi) + db.zd2_y1(izdi)), _
                                         0.5 * (db.zd2_z0(izdi) + db.zd2_z1(izdi)))
                    Else
                        pm = New G3dPunto(db.zd2_x0(izdi), db.zd2_y0(izdi), db.zd2_z0(izdi))
                    End If
                    ' The text is built from the magnitude before normalising. For example, a
                    ' modulus of 350 is shown as "3.50 [m/s]".
                    Dim tv As String = String.Format("{0:N2} [m/s]", vel.Modulo / 100)
                    vel.Versore()
                    ' After Versore, the vector has unit length, so every arrow is delta long and
                    ' only its direction reflects the data.
                    vel *= delta
                    Dim p2 As G3dPunto = pm + vel
                    Dim cfre0 As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.Red
                    Dim cfre1 As Microsoft.Xna.Framework.Color = Microsoft.Xna.Framework.Color.Blue
                    ' An inactive zone draws both arrow ends in palette entry 36, matching its
                    ' polyline colour.
                    If Not db.zd2_att(izdi) Then
                        Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(36)
                        cfre0 = New Microsoft.Xna.Framework.Color(colos.R, g_dp.ParGlo(Pgl.R0).ParColor(36).G, g_dp.ParGlo(Pgl.R0).ParColor(36).B)
                        cfre1 = cfre0
                    End If
                    Dim eles As New XnaEleFrecciaColori(p2, pm, delta / 5, cfre0, cfre1, tv, 1 / 2, False, False, _
                                                        String.Format("|vid=geomassi|pid=distacco|sn={0}|", izdi))
                    iele.Add(eles)
                End If
            End If

        Next


    End Sub

    ''' <summary>
    ''' Builds a zone label. The first line holds the 1-based zone number and the description, the
    ''' next line the block count, and a last line is added for an inactive zone. lin_txt_ picks the
    ''' Italian or English text from CodiceLingua.
    ''' </summary>
    Private Function d3D_testo_zona_(ByVal db As DBGeoMassi, ByVal izdi As Integer) As String
        Dim s As String = String.Format("{0} {1}", izdi + 1, db.zd2_desc(izdi))
        ' The count is formatted into the translated pattern, for example "n° blocks=25".
        s &= Environment.NewLine & String.Format(lin_txt_("n° massi={0}", "n° blocks={0}", g_dp.CodiceLingua), db.zd2_di_nro(izdi))
        If (Not db.zd2_att(izdi)) Then
            s &= Environment.NewLine & lin_txt_("DISATTIVO", "DISABLED", g_dp.CodiceLingua)
        End If
        Return s
    End Function

#End Region

#Region "D3D - Barriere"

    ''' <summary>
    ''' Builds a barrier label with the description and MEL in kJ, plus result statistics when
    ''' available. An inactive barrier gets an extra line.
    ''' </summary>
    Private Function d3D_testo_barriera_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal ibar As Integer) As String

        Dim s As String = db.ba2_desc(ibar)
        s &= Environment.NewLine & String.Format("MEL={0:N1} [kJ]", db.ba2_Mel(ibar) / 1000)

        ' Results are stored per module (ba3_indice_modulo_): the label gathers the impacts on all
        ' the barrier's modules, when the results hold its last module; otherwise it shows just the
        ' model data.
        If Not ri.cm2_da Is Nothing AndAlso Not ri.cm2_da.DatiBarriere Is Nothing AndAlso db.ba3_indice_modulo_(ibar, db.ba2_npt(ibar) - 2) < ri.cm2_da.DatiBarriere.NumeroBarriere Then
            Dim st As New GeoCadutaMassi3D.DatiStatistica
            ' A barrier with npt points has npt-1 modules. For example, 4 points give modules 0 to
            ' 2, and each module's energy samples are gathered into one statistic.
            For ip As Integer = 0 To db.ba2_npt(ibar) - 2
                Dim sm As GeoCadutaMassi3D.DatiStatistica = ri.cm2_da.DatiBarriere.StatEtr(db.ba3_indice_modulo_(ibar, ip))
                ' Samples from all modules are pooled before computing anything, so Emax and E0.95
                ' describe the whole barrier, not one module.
                For k As Integer = 0 To sm.Numero - 1 : st.Aggiungi(sm.Valore(k)) : Next
            Next
            ' The maximum and the 95th percentile of the pooled samples are divided by 1000 and
            ' shown with one decimal.
            s &= Environment.NewLine & String.Format("Emax={0:N1} [kJ]", st.IndiciPosizione.Massimo / 1000)
            s &= Environment.NewLine & String.Format("E0.95={0:N1} [kJ]", st.Percentile(0.95) / 1000)

        End If

        ' The inactive marker is added whether or not results exist.
        If Not db.ba2_att(ibar) Then s &= Environment.NewLine & lin_txt_("DISATTIVA", "DISABLED", g_dp.CodiceLingua)

        Return s

    End Function


    ''' <summary>
    ''' Draws markers. Each one gets a label and a stack of three stone models on its base point.
    ''' The label shows the base elevation and the description of the terrain item that the marker's
    ''' base refers to.
    ''' </summary>
    Friend Sub d3D_boe(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento))

        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)


        For i As Integer = 0 To db.bo2_nro - 1

            Dim b1, b2, z2 As Double
            Dim it2 As Integer
            ' bo3_base_boa_ fills the base coordinates b1, b2, z2 and the index it2 by reference.
            ' A False result skips the marker entirely, with no label and no models.
            Dim valb As Boolean = db.bo3_base_boa_(i, b1, b2, z2, it2)
            If (Not valb) Then Continue For

            Dim ls As String = String.Empty
            ' The language test is case-insensitive, so "EN" and "en" both give the English
            ' wording. Every other code gets Italian.
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                ls = String.Format("Z Level: {0:N2} [m]", z2 / 100)
            Else
                ls = String.Format("Quota: {0:N2} [m]", z2 / 100)
            End If
            ls &= Environment.NewLine & db.te2_desc(db.ve2_iter(it2))
            Dim ele3t As New XnaEleTesto2DCangiante(G3dPunto.Zero, String.Empty, rsca)
            ' bo2_at chooses the text alignment: 1 aligns top-left, 2 top-right, and any other
            ' value top-centre.
            If (db.bo2_at(i) = 1) Then
                ele3t.Allineamento = G2d.Allineamento.SopraSinistra
            ElseIf (db.bo2_at(i) = 2) Then
                ele3t.Allineamento = G2d.Allineamento.SopraDestra
            Else
                ele3t.Allineamento = G2d.Allineamento.SopraCentro
            End If
            ' The text point is raised by bo2_hi above the base, while the vertex stays on the
            ' base.
            ele3t.Punto = New XnaPosFissa(New G3dPunto(b1, b2, z2 + db.bo2_hi(i)))
            ele3t.Vertice = New XnaPosFissa(New G3dPunto(b1, b2, z2))
            ele3t.Testo = New XnaStrFissa(ls)
            ele3t.ColoreTesto0 = col1
            ele3t.ColoreTesto1 = col1
            ele3t.ColoreSfondoTesto = colfo
            ' Both text colours are the same, so the changing text element keeps one colour while
            ' cycling with period 2.
            ele3t.Periodo = 2
            iele.Add(ele3t)

            ' This tag has the form |bo=i| and carries no vid or pid fields.
            Dim par As String = String.Format("|bo={0}|", i)

            'base boa
            Dim hb As Double = db.bo2_hi(i) / 2
            ' The three models shrink by half each time: hi/2, hi/4, hi/8. Each centre is placed
            ' so it sinks 10% into the one below. For example, hi=80 gives sizes 40, 20 and 10
            ' centred at z2+20, z2+46 and z2+59.
            Dim trasf1 As New XnaTrFissa
            trasf1.ImpostaScala(hb, hb, hb)
            trasf1.ImpostaTraslazione(b1, b2, z2 + 0.5 * hb)
            Dim b1stone As New XnaEleModello("stone1", trasf1, par)

            ' Changing bo2_hi rescales the whole stack and its label height together.
            Dim h1 As Double = db.bo2_hi(i) / 4
            Dim trasf2 As New XnaTrFissa
            trasf2.ImpostaScala(h1, h1, h1)
            trasf2.ImpostaTraslazione(b1, b2, z2 + 0.9 * hb + 0.5 * h1)
            Dim b2stone As New XnaEleModello("stone2", trasf2, par)

            ' The top stone's offset adds 0.9 of each lower size, so the stack stays in contact
            ' for any hi.
            Dim h2 As Double = db.bo2_hi(i) / 8
            Dim trasf3 As New XnaTrFissa
            trasf3.ImpostaScala(h2, h2, h2)
            trasf3.ImpostaTraslazione(b1, b2, z2 + 0.9 * hb + 0.9 * h1 + 0.5 * h2)
            Dim b3stone As New XnaEleModello("stone3", trasf3, par)


            iele.Add(b1stone)
            iele.Add(b2stone)
            iele.Add(b3stone)

        Next


    End Sub

#End Region

#Region "D3D - Sezioni"
    ''' <summary>
    ''' Builds a section label. It uses the description, or a 1-based default name when the
    ''' description is empty, and adds result values when the section is covered by the results.
    ''' </summary>
    Private Function d3D_testo_sezione_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal isez As Integer) As String
        Dim s As String = db.sc2_desc(isez)
        ' String.IsNullOrEmpty treats a null description like an empty one. Section index 2
        ' becomes "Section 3" or "Sezione 3".
        If (String.IsNullOrEmpty(s)) Then s = String.Format(lin_txt_("Sezione {0}", "Section {0}", g_dp.CodiceLingua), isez + 1)
        ' Sections past NumeroSezioni get only the name, so an older result set does not cause an
        ' index past its end.
        If Not ri.cm2_da Is Nothing AndAlso Not ri.cm2_da.DatiSezioni Is Nothing AndAlso _
            isez < ri.cm2_da.DatiSezioni.NumeroSezioni Then
            s &= Environment.NewLine & String.Format("Emax={0:N1} [kJ]", ri.cm2_da.DatiSezioni.Sezione(isez).MaxEcin / 1000)
            s &= Environment.NewLine & String.Format("E0.95={0:N1} [kJ]", ri.cm2_da.DatiSezioni.Sezione(isez).StatEtr95 / 1000)
            s &= Environment.NewLine & String.Format("Hmax={0:N2} [m]", ri.cm2_da.DatiSezioni.Sezione(isez).MaxHpr / 100)
            s &= Environment.NewLine & String.Format("H0.95={0:N2} [m]", ri.cm2_da.DatiSezioni.Sezione(isez).StatHpr95 / 100)

        End If
        Return s
    End Function


#End Region

#Region "D3D - Traiettorie con traccia colorata"
    ''' <summary>
    ''' Draws all trajectories in one of two ways. The first is per-segment colouring along the path
    ''' via d3D_traiettoria_col. The second is one single-colour polyline per trajectory. A legend
    ''' image is added for the quantity-based and motion-type colourings.
    ''' </summary>
    Friend Sub d3D_traiettorie(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento), _
        ByVal tiptr As ColoreTraiettorie, ByVal maxtot As Boolean)

        If ri.cm2_da Is Nothing Then Return
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Return

        ' Normale always gives plain polylines and TipoMoto always gives coloured segments.
        ' Energia, Velocita and DistanzaOrigine give segments when maxtot is False, and one colour
        ' per trajectory from its overall value when maxtot is True.
        If (tiptr = ColoreTraiettorie.TipoMoto OrElse _
            (Not maxtot AndAlso tiptr <> ColoreTraiettorie.Normale)) Then

            For itr As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                ' When the global flag ParBoolean(15) is set, disabled trajectories are hidden.
                ' Otherwise they are drawn, in the disabled colour.
                If (g_dp.ParGlo(Pgl.R0).ParBoolean(15) AndAlso ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Disattiva) Then
                    Continue For
                End If
                d3D_traiettoria_col(db, ri, itr, iele, tiptr)
            Next

        Else

            For itr As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1

                If (g_dp.ParGlo(Pgl.R0).ParBoolean(15) AndAlso ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Disattiva) Then
                    Continue For
                End If

                Dim pmdt As G3dPolilinea = Nothing
                ' tr3_traiettoria_masso fills pmdt by reference with the full path of trajectory
                ' itr.
                ri.tr3_traiettoria_masso(itr, pmdt)

                Dim cmd As Microsoft.Xna.Framework.Color = d3D_colore_traiettoria_(db, ri, itr, tiptr)

                Dim sn As String = String.Format("|vid=geomassi|pid=traiettoria|sn={0}|", itr)
                Dim el As New XnaElePolilineaColore(pmdt, cmd, sn)
                iele.Add(el)

            Next


        End If

        ' Normale has no legend image. The image name depends on both the colouring kind and
        ' maxtot, and the image is anchored top-right with a -5,5 offset.
        If (tiptr = ColoreTraiettorie.Energia OrElse _
            tiptr = ColoreTraiettorie.Velocita OrElse _
            tiptr = ColoreTraiettorie.DistanzaOrigine OrElse _
            tiptr = ColoreTraiettorie.TipoMoto) Then

            If (ri.tr3_esiste_immagine_legenda_(tiptr, maxtot)) Then
                Dim nominm As String = ri.tr3_nome_immagine_legenda_(tiptr, maxtot)
                Dim eleim As New XnaEleTexture2D(G2d.Allineamento.SopraDestra, G2d.Allineamento.SottoSinistra, _
                                                 -5, 5, Nothing, Nothing, nominm)
                iele.Add(eleim)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Draws one trajectory as short segments. Each event interval is sampled in time, each sample
    ''' gets a colour and a position from d3D_colore_traiettoria_, and consecutive samples are
    ''' joined with two-colour segments. This gives a gradient along the path.
    ''' </summary>
    Private Sub d3D_traiettoria_col(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal itr As Integer, ByVal iele As List(Of XnaElemento), _
                                    ByVal tiptr As ColoreTraiettorie)


        If ri.cm2_da Is Nothing Then Return
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Return

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim p2 As G3dPunto
        ' The loop stops at NumeroEventi-2, so the last event gets no samples of its own. A
        ' trajectory with fewer than two events draws nothing.
        For ie As Integer = 0 To ri.cm2_da.DatiTraiettorie.Traiettoria(itr).NumeroEventi - 2

            Dim dt As Double = ri.cm2_da.TempoTraiettoria(itr, ie)
            ' About one sample per 0.1 of time, rounded by CInt, which uses banker's rounding: dt
            ' 0.73 gives 7, and dt 0.25 gives 2.5, which rounds to 2.
            Dim nvt As Integer = CInt(dt / 0.1)
            ' Flight intervals get between 5 and 10 samples, so long flights stay light and short
            ' ones still curve. For example, dt 2.0 gives 20, which is capped to 10. Other motions
            ' get at least 2 samples and no upper limit.
            If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(ie).Moto1 = GeoCadutaMassi3D.TipoMoto.Volo) Then
                nvt = Math.Max(nvt, 5)
                nvt = Math.Min(nvt, 10)
            Else
                nvt = Math.Max(nvt, 2)
            End If
            Dim sn As String = String.Format("|vid=geomassi|pid=traiettoria|sn={0}|", itr)

            Dim p1 As G3dPunto = G3dPunto.Zero
            ' p1 is reset for every interval and segments start only at iv>0, so no segment
            ' bridges two intervals.
            For iv As Integer = 0 To nvt - 1

                ' The samples run from 0 to dt inclusive. For example, with nvt 5 and dt 0.8, the
                ' times are 0, 0.2, 0.4, 0.6 and 0.8.
                Dim dtt As Double = iv * dt / (nvt - 1)
                Dim col2 As Microsoft.Xna.Framework.Color = d3D_colore_traiettoria_(db, ri, itr, ie, dtt, tiptr, p2)

                ' The first sample only seeds p1 and col1. Each later sample closes a segment from
                ' the previous sample's point and colour.
                If (iv > 0) Then
                    Dim s As New XnaEleSegmentoColori(p1, col1, _
                                                      p2, col2, sn)

                    iele.Add(s)
                End If
                ' The colour call fills p2 by reference, so p2 must be copied into p1 before the
                ' next call overwrites it.
                p1 = p2
                col1 = col2

            Next

        Next

    End Sub

    ''' <summary>
    ''' Highlights a single trajectory as a chain of cylinders. It draws nothing for a negative
    ''' index or one past the last trajectory.
    ''' </summary>
    Friend Sub d3D_traiettoria_evi(ByVal itr As Integer, ByVal inf As String, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento))

        If ri.cm2_da Is Nothing Then Return
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Return

        If (itr >= 0) Then
            ' The upper bound is checked only inside the itr >= 0 branch. Negative values already
            ' skip everything.
            If (itr > ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1) Then Return
            Dim pol As G3dPolilinea = Nothing
            ri.tr3_traiettoria_masso(itr, pol)
            d3D_polilinea_evi(pol, inf, ri, iele)
        End If

    End Sub

    ''' <summary>
    ''' Animates every visible trajectory with a block model. Each frame's callback advances a
    ''' private time, looks up the position on the path, scales the model by the block diameter and
    ''' spins it while the lookup reports rotation. The trajectory holding the maximum of the chosen
    ''' quantity also gets a moving text label.
    ''' </summary>
    Friend Sub d3D_traiettorie_ani(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento), _
         ByVal tiptr As ColoreTraiettorie, ByVal distes As Boolean, ByVal tr_sc As Func(Of Double))


        If ri.cm2_da Is Nothing Then Return
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Return

        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1, colfo As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)

        Dim xmin As Double
        Dim xmax As Double
        Dim ymin As Double
        Dim ymax As Double
        Dim zmin As Double
        Dim zmax As Double
        db.ve3_x_minmax(xmin, xmax)
        Dim deltax As Double = Math.Max(xmax - xmin, 1)
        db.ve3_y_minmax(ymin, ymax)
        Dim deltay As Double = Math.Max(ymax - ymin, 1)
        db.ve3_z_minmax(zmin, zmax)
        Dim deltaz As Double = Math.Max(zmax - zmin, 1)

        ' This delta is the mean extent without the division by 10 used elsewhere in this module.
        ' For example, extents 1000, 600 and 200 give 600, which puts the label 120 above the
        ' block.
        Dim delta As Double = (deltax + deltay + deltaz) / 3


        Dim itrma As Integer = -1
        Dim isec As Integer = -1
        Dim tmax As Double = 0
        Dim itrmi As Integer = -1
        Dim isemi As Integer = -1
        Dim tmin As Double = 0

        ' Only itrma, the trajectory holding the maximum of the chosen quantity, is used below.
        ' Any kind other than Velocita, Energia or DistanzaOrigine selects the time maximum.
        If (tiptr = ColoreTraiettorie.Velocita) Then
            ri.cm2_da.TraiettoriaVmax(itrma, isec, tmax, itrmi, isemi, tmin)
        ElseIf (tiptr = ColoreTraiettorie.Energia) Then
            ri.cm2_da.TraiettoriaEmax(itrma, isec, tmax, itrmi, isemi, tmin)
        ElseIf (tiptr = ColoreTraiettorie.DistanzaOrigine) Then
            ri.cm2_da.TraiettoriaDmax(itrma, isec, tmax, itrmi, isemi, tmin)
        Else
            ri.cm2_da.TraiettoriaTmax(itrma, isec, tmax, itrmi, isemi, tmin)
        End If

        ' TempoMassimo(False) is the upper clamp for every block's animation time, so all blocks
        ' stop advancing at the same global end time.
        Dim tmaxass As Double = ri.cm2_da.TempoMassimo(False)

        For itr As Integer = 0 To ri.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1

            If (g_dp.ParGlo(Pgl.R0).ParBoolean(15) AndAlso ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Disattiva) Then
                Continue For
            End If

            ' The variables are declared inside the loop body with initialisers, so each
            ' trajectory's lambdas capture their own time, position index and state.
            Dim itrc As Integer = itr
            Dim tp As Double = 0
            Dim puv As G3dPunto = G3dPunto.Zero
            Dim di As G3dVettore = G3dVettore.Zero
            Dim ecin As Double = 0
            Dim ipos As Integer = -1
            Dim versteo As Boolean = False
            Dim dss As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itrc).Masso.Diametro
            Dim masso As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itrc).Masso.Massa

            ' The callback receives the frame time t and the step dt, and writes scale,
            ' translation and rotation into d.
            Dim trasf As New XnaTrAnimata
            trasf.Animazione = Sub(t As Double, dt As Double, d As XnaTrasformazione.DatiSrt)
                                   ' The first lookup searches without a starting index. Later
                                   ' frames pass the previous ipos back in and receive the updated
                                   ' one. A negative ipos returned later falls back to the full
                                   ' search.
                                   If (ipos < 0) Then
                                       versteo = ri.cm2_da.PuntoSuTraiettoria(itrc, tp, puv, di, ecin, ipos)
                                   Else
                                       versteo = ri.cm2_da.PuntoSuTraiettoria(itrc, ipos, tp, puv, di, ecin, ipos)
                                   End If

                                   ' The model is scaled uniformly by the block diameter, so block
                                   ' size follows the data.
                                   d.ImpostaScala(dss, dss, dss)
                                   Dim pc As G3dPunto = puv
                                   d.ImpostaTraslazione(pc.x, pc.y, pc.z)

                                   ' versteo, returned by the lookup, switches the spin on or off.
                                   ' When it is False, the rotation is reset to zero, not frozen.
                                   If (versteo) Then
                                       ' The block makes half a turn every 0.2 of animation time.
                                       ' For example, tp=0.5 gives an angle of 2.5π.
                                       Dim alf As Double = tp / 0.2 * Microsoft.Xna.Framework.MathHelper.Pi
                                       d.ImpostaRotazione(alf, 0, 0)
                                   Else
                                       d.ImpostaRotazione(0, 0, 0)
                                   End If

                                   ' tr_sc is evaluated every frame, so a speed change applies
                                   ' immediately. A negative factor plays backwards. The clamps
                                   ' keep tp within 0 and tmaxass.
                                   tp += tr_sc.Invoke() * dt
                                   tp = Math.Max(tp, 0)
                                   tp = Math.Min(tp, tmaxass)
                               End Sub
            Dim sta As String = "stone"
            ' Blocks whose origin is Sezione cycle through three model names by index. For
            ' example, itr 7 gives 7 Mod 3 + 1 = 2, which is "stone2".
            If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Masso.Origine = GeoCadutaMassi3D.TipoOrigine.Sezione) Then
                Dim ii As Integer = (itr Mod 3) + 1
                sta = String.Format("stone{0}", ii)
            End If


            ' For trajectory indexes 1000 and 1001, the model name is switched by a check on the
            ' current day from DateTime.Now. The same results can therefore draw different models
            ' on different days.
            If (itr = 1000) Then
                Dim dn As DateTime = DateTime.Now
                If (dn.DayOfWeek = DayOfWeek.Saturday) Then
                    If (dn.Month = 4 AndAlso dn.Day = 1) Then
                        sta = "trex"
                    Else
                        sta = "dado"
                    End If
                End If
            End If

            If (itr = 1001) Then
                Dim dn As DateTime = DateTime.Now
                If (dn.DayOfWeek = DayOfWeek.Saturday) Then
                    If (dn.Month = 4 AndAlso dn.Day = 1) Then
                        sta = "trix"
                    Else
                        sta = "dado"
                    End If
                End If
            End If

            Dim ele As New XnaEleModello(sta, trasf)
            iele.Add(ele)

            ' Only the trajectory itrma gets the label elements. Its position is re-evaluated each
            ' frame from the puv shared with the model's callback.
            If (itrma = itr) Then
                Dim pos As New XnaPosAnimata
                ' The text sits 0.2*delta above the block, while its vertex follows the block
                ' centre.
                pos.Animazione = Function(t As Double, dt As Double) puv.Traslato(0, 0, 0.2 * delta)
                Dim ve As New XnaPosAnimata
                ve.Animazione = Function(t As Double, dt As Double) puv
                Dim txt As New XnaStrAnimata
                ' The text reads ipos, tp, di and ecin, which the model's callback writes. The
                ' label therefore shows the values of the last callback that ran.
                txt.Animazione = Function(t As Double, dt As Double) As String
                                     Dim s As String = String.Empty
                                     Dim ie As Integer = ipos
                                     Dim tt As Double = tp
                                     ' A negative ipos, before the first frame or after a failed
                                     ' lookup, shows the last event at that event's own time.
                                     If (ie < 0) Then
                                         ie = ri.cm2_da.DatiTraiettorie.Traiettoria(itrc).NumeroEventi - 1
                                         tt = ri.cm2_da.DatiTraiettorie.Traiettoria(itrc).Evento(ie).Tempo
                                     End If
                                     If (ie >= 0) Then
                                         s = d3D_testo_evento_(db, ri, itrc, ie, tt, di, dss, masso, ecin)
                                     End If
                                     Return s
                                 End Function


                ' With distes False, the animated position and text objects are built but no label
                ' element is added.
                If (distes) Then
                    Dim ele1 As New XnaEleTesto2D(G3dPunto.Zero, String.Empty, rsca)
                    ele1.ColoreTesto = col1
                    ele1.ColoreSfondoTesto = colfo
                    ele1.ColoreTesto = col1
                    ele1.Punto = pos
                    ele1.Vertice = ve
                    ele1.Testo = txt
                    iele.Add(ele1)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds the multi-line text for one event. It contains the event index and time, the event's
    ''' coefficients, what was hit, the motion type with speed, and the block's diameter, mass and
    ''' energy. Speed is divided by 100 and energy by 1000.
    ''' </summary>
    Private Function d3D_testo_evento_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal itr As Integer, _
                                    ByVal iev As Integer, ByVal tt As Double, ByVal vm As G3dVettore, _
                                     ByVal dm As Double, ByVal mm As Double, ByVal em As Double) As String
        If ri.cm2_da Is Nothing Then Return String.Empty
        If ri.cm2_da.DatiTraiettorie Is Nothing Then Return String.Empty

        ' iev is printed as stored, starting from 0, unlike the 1-based zone and section labels.
        Dim s As String = String.Format(lin_txt_("EVENTO [{0}]{2}SECONDO [{1:N2}]", "EVENT [{0}]{2}SECOND [{1:N2}]", g_dp.CodiceLingua), iev, tt, Environment.NewLine)
        Dim rt As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).ParamRt
        Dim rn As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).ParamRn
        Dim delta1 As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).ParamDelta1
        Dim sr As Double = ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).ParamSr
        s &= String.Format("{4}Rt ={0:N2}, Rn ={1:N2}, delta ={2:N1}[°], S ={3:N1}[cm]", _
                           rt, rn, delta1, sr, Environment.NewLine)
        ' Triangle events print IndiceA. Barrier events print the barrier number followed by
        ' IndiceB as the triangle. Other event types print neither.
        If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).Tipo = GeoCadutaMassi3D.TipoEvento.Triangolo) Then
            s &= Environment.NewLine & _
            String.Format(lin_txt_("Triangolo [{0}]", "Triangle [{0}]", g_dp.CodiceLingua), _
                    ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).IndiceA)
        ElseIf (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).Tipo = GeoCadutaMassi3D.TipoEvento.Barriera) Then
            ' IndiceA is the barrier module; barrier numbers are shown from 1, triangle indices as stored.
            Dim ib, im As Integer
            db.ba3_modulo_da_indice(ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).IndiceA, ib, im)
            s &= Environment.NewLine & _
            String.Format(lin_txt_("Barriera [{0}]", "Barrier [{0}]", g_dp.CodiceLingua), ib + 1)
            s &= Environment.NewLine & _
            String.Format(lin_txt_("Triangolo [{0}]", "Triangle [{0}]", g_dp.CodiceLingua), _
                    ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).IndiceB)
        End If

        ' The speed is the modulus of vm divided by 100. Only the two moving motion types show it.
        If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).Moto1 = _
             GeoCadutaMassi3D.TipoMoto.Attritivo) Then
            s &= String.Format(lin_txt_("{1}Attritivo, V ={0:N2} [m/s]", "{1}Friction, V ={0:N2} [m/s]", g_dp.CodiceLingua), _
                               vm.Modulo / 100, Environment.NewLine)
        ElseIf (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(iev).Moto1 = _
             GeoCadutaMassi3D.TipoMoto.Volo) Then
            s &= String.Format(lin_txt_("{1}Volo, V ={0:N2} [m/s]", "{1}Flight, V ={0:N2} [m/s]", g_dp.CodiceLingua), _
                               vm.Modulo / 100, Environment.NewLine)
        Else
            s &= Environment.NewLine & lin_txt_("*NESSUN MOTO*", "*STILL*", g_dp.CodiceLingua)
            ' The stop reason is added only for non-moving events, and only when the trajectory
            ' has one.
            If (ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Arresto <> GeoCadutaMassi3D.TipoArresto.NoArresto) Then
                s &= Environment.NewLine & lin_txt_("*ARRESTO PER: ", "*STOPPED BECAUSE: ", g_dp.CodiceLingua) & _
                    Relazione.testo_arresto_(ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Arresto) & "*"
            End If
        End If

        ' The diameter is printed unscaled in [cm]. The mass is printed in [kg] and the energy
        ' divided by 1000 in [kJ].
        s &= String.Format(lin_txt_("{1}Diametro ={0:N1} [cm]", "{1}Diameter ={0:N1} [cm]", g_dp.CodiceLingua), _
                           dm, Environment.NewLine)

        s &= String.Format(lin_txt_("{1}Massa ={0:N2} [kg]", "{1}Mass ={0:N2} [kg]", g_dp.CodiceLingua), _
                           mm, Environment.NewLine)

        s &= String.Format(lin_txt_("{1}Energia ={0:N3} [kJ]", "{1}Energy ={0:N3} [kJ]", g_dp.CodiceLingua), _
                           em / 1000, Environment.NewLine)

        Return s
    End Function

    ''' <summary>
    ''' Gives one colour for a whole trajectory. Disabled trajectories use palette entry 37. Normale
    ''' uses the colours of the zone the block started from. The other kinds blend palette entries 3
    ''' and 4 by the trajectory's relative value.
    ''' </summary>
    Friend Function d3D_colore_traiettoria_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, _
                                            ByVal im As Integer, ByVal tiptr As ColoreTraiettorie) As Microsoft.Xna.Framework.Color

        If (ri.cm2_da Is Nothing) Then Return Microsoft.Xna.Framework.Color.Black
        If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return Microsoft.Xna.Framework.Color.Black

        ' The disabled test comes first, so a disabled trajectory never takes its zone or quantity
        ' colour.
        If (ri.cm2_da.DatiTraiettorie.Traiettoria(im).Disattiva) Then
            Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(37)
            Dim col As New Microsoft.Xna.Framework.Color(colos.R, _
                                                         colos.G, colos.B)
            Return col
        End If

        If (tiptr = ColoreTraiettorie.Normale) Then

            Dim imas As Integer = ri.cm2_da.DatiTraiettorie.Traiettoria(im).Masso.IndiceOrigine
            ' Trajectories alternate between the zone's two colours by index parity. For example,
            ' im 4 uses zd2_col0 and im 5 uses zd2_col1, so neighbouring paths from the same zone
            ' can be told apart.
            If (im Mod 2 = 0) Then
                Dim col As New Microsoft.Xna.Framework.Color(db.zd2_col0(imas).R, _
                                                             db.zd2_col0(imas).G, db.zd2_col0(imas).B)
                Return col
            End If
            Dim col1 As New Microsoft.Xna.Framework.Color(db.zd2_col1(imas).R, _
                                                          db.zd2_col1(imas).G, db.zd2_col1(imas).B)
            Return col1
        End If


        ' The coefficient is (value - min)/(max - min) over all trajectories. TipoMoto and other
        ' kinds fall to 0 and get palette entry 3.
        Dim coe As Double = d3D_coe_da_risultati_tra_(ri, im, tiptr)

        Dim col0 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(3)
        Dim ai1 As Microsoft.Xna.Framework.Color

        ai1 = New Microsoft.Xna.Framework.Color(col0.R, _
                                                col0.G, col0.B)

        Dim col3 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(4)
        Dim ai2 As Microsoft.Xna.Framework.Color
        ai2 = New Microsoft.Xna.Framework.Color(col3.R, _
                                                col3.G, col3.B)

        ' Color.Lerp blends the two opaque palette colours. For example, coe 0.25 gives a colour a
        ' quarter of the way from entry 3 to entry 4.
        Return Microsoft.Xna.Framework.Color.Lerp(ai1, ai2, System.Convert.ToSingle(coe))

    End Function

    ''' <summary>
    ''' Per-sample colour at time t within event ie. It also returns the sample position through pm.
    ''' d3D_traiettoria_col relies on that position to place segment ends.
    ''' </summary>
    Friend Function d3D_colore_traiettoria_(ByVal db As DBGeoMassi, ByVal ri As DBRisultati, ByVal im As Integer, ByVal ie As Integer, _
                                            ByVal t As Double, ByVal tiptr As ColoreTraiettorie, ByRef pm As G3dPunto) As Microsoft.Xna.Framework.Color

        If (ri.cm2_da Is Nothing) Then Return Microsoft.Xna.Framework.Color.Black
        If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return Microsoft.Xna.Framework.Color.Black

        ' A disabled trajectory still calls the position lookup so that pm is filled before the
        ' fixed colour is returned.
        If (ri.cm2_da.DatiTraiettorie.Traiettoria(im).Disattiva) Then
            Dim vbd As G3dVettore = Nothing
            Dim vdd As Double = Nothing
            ri.cm2_da.PuntoSuTraiettoriaEvento(im, ie, t, pm, vbd, vdd)
            Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(37)
            Dim col As New Microsoft.Xna.Framework.Color(colos.R, _
                                                         colos.G, colos.B)
            Return col
        End If

        ' The Normale branch returns without filling pm. d3D_traiettorie never sends Normale to
        ' the per-segment drawing that uses pm.
        If (tiptr = ColoreTraiettorie.Normale) Then
            Dim imas As Integer = ri.cm2_da.DatiTraiettorie.Traiettoria(im).Masso.IndiceOrigine
            If (im Mod 2 = 0) Then
                Dim col As New Microsoft.Xna.Framework.Color(db.zd2_col0(imas).R, _
                                                             db.zd2_col0(imas).G, db.zd2_col0(imas).B)
                Return col
            End If
            Dim col1 As New Microsoft.Xna.Framework.Color(db.zd2_col1(imas).R, _
                                                         db.zd2_col1(imas).G, db.zd2_col1(imas).B)
            Return col1
        End If

        ' Motion-type colouring uses palette entry 34 for flight and 35 for any other motion, the
        ' same entries as the motion-type legend.
        If (tiptr = ColoreTraiettorie.TipoMoto) Then

            Dim vb As G3dVettore = Nothing
            Dim vdm As Double = Nothing
            ri.cm2_da.PuntoSuTraiettoriaEvento(im, ie, t, pm, vb, vdm)

            ' The test uses the motion type of the event the sample belongs to, so colours change
            ' only at event boundaries.
            If (ri.cm2_da.DatiTraiettorie.Traiettoria(im).Evento(ie).Moto1 = GeoCadutaMassi3D.TipoMoto.Volo) Then
                Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(34)
                Dim col As New Microsoft.Xna.Framework.Color(colos.R, _
                                                             colos.G, colos.B)
                Return col

            Else
                Dim colos As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(35)
                Dim col As New Microsoft.Xna.Framework.Color(colos.R, _
                                                             colos.G, colos.B)
                Return col
            End If

        End If

        ' The coefficient call also performs the position lookup and fills pm.
        Dim coe As Double = d3D_coe_da_risultati_tra_(ri, im, ie, t, tiptr, pm)

        Dim col0 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(3)
        Dim ai1 As Microsoft.Xna.Framework.Color
        ai1 = New Microsoft.Xna.Framework.Color(col0.R, _
                                                col0.G, col0.B)
        Dim col3 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(4)
        Dim ai2 As Microsoft.Xna.Framework.Color
        ai2 = New Microsoft.Xna.Framework.Color(col3.R, _
                                                col3.G, col3.B)

        Return Microsoft.Xna.Framework.Color.Lerp(ai1, ai2, System.Convert.ToSingle(coe))

    End Function

    ''' <summary>
    ''' Per-trajectory fraction: the trajectory's maximum of the quantity, placed between the
    ''' smallest and largest maxima over all trajectories. For example, vt 30 with a minimum of 10
    ''' and a maximum of 50 gives 0.5.
    ''' </summary>
    Private Function d3D_coe_da_risultati_tra_(ByVal ri As DBRisultati, ByVal itr As Integer, _
                                      ByVal tiptr As ColoreTraiettorie) As Double


        If (ri.cm2_da Is Nothing) Then Return 0
        If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return 0

        Dim itrma As Integer = Nothing
        Dim isec As Integer = Nothing
        Dim tmax As Double = 0
        Dim itrmi As Integer = Nothing
        Dim isemi As Integer = Nothing
        Dim tmin As Double = 0
        Dim vt As Double = 0

        ' Each Traiettoria*max call is used twice: once filling the overall extremes by reference,
        ' and once, through the one-argument form, returning this trajectory's own value.
        If (tiptr = ColoreTraiettorie.Velocita) Then
            ri.cm2_da.TraiettoriaVmax(itrma, isec, tmax, itrmi, isemi, tmin)
            vt = ri.cm2_da.TraiettoriaVmax(itr)
        ElseIf (tiptr = ColoreTraiettorie.Energia) Then
            ri.cm2_da.TraiettoriaEmax(itrma, isec, tmax, itrmi, isemi, tmin)
            vt = ri.cm2_da.TraiettoriaEmax(itr)
        ElseIf (tiptr = ColoreTraiettorie.DistanzaOrigine) Then
            ri.cm2_da.TraiettoriaDmax(itrma, isec, tmax, itrmi, isemi, tmin)
            vt = ri.cm2_da.TraiettoriaDmax(itr)
        End If

        ' When all trajectories share the same value, max - min is 0 and the result is NaN or
        ' Infinity, which returns 0. Unlisted kinds leave everything at 0, which also returns 0.
        Dim d As Double = (vt - tmin) / (tmax - tmin)
        If (Double.IsNaN(d) OrElse Double.IsInfinity(d)) Then
            Return 0
        End If

        Return d

    End Function

    ''' <summary>
    ''' Per-sample fraction at a point: the speed, the energy, or the horizontal distance from the
    ''' first event. It is divided by the overall maximum, with the minimum forced to 0.
    ''' </summary>
    Private Function d3D_coe_da_risultati_tra_(ByVal ri As DBRisultati, ByVal itr As Integer, ByVal ie As Integer, ByVal t As Double, _
                                      ByVal tiptr As ColoreTraiettorie, ByRef pm As G3dPunto) As Double

        If (ri.cm2_da Is Nothing) Then Return 0
        If (ri.cm2_da.DatiTraiettorie Is Nothing) Then Return 0

        Dim evt As Double
        Dim dm As G3dVettore
        ' This lookup fills pm, the velocity dm and the energy evt. It runs for every kind, so pm
        ' is always set here.
        ri.cm2_da.PuntoSuTraiettoriaEvento(itr, ie, t, pm, dm, evt)

        Dim itrma As Integer = Nothing
        Dim isec As Integer = Nothing
        Dim tmax As Double = 0
        Dim itrmi As Integer = Nothing
        Dim isemi As Integer = Nothing
        Dim tmin As Double = 0
        Dim vt As Double = 0

        If (tiptr = ColoreTraiettorie.Velocita) Then
            ri.cm2_da.TraiettoriaVmax(itrma, isec, tmax, itrmi, isemi, tmin)
            vt = dm.Modulo
        ElseIf (tiptr = ColoreTraiettorie.Energia) Then
            ri.cm2_da.TraiettoriaEmax(itrma, isec, tmax, itrmi, isemi, tmin)
            vt = evt
        ElseIf (tiptr = ColoreTraiettorie.DistanzaOrigine) Then
            ' The distance is measured in the xy plane from the trajectory's first event point. It
            ' ignores elevation.
            ri.cm2_da.TraiettoriaDmax(itrma, isec, tmax, itrmi, isemi, tmin)
            ' z is zeroed on both points before measuring. For example, points (0,0,500) and
            ' (300,400,100) are 500 apart.
            Dim p0 As G3dPunto = ri.cm2_da.DatiTraiettorie.Traiettoria(itr).Evento(0).Punto
            p0.z = 0
            Dim p1 As New G3dPunto(pm.x, pm.y, 0)
            vt = G3d.DistanzaPuntoPunto(p0, p1)
        End If
        ' Overwriting tmin with 0 makes d = vt/tmax. For example, a speed of 30 with a maximum of
        ' 60 gives 0.5.
        tmin = 0
        Dim d As Double = (vt - tmin) / (tmax - tmin)
        If (Double.IsNaN(d) OrElse Double.IsInfinity(d)) Then
            Return 0
        End If

        Return d

    End Function

#End Region

#Region "D3D - piani e cilindri"
    ''' <summary>
    ''' Draws a vertical translucent curtain along the first 2D polyline of the se2_l2d set, from
    ''' the model's lowest to its highest elevation. It needs at least two vertices.
    ''' </summary>
    Public Sub d3D_spezzata2d(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal aluc As Boolean)
        If (db.se2_l2d_nve(0) < 2) Then Return
        Dim z1, z2 As Double
        ' The arguments are passed as (z2, z1), so z2 receives the minimum and z1 the maximum. pe0
        ' is the bottom edge and pe1 the top edge.
        db.ve3_z_minmax(z2, z1)
        Dim pe0 As New G3dPolilinea(db.se2_l2d_nve(0))
        Dim pe1 As New G3dPolilinea(db.se2_l2d_nve(0))
        For i As Integer = 0 To db.se2_l2d_nve(0) - 1
            pe0.Vertice(i) = New G3dPunto(db.se2_l2d_xver(0, i), db.se2_l2d_yver(0, i), z2)
            pe1.Vertice(i) = New G3dPunto(db.se2_l2d_xver(0, i), db.se2_l2d_yver(0, i), z1)
        Next
        Dim c As Microsoft.Xna.Framework.Color
        Dim col As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(7)
        ' Palette entry 7 with fixed alpha 125 gives a half-transparent wall, whatever the palette
        ' alpha.
        c = New Microsoft.Xna.Framework.Color(col.R, g_dp.ParGlo(Pgl.R0).ParColor(7).G, g_dp.ParGlo(Pgl.R0).ParColor(7).B, 125)

        Dim el As New XnaEleIVBPoli3dCollegateColori(pe0, pe1, c, c, 1, False, True, _
                                                      aluc, "|vid=geomassi|pid=piani_2d|sn=0|")

        iele.Add(el)

    End Sub
    ''' <summary>
    ''' Draws a closed prism over the first polygon of the se2_a2d set, spanning the model's
    ''' elevation range. It needs at least three vertices.
    ''' </summary>
    Public Sub d3D_cilindro2d(ByVal db As DBGeoMassi, ByVal iele As List(Of XnaElemento), ByVal aluc As Boolean)
        If (db.se2_a2d_nve(0) < 3) Then Return
        Dim z1, z2 As Double
        db.ve3_z_minmax(z2, z1)
        ' One extra vertex is reserved to close the ring. For example, a 4-vertex polygon gives
        ' 5-vertex polylines.
        Dim pe0 As New G3dPolilinea(db.se2_a2d_nve(0) + 1)
        Dim pe1 As New G3dPolilinea(db.se2_a2d_nve(0) + 1)
        For i As Integer = 0 To db.se2_a2d_nve(0) - 1
            pe0.Vertice(i) = New G3dPunto(db.se2_a2d_xver(0, i), db.se2_a2d_yver(0, i), z2)
            pe1.Vertice(i) = New G3dPunto(db.se2_a2d_xver(0, i), db.se2_a2d_yver(0, i), z1)
        Next
        ' The closing vertex repeats vertex 0, so the last wall face joins back to the first.
        pe0.Vertice(db.se2_a2d_nve(0)) = New G3dPunto(db.se2_a2d_xver(0, 0), db.se2_a2d_yver(0, 0), z2)
        pe1.Vertice(db.se2_a2d_nve(0)) = New G3dPunto(db.se2_a2d_xver(0, 0), db.se2_a2d_yver(0, 0), z1)

        Dim c As Microsoft.Xna.Framework.Color
        Dim col As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(7)
        c = New Microsoft.Xna.Framework.Color(col.R, g_dp.ParGlo(Pgl.R0).ParColor(7).G, g_dp.ParGlo(Pgl.R0).ParColor(7).B, 125)

        Dim el As New XnaEleIVBPoli3dCollegateColori(pe0, pe1, c, c, 1, False, True, _
            aluc, "|vid=geomassi|pid=cilindro_2d|sn=0|")

        iele.Add(el)

    End Sub
#End Region

#Region "D3d - GeoStab"
    ''' <summary>
    ''' Draws a strip-method slope stability model into a 2D CAD drawing. Each part is optional:
    ''' layer polygons, water tables, the grid of trial centres, the strip subdivision, and the
    ''' sliding surfaces coloured by safety factor with a summary box. Named styles are fetched when
    ''' present or created once, and each part activates the styles it needs before adding entities.
    ''' </summary>
    Friend Sub DisegnaStabilitaPendio(ByVal dis As ICadDisegno, ByVal dsp As GeoStabilitaPendioStrisce, ByVal dap As GeoStabilitaPendioStrisce.DatiAnalisi, _
                                      ByVal dpolor As Boolean, ByVal dfalor As Boolean, ByVal dsupor As Boolean, _
                                      ByVal dsud As Boolean, ByVal dtes As Boolean, ByVal mcp As Geo.MCalPendioEquLimite)

        If (dsp Is Nothing) Then Return
        ' The size unit is 0.0005 of the first layer polygon's bounding-box diagonal. For example,
        ' a diagonal of 200 gives 0.1. It sizes the text style and the centre crosses, and at
        ' least one layer is required.
        Dim sca As Double = 0.0005 * dsp.Strato(0).PoligonoStrato.Limiti().Diagonale

        'stili di disegno
        Dim stt As CadStileTesto = dis.Stili.AggiungiStileTesto(System.Convert.ToSingle(sca), "Arial", True)
        ' This text style has no name check. A new one is added to the drawing on every call.
        stt.UsaSfondo = True
        stt.UsaBordo = True
        stt.TrattoBordo.Spessore = 0.01F
        stt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Tinta
        stt.RiempimentoBordo.Colore = System.Drawing.Color.Black
        stt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Tinta
        stt.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

        Dim std As CadStileTratto = Nothing
        ' Named styles are configured only when first created. If a drawing already holds a style
        ' with the same name, its settings are kept as they are.
        If (dis.Stili.ContieneStileTratto("PendioTrattoBase")) Then
            std = dis.Stili.StileTratto("PendioTrattoBase")
        Else
            std = dis.Stili.AggiungiStileTratto("PendioTrattoBase", 0.1F, False)
            std.DimensioniStile = Cad.DimensioniStile.Annotazione
            std.UsaRiempimento = False
        End If

        Dim stp1 As CadStileRetino = Nothing
        If (dis.Stili.ContieneStileRetino("PendioRetinoPolPari")) Then
            stp1 = dis.Stili.StileRetino("PendioRetinoPolPari")
        Else
            stp1 = dis.Stili.AggiungiStileRetino("PendioRetinoPolPari", False)
            stp1.DimensioniStile = Cad.DimensioniStile.Annotazione
            stp1.UsaRiempimento = True
            stp1.Riempimento.Tipo = CadDatiTinta.TipoRetino.CampinoTinta
            stp1.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Orizzontale
            stp1.Riempimento.MotivoColore = System.Drawing.Color.LightSeaGreen
        End If

        Dim stp2 As CadStileRetino = Nothing
        If (dis.Stili.ContieneStileRetino("PendioRetinoPolDispari")) Then
            stp2 = dis.Stili.StileRetino("PendioRetinoPolDispari")
        Else
            stp2 = dis.Stili.AggiungiStileRetino("PendioRetinoPolDispari", False)
            stp2.DimensioniStile = Cad.DimensioniStile.Annotazione
            stp2.UsaRiempimento = True
            stp2.Riempimento.Tipo = CadDatiTinta.TipoRetino.CampinoTinta
            stp2.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Verticale
            stp2.Riempimento.MotivoColore = System.Drawing.Color.LightPink
        End If

        Dim stp3 As CadStileRetino = Nothing
        If (dis.Stili.ContieneStileRetino("PendioRetinoPolFalda")) Then
            stp3 = dis.Stili.StileRetino("PendioRetinoPolFalda")
        Else
            stp3 = dis.Stili.AggiungiStileRetino("PendioRetinoPolFalda", False)
            stp3.DimensioniStile = Cad.DimensioniStile.Annotazione
            stp3.UsaRiempimento = True
            stp3.Riempimento.Tipo = CadDatiTinta.TipoRetino.CampinoTinta
            stp3.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Obliquo45
            stp3.Riempimento.MotivoColore = System.Drawing.Color.Lavender
        End If

        Dim stpd As CadStileTesto = Nothing
        If (dis.Stili.ContieneStileTesto("PendioTestoPolDati")) Then
            stpd = dis.Stili.StileTesto("PendioTestoPolDati")
        Else
            stpd = dis.Stili.AggiungiStileTesto("PendioTestoPolDati", 5.0F, "Arial", False)
            stpd.DimensioniStile = Cad.DimensioniStile.Annotazione
            stpd.UsaBordo = True
            stpd.TrattoBordo.Spessore = 0.1F
            stpd.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Tinta
            stpd.RiempimentoBordo.Colore = System.Drawing.Color.Black
            stpd.UsaSfondo = True
            stpd.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Tinta
            stpd.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        End If

        Dim isumax As Integer
        Dim isumin As Integer
        Dim fsmax As Double
        Dim fsmin As Double

        'poligoni degli strati
        If (dpolor) Then
            dis.Stili.AttivaStileTratto(std.Indice)
            dis.Stili.AttivaStileTesto(stt.Indice)
            ' The layer polygons alternate between the two hatch styles by index parity. The hatch
            ' motif colour is also used as the entity colour, so outline and hatch match.
            For ist As Integer = 0 To dsp.NumeroStrati - 1
                Dim cst As System.Drawing.Color = System.Drawing.Color.Black
                ' Even layers use horizontal LightSeaGreen hatching and odd layers vertical
                ' LightPink hatching.
                If (ist Mod 2 = 0) Then
                    dis.Stili.AttivaStileRetino(stp1.Indice)
                    cst = stp1.Riempimento.MotivoColore
                Else
                    dis.Stili.AttivaStileRetino(stp2.Indice)
                    cst = stp2.Riempimento.MotivoColore
                End If
                dis.AggiungiPoligono(dsp.Strato(ist).PoligonoStrato, String.Empty, cst)
                If (dtes) Then
                    For iv As Integer = 0 To dsp.Strato(ist).PoligonoStrato.NumVertici - 1
                        Dim pv As G2dPunto = dsp.Strato(ist).PoligonoStrato.Vertice(iv)
                        ' Vertex numbers are shifted 10 down for even layers and 10 up for odd
                        ' ones. Two layers that share a vertex therefore put their numbers on
                        ' opposite sides of it.
                        If (ist Mod 2 = 0) Then
                            pv.Sottrai(0, 10)
                        Else
                            pv.Somma(0, 10)
                        End If
                        dis.AggiungiTesto(pv, iv.ToString(), 0, G2d.Allineamento.Centrato, String.Empty, cst)
                    Next
                End If
            Next
        End If

        'falde
        If (dfalor) Then
            dis.Stili.AttivaStileTratto(std.Indice)
            dis.Stili.AttivaStileRetino(stp3.Indice)
            For ifa As Integer = 0 To dsp.NumeroFalde - 1
                ' Water tables share one oblique hatch style and are all drawn in blue.
                dis.AggiungiPoligono(dsp.Falda(ifa).PoligonoFalda, String.Empty, System.Drawing.Color.Blue)
            Next
        End If

        'centri delle superfici
        If (dsupor) Then
            dis.Stili.AttivaStileTratto(std.Indice)
            ' Each trial centre is marked with a cross of half-width 5*sca. For example, sca 0.1
            ' gives arms 0.5 long on each side.
            For ic As Integer = 0 To dsp.SuperficiScivolamento.MagliaCentri.NumeroCentri - 1
                Dim pc As G2dPunto = dsp.SuperficiScivolamento.MagliaCentri.Centro(ic)
                dis.AggiungiSegmento(pc.Traslato(-5 * sca, 0), pc.Traslato(5 * sca, 0), String.Empty, System.Drawing.Color.Black)
                dis.AggiungiSegmento(pc.Traslato(0, -5 * sca), pc.Traslato(0, 5 * sca), String.Empty, System.Drawing.Color.Black)
            Next
        End If

        'suddivisione in strisce
        If (dap IsNot Nothing) Then
            If (dsud) Then
                dis.Stili.AttivaStileTratto(std.Indice)
                dis.Stili.AttivaStileTesto(stpd.Indice)
                ' The strip polygons need analysis data, so this part is skipped when dap is
                ' Nothing, even if dsud is set.
                For isr As Integer = 0 To dap.DatiPendio.SuddivisioneTerreno.NumeroStrisce - 1
                    For ipo As Integer = 0 To dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).NumeroPoligoni - 1
                        Dim cpo As System.Drawing.Color = System.Drawing.Color.Black
                        ' Within a strip, the polygons alternate hatch styles by their index, and
                        ' the index restarts in every strip.
                        If (ipo Mod 2 = 0) Then
                            dis.Stili.AttivaStileRetino(stp1.Indice)
                            cpo = stp1.Riempimento.MotivoColore
                        Else
                            dis.Stili.AttivaStileRetino(stp2.Indice)
                            cpo = stp2.Riempimento.MotivoColore
                        End If
                        dis.AggiungiPoligono(dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).Poligono(ipo).Poligono, String.Empty, cpo)
                        dis.Stili.AttivaStileRetino(1)
                        If (dtes) Then
                            Dim tpo As String = String.Format("{0}", ipo)
                            ' The material code is added under the polygon index: "t", "t+a" or
                            ' "a". Any other material shows just the index.
                            Select Case dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).Poligono(ipo).Materiale
                                Case GeoStabilitaPendioStrisce.MaterialePoligono.Terreno
                                    tpo = String.Format("{0}{1}t", ipo, Environment.NewLine)
                                Case GeoStabilitaPendioStrisce.MaterialePoligono.TerrenoAcqua
                                    tpo = String.Format("{0}{1}t+a", ipo, Environment.NewLine)
                                Case GeoStabilitaPendioStrisce.MaterialePoligono.Acqua
                                    tpo = String.Format("{0}{1}a", ipo, Environment.NewLine)
                            End Select
                            dis.AggiungiTesto(dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).Poligono(ipo).Baricentro, tpo, 0, G2d.Allineamento.Centrato, String.Empty, System.Drawing.Color.Black)
                            For iv As Integer = 0 To dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).Poligono(ipo).Poligono.NumVertici - 1
                                Dim pv As G2dPunto = dap.DatiPendio.SuddivisioneTerreno.Striscia(isr).Poligono(ipo).Poligono.Vertice(iv)
                                ' Vertex numbers of strip polygons move 5 down in even strips and
                                ' 5 up in odd ones, by strip parity rather than polygon parity.
                                If (isr Mod 2 = 0) Then
                                    pv.Sottrai(0, 5)
                                Else
                                    pv.Somma(0, 5)
                                End If
                                dis.AggiungiTesto(pv, iv.ToString(), 0, G2d.Allineamento.Centrato, String.Empty, cpo)
                            Next
                        End If
                    Next
                Next
            End If
        End If

        'superfici e fattori di sicurezza
        If (dap IsNot Nothing AndAlso mcp <> Geo.MCalPendioEquLimite.Nessuno) Then
            ' Surfaces need both analysis data and a chosen calculation method. With Nessuno,
            ' neither surfaces nor the summary is drawn.
            dis.Stili.AttivaStileTratto(std.Indice)
            dis.Stili.AttivaStileTesto(stt.Indice)
            dis.Stili.AttivaStileRetino(0)
            ' FsMinMax fills the extremes by reference for the chosen method. A False result draws
            ' no surfaces and no summary boxes.
            If (dap.FsMinMax(mcp, isumax, fsmin, isumin, fsmax)) Then
                For isu As Integer = 0 To dap.NumeroSuperfici - 1
                    Dim fis As GeoStabilitaPendioStrisce.ForzeIncogniteSuperficie = dap.DatiSuperficie(isu).ForzeIncognite(mcp)
                    ' Only surfaces whose analysis for this method is Valida are drawn. Missing or
                    ' failed results are skipped.
                    If (fis IsNot Nothing AndAlso fis.EsitoAnalisi = GeoStabilitaPendioStrisce.EsitoAnalisiSuperficie.Valida) Then
                        Dim fs As Double = fis.FattoreDiSicurezza
                        Dim csu As System.Drawing.Color = System.Drawing.Color.LightGray
                        ' Only surfaces within 1e-6 of the minimum factor are coloured: green when
                        ' it exceeds 1, red otherwise. All others are light gray, and ties at the
                        ' minimum are all highlighted.
                        If (fs <= fsmin + 0.000001) Then
                            If (fs > 1) Then
                                csu = System.Drawing.Color.Green
                            Else
                                csu = System.Drawing.Color.Red
                            End If
                        End If
                        ' A surface with n strips gives n+1 points: the Inf0 point of each strip,
                        ' then the Inf1 point of the last strip. For example, 12 strips give 13
                        ' points.
                        Dim psu As New G2dPolilinea(dap.DatiPendio.SuperficieNumeroStrisce(isu) + 1)
                        For ist As Integer = 0 To dap.DatiPendio.SuperficieNumeroStrisce(isu) - 1
                            psu.Vertice(ist) = dap.DatiPendio.SuperficiePuntoInf0(isu, ist)
                        Next
                        ' The closing point uses strip n-1, so a surface with no strips would
                        ' index -1. Surfaces are expected to have at least one strip.
                        psu.Vertice(dap.DatiPendio.SuperficieNumeroStrisce(isu)) = dap.DatiPendio.SuperficiePuntoInf1(isu, dap.DatiPendio.SuperficieNumeroStrisce(isu) - 1)
                        dis.AggiungiPolilinea(psu, String.Empty, csu)
                        ' A circle of radius 20 marks the centre of a minimum surface only when it
                        ' came from the centre grid with a valid grid index.
                        If (fs <= fsmin + 0.000001 AndAlso _
                            dap.DatiPendio.Superficie(isu).Origine = GeoStabilitaPendioStrisce.OrigineSuperficie.MagliaCentri AndAlso _
                            dap.DatiPendio.Superficie(isu).OrigineInd1 >= 0) Then
                            Dim pce As G2dPunto = dsp.SuperficiScivolamento.MagliaCentri.Centro(dap.DatiPendio.Superficie(isu).OrigineInd1)
                            dis.AggiungiCerchio(pce, 20, String.Empty, csu)
                        End If
                    End If
                Next

                ' The summary boxes are sized from the width of the surfaces' bounding rectangle.
                ' For example, base 300 gives boxes 30 wide and 10 high, stacked at +30, +20 and
                ' +10 above its top-right corner.
                Dim rsu As G2dRett = dap.DatiPendio.SuperficiLimiti()
                Dim lca As Double = rsu.Base / 10
                Dim hca As Double = rsu.Base / 30
                Dim tca As String = "Nessun Metodo!!!"
                Select Case mcp
                    Case Geo.MCalPendioEquLimite.Fellenius
                        tca = "Fellenius"
                    Case Geo.MCalPendioEquLimite.BishopSemplificato
                        tca = "Bishop sempl."
                End Select
                ' The method name goes in the top box. A method not listed keeps the placeholder
                ' text.
                dis.AggiungiCasellaTesto(rsu.PMax.Traslato(-lca, 3 * hca), lca, hca, tca, 0, G2d.Allineamento.Centrato, _
                                         Cad.MCAdattamento.AdattaEntrambi, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Black)
                tca = String.Format("fs min: {0:N2}", fsmin)
                ' The fs min and fs max boxes turn green above 1 and red at 1 or below, matching
                ' the surface colouring.
                If (fsmin > 1) Then
                    dis.AggiungiCasellaTesto(rsu.PMax.Traslato(-lca, 2 * hca), lca, hca, tca, 0, G2d.Allineamento.Centrato, _
                                             Cad.MCAdattamento.AdattaEntrambi, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Green)
                Else
                    dis.AggiungiCasellaTesto(rsu.PMax.Traslato(-lca, 2 * hca), lca, hca, tca, 0, G2d.Allineamento.Centrato, _
                                             Cad.MCAdattamento.AdattaEntrambi, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Red)
                End If
                tca = String.Format("fs max: {0:N2}", fsmax)
                If (fsmax > 1) Then
                    dis.AggiungiCasellaTesto(rsu.PMax.Traslato(-lca, hca), lca, hca, tca, 0, G2d.Allineamento.Centrato, _
                                             Cad.MCAdattamento.AdattaEntrambi, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Green)
                Else
                    dis.AggiungiCasellaTesto(rsu.PMax.Traslato(-lca, hca), lca, hca, tca, 0, G2d.Allineamento.Centrato, _
                                             Cad.MCAdattamento.AdattaEntrambi, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Red)
                End If
            End If
        End If

    End Sub
#End Region

#Region "D3D - Punto evidenziato"
    ''' <summary>
    ''' Labels a picked point with its x, y and z in metres. The text is raised 12 size units above
    ''' the point and tied back to it.
    ''' </summary>
    Friend Sub d3d_punto_evi(ByVal pt As G3dPunto, ByVal inf As String, ByVal iele As List(Of XnaElemento))

        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)

        ' ParDouble(1) is the highlight size unit, shared with the cylinders and planes below.
        Dim delta As Double = g_dp.ParGlo(Pgl.R0).ParDouble(1)

        Dim ts As String = String.Format("x= {0:N2} [m]{3}y= {1:N2} [m]{3}z= {2:N2} [m]", pt.x / 100, pt.y / 100, pt.z / 100, Environment.NewLine)
        Dim ele As New XnaEleTesto2D(G3dPunto.Zero, String.Empty, rsca, inf)
        ele.Allineamento = G2d.Allineamento.SopraCentro
        ' Only Punto is raised, and Vertice stays on the point. For example, ParDouble(1)=5 puts
        ' the text 60 above it.
        ele.Punto = New XnaPosFissa(pt.Traslato(0, 0, 12 * delta))
        ele.Vertice = New XnaPosFissa(pt)
        ele.Testo = New XnaStrFissa(ts)
        ele.ColoreTesto = col1
        ele.ColoreSfondoTesto = colfo
        iele.Add(ele)

    End Sub

    ''' <summary>
    ''' Highlights a polyline as one cylinder per segment. The cylinders are sized by ParDouble(1)
    ''' and coloured with palette entry 19 at alpha 160. A polyline with n vertices gives n-1
    ''' cylinders, and fewer than two vertices give none.
    ''' </summary>
    Friend Sub d3D_polilinea_evi(ByVal pol As G3dPolilinea, ByVal inf As String, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento))

        Dim cils As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(19)
        Dim col As Microsoft.Xna.Framework.Color = New Microsoft.Xna.Framework.Color(cils.R, _
                                                                                        g_dp.ParGlo(Pgl.R0).ParColor(19).G, g_dp.ParGlo(Pgl.R0).ParColor(19).B, 160)

        Dim de As Double = g_dp.ParGlo(Pgl.R0).ParDouble(1)

        ' Both ends use the same size and colour, so each cylinder is uniform.
        For it As Integer = 0 To pol.NumVertici - 2
            Dim q1 As New XnaEleIVBCilindroColori(pol.Vertice(it), pol.Vertice(it + 1), de, de, col, col, _
                                                  4, 1, False, True, False, inf)
            iele.Add(q1)
        Next


    End Sub

    ''' <summary>
    ''' Highlights a polyline as a vertical band. The top edge is the polyline raised by 10 size
    ''' units and the bottom edge is the polyline itself, and d3D_piano_evi draws the band.
    ''' </summary>
    Friend Sub d3D_piano_z_evi(ByVal pol As G3dPolilinea, ByVal inf As String, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento))

        Dim de As Double = g_dp.ParGlo(Pgl.R0).ParDouble(1)

        Dim pol0 As New G3dPolilinea(pol.NumVertici)
        Dim pol1 As New G3dPolilinea(pol.NumVertici)

        For i As Integer = 0 To pol.NumVertici - 1
            ' The two edges keep the same vertex count and order, which the band needs to pair
            ' points one to one.
            pol0.Vertice(i) = pol.Vertice(i).Traslato(0, 0, 10 * de)
            pol1.Vertice(i) = pol.Vertice(i)
        Next


        d3D_piano_evi(pol0, pol1, inf, ri, iele)

    End Sub


    ''' <summary>
    ''' Draws a translucent band between two polylines with the same highlight colour as the
    ''' cylinders. Both edges are expected to have the same vertex count.
    ''' </summary>
    Friend Sub d3D_piano_evi(ByVal pol0 As G3dPolilinea, ByVal pol1 As G3dPolilinea, ByVal inf As String, ByVal ri As DBRisultati, ByVal iele As List(Of XnaElemento))
        Dim cils As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(19)
        Dim col As Microsoft.Xna.Framework.Color = New Microsoft.Xna.Framework.Color(cils.R, _
                               g_dp.ParGlo(Pgl.R0).ParColor(19).G, g_dp.ParGlo(Pgl.R0).ParColor(19).B, 160)

        Dim par As New XnaEleIVBPoli3dCollegateColori(pol0, pol1, col, col, 1, False, True, False, inf)
        iele.Add(par)

    End Sub

    ''' <summary>
    ''' Labels each segment of a polyline at its midpoint with its 3D length and its horizontal
    ''' length, both in metres.
    ''' </summary>
    Friend Sub d3d_distanze_evi(ByVal pol As G3dPolilinea, ByVal inf As String, ByVal iele As List(Of XnaElemento))
        Dim rsca As Single = System.Convert.ToSingle(g_dp.ParGlo(Pgl.R0).ParDouble(0))

        Dim col1 As Microsoft.Xna.Framework.Color
        Dim cols1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(16)
        col1 = New Microsoft.Xna.Framework.Color(cols1.R, g_dp.ParGlo(Pgl.R0).ParColor(16).G, g_dp.ParGlo(Pgl.R0).ParColor(16).B)
        Dim colfo As Microsoft.Xna.Framework.Color
        Dim cols2 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(17)
        colfo = New Microsoft.Xna.Framework.Color(cols2.R, g_dp.ParGlo(Pgl.R0).ParColor(17).G, g_dp.ParGlo(Pgl.R0).ParColor(17).B)

        For i As Integer = 0 To pol.NumVertici - 2

            Dim ps3 As G3dPunto = pol.Vertice(i)
            Dim ps3s As G3dPunto = pol.Vertice(i + 1)
            Dim ps2 As New G2dPunto(ps3.x, pol.Vertice(i).y)
            Dim ps2s As New G2dPunto(pol.Vertice(i + 1).x, pol.Vertice(i + 1).y)

            ' For example, from (0,0,0) to (300,400,1200) gives L=1300/100=13.00 and
            ' Lxy=500/100=5.00.
            Dim st As String = String.Format("L= {0:N2} [m]", G3d.DistanzaPuntoPunto(ps3, ps3s) / 100)
            st &= Environment.NewLine & String.Format("Lxy= {0:N2} [m]", G2d.DistanzaPuntoPunto(ps2, ps2s) / 100)
            Dim ele As New XnaEleTesto2D(G3dPunto.Zero, String.Empty, rsca, inf)
            Dim pp As G3dPunto = G3d.PuntoMedio(ps3, ps3s, 0.5)

            ele.Allineamento = G2d.Allineamento.SopraCentro
            ele.Punto = New XnaPosFissa(pp)
            ele.Vertice = New XnaPosFissa(pp)
            ele.Testo = New XnaStrFissa(st)
            ele.ColoreTesto = col1
            ele.ColoreSfondoTesto = colfo
            iele.Add(ele)


        Next

    End Sub


#End Region

#Region "Indici triangoli"
    ''' <summary>
    ''' Swaps the second and third index of each of the nt triangles, which reverses their winding
    ''' order. The array must hold at least 3*nt entries.
    ''' </summary>
    Private Sub ruota_ind(ByVal ind() As Integer, ByVal nt As Integer)
        For i As Integer = 0 To nt - 1
            Dim j As Integer = 3 * i
            Dim tmp As Integer = ind(j + 1)
            ind(j + 1) = ind(j + 2)
            ind(j + 2) = tmp
        Next
    End Sub

    ''' <summary>
    ''' Same swap for unsigned index arrays.
    ''' </summary>
    Private Sub ruota_ind(ByVal ind() As UInteger, ByVal nt As Integer)
        For i As Integer = 0 To nt - 1
            Dim j As Integer = 3 * i
            Dim tmp As UInteger = ind(j + 1)
            ind(j + 1) = ind(j + 2)
            ind(j + 2) = tmp
        Next
    End Sub
#End Region

#Region "D2D - Legende"
    ''' <summary>
    ''' Draws a trajectory colour legend. It has a background, a title, and nqua swatches from the
    ''' maximum at the top to the minimum at the bottom. The swatches are coloured with palette
    ''' entries 3 and 4, the two ends of the trajectory gradient.
    ''' </summary>
    Friend Sub d2D_legenda_tra(ByVal dis As ICadDisegno, ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema, _
                               ByVal vmintot As Double, ByVal vmaxtot As Double, ByVal cst As Double, ByVal colsf As System.Drawing.Color)

        ' ParInteger(4) sets the swatch count. Values below 2 still draw the maximum and minimum
        ' rows, but the background is sized for nqua rows.
        Dim nqua As Integer = g_dp.ParGlo(Pgl.R0).ParInteger(4)
        Dim hte As Double = 10
        Dim fla As Double = 1.5
        Dim fle As Double = 6
        ' Sizes scale with cst. For example, cst 2 gives swatches 30 wide, a legend 180 wide, and
        ' rows 33 apart.
        Dim lato As Double = fla * hte * cst
        Dim larle As Double = fle * lato
        Dim isttr As Integer = d2D_crea_sttr_legenda_(dis, "Traiettorie_Legenda")
        Dim istte As Integer = d2D_crea_stte_legenda_(dis, "Traiettorie_Legenda", hte, cst)

        Dim p0 As G2dPunto = G2dPunto.Zero
        p0.x += 0.5 * lato
        ' The background is drawn before the swatches, so they appear on top of it.
        d2D_legenda_sfo(dis, p0, nqua, lato, larle, isttr, colsf)

        Dim tit As String = d2D_legenda_titolo_tra_(tmc, umsis)
        If (Not String.IsNullOrEmpty(tit)) Then
            ' The title sits just above the first row. An empty title, for a kind without one, is
            ' not drawn.
            dis.AggiungiCasellaTesto(p0.Traslato(0, 0.1 * lato), larle, lato, tit, 0, G2d.Allineamento.CentroSinistra, _
                                     Cad.MCAdattamento.AdattaAltezza, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Black, istte)
        End If

        Dim c0 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(3)
        Dim c1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(4)

        ' The top row shows vmaxtot in palette entry 4, and the bottom row shows vmintot in entry
        ' 3.
        Dim txt As String = d2D_legenda_testo_(tmc, umsis, vmaxtot)
        d2D_legenda_riq(dis, p0, lato, larle, c1, txt, istte, isttr)
        p0.y -= 1.1 * lato

        ' The middle rows use coe = 1 - iq/nqua. For example, nqua 5 gives 0.8, 0.6 and 0.4
        ' between the top at 1 and the bottom at 0, and the label shows the matching value between
        ' min and max.
        For iq As Integer = 1 To nqua - 2
            Dim coe As Double = 1 - iq * 1.0 / nqua
            Dim cq As System.Drawing.Color = Col.ColoreMedio(c0, c1, System.Convert.ToSingle(coe))
            txt = d2D_legenda_testo_(tmc, umsis, vmintot + coe * (vmaxtot - vmintot))
            d2D_legenda_riq(dis, p0, lato, larle, cq, txt, istte, isttr)
            p0.y -= 1.1 * lato
        Next

        ' The minimum row is drawn after the loop.
        txt = d2D_legenda_testo_(tmc, umsis, vmintot)
        d2D_legenda_riq(dis, p0, lato, larle, c0, txt, istte, isttr)
        p0.y -= 1.1 * lato

    End Sub

    ''' <summary>
    ''' Draws the fixed two-row motion-type legend with the same layout as the other legends. Flight
    ''' uses palette entry 34 and other motion entry 35, the colours used for segments.
    ''' </summary>
    Friend Sub d2D_legenda_tra_tmot_(ByVal dis As ICadDisegno, ByVal cst As Double, ByVal colsf As System.Drawing.Color)

        Dim hte As Double = 10
        Dim fla As Double = 1.5
        Dim fle As Double = 6
        Dim lato As Double = fla * hte * cst
        Dim larle As Double = fle * lato
        Dim isttr As Integer = d2D_crea_sttr_legenda_(dis, "Traiettorie_Legenda")
        Dim istte As Integer = d2D_crea_stte_legenda_(dis, "Traiettorie_Legenda", hte, cst)

        Dim p0 As G2dPunto = G2dPunto.Zero
        p0.x += 0.5 * lato
        d2D_legenda_sfo(dis, p0, 2, lato, larle, isttr, colsf)

        Dim tit As String = String.Empty
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            tit = "Type of motion"
        Else
            tit = "Tipo di moto"
        End If
        dis.AggiungiCasellaTesto(p0.Traslato(0, 0.1 * lato), larle, lato, tit, 0, G2d.Allineamento.CentroSinistra, _
                                 Cad.MCAdattamento.AdattaAltezza, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Black, istte)

        ' The entries are read in the same order the per-segment colouring uses, so the legend
        ' matches the drawn segments.
        Dim crot As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(35)
        Dim cvol As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(34)

        Dim txt As String = String.Empty
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            txt = "flying/bouncing"
        Else
            txt = "volo/salto"
        End If
        d2D_legenda_riq(dis, p0, lato, larle, cvol, txt, istte, isttr)
        p0.y -= 1.1 * lato

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            txt = "roto-translation"
        Else
            txt = "rototraslazione"
        End If
        d2D_legenda_riq(dis, p0, lato, larle, crot, txt, istte, isttr)
        p0.y -= 1.1 * lato

    End Sub

    ''' <summary>
    ''' Draws the triangle colour legend, using ParInteger(5) rows and palette entries 5 and 6, the
    ''' triangle colour ends.
    ''' </summary>
    Friend Sub d2D_legenda_tri(ByVal dis As ICadDisegno, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, _
                               ByVal vmintot As Double, ByVal vmaxtot As Double, ByVal cst As Double, ByVal colsf As System.Drawing.Color)

        Dim nqua As Integer = g_dp.ParGlo(Pgl.R0).ParInteger(5)
        Dim hte As Double = 10
        Dim fla As Double = 1.5
        Dim fle As Double = 6
        Dim lato As Double = fla * hte * cst
        Dim larle As Double = fle * lato
        Dim isttr As Integer = d2D_crea_sttr_legenda_(dis, "Versante_Legenda")
        Dim istte As Integer = d2D_crea_stte_legenda_(dis, "Versante_Legenda", hte, cst)

        Dim p0 As G2dPunto = G2dPunto.Zero
        p0.x += 0.5 * lato
        d2D_legenda_sfo(dis, p0, nqua, lato, larle, isttr, colsf)

        Dim tit As String = d2D_legenda_titolo_tri_(tmc, umsis)
        If (Not String.IsNullOrEmpty(tit)) Then
            dis.AggiungiCasellaTesto(p0.Traslato(0, 0.1 * lato), larle, lato, tit, 0, G2d.Allineamento.CentroSinistra, _
                                     Cad.MCAdattamento.AdattaAltezza, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Black, istte)
        End If

        Dim c0 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(5)
        Dim c1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(6)

        Dim txt As String = d2D_legenda_testo_(tmc, umsis, vmaxtot)
        d2D_legenda_riq(dis, p0, lato, larle, c1, txt, istte, isttr)
        p0.y -= 1.1 * lato

        For iq As Integer = 1 To nqua - 2
            Dim coe As Double = 1 - iq * 1.0 / nqua
            Dim cq As System.Drawing.Color = Col.ColoreMedio(c0, c1, System.Convert.ToSingle(coe))
            txt = d2D_legenda_testo_(tmc, umsis, vmintot + coe * (vmaxtot - vmintot))
            d2D_legenda_riq(dis, p0, lato, larle, cq, txt, istte, isttr)
            p0.y -= 1.1 * lato
        Next

        txt = d2D_legenda_testo_(tmc, umsis, vmintot)
        d2D_legenda_riq(dis, p0, lato, larle, c0, txt, istte, isttr)
        p0.y -= 1.1 * lato

    End Sub

    ''' <summary>
    ''' Draws the isoline legend. It has a Min row, one row per level, and a Max row, totalling
    ''' nlvl+2 rows. Each level is coloured by its position between the quantity's profile minimum
    ''' and maximum.
    ''' </summary>
    Friend Sub d2D_legenda_iso(ByVal dis As ICadDisegno, ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, _
                               ByVal ri As DBRisultati, ByVal cst As Double, ByVal colsf As System.Drawing.Color)

        If (ri.cm2_da Is Nothing) Then Return
        If (ri.cm2_da.DatiTriangoli Is Nothing) Then Return

        Dim nlvl As Integer = 0
        Dim GetDatiLivello As Func(Of Integer, GeoCadutaMassi3D.DatiIsolinea)
        Dim vmin As Double = 0
        Dim vmax As Double = 0

        ' Each case sets the level count, the level accessor and the profile range together. Any
        ' other kind returns before any style is created.
        Select Case tmc
            Case ColoreTriangoli.Energia
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloEcin(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinEcin
                vmax = ri.cm2_da.DatiTriangoli.ProMaxEcin
            Case ColoreTriangoli.Velocita
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloVtr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinVtr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxVtr
            Case ColoreTriangoli.Altezza
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloHpr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinHpr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxHpr
            Case ColoreTriangoli.MassiTransitati
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumTr(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNumTr
                vmax = ri.cm2_da.DatiTriangoli.ProMaxNumTr
            Case ColoreTriangoli.MassiFermi
                nlvl = ri.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe
                GetDatiLivello = Function(i As Integer) ri.cm2_da.DatiTriangoli.IsoProfiloNumFe(i)
                vmin = ri.cm2_da.DatiTriangoli.ProMinNumFe
                vmax = ri.cm2_da.DatiTriangoli.ProMaxNumFe
            Case Else
                Return
        End Select

        Dim hte As Double = 10
        Dim fla As Double = 1.5
        Dim fle As Double = 6
        Dim lato As Double = fla * hte * cst
        Dim larle As Double = fle * lato
        Dim isttr As Integer = d2D_crea_sttr_legenda_(dis, "Isolinee_Legenda")
        Dim istte As Integer = d2D_crea_stte_legenda_(dis, "Isolinee_Legenda", hte, cst)

        Dim p0 As G2dPunto = G2dPunto.Zero
        p0.x += 0.5 * lato
        ' The background is sized for nlvl+2 rows: the Min row, the levels, and the Max row.
        d2D_legenda_sfo(dis, p0, nlvl + 2, lato, larle, isttr, colsf)

        Dim tit As String = d2D_legenda_titolo_iso_(tmc, umsis)
        If (Not String.IsNullOrEmpty(tit)) Then
            dis.AggiungiCasellaTesto(p0.Traslato(0, 0.1 * lato), larle, lato, tit, 0, G2d.Allineamento.CentroSinistra, _
                                     Cad.MCAdattamento.AdattaAltezza, G2d.MarginiRett.Zero, String.Empty, System.Drawing.Color.Black, istte)
        End If

        Dim c0 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(25)
        Dim c1 As System.Drawing.Color = g_dp.ParGlo(Pgl.R0).ParColor(26)

        ' The Min row uses palette entry 25 and the Max row entry 26, the same pair that colours
        ' the 3D isolines.
        Dim txt As String = String.Format("Min: {0}", d2D_legenda_testo_(tmc, umsis, vmin))
        d2D_legenda_riq(dis, p0, lato, larle, c0, txt, istte, isttr)
        p0.y -= 1.1 * lato

        For ilvl As Integer = 0 To nlvl - 1
            ' For example, vmin 0, vmax 2000 and level 500 give coe 0.25, so the swatch lies a
            ' quarter of the way along the gradient.
            Dim coe As Double = (GetDatiLivello(ilvl).Livello - vmin) / (vmax - vmin)
            Dim cq As System.Drawing.Color = Col.ColoreMedio(c0, c1, System.Convert.ToSingle(coe))
            txt = String.Format("{0} {1}", Char.ConvertFromUtf32(8805), d2D_legenda_testo_(tmc, umsis, GetDatiLivello(ilvl).Livello))
            d2D_legenda_riq(dis, p0, lato, larle, cq, txt, istte, isttr)
            p0.y -= 1.1 * lato
        Next

        ' The Max row is drawn after the level rows, so levels are listed in stored order between
        ' the two extremes.
        txt = String.Format("Max: {0}", d2D_legenda_testo_(tmc, umsis, vmax))
        d2D_legenda_riq(dis, p0, lato, larle, c1, txt, istte, isttr)
        p0.y -= 1.1 * lato

    End Sub

    ''' <summary>
    ''' Draws the legend background rectangle. It runs from 1.2*lato above p0 down to nqua*1.1*lato
    ''' below, with a 0.1*lato margin on each side. For example, lato 30 and nqua 5 give a top at
    ''' +36 and a bottom at -165.
    ''' </summary>
    Private Sub d2D_legenda_sfo(ByVal dis As ICadDisegno, ByVal p0 As G2dPunto, ByVal nqua As Integer, ByVal lato As Double, _
                                ByVal larle As Double, ByVal isttr As Integer, ByVal colsf As System.Drawing.Color)
        Dim pol As New G2dPoligono(4)
        ' The extra space above p0 holds the title box placed at 0.1*lato above it.
        pol.Vertice(0) = p0.Traslato(-0.1 * lato, 1.2 * lato)
        pol.Vertice(1) = p0.Traslato(-0.1 * lato, -nqua * 1.1 * lato)
        pol.Vertice(2) = p0.Traslato(larle + 0.1 * lato, -nqua * 1.1 * lato)
        pol.Vertice(3) = p0.Traslato(larle + 0.1 * lato, 1.2 * lato)
        dis.AggiungiPoligono(pol, String.Empty, colsf, isttr, 0)
    End Sub

    ''' <summary>
    ''' Draws one legend row: a lato-sized square hanging below p0, with a text box to its right.
    ''' Callers move p0 down by 1.1*lato between rows, which leaves a 0.1*lato gap.
    ''' </summary>
    Private Sub d2D_legenda_riq(ByVal dis As ICadDisegno, ByVal p0 As G2dPunto, ByVal lato As Double, ByVal larle As Double, _
                                ByVal colr As System.Drawing.Color, ByVal txt As String, ByVal istte As Integer, ByVal isttr As Integer)
        Dim pol As New G2dPoligono(4)
        ' The square spans from p0.y-lato to p0.y, so p0 marks its top-left corner.
        pol.Vertice(0) = New G2dPunto(p0.x, p0.y - lato)
        pol.Vertice(1) = New G2dPunto(p0.x + lato, p0.y - lato)
        pol.Vertice(2) = New G2dPunto(p0.x + lato, p0.y)
        pol.Vertice(3) = New G2dPunto(p0.x, p0.y)
        Dim pm As G2dPunto = G2d.PuntoMedio(pol.Vertice(1), pol.Vertice(2), 0.5)
        pm.x += 0.25 * lato
        dis.AggiungiPoligono(pol, String.Empty, colr, isttr, 0)
        ' The text starts 0.1*lato right of the square and is larle-1.1*lato wide, so it ends
        ' exactly at p0.x+larle, the legend's right edge.
        dis.AggiungiCasellaTesto(pol.Vertice(1).Traslato(0.1 * lato, 0), larle - 1.1 * lato, lato, txt, 0, G2d.Allineamento.CentroSinistra, _
                                 Cad.MCAdattamento.AdattaAltezza, G2d.MarginiRett.ACoppie(0.1 * lato, 0), String.Empty, System.Drawing.Color.Black, istte)
    End Sub

    ''' <summary>
    ''' Returns the legend title with the unit symbol from the unit system. Kinds without a case
    ''' return an empty string, and callers skip the title.
    ''' </summary>
    Private Function d2D_legenda_titolo_tra_(ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim s As String = String.Empty
        Select Case tmc
            Case ColoreTraiettorie.Velocita
                s = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
            Case ColoreTraiettorie.Energia
                s = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
            Case ColoreTraiettorie.DistanzaOrigine
                s = "Distanza da origine " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
        End Select
        Return s
    End Function

    Private Function d2D_legenda_titolo_tri_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim s As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                s = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
            Case ColoreTriangoli.Energia
                s = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
            Case ColoreTriangoli.Altezza
                s = "Altezza su profilo " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
            Case ColoreTriangoli.MassiTransitati
                s = "n° massi transitati"
            Case ColoreTriangoli.MassiFermi
                s = "n° massi fermi"
        End Select
        Return s
    End Function

    Private Function d2D_legenda_titolo_iso_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim s As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                s = "Velocità " & umsis.TestoSimbolo(UMisGrandezza.Velocita, opz.OpzioniSimbolo)
            Case ColoreTriangoli.Energia
                s = "Energia Traslazionale " & umsis.TestoSimbolo(UMisGrandezza.Energia, opz.OpzioniSimbolo)
            Case ColoreTriangoli.Altezza
                s = "Altezza su profilo " & umsis.TestoSimbolo(UMisGrandezza.Lunghezza, opz.OpzioniSimbolo)
            Case ColoreTriangoli.MassiTransitati
                s = "n° massi transitati"
            Case ColoreTriangoli.MassiFermi
                s = "n° massi fermi"
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Formats a legend value through the unit system for the chosen quantity. Kinds without a case
    ''' give an empty label.
    ''' </summary>
    Private Function d2D_legenda_testo_(ByVal tmc As ColoreTraiettorie, ByVal umsis As UMisSistema, ByVal v As Double) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim s As String = String.Empty
        Select Case tmc
            Case ColoreTraiettorie.Velocita
                s = umsis.TestoNumero(v, UMisGrandezza.Velocita, opz.OpzioniNumero)
            Case ColoreTraiettorie.Energia
                s = umsis.TestoNumero(v, UMisGrandezza.Energia, opz.OpzioniNumero)
            Case ColoreTraiettorie.DistanzaOrigine
                s = umsis.TestoNumero(v, UMisGrandezza.Lunghezza, opz.OpzioniNumero)
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Same for triangle quantities. The two block counts are shown as integers instead of going
    ''' through the unit system.
    ''' </summary>
    Private Function d2D_legenda_testo_(ByVal tmc As ColoreTriangoli, ByVal umsis As UMisSistema, ByVal v As Double) As String
        Dim opz As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        Dim s As String = String.Empty
        Select Case tmc
            Case ColoreTriangoli.Velocita
                s = umsis.TestoNumero(v, UMisGrandezza.Velocita, opz.OpzioniNumero)
            Case ColoreTriangoli.Energia
                s = umsis.TestoNumero(v, UMisGrandezza.Energia, opz.OpzioniNumero)
            Case ColoreTriangoli.Altezza
                s = umsis.TestoNumero(v, UMisGrandezza.Lunghezza, opz.OpzioniNumero)
            Case ColoreTriangoli.MassiTransitati
                ' Convert.ToInt32 rounds to the nearest even integer at .5. For example, 2.5 shows
                ' as 2 and 3.5 as 4.
                s = String.Format("{0}", System.Convert.ToInt32(v))
            Case ColoreTriangoli.MassiFermi
                s = String.Format("{0}", System.Convert.ToInt32(v))
        End Select
        Return s
    End Function

    ''' <summary>
    ''' Gets or creates the named line style for legend outlines and returns its index. Its
    ''' properties are set on every call, so an existing style with the same name is reset to these
    ''' values.
    ''' </summary>
    Private Function d2D_crea_sttr_legenda_(ByVal dis As ICadDisegno, ByVal nomest As String) As Integer
        Dim stt As CadStileTratto = Nothing
        If (Not dis.Stili.ContieneStileTratto(nomest)) Then
            stt = dis.Stili.AggiungiStileTratto(nomest, 0.1F, False)
        Else
            stt = dis.Stili.StileTratto(nomest)
        End If
        ' The style is set up with a black solid fill and a thin 0.1 line.
        stt.Tratto.Spessore = 0.1F
        stt.DimensioniStile = Cad.DimensioniStile.Annotazione
        stt.UsaRiempimento = True
        stt.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tinta
        stt.Riempimento.Colore = System.Drawing.Color.Black
        Return stt.Indice
    End Function

    ''' <summary>
    ''' Gets or creates the named legend text style and returns its index. Its height, colours,
    ''' background and border are reset on every call.
    ''' </summary>
    Private Function d2D_crea_stte_legenda_(ByVal dis As ICadDisegno, ByVal nomest As String, ByVal alt_tes As Double, ByVal cst As Double) As Integer
        ' The height is alt_tes*cst, with a floor of 0.001. For example, 10*0.05 gives 0.5, and a
        ' zero or negative cst still gives a positive height.
        Dim alt As Single = Math.Max(System.Convert.ToSingle(alt_tes * cst), 0.001F)
        Dim ste As CadStileTesto = Nothing
        If (Not dis.Stili.ContieneStileTesto(nomest)) Then
            ste = dis.Stili.AggiungiStileTesto(nomest, alt, "Arial", False)
        Else
            ste = dis.Stili.StileTesto(nomest)
        End If
        ste.DimensioniStile = Cad.DimensioniStile.Annotazione
        ste.Testo.Altezza = alt
        ste.RiempimentoTesto.Tipo = CadDatiTinta.TipoRetino.Tinta
        ste.RiempimentoTesto.Colore = System.Drawing.Color.Black
        ste.UsaSfondo = True
        ste.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Tinta
        ste.RiempimentoSfondo.Colore = System.Drawing.Color.White
        ste.UsaBordo = True
        ste.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Tinta
        ste.RiempimentoBordo.Colore = System.Drawing.Color.Black
        Return ste.Indice
    End Function
#End Region

End Module
