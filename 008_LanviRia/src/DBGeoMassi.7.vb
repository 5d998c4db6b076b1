' Keeps the terrain mesh (the ve2 vertices and ve2_ind index triples) in step with the fossato of
' each rp2 record, plus several array-backed lists: the bo2 entries, the sc2 sections, the od2
' views and the se2_l2d polylines. The fossato routines all work the same way: they get triangles
' from rp3_tri_fossato_ or rp3_tri_fossato_base_ for each segment ipt to ipt+1, take each
' triangle's unit normal, and drop a vertical line from a terrain point onto that plane. A point
' whose hit lands inside the triangle is then listed, refined, raised or lowered, or given a
' terrain type. Every fossato routine does nothing when rp2_fht(irp) is zero or negative. Each
' list is held as parallel arrays with a count; adding writes at index count, deleting shifts
' later entries down, and emptying clears the slots in use. The bo2 and se2 anchor lookups first
' try a cached triangle index, then search the whole surface, and update the cache.
Imports IS_Geotecnica
Imports IS_Esterni
Imports IS_MideVanBase
Imports IS_MideVanExtra
Imports IS_MideVanCond03
Imports IS_SHP
Imports MideVan

Imports Microsoft.VisualBasic.CompilerServices

Partial Friend Class DBGeoMassi

