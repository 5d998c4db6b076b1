Imports MideVan

Partial Class DBGeoMassi

    ' (ba3) FUNZIONI DI GESTIONE DELLE BARRIERE.
    ' AZZERAMENTO DELLE BARRIERA.
    Friend Sub ba3_azzera_barriera(ByVal ind As Int32)
        ' Clears vertices 0 to 30 whatever ba2_npt is, so points left beyond the count are wiped
        ' too.
        Dim pt As Int32

        ' azzeramento dati della barriera.
        ' ...dati fissi.
        For pt = 0 To 30
            ba2_xi(ind, pt) = 0 : ba2_yi(ind, pt) = 0 : ba2_hi(ind, pt) = 0
            ba2_ti(ind, pt) = 0
        Next pt
        ba2_att(ind) = False
        ba2_desc(ind) = String.Empty : ba2_cod(ind) = String.Empty
        ba2_colr(ind) = System.Drawing.Color.Black : ba2_colm(ind) = System.Drawing.Color.Black
        ba2_colrs(ind) = System.Drawing.Color.Black : ba2_colms(ind) = System.Drawing.Color.Black
        ba2_npt(ind) = 0
        ba2_ib(ind) = 0 : ba2_lm(ind) = 0 : ba2_Sel(ind) = 0 : ba2_Mel(ind) = 0 : ba2_pzs(ind) = 0
        ba2_cs0(ind) = 0 : ba2_cs1(ind) = 0 : ba2_cem(ind) = 0 : ba2_veri(ind) = VerificaBarriera.Nessuna : ba2_ifs(ind) = 0
    End Sub

    ' PREDEFINIZIONE DI UNA BARRIERA.
    ' IN: ind = indice della barriera da predefinire.
    '           le coordinate dei primi due punti della barriera predefinita sono
    '           pari a quella della barriera predecessore con le prime due coordinate
    '           della barriera predecessore.
    Friend Sub ba3_predef_barriera(ByVal ind As Int32)

        ' predefinizione di una barriera.
        ' ...dati fissi.
        If ind > 0 Then
            ' The new barrier copies the first two vertices of the previous one, moved 500 m along
            ' y, and keeps their heights. The first barrier gets a segment from (0,0) to (800,0)
            ' with height 400.
            ba2_xi(ind, 0) = ba2_xi(ind - 1, 0) : ba2_yi(ind, 0) = ba2_yi(ind - 1, 0) + 500.0 : ba2_hi(ind, 0) = ba2_hi(ind - 1, 0)
            ba2_xi(ind, 1) = ba2_xi(ind - 1, 1) : ba2_yi(ind, 1) = ba2_yi(ind - 1, 1) + 500.0 : ba2_hi(ind, 1) = ba2_hi(ind - 1, 1)
            ' -1 means no cached terrain triangle, so ba3_base_barriera_ searches the whole slope
            ' on first use.
            ba2_ti(ind, 0) = -1 : ba2_ti(ind, 1) = -1
        Else
            ba2_xi(ind, 0) = 0 : ba2_yi(ind, 0) = 0 : ba2_hi(ind, 0) = 400.0
            ba2_xi(ind, 1) = 800.0 : ba2_yi(ind, 1) = 0 : ba2_hi(ind, 1) = 400.0
            ba2_ti(ind, 0) = -1 : ba2_ti(ind, 1) = -1
        End If
        ba2_npt(ind) = 2
        ba2_att(ind) = True
        ' Case-insensitive check; any language code other than "en" gets the Italian name.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ba2_desc(ind) = String.Format("Barrier {0}", ind + 1)
        Else
            ba2_desc(ind) = String.Format("Barriera {0}", ind + 1)
        End If
        ba2_cod(ind) = "A" : ba2_colr(ind) = g_dp.ParGlo(0).ParColor(1)
        ba2_colm(ind) = g_dp.ParGlo(0).ParColor(12) : ba2_colrs(ind) = g_dp.ParGlo(0).ParColor(13)
        ba2_colms(ind) = g_dp.ParGlo(0).ParColor(14)
        ' ...dati funzione 3d.
        ba2_ib(ind) = 0 : ba2_lm(ind) = 0 : ba2_Sel(ind) = 500000.0 : ba2_Mel(ind) = 1500000.0 : ba2_pzs(ind) = 0.75
        ba2_cs0(ind) = 0.75 : ba2_cs1(ind) = 0.25 : ba2_cem(ind) = 1.0
        ba2_veri(ind) = VerificaBarriera.Nessuna : ba2_ifs(ind) = 0
    End Sub

    ' AGGIUNTA DI UNA BARRIERA.
    Friend Sub ba3_aggiungi_barriera()
        ' aggiunta di una barriera automatico.
        ba3_predef_barriera(ba2_nro)
        ' The slot at the old ba2_nro is filled before the count grows. Nothing here resizes the
        ' arrays, so they must already have room for it.
        ba2_nro = ba2_nro + 1
    End Sub

    ' ELIMINAZIONE DI UNA BARRIERA.
    Friend Sub ba3_elimina_barriera(ByVal ind As Int32)
        ' Requires 0 <= ind < ba2_nro. Later barriers move down one slot, then the old last slot
        ' is cleared. Deleting the last barrier skips the loop.
        Dim fr As Int32

        ' eliminazione della barriera indice "ind".
        For fr = ind To ba2_nro - 2
            ba3_copia_barriera(fr + 1, fr)
        Next fr
        ba3_azzera_barriera(ba2_nro - 1) : ba2_nro = ba2_nro - 1
    End Sub

    ' SVUOTAMENTO DELLE BARRIERE.
    Friend Sub ba3_svuota_barriere()
        Dim bar As Int32

        For bar = 0 To ba2_nro - 1
            ba3_azzera_barriera(bar)
        Next bar : ba2_nro = 0
    End Sub

    ' COPIA DI UNA BARRIERA.
    ' IN: punori = indice barriere originale.
    '     pundest = indice barriera destinataria.
    Friend Sub ba3_copia_barriera(ByVal punori As Int32, ByVal pundest As Int32)
        ' Only the first ba2_npt points of the source are copied. Destination points beyond that
        ' keep their old values.
        Dim pt As Int32

        ' copia dei dati della barriera.
        ' ...dati fissi.
        For pt = 0 To ba2_npt(punori) - 1
            ba2_xi(pundest, pt) = ba2_xi(punori, pt) : ba2_yi(pundest, pt) = ba2_yi(punori, pt) : ba2_hi(pundest, pt) = ba2_hi(punori, pt)
            ba2_ti(pundest, pt) = ba2_ti(punori, pt)
        Next pt
        ba2_npt(pundest) = ba2_npt(punori)
        ba2_att(pundest) = ba2_att(punori)
        ba2_desc(pundest) = ba2_desc(punori) : ba2_cod(pundest) = ba2_cod(punori)
        ba2_colr(pundest) = ba2_colr(punori) : ba2_colm(pundest) = ba2_colm(punori)
        ba2_colrs(pundest) = ba2_colrs(punori) : ba2_colms(pundest) = ba2_colms(punori)
        ba2_ib(pundest) = ba2_ib(punori) : ba2_lm(pundest) = ba2_lm(punori)
        ba2_Sel(pundest) = ba2_Sel(punori) : ba2_Mel(pundest) = ba2_Mel(punori)
        ba2_pzs(pundest) = ba2_pzs(punori) : ba2_cs0(pundest) = ba2_cs0(punori) : ba2_cs1(pundest) = ba2_cs1(punori)
        ba2_cem(pundest) = ba2_cem(punori) : ba2_veri(pundest) = ba2_veri(punori) : ba2_ifs(pundest) = ba2_ifs(punori)
    End Sub

    ' SCAMBIA LE BARRIERE AVENTI INDICI -pb0- E -pb1-.
    Friend Sub ba3_scambia_barriera(ByVal pb0 As Int32, ByVal pb1 As Int32)
        Dim la As Boolean
        Dim col As System.Drawing.Color
        Dim ni As Int32
        Dim ds As Double = 0
        Dim pt As Int32
        Dim ds_ As String
        Dim vr0 As VerificaBarriera

        ' scambio di due barriere.
        ' ...dati fissi.
        ni = 0
        ' The loop runs to the larger count so every point of both polylines changes place. In a
        ' For loop the bound is read once, before the counts are swapped below.
        For pt = 0 To Math.Max(ba2_npt(pb0), ba2_npt(pb1)) - 1
            ' ---
            ds = ba2_xi(pb0, pt) : ba2_xi(pb0, pt) = ba2_xi(pb1, pt) : ba2_xi(pb1, pt) = ds
            ' ---
            ds = ba2_yi(pb0, pt) : ba2_yi(pb0, pt) = ba2_yi(pb1, pt) : ba2_yi(pb1, pt) = ds
            ' ---
            ds = ba2_hi(pb0, pt) : ba2_hi(pb0, pt) = ba2_hi(pb1, pt) : ba2_hi(pb1, pt) = ds
            ' ---
            ni = ba2_ti(pb0, pt) : ba2_ti(pb0, pt) = ba2_ti(pb1, pt) : ba2_ti(pb1, pt) = ni
        Next pt
        ni = ba2_npt(pb0) : ba2_npt(pb0) = ba2_npt(pb1) : ba2_npt(pb1) = ni
        la = ba2_att(pb0) : ba2_att(pb0) = ba2_att(pb1) : ba2_att(pb1) = la
        ds_ = ba2_desc(pb0) : ba2_desc(pb0) = ba2_desc(pb1) : ba2_desc(pb1) = ds_
        ds_ = ba2_cod(pb0) : ba2_cod(pb0) = ba2_cod(pb1) : ba2_cod(pb1) = ds_
        col = ba2_colr(pb0) : ba2_colr(pb0) = ba2_colr(pb1) : ba2_colr(pb1) = col
        col = ba2_colm(pb0) : ba2_colm(pb0) = ba2_colm(pb1) : ba2_colm(pb1) = col
        col = ba2_colrs(pb0) : ba2_colrs(pb0) = ba2_colrs(pb1) : ba2_colrs(pb1) = col
        col = ba2_colms(pb0) : ba2_colms(pb0) = ba2_colms(pb1) : ba2_colms(pb1) = col
        ' ...dati funzione 3d.
        ds = ba2_ib(pb0) : ba2_ib(pb0) = ba2_ib(pb1) : ba2_ib(pb1) = ds
        ds = ba2_lm(pb0) : ba2_lm(pb0) = ba2_lm(pb1) : ba2_lm(pb1) = ds
        ds = ba2_Sel(pb0) : ba2_Sel(pb0) = ba2_Sel(pb1) : ba2_Sel(pb1) = ds
        ds = ba2_Mel(pb0) : ba2_Mel(pb0) = ba2_Mel(pb1) : ba2_Mel(pb1) = ds
        ds = ba2_pzs(pb0) : ba2_pzs(pb0) = ba2_pzs(pb1) : ba2_pzs(pb1) = ds
        ds = ba2_cs0(pb0) : ba2_cs0(pb0) = ba2_cs0(pb1) : ba2_cs0(pb1) = ds
        ds = ba2_cs1(pb0) : ba2_cs1(pb0) = ba2_cs1(pb1) : ba2_cs1(pb1) = ds
        ds = ba2_cem(pb0) : ba2_cem(pb0) = ba2_cem(pb1) : ba2_cem(pb1) = ds
        vr0 = ba2_veri(pb0) : ba2_veri(pb0) = ba2_veri(pb1) : ba2_veri(pb1) = vr0
        ni = ba2_ifs(pb0) : ba2_ifs(pb0) = ba2_ifs(pb1) : ba2_ifs(pb1) = ni
    End Sub

    ' ORDINA LE BARRIERE IN FUNZIONE DEL LORO DESCRIZIONE/CODICE.
    Friend Sub ba3_ordina_barriere()
        Dim tm, fr, lim As Int32
        Dim lim0 As Int32
        Dim p0, p1 As Int32

        lim = ba2_nro : tm = lim - 1 : lim0 = 0
        ' Same bubble sort as zd3_ordina_zone: each pass scans only up to the position of the last
        ' swap.
        For fr = 0 To lim - 2
            For p0 = 0 To tm - 1
                p1 = p0 + 1
                If ba3_confronta_barriera_(p0, p1) > 0 Then ba3_scambia_barriera(p0, p1) : lim0 = p0
            Next p0
            tm = lim0
        Next fr
    End Sub

    ' CONFRONTA DUE BARRIERE.
    Friend Function ba3_confronta_barriera_(ByVal ind0 As Int32, ByVal ind1 As Int32) As Int32
        Dim res As Int32

        ' Same rule as for zones: trimmed description first, then trimmed code, and neither may be
        ' Nothing.
        res = String.Compare(ba2_desc(ind0).Trim, ba2_desc(ind1).Trim)
        If res = 0 Then
            res = String.Compare(ba2_cod(ind0).Trim, ba2_cod(ind1).Trim)
        End If
        Return res
    End Function

    ' NUMERO BARRIERE ATTIVE.
    Friend Function ba3_numero_attive_() As Int32
        Dim n, fr As Int32

        n = 0
        For fr = 0 To ba2_nro - 1
            If ba2_att(fr) Then n = n + 1
        Next fr
        Return n
    End Function

    ' AGGIUNTA DI UN PUNTO ALLA BARRIERA.
    ' IN: ibar = indice della barriera a cui deve aggiungersi il punto.
    Friend Sub ba3_aggiungi_punto(ByVal ibar As Int32)
        Dim n As Int32

        ' A negative count is only reset to 0, with no point added. An empty barrier gets a point
        ' at (0,0). Otherwise the new point lies 100 m past the last one in x and y, e.g. last
        ' (200,50) gives (300,150).
        n = ba2_npt(ibar)
        If n < 0 Then
            ba2_npt(ibar) = 0
        ElseIf n = 0 Then
            ' aggiunta foglio.
            ba3_aggiungi_punto(ibar, 0.0, 0.0)
        Else
            ' aggiunta condizionata.
            ba3_aggiungi_punto(ibar, ba2_xi(ibar, ba2_npt(ibar) - 1) + 100.0, ba2_yi(ibar, ba2_npt(ibar) - 1) + 100.0)
        End If
    End Sub

    ' AGGIUNTA DI UN PUNTO ALLA BARRIERA.
    ' IN: ibar = indice della barriera a cui deve aggiungersi il punto.
    '     x = primo offset di aggiunta in coordinate spaziali [m].
    '     y = primo offset di aggiunta in coordinate spaziali [m].
    Friend Sub ba3_aggiungi_punto(ByVal ibar As Int32, ByVal x As Double, ByVal y As Double)
        ' aggiunta di un punto alla barriera.
        ' ...dati fissi.
        ba2_xi(ibar, ba2_npt(ibar)) = x : ba2_yi(ibar, ba2_npt(ibar)) = y : ba2_hi(ibar, ba2_npt(ibar)) = 400.0
        ' The new point goes to slot ba2_npt with height 400, so the caller must leave room in the
        ' second array dimension.
        ba2_npt(ibar) += 1
    End Sub

    ' INSERIMENTO DI UN PUNTO ALLA SPEZZATA BARRIERA.
    ' IN: ibar = indice della barriera a cui bisogna aggiungere un punto.
    '     ind = indice della posizione della spezzata ove inserire il punto.
    Friend Sub ba3_inserisci_punto(ByVal ibar As Int32, ByVal ind As Int32)
        Dim xp As Double = 0.0, yp As Double = 0.0

        ' determinazione delle coordinate interpolate del punto aggiunto.
        If ind > 0 Then
            ' Midpoint of the segment ending at ind, e.g. (0,0) and (100,40) give (50,20). At ind
            ' = 0 the point goes 100 m before the first one in both x and y.
            xp = 0.5 * (ba2_xi(ibar, ind - 1) + ba2_xi(ibar, ind))
            yp = 0.5 * (ba2_yi(ibar, ind - 1) + ba2_yi(ibar, ind))
        Else
            xp = ba2_xi(ibar, 0) - 100.0 : yp = ba2_yi(ibar, 0) - 100.0
        End If
        ' inserimento del punto nella spezzata barriera.
        ba3_inserisci_punto(ibar, ind, xp, yp)
    End Sub

    ' INSERIMENTO DI UN PUNTO ALLA SPEZZATA BARRIERA.
    ' IN: ibar = indice della barriera a cui bisogna aggiungere un punto.
    '     ind = indice della posizione della spezzata ove inserire il punto.
    '     x = coordinata asse X del punto da inserire.
    '     y = coordinata asse Y del punto da inserire.
    Friend Sub ba3_inserisci_punto(ByVal ibar As Int32, ByVal ind As Int32, ByVal x As Double, ByVal y As Double)
        ' Shifting runs from the last point downward so each point is moved before its slot is
        ' overwritten. The last point lands in slot ba2_npt.
        Dim fr As Int32

        ' traslazione verso l'alto dei punti della spezzata barriera.
        For fr = ba2_npt(ibar) - 1 To ind Step -1
            ba3_copia_punto(ibar, fr, fr + 1)
        Next fr
        ' inserimento del punto nella spezzata.
        ba2_xi(ibar, ind) = x : ba2_yi(ibar, ind) = y : ba2_hi(ibar, ind) = 400.0
        ba2_npt(ibar) = ba2_npt(ibar) + 1
    End Sub

    ' ELIMINAZIONE DI UN PUNTO ESISTENTE DALLA SPEZZATA BARRIERA.
    ' IN: ibar = indice della barriera.
    '     ind = indice del punto di elminazione.
    Friend Sub ba3_elimina_punto(ByVal ibar As Int32, ByVal ind As Int32)
        Dim fr As Int32

        ' Later points move down one slot. The old last slot keeps its values but lies past the
        ' new count.
        For fr = ind To ba2_npt(ibar) - 2
            ba3_copia_punto(ibar, fr + 1, fr)
        Next fr
        ba2_npt(ibar) = ba2_npt(ibar) - 1
    End Sub

    ' COPIA DI UN PUNTO DELLA SPEZZATA BARRIERA IN SEDE DIFFERENTE.
    ' IN: ibar = indice della barriera.
    '     indori  = indice del punto originale.
    '     inddest = indice del punto destinazione.
    Friend Sub ba3_copia_punto(ByVal ibar As Int32, ByVal indori As Int32, ByVal inddest As Int32)
        ' copia del punto.
        ' ...dati fissi.
        ba2_xi(ibar, inddest) = ba2_xi(ibar, indori) : ba2_yi(ibar, inddest) = ba2_yi(ibar, indori) : ba2_hi(ibar, inddest) = ba2_hi(ibar, indori)
    End Sub

    ' SVUOTAMENTO DEL POLIGONO DELLA BARRIERA.
    ' IN: ibar = indice della barriera.
    Friend Sub ba3_svuota_punti(ByVal ibar As Int32)
        ' Only the first ba2_npt points are cleared.
        Dim fr As Int32

        ' svuotamento poligono.
        For fr = 0 To ba2_npt(ibar) - 1
            ba2_xi(ibar, fr) = 0 : ba2_yi(ibar, fr) = 0 : ba2_hi(ibar, fr) = 0
        Next fr
        ba2_npt(ibar) = 0
    End Sub

    ' INDICE DI UN VERTICE MODULO DI UNA BARRIERA.
    Friend Function ba3_indice_modulo_(ByVal ibr As Int32, ByVal ipt As Int32) As Int32
        Dim res As Int32, fr, mx As Int32

        ' calcolo dell'indice da modulo e punto.
        res = 0
        ' Global segment number: the segments of all earlier barriers, max(npt - 1, 0) each, plus
        ' ipt. With counts 3 and 4, barrier 1 point 2 gives 2 + 2 = 4.
        For fr = 0 To ibr - 1
            mx = Math.Max(ba2_npt(fr) - 1, 0)
            res = res + mx
        Next fr
        res = res + ipt
        Return res
    End Function

    ' MODULO DA INDICE INTERO.
    Friend Sub ba3_modulo_da_indice(ByVal itra As Int32, ByRef ibr As Int32, ByRef ipt As Int32)
        Dim fr, mx, ipt_ As Int32

        ' Inverse of ba3_indice_modulo_. The result stays -1, -1 when itra is negative or past the
        ' last segment. With counts 3 and 4, itra = 4 gives barrier 1, point 2.
        ibr = -1 : ipt = -1
        If itra < 0 Then Exit Sub
        ' calcolo dell'indice da modulo e punto.
        ipt_ = 0
        For fr = 0 To ba2_nro - 1
            mx = Math.Max(ba2_npt(fr) - 1, 0)
            ' Barriers with fewer than two points add no segments and can never be chosen.
            If ipt_ + mx > itra Then
                ibr = fr : ipt = itra - ipt_
                Return
            Else
                ipt_ += mx
            End If
        Next fr
    End Sub

    ' LUNGHEZZA DI UN MODULO.
    ' IN: ibr = indice barriera.
    '     ipt = indice del punto inizio modulo.
    '     l = lunghezza imposta al modulo dell'estensione del modulo stesso.
    '     dir = direzione del prolungamento del vettore:
    '           = -1 => direzione del versore inverso del modulo.
    '           =  1 => direzione del versore medesimo del modulo.
    '           =  0 => direzione concorde al versore medesimo del modulo
    '                   ma con poligonale spezzata in due.
    ' RES: = true se lunghezza impostata.
    Friend Function ba3_lunghezza_modulo_(ByVal ibr As Int32, ByVal ipt As Int32, ByVal l As Double, ByVal dir As Int32) As Boolean
        Dim vet As MideVan.G3dVettore, res As Boolean
        Dim x0, y0, z0, x1, y1, z1 As Double

        ' A length of zero or less is refused and nothing is changed.
        If l <= 0 Then Return False
        ' acquisizione vettore modulo.
        res = ba3_base_barriera_(ibr, ipt, x0, y0, z0, x1, y1, z1)
        ' Fails when either end is off the terrain. ba3_base_barriera_ may still have updated
        ' ba2_ti.
        If Not res Then Return False
        ' The vector includes the terrain heights, but only its u and v parts are written back. On
        ' sloping ground the plan length therefore ends up below l.
        vet = New MideVan.G3dVettore(x1 - x0, y1 - y0, z1 - z0)
        ' calcolo nuovo modulo e scrittura dati barriera.
        vet.Modulo = l
        ' dir < 0 moves the start point, dir > 0 moves the end point, and 0 moves both while
        ' keeping the midpoint in place.
        If dir < 0 Then
            ba2_xi(ibr, ipt) = ba2_xi(ibr, ipt + 1) - vet.u : ba2_yi(ibr, ipt) = ba2_yi(ibr, ipt + 1) - vet.v
        ElseIf dir > 0 Then
            ba2_xi(ibr, ipt + 1) = ba2_xi(ibr, ipt) + vet.u : ba2_yi(ibr, ipt + 1) = ba2_yi(ibr, ipt) + vet.v
        Else
            Dim cx, cy As Double
            cx = 0.5 * (x0 + x1) : cy = 0.5 * (y0 + y1)
            ba2_xi(ibr, ipt) = cx - 0.5 * vet.u : ba2_yi(ibr, ipt) = cy - 0.5 * vet.v
            ba2_xi(ibr, ipt + 1) = cx + 0.5 * vet.u : ba2_yi(ibr, ipt + 1) = cy + 0.5 * vet.v
        End If
        Return True
    End Function

    ' LUNGHEZZA DI UN MODULO.
    ' IN: ibr = indice barriera.
    '     ipt = indice del punto inizio modulo.
    ' RES: estensione calcolata.
    Friend Function ba3_lunghezza_modulo_(ByVal ibr As Int32, ByVal ipt As Int32) As Double
        Dim x0, y0, z0, x1, y1, z1, res As Double, bres As Boolean

        ' acquisizione vettore modulo.
        bres = ba3_base_barriera_(ibr, ipt, x0, y0, z0, x1, y1, z1)
        ' Returns 0 when either end is off the terrain, the same value as a zero-length segment.
        If Not bres Then Return 0
        ' Length in space using the terrain heights, e.g. steps of 30, 40 and 0 give 50.
        res = Math.Sqrt((x1 - x0) * (x1 - x0) + (y1 - y0) * (y1 - y0) + (z1 - z0) * (z1 - z0))
        Return res
    End Function

    ' LUNGHEZZA DI UN MODULO SU SUPERFICIE DEL TERRENO.
    ' IN: ibr = indice barriera.
    '     ipt = indice del punto inizio modulo.
    '     l = lunghezza imposta al modulo dell'estensione del modulo stesso.
    '     dir = direzione del prolungamento del vettore:
    '           = -1 => direzione del versore inverso del modulo.
    '           =  1 => direzione del versore medesimo del modulo.
    '           =  0 => direzione concorde al versore medesimo del modulo
    '                   ma con poligonale spezzata in due.
    ' RES: = true se lunghezza impostata.
    Friend Function ba3_lunghezza_modulo_xy_(ByVal ibr As Int32, ByVal ipt As Int32, ByVal l As Double, ByVal dir As Int32) As Boolean
        Dim vet As MideVan.G2dVettore
        Dim cx, cy As Double

        If l <= 0 Then Return False
        ' acquisizione vettore modulo.
        If ipt >= ba2_npt(ibr) - 1 Then Return False
        ' Only reached when a segment starts at ipt, i.e. ipt < ba2_npt - 1.
        vet = New MideVan.G2dVettore(ba2_xi(ibr, ipt + 1) - ba2_xi(ibr, ipt), ba2_yi(ibr, ipt + 1) - ba2_yi(ibr, ipt))
        vet.Modulo = l
        ' Example: segment (0,0)-(10,0) with l = 20 gives end (20,0) for dir 1, start (-10,0) for
        ' dir -1, and (-5,0)-(15,0) for dir 0.
        If dir < 0 Then
            ' spostamento verso la direzione opposta al versore del modulo.
            ba2_xi(ibr, ipt) = ba2_xi(ibr, ipt + 1) - vet.u
            ba2_yi(ibr, ipt) = ba2_yi(ibr, ipt + 1) - vet.v
        ElseIf dir > 0 Then
            ' spostamento verso la direzione concorde al versore del modulo.
            ba2_xi(ibr, ipt + 1) = ba2_xi(ibr, ipt) + vet.u
            ba2_yi(ibr, ipt + 1) = ba2_yi(ibr, ipt) + vet.v
        Else
            ' spostamento distribuito: meta' verso la direzione opposta al versore del modulo e
            '                          meta' verso la direzione concorde al versore del modulo.
            cx = 0.5 * (ba2_xi(ibr, ipt + 1) + ba2_xi(ibr, ipt))
            cy = 0.5 * (ba2_yi(ibr, ipt + 1) + ba2_yi(ibr, ipt))
            ba2_xi(ibr, ipt) = cx - 0.5 * vet.u : ba2_yi(ibr, ipt) = cy - 0.5 * vet.v
            ba2_xi(ibr, ipt + 1) = cx + 0.5 * vet.u : ba2_yi(ibr, ipt + 1) = cy + 0.5 * vet.v
        End If
        Return True
    End Function

    ' LUNGHEZZA DI UN MODULO.
    ' IN: ibr = indice barriera.
    '     ipt = indice del punto inizio modulo.
    ' RES: estensione calcolata.
    Friend Function ba3_lunghezza_modulo_xy_(ByVal ibr As Int32, ByVal ipt As Int32) As Double
        Dim dx, dy, res As Double

        ' No bounds check here, so ipt must be at most ba2_npt - 2.
        dx = ba2_xi(ibr, ipt + 1) - ba2_xi(ibr, ipt)
        dy = ba2_yi(ibr, ipt + 1) - ba2_yi(ibr, ipt)
        res = Math.Sqrt(dx * dx + dy * dy)
        Return res
    End Function

    ' LUNGHEZZA DEL MODULO MINORE.
    ' IN: ibr = indice barriera.
    Friend Function ba3_lunghezza_modulo_min_xy_(ByVal ibr As Int32) As Double
        Dim fr As Int32, lm As Double
        ' Fewer than two points means no segment, so 0 is returned.
        If ba2_npt(ibr) < 2 Then Return 0
        lm = ba3_lunghezza_modulo_xy_(ibr, 0)
        For fr = 1 To ba2_npt(ibr) - 2
            lm = Math.Min(lm, ba3_lunghezza_modulo_xy_(ibr, fr))
        Next fr
        Return lm
    End Function

    ' DATI FISICI DEL PUNTO BASE DY BARRIERA.
    Friend Function ba3_base_barriera_(ByVal ibr As Int32, ByVal ipt As Int32, _
                                       ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double) As Boolean
        Dim l0 As Boolean, tipo As Int32, zms, zmm As Double

        ' sorgente triangolo e quota.
        tipo = -1 : x0 = ba2_xi(ibr, ipt) : y0 = ba2_yi(ibr, ipt)
        ' The triangle cached in ba2_ti is tried first. If there is none or the test fails, the
        ' whole slope is searched and the result, or -1, is cached.
        l0 = False
        ' prima verifica punto.
        If ba2_ti(ibr, ipt) >= 0 Then
            l0 = ve3_interseca_triangolo_(x0, y0, ba2_ti(ibr, ipt), z0)
        End If
        ' seconda verifica punto.
        If Not l0 Then
            l0 = ve3_interseca_versante_(x0, y0, z0, tipo)
            If l0 Then ba2_ti(ibr, ipt) = tipo Else ba2_ti(ibr, ipt) = -1
        End If
        ' Off the terrain, z0 takes the first value from ve3_z_minmax and False is returned.
        If l0 Then Return True
        ve3_z_minmax(zmm, zms)
        z0 = zmm
        Return False
    End Function

    ' DATI FISICI DEL PUNTO BASE DY BARRIERA.
    Friend Function ba3_base_barriera_(ByVal ibr As Int32, ByVal ipt As Int32, _
                                       ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, _
                                       ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double) As Boolean
        Dim l0, l1 As Boolean, tipo As Int32, zms, zmm As Double

        ' sorgente triangolo e quota.
        tipo = -1 : x0 = ba2_xi(ibr, ipt) : y0 = ba2_yi(ibr, ipt)
        ' Same lookup as the one-point version, done for both ends of segment ipt.
        l0 = False
        ' prima verifica punto.
        If ba2_ti(ibr, ipt) >= 0 Then
            l0 = ve3_interseca_triangolo_(x0, y0, ba2_ti(ibr, ipt), z0)
        End If
        ' seconda verifica punto.
        If Not l0 Then
            l0 = ve3_interseca_versante_(x0, y0, z0, tipo)
            If l0 Then ba2_ti(ibr, ipt) = tipo Else ba2_ti(ibr, ipt) = -1
        End If
        ' prima verifica punto.
        x1 = ba2_xi(ibr, ipt + 1) : y1 = ba2_yi(ibr, ipt + 1) : l1 = False
        If ba2_ti(ibr, ipt + 1) >= 0 Then
            l1 = ve3_interseca_triangolo_(x1, y1, ba2_ti(ibr, ipt + 1), z1)
        End If
        ' seconda verifica punto.
        If Not l1 Then
            ' tipo is reset because it may still hold the triangle found for the first point.
            tipo = -1
            l1 = ve3_interseca_versante_(x1, y1, z1, tipo)
            If l1 Then ba2_ti(ibr, ipt + 1) = tipo Else ba2_ti(ibr, ipt + 1) = -1
        End If
        ' Both ends must lie on the terrain. Otherwise both heights get the same fallback value,
        ' while x and y still hold the vertices.
        If l0 And l1 Then Return True
        ve3_z_minmax(zmm, zms)
        z0 = zmm : z1 = zmm
        Return False
    End Function

    ' SOMMITA' DELLA BARRIERA.
    Friend Sub ba3_sommita_barriera(ByVal ibr As Int32, ByVal ipt As Int32, _
                                    ByRef x0 As Double, ByRef y0 As Double, ByRef z0 As Double, _
                                    ByRef x1 As Double, ByRef y1 As Double, ByRef z1 As Double)
        ' x0..z1 come in as the base points and leave as the top points. Each end moves along the
        ' barrier normal by its height ba2_hi. At an inner vertex the normals of the two adjoining
        ' segments are summed and rescaled, so both segments end at the same top point.
        Dim ha, hx, ht0, ht1 As G3dVettore

        ' sommita' barriera.
        ha = ba3_h_barriera_(ibr, ipt) : ht0 = ha * ba2_hi(ibr, ipt)
        If ipt > 0 Then
            hx = ba3_h_barriera_(ibr, ipt - 1) : ht0 = hx + ha : ht0.Modulo = ba2_hi(ibr, ipt)
        End If
        ht1 = ha * ba2_hi(ibr, ipt + 1)
        ' ipt < ba2_npt - 2 means a following segment exists.
        If ipt < ba2_npt(ibr) - 2 Then
            hx = ba3_h_barriera_(ibr, ipt + 1) : ht1 = hx + ha : ht1.Modulo = ba2_hi(ibr, ipt + 1)
        End If
        ' spostamento verso la sommita'.
        x0 = x0 + ht0.u : y0 = y0 + ht0.v : z0 = z0 + ht0.w
        x1 = x1 + ht1.u : y1 = y1 + ht1.v : z1 = z1 + ht1.w
    End Sub

    ' NORMALE ALLA BARRIERA.
    Private Function ba3_h_barriera_(ByVal ibr As Int32, ByVal ipt As Int32) As G3dVettore
        ' Takes the plan direction of the segment, then turns the vertical unit vector by ba2_ib
        ' around it, so ba2_ib = 0 keeps the barrier vertical. The two points must differ in plan.
        Dim t0, vx, vh As G3dVettore, phs As Double

        ' calcolo vettore normale.
        t0 = New G3dVettore(ba2_xi(ibr, ipt + 1) - ba2_xi(ibr, ipt), ba2_yi(ibr, ipt + 1) - ba2_yi(ibr, ipt), 0)
        t0.Versore()
        vx = G3dVettore.VersoreKz
        ' Degrees to radians, e.g. 30 gives about 0.5236.
        phs = ba2_ib(ibr) * Math.PI / 180.0
        vx.Ruota(phs, t0)
        vh = vx
        Return vh
    End Function

End Class
