' Builds the triangle mesh of a barrier at a given position, keeps a list of per-barrier factor
' records and makes a display label for a barrier. ba3_tri_barriera_ chooses one of two mesh
' builders by comparing the barrier's lm value with the length of the base segment from
' ba3_base_barriera_. Each builder lays out horizontal rows of vertices: an optional row below the
' reference level, the base, an optional row at fraction pzs of the height, and the top edge from
' ba3_sommita_barriera. Consecutive rows are joined with two triangles per column gap, and each
' triangle is tagged with a ZonaBarriera value. The output arrays are reallocated with ReDim
' inside the builders, so they must be passed ByRef. The factor records stay packed in slots 0 to
' ba2_fsb_nro-1, and a delete shifts the later slots down.
Imports Microsoft.VisualBasic
Imports System
Imports MideVan
Imports ZonaBarriera = MideVan.GeoCadutaMassi3D.ZonaBarriera

Partial Class DBGeoMassi


    ''' <summary>
    ''' Chooses the mesh layout from lm and the base segment length. If lm is at or below 1e-6, the
    ''' plain two-column mesh is built. If lm reaches the segment length (within 1e-6), the same
    ''' two-column mesh is built with its zones remapped. Otherwise the four-column mesh with end
    ''' bands is built. For example, with a segment length of 10, lm 4 gives mon_11 and lm 12 gives
    ''' mon_00 plus the remap. Returns False whenever ba3_base_barriera_ fails.
    ''' </summary>
    Friend Function ba3_tri_barriera_(ByVal ibr As Integer, ByVal ipt As Integer, ByVal binf As Boolean,
                                           ByRef barVertX() As Double, ByRef barVertY() As Double, ByRef barVertZ() As Double,
                                           ByRef barInd() As Integer, ByRef barZon() As ZonaBarriera) As Boolean

        ' NOTE: coordinate e indici della barriera
        '       vengono calcolate durante il calcolo della traiettoria 3D
        '       per cui ho bisogno di istanziare gli array da fuori
        '       e passarli per riferimento.

        Dim Ok As Boolean
        Dim flg_monte_e_valle As Boolean
        Dim dsm_secante As Double
        Dim xcm, ycm, zcm, xct, yct, zct As Double

        Ok = ba3_base_barriera_(ibr, ipt, xcm, ycm, zcm, xct, yct, zct)
        If Not Ok Then Return False

        ' The intermediate row is built only when pzs lies strictly between 0 and 1. At 0 or 1 it
        ' would coincide with the base or the top row. This flag reaches the builders as bsup.
        flg_monte_e_valle = False
        If (ba2_pzs(ibr) > 0 AndAlso ba2_pzs(ibr) < 1) Then flg_monte_e_valle = True

        dsm_secante = Math.Sqrt((xct - xcm) * (xct - xcm) + (yct - ycm) * (yct - ycm) + (zct - zcm) * (zct - zcm))
        ' Sending lm at or above the segment length to mon_00 keeps mon_11 from being used where
        ' its end-band fraction would be 0.5 or more. There the two inner points would meet or
        ' cross. It also means mon_11 always gets a positive segment length.
        If ba2_lm(ibr) <= 0.000001 Then
            Return ba3_tri_barriera_mon_00_(ibr, ipt, binf, flg_monte_e_valle,
                                               barVertX, barVertY, barVertZ, barInd, barZon)

        ElseIf ba2_lm(ibr) >= (dsm_secante - 0.000001) Then
            Ok = ba3_tri_barriera_mon_00_(ibr, ipt, binf, flg_monte_e_valle,
                                               barVertX, barVertY, barVertZ, barInd, barZon)
            If Ok Then
                ' With lm covering the whole width, both columns act as end bands.
                ' Lateralesuperiore becomes Unica and Superiore becomes Superioreinferiore, the
                ' values mon_11 gives its outer columns. Lateraleinferiore triangles keep their
                ' zone.
                For i As Integer = 0 To barZon.Length - 1
                    If barZon(i) = ZonaBarriera.Lateralesuperiore Then
                        barZon(i) = ZonaBarriera.Unica
                    ElseIf barZon(i) = ZonaBarriera.Superiore Then
                        barZon(i) = ZonaBarriera.Superioreinferiore
                    End If
                Next
            End If

            Return Ok
        Else
            Return ba3_tri_barriera_mon_11_(ibr, ipt, binf, flg_monte_e_valle, barVertX, barVertY, barVertZ, barInd, barZon)

        End If
    End Function

    ''' <summary>
    ''' Two-column builder: each row is a pair of vertices, one above each base point. From bottom
    ''' to top the rows are the buried row (binf only), the base, the intermediate row (bsup only)
    ''' and the top. With r rows the arrays hold 2r vertices, 6(r-1) indices and 2(r-1) zones. For
    ''' example, binf and bsup give 4 rows, so 8 vertices, 18 indices and 6 zones.
    ''' </summary>
    Friend Function ba3_tri_barriera_mon_00_(ByVal ibr As Integer, ByVal ipt As Integer, ByVal binf As Boolean, ByVal bsup As Boolean, ByRef barVertX() As Double, ByRef barVertY() As Double, ByRef barVertZ() As Double, ByRef barInd() As Integer, ByRef barZon() As ZonaBarriera) As Boolean
        Dim Ok As Boolean
        Dim xcm, ycm, zcm, xct, yct, zct As Double
        Dim x00, y00, z00, x10, y10, z10 As Double

        Ok = ba3_base_barriera_(ibr, ipt, xcm, ycm, zcm, xct, yct, zct)
        If Not Ok Then Return False
        ' The top points start as copies of the base points and are handed to
        ' ba3_sommita_barriera. From then on they are used as the top edge of the mesh.
        x00 = xcm
        y00 = ycm
        z00 = zcm
        x10 = xct
        y10 = yct
        z10 = zct
        ba3_sommita_barriera(ibr, ipt, x00, y00, z00, x10, y10, z10)

        If binf Then
            If bsup Then
                ReDim barVertX(0 To 7)
                ReDim barVertY(0 To 7)
                ReDim barVertZ(0 To 7)
                ReDim barInd(0 To 17)
                ReDim barZon(0 To 5)
            Else
                ReDim barVertX(0 To 5)
                ReDim barVertY(0 To 5)
                ReDim barVertZ(0 To 5)
                ReDim barInd(0 To 11)
                ReDim barZon(0 To 3)
            End If

            ' The buried row is placed 10 units below the first value returned by ve3_z_minmax.
            ' The lower strip therefore reaches below that reference level whatever the base
            ' height.
            Dim zLivMar, zLivMax As Double
            ' livelli di riferimento per calcolare il bordo esterno della barriera inferiore
            Call ve3_z_minmax(zLivMar, zLivMax)

            ' inferiore
            barVertX(0) = xcm
            barVertY(0) = ycm
            barVertZ(0) = zLivMar - 10
            barVertX(1) = xct
            barVertY(1) = yct
            barVertZ(1) = zLivMar - 10

            ' superiore
            barVertX(2) = xcm
            barVertY(2) = ycm
            barVertZ(2) = zcm
            barVertX(3) = xct
            barVertY(3) = yct
            barVertZ(3) = zct


            ' superiore a monte
            If bsup Then
                ' Each intermediate point lies pzs of the way from a base point to the top point
                ' of the same column. For example, pzs 0.3 with base z 100 and top z 110 gives z
                ' 103.
                barVertX(4) = xcm + (ba2_pzs(ibr)) * (x00 - xcm)
                barVertY(4) = ycm + (ba2_pzs(ibr)) * (y00 - ycm)
                barVertZ(4) = zcm + (ba2_pzs(ibr)) * (z00 - zcm)
                barVertX(5) = xct + (ba2_pzs(ibr)) * (x10 - xct)
                barVertY(5) = yct + (ba2_pzs(ibr)) * (y10 - yct)
                barVertZ(5) = zct + (ba2_pzs(ibr)) * (z10 - zct)

                ' superiore a valle
                barVertX(6) = x00
                barVertY(6) = y00
                barVertZ(6) = z00
                barVertX(7) = x10
                barVertY(7) = y10
                barVertZ(7) = z10
            Else
                ' superiore a valle
                barVertX(4) = x00
                barVertY(4) = y00
                barVertZ(4) = z00
                barVertX(5) = x10
                barVertY(5) = y10
                barVertZ(5) = z10
            End If

            ' indici tria (da cw a ccw)
            ' tria val inf
            barInd(0) = 0
            barInd(1) = 1
            barInd(2) = 2
            barInd(3) = 1
            barInd(4) = 3
            barInd(5) = 2

            ' tria val sup
            barInd(6) = 2
            barInd(7) = 3
            barInd(8) = 4
            barInd(9) = 3
            barInd(10) = 5
            barInd(11) = 4

            ' tria mon sup
            If bsup Then
                barInd(12) = 4
                barInd(13) = 5
                barInd(14) = 6
                barInd(15) = 5
                barInd(16) = 7
                barInd(17) = 6
            End If
            ' indici tria zona
            barZon(0) = ZonaBarriera.Lateraleinferiore
            barZon(1) = ZonaBarriera.Lateraleinferiore
            barZon(2) = ZonaBarriera.Lateralesuperiore
            barZon(3) = ZonaBarriera.Lateralesuperiore
            If bsup Then
                barZon(4) = ZonaBarriera.Superiore
                barZon(5) = ZonaBarriera.Superiore
            End If

        Else
            ' Without binf the base row takes vertices 0-1 and every later row moves down by two.
            ' The first strip is therefore tagged Lateralesuperiore, since there is no buried
            ' strip.
            If bsup Then
                ReDim barVertX(0 To 5)
                ReDim barVertY(0 To 5)
                ReDim barVertZ(0 To 5)
                ReDim barInd(0 To 11)
                ReDim barZon(0 To 3)
            Else
                ReDim barVertX(0 To 3)
                ReDim barVertY(0 To 3)
                ReDim barVertZ(0 To 3)
                ReDim barInd(0 To 5)
                ReDim barZon(0 To 1)
            End If

            ' inferiore
            barVertX(0) = xcm
            barVertY(0) = ycm
            barVertZ(0) = zcm
            barVertX(1) = xct
            barVertY(1) = yct
            barVertZ(1) = zct

            ' superiore a monte
            If bsup Then
                barVertX(2) = xcm + (ba2_pzs(ibr)) * (x00 - xcm)
                barVertY(2) = ycm + (ba2_pzs(ibr)) * (y00 - ycm)
                barVertZ(2) = zcm + (ba2_pzs(ibr)) * (z00 - zcm)
                barVertX(3) = xct + (ba2_pzs(ibr)) * (x10 - xct)
                barVertY(3) = yct + (ba2_pzs(ibr)) * (y10 - yct)
                barVertZ(3) = zct + (ba2_pzs(ibr)) * (z10 - zct)

                ' superiore a valle
                barVertX(4) = x00
                barVertY(4) = y00
                barVertZ(4) = z00
                barVertX(5) = x10
                barVertY(5) = y10
                barVertZ(5) = z10
            Else
                ' superiore a valle
                barVertX(2) = x00
                barVertY(2) = y00
                barVertZ(2) = z00
                barVertX(3) = x10
                barVertY(3) = y10
                barVertZ(3) = z10
            End If

            ' indici tria (da cw a ccw)
            ' tria val inf
            barInd(0) = 0
            barInd(1) = 1
            barInd(2) = 2
            barInd(3) = 1
            barInd(4) = 3
            barInd(5) = 2

            ' tria val sup
            If bsup Then
                barInd(6) = 2
                barInd(7) = 3
                barInd(8) = 4
                barInd(9) = 3
                barInd(10) = 5
                barInd(11) = 4
            End If
            ' indici tria zona
            barZon(0) = ZonaBarriera.Lateralesuperiore
            barZon(1) = ZonaBarriera.Lateralesuperiore
            If bsup Then
                barZon(2) = ZonaBarriera.Superiore
                barZon(3) = ZonaBarriera.Superiore
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Four-column builder, reached from ba3_tri_barriera_ only when lm lies between 1e-6 and the
    ''' base length minus 1e-6, so lunsec is positive and past00 stays below 0.5. Each row gets two
    ''' extra points at lm/2 from each end, which splits it into two end bands and a middle band.
    ''' With r rows the arrays hold 4r vertices, 18(r-1) indices and 6(r-1) zones; binf and bsup
    ''' give 16, 54 and 18.
    ''' </summary>
    Friend Function ba3_tri_barriera_mon_11_(ByVal ibr As Integer, ByVal ipt As Integer, ByVal binf As Boolean, ByVal bsup As Boolean, ByRef barVertX() As Double, ByRef barVertY() As Double, ByRef barVertZ() As Double, ByRef barInd() As Integer, ByRef barZon() As ZonaBarriera) As Boolean
        Dim Ok As Boolean
        Dim lunsec, lun01, past00, pasv0 As Double
        Dim xcm, ycm, zcm, xct, yct, zct As Double
        Dim xim, yim, zim, xit, yit, zit As Double
        Dim x00, y00, z00, x01, y01, z01, x11, y11, z11, x10, y10, z10 As Double

        Ok = ba3_base_barriera_(ibr, ipt, xcm, ycm, zcm, xct, yct, zct)
        If Not Ok Then Return False
        x00 = xcm
        y00 = ycm
        z00 = zcm
        x10 = xct
        y10 = yct
        z10 = zct
        ba3_sommita_barriera(ibr, ipt, x00, y00, z00, x10, y10, z10)
        lunsec = Math.Sqrt((xct - xcm) * (xct - xcm) + (yct - ycm) * (yct - ycm) + (zct - zcm) * (zct - zcm))
        ' past00 is the share of the base segment taken by one end band. For example, lunsec 10
        ' and lm 4 give 0.2: im lies 2 from the first base point, it lies 2 from the second, and
        ' the middle band is 6 long.
        past00 = 0.5 * ba2_lm(ibr) / lunsec
        xim = xcm + past00 * (xct - xcm)
        yim = ycm + past00 * (yct - ycm)
        zim = zcm + past00 * (zct - zcm)

        xit = xct + past00 * (xcm - xct)
        yit = yct + past00 * (ycm - yct)
        zit = zct + past00 * (zcm - zct)
        ' The top edge is split the same way using its own length lun01. The end bands thus keep
        ' width lm/2 along the top even when the top edge is not as long as the base.
        lun01 = Math.Sqrt((x10 - x00) * (x10 - x00) + (y10 - y00) * (y10 - y00) + (z10 - z00) * (z10 - z00))
        pasv0 = 0.5 * ba2_lm(ibr) / lun01
        x01 = x00 + pasv0 * (x10 - x00)
        y01 = y00 + pasv0 * (y10 - y00)
        z01 = z00 + pasv0 * (z10 - z00)

        x11 = x10 + pasv0 * (x00 - x10)
        y11 = y10 + pasv0 * (y00 - y10)
        z11 = z10 + pasv0 * (z00 - z10)

        If binf Then
            If bsup Then
                ReDim barVertX(0 To 15)
                ReDim barVertY(0 To 15)
                ReDim barVertZ(0 To 15)
                ReDim barInd(0 To 53)
                ReDim barZon(0 To 17)
            Else
                ReDim barVertX(0 To 11)
                ReDim barVertY(0 To 11)
                ReDim barVertZ(0 To 11)
                ReDim barInd(0 To 35)
                ReDim barZon(0 To 11)
            End If


            Dim zLivMar, zLivMax As Double

            ' livelli di riferimento per calcolare il bordo esterno della barriera inferiore
            Call ve3_z_minmax(zLivMar, zLivMax)

            ' inferiore
            barVertX(0) = xcm
            barVertY(0) = ycm
            barVertZ(0) = zLivMar - 10
            barVertX(1) = xim
            barVertY(1) = yim
            barVertZ(1) = zLivMar - 10
            barVertX(2) = xit
            barVertY(2) = yit
            barVertZ(2) = zLivMar - 10
            barVertX(3) = xct
            barVertY(3) = yct
            barVertZ(3) = zLivMar - 10

            ' superiore
            barVertX(4) = xcm
            barVertY(4) = ycm
            barVertZ(4) = zcm
            barVertX(5) = xim
            barVertY(5) = yim
            barVertZ(5) = zim
            barVertX(6) = xit
            barVertY(6) = yit
            barVertZ(6) = zit
            barVertX(7) = xct
            barVertY(7) = yct
            barVertZ(7) = zct

            ' sup mon
            If bsup Then
                ' Interpolation runs column by column, joining base and top points that share a
                ' column: cm with 00, im with 01, it with 11 and ct with 10.
                barVertX(8) = xcm + (ba2_pzs(ibr)) * (x00 - xcm)
                barVertY(8) = ycm + (ba2_pzs(ibr)) * (y00 - ycm)
                barVertZ(8) = zcm + (ba2_pzs(ibr)) * (z00 - zcm)
                barVertX(9) = xim + (ba2_pzs(ibr)) * (x01 - xim)
                barVertY(9) = yim + (ba2_pzs(ibr)) * (y01 - yim)
                barVertZ(9) = zim + (ba2_pzs(ibr)) * (z01 - zim)
                barVertX(10) = xit + (ba2_pzs(ibr)) * (x11 - xit)
                barVertY(10) = yit + (ba2_pzs(ibr)) * (y11 - yit)
                barVertZ(10) = zit + (ba2_pzs(ibr)) * (z11 - zit)
                barVertX(11) = xct + (ba2_pzs(ibr)) * (x10 - xct)
                barVertY(11) = yct + (ba2_pzs(ibr)) * (y10 - yct)
                barVertZ(11) = zct + (ba2_pzs(ibr)) * (z10 - zct)

                ' sup val
                barVertX(12) = x00
                barVertY(12) = y00
                barVertZ(12) = z00
                barVertX(13) = x01
                barVertY(13) = y01
                barVertZ(13) = z01
                barVertX(14) = x11
                barVertY(14) = y11
                barVertZ(14) = z11
                barVertX(15) = x10
                barVertY(15) = y10
                barVertZ(15) = z10
            Else
                ' sup val
                barVertX(8) = x00
                barVertY(8) = y00
                barVertZ(8) = z00
                barVertX(9) = x01
                barVertY(9) = y01
                barVertZ(9) = z01
                barVertX(10) = x11
                barVertY(10) = y11
                barVertZ(10) = z11
                barVertX(11) = x10
                barVertY(11) = y10
                barVertZ(11) = z10
            End If
            ' indici tria (da cw a ccw)
            ' tria inf lat
            ' 01
            barInd(0) = 0
            barInd(1) = 1
            barInd(2) = 4
            barInd(3) = 1
            barInd(4) = 5
            barInd(5) = 4
            ' 12
            barInd(6) = 1
            barInd(7) = 2
            barInd(8) = 5
            barInd(9) = 2
            barInd(10) = 6
            barInd(11) = 5
            ' 23
            barInd(12) = 2
            barInd(13) = 3
            barInd(14) = 6
            barInd(15) = 3
            barInd(16) = 7
            barInd(17) = 6
            ' tria sup lat
            ' 01
            barInd(18) = 4
            barInd(19) = 5
            barInd(20) = 8
            barInd(21) = 5
            barInd(22) = 9
            barInd(23) = 8
            ' 12
            barInd(24) = 5
            barInd(25) = 6
            barInd(26) = 9
            barInd(27) = 6
            barInd(28) = 10
            barInd(29) = 9
            ' 23
            barInd(30) = 6
            barInd(31) = 7
            barInd(32) = 10
            barInd(33) = 7
            barInd(34) = 11
            barInd(35) = 10

            If bsup Then
                ' tria sup mon
                ' 01
                barInd(36) = 8
                barInd(37) = 9
                barInd(38) = 12
                barInd(39) = 9
                barInd(40) = 13
                barInd(41) = 12
                ' 12
                barInd(42) = 9
                barInd(43) = 10
                barInd(44) = 13
                barInd(45) = 10
                barInd(46) = 14
                barInd(47) = 13
                ' 23
                barInd(48) = 10
                barInd(49) = 11
                barInd(50) = 14
                barInd(51) = 11
                barInd(52) = 15
                barInd(53) = 14
            End If
            ' indici tria zona
            ' 01
            barZon(0) = ZonaBarriera.Lateraleinferiore
            barZon(1) = ZonaBarriera.Lateraleinferiore

            ' 12
            barZon(2) = ZonaBarriera.Lateraleinferiore
            barZon(3) = ZonaBarriera.Lateraleinferiore

            ' 23
            barZon(4) = ZonaBarriera.Lateraleinferiore
            barZon(5) = ZonaBarriera.Lateraleinferiore
            ' 01
            barZon(6) = ZonaBarriera.Unica
            barZon(7) = ZonaBarriera.Unica

            ' 12
            barZon(8) = ZonaBarriera.Lateralesuperiore
            barZon(9) = ZonaBarriera.Lateralesuperiore

            ' 23
            barZon(10) = ZonaBarriera.Unica
            barZon(11) = ZonaBarriera.Unica
            If bsup Then
                ' 01
                barZon(12) = ZonaBarriera.Superioreinferiore
                barZon(13) = ZonaBarriera.Superioreinferiore

                ' 12
                barZon(14) = ZonaBarriera.Superiore
                barZon(15) = ZonaBarriera.Superiore

                ' 23
                barZon(16) = ZonaBarriera.Superioreinferiore
                barZon(17) = ZonaBarriera.Superioreinferiore
            End If
        Else
            ' Without binf the base row takes vertices 0-3 and every later row moves down by four.
            ' The first strip then uses the base-strip zones (Unica ends, Lateralesuperiore
            ' middle).
            If bsup Then
                ReDim barVertX(0 To 11)
                ReDim barVertY(0 To 11)
                ReDim barVertZ(0 To 11)
                ReDim barInd(0 To 35)
                ReDim barZon(0 To 11)
            Else
                ReDim barVertX(0 To 7)
                ReDim barVertY(0 To 7)
                ReDim barVertZ(0 To 7)
                ReDim barInd(0 To 17)
                ReDim barZon(0 To 5)
            End If

            Dim zLivMar, zLivMax As Double
            Call ve3_z_minmax(zLivMar, zLivMax)

            ' inferiore
            barVertX(0) = xcm
            barVertY(0) = ycm
            barVertZ(0) = zcm
            barVertX(1) = xim
            barVertY(1) = yim
            barVertZ(1) = zim
            barVertX(2) = xit
            barVertY(2) = yit
            barVertZ(2) = zit
            barVertX(3) = xct
            barVertY(3) = yct
            barVertZ(3) = zct

            ' sup mon
            If bsup Then
                barVertX(4) = xcm + (ba2_pzs(ibr)) * (x00 - xcm)
                barVertY(4) = ycm + (ba2_pzs(ibr)) * (y00 - ycm)
                barVertZ(4) = zcm + (ba2_pzs(ibr)) * (z00 - zcm)
                barVertX(5) = xim + (ba2_pzs(ibr)) * (x01 - xim)
                barVertY(5) = yim + (ba2_pzs(ibr)) * (y01 - yim)
                barVertZ(5) = zim + (ba2_pzs(ibr)) * (z01 - zim)
                barVertX(6) = xit + (ba2_pzs(ibr)) * (x11 - xit)
                barVertY(6) = yit + (ba2_pzs(ibr)) * (y11 - yit)
                barVertZ(6) = zit + (ba2_pzs(ibr)) * (z11 - zit)
                barVertX(7) = xct + (ba2_pzs(ibr)) * (x10 - xct)
                barVertY(7) = yct + (ba2_pzs(ibr)) * (y10 - yct)
                barVertZ(7) = zct + (ba2_pzs(ibr)) * (z10 - zct)

                ' sup val
                barVertX(8) = x00
                barVertY(8) = y00
                barVertZ(8) = z00
                barVertX(9) = x01
                barVertY(9) = y01
                barVertZ(9) = z01
                barVertX(10) = x11
                barVertY(10) = y11
                barVertZ(10) = z11
                barVertX(11) = x10
                barVertY(11) = y10
                barVertZ(11) = z10
            Else
                ' sup val
                barVertX(4) = x00
                barVertY(4) = y00
                barVertZ(4) = z00
                barVertX(5) = x01
                barVertY(5) = y01
                barVertZ(5) = z01
                barVertX(6) = x11
                barVertY(6) = y11
                barVertZ(6) = z11
                barVertX(7) = x10
                barVertY(7) = y10
                barVertZ(7) = z10
            End If
            ' indici tria (da cw a ccw)
            ' tria inf lat
            ' 01
            barInd(0) = 0
            barInd(1) = 1
            barInd(2) = 4
            barInd(3) = 1
            barInd(4) = 5
            barInd(5) = 4
            ' 12
            barInd(6) = 1
            barInd(7) = 2
            barInd(8) = 5
            barInd(9) = 2
            barInd(10) = 6
            barInd(11) = 5
            ' 23
            barInd(12) = 2
            barInd(13) = 3
            barInd(14) = 6
            barInd(15) = 3
            barInd(16) = 7
            barInd(17) = 6

            If bsup Then
                ' tria sup lat
                ' 01
                barInd(18) = 4
                barInd(19) = 5
                barInd(20) = 8
                barInd(21) = 5
                barInd(22) = 9
                barInd(23) = 8
                ' 12
                barInd(24) = 5
                barInd(25) = 6
                barInd(26) = 9
                barInd(27) = 6
                barInd(28) = 10
                barInd(29) = 9
                ' 23
                barInd(30) = 6
                barInd(31) = 7
                barInd(32) = 10
                barInd(33) = 7
                barInd(34) = 11
                barInd(35) = 10
            End If
            ' indici tria zona
            ' 01
            barZon(0) = ZonaBarriera.Unica
            barZon(1) = ZonaBarriera.Unica

            ' 12
            barZon(2) = ZonaBarriera.Lateralesuperiore
            barZon(3) = ZonaBarriera.Lateralesuperiore

            ' 23
            barZon(4) = ZonaBarriera.Unica
            barZon(5) = ZonaBarriera.Unica

            If bsup Then
                ' 01
                barZon(6) = ZonaBarriera.Superioreinferiore
                barZon(7) = ZonaBarriera.Superioreinferiore

                ' 12
                barZon(8) = ZonaBarriera.Superiore
                barZon(9) = ZonaBarriera.Superiore

                ' 23
                barZon(10) = ZonaBarriera.Superioreinferiore
                barZon(11) = ZonaBarriera.Superioreinferiore
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Resets slot ind to an empty description with every factor set to 1.0. Used on the freed last
    ''' slot after a delete and on every slot when clearing.
    ''' </summary>
    Friend Sub ba3_azzera_fs_barriera(ByVal ind As Integer)
        ba2_fsb_desc(ind) = String.Empty
        ba2_fsb_dp(ind) = 1.0#
        ba2_fsb_rb(ind) = 1.0#
        ba2_fsb_vo(ind) = 1.0#
        ba2_fsb_ga(ind) = 1.0#
        ba2_fsb_tr(ind) = 1.0#
        ba2_fsb_r(ind) = 1.0#
        ba2_fsb_h(ind) = 1.0#
        ba2_fsb_e(ind) = 1.0#
    End Sub
    ''' <summary>
    ''' Sets the defaults for a new slot; they are the same values the reset writes.
    ''' </summary>
    Friend Sub ba3_predef_fs_barriera(ByVal ind As Integer)
        ba2_fsb_desc(ind) = String.Empty
        ba2_fsb_dp(ind) = 1.0#
        ba2_fsb_rb(ind) = 1.0#
        ba2_fsb_vo(ind) = 1.0#
        ba2_fsb_ga(ind) = 1.0#
        ba2_fsb_tr(ind) = 1.0#
        ba2_fsb_r(ind) = 1.0#
        ba2_fsb_h(ind) = 1.0#
        ba2_fsb_e(ind) = 1.0#
    End Sub
    ''' <summary>
    ''' Appends by filling slot ba2_fsb_nro with defaults and then raising the count. The arrays
    ''' must already have room at that index.
    ''' </summary>
    Friend Sub ba3_aggiungi_fs_barriera()
        Call ba3_predef_fs_barriera(ba2_fsb_nro)
        ba2_fsb_nro = ba2_fsb_nro + 1
    End Sub

    ''' <summary>
    ''' Deletes by shifting slots ind+1 to nro-1 down by one, resetting the freed last slot and
    ''' lowering the count. For example, nro 4 and ind 1 copy 2 to 1 and 3 to 2, reset 3, and leave
    ''' nro at 3. When ind is the last slot the loop does not run.
    ''' </summary>
    Friend Sub ba3_elimina_fs_barriera(ByVal ind As Integer)
        For ii As Integer = ind To ba2_fsb_nro - 2
            ba3_copia_fs_barriera(ii + 1, ii)
        Next ii
        ba3_azzera_fs_barriera(ba2_fsb_nro - 1)
        ba2_fsb_nro = ba2_fsb_nro - 1
    End Sub
    ''' <summary>
    ''' Resets each used slot and sets the count to 0; slots at or beyond the old count are not
    ''' touched.
    ''' </summary>
    Friend Sub ba3_svuota_fs_barriere()
        For ii As Integer = 0 To ba2_fsb_nro - 1
            ba3_azzera_fs_barriera(ii)
        Next ii
        ba2_fsb_nro = 0
    End Sub

    ''' <summary>
    ''' Copies every factor field and the description from slot punori to slot pundest, leaving
    ''' punori as it was.
    ''' </summary>
    Friend Sub ba3_copia_fs_barriera(ByVal punori As Integer, ByVal pundest As Integer)
        ba2_fsb_desc(pundest) = ba2_fsb_desc(punori)
        ba2_fsb_dp(pundest) = ba2_fsb_dp(punori)
        ba2_fsb_rb(pundest) = ba2_fsb_rb(punori)
        ba2_fsb_vo(pundest) = ba2_fsb_vo(punori)
        ba2_fsb_ga(pundest) = ba2_fsb_ga(punori)
        ba2_fsb_tr(pundest) = ba2_fsb_tr(punori)
        ba2_fsb_r(pundest) = ba2_fsb_r(punori)
        ba2_fsb_h(pundest) = ba2_fsb_h(punori)
        ba2_fsb_e(pundest) = ba2_fsb_e(punori)
    End Sub


    ''' <summary>
    ''' Builds a label from the one-based number, the description and the code, with Nothing treated
    ''' like an empty string. With no description the number is used, and a code is added after " -
    ''' " when present. For example, ind 2 with code B7 gives "3 - B7", and a description "Valle"
    ''' with no code gives "Valle".
    ''' </summary>
    Friend Function ba3_nome_barriera_(ByVal ind As Integer) As String
        If String.IsNullOrEmpty(ba2_desc(ind)) Then
            If String.IsNullOrEmpty(ba2_cod(ind)) Then
                Return String.Format("{0}", ind + 1)
            Else
                Return String.Format("{0} - {1}", ind + 1, ba2_cod(ind))
            End If
        Else
            If String.IsNullOrEmpty(ba2_cod(ind)) Then
                Return ba2_desc(ind)
            Else
                Return String.Format("{0} - {1}", ba2_desc(ind), ba2_cod(ind))
            End If
        End If
    End Function

End Class