#Region "VERTICI ALLA BASE DEL FOSSATO"

    ''' <summary>
    ''' Builds a quad of four vertices from two rp3_base_fossato_ calls, at ipt and at ipt + 1, so
    ''' ipt + 1 must be a valid point of irp. It returns False, and leaves the ByRef arrays
    ''' untouched, when rp2_fht is not positive or either call fails.
    ''' </summary>
    Friend Function rp3_tri_fossato_base_(irp As Integer, ipt As Integer, ByRef rilVertX As Double(), ByRef rilVertY As Double(), ByRef rilVertZ As Double(), ByRef rilInd As Integer()) As Boolean
        Dim x0() As Double = New Double(1) {}
        Dim y0() As Double = New Double(1) {}
        Dim z0() As Double = New Double(1) {}
        Dim x1() As Double = New Double(1) {}
        Dim y1() As Double = New Double(1) {}
        Dim z1() As Double = New Double(1) {}


        If rp2_fht(irp) <= 0.0 Then
            Return False
        End If

        If Not rp3_base_fossato_(irp, ipt, x0(0), y0(0), z0(0), x1(0), y1(0), z1(0)) Then
            Return False
        End If
        If Not rp3_base_fossato_(irp, ipt + 1, x0(1), y0(1), z0(1), x1(1), y1(1), z1(1)) Then
            Return False
        End If

        ' Vertices 0 and 1 are the pair at ipt and vertices 2 and 3 are the pair at ipt + 1. The
        ' triangles (0,1,2) and (1,3,2) split the quad along the 1–2 diagonal, and callers read
        ' rilInd three entries at a time.
        ReDim rilVertX(3)
        ReDim rilVertY(3)
        ReDim rilVertZ(3)
        ReDim rilInd(5)
        rilVertX(0) = x0(0)
        rilVertY(0) = y0(0)
        rilVertZ(0) = z0(0)
        rilVertX(1) = x1(0)
        rilVertY(1) = y1(0)
        rilVertZ(1) = z1(0)
        rilVertX(2) = x0(1)
        rilVertY(2) = y0(1)
        rilVertZ(2) = z0(1)
        rilVertX(3) = x1(1)
        rilVertY(3) = y1(1)
        rilVertZ(3) = z1(1)
        rilInd(0) = 0
        rilInd(1) = 1
        rilInd(2) = 2
        rilInd(3) = 1
        rilInd(4) = 3
        rilInd(5) = 2

        rp3_tri_fossato_base_ = True
    End Function

#End Region 'VERTICI ALLA BASE DEL FOSSATO

#Region "FOSSATO"

    ''' <summary>
    ''' Returns the indices of terrain vertices whose vertical projection falls inside any triangle
    ''' of segment ipt, with a 1e-6 tolerance. The result is an empty array when rp2_fht is not
    ''' positive or rp3_tri_fossato_ fails.
    ''' </summary>
    Friend Function rp3_lista_vertici_da_fossato_(irp As Integer, ipt As Integer) As Integer()
        Dim l_vert As New List(Of Integer)

        If rp2_fht(irp) <= 0.0 Then
            rp3_lista_vertici_da_fossato_ = New Integer() {}
            Exit Function
        End If

        Dim rilVertX As Double() = New Double(-1) {}
        Dim rilVertY As Double() = New Double(-1) {}
        Dim rilVertZ As Double() = New Double(-1) {}
        Dim rilInd As Integer() = New Integer() {}
        If Not rp3_tri_fossato_(irp, ipt, rilVertX, rilVertY, rilVertZ, rilInd) Then
            rp3_lista_vertici_da_fossato_ = New Integer() {}
            Exit Function
        End If

        For i As Integer = 0 To rilInd.Length - 1 Step 3
            Dim p0 As New MideVan.G3dPunto(rilVertX(rilInd(i)), rilVertY(rilInd(i)), rilVertZ(rilInd(i)))
            Dim p1 As New MideVan.G3dPunto(rilVertX(rilInd(i + 1)), rilVertY(rilInd(i + 1)), rilVertZ(rilInd(i + 1)))
            Dim p2 As New MideVan.G3dPunto(rilVertX(rilInd(i + 2)), rilVertY(rilInd(i + 2)), rilVertZ(rilInd(i + 2)))

            Dim v01 As New MideVan.G3dVettore(p0, p1)
            Dim v02 As New MideVan.G3dVettore(p0, p2)
            Dim n As MideVan.G3dVettore = v01.ProdVett(v02)
            n.Versore()

            For k As Integer = 0 To ve2_nro - 1
                Dim ptemp As MideVan.G3dPunto = Me.ve3_punto_(k)

                ' ptemp is both the origin of the vertical line and the receiver of the hit point
                ' on the plane, so only the vertex's x and y matter for the inside test that
                ' follows. Only a return value of 1 is accepted.
                If G3d.IntersecaRettaPiano(ptemp, G3dVettore.VersoreKz, p0, n, ptemp) = 1 Then
                    If G3d.PuntoInTriangolo(p0, p1, p2, ptemp, 0.000001) Then
                        l_vert.Add(k)
                    End If
                End If
            Next k
        Next i

        ' A vertex on an edge shared by two triangles is found once for each triangle. Sorting and
        ' then removing consecutive equal values leaves each index once.
        l_vert.Sort()
        Sda.VetEliminaUgualiConsecutivi(l_vert)

        rp3_lista_vertici_da_fossato_ = l_vert.ToArray()
    End Function

    ''' <summary>
    ''' Tests each terrain triangle through its three vertices; a vertex counts when its vertical
    ''' projection falls inside any fossato triangle of segment ipt. With tint True a triangle is
    ''' kept only when all three vertices count; with tint False one counting vertex is enough.
    ''' </summary>
    Friend Function rp3_lista_triangoli_da_fossato_(irp As Integer, ipt As Integer, ByVal tint As Boolean) As Integer()
        Dim l_tri As New List(Of Integer)

        If rp2_fht(irp) <= 0.0 Then
            rp3_lista_triangoli_da_fossato_ = New Integer() {}
            Exit Function
        End If

        Dim rilVertX As Double() = New Double(-1) {}
        Dim rilVertY As Double() = New Double(-1) {}
        Dim rilVertZ As Double() = New Double(-1) {}
        Dim rilInd As Integer() = New Integer() {}
        If Not Me.rp3_tri_fossato_(irp, ipt, rilVertX, rilVertY, rilVertZ, rilInd) Then
            rp3_lista_triangoli_da_fossato_ = New Integer() {}
            Exit Function
        End If

        For ktri As Integer = 0 To ve2_nind \ 3 - 1
            Dim containt As Integer = 0
            For kv As Integer = 0 To 2
                ' punto sul triangolo
                Dim ptemp As MideVan.G3dPunto = Me.ve3_punto_(ve2_ind(3 * ktri + kv))

                ' triangoli con almeno un vertice sul triangolo (e poi la condizione é se intersecano o no) 
                For i As Integer = 0 To rilInd.Length - 1 Step 3
                    Dim p0 As New MideVan.G3dPunto(rilVertX(rilInd(i)), rilVertY(rilInd(i)), rilVertZ(rilInd(i)))
                    Dim p1 As New MideVan.G3dPunto(rilVertX(rilInd(i + 1)), rilVertY(rilInd(i + 1)), rilVertZ(rilInd(i + 1)))
                    Dim p2 As New MideVan.G3dPunto(rilVertX(rilInd(i + 2)), rilVertY(rilInd(i + 2)), rilVertZ(rilInd(i + 2)))

                    Dim v01 As New MideVan.G3dVettore(p0, p1)
                    Dim v02 As New MideVan.G3dVettore(p0, p2)
                    Dim n As MideVan.G3dVettore = v01.ProdVett(v02)
                    n.Versore()

                    If G3d.IntersecaRettaPiano(ptemp, G3dVettore.VersoreKz, p0, n, ptemp) = 1 Then
                        If G3d.PuntoInTriangolo(p0, p1, p2, ptemp, 0.000001) Then
                            ' Leaving the loop after the first hit counts each vertex at most
                            ' once, so containt stays between 0 and 3 and containt >= 3 means all
                            ' three vertices count.
                            containt += 1
                            Exit For
                        End If
                    End If
                Next i
                ' In the loose mode one counting vertex already decides the triangle, so the
                ' remaining vertices are not tested.
                If Not tint AndAlso containt > 0 Then Exit For
            Next kv
            ' AndAlso binds tighter than OrElse, so the test reads (tint AndAlso containt >= 3)
            ' OrElse (Not tint AndAlso containt > 0). For example, tint True with 2 counting
            ' vertices rejects the triangle, and tint False with 1 accepts it.
            If tint AndAlso containt >= 3 OrElse Not tint AndAlso containt > 0 Then
                l_tri.Add(ktri)
            End If
        Next ktri

        l_tri.Sort()
        Sda.VetEliminaUgualiConsecutivi(l_tri)

        rp3_lista_triangoli_da_fossato_ = l_tri.ToArray()
    End Function

    ''' <summary>
    ''' Refines the terrain triangles touched by any segment of the fossato of irp. For each listed
    ''' triangle whose ve3_dist_min_ value exceeds lmax, the side picked by ve3_ind_max_ is split
    ''' through db3_dividi_lato. It returns -1 when there is no fossato or lmax is too small, the
    ''' nonzero code of a failed split, or 0 when done.
    ''' </summary>
    Friend Function rp3_infittisci_tri_fossato_(irp As Integer, coef As Double, dmin As Double) As Integer
        Dim altezza As Double
        Dim iris As Integer
        Dim l_tri As New List(Of Integer)
        Dim kt As Integer
        Dim lmax As Double
        Dim nt As Integer
        Dim i0 As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim k0 As Integer
        Dim k1 As Integer
        Dim k2 As Integer
        Dim iv As Integer
        Dim x0, y0, z0 As Double

        If rp2_fht(irp) <= 0.0 Then
            rp3_infittisci_tri_fossato_ = -1
            Exit Function
        End If

        ' Example: with rp2_flb 2, rp2_fht 1.5, coef 0.5 and dmin 0.3, lmax is min(1.0, 0.75) =
        ' 0.75, and max(0.3, 0.75) keeps it at 0.75. With rp2_flb 0 the fht term alone gives 0.75,
        ' and with dmin 1 the result is raised to 1.0.
        lmax = rp2_flb(irp) * coef
        If lmax <= 0.000001 Then
            lmax = rp2_fht(irp) * coef
        Else
            lmax = Math.Min(lmax, rp2_fht(irp) * coef)
        End If
        lmax = Math.Max(dmin, lmax)

        If lmax <= 0.000001 Then
            rp3_infittisci_tri_fossato_ = -1
            Exit Function
        End If

        Dim ok As Boolean = True
        ' Collects the triangles of every segment from ipt 0 to rp2_npt - 2 with the loose test
        ' (tint False). A triangle under two adjacent segments appears twice until the sort and
        ' the removal of duplicates.
        For ipt = 0 To rp2_npt(irp) - 2
            l_tri.AddRange(Me.rp3_lista_triangoli_da_fossato_(irp, ipt, False))
        Next ipt
        l_tri.Sort()
        Sda.VetEliminaUgualiConsecutivi(l_tri)

        nt = l_tri.Count
        kt = 0
        ' A Do While loop is used, not a For loop, because nt and l_tri shrink inside the loop.
        Do While kt < nt

            ' These are the vertex indices of the current triangle, read from its triple in
            ' ve2_ind.
            i0 = Me.ve2_ind(3 * l_tri(kt))
            i1 = Me.ve2_ind(3 * l_tri(kt) + 1)
            i2 = Me.ve2_ind(3 * l_tri(kt) + 2)
            If Me.ve3_dist_min_(i0, i1, i2) > lmax Then
                iris = Me.ve3_ind_max_(i0, i1, i2)
                iv = Me.ve2_ind(3 * l_tri(kt) + iris)
                ' The new point comes from ve3_medio, applied to vertex iv and the next vertex in
                ' cyclic order. For example, iris 2 pairs the third vertex with the first.
                Me.ve3_medio(iv, Me.ve2_ind(3 * l_tri(kt) + (iris + 1) Mod 3), x0, y0, z0)

                ' iris is reused to hold the result of db3_dividi_lato, where 0 means success. Any
                ' other value ends the routine at once, and the splits already made stay in place.
                iris = Me.db3_dividi_lato(l_tri(kt), iris, x0, y0, z0, k0, k1, k2)
                If iris = 0 Then
                    ' k0 comes back from the split. It is dropped from the work list so it is not
                    ' processed again, and nt shrinks to match; kt steps back when it lay before.
                    Dim pk0 As Integer = l_tri.IndexOf(k0)
                    If pk0 >= 0 Then
                        l_tri.RemoveAt(pk0)
                        nt = nt - 1
                        ' Example: with l_tri [4, 7, 9], kt 1 and k0 = 7, the list becomes [4, 9],
                        ' kt drops to 0 and the increment below moves on to 9, so no entry is
                        ' skipped.
                        If pk0 <= kt Then kt -= 1
                    End If
                Else
                    rp3_infittisci_tri_fossato_ = iris
                    Exit Function
                End If
            End If
            kt += 1
        Loop

        rp3_infittisci_tri_fossato_ = 0
    End Function

    ''' <summary>
    ''' Sets ve2_z of every terrain vertex that lies under a fossato triangle to the height of that
    ''' triangle's plane; x and y are not changed. When a vertex lies under several triangles, the
    ''' last one tested, by segment and then by triangle, wins.
    ''' </summary>
    Friend Sub rp3_trasla_vertici_su_fossato(irp As Integer)
        Dim rTemp() As Double = New Double(-1) {}
        Dim sTemp() As Double = New Double(-1) {}
        Dim tTemp() As Double = New Double(-1) {}
        Dim ind() As Integer = New Integer(-1) {}

        If rp2_fht(irp) <= 0.0 Then
            Exit Sub
        End If

        For ipt As Integer = 0 To rp2_npt(irp) - 2
            ' The temporary arrays are passed ByRef for each segment. A segment is skipped when
            ' rp3_tri_fossato_ returns False.
            If Me.rp3_tri_fossato_(irp, ipt, rTemp, sTemp, tTemp, ind) Then
                For i As Integer = 0 To ind.Length - 1 Step 3
                    Dim p0 As New MideVan.G3dPunto(rTemp(ind(i)), sTemp(ind(i)), tTemp(ind(i)))
                    Dim p1 As New MideVan.G3dPunto(rTemp(ind(i + 1)), sTemp(ind(i + 1)), tTemp(ind(i + 1)))
                    Dim p2 As New MideVan.G3dPunto(rTemp(ind(i + 2)), sTemp(ind(i + 2)), tTemp(ind(i + 2)))

                    Dim v01 As New MideVan.G3dVettore(p0, p1)
                    Dim v02 As New MideVan.G3dVettore(p0, p2)
                    Dim n As MideVan.G3dVettore = v01.ProdVett(v02)
                    n.Versore()

                    For k As Integer = 0 To ve2_nro - 1
                        Dim ptemp As MideVan.G3dPunto = Me.ve3_punto_(k)

                        If G3d.IntersecaRettaPiano(ptemp, G3dVettore.VersoreKz, p0, n, ptemp) = 1 Then
                            If G3d.PuntoInTriangolo(p0, p1, p2, ptemp, 0.000001) Then
                                ve2_z(k) = ptemp.z
                            End If
                        End If
                    Next k
                Next i
            End If
        Next ipt
    End Sub

    ''' <summary>
    ''' Works like rp3_trasla_vertici_su_fossato, but projects onto the two-triangle quads from
    ''' rp3_tri_fossato_base_.
    ''' </summary>
    Friend Sub rp3_trasla_vertici_su_base_fossato(irp As Integer)
        Dim rTemp() As Double = New Double(-1) {}
        Dim sTemp() As Double = New Double(-1) {}
        Dim tTemp() As Double = New Double(-1) {}
        Dim ind() As Integer = New Integer(-1) {}

        If rp2_fht(irp) <= 0.0 Then
            Exit Sub
        End If

        For ipt As Integer = 0 To rp2_npt(irp) - 2
            If Me.rp3_tri_fossato_base_(irp, ipt, rTemp, sTemp, tTemp, ind) Then
                For i As Integer = 0 To ind.Length - 1 Step 3
                    Dim p0 As New MideVan.G3dPunto(rTemp(ind(i)), sTemp(ind(i)), tTemp(ind(i)))
                    Dim p1 As New MideVan.G3dPunto(rTemp(ind(i + 1)), sTemp(ind(i + 1)), tTemp(ind(i + 1)))
                    Dim p2 As New MideVan.G3dPunto(rTemp(ind(i + 2)), sTemp(ind(i + 2)), tTemp(ind(i + 2)))

                    Dim v01 As New MideVan.G3dVettore(p0, p1)
                    Dim v02 As New MideVan.G3dVettore(p0, p2)
                    Dim n As MideVan.G3dVettore = v01.ProdVett(v02)
                    n.Versore()

                    For k As Integer = 0 To ve2_nro - 1
                        Dim ptemp As MideVan.G3dPunto = Me.ve3_punto_(k)

                        If G3d.IntersecaRettaPiano(ptemp, G3dVettore.VersoreKz, p0, n, ptemp) = 1 Then
                            If G3d.PuntoInTriangolo(p0, p1, p2, ptemp, 0.000001) Then
                                ve2_z(k) = ptemp.z
                            End If
                        End If
                    Next k
                Next i
            End If
        Next ipt
    End Sub

    ''' <summary>
    ''' Gives each terrain triangle whose centroid lies under a fossato triangle a value in
    ''' ve2_iter. The value depends on the position i \ 3 of that fossato triangle within its
    ''' segment, so it relies on the order in which rp3_tri_fossato_ returns its triangles.
    ''' </summary>
    Friend Sub rp3_assegna_tipiterreno_su_fossato(irp As Integer)
        Dim rTemp() As Double = New Double(-1) {}
        Dim sTemp() As Double = New Double(-1) {}
        Dim tTemp() As Double = New Double(-1) {}
        Dim ind() As Integer = New Integer(-1) {}

        If rp2_fht(irp) <= 0.0 Then
            Exit Sub
        End If

        For ipt As Integer = 0 To rp2_npt(irp) - 2
            If Me.rp3_tri_fossato_(irp, ipt, rTemp, sTemp, tTemp, ind) Then
                For i As Integer = 0 To ind.Length - 1 Step 3
                    Dim p0 As New MideVan.G3dPunto(rTemp(ind(i)), sTemp(ind(i)), tTemp(ind(i)))
                    Dim p1 As New MideVan.G3dPunto(rTemp(ind(i + 1)), sTemp(ind(i + 1)), tTemp(ind(i + 1)))
                    Dim p2 As New MideVan.G3dPunto(rTemp(ind(i + 2)), sTemp(ind(i + 2)), tTemp(ind(i + 2)))

                    Dim v01 As New MideVan.G3dVettore(p0, p1)
                    Dim v02 As New MideVan.G3dVettore(p0, p2)
                    Dim n As MideVan.G3dVettore = v01.ProdVett(v02)
                    n.Versore()

                    For k As Integer = 0 To ve2_nind - 1 Step 3
                        Dim p3 As MideVan.G3dPunto = Me.ve3_punto_(ve2_ind(k))
                        Dim p4 As MideVan.G3dPunto = Me.ve3_punto_(ve2_ind(k + 1))
                        Dim p5 As MideVan.G3dPunto = Me.ve3_punto_(ve2_ind(k + 2))
                        ' The centroid is the sum of the three vertices times 1/3. For example,
                        ' (0,0,0), (3,0,0) and (0,3,3) give (1,1,1); only its x and y are used
                        ' after the projection.
                        Dim ptemp As New MideVan.G3dPunto(p3.x + p4.x + p5.x, p3.y + p4.y + p5.y, p3.z + p4.z + p5.z)
                        ptemp.Moltiplica(1 / 3)

                        If G3d.IntersecaRettaPiano(ptemp, G3dVettore.VersoreKz, p0, n, ptemp) = 1 Then
                            If G3d.PuntoInTriangolo(p0, p1, p2, ptemp, 0.000001) Then
                                ' Triangles 0 and 1 take rp2_ftt0, triangles 2 and 3 take
                                ' rp2_fttb, and triangles 4 and above take rp2_ftt1. For example,
                                ' i = 9 gives 3, which takes fttb, and i = 12 gives 4, which takes
                                ' ftt1.
                                If i \ 3 < 2 Then
                                    ve2_iter(k \ 3) = rp2_ftt0(irp)
                                ElseIf i \ 3 > 3 Then
                                    ve2_iter(k \ 3) = rp2_ftt1(irp)
                                Else
                                    ve2_iter(k \ 3) = rp2_fttb(irp)
                                End If
                            End If
                        End If
                    Next k
                Next i
            End If
        Next ipt
    End Sub

#End Region 'FOSSATO

#Region "BOE"

    ''' <summary>
    ''' Clears one slot and sets bo2_ti to 0. The defaults from bo3_predef_boa differ: hi 100 and ti
    ''' -1.
    ''' </summary>
    Friend Sub bo3_azzera_boa(ind As Integer)
        bo2_xi(ind) = 0.0
        bo2_yi(ind) = 0.0
        bo2_hi(ind) = 0.0
        bo2_ti(ind) = 0
        bo2_desc(ind) = String.Empty
        bo2_at(ind) = 0
        bo2_rz(ind) = 0.0
    End Sub

    ''' <summary>
    ''' bo2_ti = -1 means no cached triangle, so the first bo3_base_boa_ call searches the whole
    ''' surface.
    ''' </summary>
    Friend Sub bo3_predef_boa(ind As Integer)
        bo2_xi(ind) = 0.0
        bo2_yi(ind) = 0.0
        bo2_hi(ind) = 100.0
        bo2_ti(ind) = -1
        bo2_desc(ind) = String.Empty
        bo2_at(ind) = 0
        bo2_rz(ind) = 0.0
    End Sub

    ''' <summary>
    ''' Appends at index bo2_nro, so the arrays must already have room for that index.
    ''' </summary>
    Friend Sub bo3_aggiungi_boa()
        bo3_predef_boa(bo2_nro)
        bo2_nro += 1
    End Sub

    ''' <summary>
    ''' Example: with bo2_nro 4 and ind 1, entries 2 and 3 move to slots 1 and 2, slot 3 is cleared,
    ''' and the count becomes 3.
    ''' </summary>
    Friend Sub bo3_elimina_boa(ind As Integer)
        Dim i As Integer

        For i = ind To bo2_nro - 2
            bo3_copia_boa(i + 1, i)
        Next i

        bo3_azzera_boa(bo2_nro - 1)
        bo2_nro -= 1
    End Sub

    Friend Sub bo3_svuota_boe()
        Dim i As Integer

        For i = 0 To bo2_nro - 1
            bo3_azzera_boa(i)
        Next i
        bo2_nro = 0
    End Sub

    Friend Sub bo3_copia_boa(punori As Integer, pundest As Integer)
        bo2_xi(pundest) = bo2_xi(punori)
        bo2_yi(pundest) = bo2_yi(punori)
        bo2_hi(pundest) = bo2_hi(punori)
        bo2_desc(pundest) = bo2_desc(punori)
        bo2_at(pundest) = bo2_at(punori)
        bo2_rz(pundest) = bo2_rz(punori)

        ' bo2_ti is copied as well, so the cached triangle stays with its entry when entries
        ' shift.
        bo2_ti(pundest) = bo2_ti(punori)
    End Sub

    ''' <summary>
    ''' Returns in z0 the surface height under (bo2_xi, bo2_yi). It first tries the cached triangle
    ''' bo2_ti; if there is none or it misses, it searches the whole surface with
    ''' ve3_interseca_versante_. The cache is then set to the triangle found, or to -1 if none is
    ''' found.
    ''' </summary>
    Friend Function bo3_base_boa_(ibr As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, ByRef itri As Integer) As Boolean
        Dim ok As Boolean

        x0 = bo2_xi(ibr)
        y0 = bo2_yi(ibr)

        itri = -1

        ok = False
        If bo2_ti(ibr) >= 0 Then
            ok = ve3_interseca_triangolo_(x0, y0, bo2_ti(ibr), z0)
            itri = bo2_ti(ibr)
        End If
        If Not ok Then
            ok = ve3_interseca_versante_(x0, y0, z0, itri)
            If ok Then
                bo2_ti(ibr) = itri
            Else
                bo2_ti(ibr) = -1
            End If
        End If

        If ok Then
            bo3_base_boa_ = True
        Else
            Dim zmin As Double
            Dim zmax As Double

            ' When no triangle contains the point, z0 gets the lowest terrain z and the function
            ' returns False. se3_l2d_centro uses the highest z in the same case.
            ve3_z_minmax(zmin, zmax)
            z0 = zmin

            bo3_base_boa_ = False
        End If
    End Function

