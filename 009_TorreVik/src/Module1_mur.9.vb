' Reads and edits the vertex coordinates of cross-section contours held in the shared arrays
' se2_zver and se2_yver, indexed by section, contour and vertex, with counts in se2_ncon and
' se2_nver. Translation cascades from section to contour to single vertex, and index helpers
' convert between one flat vertex number across all contours and a contour/vertex pair. For each
' parametric shape, a getter and an _imp setter read or impose one dimension by moving fixed
' vertex slots while others stay put, so each setter relies on the contour already having that
' shape's vertex numbering. A last group derives a lowest elevation of interest from foundation,
' terrain and layer data, and corner points from elevation bounds.
Imports MideVan.OmniaMath
Imports MideVan.OmniaNumeri
Imports MideVan

Partial Module Module1_mur
    '------------------------------------------------------------------------------------------------------------------------Elevazione
    '------------------------------------------------------------------------------------------------------------------------GeoSezioni2
    '------------------------------------------------------------------------------------------------------------------------GeoSezioni3
    '------------------------------------------------------------------------------------------------------------------------Strutture
    '------------------------------------------------------------------------------------------------------------------------Contorni2
    '------------------------------------------------------------------------------------------------------------------------Costante based/top
    '------------------------------------------------------------------------------------------------------------------------Strutture DB

    '------------------------------------------------------------------------------------------------------------------------se3_*

    Friend Sub se3_trasla_vertice(ByVal psez As Integer, ByVal pcon As Integer, ByVal pver As Integer, ByVal dz As Double, ByVal dy As Double)
        ' Both offsets are added in place; z is the first and y the second coordinate, matching
        ' the G2dPunto(z, y) order used further down.
        se2_zver(psez, pcon, pver) = se2_zver(psez, pcon, pver) + dz
        se2_yver(psez, pcon, pver) = se2_yver(psez, pcon, pver) + dy
    End Sub
    Friend Sub se3_trasla_contorno(ByVal psez As Integer, ByVal pcon As Integer, ByVal dz As Double, ByVal dy As Double)
        Dim pver As Integer
        ' The bound is inclusive, so slot se2_nver(psez, pcon) is shifted too, one past the count
        ' used by se3_numero_vertici_totali_ and the Mod wrap below.
        For pver = 0 To se2_nver(psez, pcon)
            se3_trasla_vertice(psez, pcon, pver, dz, dy)
        Next
    End Sub
    Friend Sub se3_trasla_sezione(ByVal psez As Integer, ByVal dz As Double, ByVal dy As Double)
        Dim pcon As Integer
        ' Contours run from 0 to se2_ncon - 1; a section with no contours is left unchanged.
        For pcon = 0 To se2_ncon(psez) - 1
            se3_trasla_contorno(psez, pcon, dz, dy)
        Next
    End Sub

    'se3_indici_*
    Friend Function se3_numero_vertici_totali_(ByVal psez As Integer) As Integer
        ' Sums se2_nver over every contour, giving the valid range of the flat index taken by
        ' se3_contorno_da_vertice_; contours of 4 and 8 vertices give 12.
        Dim num As Integer = 0
        Dim pcon As Integer
        For pcon = 0 To se2_ncon(psez) - 1
            num = num + se2_nver(psez, pcon)
        Next
        Return num
    End Function

    ''' <summary>
    ''' Maps a flat index i over all contours to contour icon and local vertex iver, using num as
    ''' the running offset. Example: contours of 4 and 8 vertices and i = 6: the first covers 0..3,
    ''' the second 4..11, so icon = 1 and iver = 2. An i below 0 or at or past the total returns
    ''' False with both outputs still -1.
    ''' </summary>
    Friend Function se3_contorno_da_vertice_(ByVal psez As Integer, ByVal i As Integer, ByRef icon As Integer, ByRef iver As Integer) As Boolean
        icon = -1
        iver = -1
        Dim num As Integer = 0
        Dim pcon As Integer
        For pcon = 0 To se2_ncon(psez) - 1
            If i >= num AndAlso i < num + se2_nver(psez, pcon) Then
                icon = pcon
                iver = i - num
                Return True
            End If
            num = num + se2_nver(psez, pcon)
        Next
        Return False
    End Function

    ''' <summary>
    ''' Mod wraps pver, so pver = se2_nver gives vertex 0 again and a caller can close a polygon
    ''' with the next index; a contour with zero vertices makes the Mod raise a division-by-zero
    ''' exception.
    ''' </summary>
    Friend Function se3_punto2_da_vertice_(ByVal psez As Integer, ByVal pcon As Integer, ByVal pver As Integer) As G2dPunto
        Dim iver As Integer = pver Mod se2_nver(psez, pcon)
        Return New G2dPunto(se2_zver(psez, pcon, iver), se2_yver(psez, pcon, iver))
    End Function
    ''' <summary>
    ''' Same wrap as the 2D version; the section abscissa xsez becomes the first coordinate,
    ''' followed by the vertex z and y.
    ''' </summary>
    Friend Function se3_punto3_da_vertice_(ByVal psez As Integer, ByVal pcon As Integer, ByVal pver As Integer, ByVal xsez As Double) As G3dPunto
        Dim iver As Integer = pver Mod se2_nver(psez, pcon)
        Return New G3dPunto(xsez, se2_zver(psez, pcon, iver), se2_yver(psez, pcon, iver))
    End Function

    'se3_altre_*
    Friend Function se3_taglio_bw_(ByVal psez As Integer, ByVal ycinf As Double, ByVal ycsup As Double) As Double
        'taglio bw calcolato come spessore effettivo
        Dim bw As Double
        ' Two candidates come from se3_larghezza_y_ at ycinf and ycsup; the result is the smallest
        ' of these and the shape value bw_es.
        Dim bw_inf As Double = se3_larghezza_y_(psez, ycinf)
        Dim bw_sup As Double = se3_larghezza_y_(psez, ycsup)
        Dim bw_es As Double = 0.0
        ' bw_es is the rectangle width b, the d getter for the two single T types, d + f for the
        ' double type and the stored se2_bw for polygons; any other type leaves bw_es at 0, so the
        ' Min below returns at most 0.
        Select Case se2_tipo(psez)
            Case FormaSezione.Rettangolare
                bw_es = se3_qs_rett_b_(psez)
            Case FormaSezione.T_Simmetrica
                bw_es = se3_qs_tsi_d_(psez)
            Case FormaSezione.T_Rovescia_Simmetrica
                bw_es = se3_qs_trosi_d_(psez)
            Case FormaSezione.T_Doppia_Simmetrica
                bw_es = se3_qs_tdosi_d_(psez) + se3_qs_tdosi_f_(psez)
            Case FormaSezione.Poligonale
                bw_es = se2_bw(psez)
        End Select
        ' Example: bw_inf = 30, bw_sup = 25 and a rectangle with b = 28 give Min(30, 25) = 25,
        ' then Min(25, 28) = 25.
        bw = System.Math.Min(bw_inf, bw_sup)
        bw = System.Math.Min(bw, bw_es)
        Return bw
    End Function

    'se3_qs_*
    '0 tipo rettangolare
    Friend Function se3_qs_rett_a_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double '=H
        ' Rectangle contour of four vertices: 0 lies over 3 and 1 over 2, while 0 and 3 share one
        ' z and 1 and 2 the other, as the setters assume; a is y0 - y3.
        Return se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 3)
    End Function
    Friend Sub se3_qs_rett_a_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' Vertices 3 and 2 stay fixed and 0 and 1 are placed val above them; the top edge stays
        ' level only if y2 already equals y3.
        se2_yver(psez, pcon, 0) = se2_yver(psez, pcon, 3) + val
        se2_yver(psez, pcon, 1) = se2_yver(psez, pcon, 2) + val
    End Sub

    Friend Function se3_qs_rett_b_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        Return se2_zver(psez, pcon, 1) - se2_zver(psez, pcon, 0)
    End Function
    Friend Sub se3_qs_rett_b_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim z As Double
        ' Width is reset about the midpoint of z0 and z1. Example: z0 = -10, z1 = 10, val = 30
        ' give midpoint 0, so 0 and 3 go to -15 and 1 and 2 to 15.
        z = (se2_zver(psez, pcon, 0) + se2_zver(psez, pcon, 1)) * 0.5
        se2_zver(psez, pcon, 0) = z - 0.5 * val
        se2_zver(psez, pcon, 1) = z + 0.5 * val
        se2_zver(psez, pcon, 2) = z + 0.5 * val
        se2_zver(psez, pcon, 3) = z - 0.5 * val
    End Sub

    'se3_qs_*
    '1 tipo trapezia simmetria verticale
    Friend Function se3_qs_tsi_a_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' Symmetric T type with eight vertices; a is measured from vertex 0 down to vertex 7.
        Return se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 7)
    End Function
    Friend Sub se3_qs_tsi_a_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        'trapezia simmetrica verticale
        Dim h As Double, delta As Double
        ' se3_qs_tsi_e_ (a) la deve inibire in modo esplicito
        h = se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 7)
        ' Vertices 0 and 1 stay fixed while 7 and 2 move to val below them; 6 and 3 then shift by
        ' the same delta so that e = y7 - y6 is kept. Example: y0 = 50, y7 = 40 (h = 10), val =
        ' 15: y7 becomes 35, delta = 5 and y6 drops by 5.
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 0) - val
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 1) - val
        delta = val - h
        se2_yver(psez, pcon, 6) = se2_yver(psez, pcon, 6) - delta
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 3) - delta
    End Sub

    Friend Function se3_qs_tsi_b_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        Return se2_zver(psez, pcon, 1) - se2_zver(psez, pcon, 0)
    End Function
    Friend Sub se3_qs_tsi_b_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim z As Double = 0.0
        ' Top width is reset about the midpoint of z0 and z1; vertex 7 follows 0 and vertex 2
        ' follows 1.
        z = (se2_zver(psez, pcon, 0) + se2_zver(psez, pcon, 1)) * 0.5
        se2_zver(psez, pcon, 0) = z - 0.5 * val
        se2_zver(psez, pcon, 1) = z + 0.5 * val
        se2_zver(psez, pcon, 2) = z + 0.5 * val
        se2_zver(psez, pcon, 7) = z - 0.5 * val
    End Sub

    Friend Function se3_qs_tsi_c_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double 'ys=H-a
        ' c is read from vertices 1 and 4, while the setter measures the old value from 0 and 5,
        ' so both pairs must share their y levels.
        Return se2_yver(psez, pcon, 1) - se2_yver(psez, pcon, 4)
    End Function
    Friend Sub se3_qs_tsi_c_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim h As Double, delta As Double
        ' se3_qs_tsi_e_ (c) la deve inibire in modo esplicito
        h = se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 5)
        ' Vertices 5 and 4 stay fixed and 0 and 1 are placed val above them; delta then raises 7,
        ' 2, 6 and 3 alike, so a and e keep their values and the whole upper part moves. Example:
        ' y0 - y5 = 60 and val = 70 give delta = 10.
        se2_yver(psez, pcon, 0) = se2_yver(psez, pcon, 5) + val
        se2_yver(psez, pcon, 1) = se2_yver(psez, pcon, 4) + val
        delta = val - h
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 7) + delta
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 2) + delta
        se2_yver(psez, pcon, 6) = se2_yver(psez, pcon, 6) + delta
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 3) + delta
    End Sub

    Friend Function se3_qs_tsi_d_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double 'bs=L-2b
        Return se2_zver(psez, pcon, 4) - se2_zver(psez, pcon, 5)
    End Function
    Friend Sub se3_qs_tsi_d_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim z As Double = 0.0
        ' Width between vertices 4 and 5 is reset about their midpoint; 6 takes the z of 5 and 3
        ' the z of 4.
        z = (se2_zver(psez, pcon, 4) + se2_zver(psez, pcon, 5)) * 0.5
        se2_zver(psez, pcon, 5) = z - 0.5 * val
        se2_zver(psez, pcon, 4) = z + 0.5 * val
        se2_zver(psez, pcon, 6) = z - 0.5 * val
        se2_zver(psez, pcon, 3) = z + 0.5 * val
    End Sub

    Friend Function se3_qs_tsi_e_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double ' 0       2g   c
        Return se2_yver(psez, pcon, 7) - se2_yver(psez, pcon, 6)
    End Function
    Friend Sub se3_qs_tsi_e_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' Only 6 and 3 move, to val below 7 and 2; a is untouched.
        se2_yver(psez, pcon, 6) = se2_yver(psez, pcon, 7) - val
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 2) - val
    End Sub

    'se3_qs_*
    '2 tipo trapezia rovescia simmetria verticale
    Friend Function se3_qs_trosi_a_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' Reversed T type: a is measured upward from vertex 5 to vertex 6, with 5 and 4 as the
        ' fixed base.
        Return se2_yver(psez, pcon, 6) - se2_yver(psez, pcon, 5)
    End Function
    Friend Sub se3_qs_trosi_a_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim h As Double, delta As Double
        'trapezia simmetrica verticale
        h = se2_yver(psez, pcon, 6) - se2_yver(psez, pcon, 5)
        ' 6 and 3 are placed val above 5 and 4, and 7 and 2 shift by the same delta so that e = y7
        ' - y6 is kept. Example: h = 20, val = 25 give delta = 5, so all four rise by 5.
        se2_yver(psez, pcon, 6) = se2_yver(psez, pcon, 5) + val
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 4) + val
        delta = val - h
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 7) + delta
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 2) + delta
    End Sub

    Friend Function se3_qs_trosi_b_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double 'bs=L-2b
        ' Same vertex pair and same setter scheme as se3_qs_tsi_d_, here labelled b.
        Return se2_zver(psez, pcon, 4) - se2_zver(psez, pcon, 5)
    End Function
    Friend Sub se3_qs_trosi_b_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim z As Double
        ' Reset about the midpoint of z4 and z5; 6 follows 5 and 3 follows 4.
        z = (se2_zver(psez, pcon, 4) + se2_zver(psez, pcon, 5)) * 0.5
        se2_zver(psez, pcon, 5) = z - 0.5 * val
        se2_zver(psez, pcon, 4) = z + 0.5 * val
        se2_zver(psez, pcon, 6) = z - 0.5 * val
        se2_zver(psez, pcon, 3) = z + 0.5 * val
    End Sub

    Friend Function se3_qs_trosi_c_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double 'ys=H-a
        Return se2_yver(psez, pcon, 1) - se2_yver(psez, pcon, 4)
    End Function
    Friend Sub se3_qs_trosi_c_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' Unlike the symmetric type, only 0 and 1 move, to val above 5 and 4; the levels of 7, 2,
        ' 6 and 3 stay where they were.
        se2_yver(psez, pcon, 0) = se2_yver(psez, pcon, 5) + val
        se2_yver(psez, pcon, 1) = se2_yver(psez, pcon, 4) + val
    End Sub

    Friend Function se3_qs_trosi_d_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double 'bs=L-2b
        ' Width between vertices 0 and 1; the setter recentres it with 7 following 0 and 2
        ' following 1.
        Return se2_zver(psez, pcon, 1) - se2_zver(psez, pcon, 0)
    End Function
    Friend Sub se3_qs_trosi_d_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim z As Double
        z = (se2_zver(psez, pcon, 0) + se2_zver(psez, pcon, 1)) * 0.5
        se2_zver(psez, pcon, 0) = z - 0.5 * val
        se2_zver(psez, pcon, 1) = z + 0.5 * val
        se2_zver(psez, pcon, 7) = z - 0.5 * val
        se2_zver(psez, pcon, 2) = z + 0.5 * val
    End Sub

    Friend Function se3_qs_trosi_e_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        Return se2_yver(psez, pcon, 7) - se2_yver(psez, pcon, 6)
    End Function
    Friend Sub se3_qs_trosi_e_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' 7 and 2 are placed val above 6 and 3.
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 6) + val
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 3) + val
    End Sub

    'se3_qs_*
    '3 tipo trapezia doppio simmetrica verticale
    Friend Function se3_qs_tdosi_a_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' Double T type with sixteen vertices; a is the full height from vertex 12 up to vertex 0.
        Return se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 12)
    End Function
    Friend Sub se3_qs_tdosi_a_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim h As Double, delta As Double
        ' query model
        h = se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 12)
        ' set y
        se2_yver(psez, pcon, 0) = se2_yver(psez, pcon, 12) + val
        ' Vertices 12, 5, 11 and 6 are not written; 0 and 1 move to val above 12 and 5, and the
        ' ten intermediate vertices shift by delta, so heights measured from the top, such as b,
        ' are kept. Example: h = 100, val = 120 give delta = 20.
        se2_yver(psez, pcon, 1) = se2_yver(psez, pcon, 5) + val
        delta = val - h
        se2_yver(psez, pcon, 15) = se2_yver(psez, pcon, 15) + delta
        se2_yver(psez, pcon, 14) = se2_yver(psez, pcon, 14) + delta
        se2_yver(psez, pcon, 13) = se2_yver(psez, pcon, 13) + delta
        se2_yver(psez, pcon, 10) = se2_yver(psez, pcon, 10) + delta
        se2_yver(psez, pcon, 9) = se2_yver(psez, pcon, 9) + delta
        se2_yver(psez, pcon, 8) = se2_yver(psez, pcon, 8) + delta
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 7) + delta
        se2_yver(psez, pcon, 4) = se2_yver(psez, pcon, 4) + delta
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 3) + delta
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 2) + delta
    End Sub

    Friend Function se3_qs_tdosi_b_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        Return se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 15)
    End Function
    Friend Sub se3_qs_tdosi_b_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim h As Double, delta As Double
        ' query model
        h = se2_yver(psez, pcon, 0) - se2_yver(psez, pcon, 15)
        ' 0 and 1 stay at the top and the same ten vertices moved by the a setter drop by delta,
        ' so a is kept. Example: y0 = 100, y15 = 80 (b = 20), val = 25 give delta = 5 and y15 =
        ' 75.
        delta = val - h
        se2_yver(psez, pcon, 15) = se2_yver(psez, pcon, 15) - delta
        se2_yver(psez, pcon, 14) = se2_yver(psez, pcon, 14) - delta
        se2_yver(psez, pcon, 13) = se2_yver(psez, pcon, 13) - delta
        se2_yver(psez, pcon, 10) = se2_yver(psez, pcon, 10) - delta
        se2_yver(psez, pcon, 9) = se2_yver(psez, pcon, 9) - delta
        se2_yver(psez, pcon, 8) = se2_yver(psez, pcon, 8) - delta
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 7) - delta
        se2_yver(psez, pcon, 4) = se2_yver(psez, pcon, 4) - delta
        se2_yver(psez, pcon, 3) = se2_yver(psez, pcon, 3) - delta
        se2_yver(psez, pcon, 2) = se2_yver(psez, pcon, 2) - delta
    End Sub

    Friend Function se3_qs_tdosi_c_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' c is the z gap from vertex 15 to vertex 14; its mirror on the other side is z2 - z3.
        Return se2_zver(psez, pcon, 14) - se2_zver(psez, pcon, 15)
    End Function
    Friend Sub se3_qs_tdosi_c_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim delta As Double = 0.0, delta_v As Double = 0.0
        delta = se2_zver(psez, pcon, 14) - se2_zver(psez, pcon, 15)
        ' 14 is placed val past 15 and vertices 9 to 13 follow by delta_v; on the mirrored side 3
        ' is set val before 2 and 4 to 8 shift by -delta_v. Example: c from 10 to 15 gives delta_v
        ' = 5.
        se2_zver(psez, pcon, 14) = se2_zver(psez, pcon, 15) + val
        delta_v = val - delta
        se2_zver(psez, pcon, 13) = se2_zver(psez, pcon, 13) + delta_v
        se2_zver(psez, pcon, 12) = se2_zver(psez, pcon, 12) + delta_v
        se2_zver(psez, pcon, 11) = se2_zver(psez, pcon, 11) + delta_v
        se2_zver(psez, pcon, 10) = se2_zver(psez, pcon, 10) + delta_v
        se2_zver(psez, pcon, 9) = se2_zver(psez, pcon, 9) + delta_v
        se2_zver(psez, pcon, 8) = se2_zver(psez, pcon, 8) - delta_v
        se2_zver(psez, pcon, 7) = se2_zver(psez, pcon, 7) - delta_v
        se2_zver(psez, pcon, 6) = se2_zver(psez, pcon, 6) - delta_v
        se2_zver(psez, pcon, 5) = se2_zver(psez, pcon, 5) - delta_v
        se2_zver(psez, pcon, 4) = se2_zver(psez, pcon, 4) - delta_v
        se2_zver(psez, pcon, 3) = se2_zver(psez, pcon, 2) - val
    End Sub

    Friend Function se3_qs_tdosi_d_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' d is measured from vertex 14 to vertex 9.
        Return se2_zver(psez, pcon, 9) - se2_zver(psez, pcon, 14)
    End Function
    Friend Sub se3_qs_tdosi_d_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim delta As Double = 0.0, delta_v As Double = 0.0
        delta = se2_zver(psez, pcon, 9) - se2_zver(psez, pcon, 14)
        delta_v = val - delta
        ' 9 and 10 move by the full delta_v and 11 and 12 by half, mirrored with opposite sign by
        ' 8 and 7 (full) and 6 and 5 (half); 14 stays put, and each half-moved pair moves together
        ' so f is kept. Example: d from 20 to 30 moves 9 and 10 by 10 and 11 and 12 by 5.
        se2_zver(psez, pcon, 9) = se2_zver(psez, pcon, 9) + delta_v
        se2_zver(psez, pcon, 10) = se2_zver(psez, pcon, 10) + delta_v
        se2_zver(psez, pcon, 11) = se2_zver(psez, pcon, 11) + 0.5 * delta_v
        se2_zver(psez, pcon, 12) = se2_zver(psez, pcon, 12) + 0.5 * delta_v
        se2_zver(psez, pcon, 8) = se2_zver(psez, pcon, 8) - delta_v
        se2_zver(psez, pcon, 7) = se2_zver(psez, pcon, 7) - delta_v
        se2_zver(psez, pcon, 6) = se2_zver(psez, pcon, 6) - 0.5 * delta_v
        se2_zver(psez, pcon, 5) = se2_zver(psez, pcon, 5) - 0.5 * delta_v
    End Sub

    Friend Function se3_qs_tdosi_e_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        ' e is the z span between vertices 0 and 1.
        Return se2_zver(psez, pcon, 1) - se2_zver(psez, pcon, 0)
    End Function
    Friend Sub se3_qs_tdosi_e_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim delta As Double = 0.0
        ' Half of the change goes to each side: 0 and 9 to 15 move by -delta, 1 to 8 by +delta, so
        ' c, d, f and g are kept. Example: e from 100 to 120 gives delta = 10.
        delta = (val - (se2_zver(psez, pcon, 1) - se2_zver(psez, pcon, 0))) * 0.5
        se2_zver(psez, pcon, 0) = se2_zver(psez, pcon, 0) - delta
        se2_zver(psez, pcon, 15) = se2_zver(psez, pcon, 15) - delta
        se2_zver(psez, pcon, 14) = se2_zver(psez, pcon, 14) - delta
        se2_zver(psez, pcon, 13) = se2_zver(psez, pcon, 13) - delta
        se2_zver(psez, pcon, 12) = se2_zver(psez, pcon, 12) - delta
        se2_zver(psez, pcon, 11) = se2_zver(psez, pcon, 11) - delta
        se2_zver(psez, pcon, 10) = se2_zver(psez, pcon, 10) - delta
        se2_zver(psez, pcon, 9) = se2_zver(psez, pcon, 9) - delta
        se2_zver(psez, pcon, 1) = se2_zver(psez, pcon, 1) + delta
        se2_zver(psez, pcon, 2) = se2_zver(psez, pcon, 2) + delta
        se2_zver(psez, pcon, 3) = se2_zver(psez, pcon, 3) + delta
        se2_zver(psez, pcon, 4) = se2_zver(psez, pcon, 4) + delta
        se2_zver(psez, pcon, 5) = se2_zver(psez, pcon, 5) + delta
        se2_zver(psez, pcon, 6) = se2_zver(psez, pcon, 6) + delta
        se2_zver(psez, pcon, 7) = se2_zver(psez, pcon, 7) + delta
        se2_zver(psez, pcon, 8) = se2_zver(psez, pcon, 8) + delta
    End Sub

    Friend Function se3_qs_tdosi_f_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double
        Return se2_zver(psez, pcon, 11) - se2_zver(psez, pcon, 12)
    End Function
    Friend Sub se3_qs_tdosi_f_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' se3_qs_tdosi_i_  (f) la inibisce, ci sono due vincoli contemporanei e non risolvibili
        Dim z As Double
        ' Each pair is recentred on its own midpoint, first 11 and 12, then 5 and 6, with 11 and 5
        ' taking the higher z, so both pairs get the same width val.
        z = (se2_zver(psez, pcon, 11) + se2_zver(psez, pcon, 12)) * 0.5
        se2_zver(psez, pcon, 11) = z + 0.5 * val
        se2_zver(psez, pcon, 12) = z - 0.5 * val
        z = (se2_zver(psez, pcon, 5) + se2_zver(psez, pcon, 6)) * 0.5
        se2_zver(psez, pcon, 5) = z + 0.5 * val
        se2_zver(psez, pcon, 6) = z - 0.5 * val
    End Sub
    Friend Function se3_qs_tdosi_g_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double ' 8 * 7  3	6-7-9-10	2g
        ' g is the z gap from vertex 14 to vertex 13.
        Return se2_zver(psez, pcon, 13) - se2_zver(psez, pcon, 14)
    End Function
    Friend Sub se3_qs_tdosi_g_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        Dim delta As Double
        delta = se2_zver(psez, pcon, 13) - se2_zver(psez, pcon, 14)
        ' The change val - delta moves 13 and 7 one way and 10 and 4 the other; 14 is not written.
        se2_zver(psez, pcon, 13) = se2_zver(psez, pcon, 13) + (val - delta)
        se2_zver(psez, pcon, 10) = se2_zver(psez, pcon, 10) - (val - delta)
        se2_zver(psez, pcon, 7) = se2_zver(psez, pcon, 7) + (val - delta)
        se2_zver(psez, pcon, 4) = se2_zver(psez, pcon, 4) - (val - delta)
    End Sub

    Friend Function se3_qs_tdosi_h_(ByVal psez As Integer, Optional ByVal pcon As Integer = 0) As Double ' 6-7-9-10
        Return se2_yver(psez, pcon, 14) - se2_yver(psez, pcon, 13)
    End Function
    Friend Sub se3_qs_tdosi_h_imp(ByVal val As Double, ByVal psez As Integer, Optional ByVal pcon As Integer = 0)
        ' 13, 10, 7 and 4 are each placed val below 14, 9, 8 and 3 respectively.
        se2_yver(psez, pcon, 13) = se2_yver(psez, pcon, 14) - val
        se2_yver(psez, pcon, 10) = se2_yver(psez, pcon, 9) - val
        se2_yver(psez, pcon, 7) = se2_yver(psez, pcon, 8) - val
        se2_yver(psez, pcon, 4) = se2_yver(psez, pcon, 3) - val
    End Sub

    '------------------------------------------------------------------------------------------------------------------------_z_minima_interesse_

    Friend Function mu3_z_minima_interesse_() As Double

        Dim pp As Integer, ii As Integer, jj As Integer, kk As Integer

        ' Starts from the lower of cp2_cz(2, 0) and cp2_cz(3, 0); each enabled item below can only
        ' lower value.
        Dim zmin As Double = System.Math.Min(cp2_cz(2, 0), cp2_cz(3, 0))

        Dim value As Double = zmin

        ' estremi strutture
        If ESG1_magr_si Then value = value - ESG1_magr_spes

        ' Compares against zmin, not the running value, so the two offsets do not add. Example:
        ' zmin = 0, ESG1_magr_spes = 10 and ESG1_dent_alt = 50 give -50, not -60.
        If zmin - ESG1_dent_alt < value Then value = zmin - ESG1_dent_alt

        If ESG1_pali_si Then
            For pp = 0 To ESG1_pali_num - 1
                ' Each pile length is likewise taken from zmin, so the longest pile decides.
                If zmin - ESG1_pali_lung(pp) < value Then value = zmin - ESG1_pali_lung(pp)
            Next
        End If

        ' Loops start at index 1, so element 0 of each profile array is not considered.
        For jj = 1 To TRF1_prf_M_num - 1
            value = System.Math.Min(value, TRF1_prf_M_z(jj))
        Next

        For ii = 1 To TRF1_prf_V_num - 1
            value = System.Math.Min(value, TRF1_prf_V_z(ii))
        Next

        For kk = 1 To TRF1_str_num - 1
            ' TRF1_str_h is negated before comparing, so it acts as a depth below zero.
            If -TRF1_str_h(kk) < value Then value = -TRF1_str_h(kk)
        Next

        '===================================================================================DB

        value = System.Math.Min(value, strdb_p2ve(TRF1_str_num - 1).Punto.y)
        ' Only the entry at index TRF1_str_num - 1 of each strdb array is used.
        value = System.Math.Min(value, strdb_p2me(TRF1_str_num - 1).Punto.y)

        '===================================================================================DB

        ' fterr
        If TRF1_fld_si Then
            ' Terrain levels and their strdb points count only when TRF1_fld_si is set.
            value = System.Math.Min(value, TRF1_fld_h_V)
            value = System.Math.Min(value, TRF1_fld_h_M)
            value = System.Math.Min(value, TRF1_fld_h_I)
        End If

        If TRF1_fld_si Then
            value = System.Math.Min(value, strdb_f2ve.y)
            value = System.Math.Min(value, strdb_f2me.y)
        End If

        ' abbatti tutto di pass
        value = value - 200.0#
        ' A fixed margin of 200 is subtracted last; a lowest level of -1200 returns -1400.
        mu3_z_minima_interesse_ = value

    End Function

    '------------------------------------------------------------------------------------------------------------------------co3_punto_0_
    Friend Sub co3_punto_0_(ByRef z As Double, ByRef x As Double)
        ' Points 0 and 3 share the elevation ESG1_elev_conc_z_pf; point 0 sits at x = 0.
        z = ESG1_elev_conc_z_pf
        x = 0.0
    End Sub
    Friend Sub co3_punto_1_(ByRef z As Double, ByRef x As Double)
        Dim x_min As Double, x_max As Double, z_min As Double, z_max As Double
        ' Bounds come from the element at index ESG1_elev_conc_num - 1; point 1 takes its largest
        ' z with the smallest x.
        co3_estremi_z(ESG1_elev_conc_num - 1, z_min, z_max)
        co3_estremi_x(ESG1_elev_conc_num - 1, 1, 0, x_min, x_max)
        z = z_max
        x = x_min
    End Sub
    Friend Sub co3_punto_2_(ByRef z As Double, ByRef x As Double)
        Dim x_min As Double, x_max As Double, z_min As Double, z_max As Double
        co3_estremi_z(ESG1_elev_conc_num - 1, z_min, z_max)
        co3_estremi_x(ESG1_elev_conc_num - 1, 1, 0, x_min, x_max)
        ' Same bounds as point 1, but with the largest x.
        z = z_max
        x = x_max
    End Sub
    Friend Sub co3_punto_3_(ByRef z As Double, ByRef x As Double)
        z = ESG1_elev_conc_z_pf
        ' x is the negated se2_ymaG of the section listed first in ESG1_elev_punSez_sup.
        x = -se2_ymaG(ESG1_elev_punSez_sup(0))  'la x della maglia di fisica 1/2
    End Sub

End Module
