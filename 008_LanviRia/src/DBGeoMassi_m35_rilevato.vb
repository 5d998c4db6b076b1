' Keeps a table of embankment records, each with a ditch part, in parallel arrays indexed by
' record, with the record count in rp2_nro. New records are filled with defaults whose terrain
' types and description depend on the language. A delete shifts the later records down by one.
' rp3_indice_modulo_ and rp3_modulo_da_indice convert between a (record, segment) pair and one
' running segment number across all records. A record with npt points counts for max(npt-1, 0)
' segments.
Imports Microsoft.VisualBasic
Imports System
Imports MideVan

Partial Class DBGeoMassi

    ''' <summary>
    ''' Clears points 0 to 30, sets every numeric field to zero and empties the description.
    ''' </summary>
    Friend Sub rp3_azzera_rilevato(ByVal ind As Integer)
        For ip As Integer = 0 To 30
            rp2_xi(ind, ip) = 0.0#
            rp2_yi(ind, ip) = 0.0#
            rp2_zi(ind, ip) = 0.0#
        Next ip
        rp2_desc(ind) = String.Empty
        rp2_npt(ind) = 0
        rp2_rtts(ind) = 0
        rp2_rtt0(ind) = 0
        rp2_rtt1(ind) = 0
        rp2_rda(ind) = 0.0#
        rp2_rht(ind) = 0.0#
        rp2_rls(ind) = 0.0#
        rp2_ri0(ind) = 0.0#
        rp2_ri1(ind) = 0.0#
        rp2_fttb(ind) = 0
        rp2_ftt0(ind) = 0
        rp2_ftt1(ind) = 0
        rp2_fda(ind) = 0.0#
        rp2_fht(ind) = 0.0#
        rp2_flb(ind) = 0.0#
        rp2_fi0(ind) = 0.0#
        rp2_fi1(ind) = 0.0#
    End Sub
    ''' <summary>
    ''' Picks terrain types by searching their descriptions for an English or Italian keyword,
    ''' chosen by a case-insensitive match of CodiceLingua against "en". A later match overwrites an
    ''' earlier one. When nothing matches, the index stays 0.
    ''' </summary>
    Friend Sub rp3_predef_rilevato(ByVal ind As Integer)
        Dim rilev_iind As Integer = 0
        Dim rilev_find As Integer = 0

        rilev_iind = 0
        rilev_find = 0
        ' ricerca indici tipo terreno
        For ii As Integer = 0 To te2_nro - 1
            If [String].Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                If te2_desc(ii).IndexOf("embankment", StringComparison.InvariantCultureIgnoreCase) >= 0 Then rilev_iind = ii
                If te2_desc(ii).IndexOf("rocktrap", StringComparison.InvariantCultureIgnoreCase) >= 0 Then rilev_find = ii
            Else
                If te2_desc(ii).IndexOf("rilevato", StringComparison.InvariantCultureIgnoreCase) >= 0 Then rilev_iind = ii
                If te2_desc(ii).IndexOf("fossato", StringComparison.InvariantCultureIgnoreCase) >= 0 Then rilev_find = ii
            End If
        Next ii
        ' numero dei punti
        rp2_npt(ind) = 0
        If [String].Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            rp2_desc(ind) = [String].Format("Embankment {0}", ind + 1)
        Else
            rp2_desc(ind) = [String].Format("Rilevato {0}", ind + 1)
        End If
        ' rilevato
        rp2_rtts(ind) = rilev_iind   ' tipo terreno
        rp2_rtt0(ind) = rilev_iind   ' tipo terreno
        rp2_rtt1(ind) = rilev_iind   ' tipo terreno
        rp2_rda(ind) = 0.0         ' differenza di quota con modello digitale
        rp2_rht(ind) = 500.0      ' quota rilevato al bordo rilevato
        rp2_rls(ind) = 100.0      ' larghezza rilevato
        rp2_ri0(ind) = 70.0      ' inclinazione scarpata di monte(anche)
        rp2_ri1(ind) = 70.0      ' inclinazione scarpata di valle
        ' fossato
        rp2_fttb(ind) = rilev_find   ' tipo terreno base del fossato se zero nessun fossato
        rp2_ftt0(ind) = rilev_find   ' tipo terreno
        rp2_ftt1(ind) = rilev_find   ' tipo terreno
        rp2_fda(ind) = 100.0      ' differenza di quota con modello digitale
        rp2_fht(ind) = 500.0      ' quota fossato al bordo fossato
        rp2_flb(ind) = 100.0      ' larghezza fossato
        rp2_fi0(ind) = 70.0      ' inclinazione scarpata di valle fossato
        rp2_fi1(ind) = 70.0      ' inclinazione scarpata di valle fossato
    End Sub

    ''' <summary>
    ''' Appends at index rp2_nro, which the arrays must already be able to hold, then raises the
    ''' count.
    ''' </summary>
    Friend Sub rp3_aggiungi_rilevato()
        Call rp3_predef_rilevato(rp2_nro)

        rp2_nro = rp2_nro + 1
    End Sub
    ''' <summary>
    ''' Shifts records ind+1 to rp2_nro-1 down by one, clears the freed last record and lowers the
    ''' count.
    ''' </summary>
    Friend Sub rp3_elimina_rilevato(ByVal ind As Integer)
        For ii As Integer = ind To rp2_nro - 2
            Call rp3_copia_rilevato(ii + 1, ii)
        Next ii
        Call rp3_azzera_rilevato(rp2_nro - 1)
        rp2_nro = rp2_nro - 1

    End Sub
    Friend Sub rp3_svuota_rilevati()
        For ii As Integer = 0 To rp2_nro - 1
            Call rp3_azzera_rilevato(ii)
        Next ii
        rp2_nro = 0
    End Sub

    ''' <summary>
    ''' Copies only the source's npt points, so destination points at or beyond that count keep
    ''' their previous values.
    ''' </summary>
    Friend Sub rp3_copia_rilevato(ByVal punori As Integer, ByVal pundest As Integer)
        For ip As Integer = 0 To rp2_npt(punori) - 1
            rp2_xi(pundest, ip) = rp2_xi(punori, ip)
            rp2_yi(pundest, ip) = rp2_yi(punori, ip)
            rp2_zi(pundest, ip) = rp2_zi(punori, ip)
        Next ip
        rp2_npt(pundest) = rp2_npt(punori)
        rp2_desc(pundest) = rp2_desc(punori)
        rp2_rtts(pundest) = rp2_rtts(punori)
        rp2_rtt0(pundest) = rp2_rtt0(punori)
        rp2_rtt1(pundest) = rp2_rtt1(punori)
        rp2_rda(pundest) = rp2_rda(punori)
        rp2_rht(pundest) = rp2_rht(punori)
        rp2_rls(pundest) = rp2_rls(punori)
        rp2_ri0(pundest) = rp2_ri0(punori)
        rp2_ri1(pundest) = rp2_ri1(punori)
        rp2_fttb(pundest) = rp2_fttb(punori)
        rp2_ftt0(pundest) = rp2_ftt0(punori)
        rp2_ftt1(pundest) = rp2_ftt1(punori)
        rp2_fda(pundest) = rp2_fda(punori)
        rp2_fht(pundest) = rp2_fht(punori)
        rp2_flb(pundest) = rp2_flb(punori)
        rp2_fi0(pundest) = rp2_fi0(punori)
        rp2_fi1(pundest) = rp2_fi1(punori)
    End Sub

    ''' <summary>
    ''' Adds the segment counts of all earlier records to ipt. For example, with npt 3, 1 and 4, irp
    ''' 2 and ipt 1 give 2+0+1 = 3.
    ''' </summary>
    Friend Function rp3_indice_modulo_(ByVal irp As Integer, ByVal ipt As Integer) As Integer
        Dim itra As Integer = 0
        Dim delipt As Integer

        For ii As Integer = 0 To irp - 1
            delipt = Math.Max(rp2_npt(ii) - 1, 0)
            itra = itra + delipt
        Next ii
        itra = itra + ipt
        Return itra
    End Function

    ''' <summary>
    ''' Walks the records until the running segment total passes itra, and a record with no segments
    ''' is never chosen. With npt 3, 1 and 4, itra 3 gives irp 2 and ipt 1. The result stays -1, -1
    ''' when itra is negative or at or past the total.
    ''' </summary>
    Friend Sub rp3_modulo_da_indice(ByVal itra As Integer, ByRef irp As Integer, ByRef ipt As Integer)
        irp = -1
        ipt = -1
        If itra < 0 Then Exit Sub
        Dim itramin As Integer = 0
        Dim itramax As Integer
        Dim delipt As Integer

        For ii As Integer = 0 To rp2_nro - 1
            delipt = Math.Max(rp2_npt(ii) - 1, 0)
            itramax = itramin + delipt
            If itramax > itra Then
                irp = ii
                ipt = itra - itramin
                Exit For
            Else
                itramin = itramin + delipt
            End If
        Next ii
    End Sub

    ''' <summary>
    ''' Plan-view length of the segment from point ipt to point ipt+1, ignoring z, so ipt must be at
    ''' most npt-2.
    ''' </summary>
    Friend Function rp3_lunghezza_modulo_xy_(ByVal irp As Integer, ByVal ipt As Integer) As Double
        Dim lun_xy As Double
        Dim lunx As Double = rp2_xi(irp, ipt + 1) - rp2_xi(irp, ipt)
        Dim luny As Double = rp2_yi(irp, ipt + 1) - rp2_yi(irp, ipt)
        lun_xy = Math.Sqrt(lunx * lunx + luny * luny)
        Return lun_xy
    End Function

End Class