#End Region 'BOE

#Region "SEZIONI VERTICALI"

    Friend Sub sc3_azzera_sezione(ind As Integer)
        sc2_desc(ind) = String.Empty
        sc2_x0(ind) = 0.0
        sc2_y0(ind) = 0.0
        sc2_x1(ind) = 0.0
        sc2_y1(ind) = 0.0
        sc2_ti(ind) = 0
    End Sub

    ''' <summary>
    ''' The description is numbered by the current count, not by ind. For example, with 3 sections
    ''' and language "en", compared case-insensitively, it becomes "Section 4".
    ''' </summary>
    Friend Sub sc3_predef_sezione(ind As Integer)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sc2_desc(ind) = String.Format("Section {0}", sc2_nro + 1)
        Else
            sc2_desc(ind) = String.Format("Sezione {0}", sc2_nro + 1)
        End If
        sc2_x0(ind) = 0.0
        sc2_y0(ind) = 0.0
        sc2_x1(ind) = 0.0
        sc2_y1(ind) = 0.0
        sc2_ti(ind) = -1
    End Sub

    Friend Sub sc3_aggiungi_sezione()
        sc3_predef_sezione(sc2_nro)
        sc2_nro += 1
    End Sub

    ''' <summary>
    ''' Appends a section centred on p, along n after Ruota90a. Its endpoints are p minus and plus
    ''' the rotated vector, so its length is twice the vector's length. For example, p (10,5) with a
    ''' rotated vector (0,2) gives a section from (10,3) to (10,7).
    ''' </summary>
    Friend Sub sc3_aggiungi_sezione(p As MideVan.G2dPunto, n As MideVan.G2dVettore)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            sc2_desc(sc2_nro) = String.Format("Section {0}", sc2_nro + 1)
        Else
            sc2_desc(sc2_nro) = String.Format("Sezione {0}", sc2_nro + 1)
        End If
        n.Ruota90a()
        sc2_x0(sc2_nro) = p.x - n.u
        sc2_y0(sc2_nro) = p.y - n.v
        sc2_x1(sc2_nro) = p.x + n.u
        sc2_y1(sc2_nro) = p.y + n.v
        sc2_ti(sc2_nro) = -1
        sc2_nro += 1
    End Sub

    ''' <summary>
    ''' Deletes by shifting the later entries down one, clearing the old last slot and decrementing
    ''' the count; ind must be below sc2_nro.
    ''' </summary>
    Friend Sub sc3_elimina_sezione(ind As Integer)
        Dim i As Integer

        For i = ind To sc2_nro - 2
            sc3_copia_sezione(i + 1, i)
        Next i

        sc3_azzera_sezione(sc2_nro - 1)
        sc2_nro -= 1
    End Sub

    Friend Sub sc3_svuota_sezioni()
        Dim i As Integer

        For i = 0 To sc2_nro - 1
            sc3_azzera_sezione(i)
        Next i
        sc2_nro = 0
    End Sub

    Friend Sub sc3_copia_sezione(punori As Integer, pundest As Integer)
        sc2_desc(pundest) = sc2_desc(punori)
        sc2_x0(pundest) = sc2_x0(punori)
        sc2_y0(pundest) = sc2_y0(punori)
        sc2_x1(pundest) = sc2_x1(punori)
        sc2_y1(pundest) = sc2_y1(punori)
        sc2_ti(pundest) = sc2_ti(punori)
    End Sub

#End Region 'SEZIONI VERTICALI

#Region "VISTE PROSPETTICHE"

    Friend Sub od3_vis_azzera(ind As Integer)
        od2_luc_amb(ind) = 0
        od2_luc_fro(ind) = 0
        od2_luc_lat(ind) = 0
        od2_luc_ver(ind) = 0
        od2_luc_neb(ind) = False
        od2_pos_x(ind) = 0.0
        od2_pos_y(ind) = 0.0
        od2_pos_z(ind) = 0.0
        od2_asg_u(ind) = 0.0
        od2_asg_v(ind) = 0.0
        od2_asg_w(ind) = 0.0
        od2_asu_u(ind) = 0.0
        od2_asu_v(ind) = 0.0
        od2_asu_w(ind) = 0.0
    End Sub

    Friend Sub od3_vis_aggiungi()
        od3_vis_azzera(od2_vis_nro)
        od2_vis_nro += 1
    End Sub

    ''' <summary>
    ''' Copies run from the last entry down to ind, so each entry moves before it is overwritten.
    ''' For example, with 3 views and ind 1, entries 2 and 1 go to slots 3 and 2, and slot 1 is
    ''' cleared. The arrays need room for index od2_vis_nro.
    ''' </summary>
    Friend Sub od3_vis_inserisci(ind As Integer)
        Dim i As Integer

        For i = od2_vis_nro - 1 To ind Step -1
            od3_vis_copia(i, i + 1)
        Next i

        od3_vis_azzera(ind)
        od2_vis_nro += 1
    End Sub

    ''' <summary>
    ''' Unlike the other delete routines, this one leaves the old last slot as it was and only
    ''' reduces the count.
    ''' </summary>
    Friend Sub od3_vis_elimina(ind As Integer)
        Dim i As Integer

        For i = ind To od2_vis_nro - 2
            od3_vis_copia(i + 1, i)
        Next i

        od2_vis_nro -= 1
    End Sub

    Friend Sub od3_vis_copia(indori As Integer, inddest As Integer)
        od2_luc_amb(inddest) = od2_luc_amb(indori)
        od2_luc_fro(inddest) = od2_luc_fro(indori)
        od2_luc_lat(inddest) = od2_luc_lat(indori)
        od2_luc_ver(inddest) = od2_luc_ver(indori)
        od2_luc_neb(inddest) = od2_luc_neb(indori)
        od2_pos_x(inddest) = od2_pos_x(indori)
        od2_pos_y(inddest) = od2_pos_y(indori)
        od2_pos_z(inddest) = od2_pos_z(indori)
        od2_asg_u(inddest) = od2_asg_u(indori)
        od2_asg_v(inddest) = od2_asg_v(indori)
        od2_asg_w(inddest) = od2_asg_w(indori)
        od2_asu_u(inddest) = od2_asu_u(indori)
        od2_asu_v(inddest) = od2_asu_v(indori)
        od2_asu_w(inddest) = od2_asu_w(indori)
    End Sub

    Friend Sub od3_vis_svuota()
        Dim i As Integer

        For i = 0 To od2_vis_nro - 1
            od3_vis_azzera(i)
        Next i
        od2_vis_nro = 0
    End Sub

