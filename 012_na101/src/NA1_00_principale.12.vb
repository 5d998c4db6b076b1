Imports System.Math
Imports na101.v2d
Imports na101.VarBan

Partial Public Class NA1_00_principale
    Inherits Form

    Private Const PAN_tasto_giu_altezza As Integer = 22

    ''' <summary>
    ''' Draws a bolt whose axis runs from (x0,y0) to (x1,y1). In esternox/esternoy, indices 0–3 are
    ''' the head corners, 4–7 the nut corners, 8–15 the inner lines of head and nut, 17–20 the shaft
    ''' edges and 16, 21–23 the tail beyond the nut.
    ''' </summary>
    Public Sub NA1_10_dis_servizio_bulloni(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal diam_bul As Double, Optional ByVal spessore As Double = 0, Optional ByVal descri As String = "non_presente")

        Dim esternox(0 To 23) As Double, esternoy(0 To 23) As Double
        Dim vett(0 To 1) As Double

        ' Half the across-width of head and nut, set perpendicular to the axis, gives corners 0
        ' and 4 on one side of the axis.
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x0, y0, x1, y1, vett, diam_bul * BUL_diametromaxdado / 2)
        op_vett_piani_cond.puntopiuvettore(x0, y0, esternox(0), esternoy(0), vett)
        op_vett_piani_cond.puntopiuvettore(x1, y1, esternox(4), esternoy(4), vett)
        ' The same vector reversed puts corners 3 and 7 on the other side, so both end lines are
        ' centred on the axis.
        op_vett_piani_cond.invertiversovettore(vett)
        op_vett_piani_cond.puntopiuvettore(x0, y0, esternox(3), esternoy(3), vett)
        op_vett_piani_cond.puntopiuvettore(x1, y1, esternox(7), esternoy(7), vett)

        ' The perpendicular of p0→corner 0 lies along the axis, so corners 1 and 2 push the head
        ' side out by diam_bul*BUL_altezzatesta.
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x0, y0, esternox(0), esternoy(0), vett, diam_bul * BUL_altezzatesta)
        op_vett_piani_cond.puntopiuvettore(esternox(0), esternoy(0), esternox(1), esternoy(1), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(3), esternoy(3), esternox(2), esternoy(2), vett)

        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x1, y1, esternox(4), esternoy(4), vett, diam_bul * BUL_altezzadado)
        ' Without this inversion the nut would extend in the same direction as the head. Reversed,
        ' it grows the other way from p1 by diam_bul*BUL_altezzadado.
        op_vett_piani_cond.invertiversovettore(vett)
        op_vett_piani_cond.puntopiuvettore(esternox(4), esternoy(4), esternox(5), esternoy(5), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(7), esternoy(7), esternox(6), esternoy(6), vett)

        ' A quarter of the across-width, taken across the axis, offsets inner lines from corners
        ' 0, 1, 4 and 5. After the inversion, corners 2, 3, 6 and 7 get the mirrored offset.
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(esternox(0), esternoy(0), esternox(1), esternoy(1), vett, diam_bul * BUL_diametromaxdado / 4)
        op_vett_piani_cond.puntopiuvettore(esternox(0), esternoy(0), esternox(8), esternoy(8), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(1), esternoy(1), esternox(9), esternoy(9), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(4), esternoy(4), esternox(15), esternoy(15), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(5), esternoy(5), esternox(14), esternoy(14), vett)
        op_vett_piani_cond.invertiversovettore(vett)
        op_vett_piani_cond.puntopiuvettore(esternox(2), esternoy(2), esternox(10), esternoy(10), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(3), esternoy(3), esternox(11), esternoy(11), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(7), esternoy(7), esternox(12), esternoy(12), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(6), esternoy(6), esternox(13), esternoy(13), vett)
        'albero
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x0, y0, x1, y1, vett, diam_bul / 2)
        ' Shaft edges sit half a diameter either side of the axis: for diam_bul = 20 they are 10
        ' away.
        op_vett_piani_cond.puntopiuvettore(x0, y0, esternox(19), esternoy(19), vett)
        op_vett_piani_cond.puntopiuvettore(x1, y1, esternox(20), esternoy(20), vett)
        op_vett_piani_cond.invertiversovettore(vett)
        op_vett_piani_cond.puntopiuvettore(x0, y0, esternox(17), esternoy(17), vett)
        op_vett_piani_cond.puntopiuvettore(x1, y1, esternox(18), esternoy(18), vett)

        ' This perpendicular is taken from p1→corner 7, the reverse of p1→corner 4, so no
        ' inversion is applied here, unlike for the nut. Tail corners 16 and 23 sit 0.8*diam_bul
        ' from the shaft ends: 16 for diam_bul = 20.
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x1, y1, esternox(7), esternoy(7), vett, diam_bul * 0.8)
        op_vett_piani_cond.puntopiuvettore(esternox(18), esternoy(18), esternox(16), esternoy(16), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(20), esternoy(20), esternox(23), esternoy(23), vett)

        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x1, y1, esternox(7), esternoy(7), vett, diam_bul * 0.8 / 2)
        op_vett_piani_cond.puntopiuvettore(esternox(16), esternoy(16), esternox(21), esternoy(21), vett)
        op_vett_piani_cond.puntopiuvettore(esternox(23), esternoy(23), esternox(22), esternoy(22), vett)


        'aggiunta disegno
        dgfd.aggiungiLinea(esternox(3), esternoy(3), esternox(0), esternoy(0), NA1_33_collin_bul, spessore, descri)
        ' The head is drawn as the closed outline 0–1–2–3 and the nut as 4–5–6–7, both with the
        ' caller's thickness and description.
        dgfd.aggiungiLinea(esternox(1), esternoy(1), esternox(0), esternoy(0), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(1), esternoy(1), esternox(2), esternoy(2), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(3), esternoy(3), esternox(2), esternoy(2), NA1_33_collin_bul, spessore, descri)

        dgfd.aggiungiLinea(esternox(4), esternoy(4), esternox(7), esternoy(7), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(4), esternoy(4), esternox(5), esternoy(5), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(6), esternoy(6), esternox(7), esternoy(7), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(5), esternoy(5), esternox(6), esternoy(6), NA1_33_collin_bul, spessore, descri)

        dgfd.aggiungiLinea(esternox(8), esternoy(8), esternox(9), esternoy(9), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(10), esternoy(10), esternox(11), esternoy(11), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(14), esternoy(14), esternox(15), esternoy(15), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(12), esternoy(12), esternox(13), esternoy(13), NA1_33_collin_bul, spessore, descri)

        ' Shaft edges are dashed and drop the caller's thickness and description, unlike every
        ' other line of the bolt.
        dgfd.aggiungiLinea(esternox(17), esternoy(17), esternox(18), esternoy(18), NA1_33_collin_bul, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash)
        dgfd.aggiungiLinea(esternox(19), esternoy(19), esternox(20), esternoy(20), NA1_33_collin_bul, 0, "non_presente", 0, 0, 1, Drawing2D.DashStyle.Dash)
        dgfd.aggiungiLinea(esternox(16), esternoy(16), esternox(21), esternoy(21), NA1_33_collin_bul, spessore, descri)

        dgfd.aggiungiLinea(esternox(21), esternoy(21), esternox(22), esternoy(22), NA1_33_collin_bul, spessore, descri)
        dgfd.aggiungiLinea(esternox(22), esternoy(22), esternox(23), esternoy(23), NA1_33_collin_bul, spessore, descri)

    End Sub

    ''' <summary>
    ''' Draws the segment extended by lunghRif past each end, leaves a gap of lunghRif around its
    ''' midpoint and joins the gap with a zigzag. Example: length 100, lunghRif 10 gives points 0 at
    ''' -10, 1 at 45, 2 at 55 and 3 at 110 along the segment.
    ''' </summary>
    Public Sub NA1_10_dis_servizio_spezzadisegno(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal lunghRif As Double, ByVal collin As Integer, Optional ByVal spessore As Double = 0, Optional ByVal descri As String = "non_presente")
        Dim vett(0 To 1) As Double
        Dim ortog(0 To 1) As Double
        Dim vett2(0 To 1) As Double
        Dim x(0 To 5) As Double, y(0 To 5) As Double

        op_vett_piani_cond.vettore_da_segmento(x0, y0, x1, y1, vett)
        ' A negative length places point 0 lunghRif behind (x0,y0).
        op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vett, ortog, -lunghRif)
        op_vett_piani_cond.puntopiuvettore(x0, y0, x(0), y(0), ortog)
        op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vett, ortog, VarieBanali.lunghezza_segmento_piano_(x0, y0, x1, y1) / 2 - lunghRif / 2)
        op_vett_piani_cond.puntopiuvettore(x0, y0, x(1), y(1), ortog)

        dgfd.aggiungiLinea(x(0), y(0), x(1), y(1), collin, spessore, descri)
        ' Reversing the half-length vector measures point 2 back from (x1,y1), so the two inner
        ' ends are symmetric about the midpoint.
        op_vett_piani_cond.invertiversovettore(ortog)
        op_vett_piani_cond.puntopiuvettore(x1, y1, x(2), y(2), ortog)
        op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vett, ortog, lunghRif)
        op_vett_piani_cond.puntopiuvettore(x1, y1, x(3), y(3), ortog)
        'disegna
        dgfd.aggiungiLinea(x(2), y(2), x(3), y(3), collin, spessore, descri)
        op_vett_piani_cond.copia_vettore_e_fissa_lunghezza(vett, ortog, lunghRif / 4)
        ' Zigzag points are a quarter of lunghRif along and a full lunghRif across. In the
        ' example, point 4 is at 47.5 and +10, and point 5 is at 52.5 and −10.
        op_vett_piani_cond.vettore_ortogonale_da_segmento_e_fissa_lunghezza(x0, y0, x1, y1, vett2, lunghRif)
        op_vett_piani_cond.puntopiuvettore(x(1), y(1), x(4), y(4), ortog)
        op_vett_piani_cond.puntopiuvettore(x(4), y(4), x(4), y(4), vett2)
        op_vett_piani_cond.invertiversovettore(ortog)
        op_vett_piani_cond.puntopiuvettore(x(2), y(2), x(5), y(5), ortog)
        op_vett_piani_cond.invertiversovettore(vett2)
        op_vett_piani_cond.puntopiuvettore(x(5), y(5), x(5), y(5), vett2)
        dgfd.aggiungiLinea(x(1), y(1), x(4), y(4), collin, spessore, descri)
        dgfd.aggiungiLinea(x(4), y(4), x(5), y(5), collin, spessore, descri)
        dgfd.aggiungiLinea(x(2), y(2), x(5), y(5), collin, spessore, descri)
    End Sub
    ''' <summary>
    ''' Axis-aligned rectangle with one corner at (x0,y0). A negative base or alt extends it left or
    ''' down.
    ''' </summary>
    Public Sub NA1_10_dis_servizio_rettangolo_ortogonale(ByVal x0 As Double, ByVal y0 As Double, ByVal base As Double, ByVal alt As Double, ByVal collin As Integer, Optional ByVal spessore As Double = 0, Optional ByVal descri As String = "non_presente")

        dgfd.aggiungiLinea(x0, y0, x0 + base, y0, collin, spessore, descri)
        dgfd.aggiungiLinea(x0 + base, y0, x0 + base, y0 + alt, collin, spessore, descri)
        dgfd.aggiungiLinea(x0 + base, y0 + alt, x0, y0 + alt, collin, spessore, descri)
        dgfd.aggiungiLinea(x0, y0, x0, y0 + alt, collin, spessore, descri)

    End Sub
    ''' <summary>
    ''' Draws a band spesaldatura wide on one side of p0→p1, with three sides drawn and the p0–p1
    ''' side left open, then fills it with 45° strokes spaced distrattini along the segment.
    ''' </summary>
    Public Sub NA1_10_dis_saldatura(ByVal x0 As Double, ByVal y0 As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal spesaldatura As Double, ByVal distrattini As Double, ByVal collin As Integer, Optional ByVal spessore As Double = 0, Optional ByVal descri As String = "non_presente")

        Dim vett As Double, dist As Double
        Dim vettore(0 To 1) As Double, ortog(0 To 1) As Double

        dist = 0
        op_vett_piani_cond.vettore_da_segmento(x0, y0, x1, y1, vettore)
        ' The band side depends on the segment's direction, so reversing p0 and p1 moves the band
        ' to the other side.
        op_vett_piani_cond.vettoreortogonale_e_fissa_lunghezza(vettore, ortog, spesaldatura)
        Dim x1out As Double, y1out As Double, x0out As Double, y0out As Double, xos As Double, yos As Double
        op_vett_piani_cond.puntopiuvettore(x1, y1, x1out, y1out, ortog)
        op_vett_piani_cond.puntopiuvettore(x0, y0, x0out, y0out, ortog)
        ' The corners are drawn before x1out/y1out are reused below as the outer end of each
        ' stroke.
        dgfd.aggiungiLinea(x1, y1, x1out, y1out, collin, spessore, descri)
        dgfd.aggiungiLinea(x0out, y0out, x1out, y1out, collin, spessore, descri)
        dgfd.aggiungiLinea(x0out, y0out, x0, y0, collin, spessore, descri)
        op_vett_piani_cond.ruota_vettore(ortog, VarieBanali.angoloDaGradiARad_(-45))
        ' A diagonal of length spesaldatura*√2 at 45° spans exactly the band width. It starts at
        ' p0, with its outer end spesaldatura along the segment.
        op_vett_piani_cond.fissa_lunghezza_vettore(ortog, spesaldatura * Sqrt(2))
        xos = x0
        yos = y0
        op_vett_piani_cond.puntopiuvettore(xos, yos, x1out, y1out, ortog)
        op_vett_piani_cond.fissa_lunghezza_vettore(vettore, distrattini)
        vett = VarieBanali.lunghezza_segmento_piano_(x0, y0, x1, y1)
        ' dist is measured from x0out to the stroke's outer end, and distrattini must be positive
        ' for it to grow. Example: length 100, spesaldatura 5, distrattini 10; if the strokes lean
        ' toward p1, the outer ends fall at 5, 15 … 95, giving 10 strokes.
        While dist < vett
            dgfd.aggiungiLinea(xos, yos, x1out, y1out, collin, spessore, descri)
            op_vett_piani_cond.puntopiuvettore(xos, yos, xos, yos, vettore)
            op_vett_piani_cond.puntopiuvettore(x1out, y1out, x1out, y1out, vettore)
            dist = VarieBanali.lunghezza_segmento_piano_(x0out, y0out, x1out, y1out)
        End While

    End Sub

    ''' <summary>
    ''' Draws weld bands on both vertical edges of a rib section spe wide and h high, with its
    ''' corner at (Xan,Yan). The bands are shortened by r at each end, and quarter arcs of radius
    ''' spesaldatura sit at the four corners.
    ''' </summary>
    Public Sub NA1_10_dis_sald_nerv_sez(ByVal Xan As Double, ByVal Yan As Double, ByVal h As Double, ByVal r As Double, ByVal spe As Double, ByVal spesaldatura As Double, ByVal distrattini As Double, ByVal collin As Integer, Optional ByVal spessore As Double = 0, Optional ByVal descri As String = "non_presente")
        Dim x, y, x1, y1 As Double
        x = Xan
        x1 = Xan
        y = Yan + r
        y1 = Yan + h - r
        NA1_10_dis_saldatura(x, y, x1, y1, spesaldatura, distrattini, collin, spessore, descri)
        x += spe
        x1 = x
        ' Swapping y and y1 runs the right edge top to bottom, reversing the perpendicular used by
        ' NA1_10_dis_saldatura so this band mirrors the left one.
        VarieBanali.scambio(y, y1)
        NA1_10_dis_saldatura(x, y, x1, y1, spesaldatura, distrattini, collin, spessore, descri)
        ' Arcs are centred at the corners (Xan+spe,Yan), (Xan+spe,Yan+h), (Xan,Yan+h) and
        ' (Xan,Yan). Each passes PI/2 as its last angle after first angles 0, −PI/2, PI and PI/2.
        y = Yan
        dgfd.aggiungiArco(x, y, spesaldatura, collin, spessore, 0, PI / 2, descri)
        y += h
        dgfd.aggiungiArco(x, y, spesaldatura, collin, spessore, -PI / 2, PI / 2, descri)
        x = Xan
        dgfd.aggiungiArco(x, y, spesaldatura, collin, spessore, PI, PI / 2, descri)
        y = Yan
        dgfd.aggiungiArco(x, y, spesaldatura, collin, spessore, PI / 2, PI / 2, descri)
    End Sub


    Public Sub NA1_10_pnn2_disegno_anteprima_profilo(ByVal pbox_disegno As PictureBox)

        Dim dft As New dbGrafico_cond(0, 1000, 1000, 500, _
                                      500, 500, 50, _
                                      10, 10, 10, _
                                      10)


        Dim temp As Integer, layer(0 To 0) As Integer, y_dep As Double, x_dep As Double, y_arc As Double, zo(0 To 0, 0 To 20) As Double
        Dim vv(0 To 0, 0 To 20) As Double, nn(0 To 0, 0 To 20) As Double, colo As Integer
        Dim spazio As Double

        temp = 1

        y_dep = 0
        x_dep = 0
        colo = VarieBanDrawing.ColInteroDaWin_(Color.DarkRed)


        ' Emptying first keeps earlier previews from piling up in the database.
        dft.svuotaDataBase()

        ' Offsetting by −b/2 centres each profile on x = 0.
        x_dep = -NA1_32_trv.b / 2

        NA1_50_pnn2_disegno_profilo_I_secco(dft, NA1_32_trv, colo, "non_presente", x_dep, 0)

        y_dep = 0
        x_dep = -NA1_32_arc.b / 2
        y_arc = NA1_32_arc.h
        ' The second profile sits spazio below the first. Example: arc.h = 200 and trv.h = 300
        ' give 200 + 200/2 = 300.
        spazio = y_arc - y_dep + Min(NA1_32_trv.h, NA1_32_arc.h) / 2

        'disegno arco
        NA1_50_pnn2_disegno_profilo_I_secco(dft, NA1_32_arc, colo, "non_presente", x_dep, -spazio)
        ' Scaling runs after both profiles are added, so the fit covers them both before plotting.
        dft.scalaOttimizzata(pbox_disegno)


        dft.plottoDatabase(pbox_disegno)

    End Sub

End Class
