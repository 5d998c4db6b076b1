' Provides operations on a triangle mesh and on several capped lists that all live as shared state
' of the DBGeoMassi partial class. The mesh is held in parallel arrays: coordinates indexed by
' vertex, a flat index list read in triples, and per-triangle adjacency, terrain and forest arrays
' indexed by index position divided by three. db3_modella_rilevato drives the rp3_ refinement
' routines in a fixed order, then moves vertices, assigns terrain types and clears contour data.
' The db3_aggiungi_ methods check a count limit before delegating to bo3_, sc3_ and se3_ routines.
' The ve3_ methods measure the mesh, query a triangle's vertices and edges, find a surface height
' under a planar point, and write terrain or forest codes per triangle.
Option Compare Text

Imports IS_MideVanBase
Imports IS_MideVanCond03
Imports IS_MideVanExtra


Partial Class DBGeoMassi

    ''' <summary>
    ''' Returns False only when a refinement pass returns 1 or 2; every other path, including
    ''' missing adjacency, leaves the result True. Rilevato refinement always runs before fossato
    ''' refinement, and fossato is skipped once rilevato fails.
    ''' </summary>
    Friend Function db3_modella_rilevato(irp As Integer, usaimsril As Boolean, usaimsfos As Boolean, ByVal nim As Integer, appter As Boolean, ies As MideVan.IMsgEsecuzione) As Boolean

        ' Clamps the pass count to the range 0 to 10, so nim = 15 gives 10 passes and nim = -2
        ' gives none.
        nim = Math.Max(0, nim)
        nim = Math.Min(nim, 10)

        db3_modella_rilevato = True

        If usaimsril OrElse usaimsfos Then
            If nim > 0 Then
                ' A nonzero ve2_adi blocks refinement and only posts an error. The function still
                ' returns True, so terrain assignment below can still run.
                If ve2_adi <> 0 Then
                    ' The comparison ignores case, so "EN" or "En" also selects English; any other
                    ' language code gets the Italian text.
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        ies.MsgAscoltatore.Messaggio("The adjacency information for the triangle mesh is not available. Can not refine the mesh.", MideVan.Msg.TipoMessaggio.Errore)
                    Else
                        ies.MsgAscoltatore.Messaggio("Informazioni sull'adiacenza della mesh di triangoli non disponibile. Non posso infittire la mesh.", MideVan.Msg.TipoMessaggio.Errore)
                    End If
                    ' Lets the UI process pending messages so the error is shown before work
                    ' continues.
                    Application.DoEvents()
                Else
                    Dim iq, ir As Integer
                    If usaimsril Then
                        If db3_modella_rilevato Then
                            For iq = 0 To nim - 1
                                ' Each pass calls the refinement again on the result of the
                                ' previous pass. ParDouble(2) and ParDouble(3) are passed through
                                ' unchanged on every pass.
                                ir = rp3_infittisci_tri_rilevato_(irp, g_dp.ParGlo(0).ParDouble(2), g_dp.ParGlo(0).ParDouble(3))
                                If ir = 1 OrElse ir = 2 Then
                                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                                        ies.MsgAscoltatore.Messaggio("Reached the maximum number of vertices/triangles.", MideVan.Msg.TipoMessaggio.Errore)
                                    Else
                                        ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di vertici/triangoli.", MideVan.Msg.TipoMessaggio.Errore)
                                    End If
                                    Application.DoEvents()
                                    ' Setting the result False here also skips the fossato loop,
                                    ' because that loop first checks the function result.
                                    db3_modella_rilevato = False
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                    If usaimsfos Then
                        ' Uses the same pass count and the same two parameters as the rilevato
                        ' loop above.
                        If db3_modella_rilevato Then
                            For iq = 0 To nim - 1
                                ir = rp3_infittisci_tri_fossato_(irp, g_dp.ParGlo(0).ParDouble(2), g_dp.ParGlo(0).ParDouble(3))
                                If ir = 1 OrElse ir = 2 Then
                                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                                        ies.MsgAscoltatore.Messaggio("Reached the maximum number of vertices/triangles.", MideVan.Msg.TipoMessaggio.Errore)
                                    Else
                                        ies.MsgAscoltatore.Messaggio("Raggiunto il numero massimo di vertici/triangoli.", MideVan.Msg.TipoMessaggio.Errore)
                                    End If
                                    Application.DoEvents()
                                    db3_modella_rilevato = False
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If

        If db3_modella_rilevato Then
            ' Vertices are moved only when a refinement was requested and adjacency was available,
            ' not merely when nim > 0.
            If nim > 0 AndAlso ve2_adi = 0 Then
                If usaimsril Then
                    rp3_trasla_vertici_su_rilevato(irp)
                End If
                If usaimsfos Then
                    rp3_trasla_vertici_su_fossato(irp)
                End If
            End If
            ' Assigns terrain types on both sides even when only one kind of refinement was
            ' requested or none was.
            If appter Then
                rp3_assegna_tipiterreno_su_rilevato(irp)
                rp3_assegna_tipiterreno_su_fossato(irp)
            End If
        End If

        ' Contours are cleared whenever refinement could run, even when a pass hit the limit and
        ' the function returns False.
        If usaimsril OrElse usaimsfos Then
            If nim > 0 AndAlso ve2_adi = 0 Then
                db3_svuota_isoipse()
            End If
        End If

    End Function

    ''' <summary>
    ''' Returns 1 without adding anything once 30 items exist; otherwise returns 0 after
    ''' bo3_aggiungi_boa.
    ''' </summary>
    Friend Function db3_aggiungi_boa() As Integer
        db3_aggiungi_boa = 0
        If bo2_nro >= 30 Then
            db3_aggiungi_boa = 1
            Exit Function
        End If
        bo3_aggiungi_boa()
    End Function

    Friend Sub db3_elimina_boa(ind As Integer)
        bo3_elimina_boa(ind)
    End Sub

    Friend Sub db3_svuota_boe()
        bo3_svuota_boe()
    End Sub

    ''' <summary>
    ''' Same pattern as db3_aggiungi_boa with a cap of 100: returns 1 when full, otherwise 0 after
    ''' adding.
    ''' </summary>
    Friend Function db3_aggiungi_sezione() As Integer
        db3_aggiungi_sezione = 0
        If sc2_nro >= 100 Then
            db3_aggiungi_sezione = 1
            Exit Function
        End If
        sc3_aggiungi_sezione()
    End Function

    ''' <summary>
    ''' Places nele sections along each segment of a polyline and returns the total added. With
    ''' fewer than two usable points, or nele &lt; 1, no segment is processed and the result is 0.
    ''' </summary>
    Friend Function db3_aggiungi_sezioni(ptx() As Double, pty() As Double, nele As Integer) As Integer
        ' Extra entries in the longer array are ignored, so 5 x values and 3 y values give a
        ' polyline of 3 points and 2 segments.
        Dim iptx As Integer = Math.Min(ptx.Length, pty.Length)
        If iptx >= 1 AndAlso nele >= 1 Then
            db3_aggiungi_sezioni = 0
            Dim i As Integer
            For i = 0 To iptx - 2
                ' The first segment keeps its start point. Later segments start one step in, so
                ' their shared vertex is not placed twice.
                If i = 0 OrElse nele <= 1 Then
                    db3_aggiungi_sezioni += db3_aggiungi_sezioni(ptx(i), pty(i), ptx(i + 1), pty(i + 1), nele)
                Else
                    Dim p0, p1 As MideVan.G2dPunto
                    p0 = New MideVan.G2dPunto(ptx(i), pty(i))
                    p1 = New MideVan.G2dPunto(ptx(i + 1), pty(i + 1))
                    Dim v01 As New MideVan.G2dVettore(p0, p1)
                    ' Example: for a segment 10 long with nele = 3, the start moves 10/3 ≈ 3.33
                    ' forward. The call below then spaces 3 sections over the remaining 6.67, at
                    ' about 3.33, 6.67 and 10 from the original start.
                    v01 *= 1.0R / nele
                    p0 += v01
                    db3_aggiungi_sezioni += db3_aggiungi_sezioni(p0.x, p0.y, p1.x, p1.y, nele)
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Spreads up to nele sections evenly from (x0, y0) to (x1, y1), each with the full segment
    ''' vector v01 scaled as its direction, and returns how many were added.
    ''' </summary>
    Friend Function db3_aggiungi_sezioni(x0 As Double, y0 As Double, x1 As Double, y1 As Double, nele As Integer) As Integer
        db3_aggiungi_sezioni = 0

        ' Caps the request at the free space under the limit of 100. With sc2_nro = 98 and nele =
        ' 5, only 2 are added; with a full list nele becomes 0 and the function returns 0.
        nele = Math.Min(nele, 100 - sc2_nro)

        If nele <= 0 Then Exit Function

        Dim p0, p1 As MideVan.G2dPunto
        p0 = New MideVan.G2dPunto(x0, y0)
        p1 = New MideVan.G2dPunto(x1, y1)

        Dim v01 As New MideVan.G2dVettore(p0, p1)

        ' A single section goes at the segment midpoint and keeps the full unscaled segment
        ' vector.
        If nele = 1 Then
            Dim pm As MideVan.G2dPunto
            pm = MideVan.G2d.PuntoMedio(p0, p1, 0.5R)
            sc3_aggiungi_sezione(pm, v01)
        Else

            ' Dividing by nele - 1 puts sections at both ends. For nele = 3 on a segment 10 long,
            ' they fall at 0, 5 and 10.
            v01 *= 1.0R / (nele - 1)

            Dim i As Integer

            For i = 0 To nele - 1
                sc3_aggiungi_sezione(p0, v01)
                p0 += v01
            Next

        End If

        ' Reports the capped count, which can be less than the requested nele.
        db3_aggiungi_sezioni = nele

    End Function

    Friend Sub db3_elimina_sezione(ind As Integer)
        sc3_elimina_sezione(ind)
    End Sub

    Friend Sub db3_svuota_sezioni()
        sc3_svuota_sezioni()
    End Sub

    ''' <summary>
    ''' Polyline selections are capped at 100; returns 1 when full, otherwise 0 after adding.
    ''' </summary>
    Friend Function db3_aggiungi_selezione_polilinea() As Integer
        db3_aggiungi_selezione_polilinea = 0
        If se2_l2d_nro >= 100 Then
            db3_aggiungi_selezione_polilinea = 1
            Exit Function
        End If
        se3_l2d_aggiungi()
    End Function

    Friend Sub db3_elimina_selezione_polilinea(ind As Integer)
        se3_l2d_elimina(ind)
    End Sub

    Friend Sub db3_svuota_selezioni_polilinea()
        se3_l2d_svuota()
    End Sub

    ''' <summary>
    ''' Polygon selections are capped at 100; returns 1 when full, otherwise 0 after adding.
    ''' </summary>
    Friend Function db3_aggiungi_selezione_poligono() As Integer
        db3_aggiungi_selezione_poligono = 0
        If se2_a2d_nro >= 100 Then
            db3_aggiungi_selezione_poligono = 1
            Exit Function
        End If
        se3_a2d_aggiungi()
    End Function

    Friend Sub db3_elimina_selezione_poligono(ind As Integer)
        se3_a2d_elimina(ind)
    End Sub

    Friend Sub db3_svuota_selezioni_poligono()
        se3_a2d_svuota()
    End Sub

    ''' <summary>
    ''' Resets the four corner values and empties each polygon selection. Polyline selections are
    ''' left untouched.
    ''' </summary>
    Friend Sub db3_svuota_selezioni()
        se2_p2d_x0 = 0.0R
        se2_p2d_y0 = 0.0R
        se2_p2d_x1 = 0.0R
        se2_p2d_y1 = 0.0R

        Dim ia2d As Integer
        ' The vertices of each polygon are cleared before the count is zeroed, because this loop
        ' reads se2_a2d_nro as its bound.
        For ia2d = 0 To se2_a2d_nro - 1
            se3_a2d_svuota_vertici(ia2d)
        Next

        se2_a2d_nro = 0
    End Sub

    ''' <summary>
    ''' Scans every vertex for the x range. With fewer than two vertices, both outputs stay 0.
    ''' </summary>
    Friend Sub ve3_x_minmax(ByRef xmin As Double, ByRef xmax As Double)
        xmin = 0.0R
        xmax = 0.0R

        If ve2_nro - 1 <= 0 Then Exit Sub

        xmin = ve2_x(0)
        xmax = xmin

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            xmin = Math.Min(ve2_x(l), xmin)
            xmax = Math.Max(ve2_x(l), xmax)
        Next

    End Sub

    ''' <summary>
    ''' Same scan as ve3_x_minmax, applied to y.
    ''' </summary>
    Friend Sub ve3_y_minmax(ByRef ymin As Double, ByRef ymax As Double)
        ymin = 0.0R
        ymax = 0.0R

        If ve2_nro - 1 <= 0 Then Exit Sub

        ymin = ve2_y(0)
        ymax = ymin

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            ymin = Math.Min(ve2_y(l), ymin)
            ymax = Math.Max(ve2_y(l), ymax)
        Next

    End Sub

    ''' <summary>
    ''' Same scan as ve3_x_minmax, applied to z; fewer than two vertices give 0 and 0.
    ''' </summary>
    Friend Sub ve3_z_minmax(ByRef zmin As Double, ByRef zmax As Double)
        zmin = 0.0R
        zmax = 0.0R

        If ve2_nro - 1 <= 0 Then Exit Sub

        zmin = ve2_z(0)
        zmax = zmin

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            zmin = Math.Min(ve2_z(l), zmin)
            zmax = Math.Max(ve2_z(l), zmax)
        Next

    End Sub

    ''' <summary>
    ''' Picks the vertex with the smallest x, breaking ties by the smallest y. For (1,5), (1,2),
    ''' (3,0) it returns index 1. Because the comparisons are strict, the first such vertex wins on
    ''' an exact tie.
    ''' </summary>
    Friend Function ve3_indice_sinsot_() As Integer
        ve3_indice_sinsot_ = -1

        If ve2_nro < 0 Then Exit Function

        ve3_indice_sinsot_ = 0

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            If ve2_x(l) < ve2_x(ve3_indice_sinsot_) Then
                ve3_indice_sinsot_ = l
            ElseIf ve2_x(l) = ve2_x(ve3_indice_sinsot_) Then
                If ve2_y(l) < ve2_y(ve3_indice_sinsot_) Then
                    ve3_indice_sinsot_ = l
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Picks the largest x, with ties broken by the smallest y.
    ''' </summary>
    Friend Function ve3_indice_dessot_() As Integer
        ve3_indice_dessot_ = -1

        If ve2_nro < 0 Then Exit Function

        ve3_indice_dessot_ = 0

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            If ve2_x(l) > ve2_x(ve3_indice_dessot_) Then
                ve3_indice_dessot_ = l
            ElseIf ve2_x(l) = ve2_x(ve3_indice_dessot_) Then
                If ve2_y(l) < ve2_y(ve3_indice_dessot_) Then
                    ve3_indice_dessot_ = l
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Picks the smallest x, with ties broken by the largest y.
    ''' </summary>
    Friend Function ve3_indice_sinsop_() As Integer
        ve3_indice_sinsop_ = -1

        If ve2_nro < 0 Then Exit Function

        ve3_indice_sinsop_ = 0

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            If ve2_x(l) < ve2_x(ve3_indice_sinsop_) Then
                ve3_indice_sinsop_ = l
            ElseIf ve2_x(l) = ve2_x(ve3_indice_sinsop_) Then
                If ve2_y(l) > ve2_y(ve3_indice_sinsop_) Then
                    ve3_indice_sinsop_ = l
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Picks the largest x, with ties broken by the largest y.
    ''' </summary>
    Friend Function ve3_indice_dessop_() As Integer
        ve3_indice_dessop_ = -1

        If ve2_nro < 0 Then Exit Function

        ve3_indice_dessop_ = 0

        Dim l As Integer
        For l = 1 To ve2_nro - 1
            If ve2_x(l) > ve2_x(ve3_indice_dessop_) Then
                ve3_indice_dessop_ = l
            ElseIf ve2_x(l) = ve2_x(ve3_indice_dessop_) Then
                If ve2_y(l) > ve2_y(ve3_indice_dessop_) Then
                    ve3_indice_dessop_ = l
                End If
            End If
        Next

    End Function

    ''' <summary>
    ''' Multiplies all three coordinates by cs about the origin, so cs = 2 doubles every distance
    ''' and cs = 0 collapses the mesh to the origin.
    ''' </summary>
    Friend Sub ve3_scala_vertici(cs As Double)

        Dim l As Integer
        For l = 0 To ve2_nro - 1
            ve2_x(l) = cs * ve2_x(l)
            ve2_y(l) = cs * ve2_y(l)
            ve2_z(l) = cs * ve2_z(l)
        Next

    End Sub

    Friend Function ve3_punto_(ipt As Integer) As MideVan.G3dPunto
        ve3_punto_ = New MideVan.G3dPunto(ve2_x(ipt), ve2_y(ipt), ve2_z(ipt))
    End Function

    ''' <summary>
    ''' Scales the returned copy only; the stored coordinates keep their values.
    ''' </summary>
    Friend Function ve3_punto_(ipt As Integer, coe As Double) As MideVan.G3dPunto
        ve3_punto_ = New MideVan.G3dPunto(coe * ve2_x(ipt), coe * ve2_y(ipt), coe * ve2_z(ipt))
    End Function

    ''' <summary>
    ''' Reads the index list in triples; leftover indices beyond a multiple of three are ignored.
    ''' With no triangle the result is the default 0; otherwise it starts at infinity so the first
    ''' edge sets it.
    ''' </summary>
    Friend Function ve3_tot_latomin_() As Double
        Dim ntri As Integer = ve2_nind \ 3

        If ntri < 1 Then Exit Function

        ve3_tot_latomin_ = Double.PositiveInfinity

        Dim l As Integer
        For l = 0 To ntri - 1
            Dim p0 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l))
            Dim p1 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 1))
            Dim p2 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 2))
            ve3_tot_latomin_ = Math.Min(ve3_tot_latomin_, MideVan.G3d.DistanzaPuntoPunto(p0, p1))
            ve3_tot_latomin_ = Math.Min(ve3_tot_latomin_, MideVan.G3d.DistanzaPuntoPunto(p1, p2))
            ve3_tot_latomin_ = Math.Min(ve3_tot_latomin_, MideVan.G3d.DistanzaPuntoPunto(p2, p0))
        Next

    End Function

    ''' <summary>
    ''' Same loop as ve3_tot_latomin_ taking the maximum, starting from 0; an empty mesh returns 0.
    ''' </summary>
    Friend Function ve3_tot_latomax_() As Double
        Dim ntri As Integer = ve2_nind \ 3

        If ntri < 1 Then Exit Function

        ve3_tot_latomax_ = 0.0R

        Dim l As Integer
        For l = 0 To ntri - 1
            Dim p0 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l))
            Dim p1 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 1))
            Dim p2 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 2))
            ve3_tot_latomax_ = Math.Max(ve3_tot_latomax_, MideVan.G3d.DistanzaPuntoPunto(p0, p1))
            ve3_tot_latomax_ = Math.Max(ve3_tot_latomax_, MideVan.G3d.DistanzaPuntoPunto(p1, p2))
            ve3_tot_latomax_ = Math.Max(ve3_tot_latomax_, MideVan.G3d.DistanzaPuntoPunto(p2, p0))
        Next

    End Function

    ''' <summary>
    ''' Averages over 3 * ntri edges, so an edge shared by two triangles counts twice. Two triangles
    ''' with edge sums 12 and 18 give 30 / 6 = 5.
    ''' </summary>
    Friend Function ve3_tot_latomed_() As Double
        Dim ntri As Integer = ve2_nind \ 3

        If ntri < 1 Then Exit Function

        ve3_tot_latomed_ = 0.0R

        Dim l As Integer
        For l = 0 To ntri - 1
            Dim p0 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l))
            Dim p1 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 1))
            Dim p2 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 2))
            ve3_tot_latomed_ += MideVan.G3d.DistanzaPuntoPunto(p0, p1)
            ve3_tot_latomed_ += MideVan.G3d.DistanzaPuntoPunto(p1, p2)
            ve3_tot_latomed_ += MideVan.G3d.DistanzaPuntoPunto(p2, p0)
        Next

        ve3_tot_latomed_ /= 3.0R * ntri

    End Function

    ''' <summary>
    ''' Sums half the absolute value of AreaTriangolo2 for each triangle, so vertex order does not
    ''' change the sign.
    ''' </summary>
    Friend Function ve3_tot_area_() As Double
        Dim ntri As Integer = ve2_nind \ 3

        If ntri < 1 Then Exit Function

        ve3_tot_area_ = 0.0R

        Dim l As Integer
        For l = 0 To ntri - 1
            Dim p0 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l))
            Dim p1 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 1))
            Dim p2 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 2))
            ve3_tot_area_ += 0.5R * Math.Abs(MideVan.G3d.AreaTriangolo2(p0, p1, p2))
        Next

    End Function

    ''' <summary>
    ''' Same as ve3_tot_area_ but only counts triangles whose terrain code equals ttr. With no
    ''' matches the result is 0.
    ''' </summary>
    Friend Function ve3_tot_area_tter_(ttr As Integer) As Double
        Dim ntri As Integer = ve2_nind \ 3

        If ntri < 1 Then Exit Function

        ve3_tot_area_tter_ = 0.0R

        Dim l As Integer
        For l = 0 To ntri - 1
            If ve2_iter(l) = ttr Then
                Dim p0 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l))
                Dim p1 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 1))
                Dim p2 As MideVan.G3dPunto = ve3_punto_(ve2_ind(3 * l + 2))
                ve3_tot_area_tter_ += 0.5R * Math.Abs(MideVan.G3d.AreaTriangolo2(p0, p1, p2))
            End If
        Next

    End Function

    ''' <summary>
    ''' Reads the adjacency entry for side ilat of triangle itri. After Mod 3, any remainder other
    ''' than 0 or 1, including a negative one, reads ve2_adi2t.
    ''' </summary>
    Friend Function ve3_adi_tri_(itri As Integer, ilat As Integer) As Integer
        ilat = ilat Mod 3
        If ilat = 0 Then
            ve3_adi_tri_ = ve2_adi0t(itri)
        ElseIf ilat = 1 Then
            ve3_adi_tri_ = ve2_adi1t(itri)
        Else
            ve3_adi_tri_ = ve2_adi2t(itri)
        End If
    End Function

    ''' <summary>
    ''' Writes the adjacency entry; a negative ilat leaves Mod 3 negative and nothing is written.
    ''' </summary>
    Friend Sub ve3_adi_tri(itri As Integer, ilat As Integer, ind As Integer)
        ilat = ilat Mod 3
        If ilat = 0 Then
            ve2_adi0t(itri) = ind
        ElseIf ilat = 1 Then
            ve2_adi1t(itri) = ind
        ElseIf ilat = 2 Then
            ve2_adi2t(itri) = ind
        End If
    End Sub

    Friend Function ve3_adi_lat_(itri As Integer, ilat As Integer) As Integer
        ilat = ilat Mod 3
        If ilat = 0 Then
            ve3_adi_lat_ = ve2_adi0l(itri)
        ElseIf ilat = 1 Then
            ve3_adi_lat_ = ve2_adi1l(itri)
        Else
            ve3_adi_lat_ = ve2_adi2l(itri)
        End If
    End Function

    ''' <summary>
    ''' The stored value is also reduced Mod 3, so ind = 4 is stored as 1.
    ''' </summary>
    Friend Sub ve3_adi_lat(itri As Integer, ilat As Integer, ind As Integer)
        ilat = ilat Mod 3
        ind = ind Mod 3
        If ilat = 0 Then
            ve2_adi0l(itri) = ind
        ElseIf ilat = 1 Then
            ve2_adi1l(itri) = ind
        ElseIf ilat = 2 Then
            ve2_adi2l(itri) = ind
        End If
    End Sub

    ''' <summary>
    ''' Writes the midpoint of two vertices into the three ByRef outputs.
    ''' </summary>
    Friend Sub ve3_medio(i0 As Integer, i1 As Integer, ByRef xm As Double, ByRef ym As Double, ByRef zm As Double)
        xm = (ve2_x(i0) + ve2_x(i1)) / 2.0R
        ym = (ve2_y(i0) + ve2_y(i1)) / 2.0R
        zm = (ve2_z(i0) + ve2_z(i1)) / 2.0R
    End Sub

    ''' <summary>
    ''' Writes the centroid of three vertices, the plain average of their coordinates.
    ''' </summary>
    Friend Sub ve3_medio(i0 As Integer, i1 As Integer, i2 As Integer, ByRef xm As Double, ByRef ym As Double, ByRef zm As Double)
        xm = (ve2_x(i0) + ve2_x(i1) + ve2_x(i2)) / 3.0R
        ym = (ve2_y(i0) + ve2_y(i1) + ve2_y(i2)) / 3.0R
        zm = (ve2_z(i0) + ve2_z(i1) + ve2_z(i2)) / 3.0R
    End Sub

    ''' <summary>
    ''' Returns the product of the edge vectors p0→p1 and p0→p2 without normalising it; the
    ''' intersection routines call Versore on it before use.
    ''' </summary>
    Friend Function ve3_normale_(i0 As Integer, i1 As Integer, i2 As Integer) As MideVan.G3dVettore
        Dim p0, p1, p2 As MideVan.G3dPunto
        p0 = ve3_punto_(i0)
        p1 = ve3_punto_(i1)
        p2 = ve3_punto_(i2)
        Dim v01, v02 As MideVan.G3dVettore
        v01 = New MideVan.G3dVettore(p0, p1)
        v02 = New MideVan.G3dVettore(p0, p2)
        ve3_normale_ = v01.ProdVett(v02)
    End Function

    Friend Function ve3_dist_min_(i0 As Integer, i1 As Integer, i2 As Integer) As Double

        ' distanza minore

        Dim pi0 As MideVan.G3dPunto = ve3_punto_(i0)
        Dim pi1 As MideVan.G3dPunto = ve3_punto_(i1)
        Dim pi2 As MideVan.G3dPunto = ve3_punto_(i2)
        Dim d01 As Double = MideVan.G3d.DistanzaPuntoPunto(pi0, pi1)
        Dim d12 As Double = MideVan.G3d.DistanzaPuntoPunto(pi1, pi2)
        Dim d20 As Double = MideVan.G3d.DistanzaPuntoPunto(pi2, pi0)

        ve3_dist_min_ = Math.Min(d01, d12)
        ve3_dist_min_ = Math.Min(ve3_dist_min_, d20)

    End Function

    ''' <summary>
    ''' Returns 0, 1 or 2 for the shortest of sides 0-1, 1-2 and 2-0. Strict comparisons keep the
    ''' earlier side on ties, so d01 = 3, d12 = 2, d20 = 2 gives 1.
    ''' </summary>
    Friend Function ve3_ind_min_(i0 As Integer, i1 As Integer, i2 As Integer) As Integer

        ' distanza minore

        Dim pi0 As MideVan.G3dPunto = ve3_punto_(i0)
        Dim pi1 As MideVan.G3dPunto = ve3_punto_(i1)
        Dim pi2 As MideVan.G3dPunto = ve3_punto_(i2)
        Dim d01 As Double = MideVan.G3d.DistanzaPuntoPunto(pi0, pi1)
        Dim d12 As Double = MideVan.G3d.DistanzaPuntoPunto(pi1, pi2)
        Dim d20 As Double = MideVan.G3d.DistanzaPuntoPunto(pi2, pi0)

        Dim d As Double = d01

        ve3_ind_min_ = 0

        If d > d12 Then
            d = d12
            ve3_ind_min_ = 1
        End If

        If d > d20 Then
            d = d20
            ve3_ind_min_ = 2
        End If

    End Function

    Friend Function ve3_dist_max_(i0 As Integer, i1 As Integer, i2 As Integer) As Double

        ' distanza maggiore

        Dim pi0 As MideVan.G3dPunto = ve3_punto_(i0)
        Dim pi1 As MideVan.G3dPunto = ve3_punto_(i1)
        Dim pi2 As MideVan.G3dPunto = ve3_punto_(i2)
        Dim d01 As Double = MideVan.G3d.DistanzaPuntoPunto(pi0, pi1)
        Dim d12 As Double = MideVan.G3d.DistanzaPuntoPunto(pi1, pi2)
        Dim d20 As Double = MideVan.G3d.DistanzaPuntoPunto(pi2, pi0)

        ve3_dist_max_ = Math.Max(d01, d12)
        ve3_dist_max_ = Math.Max(ve3_dist_max_, d20)

    End Function

    ''' <summary>
    ''' Mirror of ve3_ind_min_ for the longest side, with the earlier side again kept on ties.
    ''' </summary>
    Friend Function ve3_ind_max_(i0 As Integer, i1 As Integer, i2 As Integer) As Integer

        ' distanza maggiore

        Dim pi0 As MideVan.G3dPunto = ve3_punto_(i0)
        Dim pi1 As MideVan.G3dPunto = ve3_punto_(i1)
        Dim pi2 As MideVan.G3dPunto = ve3_punto_(i2)
        Dim d01 As Double = MideVan.G3d.DistanzaPuntoPunto(pi0, pi1)
        Dim d12 As Double = MideVan.G3d.DistanzaPuntoPunto(pi1, pi2)
        Dim d20 As Double = MideVan.G3d.DistanzaPuntoPunto(pi2, pi0)

        Dim d As Double = d01

        ve3_ind_max_ = 0

        If d < d12 Then
            d = d12
            ve3_ind_max_ = 1
        End If

        If d < d20 Then
            d = d20
            ve3_ind_max_ = 2
        End If

    End Function

    ''' <summary>
    ''' Plain mean of the three side lengths; sides 3, 4 and 5 give 4.
    ''' </summary>
    Friend Function ve3_dist_med_(i0 As Integer, i1 As Integer, i2 As Integer) As Double

        Dim pi0 As MideVan.G3dPunto = ve3_punto_(i0)
        Dim pi1 As MideVan.G3dPunto = ve3_punto_(i1)
        Dim pi2 As MideVan.G3dPunto = ve3_punto_(i2)
        Dim d01 As Double = MideVan.G3d.DistanzaPuntoPunto(pi0, pi1)
        Dim d12 As Double = MideVan.G3d.DistanzaPuntoPunto(pi1, pi2)
        Dim d20 As Double = MideVan.G3d.DistanzaPuntoPunto(pi2, pi0)

        ve3_dist_med_ = (d01 + d12 + d20) / 3.0R

    End Function

    ''' <summary>
    ''' Linear scan of the whole index list; returns the default False when no triangle references
    ''' ipt.
    ''' </summary>
    Friend Function ve3_punto_utilizzato_(ipt As Integer) As Boolean

        Dim l As Integer
        For l = 0 To ve2_nind - 1
            If ve2_ind(l) = ipt Then
                ve3_punto_utilizzato_ = True
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Shorter overloads discard the triangle and side outputs of the full search.
    ''' </summary>
    Friend Function ve3_interseca_versante_(x As Double, y As Double, ByRef zi As Double) As Boolean
        Dim itri As Integer = -1
        ve3_interseca_versante_ = ve3_interseca_versante_(x, y, zi, itri)
    End Function

    Friend Function ve3_interseca_versante_(x As Double, y As Double, ByRef zi As Double, ByRef itri As Integer) As Boolean
        Dim ilat As Integer
        ve3_interseca_versante_ = ve3_interseca_versante_(x, y, zi, itri, ilat)
    End Function

    ''' <summary>
    ''' Drops a vertical line through (x, y) and returns True with its height on the first triangle,
    ''' in index order, that contains the hit. On a miss, zi stays 0 and itri and ilat stay -1.
    ''' </summary>
    Friend Function ve3_interseca_versante_(x As Double, y As Double, ByRef zi As Double, ByRef itri As Integer, ByRef ilat As Integer) As Boolean

        zi = 0.0R
        itri = -1
        ilat = -1

        Dim i As Integer
        For i = 0 To ve2_nind - 1 Step 3

            Dim p0, p1, p2 As MideVan.G3dPunto
            Dim p As MideVan.G3dPunto

            p0 = ve3_punto_(ve2_ind(i))
            p1 = ve3_punto_(ve2_ind(i + 1))
            p2 = ve3_punto_(ve2_ind(i + 2))

            Dim vn As MideVan.G3dVettore
            vn = ve3_normale_(ve2_ind(i), ve2_ind(i + 1), ve2_ind(i + 2))

            vn.Versore()

            p = Nothing

            ' The line starts at (x, y, 0) along the z axis. A hit needs IntersecaRettaPiano to
            ' return 1 and the point to lie within the triangle at tolerance 0.000001.
            If MideVan.G3d.IntersecaRettaPiano(New MideVan.G3dPunto(x, y, 0.0R), MideVan.G3dVettore.VersoreKz, p0, vn, p) = 1 AndAlso _
                     MideVan.G3d.PuntoInTriangolo(p0, p1, p2, p, 0.000001R) Then
                zi = p.z
                itri = i \ 3
                ilat = 0
                Dim d01 As Double = MideVan.G3d.DistanzaPuntoSegmento(p, ve3_punto_(ve2_ind(i)), ve3_punto_(ve2_ind(i + 1)))
                Dim d12 As Double = MideVan.G3d.DistanzaPuntoSegmento(p, ve3_punto_(ve2_ind(i + 1)), ve3_punto_(ve2_ind(i + 2)))
                Dim d20 As Double = MideVan.G3d.DistanzaPuntoSegmento(p, ve3_punto_(ve2_ind(i + 2)), ve3_punto_(ve2_ind(i)))
                ' ilat names the nearest side: 0 for vertex 0-1, 1 for vertex 1-2, 2 for vertex
                ' 2-0. On ties, 1 beats 2 and both beat 0.
                If d12 <= d01 AndAlso d12 <= d20 Then
                    ilat = 1
                ElseIf d20 <= d01 AndAlso d20 <= d12 Then
                    ilat = 2
                End If
                ve3_interseca_versante_ = True
                Exit Function
            End If

        Next

    End Function

    ''' <summary>
    ''' Same vertical-line test as ve3_interseca_versante_, limited to triangle itri. Returns False
    ''' with zi = 0 when the point falls outside it.
    ''' </summary>
    Friend Function ve3_interseca_triangolo_(x As Double, y As Double, itri As Integer, ByRef zi As Double) As Boolean

        Dim i As Integer

        zi = 0.0R

        i = itri * 3

        Dim p0, p1, p2 As MideVan.G3dPunto
        Dim p As MideVan.G3dPunto

        p0 = ve3_punto_(ve2_ind(i))
        p1 = ve3_punto_(ve2_ind(i + 1))
        p2 = ve3_punto_(ve2_ind(i + 2))

        Dim vn As MideVan.G3dVettore
        vn = ve3_normale_(ve2_ind(i), ve2_ind(i + 1), ve2_ind(i + 2))

        vn.Versore()

        p = Nothing

        If MideVan.G3d.IntersecaRettaPiano(New MideVan.G3dPunto(x, y, 0.0R), MideVan.G3dVettore.VersoreKz, p0, vn, p) = 1 AndAlso _
                 MideVan.G3d.PuntoInTriangolo(p0, p1, p2, p, 0.000001R) Then
            zi = p.z
            ve3_interseca_triangolo_ = True
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' A negative code is rejected; otherwise every triangle gets terrain tte.
    ''' </summary>
    Friend Sub ve3_assegna_terreno_tutti(tte As Integer)
        ' tte è il nuovo terreno
        If tte < 0 Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            ve2_iter(itri) = tte
        Next

    End Sub

    ''' <summary>
    ''' Rewrites the terrain of triangles whose forest code is tfo; both codes must be non-negative.
    ''' </summary>
    Friend Sub ve3_assegna_terreno_per_foresta(tfo As Integer, tte As Integer)
        ' tte è il nuovo terreno
        If tfo < 0 Then Exit Sub
        If tte < 0 Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            If ve2_ifor(itri) = tfo Then
                ve2_iter(itri) = tte
            End If
        Next

    End Sub

    ''' <summary>
    ''' Bounds are inclusive, and zmax &lt;= zmin does nothing. For vertex heights 1, 2 and 6 with
    ''' range 0 to 5, the centroid mode matches (3), the any-vertex mode matches, and the
    ''' all-vertices mode does not (6).
    ''' </summary>
    Friend Sub ve3_assegna_terreno_per_z(zmin As Double, zmax As Double, ttr As Integer, tass As TipoSelezioneTriangolo)
        ' ttr è il nuovo terreno
        If zmax <= zmin Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        Dim z0, z1, z2, zb As Double

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            z0 = ve2_z(ve2_ind(i))
            z1 = ve2_z(ve2_ind(i + 1))
            z2 = ve2_z(ve2_ind(i + 2))
            If tass = TipoSelezioneTriangolo.BaricentroIncluso Then
                zb = (z0 + z1 + z2) / 3.0R
                If zb >= zmin AndAlso zb <= zmax Then
                    ve2_iter(itri) = ttr
                End If
            ElseIf tass = TipoSelezioneTriangolo.AlmenoUnVertice Then
                If (z0 >= zmin AndAlso z0 <= zmax) OrElse (z1 >= zmin AndAlso z1 <= zmax) OrElse (z2 >= zmin AndAlso z2 <= zmax) Then
                    ve2_iter(itri) = ttr
                End If
            Else ' tutti
                If z0 >= zmin AndAlso z0 <= zmax AndAlso _
                    z1 >= zmin AndAlso z1 <= zmax AndAlso _
                    z2 >= zmin AndAlso z2 <= zmax Then
                    ve2_iter(itri) = ttr
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same three selection modes as ve3_assegna_terreno_per_z, tested on plan coordinates with
    ''' pol.Contiene. A polygon with fewer than 3 vertices changes nothing.
    ''' </summary>
    Friend Sub ve3_assegna_terreno_per_poligono(pol As MideVan.G2dPoligono, ttr As Integer, tass As TipoSelezioneTriangolo)
        ' ttr è il nuovo terreno
        If pol.NumVertici < 3 Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        Dim x0, x1, x2, xb As Double
        Dim y0, y1, y2, yb As Double

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            x0 = ve2_x(ve2_ind(i))
            x1 = ve2_x(ve2_ind(i + 1))
            x2 = ve2_x(ve2_ind(i + 2))
            y0 = ve2_y(ve2_ind(i))
            y1 = ve2_y(ve2_ind(i + 1))
            y2 = ve2_y(ve2_ind(i + 2))
            If tass = TipoSelezioneTriangolo.BaricentroIncluso Then
                xb = (x0 + x1 + x2) / 3.0R
                yb = (y0 + y1 + y2) / 3.0R
                If pol.Contiene(New MideVan.G2dPunto(xb, yb)) Then
                    ve2_iter(itri) = ttr
                End If
            ElseIf tass = TipoSelezioneTriangolo.AlmenoUnVertice Then
                If pol.Contiene(New MideVan.G2dPunto(x0, y0)) OrElse _
                   pol.Contiene(New MideVan.G2dPunto(x1, y1)) OrElse _
                   pol.Contiene(New MideVan.G2dPunto(x2, y2)) Then
                    ve2_iter(itri) = ttr
                End If
            Else ' tutti
                If pol.Contiene(New MideVan.G2dPunto(x0, y0)) AndAlso _
                   pol.Contiene(New MideVan.G2dPunto(x1, y1)) AndAlso _
                   pol.Contiene(New MideVan.G2dPunto(x2, y2)) Then
                    ve2_iter(itri) = ttr
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' A negative code is rejected; otherwise every triangle gets forest tfo.
    ''' </summary>
    Friend Sub ve3_assegna_foresta_tutti(tfo As Integer)
        ' tfo è la foresta da assegnare
        If tfo < 0 Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            ve2_ifor(itri) = tfo
        Next

    End Sub

    ''' <summary>
    ''' Sets forest tfo on triangles whose terrain code is tte, which is the reverse of
    ''' ve3_assegna_terreno_per_foresta.
    ''' </summary>
    Friend Sub ve3_assegna_foresta_per_terreno(tte As Integer, tfo As Integer)
        ' tfo è la foresta da assegnare
        If tfo < 0 Then Exit Sub
        If tte < 0 Then Exit Sub

        Dim i As Integer
        Dim itri As Integer

        For i = 0 To ve2_nind - 1 Step 3
            itri = i \ 3
            If ve2_iter(itri) = tte Then
                ve2_ifor(itri) = tfo
            End If
        Next

    End Sub

End Class
