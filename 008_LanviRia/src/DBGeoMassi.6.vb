' Builds the 3D geometry of a raised trapezoidal profile (the rilevato methods) and a sunken one
' (the fossato methods) laid along a polyline stored in the rp2_ arrays, and uses it to edit the
' terrain mesh held in the ve2_ arrays. For each polyline vertex, a base method offsets the point
' sideways to give the two feet of the cross-section. A points method then lifts or lowers those
' feet into a four-point profile, and a tri method joins the profiles at ipt and ipt+1 into six
' triangles. Those triangles drive vertical projection of mesh vertices, to find, raise or
' classify them and to pick mesh triangles for local refinement. Polyline coordinates must be set,
' and for the mesh methods the ve2_ vertex and index arrays filled, before any call.
Option Compare Text
Imports MideVan.Sda
Imports MideVan
Imports System.Math
Partial Friend Class DBGeoMassi


    ''' <summary>
    ''' Returns the shortest segment length of polyline irp as given by rp3_lunghezza_modulo_xy_
    ''' over segments 0 to npt-2; with fewer than two points there is no segment and the result is
    ''' 0. Example: npt=4 seeds with segment 0 and compares it against segments 1 and 2.
    ''' </summary>
    Friend Function rp3_lunghezza_modulo_min_xy_(ByVal irp As Integer) As Double
        If rp2_npt(irp) < 2 Then Return 0.0R
        Dim resLun As Double = rp3_lunghezza_modulo_xy_(irp, 0)
        Dim i As Integer
        For i = 1 To rp2_npt(irp) - 2
            resLun = Min(resLun, rp3_lunghezza_modulo_xy_(irp, i))
        Next
        Rp3_lunghezza_modulo_min_xy_ = resLun
    End Function

    ''' <summary>
    ''' Reverses polyline irp in place by swapping point ipt with point npt-1-ipt for the first
    ''' npt\2 points, moving x, y and z together. Example: npt=5 swaps 0 with 4 and 1 with 3 and
    ''' leaves the middle point 2 untouched. Polylines with 0 or 1 points are left as they are.
    ''' </summary>
    Friend Sub rp3_inverti_ordine(ByVal irp As Integer)
        If rp2_npt(irp) <= 1 Then Exit Sub
        Dim ipt As Integer, jpt As Integer
        Dim varX As Double, varY As Double, varZ As Double
        For ipt = 0 To rp2_npt(irp) \ 2 - 1
            varX = rp2_xi(irp, ipt)
            varY = rp2_yi(irp, ipt)
            varZ = rp2_zi(irp, ipt)

            jpt = rp2_npt(irp) - 1 - ipt
            rp2_xi(irp, ipt) = rp2_xi(irp, jpt)
            rp2_yi(irp, ipt) = rp2_yi(irp, jpt)
            rp2_zi(irp, ipt) = rp2_zi(irp, jpt)

            rp2_xi(irp, jpt) = varX
            rp2_yi(irp, jpt) = varY
            rp2_zi(irp, jpt) = varZ
        Next
    End Sub

    ''' <summary>
    ''' Drapes every polyline point onto the surface: ve3_interseca_versante_ is asked for the
    ''' height hh at the point's x, y, and on failure z is set to 0 rather than kept, so a point off
    ''' the surface ends at zero height.
    ''' </summary>
    Friend Sub rp3_proietta_vertici(ByVal irp As Integer)
        For ipt As Integer = 0 To rp2_npt(irp) - 1
            Dim ok As Boolean, iv As Integer, hh As Double
            ok = ve3_interseca_versante_(rp2_xi(irp, ipt), rp2_yi(irp, ipt), hh, iv)
            If ok Then
                rp2_zi(irp, ipt) = hh
            Else
                rp2_zi(irp, ipt) = 0.0R
            End If
        Next
    End Sub

    ''' <summary>
    ''' Full footprint width of the raised profile: the crown width rls (negative treated as 0)
    ''' plus, for each side whose angle ri0 or ri1 lies strictly between 0 and 90 degrees, the
    ''' horizontal run rht*tan(90-angle). Example: rls=4, rht=2, ri0=45, ri1=90 gives 4 + 2*1 + 0 =
    ''' 6. A side angle at or outside those bounds adds nothing, so that side rises vertically.
    ''' Returns 0 when rht is not positive.
    ''' </summary>
    Friend Function rp3_base_rilevato_(ByVal irp As Integer) As Double
        If rp2_rht(irp) <= 0 Then Return 0.0R
        Dim base As Double = Math.Max(rp2_rls(irp), 0.0R)
        If rp2_rht(irp) <= 0 Then Return base
        If rp2_ri0(irp) > 0.0R And rp2_ri0(irp) < 90.0R Then
            Dim aggiunta0 As Double = rp2_rht(irp) * Math.Tan((90.0R - rp2_ri0(irp)) * Math.PI / 180.0R)
            base += aggiunta0
        End If
        If rp2_ri1(irp) > 0.0R And rp2_ri1(irp) < 90.0R Then
            Dim aggiunta1 As Double = rp2_rht(irp) * Math.Tan((90.0R - rp2_ri1(irp)) * Math.PI / 180.0R)
            base += aggiunta1
        End If
        Return base
    End Function
    ''' <summary>
    ''' Gives the two foot points of the profile at polyline vertex ipt (0 to npt-1). The sideways
    ''' direction is the segment direction turned about the vertical axis by the angle passed to
    ''' Ruota. It comes from the first or last segment at the ends and from the sum of both
    ''' neighbours' unit normals at interior vertices. x0 sits rda along that direction and x1 a
    ''' further rb; both keep the vertex z. Outputs start as the vertex itself, so on a False return
    ''' callers read the vertex.
    ''' </summary>
    Friend Function rp3_base_rilevato_(ByVal irp As Integer, ByVal ipt As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double) As Boolean
        x0 = rp2_xi(irp, ipt)
        y0 = rp2_yi(irp, ipt)
        z0 = rp2_zi(irp, ipt)
        x1 = rp2_xi(irp, ipt)
        y1 = rp2_yi(irp, ipt)
        z1 = rp2_zi(irp, ipt)
        If rp2_npt(irp) <= 1 Then Return False
        If rp2_rht(irp) <= 0 Then Return False
        Dim rb As Double = rp3_base_rilevato_(irp)
        If rb <= 0 Then Return False
        Dim versoreNormale As G3dVettore
        Dim versoreFaccia As G3dVettore
        If ipt <= 0 Then
            versoreNormale = New G3dVettore(rp2_xi(irp, 1) - rp2_xi(irp, 0), rp2_yi(irp, 1) - rp2_yi(irp, 0), 0.0R)
            versoreNormale.Ruota(4.71238898038469, G3dVettore.VersoreKz)
        ElseIf ipt >= rp2_npt(irp) - 1 Then
            versoreNormale = New G3dVettore(rp2_xi(irp, rp2_npt(irp) - 1) - rp2_xi(irp, rp2_npt(irp) - 2), rp2_yi(irp, rp2_npt(irp) - 1) - rp2_yi(irp, rp2_npt(irp) - 2), 0.0R)
            versoreNormale.Ruota(4.71238898038469, G3dVettore.VersoreKz)
        Else
            Dim v1 As New G3dVettore(rp2_xi(irp, ipt) - rp2_xi(irp, ipt - 1), rp2_yi(irp, ipt) - rp2_yi(irp, ipt - 1), 0.0R)
            v1.Ruota(4.71238898038469, G3dVettore.VersoreKz)
            v1.Versore()
            Dim v2 As New G3dVettore(rp2_xi(irp, ipt + 1) - rp2_xi(irp, ipt), rp2_yi(irp, ipt + 1) - rp2_yi(irp, ipt), 0.0R)
            v2.Ruota(4.71238898038469, G3dVettore.VersoreKz)
            v2.Versore()
            versoreNormale = v1 + v2
        End If
        ' At an interior vertex the summed unit normals point along the bisector, and setting the
        ' length to rb keeps the distance along it equal to the footprint width. Example: segment
        ' (0,0)-(10,0), rb=6, rda=1: x0 lies 1 and x1 lies 7 from the vertex along the turned
        ' direction.
        versoreNormale.Modulo = rb
        versoreFaccia = G3dVettore.Zero
        If rp2_rda(irp) > 0.0R Then
            versoreFaccia = versoreNormale
            versoreFaccia.Modulo = rp2_rda(irp)
        End If
        x0 = rp2_xi(irp, ipt) + versoreFaccia.u
        y0 = rp2_yi(irp, ipt) + versoreFaccia.v
        z0 = rp2_zi(irp, ipt)
        x1 = rp2_xi(irp, ipt) + versoreFaccia.u + versoreNormale.u
        y1 = rp2_yi(irp, ipt) + versoreFaccia.v + versoreNormale.v
        z1 = rp2_zi(irp, ipt)
        Return True
    End Function
    ''' <summary>
    ''' Turns the two foot points into a four-point cross-section written to px, py, pz at indices 0
    ''' to 3, so the arrays must hold at least four elements. Points 0 and 3 are the feet, and
    ''' points 1 and 2 are the crown edges rht above. Each crown edge moves inward from its foot by
    ''' the slope run for ri0 or ri1, scaled as a fraction of the foot-to-foot length ln3d. Example:
    ''' rls=4, rht=2, ri0=45, ri1=90, vertex z=0: the feet are 6 apart, point 1 is 2 in from foot 0
    ''' at z=2, point 2 is straight above foot 3 at z=2, and the crown width is 4.
    ''' </summary>
    Friend Function rp3_punti_rilevato_(ByVal irp As Integer, ByVal ipt As Integer, ByVal px() As Double, ByVal py() As Double, ByVal pz() As Double) As Boolean
        If rp2_rht(irp) <= 0 Then Return False
        If rp2_npt(irp) <= 1 Then Return False
        Dim x0, y0, z0, x1, y1, z1 As Double
        If Not rp3_base_rilevato_(irp, ipt, x0, y0, z0, x1, y1, z1) Then Return False
        Dim vu, vv, vw As Double
        vu = x1 - x0
        vv = y1 - y0
        vw = z1 - z0
        Dim ln3d As Double = Math.Sqrt(vu * vu + vv * vv + vw * vw)
        ' Rejects a degenerate footprint so the divisions by ln3d below stay finite.
        If ln3d <= 0.000001 Then Return False
        px(0) = x0
        py(0) = y0
        pz(0) = z0
        If rp2_ri0(irp) > 0.0R And rp2_ri0(irp) < 90.0R Then
            Dim aggiunta0 As Double = rp2_rht(irp) * Math.Tan((90.0R - rp2_ri0(irp)) * Math.PI / 180.0R)
            aggiunta0 /= ln3d
            px(1) = x0 + vu * aggiunta0
            py(1) = y0 + vv * aggiunta0
            pz(1) = z0 + vw * aggiunta0 + rp2_rht(irp)
        Else
            px(1) = x0
            py(1) = y0
            pz(1) = z0 + rp2_rht(irp)
        End If
        If rp2_ri1(irp) > 0.0R And rp2_ri1(irp) < 90.0R Then
            Dim aggiunta1 As Double = rp2_rht(irp) * Math.Tan((90.0R - rp2_ri1(irp)) * Math.PI / 180.0R)
            aggiunta1 /= ln3d
            px(2) = x1 - vu * aggiunta1
            py(2) = y1 - vv * aggiunta1
            pz(2) = z1 - vw * aggiunta1 + rp2_rht(irp)
        Else
            px(2) = x1
            py(2) = y1
            pz(2) = z1 + rp2_rht(irp)
        End If
        px(3) = x1
        py(3) = y1
        pz(3) = z1
        Return True
    End Function
    ''' <summary>
    ''' Joins the cross-sections at ipt and ipt+1 into a band. Vertex 2k takes point k of section
    ''' ipt, vertex 2k+1 takes point k of section ipt+1, and the 18 indices form six triangles, two
    ''' per face: 0-1 the first slope, 2-3 the crown, 4-5 the second slope. ipt must be in 0 to
    ''' npt-2 so that ipt+1 exists. The output arrays are replaced by ReDim only after both sections
    ''' succeed.
    ''' </summary>
    Friend Function rp3_tri_rilevato_(ByVal irp As Integer, ByVal ipt As Integer, ByRef rilVertX() As Double, ByRef rilVertY() As Double, ByRef rilVertZ() As Double, ByRef rilInd() As Integer) As Boolean
        Dim px01(3) As Double
        Dim py01(3) As Double
        Dim pz01(3) As Double
        Dim px00(3) As Double
        Dim py00(3) As Double
        Dim pz00(3) As Double
        If rp2_rht(irp) <= 0 Then Return False
        If Not rp3_punti_rilevato_(irp, ipt, px00, py00, pz00) Then Return False
        If Not rp3_punti_rilevato_(irp, ipt + 1, px01, py01, pz01) Then Return False
        ReDim rilVertX(7)
        ReDim rilVertY(7)
        ReDim rilVertZ(7)
        ReDim rilInd(17)
        rilVertX(0) = px00(0)
        rilVertY(0) = py00(0)
        rilVertZ(0) = pz00(0)
        rilVertX(1) = px01(0)
        rilVertY(1) = py01(0)
        rilVertZ(1) = pz01(0)
        rilVertX(2) = px00(1)
        rilVertY(2) = py00(1)
        rilVertZ(2) = pz00(1)
        rilVertX(3) = px01(1)
        rilVertY(3) = py01(1)
        rilVertZ(3) = pz01(1)
        rilVertX(4) = px00(2)
        rilVertY(4) = py00(2)
        rilVertZ(4) = pz00(2)
        rilVertX(5) = px01(2)
        rilVertY(5) = py01(2)
        rilVertZ(5) = pz01(2)
        rilVertX(6) = px00(3)
        rilVertY(6) = py00(3)
        rilVertZ(6) = pz00(3)
        rilVertX(7) = px01(3)
        rilVertY(7) = py01(3)
        rilVertZ(7) = pz01(3)
        ' Each face is the quad (2k, 2k+1, 2k+3, 2k+2) split into triangles (2k, 2k+1, 2k+2) and
        ' (2k+1, 2k+3, 2k+2); rp3_assegna_tipiterreno_su_rilevato relies on this order to tell
        ' slope from crown by triangle number.
        rilInd(0) = 0 : rilInd(1) = 1 : rilInd(2) = 2
        rilInd(3) = 1 : rilInd(4) = 3 : rilInd(5) = 2
        rilInd(6) = 2 : rilInd(7) = 3 : rilInd(8) = 4
        rilInd(9) = 3 : rilInd(10) = 5 : rilInd(11) = 4
        rilInd(12) = 4 : rilInd(13) = 5 : rilInd(14) = 6
        rilInd(15) = 5 : rilInd(16) = 7 : rilInd(17) = 6
        Return True
    End Function
    ''' <summary>
    ''' Flat counterpart of rp3_tri_rilevato_: only the foot points of sections ipt and ipt+1, as
    ''' four vertices and two triangles covering the footprint strip at the polyline's own heights.
    ''' </summary>
    Friend Function rp3_tri_rilevato_base_(ByVal irp As Integer, ByVal ipt As Integer, ByRef rilVertX() As Double, ByRef rilVertY() As Double, ByRef rilVertZ() As Double, ByRef rilInd() As Integer) As Boolean
        Dim px01(1) As Double
        Dim py01(1) As Double
        Dim pz01(1) As Double
        Dim px00(1) As Double
        Dim py00(1) As Double
        Dim pz00(1) As Double
        If rp2_rht(irp) <= 0 Then Return False
        If Not rp3_base_rilevato_(irp, ipt, px00(0), py00(0), pz00(0), px01(0), py01(0), pz01(0)) Then Return False
        If Not rp3_base_rilevato_(irp, ipt + 1, px00(1), py00(1), pz00(1), px01(1), py01(1), pz01(1)) Then Return False
        ReDim rilVertX(3)
        ReDim rilVertY(3)
        ReDim rilVertZ(3)
        ReDim rilInd(5)
        rilVertX(0) = px00(0)
        rilVertY(0) = py00(0)
        rilVertZ(0) = pz00(0)
        rilVertX(1) = px01(0)
        rilVertY(1) = py01(0)
        rilVertZ(1) = pz01(0)
        rilVertX(2) = px00(1)
        rilVertY(2) = py00(1)
        rilVertZ(2) = pz00(1)
        rilVertX(3) = px01(1)
        rilVertY(3) = py01(1)
        rilVertZ(3) = pz01(1)
        rilInd(0) = 0 : rilInd(1) = 1 : rilInd(2) = 2
        rilInd(3) = 1 : rilInd(4) = 3 : rilInd(5) = 2
        Return True
    End Function
    ''' <summary>
    ''' Lists the mesh vertices lying above or below the band of segment ipt. Each of the six band
    ''' triangles gets a unit normal from the cross product of two edges, and every mesh vertex is
    ''' projected along the vertical onto that plane. A vertex is kept when IntersecaRettaPiano
    ''' returns 1 and the projected point falls inside the triangle within 1e-6. A vertex on a
    ''' shared edge can be found by two triangles, so the list is sorted and repeats are removed.
    ''' </summary>
    Friend Function rp3_lista_vertici_da_rilevato_(ByVal irp As Integer, ByVal ipt As Integer) As Integer()
        Dim resi As New List(Of Integer)
        If rp2_rht(irp) <= 0 Then Return {}
        Dim pVerX(-1) As Double, pVerY(-1) As Double, pVerZ(-1) As Double, pIndTri(-1) As Integer
        If Not rp3_tri_rilevato_(irp, ipt, pVerX, pVerY, pVerZ, pIndTri) Then Return {}
        Dim itr As Integer
        For itr = 0 To pIndTri.Length - 1 Step 3
            Dim pt0 As New G3dPunto(pVerX(pIndTri(itr)), pVerY(pIndTri(itr)), pVerZ(pIndTri(itr)))
            Dim pt1 As New G3dPunto(pVerX(pIndTri(itr + 1)), pVerY(pIndTri(itr + 1)), pVerZ(pIndTri(itr + 1)))
            Dim pt2 As New G3dPunto(pVerX(pIndTri(itr + 2)), pVerY(pIndTri(itr + 2)), pVerZ(pIndTri(itr + 2)))
            Dim vp01 As New G3dVettore(pt0, pt1)
            Dim vp02 As New G3dVettore(pt0, pt2)
            Dim vpn As G3dVettore = vp01.ProdVett(vp02)
            vpn.Versore()
            Dim iVert As Integer
            For iVert = 0 To ve2_nro - 1
                Dim pVert As G3dPunto = ve3_punto_(iVert)
                If G3d.IntersecaRettaPiano(pVert, G3dVettore.VersoreKz, pt0, vpn, pVert) = 1 Then
                    If G3d.PuntoInTriangolo(pt0, pt1, pt2, pVert, 0.000001) Then
                        resi.Add(iVert)
                    End If
                End If
            Next
        Next
        resi.Sort()
        VetEliminaUgualiConsecutivi(resi)
        rp3_lista_vertici_da_rilevato_ = resi.ToArray
    End Function
    ''' <summary>
    ''' Lists mesh triangles, by index with corners taken from ve2_ind, that are touched by the band
    ''' of segment ipt. Each corner is tested against the six band triangles by vertical projection
    ''' and counted at most once thanks to Exit For. With tint True a triangle needs all three
    ''' corners inside; with tint False one corner is enough. Example: a triangle with two corners
    ''' inside is listed only when tint is False.
    ''' </summary>
    Friend Function rp3_lista_triangoli_da_rilevato_(ByVal irp As Integer, ByVal ipt As Integer, ByVal tint As Boolean) As Integer()
        Dim resi As New List(Of Integer)
        If rp2_rht(irp) <= 0 Then Return {}
        Dim pVerX(-1) As Double, pVerY(-1) As Double, pVerZ(-1) As Double, pIndTri(-1) As Integer
        If Not rp3_tri_rilevato_(irp, ipt, pVerX, pVerY, pVerZ, pIndTri) Then Return {}
        For iTri As Integer = 0 To ve2_nind \ 3 - 1
            Dim ivInt As Integer = 0
            For iVert As Integer = 0 To 2
                Dim pVert As G3dPunto = ve3_punto_(ve2_ind(3 * iTri + iVert))
                For itr As Integer = 0 To pIndTri.Length - 1 Step 3
                    Dim pt0 As New G3dPunto(pVerX(pIndTri(itr)), pVerY(pIndTri(itr)), pVerZ(pIndTri(itr)))
                    Dim pt1 As New G3dPunto(pVerX(pIndTri(itr + 1)), pVerY(pIndTri(itr + 1)), pVerZ(pIndTri(itr + 1)))
                    Dim pt2 As New G3dPunto(pVerX(pIndTri(itr + 2)), pVerY(pIndTri(itr + 2)), pVerZ(pIndTri(itr + 2)))
                    Dim vp01 As New G3dVettore(pt0, pt1)
                    Dim vp02 As New G3dVettore(pt0, pt2)
                    Dim vpn As G3dVettore = vp01.ProdVett(vp02)
                    vpn.Versore()
                    If G3d.IntersecaRettaPiano(pVert, G3dVettore.VersoreKz, pt0, vpn, pVert) = 1 Then
                        If G3d.PuntoInTriangolo(pt0, pt1, pt2, pVert, 0.000001) Then
                            ivInt += 1
                            Exit For
                        End If
                    End If
                Next
                ' With tint False one hit already decides the triangle, so the remaining corners
                ' are not tested.
                If Not tint AndAlso ivInt > 0 Then Exit For
            Next
            If (tint AndAlso ivInt >= 3) OrElse (Not tint AndAlso ivInt > 0) Then
                resi.Add(iTri)
            End If
        Next
        resi.Sort()
        VetEliminaUgualiConsecutivi(resi)
        rp3_lista_triangoli_da_rilevato_ = resi.ToArray
    End Function
    ''' <summary>
    ''' Refines the mesh under the raised profile of polyline irp. Target spacing distInf is
    ''' rls*coef capped by rht*coef, or rht*coef alone when the first is near zero, then raised to
    ''' at least dmin. Example: rls=4, rht=2, coef=0.5, dmin=0.3 gives min(2,1)=1, then
    ''' max(0.3,1)=1. Returns -1 when rht is not positive or the spacing stays near zero, the first
    ''' nonzero code from db3_dividi_lato, or 0 after the loop.
    ''' </summary>
    Friend Function rp3_infittisci_tri_rilevato_(ByVal irp As Integer, ByVal coef As Double, ByVal dmin As Double) As Integer
        If rp2_rht(irp) <= 0 Then Return -1
        Dim distInf As Double = rp2_rls(irp) * coef
        If distInf <= 0.000001 Then
            distInf = rp2_rht(irp) * coef
        Else
            distInf = Min(distInf, rp2_rht(irp) * coef)
        End If
        distInf = Max(dmin, distInf)
        If distInf <= 0.000001 Then Return -1
        Dim itr As Integer
        Dim listaTri As New List(Of Integer)
        Dim ntr As Integer
        Dim jtr As Integer, ktr As Integer, ltr As Integer
        Dim pmx, pmy, pmz As Double
        ' Triangles touched by any segment's band are gathered with tint False and de-duplicated,
        ' since neighbouring segments share triangles.
        For ipt As Integer = 0 To rp2_npt(irp) - 2
            listaTri.AddRange(rp3_lista_triangoli_da_rilevato_(irp, ipt, False))
        Next
        listaTri.Sort()
        VetEliminaUgualiConsecutivi(listaTri)
        ntr = listaTri.Count
        itr = 0
        Do While itr < ntr
            Dim iv0 As Integer = ve2_ind(3 * listaTri(itr))
            Dim iv1 As Integer = ve2_ind(3 * listaTri(itr) + 1)
            Dim iv2 As Integer = ve2_ind(3 * listaTri(itr) + 2)
            Dim distMin As Double = ve3_dist_min_(iv0, iv1, iv2)
            ' When the value ve3_dist_min_ gives for the three corners exceeds the target, the
            ' side from corner ivMax (from ve3_ind_max_) to the next corner mod 3 is split at its
            ' midpoint. Example: ivMax=2 splits the side from corner 2 to corner 0.
            If distMin > distInf Then
                Dim ivMax As Integer = ve3_ind_max_(iv0, iv1, iv2)
                Dim iVert0 As Integer = ve2_ind(3 * listaTri(itr) + ivMax)
                Dim iVert1 As Integer = ve2_ind(3 * listaTri(itr) + (ivMax + 1) Mod 3)
                ve3_medio(iVert0, iVert1, pmx, pmy, pmz)
                Dim res As Integer
                res = db3_dividi_lato(listaTri(itr), ivMax, pmx, pmy, pmz, jtr, ktr, ltr)
                ' Entry jtr reported by the split is dropped from the work list, and ntr follows
                ' the shrinking count. When the removed position is at or before itr, later
                ' entries shift down by one, so itr is stepped back to avoid skipping the entry
                ' that slides into place. The list is not extended with ktr or ltr, so only the
                ' triangles gathered above are examined.
                If res = 0 Then
                    Dim posJ As Integer = listaTri.IndexOf(jtr)
                    If posJ >= 0 Then
                        listaTri.RemoveAt(posJ)
                        ntr -= 1
                        If posJ <= itr Then itr -= 1
                    End If
                Else
                    ' A nonzero result stops refinement at once, leaving the mesh partly refined.
                    Return res
                End If
            End If
            itr += 1
        Loop
        Return 0
    End Function
    ''' <summary>
    ''' Lifts mesh vertices onto the raised surface. For each segment whose band can be built, every
    ''' mesh vertex inside a band triangle by vertical projection takes the z of the point returned
    ''' in pVert. Segments whose band fails are skipped. A vertex under several band triangles keeps
    ''' the z from the last one visited, so later segments override earlier ones.
    ''' </summary>
    Friend Sub rp3_trasla_vertici_su_rilevato(ByVal irp As Integer)
        If rp2_rht(irp) <= 0 Then Exit Sub
        Dim pVerX(-1) As Double, pVerY(-1) As Double, pVerZ(-1) As Double, pIndTri(-1) As Integer
        Dim itr As Integer
        For ipt As Integer = 0 To rp2_npt(irp) - 2
            If Not rp3_tri_rilevato_(irp, ipt, pVerX, pVerY, pVerZ, pIndTri) Then Continue For
            For itr = 0 To pIndTri.Length - 1 Step 3
                Dim pt0 As New G3dPunto(pVerX(pIndTri(itr)), pVerY(pIndTri(itr)), pVerZ(pIndTri(itr)))
                Dim pt1 As New G3dPunto(pVerX(pIndTri(itr + 1)), pVerY(pIndTri(itr + 1)), pVerZ(pIndTri(itr + 1)))
                Dim pt2 As New G3dPunto(pVerX(pIndTri(itr + 2)), pVerY(pIndTri(itr + 2)), pVerZ(pIndTri(itr + 2)))
                Dim vp01 As New G3dVettore(pt0, pt1)
                Dim vp02 As New G3dVettore(pt0, pt2)
                Dim vpn As G3dVettore = vp01.ProdVett(vp02)
                vpn.Versore()
                Dim iVert As Integer
                For iVert = 0 To ve2_nro - 1
                    Dim pVert As G3dPunto = ve3_punto_(iVert)
                    If G3d.IntersecaRettaPiano(pVert, G3dVettore.VersoreKz, pt0, vpn, pVert) = 1 Then
                        If G3d.PuntoInTriangolo(pt0, pt1, pt2, pVert, 0.000001) Then
                            ve2_z(iVert) = pVert.z
                        End If
                    End If
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Performs the same vertical transfer onto the flat footprint strips from
    ''' rp3_tri_rilevato_base_. Covered vertices therefore take heights from the planes through the
    ''' polyline heights at ipt and ipt+1 rather than from the raised crown.
    ''' </summary>
    Friend Sub rp3_trasla_vertici_su_base_rilevato(ByVal irp As Integer)
        If rp2_rht(irp) <= 0 Then Exit Sub
        Dim pVerX(-1) As Double, pVerY(-1) As Double, pVerZ(-1) As Double, pIndTri(-1) As Integer
        Dim itr As Integer
        For ipt As Integer = 0 To rp2_npt(irp) - 2
            If Not rp3_tri_rilevato_base_(irp, ipt, pVerX, pVerY, pVerZ, pIndTri) Then Continue For
            For itr = 0 To pIndTri.Length - 1 Step 3
                Dim pt0 As New G3dPunto(pVerX(pIndTri(itr)), pVerY(pIndTri(itr)), pVerZ(pIndTri(itr)))
                Dim pt1 As New G3dPunto(pVerX(pIndTri(itr + 1)), pVerY(pIndTri(itr + 1)), pVerZ(pIndTri(itr + 1)))
                Dim pt2 As New G3dPunto(pVerX(pIndTri(itr + 2)), pVerY(pIndTri(itr + 2)), pVerZ(pIndTri(itr + 2)))
                Dim vp01 As New G3dVettore(pt0, pt1)
                Dim vp02 As New G3dVettore(pt0, pt2)
                Dim vpn As G3dVettore = vp01.ProdVett(vp02)
                vpn.Versore()
                Dim iVert As Integer
                For iVert = 0 To ve2_nro - 1
                    Dim pVert As G3dPunto = ve3_punto_(iVert)
                    If G3d.IntersecaRettaPiano(pVert, G3dVettore.VersoreKz, pt0, vpn, pVert) = 1 Then
                        If G3d.PuntoInTriangolo(pt0, pt1, pt2, pVert, 0.000001) Then
                            ve2_z(iVert) = pVert.z
                        End If
                    End If
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Sets the terrain type of mesh triangles covered by the raised band, testing each triangle's
    ''' centroid rather than its corners. The band triangle number itr\3 picks the type: 0 and 1
    ''' (first slope) get rtt0, 4 and 5 (second slope) get rtt1, and 2 and 3 (crown) get rtts,
    ''' following the index layout of rp3_tri_rilevato_. Later matches overwrite earlier ones.
    ''' </summary>
    Friend Sub rp3_assegna_tipiterreno_su_rilevato(ByVal irp As Integer)
        If rp2_rht(irp) <= 0 Then Exit Sub
        Dim pVerX(-1) As Double, pVerY(-1) As Double, pVerZ(-1) As Double, pIndTri(-1) As Integer
        Dim itr As Integer
        For ipt As Integer = 0 To rp2_npt(irp) - 2
            If Not rp3_tri_rilevato_(irp, ipt, pVerX, pVerY, pVerZ, pIndTri) Then Continue For
            For itr = 0 To pIndTri.Length - 1 Step 3
                Dim pt0 As New G3dPunto(pVerX(pIndTri(itr)), pVerY(pIndTri(itr)), pVerZ(pIndTri(itr)))
                Dim pt1 As New G3dPunto(pVerX(pIndTri(itr + 1)), pVerY(pIndTri(itr + 1)), pVerZ(pIndTri(itr + 1)))
                Dim pt2 As New G3dPunto(pVerX(pIndTri(itr + 2)), pVerY(pIndTri(itr + 2)), pVerZ(pIndTri(itr + 2)))
                Dim vp01 As New G3dVettore(pt0, pt1)
                Dim vp02 As New G3dVettore(pt0, pt2)
                Dim vpn As G3dVettore = vp01.ProdVett(vp02)
                vpn.Versore()
                Dim iVert As Integer
                ' iVert walks ve2_ind three at a time, so iVert\3 is the mesh triangle number;
                ' example: iVert=9 addresses triangle 3.
                For iVert = 0 To ve2_nind - 1 Step 3
                    Dim v0 As G3dPunto = ve3_punto_(ve2_ind(iVert))
                    Dim v1 As G3dPunto = ve3_punto_(ve2_ind(iVert + 1))
                    Dim v2 As G3dPunto = ve3_punto_(ve2_ind(iVert + 2))
                    Dim pTri As New G3dPunto(v0.x + v1.x + v2.x, v0.y + v1.y + v2.y, v0.z + v1.z + v2.z)
                    ' Dividing the corner sum by three gives the centroid, so a triangle
                    ' straddling the band edge is classified by where its middle falls.
                    pTri.Moltiplica(1 / 3)
                    If G3d.IntersecaRettaPiano(pTri, G3dVettore.VersoreKz, pt0, vpn, pTri) = 1 Then
                        If G3d.PuntoInTriangolo(pt0, pt1, pt2, pTri, 0.000001) Then
                            If itr \ 3 < 2 Then
                                ve2_iter(iVert \ 3) = rp2_rtt0(irp)
                            ElseIf itr \ 3 > 3 Then
                                ve2_iter(iVert \ 3) = rp2_rtt1(irp)
                            Else
                                ve2_iter(iVert \ 3) = rp2_rtts(irp)
                            End If
                        End If
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Footprint width of the sunken profile, with the same rule as rp3_base_rilevato_ applied to
    ''' flb, fht, fi0 and fi1. It is flb (negative treated as 0) plus fht*tan(90-angle) for each
    ''' side angle strictly between 0 and 90 degrees. Example: flb=1, fht=1, fi0=fi1=45 gives 3.
    ''' </summary>
    Friend Function rp3_base_fossato_(ByVal irp As Integer) As Double
        If rp2_fht(irp) <= 0 Then Return 0.0R
        Dim base As Double = Math.Max(rp2_flb(irp), 0.0R)
        If rp2_fht(irp) <= 0 Then Return base
        If rp2_fi0(irp) > 0.0R And rp2_fi0(irp) < 90.0R Then
            Dim aggiunta0 As Double = rp2_fht(irp) * Math.Tan((90.0R - rp2_fi0(irp)) * Math.PI / 180.0R)
            base += aggiunta0
        End If
        If rp2_fi1(irp) > 0.0R And rp2_fi1(irp) < 90.0R Then
            Dim aggiunta1 As Double = rp2_fht(irp) * Math.Tan((90.0R - rp2_fi1(irp)) * Math.PI / 180.0R)
            base += aggiunta1
        End If
        Return base
    End Function
    ''' <summary>
    ''' Foot points of the sunken profile at vertex ipt, built like the raised one but with the
    ''' offset direction turned by Math.PI/2 and the near offset taken from fda. Outputs again start
    ''' at the vertex, so a False return leaves them there.
    ''' </summary>
    Friend Function rp3_base_fossato_(ByVal irp As Integer, ByVal ipt As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double) As Boolean
        x0 = rp2_xi(irp, ipt)
        y0 = rp2_yi(irp, ipt)
        z0 = rp2_zi(irp, ipt)
        x1 = rp2_xi(irp, ipt)
        y1 = rp2_yi(irp, ipt)
        z1 = rp2_zi(irp, ipt)
        If rp2_npt(irp) <= 1 Then Return False
        If rp2_fht(irp) <= 0 Then Return False
        Dim rb As Double = rp3_base_fossato_(irp)
        If rb <= 0 Then Return False
        Dim versoreNormale As G3dVettore
        Dim versoreFaccia As G3dVettore
        If ipt <= 0 Then
            versoreNormale = New G3dVettore(rp2_xi(irp, 1) - rp2_xi(irp, 0), rp2_yi(irp, 1) - rp2_yi(irp, 0), 0.0R)
            versoreNormale.Ruota(Math.PI / 2, G3dVettore.VersoreKz)
        ElseIf ipt >= rp2_npt(irp) - 1 Then
            versoreNormale = New G3dVettore(rp2_xi(irp, rp2_npt(irp) - 1) - rp2_xi(irp, rp2_npt(irp) - 2), rp2_yi(irp, rp2_npt(irp) - 1) - rp2_yi(irp, rp2_npt(irp) - 2), 0.0R)
            versoreNormale.Ruota(Math.PI / 2, G3dVettore.VersoreKz)
        Else
            Dim v1 As New G3dVettore(rp2_xi(irp, ipt) - rp2_xi(irp, ipt - 1), rp2_yi(irp, ipt) - rp2_yi(irp, ipt - 1), 0.0R)
            v1.Ruota(Math.PI / 2, G3dVettore.VersoreKz)
            v1.Versore()
            Dim v2 As New G3dVettore(rp2_xi(irp, ipt + 1) - rp2_xi(irp, ipt), rp2_yi(irp, ipt + 1) - rp2_yi(irp, ipt), 0.0R)
            v2.Ruota(Math.PI / 2, G3dVettore.VersoreKz)
            v2.Versore()
            versoreNormale = v1 + v2
        End If
        versoreNormale.Modulo = rb
        versoreFaccia = G3dVettore.Zero
        If rp2_fda(irp) > 0.0R Then
            versoreFaccia = versoreNormale
            versoreFaccia.Modulo = rp2_fda(irp)
        End If
        x0 = rp2_xi(irp, ipt) + versoreFaccia.u
        y0 = rp2_yi(irp, ipt) + versoreFaccia.v
        z0 = rp2_zi(irp, ipt)
        x1 = rp2_xi(irp, ipt) + versoreFaccia.u + versoreNormale.u
        y1 = rp2_yi(irp, ipt) + versoreFaccia.v + versoreNormale.v
        z1 = rp2_zi(irp, ipt)
        Return True
    End Function
    ''' <summary>
    ''' Four-point section of the sunken profile: feet 0 and 3 stay at the vertex height, and inner
    ''' points 1 and 2 lie fht below, each moved inward by its slope run scaled by 1/ln3d. Example:
    ''' flb=1, fht=1, fi0=fi1=45, z=0: the feet are 3 apart and points 1 and 2 sit 1 and 2 along the
    ''' footprint at z=-1, leaving a bottom width of 1.
    ''' </summary>
    Friend Function rp3_punti_fossato_(ByVal irp As Integer, ByVal ipt As Integer, ByVal px() As Double, ByVal py() As Double, ByVal pz() As Double) As Boolean
        If rp2_npt(irp) <= 1 Then Return False
        If rp2_fht(irp) <= 0 Then Return False
        Dim x0, y0, z0, x1, y1, z1 As Double
        If Not rp3_base_fossato_(irp, ipt, x0, y0, z0, x1, y1, z1) Then Return False
        Dim vu, vv, vw As Double
        vu = x1 - x0
        vv = y1 - y0
        vw = z1 - z0
        Dim ln3d As Double = Math.Sqrt(vu * vu + vv * vv + vw * vw)
        If ln3d <= 0.000001 Then Return False
        px(0) = x0
        py(0) = y0
        pz(0) = z0
        If rp2_fi0(irp) > 0.0R And rp2_fi0(irp) < 90.0R Then
            Dim aggiunta0 As Double = rp2_fht(irp) * Math.Tan((90.0R - rp2_fi0(irp)) * Math.PI / 180.0R)
            aggiunta0 /= ln3d
            px(1) = x0 + vu * aggiunta0
            py(1) = y0 + vv * aggiunta0
            pz(1) = z0 + vw * aggiunta0 - rp2_fht(irp)
        Else
            px(1) = x0
            py(1) = y0
            pz(1) = z0 - rp2_fht(irp)
        End If
        If rp2_fi1(irp) > 0.0R And rp2_fi1(irp) < 90.0R Then
            Dim aggiunta1 As Double = rp2_fht(irp) * Math.Tan((90.0R - rp2_fi1(irp)) * Math.PI / 180.0R)
            aggiunta1 /= ln3d
            px(2) = x1 - vu * aggiunta1
            py(2) = y1 - vv * aggiunta1
            pz(2) = z1 - vw * aggiunta1 - rp2_fht(irp)
        Else
            px(2) = x1
            py(2) = y1
            pz(2) = z1 - rp2_fht(irp)
        End If
        px(3) = x1
        py(3) = y1
        pz(3) = z1
        Return True
    End Function
    ''' <summary>
    ''' Band of segment ipt for the sunken profile, with the same eight-vertex interleaving and
    ''' six-triangle order as rp3_tri_rilevato_: triangles 0-1 and 4-5 are the sides and 2-3 the
    ''' bottom.
    ''' </summary>
    Friend Function rp3_tri_fossato_(ByVal irp As Integer, ByVal ipt As Integer, ByRef rilVertX() As Double, ByRef rilVertY() As Double, ByRef rilVertZ() As Double, ByRef rilInd() As Integer) As Boolean
        Dim px01(3) As Double
        Dim py01(3) As Double
        Dim pz01(3) As Double
        Dim px00(3) As Double
        Dim py00(3) As Double
        Dim pz00(3) As Double
        If rp2_fht(irp) <= 0 Then Return False
        If Not rp3_punti_fossato_(irp, ipt, px00, py00, pz00) Then Return False
        If Not rp3_punti_fossato_(irp, ipt + 1, px01, py01, pz01) Then Return False
        ReDim rilVertX(7)
        ReDim rilVertY(7)
        ReDim rilVertZ(7)
        ReDim rilInd(17)
        rilVertX(0) = px00(0)
        rilVertY(0) = py00(0)
        rilVertZ(0) = pz00(0)
        rilVertX(1) = px01(0)
        rilVertY(1) = py01(0)
        rilVertZ(1) = pz01(0)
        rilVertX(2) = px00(1)
        rilVertY(2) = py00(1)
        rilVertZ(2) = pz00(1)
        rilVertX(3) = px01(1)
        rilVertY(3) = py01(1)
        rilVertZ(3) = pz01(1)
        rilVertX(4) = px00(2)
        rilVertY(4) = py00(2)
        rilVertZ(4) = pz00(2)
        rilVertX(5) = px01(2)
        rilVertY(5) = py01(2)
        rilVertZ(5) = pz01(2)
        rilVertX(6) = px00(3)
        rilVertY(6) = py00(3)
        rilVertZ(6) = pz00(3)
        rilVertX(7) = px01(3)
        rilVertY(7) = py01(3)
        rilVertZ(7) = pz01(3)
        rilInd(0) = 0 : rilInd(1) = 1 : rilInd(2) = 2
        rilInd(3) = 1 : rilInd(4) = 3 : rilInd(5) = 2
        rilInd(6) = 2 : rilInd(7) = 3 : rilInd(8) = 4
        rilInd(9) = 3 : rilInd(10) = 5 : rilInd(11) = 4
        rilInd(12) = 4 : rilInd(13) = 5 : rilInd(14) = 6
        rilInd(15) = 5 : rilInd(16) = 7 : rilInd(17) = 6
        Return True
    End Function
End Class
