' Turns stored cross-section contours and segment ("concio") data into drawing geometry: section
' proxies for a CAD drawing, bitmaps and JPEG files, 2D polygons and polylines in plan and
' elevation, and single vertices in the column reference. The image path runs from
' dis_prop_sezione, which fills a fresh CadDisegno, to img_prop_sezione, which renders it, to
' file_prop_sezione, which saves it. Builders that take a segment index use its upper section
' pointer, or the lower one when supinf is 1, and read vertices through the se2_ accessors.
' CalcolaCopriferri is the only routine here that writes shared data, storing cover-adjusted
' vertex positions in the cp1_fx, cp1_fy and cp1_fz arrays.
Imports MideVan
Imports MideVan2.Materiali
Imports MideVan.Norme
Imports MideVan2.Sezioni
Imports MideVan2.Varie_Mat
Imports MideVan2.v3d
Imports MideVan2.generali
Partial Module Disegni
    ''' <summary>
    ''' Dato il puntatore della sezione inserisce nel disegno dis il disegno della sezione
    ''' </summary>
    ''' <param name="psez">Puntatore della jsezione</param>
    ''' <param name="quo">Quotatura</param>
    ''' <param name="dat">Dati</param>
    Friend Sub dis_prop_sezione(ByVal psez As Integer, ByVal dis As ICadDisegno, _
                                        ByVal quo As Boolean, ByVal dat As Boolean)
        ' Only the five listed shapes get a proxy element; any other value of se2_tipo adds
        ' nothing to the drawing.
        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare 'Rettangolare
                dis.AggiungiElemento(New PrxSezRettangolare(psez, quo, dat))
            Case FormaSezione.T_Simmetrica 'T Simmetrica
                dis.AggiungiElemento(New PrxSezTSimmetrica(psez, quo, dat))
            Case FormaSezione.T_Rovescia_Simmetrica 'T rovescia simmetrica
                dis.AggiungiElemento(New PrxSezTRovesciaSimmetrica(psez, quo, dat))
            Case FormaSezione.T_Doppia_Simmetrica 'T doppia simmetrica
                dis.AggiungiElemento(New PrxSezTDoppiaSimmetrica(psez, quo, dat))
            Case FormaSezione.Poligonale 'Poligonale
                dis.AggiungiElemento(New PrxSezPoligonale(psez, quo, dat))
        End Select
    End Sub
    ''' <summary>
    ''' Restituisce un'immagine della sezione definita dal puntatore p.
    ''' </summary>
    ''' <param name="psez">Puntatore della sezione</param>
    ''' <param name="quo">Quotatura</param>
    ''' <param name="dat">Dati</param>
    ''' <param name="dimpix">Dimensione immagine espressta in pixel</param>
    ''' <param name="colsf">Colore sfondo</param>
    ''' <returns>L'immagine</returns>
    Friend Function img_prop_sezione(ByVal psez As Integer, _
                                              ByVal quo As Boolean, ByVal dat As Boolean, _
                                              ByVal gcom As Boolean, ByVal dimpix As Integer, _
                                              ByVal colsf As Color) As Bitmap
        ' A new drawing is made on each call, so the bitmap holds only this section on the chosen
        ' background colour; dimpix goes straight to the renderer as the image size.
        Dim dis As New CadDisegno
        dis.ColoreSfondo = colsf
        dis_prop_sezione(psez, dis, quo, dat)
        Return Cad.ImmagineBitmap(dis, dimpix)
    End Function
    Friend Sub file_prop_sezione(ByVal nf As String, ByVal psez As Integer, _
                                          ByVal quo As Boolean, ByVal dat As Boolean, _
                                          ByVal gcom As Boolean, ByVal dimpix As Integer, _
                                          ByVal colsf As Color)
        Dim bm As Bitmap = img_prop_sezione(psez, quo, dat, gcom, dimpix, colsf)
        ' The Finally releases the bitmap's GDI+ resources even when Save throws, for example on
        ' an invalid path, and the exception still reaches the caller.
        Try
            bm.Save(nf, Imaging.ImageFormat.Jpeg)
        Finally
            bm.Dispose()
        End Try
    End Sub
    Friend Function poligono2d_da_sezione_(ByVal psez As Integer, ByVal pcon As Integer) As G2dPoligono
        Dim nver As Integer
        Dim pol2 As G2dPoligono
        Dim i As Integer
        ' Vertices are taken in stored order, with the section's z as the first coordinate and y
        ' as the second.
        nver = se2_nver(psez, pcon)
        pol2 = New G2dPoligono(nver)
        For i = 0 To nver - 1
            pol2.Vertice(i) = New G2dPunto(se2_zver(psez, pcon, i), se2_yver(psez, pcon, i))
        Next
        Return pol2
    End Function
    Friend Function poligono2d_da_sezione_pianta_(ByVal icon As Integer, ByVal supinf As Integer, ByVal pcont As Integer, ByVal zcentr As Double, Optional ByVal pSezI As Integer = -1) As G2dPoligono
        Dim psez As Integer
        ' The lower section is used when supinf is 1, and any other value keeps the upper one. An
        ' explicit pSezI other than -1 overrides both choices.
        psez = ESG1_elev_punSez_sup(icon)
        If supinf = 1 Then psez = ESG1_elev_punSez_inf(icon)
        If pSezI <> -1 Then psez = pSezI
        Dim nver As Integer
        Dim pol2 As G2dPoligono
        Dim i As Integer
        nver = se2_nver(psez, pcont)
        ' z0 is the midpoint of the contour's z range. With zmin 10 and zmax 50 it is 30, so for
        ' zcentr 100 a vertex at z 10 moves to 80 and one at z 50 moves to 120.
        Dim z0 As Double = (se2_zmin(psez, pcont) + se2_zmax(psez, pcont)) / 2
        pol2 = New G2dPoligono(nver)
        ' Before the shift, each vertex matches dis_vertice_sezione_pianta: y is mirrored and
        ' offset by co3_delta_x_ for the same end.
        For i = 0 To nver - 1
            ' The shift applies to the second coordinate, which holds z, so the z midpoint lands
            ' on zcentr.
            pol2.Vertice(i) = New G2dPunto(-se2_yver(psez, pcont, i) + co3_delta_x_(icon, supinf), se2_zver(psez, pcont, i)).Traslato(0, zcentr - z0)
        Next
        Return pol2
    End Function
    Friend Function poligono2d_da_sezione_prospetto_(ByVal icon As Integer, ByVal supinf As Integer, ByVal pcont As Integer, ByVal zcentr As Double) As G2dPoligono
        Dim psez As Integer
        psez = ESG1_elev_punSez_sup(icon)
        If supinf = 1 Then psez = ESG1_elev_punSez_inf(icon)
        Dim nver As Integer
        Dim pol2 As G2dPoligono
        Dim i As Integer
        nver = se2_nver(psez, pcont)
        Dim z0 As Double = (se2_zmin(psez, pcont) + se2_zmax(psez, pcont)) / 2
        pol2 = New G2dPoligono(nver)
        For i = 0 To nver - 1
            ' The vertex comes back as (-z, end elevation), so adding zcentr + z0 mirrors the
            ' section's z range about zcentr. With zmin 10, zmax 50 and z0 30, z 10 lands at
            ' zcentr + 20 and z 50 at zcentr - 20. The psez chosen above only feeds z0;
            ' dis_vertice_sezione_prospetto picks its pointer from icon and supinf on its own.
            pol2.Vertice(i) = dis_vertice_sezione_prospetto(icon, supinf, pcont, i).Traslato(zcentr + z0, 0)
        Next
        Return pol2
    End Function
    Private Function polilinea2d_da_sezione_(ByVal psez As Integer, ByVal pcon As Integer) As G2dPolilinea
        Dim nver As Integer
        Dim pol2 As G2dPolilinea
        Dim i As Integer
        nver = se2_nver(psez, pcon)
        ' One extra slot holds a copy of the first vertex so the polyline ends where it starts; a
        ' triangular contour gives four polyline vertices.
        pol2 = New G2dPolilinea(nver + 1)
        For i = 0 To nver - 1
            pol2.Vertice(i) = New G2dPunto(se2_zver(psez, pcon, i), se2_yver(psez, pcon, i))
        Next
        pol2.Vertice(nver) = pol2.Vertice(0)
        Return pol2
    End Function
    Private Function polilinea3d_da_sezione_(ByVal psez As Integer, ByVal pcon As Integer, ByVal x As Double) As G3dPolilinea
        Dim nver As Integer
        Dim pol2 As G3dPolilinea
        Dim i As Integer
        nver = se2_nver(psez, pcon)
        pol2 = New G3dPolilinea(nver + 1)
        For i = 0 To nver - 1
            ' Builds the same closed outline as polilinea2d_da_sezione_, placed in 3D at the
            ' constant first coordinate x, with z and y as the second and third coordinates.
            pol2.Vertice(i) = New G3dPunto(x, se2_zver(psez, pcon, i), se2_yver(psez, pcon, i))
        Next
        pol2.Vertice(nver) = pol2.Vertice(0)
        Return pol2
    End Function
    Sub CalcolaCopriferri(icon As Integer, icont As Integer, iver As Integer)
        Dim cprf As Double = cp1_Cprf
        Dim ivp As Integer, ivs As Integer, sopra As Integer
        Dim P0(2), P1(2), P2(2), P3(2), PI(2) As Double

        ' ivp and ivs are the neighbour indices returned by indice_ciclo_ for iver - 1 and iver +
        ' 1 over the contour's cp1_nv vertex count; with iver they give three points on the same
        ' section.
        ivp = indice_ciclo_(cp1_nv(icon, icont), iver - 1)
        ivs = indice_ciclo_(cp1_nv(icon, icont), iver + 1)

        'sezione superiore 
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 0, icont, iver), cp1_cy(icon, 0, icont, iver), cp1_cz(icon, 0, icont, iver), P0)
        ' P1 and P2 are neighbours on the upper section (index 0), while P3 is the same vertex on
        ' the lower section (index 1), pairing each vertex with its counterpart at the other end.
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 0, icont, ivp), cp1_cy(icon, 0, icont, ivp), cp1_cz(icon, 0, icont, ivp), P1)
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 0, icont, ivs), cp1_cy(icon, 0, icont, ivs), cp1_cz(icon, 0, icont, ivs), P2)
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 1, icont, iver), cp1_cy(icon, 1, icont, iver), cp1_cz(icon, 1, icont, iver), P3)
        ' PI receives the result computed from the three section points, and its third component
        ' is compared with P0's third coordinate to choose the sopra flag.
        VettoriSpazio_cond.ProdottoVettorialeDaPunti(P0, P1, P2, PI)
        If PI(2) > P0(2) Then
            sopra = 0
        Else
            sopra = 1
        End If
        ' The cover cprf is applied by PuntoInterSpazioToltoCopriferri, with sopra passed for both
        ' of its flag arguments; the point it leaves in PI is stored as the upper-end result for
        ' this vertex.
        Call PuntoInterSpazioToltoCopriferri(P0, P1, P2, P3, PI, cprf, sopra, sopra, 0, 1)
        cp1_fx(icon, 0, icont, iver) = PI(0)
        cp1_fy(icon, 0, icont, iver) = PI(1)
        cp1_fz(icon, 0, icont, iver) = PI(2)

        'sezione inferiore 
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 1, icont, iver), cp1_cy(icon, 1, icont, iver), cp1_cz(icon, 1, icont, iver), P0)
        ' The lower end repeats these steps with the sections swapped: neighbours come from index
        ' 1 and P3 from index 0, so the results go to index 1 of the cp1_f arrays.
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 1, icont, ivp), cp1_cy(icon, 1, icont, ivp), cp1_cz(icon, 1, icont, ivp), P1)
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 1, icont, ivs), cp1_cy(icon, 1, icont, ivs), cp1_cz(icon, 1, icont, ivs), P2)
        VettoriSpazio_cond.Assegna(cp1_cx(icon, 0, icont, iver), cp1_cy(icon, 0, icont, iver), cp1_cz(icon, 0, icont, iver), P3)
        VettoriSpazio_cond.ProdottoVettorialeDaPunti(P0, P1, P2, PI)
        If PI(2) > P0(2) Then
            sopra = 0
        Else
            sopra = 1
        End If
        Call PuntoInterSpazioToltoCopriferri(P0, P1, P2, P3, PI, cprf, sopra, sopra, 0, 1)
        cp1_fx(icon, 1, icont, iver) = PI(0)
        cp1_fy(icon, 1, icont, iver) = PI(1)
        cp1_fz(icon, 1, icont, iver) = PI(2)

    End Sub
    Sub CalcolaCopriferriFond(iver As Integer)
        Dim cprf As Double = cp1_Cprf
    End Sub
    ''' <summary>
    ''' Dati icon, supinf, pcont e pver restituisce il vertice pver del contorno pcont della sezione sup o inf
    ''' (definita nel vettore Punti Sezione con supinf=0,1) del concio icon nel sistema di riferimento 
    ''' Colonna
    ''' </summary>
    Friend Function dis_vertice_sezione(ByVal icon As Integer, ByVal supinf As Integer, ByVal pcont As Integer, ByVal pver As Integer) As G2dPunto
        Dim pcon As Integer, y As Double
        Dim pv As G2dPunto
        Dim zmax As Double, zmin As Double
        ' The vertex's height is the segment's end elevation from co3_estremi_z, zmin for the
        ' upper section and zmax for the lower one, and not a coordinate of the section itself.
        co3_estremi_z(icon, zmin, zmax)
        pcon = ESG1_elev_punSez_sup(icon)
        Dim iz As Double = zmin
        If supinf = 1 Then
            pcon = ESG1_elev_punSez_inf(icon)
            iz = zmax
        End If
        Dim dx As Double = co3_delta_x_(icon, supinf)
        ' The horizontal position mirrors the section's y and offsets it by co3_delta_x_ for the
        ' same end; with y 0.3 and dx 1.0 the point sits at 0.7.
        y = -se2_yver(pcon, pcont, pver) + dx
        pv = New G2dPunto(y, iz)
        Return pv
    End Function

    Friend Function dis_vertice_sezione_pianta(ByVal icon As Integer, ByVal supinf As Integer, ByVal pcont As Integer, ByVal pver As Integer) As G2dPunto
        Dim pcon As Integer, y As Double
        Dim pv As G2dPunto
        pcon = ESG1_elev_punSez_sup(icon)
        If supinf = 1 Then
            pcon = ESG1_elev_punSez_inf(icon)
        End If
        ' Unlike dis_vertice_sezione, the second coordinate is the vertex's own z, which gives a
        ' plan view of the contour.
        Dim z As Double = se2_zver(pcon, pcont, pver)
        Dim dx As Double = co3_delta_x_(icon, supinf)
        y = -se2_yver(pcon, pcont, pver) + dx
        pv = New G2dPunto(y, z)
        Return pv
    End Function

    Friend Function dis_vertice_sezione_prospetto(ByVal icon As Integer, ByVal supinf As Integer, ByVal pcont As Integer, ByVal pver As Integer) As G2dPunto
        Dim pcon As Integer
        Dim pv As G2dPunto
        Dim zmax As Double, zmin As Double
        co3_estremi_z(icon, zmin, zmax)
        pcon = ESG1_elev_punSez_sup(icon)
        Dim yy As Double = zmin
        If supinf = 1 Then
            pcon = ESG1_elev_punSez_inf(icon)
            yy = zmax
        End If
        Dim z1 As Double = se2_zver(pcon, pcont, pver)
        ' Elevation view: the section's z is mirrored onto the horizontal axis, and the height is
        ' the segment's zmin or zmax, as in dis_vertice_sezione.
        pv = New G2dPunto(-z1, yy)
        Return pv
    End Function
    Friend Function dis_punto_mur_0_() As G2dPunto
        Dim x As Double
        Dim y As Double
        ' co3_punto_0_ receives y in its first argument and x in its second, and the point is
        ' returned as (x, y); the three functions below use the same swap.
        Call co3_punto_0_(y, x)
        Return New G2dPunto(x, y)
    End Function
    Friend Function dis_punto_mur_1_() As G2dPunto
        Dim x As Double
        Dim y As Double
        Call co3_punto_1_(y, x)
        Return New G2dPunto(x, y)
    End Function
    Friend Function dis_punto_mur_2_() As G2dPunto
        Dim x As Double
        Dim y As Double
        Call co3_punto_2_(y, x)
        Return New G2dPunto(x, y)
    End Function
    Friend Function dis_punto_mur_3_() As G2dPunto
        Dim x As Double
        Dim y As Double
        Call co3_punto_3_(y, x)
        Return New G2dPunto(x, y)
    End Function
    Friend Function dis_contorno_fondazione_() As G2dPunto()
        ' p(6) declares seven elements, indices 0 to 6, so the outline has seven points.
        Dim p(6) As G2dPunto
        Dim i As Integer
        For i = 0 To p.Length - 1
            ' Each point takes x from cp2_cx and its second coordinate from cp2_cz, both at column
            ' 0, so the outline lies in the x-z plane.
            p(i).x = cp2_cx(i, 0)
            p(i).y = cp2_cz(i, 0)
        Next
        Return p
    End Function
End Module
