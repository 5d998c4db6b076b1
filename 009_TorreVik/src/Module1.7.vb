' Edits the reinforcement bars stored row by row in the module-wide fe1_* arrays. Bar punfor has
' its vertex k at fe1_Xfor/Yfor/Zfor(punfor, k), fe1_nrover counts its vertices and fe1_nrofor
' counts the bars. Geometry edits resize one segment, translate a bar or mirror it, and keep
' fe1_Xfin/fe1_Zfin in step when vertex 0 moves. Structural edits copy, insert, delete or
' duplicate whole rows; insertion and duplication stop at 20 bars, and deletion and duplication
' update fe_selezionato. Modifica_Ferro_lung ends by dropping a coincident vertex, and it calls
' Elimina_Ferro when too few vertices remain.
Imports MideVan
Imports p_leggi3D
Imports System.Math
Imports p_calsez
Imports IS_Norme

Partial Module Module1
    ''' <summary>
    ''' Sets the segment from vertex v1 to vertex v2 to length x by translating one whole side of
    ''' the bar along the segment, so the other end stays fixed; the side with fewer vertices moves,
    ''' and on a tie the higher-index side moves. Example: 5 vertices, v1=1, v2=2, segment 40 long,
    ''' x=60: 5-1-2=2 &gt; 1, so vertices 0 and 1 move 20 back against v1→v2 and the segment
    ''' measures 60.
    ''' </summary>
    Sub Modifica_Ferro_lung(ByVal punfor As Integer, ByVal v1 As Integer, ByVal v2 As Integer, ByVal x As Double)

        Dim k As Integer
        Dim pnt1 As New G3dPunto(fe1_Xfor(punfor, v1), fe1_Yfor(punfor, v1), fe1_Zfor(punfor, v1))
        Dim pnt2 As New G3dPunto(fe1_Xfor(punfor, v2), fe1_Yfor(punfor, v2), fe1_Zfor(punfor, v2))
        Dim L As Double = Round(G3d.DistanzaPuntoPunto(pnt1, pnt2), 1)
        Dim vet1 As New G3dVettore(pnt1, pnt2)
        Dim vet2 As New G3dVettore
        vet2 = vet1
        ' vet2 points from v1 to v2 with length x minus the current length, which is 60 - 40 = 20
        ' in the example above.
        vet2.Modulo = x - vet1.Modulo

        Dim pnt_fin As G3dPunto
        If v2 > v1 Then
            ' nrover-1-v2 vertices lie after v2 and v1 vertices lie before v1; when the tail holds
            ' more, the head 0..v1 moves backward instead.
            If fe1_nrover(punfor) - 1 - v2 > v1 Then
                pnt_fin = New G3dPunto(fe1_Xfor(punfor, 0), fe1_Yfor(punfor, 0), fe1_Zfor(punfor, 0))
                pnt_fin = pnt_fin.Traslato(-1 * vet2)
                For k = 0 To v1
                    Dim pnt1_fer As New G3dPunto(fe1_Xfor(punfor, k), fe1_Yfor(punfor, k), fe1_Zfor(punfor, k))
                    pnt1_fer = pnt1_fer.Traslato(-1 * vet2)
                    fe1_Xfor(punfor, k) = pnt1_fer.x
                    fe1_Yfor(punfor, k) = pnt1_fer.y
                    fe1_Zfor(punfor, k) = pnt1_fer.z
                Next
                ' Vertex 0 has moved, so the stored start follows it; only X and Z are refreshed
                ' and fe1_Yfin stays as it was.
                fe1_Xfin(punfor) = pnt_fin.x
                fe1_Zfin(punfor) = pnt_fin.z
            Else
                ' The tail v2..last moves forward along v1→v2, so vertex 0 and the stored start
                ' are unchanged.
                For k = v2 To fe1_nrover(punfor) - 1
                    Dim pnt1_fer As New G3dPunto(fe1_Xfor(punfor, k), fe1_Yfor(punfor, k), fe1_Zfor(punfor, k))
                    pnt1_fer = pnt1_fer.Traslato(vet2)
                    fe1_Xfor(punfor, k) = pnt1_fer.x
                    fe1_Yfor(punfor, k) = pnt1_fer.y
                    fe1_Zfor(punfor, k) = pnt1_fer.z
                Next
            End If
        Else
            ' With v2 below v1 the vector points toward lower indices, so the signs flip: the head
            ' 0..v2 moves by +vet2 and the tail v1..last by -vet2, each away from the segment.
            If fe1_nrover(punfor) - 1 - v1 > v2 Then
                pnt_fin = New G3dPunto(fe1_Xfor(punfor, 0), fe1_Yfor(punfor, 0), fe1_Zfor(punfor, 0))
                pnt_fin = pnt_fin.Traslato(vet2)
                For k = 0 To v2
                    Dim pnt1_fer As New G3dPunto(fe1_Xfor(punfor, k), fe1_Yfor(punfor, k), fe1_Zfor(punfor, k))
                    pnt1_fer = pnt1_fer.Traslato(vet2)
                    fe1_Xfor(punfor, k) = pnt1_fer.x
                    fe1_Yfor(punfor, k) = pnt1_fer.y
                    fe1_Zfor(punfor, k) = pnt1_fer.z
                Next
                fe1_Xfin(punfor) = pnt_fin.x
                fe1_Zfin(punfor) = pnt_fin.z
            Else
                For k = v1 To fe1_nrover(punfor) - 1
                    Dim pnt1_fer As New G3dPunto(fe1_Xfor(punfor, k), fe1_Yfor(punfor, k), fe1_Zfor(punfor, k))
                    pnt1_fer = pnt1_fer.Traslato(-1 * vet2)
                    fe1_Xfor(punfor, k) = pnt1_fer.x
                    fe1_Yfor(punfor, k) = pnt1_fer.y
                    fe1_Zfor(punfor, k) = pnt1_fer.z
                Next

            End If
        End If

        'devo inoltre controllare che non ci siano punti sovrapposti o la loro distanza sia trascurabile
        Dim pt_sovr As Integer = -1
        ' Only X and Z are compared, within 1e-6, and the scan stops at the first coincident
        ' neighbour pair, so each call removes at most one vertex.
        For k = 0 To fe1_nrover(punfor) - 2
            If Abs(fe1_Xfor(punfor, k) - fe1_Xfor(punfor, k + 1)) < 0.000001 And Abs(fe1_Zfor(punfor, k) - fe1_Zfor(punfor, k + 1)) < 0.000001 Then
                pt_sovr = k
                Exit For
            End If
        Next
        If pt_sovr >= 0 Then
            ' A bar left with two or fewer vertices is deleted outright; Elimina_Ferro shifts the
            ' later bars down, so afterwards punfor indexes the following bar.
            If fe1_nrover(punfor) <= 2 Then
                Elimina_Ferro(punfor)
            Else
                ' Shifts the later vertices down over index pt_sovr and keeps the copy that was at
                ' pt_sovr+1.
                For k = pt_sovr To fe1_nrover(punfor) - 1
                    fe1_Xfor(punfor, k) = fe1_Xfor(punfor, k + 1)
                    fe1_Yfor(punfor, k) = fe1_Yfor(punfor, k + 1)
                    fe1_Zfor(punfor, k) = fe1_Zfor(punfor, k + 1)
                Next
                fe1_nrover(punfor) -= 1
                ' If the first vertex was the one dropped, the stored start is re-read from the
                ' new vertex 0.
                If pt_sovr = 0 Then
                    fe1_Xfin(punfor) = fe1_Xfor(punfor, 0)
                    fe1_Zfin(punfor) = fe1_Zfor(punfor, 0)
                End If

            End If
        End If

    End Sub
    Sub Modifica_Ferro_diam(ByVal punfor As Integer, ByVal x As Double)
        ' Stores one tenth of the entered value, e.g. 16 becomes 1.6.
        fe1_diamet(punfor) = x / 10
    End Sub
    Sub Modifica_Ferro_spostaX(ByVal punfor As Integer, ByVal x As Double)
        ' Translates every vertex by x along X, then re-syncs the stored start with vertex 0;
        ' Modifica_Ferro_spostaZ does the same along Z.
        For k = 0 To fe1_nrover(punfor) - 1
            fe1_Xfor(punfor, k) = fe1_Xfor(punfor, k) + x
        Next
        fe1_Xfin(punfor) = fe1_Xfor(punfor, 0)
        fe1_Zfin(punfor) = fe1_Zfor(punfor, 0)
    End Sub
    Sub Modifica_Ferro_spostaZ(ByVal punfor As Integer, ByVal x As Double)
        For k = 0 To fe1_nrover(punfor) - 1
            fe1_Zfor(punfor, k) = fe1_Zfor(punfor, k) + x
        Next
        fe1_Xfin(punfor) = fe1_Xfor(punfor, 0)
        fe1_Zfin(punfor) = fe1_Zfor(punfor, 0)
    End Sub

    Sub Modifica_phi_Ferro_Tutti(ByVal val As Double)
        For k = 0 To fe1_nrofor - 1
            fe1_diamet(k) = val / 10
        Next
    End Sub
    Sub Modifica_num_Ferro_Tutti(ByVal val As Double)
        For k = 0 To fe1_nrofor - 1
            ' CInt rounds halves to even, so 2.5 sets 2 and 3.5 sets 4.
            fe1_nrofer(k) = CInt(val)
        Next
    End Sub

    ''' <summary>
    ''' Overwrites every property of punfor_dest with those of punfor_ori, copying vertices only up
    ''' to the source's count; fe1_nrofor is left unchanged.
    ''' </summary>
    Sub Copia_Ferro(ByVal punfor_ori As Integer, ByVal punfor_dest As Integer)
        fe1_nrover(punfor_dest) = fe1_nrover(punfor_ori)
        For k = 0 To fe1_nrover(punfor_ori) - 1
            fe1_Xfor(punfor_dest, k) = fe1_Xfor(punfor_ori, k)
            fe1_Yfor(punfor_dest, k) = fe1_Yfor(punfor_ori, k)
            fe1_Zfor(punfor_dest, k) = fe1_Zfor(punfor_ori, k)

        Next
        fe1_diamet(punfor_dest) = fe1_diamet(punfor_ori)
        fe1_nrofer(punfor_dest) = fe1_nrofer(punfor_ori)
        fe1_Xfin(punfor_dest) = fe1_Xfin(punfor_ori)
        fe1_Yfin(punfor_dest) = fe1_Yfin(punfor_ori)
        fe1_Zfin(punfor_dest) = fe1_Zfin(punfor_ori)
        fe1_regcaI(punfor_dest) = fe1_regcaI(punfor_ori)
        fe1_regcaF(punfor_dest) = fe1_regcaF(punfor_ori)
        fe1_contin(punfor_dest) = fe1_contin(punfor_ori)
        fe1_gruppo(punfor_dest) = fe1_gruppo(punfor_ori)
        fe1_tipfer(punfor_dest) = fe1_tipfer(punfor_ori)
        fe1_etiche(punfor_dest) = fe1_etiche(punfor_ori)
        fe1_Xesp(punfor_dest) = fe1_Xesp(punfor_ori)
        fe1_Zesp(punfor_dest) = fe1_Zesp(punfor_ori)
    End Sub
    ''' <summary>
    ''' Opens slot punfor by moving bars punfor..last up one place and raising the count, so slot
    ''' punfor still holds a copy of the bar now at punfor+1. Example: with 3 bars and punfor=1, bar
    ''' 2 goes to 3, bar 1 goes to 2, and the count becomes 4.
    ''' </summary>
    Sub Inserisci_Ferro(ByVal punfor As Integer)
        If fe1_nrofor >= 20 Then
            Exit Sub
        End If
        ' Descending order copies each bar before its own slot is overwritten.
        For k = fe1_nrofor - 1 To punfor Step -1
            Copia_Ferro(k, k + 1)
        Next
        fe1_nrofor = fe1_nrofor + 1
    End Sub

    ''' <summary>
    ''' Copies each following bar one slot down, then lowers the count and clears the selection.
    ''' </summary>
    Sub Elimina_Ferro(ByVal punfor As Integer)
        For k = punfor To fe1_nrofor - 1
            fe1_nrover(k) = fe1_nrover(k + 1)
            For n = 0 To fe1_nrover(k) - 1
                fe1_Xfor(k, n) = fe1_Xfor(k + 1, n)
                fe1_Yfor(k, n) = fe1_Yfor(k + 1, n)
                fe1_Zfor(k, n) = fe1_Zfor(k + 1, n)
            Next
            fe1_diamet(k) = fe1_diamet(k + 1)
            fe1_nrofer(k) = fe1_nrofer(k + 1)
            fe1_Xfin(k) = fe1_Xfin(k + 1)
            fe1_Yfin(k) = fe1_Yfin(k + 1)
            fe1_Zfin(k) = fe1_Zfin(k + 1)
            fe1_regcaI(k) = fe1_regcaI(k + 1)
            fe1_regcaF(k) = fe1_regcaF(k + 1)
            fe1_contin(k) = fe1_contin(k + 1)
            fe1_gruppo(k) = fe1_gruppo(k + 1)
            fe1_tipfer(k) = fe1_tipfer(k + 1)
            fe1_etiche(k) = fe1_etiche(k + 1)
            fe1_Xesp(k) = fe1_Xesp(k + 1)
            fe1_Zesp(k) = fe1_Zesp(k + 1)
        Next
        fe1_nrofor = fe1_nrofor - 1
        fe_selezionato = -1
    End Sub

    ''' <summary>
    ''' Appends a copy of bar punfor as the last bar and selects it.
    ''' </summary>
    Sub Duplica_Ferro(ByVal punfor As Integer)
        If fe1_nrofor >= 20 Then
            Exit Sub
        End If
        ' The count is raised first, so fe1_nrofor-1 is the new slot in every assignment below.
        fe1_nrofor = fe1_nrofor + 1
        fe1_nrover(fe1_nrofor - 1) = fe1_nrover(punfor)
        For k = 0 To fe1_nrover(punfor) - 1
            fe1_Xfor(fe1_nrofor - 1, k) = fe1_Xfor(punfor, k)
            fe1_Yfor(fe1_nrofor - 1, k) = fe1_Yfor(punfor, k)
            fe1_Zfor(fe1_nrofor - 1, k) = fe1_Zfor(punfor, k)
        Next
        fe1_diamet(fe1_nrofor - 1) = fe1_diamet(punfor)
        fe1_nrofer(fe1_nrofor - 1) = fe1_nrofer(punfor)
        fe1_Xfin(fe1_nrofor - 1) = fe1_Xfin(punfor)
        fe1_Yfin(fe1_nrofor - 1) = fe1_Yfin(punfor)
        fe1_Zfin(fe1_nrofor - 1) = fe1_Zfin(punfor)
        fe1_regcaI(fe1_nrofor - 1) = fe1_regcaI(punfor)
        fe1_regcaF(fe1_nrofor - 1) = fe1_regcaF(punfor)
        fe1_contin(fe1_nrofor - 1) = fe1_contin(punfor)
        fe1_gruppo(fe1_nrofor - 1) = fe1_gruppo(punfor)
        fe1_tipfer(fe1_nrofor - 1) = fe1_tipfer(punfor)
        fe1_etiche(fe1_nrofor - 1) = fe1_etiche(punfor)
        fe1_Xesp(fe1_nrofor - 1) = fe1_Xesp(punfor)
        fe1_Zesp(fe1_nrofor - 1) = fe1_Zesp(punfor)

        fe_selezionato = fe1_nrofor - 1

    End Sub

    ''' <summary>
    ''' Mirrors the bar along X about the centre of its own X extent, mapping each x to 2·x_sez - x.
    ''' Example: X from 10 to 30 gives x_sez 20, so a vertex at 12 goes to 28 and the extent stays
    ''' 10..30.
    ''' </summary>
    Sub Specchia_Ferro_orz(ByVal punfor As Integer)
        Dim Delta_x As Double
        Dim max_x As Double = fe1_Xfor(punfor, 0)
        Dim min_x As Double = fe1_Xfor(punfor, 0)
        Dim x_sez As Double = fe1_Xfor(punfor, 0)
        For i As Integer = 0 To fe1_nrover(punfor) - 1
            max_x = Max(max_x, fe1_Xfor(punfor, i))
            min_x = Min(min_x, fe1_Xfor(punfor, i))
        Next
        x_sez = min_x + (max_x - min_x) * 0.5
        Delta_x = 0
        For k = 0 To fe1_nrover(punfor) - 1
            Delta_x = x_sez - fe1_Xfor(punfor, k)
            fe1_Xfor(punfor, k) += Delta_x * 2
        Next
        ' The stored start is mirrored about the same centre; it is not re-read from vertex 0.
        Delta_x = x_sez - fe1_Xfin(punfor)
        fe1_Xfin(punfor) += Delta_x * 2
        fe1_Xesp(punfor) = fe1_Xesp(punfor)
    End Sub
    ''' <summary>
    ''' Copies from punforP into punfor the vertex count, the X and Z vertex coordinates, diameter,
    ''' fe1_nrofer and the X/Z start; the Y coordinates and every other field of punfor are kept.
    ''' </summary>
    Sub Copia_Proprieta_Ferro(ByVal punforP As Integer, ByVal punfor As Integer)
        fe1_nrover(punfor) = fe1_nrover(punforP)
        For k = 0 To fe1_nrover(punforP) - 1
            fe1_Xfor(punfor, k) = fe1_Xfor(punforP, k)
            fe1_Zfor(punfor, k) = fe1_Zfor(punforP, k)
        Next
        fe1_diamet(punfor) = fe1_diamet(punforP)
        fe1_nrofer(punfor) = fe1_nrofer(punforP)
        fe1_Xfin(punfor) = fe1_Xfin(punforP)
        fe1_Zfin(punfor) = fe1_Zfin(punforP)
    End Sub

    ''' <summary>
    ''' Mirrors the bar along Z about the centre of its Z extent, the same way Specchia_Ferro_orz
    ''' works along X.
    ''' </summary>
    Sub Specchia_Ferro_vrt(ByVal punfor As Integer)
        Dim Delta_z As Double
        Dim max_z As Double = fe1_Zfor(punfor, 0)
        Dim min_z As Double = fe1_Zfor(punfor, 0)
        Dim z_sez As Double = fe1_Zfor(punfor, 0)
        Dim i As Integer
        For i = 0 To fe1_nrover(punfor) - 1
            max_z = Max(max_z, fe1_Zfor(punfor, i))
            min_z = Min(min_z, fe1_Zfor(punfor, i))
        Next
        z_sez = min_z + (max_z - min_z) * 0.5
        Delta_z = 0
        For k = 0 To fe1_nrover(punfor) - 1
            Delta_z = z_sez - fe1_Zfor(punfor, k)
            fe1_Zfor(punfor, k) += Delta_z * 2
        Next
        'garantisce lo specchiamento per armature verticali
        Delta_z = z_sez - fe1_Zfin(punfor)
        fe1_Zfin(punfor) += Delta_z * 2
        fe1_Zesp(punfor) = fe1_Zesp(punfor)
    End Sub

    ''' <summary>
    ''' Asks Modifica_Ferro_lung for length 0, whose coincident-vertex check then drops one end of
    ''' the segment or the whole bar, and clears the selection.
    ''' </summary>
    Sub Elimina_Ferro_Tratto(ByVal punfor As Integer, ByVal v1 As Integer, ByVal v2 As Integer)
        Modifica_Ferro_lung(punfor, v1, v2, 0)
        fe_selezionato = -1
    End Sub

End Module