#End Region 'VISTE PROSPETTICHE

#Region "SEZIONI PERSONALIZZATE"

    ''' <summary>
    ''' Moves both endpoints of the se2_p2d segment by the same offset (dx, dy).
    ''' </summary>
    Friend Sub se3_cpd_trasla(dx As Double, dy As Double)
        se2_p2d_x0 += dx
        se2_p2d_y0 += dy
        se2_p2d_x1 += dx
        se2_p2d_y1 += dy
    End Sub

    ''' <summary>
    ''' Clears vertex slots 0 to 500 whatever the count, so the second array dimension must hold at
    ''' least 501 entries.
    ''' </summary>
    Friend Sub se3_l2d_azzera(ind As Integer)
        Dim i As Integer

        For i = 0 To 500
            se2_l2d_xver(ind, i) = 0.0
            se2_l2d_yver(ind, i) = 0.0
        Next i
        se2_l2d_desc(ind) = String.Empty
        se2_l2d_col(ind) = Color.Black
        se2_l2d_nve(ind) = 0

        se2_lti(ind) = 0
    End Sub

    ''' <summary>
    ''' A new polyline takes its colour from the global parameters and has no cached triangle
    ''' (se2_lti -1).
    ''' </summary>
    Friend Sub se3_l2d_aggiungi()
        se3_l2d_azzera(se2_l2d_nro)
        se2_l2d_col(se2_l2d_nro) = g_dp.ParGlo(0).ParColor(JJ.JXR.COLORI_SEZIONE_DEFAULT)
        se2_lti(se2_l2d_nro) = -1
        se2_l2d_nro += 1
    End Sub

    Friend Sub se3_l2d_elimina(ind As Integer)
        Dim i As Integer

        For i = ind To se2_l2d_nro - 2
            se3_l2d_copia(i + 1, i)
        Next i

        se3_l2d_azzera(se2_l2d_nro - 1)
        se2_l2d_nro -= 1
    End Sub

    Friend Sub se3_l2d_svuota()
        Dim i As Integer

        For i = 0 To se2_l2d_nro - 1
            se3_l2d_azzera(i)
        Next i
        se2_l2d_nro = 0
    End Sub

    ''' <summary>
    ''' Only the first se2_l2d_nve(punori) vertices are copied. Slots above that in pundest keep
    ''' their old values but fall outside the new count.
    ''' </summary>
    Friend Sub se3_l2d_copia(punori As Integer, pundest As Integer)
        Dim i As Integer

        For i = 0 To se2_l2d_nve(punori) - 1
            se2_l2d_xver(pundest, i) = se2_l2d_xver(punori, i)
            se2_l2d_yver(pundest, i) = se2_l2d_yver(punori, i)
        Next i
        se2_l2d_desc(pundest) = se2_l2d_desc(punori)
        se2_l2d_col(pundest) = se2_l2d_col(punori)
        se2_l2d_nve(pundest) = se2_l2d_nve(punori)
        se2_lti(pundest) = se2_lti(punori)
    End Sub

    ''' <summary>
    ''' With no vertices, the new vertex goes at (0,0); otherwise it goes at the last vertex plus
    ''' 100 in x and y, so (20,30) gives (120,130). A negative count is reset to 0 and no vertex is
    ''' added.
    ''' </summary>
    Friend Sub se3_l2d_aggiungi_vertice(ipol As Integer)
        Dim nvprec As Integer

        nvprec = se2_l2d_nve(ipol)
        If nvprec < 0 Then
            se2_l2d_nve(ipol) = 0
        ElseIf nvprec = 0 Then
            se3_l2d_aggiungi_vertice(ipol, 0.0, 0.0)
        Else
            se3_l2d_aggiungi_vertice(ipol, se2_l2d_xver(ipol, se2_l2d_nve(ipol) - 1) + 100.0, se2_l2d_yver(ipol, se2_l2d_nve(ipol) - 1) + 100.0)
        End If
    End Sub

    ''' <summary>
    ''' Writes at the slot equal to the current count, then increments the count.
    ''' </summary>
    Friend Sub se3_l2d_aggiungi_vertice(ipol As Integer, x As Double, y As Double)
        se2_l2d_xver(ipol, se2_l2d_nve(ipol)) = x
        se2_l2d_yver(ipol, se2_l2d_nve(ipol)) = y
        se2_l2d_nve(ipol) += 1
    End Sub

    ''' <summary>
    ''' Places the new vertex at the midpoint of the edge it splits; ind 0 uses the closing edge
    ''' from the last vertex to the first. For example, with (0,0), (4,0), (4,2), ind 0 gives (2,1)
    ''' and ind 2 gives (4,1).
    ''' </summary>
    Friend Sub se3_l2d_inserisci_vertice(ipol As Integer, ind As Integer)
        Dim xx As Double = 0.0
        Dim yy As Double = 0.0

        If ind > 0 Then
            xx = 0.5 * (se2_l2d_xver(ipol, ind - 1) + se2_l2d_xver(ipol, ind))
            yy = 0.5 * (se2_l2d_yver(ipol, ind - 1) + se2_l2d_yver(ipol, ind))
        Else
            xx = 0.5 * (se2_l2d_xver(ipol, se2_l2d_nve(ipol) - 1) + se2_l2d_xver(ipol, 0))
            yy = 0.5 * (se2_l2d_yver(ipol, se2_l2d_nve(ipol) - 1) + se2_l2d_yver(ipol, 0))
        End If

        se3_l2d_inserisci_vertice(ipol, ind, xx, yy)
    End Sub

    ''' <summary>
    ''' The shift runs back to front so no vertex is overwritten before it moves. ind equal to the
    ''' count appends the vertex.
    ''' </summary>
    Friend Sub se3_l2d_inserisci_vertice(ipol As Integer, ind As Integer, x As Double, y As Double)
        Dim i As Integer

        For i = se2_l2d_nve(ipol) - 1 To ind Step -1
            se3_l2d_copia_vertice(ipol, i, i + 1)
        Next i
        se2_l2d_xver(ipol, ind) = x
        se2_l2d_yver(ipol, ind) = y
        se2_l2d_nve(ipol) += 1
    End Sub

    ''' <summary>
    ''' Later vertices move down one slot. The old last slot keeps its values, and only the count
    ''' goes down.
    ''' </summary>
    Friend Sub se3_l2d_elimina_vertice(ipol As Integer, ind As Integer)
        Dim i As Integer

        For i = ind To se2_l2d_nve(ipol) - 2
            se3_l2d_copia_vertice(ipol, i + 1, i)
        Next i
        se2_l2d_nve(ipol) -= 1
    End Sub

    Friend Sub se3_l2d_copia_vertice(ipol As Integer, indori As Integer, inddest As Integer)
        se2_l2d_xver(ipol, inddest) = se2_l2d_xver(ipol, indori)
        se2_l2d_yver(ipol, inddest) = se2_l2d_yver(ipol, indori)
    End Sub

    Friend Sub se3_l2d_svuota_vertici(ipol As Integer)
        Dim i As Integer

        For i = 0 To se2_l2d_nve(ipol) - 1
            se2_l2d_xver(ipol, i) = 0.0
            se2_l2d_yver(ipol, i) = 0.0
        Next i
        se2_l2d_nve(ipol) = 0
    End Sub

    Friend Function se3_l2d_punto2d_(ipol As Integer, iver As Integer) As MideVan.G2dPunto
        se3_l2d_punto2d_ = New MideVan.G2dPunto(se2_l2d_xver(ipol, iver), se2_l2d_yver(ipol, iver))
    End Function

    Friend Function se3_l2d_polilinea2d_(ipol As Integer) As MideVan.G2dPolilinea
        Dim p As New MideVan.G2dPolilinea(se2_l2d_nve(ipol))
        Dim i As Integer

        For i = 0 To se2_l2d_nve(ipol) - 1
            p.Vertice(i) = se3_l2d_punto2d_(ipol, i)
        Next i
        se3_l2d_polilinea2d_ = p
    End Function

    ''' <summary>
    ''' Returns the plain mean of the vertices, not the centroid of the area they enclose. For
    ''' example, (0,0), (2,0), (2,2), (0,2) give (1,1). It returns False with (0,0) when there are
    ''' no vertices.
    ''' </summary>
    Friend Function se3_l2d_centro(ipol As Integer,
                                   ByRef x0 As Double, ByRef y0 As Double) As Boolean
        Dim i As Integer

        x0 = 0
        y0 = 0
        If se2_l2d_nve(ipol) <= 0 Then
            se3_l2d_centro = False
            Exit Function
        End If

        For i = 0 To se2_l2d_nve(ipol) - 1
            x0 = x0 + se2_l2d_xver(ipol, i)
            y0 = y0 + se2_l2d_yver(ipol, i)
        Next i

        x0 /= se2_l2d_nve(ipol)
        y0 /= se2_l2d_nve(ipol)
        se3_l2d_centro = True
    End Function

    ''' <summary>
    ''' Adds the surface height under the mean point, looked up as in bo3_base_boa_ through the
    ''' cache in se2_lti. When nothing is found it returns False with z0 set to the highest terrain
    ''' z. With no vertices it returns all zeros and itri -1, and leaves se2_lti unchanged.
    ''' </summary>
    Friend Function se3_l2d_centro(ipol As Integer,
                                   ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double,
                                   ByRef itri As Integer) As Boolean
        Dim ok As Boolean

        x0 = 0
        y0 = 0
        z0 = 0
        itri = -1
        If Not se3_l2d_centro(ipol, x0, y0) Then
            se3_l2d_centro = False
            Exit Function
        End If

        ok = False
        If se2_lti(ipol) >= 0 Then
            ok = ve3_interseca_triangolo_(x0, y0, se2_lti(ipol), z0)
            itri = se2_lti(ipol)
        End If
        If Not ok Then
            ok = ve3_interseca_versante_(x0, y0, z0, itri)
            If ok Then
                se2_lti(ipol) = itri
            Else
                se2_lti(ipol) = -1
            End If
        End If
        If ok Then
            se3_l2d_centro = True
        Else
            Dim zmin As Double
            Dim zmax As Double

            ve3_z_minmax(zmin, zmax)
            z0 = zmax

            se3_l2d_centro = False
        End If
    End Function

#End Region 'SEZIONI PERSONALIZZATE

End Class
