''' <summary>
''' Holds a fixed chart of nine curves and reads alfa off it for a given point. Each curve is a
''' polyline in the (lmd2, lmd1) plane and carries one alfa value. The constructor fills the tables
''' once, and nothing in the class changes them afterwards. alfa_da_abaco_ finds each curve's
''' nearest segment to the point, ranks the curves by distance and blends the alfa of the two
''' closest, weighting each by inverse distance. When the nearest curve is the first or the last and
''' a distance test holds, that end curve's alfa is returned without blending.
''' </summary>
Public Class NA1_20_alfa_flangia
    '***********************************************************************************************
    '****  CALCOLO DI PROGETTO DI FLANGE E FONDI PIANI                                  ************
    '***********************************************************************************************

    Const NROCURVE As Integer = 9 'INTEGER NROCURVE
    ''' <summary>
    ''' VB array bounds are inclusive, so each curve can store up to MAXPUNTI + 1 = 21 points. The
    ''' longest curve filled below uses 10.
    ''' </summary>
    Const MAXPUNTI As Integer = 20 'INTEGER MAXPUNTI
    Dim nropunti(NROCURVE) As Integer 'INTEGER NROPUNTI(NROCURVE)
    ''' <summary>
    ''' lmd2(I, J) and lmd1(I, J) together form point J of curve I. lmd2 is passed as the first
    ''' coordinate to the distance call and lmd1 as the second.
    ''' </summary>
    Dim lmd1(NROCURVE, MAXPUNTI) As Double 'REAL LMD1(NROCURVE,MAXPUNTI)
    Dim lmd2(NROCURVE, MAXPUNTI) As Double 'REAL LMD2(NROCURVE,MAXPUNTI)
    ''' <summary>
    ''' alfa(I) is the single value carried by curve I. The values rise with I, from 4.45 to 8, and
    ''' the lookup treats indexes 0 and 8 as the two ends of that range.
    ''' </summary>
    Dim alfa(NROCURVE) As Double

    ''' <summary>
    ''' Fills the nine curves in the order of their alfa. In every curve lmd2 increases point by
    ''' point up to 1.4, while lmd1 starts at 0.9 and never increases. The block comments count
    ''' curves and points from 1, so the comment's NROPUNTI(2) is nropunti(1) here.
    ''' </summary>
    Sub New()
        '***********************************************************************
        '******                                                           ******
        '******        OTTIENE DA ARRAY IL VALORE DI ALFA A           ******
        '******        SECONDA DEI VALORI LMD1 ED LMD2                ******
        '******                                                           ******
        '***********************************************************************

        alfa(0) = 4.45
        alfa(1) = 4.5
        alfa(2) = 4.75
        alfa(3) = 5.0
        alfa(4) = 5.5
        alfa(5) = 6.0
        ' Stored as the exact 2π; the block comment below rounds it to 6.283.
        alfa(6) = 2 * Math.PI
        alfa(7) = 7.0
        alfa(8) = 8.0
        '*********************************************************************
        '******             VALORI PER ALFA = 4.45                    ******
        '******                                                           ******
        '******        NROPUNTI(1) = 7                                    ******
        '******        LMD2(1,1)  = 0.24  0.4  0.6  0.8   1.            ******
        '******        LMD1(1,1)  = 0.9   0.83 0.77 0.7625 0.75         ******
        '******                     1.2 1.4                               ******
        '******                     0.7375 0.7313                         ******
        '******                                                           ******
        '*********************************************************************

        nropunti(0) = 7
        ' Curve 0, alfa 4.45, has 7 points from (0.24, 0.9) to (1.4, 0.7313), which gives the
        ' lookup 6 segments.
        lmd2(0, 0) = 0.24
        lmd1(0, 0) = 0.9

        lmd2(0, 1) = 0.4
        lmd1(0, 1) = 0.83

        lmd2(0, 2) = 0.6
        lmd1(0, 2) = 0.77

        lmd2(0, 3) = 0.8
        lmd1(0, 3) = 0.7625

        lmd2(0, 4) = 1
        lmd1(0, 4) = 0.75

        lmd2(0, 5) = 1.2
        lmd1(0, 5) = 0.7375

        lmd2(0, 6) = 1.4
        lmd1(0, 6) = 0.7313

        '*********************************************************************
        '******             VALORI PER ALFA = 4.5                     ******
        '******                                                           ******
        '******        NROPUNTI(2) = 7                                    ******
        '******        LMD2(2,1)  = 0.2  0.4  0.6  0.8   1.              ******
        '******        LMD1(2,1)  = 0.9  0.813 0.7625 0.744 0.725         ******
        '******                     1.2 1.4                               ******
        '******                     0.7125 0.7                            ******
        '******                                                           ******
        '*********************************************************************

        nropunti(1) = 7
        lmd2(1, 0) = 0.2
        lmd1(1, 0) = 0.9

        lmd2(1, 1) = 0.4
        lmd1(1, 1) = 0.813

        lmd2(1, 2) = 0.6
        lmd1(1, 2) = 0.7625

        lmd2(1, 3) = 0.8
        lmd1(1, 3) = 0.744

        lmd2(1, 4) = 1
        lmd1(1, 4) = 0.725

        lmd2(1, 5) = 1.2
        lmd1(1, 5) = 0.7125

        lmd2(1, 6) = 1.4
        lmd1(1, 6) = 0.7

        '*********************************************************************
        '******             VALORI PER ALFA = 4.75                    ******
        '******                                                           ******
        '******        NROPUNTI(3) = 8                                    ******
        '******        LMD2(3,1)  = 0.13  0.2  0.3  0.4  0.5            ******
        '******        LMD1(3,1)  = 0.9 0.843 0.788 0.744 0.7125        ******
        '******                     0.7 0.8                               ******
        '******                     0.669 0.656                           ******
        '******                     1.4                                   ******
        '******                     0.6125                                ******
        '******                                                           ******
        '*********************************************************************

        nropunti(2) = 8
        ' Curve 2 has 8 points, so nropunti(2) = 8 lets the lookup reach its last segment, from
        ' index 6 to index 7 (lmd2 0.8 to 1.4).
        lmd2(2, 0) = 0.13
        lmd1(2, 0) = 0.9

        lmd2(2, 1) = 0.2
        lmd1(2, 1) = 0.843

        lmd2(2, 2) = 0.3
        lmd1(2, 2) = 0.788

        lmd2(2, 3) = 0.4
        lmd1(2, 3) = 0.744

        lmd2(2, 4) = 0.5
        lmd1(2, 4) = 0.7125

        lmd2(2, 5) = 0.7
        lmd1(2, 5) = 0.669

        lmd2(2, 6) = 0.8
        lmd1(2, 6) = 0.656

        lmd2(2, 7) = 1.4
        lmd1(2, 7) = 0.6125

        '*********************************************************************
        '******             VALORI PER ALFA = 5.                      ******
        '******                                                           ******
        '******        NROPUNTI(4) = 7                                    ******
        '******        LMD2(4,1)  = 0.087 0.2 0.4 0.5 0.6 0.8           ******
        '******        LMD1(4,1)  = 0.9 0.8 0.68 0.6375 0.6125 0.575    ******
        '******                     1.4                                   ******
        '******                     0.55                                  ******
        '******                                                           ******
        '*********************************************************************

        nropunti(3) = 7
        lmd2(3, 0) = 0.087
        lmd1(3, 0) = 0.9

        lmd2(3, 1) = 0.2
        lmd1(3, 1) = 0.8

        lmd2(3, 2) = 0.4
        lmd1(3, 2) = 0.68

        lmd2(3, 3) = 0.5
        lmd1(3, 3) = 0.6375

        lmd2(3, 4) = 0.6
        lmd1(3, 4) = 0.6125

        lmd2(3, 5) = 0.8
        lmd1(3, 5) = 0.575

        lmd2(3, 6) = 1.4
        lmd1(3, 6) = 0.55

        '*********************************************************************
        '******             VALORI PER ALFA = 5.5                     ******
        '******                                                           ******
        '******        NROPUNTI(5) = 10                                   ******
        '******        LMD2(5,1)  = 0.06 0.13 0.2 0.3 0.4 0.5 0.6       ******
        '******                     0.7 0.8 1.4                           ******
        '******        LMD1(5,1)  = 0.9 0.8 0.73 0.65 0.5875 0.544      ******
        '******                     0.506 0.48 0.475 0.456            ******
        '******                                                           ******
        '*********************************************************************

        nropunti(4) = 10
        ' Curve 4 is the longest, with 10 points at indices 0 to 9, well inside the 21 slots each
        ' row allows.
        lmd2(4, 0) = 0.06
        lmd1(4, 0) = 0.9

        lmd2(4, 1) = 0.13
        lmd1(4, 1) = 0.8

        lmd2(4, 2) = 0.2
        lmd1(4, 2) = 0.73

        lmd2(4, 3) = 0.3
        lmd1(4, 3) = 0.65

        lmd2(4, 4) = 0.4
        lmd1(4, 4) = 0.5875

        lmd2(4, 5) = 0.5
        lmd1(4, 5) = 0.544

        lmd2(4, 6) = 0.6
        lmd1(4, 6) = 0.506

        lmd2(4, 7) = 0.7
        lmd1(4, 7) = 0.48

        lmd2(4, 8) = 0.8
        lmd1(4, 8) = 0.475

        lmd2(4, 9) = 1.4
        lmd1(4, 9) = 0.456

        '*********************************************************************
        '******             VALORI PER ALFA = 6.                      ******
        '******                                                           ******
        '******        NROPUNTI(6) = 8                                    ******
        '******        LMD2(6,1)  = 0.06 0.179 0.273 0.4 0.5 0.6        ******
        '******                     0.8 1.4                               ******
        '******        LMD1(6,1)  = 0.9 0.7 0.6 0.5125 0.4625 0.425     ******
        '******                     0.3875 0.3875                         ******
        '******                                                           ******
        '*********************************************************************

        nropunti(5) = 8
        lmd2(5, 0) = 0.06
        lmd1(5, 0) = 0.9

        lmd2(5, 1) = 0.179
        lmd1(5, 1) = 0.7

        lmd2(5, 2) = 0.273
        lmd1(5, 2) = 0.6

        lmd2(5, 3) = 0.4
        lmd1(5, 3) = 0.5125

        lmd2(5, 4) = 0.5
        lmd1(5, 4) = 0.4625

        lmd2(5, 5) = 0.6
        lmd1(5, 5) = 0.425

        lmd2(5, 6) = 0.8
        lmd1(5, 6) = 0.3875

        ' The last two points of curve 5 share lmd1 = 0.3875, so its final segment is flat from
        ' lmd2 0.8 to 1.4. Curves 6, 7 and 8 end the same way.
        lmd2(5, 7) = 1.4
        lmd1(5, 7) = 0.3875

        '*********************************************************************
        '******             VALORI PER ALFA = 6.283                   ******
        '******                                                           ******
        '******        NROPUNTI(7) = 8                                    ******
        '******        LMD2(7,1)  = 0.05 0.13 0.2 0.3 0.4 0.5 0.7 1.4   ******
        '******        LMD1(7,1)  = 0.9 0.7  0.6 0.5 0.4375 0.4 0.35 0.35******
        '******                                                           ******
        '*********************************************************************

        nropunti(6) = 8
        lmd2(6, 0) = 0.05
        lmd1(6, 0) = 0.9

        lmd2(6, 1) = 0.13
        lmd1(6, 1) = 0.7

        lmd2(6, 2) = 0.2
        lmd1(6, 2) = 0.6

        lmd2(6, 3) = 0.3
        lmd1(6, 3) = 0.5

        lmd2(6, 4) = 0.4
        lmd1(6, 4) = 0.4375

        lmd2(6, 5) = 0.5
        lmd1(6, 5) = 0.4

        lmd2(6, 6) = 0.7
        lmd1(6, 6) = 0.35

        lmd2(6, 7) = 1.4
        lmd1(6, 7) = 0.35

        '*********************************************************************
        '******             VALORI PER ALFA = 7.                      ******
        '******                                                           ******
        '******        NROPUNTI(8) = 8                                    ******
        '******        LMD2(8,1)  = 0.05 0.09 0.13 0.2 0.3 0.4 0.525 1.4******
        '******        LMD1(8,1)  = 0.9 0.7 0.6 0.5 0.4 0.3375 0.2875 0.2875******
        '******                                                           ******
        '*********************************************************************

        nropunti(7) = 8
        lmd2(7, 0) = 0.05
        lmd1(7, 0) = 0.9

        lmd2(7, 1) = 0.09
        lmd1(7, 1) = 0.7

        lmd2(7, 2) = 0.13
        lmd1(7, 2) = 0.6

        lmd2(7, 3) = 0.2
        lmd1(7, 3) = 0.5

        lmd2(7, 4) = 0.3
        lmd1(7, 4) = 0.4

        lmd2(7, 5) = 0.4
        lmd1(7, 5) = 0.3375

        lmd2(7, 6) = 0.525
        lmd1(7, 6) = 0.2875

        lmd2(7, 7) = 1.4
        lmd1(7, 7) = 0.2875

        '*********************************************************************
        '******             VALORI PER ALFA = 8.                      ******
        '******                                                           ******
        '******        NROPUNTI(9) = 7                                    ******
        '******        LMD2(9,1)  = 0.03 0.095 0.2 0.3 0.4 0.4375 1.4   ******
        '******        LMD1(9,1)  = 0.9 0.6 0.4 0.2875 0.2375 0.2313 0.2313******
        '******                                                           ******
        '*********************************************************************

        nropunti(8) = 7
        ' Curve 8, alfa 8, is the last one filled; the lookup loops stop at index 8 to match.
        lmd2(8, 0) = 0.03
        lmd1(8, 0) = 0.9

        lmd2(8, 1) = 0.095
        lmd1(8, 1) = 0.6

        lmd2(8, 2) = 0.2
        lmd1(8, 2) = 0.4

        lmd2(8, 3) = 0.3
        lmd1(8, 3) = 0.2875

        lmd2(8, 4) = 0.4
        lmd1(8, 4) = 0.2375

        lmd2(8, 5) = 0.4375
        lmd1(8, 5) = 0.2313

        lmd2(8, 6) = 1.4
        lmd1(8, 6) = 0.2313

    End Sub
    '********************************************************************
    '******                                                       ******
    '****** OTTIENE IL VALORE DI ALFA NOTI LMD1 E LMD2.     ******
    '******                                                       ******
    '********************************************************************

    Function alfa_da_abaco_(ByVal lamb2 As Double, ByVal lamb1 As Double) As Double

        ' The result is the nearest curve's alfa blended with the second nearest, each weighted by
        ' the other's distance: (a0·d1 + a1·d0) / (d0 + d1). For example, nearest alfa 5.0 at d0 =
        ' 0.01 and next alfa 5.5 at d1 = 0.03 give (0.15 + 0.055) / 0.04 = 5.125, closer to 5.0. A
        ' point with d0 = 0 and d1 > 0 gets the nearest curve's alfa exactly.
        Dim dist(NROCURVE) As Double
        ' Ind starts as the identity order and only Ind is rearranged by the ranking loop. dist,
        ' l2 and l1 stay indexed by curve and are read through Ind after ranking.
        Dim Ind(NROCURVE) As Integer
        ' l2(I) and l1(I) keep the coordinates returned alongside the smallest distance for curve
        ' I, for use in the end-curve test.
        Dim l2(NROCURVE) As Double
        Dim l1(NROCURVE) As Double
        Dim dist_ As Double
        Dim l2_ As Double
        Dim l1_ As Double
        Dim I As Integer
        Dim J As Integer

        '*********************************************************************************
        '******    CALCOLA LE DISTANZE MINIME DEL PUNTO DAL POLIGONO            ******
        '******    SECONDO LE DIREZIONI LMD1 ED LMD2                            ******
        '*********************************************************************************

        For I = 0 To 8
            Ind(I) = I
            ' A large starting value, so the first segment's distance replaces it. Every curve has
            ' at least 7 points, so each curve ends with a real distance.
            dist(I) = 9999999.0#
            ' Segment J joins point J to point J + 1, so J stops at nropunti(I) - 2. For a 7-point
            ' curve J runs 0 to 5.
            For J = 0 To nropunti(I) - 2
                ' l2_ and l1_ are stored only when this call improves the distance, so l2(I) and
                ' l1(I) always come from the same call as dist(I).
                dist_ = v2d.op_vett_piani_cond.distanza_punto_segmento_(lmd2(I, J), lmd1(I, J), lmd2(I, J + 1), lmd1(I, J + 1), lamb2, lamb1, l2_, l1_) '            Se ci sono più segmenti controlla il più vicino
                ' The comparison is strict, so on a tie the earlier segment's distance and
                ' coordinates are kept.
                If dist(I) > dist_ Then
                    dist(I) = dist_
                    l2(I) = l2_
                    l1(I) = l1_
                End If
            Next J
        Next I

        '*********************************************************************************
        '******    CALCOLA LE DUE DISTANZE MINIME                               ******
        '*********************************************************************************

        For I = 0 To 7
            For J = I + 1 To 8
                If dist(Ind(I)) > dist(Ind(J)) Then
                    VarBan.VarieBanali.scambio(Ind(I), Ind(J))
                End If
            Next J
        Next I

        ' Blending can be skipped only when the nearest curve is one of the two ends of the alfa
        ' range, index 0 or 8.
        If Ind(0) = 0 Or Ind(0) = 8 Then
            ' Compares the second curve's distance with lunghezza_segmento_piano_ taken between
            ' the two curves' recorded coordinates. For example, nearest curve 8 at 0.05, curve 7
            ' at 0.12 and recorded points 0.07 apart give 0.12 > 0.07, so 8.0 is returned. Had
            ' curve 7 been 0.06 away, the code would go on to the blend.
            If dist(Ind(1)) > VarBan.VarieBanali.lunghezza_segmento_piano_(l2(Ind(0)), l1(Ind(0)), l2(Ind(1)), l1(Ind(1))) Then
                If Ind(0) = 0 Then
                    alfa_da_abaco_ = alfa(0)
                Else
                    alfa_da_abaco_ = alfa(8)
                End If
                ' Returns before the blend, so the end value comes back unchanged.
                Exit Function
            End If
        End If

        '*********************************************************************************
        '******    CALCOLA IL VALORE DI ALFA SECONDO L'INTERPOLAZIONE           ******
        '******    DELLE DUE CURVE                                              ******
        '*********************************************************************************

        alfa_da_abaco_ = (alfa(Ind(0)) * dist(Ind(1)) + alfa(Ind(1)) * dist(Ind(0))) / (dist(Ind(0)) + dist(Ind(1)))
    End Function

End Class
