' Keeps a table of zones held in parallel zd2_ arrays, where each array is indexed by zone
' position and only the first zd2_nro slots are in use. A swap exchanges every array entry for a
' pair of positions, so all fields of a zone move together. The sort uses that swap, deciding
' order by trimmed description and then by code. Counting functions and the display name read the
' same arrays.
Imports MideVan

Partial Class DBGeoMassi

    ' (zd3) FUNZIONI DI GESTIONE DELLE ZONE.

    ' SCAMBIA UNA COPPIA DI ZONE.
    Friend Sub zd3_scambia_zona(ByVal pz0 As Int32, ByVal pz1 As Int32)

        ' There is one temporary for each element type, and each is reused in every three-step
        ' swap below.
        Dim l0 As Boolean
        Dim t0 As TipoDistacco
        Dim f1 As String
        Dim c0 As System.Drawing.Color
        Dim i1 As Int32
        Dim f0 As Double

        ' scambio i una coppia di zone.
        ' ...dati fissi.
        l0 = zd2_att(pz0) : zd2_att(pz0) = zd2_att(pz1) : zd2_att(pz1) = l0
        t0 = zd2_tipo(pz0) : zd2_tipo(pz0) = zd2_tipo(pz1) : zd2_tipo(pz1) = t0
        f1 = zd2_desc(pz0) : zd2_desc(pz0) = zd2_desc(pz1) : zd2_desc(pz1) = f1
        f1 = zd2_cod(pz0) : zd2_cod(pz0) = zd2_cod(pz1) : zd2_cod(pz1) = f1
        f0 = zd2_x0(pz0) : zd2_x0(pz0) = zd2_x0(pz1) : zd2_x0(pz1) = f0
        f0 = zd2_y0(pz0) : zd2_y0(pz0) = zd2_y0(pz1) : zd2_y0(pz1) = f0
        f0 = zd2_z0(pz0) : zd2_z0(pz0) = zd2_z0(pz1) : zd2_z0(pz1) = f0
        f0 = zd2_x1(pz0) : zd2_x1(pz0) = zd2_x1(pz1) : zd2_x1(pz1) = f0
        f0 = zd2_y1(pz0) : zd2_y1(pz0) = zd2_y1(pz1) : zd2_y1(pz1) = f0
        f0 = zd2_z1(pz0) : zd2_z1(pz0) = zd2_z1(pz1) : zd2_z1(pz1) = f0
        f0 = zd2_r(pz0) : zd2_r(pz0) = zd2_r(pz1) : zd2_r(pz1) = f0
        f0 = zd2_t(pz0) : zd2_t(pz0) = zd2_t(pz1) : zd2_t(pz1) = f0
        c0 = zd2_col0(pz0) : zd2_col0(pz0) = zd2_col0(pz1) : zd2_col0(pz1) = c0
        c0 = zd2_col1(pz0) : zd2_col1(pz0) = zd2_col1(pz1) : zd2_col1(pz1) = c0
        ' ...dati funzione 3d.
        f0 = zd2_di_pv(pz0) : zd2_di_pv(pz0) = zd2_di_pv(pz1) : zd2_di_pv(pz1) = f0
        f0 = zd2_di_d(pz0) : zd2_di_d(pz0) = zd2_di_d(pz1) : zd2_di_d(pz1) = f0
        f0 = zd2_di_d_sdev(pz0) : zd2_di_d_sdev(pz0) = zd2_di_d_sdev(pz1) : zd2_di_d_sdev(pz1) = f0
        i1 = zd2_di_nro(pz0) : zd2_di_nro(pz0) = zd2_di_nro(pz1) : zd2_di_nro(pz1) = i1
        ' ...dati velocita' 3d.
        f0 = zd2_di_velx(pz0) : zd2_di_velx(pz0) = zd2_di_velx(pz1) : zd2_di_velx(pz1) = f0
        f0 = zd2_di_velx_sdev(pz0) : zd2_di_velx_sdev(pz0) = zd2_di_velx_sdev(pz1) : zd2_di_velx_sdev(pz1) = f0
        f0 = zd2_di_vely(pz0) : zd2_di_vely(pz0) = zd2_di_vely(pz1) : zd2_di_vely(pz1) = f0
        f0 = zd2_di_vely_sdev(pz0) : zd2_di_vely_sdev(pz0) = zd2_di_vely_sdev(pz1) : zd2_di_vely_sdev(pz1) = f0
        f0 = zd2_di_velz(pz0) : zd2_di_velz(pz0) = zd2_di_velz(pz1) : zd2_di_velz(pz1) = f0
        f0 = zd2_di_velz_sdev(pz0) : zd2_di_velz_sdev(pz0) = zd2_di_velz_sdev(pz1) : zd2_di_velz_sdev(pz1) = f0
    End Sub

    ' ORDINA LE ZONE ROCCIOSE IN FUNZIONE DEL LORO DESCRIZIONE/CODICE.
    Friend Sub zd3_ordina_zone()
        Dim tm, fr, lim As Int32
        Dim lim0 As Int32
        Dim p0, p1 As Int32

        ' This is a bubble sort. After each pass, tm drops to the index of the last swap, so pairs
        ' beyond it are not compared again. With zero or one zone, the outer loop never runs.
        lim = zd2_nro : tm = lim - 1 : lim0 = 0
        For fr = 0 To lim - 2
            For p0 = 0 To tm - 1
                p1 = p0 + 1
                ' Swapping only on a strictly positive result keeps equal zones in their relative
                ' order. Example: descriptions B, A, C give one swap at p0 = 0, then tm becomes 0
                ' and the sort ends as A, B, C.
                If zd3_confronta_zona_(p0, p1) > 0 Then zd3_scambia_zona(p0, p1) : lim0 = p0
            Next p0
            tm = lim0
        Next fr
    End Sub

    ' CONFRONTA DUE ZONE.
    Friend Function zd3_confronta_zona_(ByVal ind0 As Int32, ByVal ind1 As Int32) As Int32
        Dim res As Int32

        ' Leading and trailing spaces are ignored. The code is compared only when the descriptions
        ' tie.
        res = String.Compare(zd2_desc(ind0).Trim, zd2_desc(ind1).Trim)
        If res = 0 Then
            res = String.Compare(zd2_cod(ind0).Trim, zd2_cod(ind1).Trim)
        End If
        Return res
    End Function

    ' NUMERO ZONE ATTIVE.
    Friend Function zd3_numero_attive_() As Int32
        Dim n, fr As Int32

        n = 0
        ' Only the in-use slots are counted.
        For fr = 0 To zd2_nro - 1
            If zd2_att(fr) Then n = n + 1
        Next fr
        Return n
    End Function

    ' NUMERO DEI DISTACCHI PER ZONE ATTIVE.
    Friend Function zd3_numero_massi_() As Int32
        Dim n, fr As Int32

        n = 0
        For fr = 0 To zd2_nro - 1
            ' The zd2_di_nro counts are summed only for active zones.
            If zd2_att(fr) Then n = n + zd2_di_nro(fr)
        Next fr
        Return n
    End Function

    ' NOME ZONA.
    Friend Function zd3_nome_zona_(ByVal ind As Int32) As String
        ' The number shown is one-based. For example, index 2 with an empty description and code
        ' "Z1" gives "3 - Z1".
        If String.IsNullOrEmpty(zd2_desc(ind)) Then
            If String.IsNullOrEmpty(zd2_cod(ind)) Then
                Return String.Format("{0}", ind + 1)
            Else
                Return String.Format("{0} - {1}", ind + 1, zd2_cod(ind))
            End If
        Else
            If String.IsNullOrEmpty(zd2_cod(ind)) Then
                Return zd2_desc(ind)
            Else
                Return String.Format("{0} - {1}", zd2_desc(ind), zd2_cod(ind))
            End If
        End If
    End Function

End Class
