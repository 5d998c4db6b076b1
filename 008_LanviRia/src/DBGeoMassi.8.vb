' Keeps 2D polygons in parallel arrays indexed by polygon number. Vertex coordinates live in
' se2_a2d_xver and se2_a2d_yver, the vertex count in se2_a2d_nve, and description, colour and a
' cached triangle index in se2_ati, while se2_a2d_nro counts the polygons in use. Adding, deleting
' and clearing polygons all blank slots through se3_a2d_azzera. Vertex routines append, insert and
' delete by shifting entries, taking default positions from neighbouring vertices. The 3D centre
' lookup joins the vertex mean with surface intersection and keeps se2_ati as a hint for the next
' call.
Option Compare Text


Imports MideVan
Partial Class DBGeoMassi
    '***************************************************************************
    '***************************************************************************

    Friend Sub se3_l2d_trasla(ByVal ipol As Integer, ByVal dx As Double, ByVal dy As Double)
        ' Moves only the first se2_l2d_nve(ipol) vertices; slots past the count keep their values.
        For iver As Integer = 0 To se2_l2d_nve(ipol) - 1
            se2_l2d_xver(ipol, iver) += dx
            se2_l2d_yver(ipol, iver) += dy
        Next
    End Sub
    '***************************************************************************
    '***************************************************************************
    '*                               POLIGONI
    '***************************************************************************

    Friend Sub se3_a2d_azzera(ByVal ind As Integer)
        ' Clears vertex slots 0 to 1000 whatever the current count, so the vertex dimension of
        ' both coordinate arrays must reach index 1000.
        For iver As Integer = 0 To 1000
            se2_a2d_xver(ind, iver) = 0
            se2_a2d_yver(ind, iver) = 0
        Next
        se2_a2d_desc(ind) = String.Empty
        se2_a2d_col(ind) = Color.Black
        se2_a2d_nve(ind) = 0
        se2_ati(ind) = 0
    End Sub

    Friend Sub se3_a2d_aggiungi()
        ' The new polygon goes in the first unused slot, se2_a2d_nro, which is cleared first so
        ' vertices from an earlier deleted polygon cannot reappear; the count is raised only once
        ' the slot is ready.
        se3_a2d_azzera(se2_a2d_nro)
        se2_a2d_col(se2_a2d_nro) = g_dp.ParGlo(0).ParColor(7)
        ' -1 makes the first se3_a2d_centro call do the full surface search instead of testing a
        ' cached triangle, since only values of 0 or more are tried as a cache.
        se2_ati(se2_a2d_nro) = -1
        se2_a2d_nro += 1
    End Sub

    Friend Sub se3_a2d_elimina(ByVal ind As Integer)
        ' Shifts every later polygon down one slot, keeping order: deleting slot 1 of 4 copies 2
        ' to 1 and 3 to 2, then blanks slot 3 and leaves three polygons.
        For i As Integer = ind To se2_a2d_nro - 2
            se3_a2d_copia(i + 1, i)
        Next
        se3_a2d_azzera(se2_a2d_nro - 1)
        se2_a2d_nro -= 1
    End Sub

    Friend Sub se3_a2d_svuota()
        For i As Integer = 0 To se2_a2d_nro - 1
            se3_a2d_azzera(i)
        Next
        se2_a2d_nro = 0
    End Sub

    Friend Sub se3_a2d_copia(ByVal punori As Integer, ByVal pundest As Integer)
        ' Only the source's nve vertices are copied; higher destination slots keep old values but
        ' lie past the copied count.
        For iver As Integer = 0 To se2_a2d_nve(punori) - 1
            se2_a2d_xver(pundest, iver) = se2_a2d_xver(punori, iver)
            se2_a2d_yver(pundest, iver) = se2_a2d_yver(punori, iver)
        Next
        se2_a2d_desc(pundest) = se2_a2d_desc(punori)
        se2_a2d_col(pundest) = se2_a2d_col(punori)
        se2_a2d_nve(pundest) = se2_a2d_nve(punori)
        se2_ati(pundest) = se2_ati(punori)
    End Sub

    Friend Sub se3_a2d_aggiungi_vertice(ByVal ipol As Integer)
        Dim xg As Double, yg As Double
        Select Case se2_a2d_nve(ipol)
            ' A negative count is only reset to zero; no vertex is added in this case.
            Case Is < 0
                se2_a2d_nve(ipol) = 0
            Case 0
                se3_a2d_aggiungi_vertice(ipol, 0, 0)
            Case 1
                ' With one vertex, the second is placed 100 units along each axis from it, e.g.
                ' (10,20) gives (110,120).
                se3_a2d_aggiungi_vertice(ipol, se2_a2d_xver(ipol, 0) + 100, se2_a2d_yver(ipol, 0) + 100)
            Case Else
                ' With two or more, the new last vertex goes at the midpoint of the closing edge,
                ' e.g. first (0,0) and last (10,4) give (5,2).
                xg = 0.5F * (se2_a2d_xver(ipol, 0) + se2_a2d_xver(ipol, se2_a2d_nve(ipol) - 1))
                yg = 0.5F * (se2_a2d_yver(ipol, 0) + se2_a2d_yver(ipol, se2_a2d_nve(ipol) - 1))
                se3_a2d_aggiungi_vertice(ipol, xg, yg)
        End Select
    End Sub

    Friend Sub se3_a2d_aggiungi_vertice(ByVal ipol As Integer, ByVal x As Double, ByVal y As Double)
        ' Writes into slot nve before raising the count, so the vertex dimension must have room
        ' for it.
        se2_a2d_xver(ipol, se2_a2d_nve(ipol)) = x
        se2_a2d_yver(ipol, se2_a2d_nve(ipol)) = y
        se2_a2d_nve(ipol) += 1
    End Sub

    Friend Sub se3_a2d_inserisci_vertice(ByVal ipol As Integer, ByVal ind As Integer)
        Dim xx As Double = 0
        Dim yy As Double = 0
        ' The default point is the midpoint of the edge ending at vertex ind; for ind 0 that is
        ' the closing edge from the last vertex, so at least one vertex must exist.
        If ind > 0 Then
            xx = 0.5F * (se2_a2d_xver(ipol, ind - 1) + se2_a2d_xver(ipol, ind))
            yy = 0.5F * (se2_a2d_yver(ipol, ind - 1) + se2_a2d_yver(ipol, ind))
        Else
            xx = 0.5F * (se2_a2d_xver(ipol, se2_a2d_nve(ipol) - 1) + se2_a2d_xver(ipol, 0))
            yy = 0.5F * (se2_a2d_yver(ipol, se2_a2d_nve(ipol) - 1) + se2_a2d_yver(ipol, 0))
        End If
        se3_a2d_inserisci_vertice(ipol, ind, xx, yy)
    End Sub

    Friend Sub se3_a2d_inserisci_vertice(ByVal ipol As Integer, ByVal ind As Integer, ByVal x As Double, ByVal y As Double)
        ' Runs backwards from the last vertex so each slot is copied up before it is overwritten;
        ' ind equal to nve skips the loop and appends.
        For i As Integer = se2_a2d_nve(ipol) - 1 To ind Step -1
            se3_a2d_copia_vertice(ipol, i, i + 1)
        Next
        se2_a2d_xver(ipol, ind) = x
        se2_a2d_yver(ipol, ind) = y
        se2_a2d_nve(ipol) += 1
    End Sub

    Friend Sub se3_a2d_elimina_vertice(ByVal ipol As Integer, ByVal ind As Integer)
        ' Later vertices move down one place; the old last slot keeps its value but drops outside
        ' the count.
        For i As Integer = ind To se2_a2d_nve(ipol) - 2
            se3_a2d_copia_vertice(ipol, i + 1, i)
        Next
        se2_a2d_nve(ipol) -= 1
    End Sub

    Friend Sub se3_a2d_copia_vertice(ByVal ipol As Integer, ByVal indori As Integer, ByVal inddest As Integer)
        se2_a2d_xver(ipol, inddest) = se2_a2d_xver(ipol, indori)
        se2_a2d_yver(ipol, inddest) = se2_a2d_yver(ipol, indori)
    End Sub

    Friend Sub se3_a2d_svuota_vertici(ByVal ipol As Integer)
        For iver As Integer = 0 To se2_a2d_nve(ipol) - 1
            se2_a2d_xver(ipol, iver) = 0
            se2_a2d_yver(ipol, iver) = 0
        Next
        se2_a2d_nve(ipol) = 0
    End Sub

    Friend Function se3_a2d_punto2d_(ByVal ipol As Integer, ByVal iver As Integer) As G2dPunto
        ' Wraps the index so nve maps to vertex 0, e.g. with 4 vertices index 5 gives vertex 1;
        ' the count must be non-zero, and a negative index stays negative under VB Mod.
        iver = iver Mod se2_a2d_nve(ipol)
        Return New G2dPunto(se2_a2d_xver(ipol, iver), se2_a2d_yver(ipol, iver))
    End Function

    Friend Function se3_a2d_poligono2d_(ByVal ipol As Integer) As G2dPoligono
        Dim p2 As New G2dPoligono(se2_a2d_nve(ipol))
        For iver As Integer = 0 To se2_a2d_nve(ipol) - 1
            p2.Vertice(iver) = se3_a2d_punto2d_(ipol, iver)
        Next
        Return p2
    End Function

    Friend Function se3_a2d_centro(ByVal ipol As Integer, ByRef x0 As Double, ByRef y0 As Double) As Boolean
        ' The result is the plain mean of the vertices, not the area centroid; an empty polygon
        ' returns False with (0,0).
        x0 = 0
        y0 = 0
        If se2_a2d_nve(ipol) <= 0 Then Return False

        For iver As Integer = 0 To se2_a2d_nve(ipol) - 1
            x0 += se2_a2d_xver(ipol, iver)
            y0 += se2_a2d_yver(ipol, iver)
        Next
        x0 /= se2_a2d_nve(ipol)
        y0 /= se2_a2d_nve(ipol)
        Return True
    End Function

    Friend Function se3_a2d_centro(ByVal ipol As Integer, ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, ByRef itri As Integer) As Boolean
        x0 = 0
        y0 = 0
        z0 = 0
        itri = -1
        If Not se3_a2d_centro(ipol, x0, y0) Then Return False

        Dim trovato As Boolean = False
        ' The cached triangle is tried first as a cheap check before the wider search.
        If se2_ati(ipol) >= 0 Then
            trovato = ve3_interseca_triangolo_(x0, y0, se2_ati(ipol), z0)
            itri = se2_ati(ipol)
        End If

        If Not trovato Then
            ' On a miss, the wider search gives both elevation and triangle, which becomes the new
            ' cache, or -1 when nothing is hit.
            trovato = ve3_interseca_versante_(x0, y0, z0, itri)

            If trovato Then
                se2_ati(ipol) = itri
            Else
                se2_ati(ipol) = -1
            End If
        End If

        ' With no surface under the centre, z0 takes the second value from ve3_z_minmax and the
        ' method returns False, though x0 and y0 still hold the vertex mean.
        If Not trovato Then
            Dim z01, z02 As Double
            ve3_z_minmax(z01, z02)
            z0 = z02
        End If
        Return trovato
    End Function

    Friend Sub se3_a2d_trasla(ByVal ipol As Integer, ByVal dx As Double, ByVal dy As Double)
        For iver As Integer = 0 To se2_a2d_nve(ipol) - 1
            se2_a2d_xver(ipol, iver) += dx
            se2_a2d_yver(ipol, iver) += dy
        Next
    End Sub

    ''' <summary>
    ''' Quintic 6t^5-15t^4+10t^3: 0 at t=0, 0.5 at t=0.5, 1 at t=1, with zero slope at both ends.
    ''' </summary>
    Private Shared Function fn_transizione(ByVal t As Double) As Double
        Return 6 * t * t * t * t * t - 15 * t * t * t * t + 10 * t * t * t
    End Function

    Private Shared Function fn_transizione_simmetrica(ByVal t As Double) As Double
        ' Maps t to its scaled distance from 0.5 before the same curve, so the result is 1 at t=0
        ' and t=1 and 0 at t=0.5; t=0.25 becomes 0.5 and gives 0.5.
        If t < 0.5 Then
            t = 1 - t / 0.5
        Else
            t = (t - 0.5) / 0.5
        End If
        Return 6 * t * t * t * t * t - 15 * t * t * t * t + 10 * t * t * t
    End Function
End Class
