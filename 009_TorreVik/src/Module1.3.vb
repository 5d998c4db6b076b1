' Computes drawing geometry for a wall elevation and its reinforcement bars: bar spacing
' fractions, drawing offsets, bar lengths and label anchor points. It also moves, tilts and
' samples the uphill (M, monte) and downhill (V, valle) soil profiles kept in the shared TRF1_
' arrays, which are changed in place. CalcolaXprfM and CalcolaXprfV give the wall or foundation x
' at a height, using the fixed cp2_cx/cp2_cz points or the edges of the segment (concio) found by
' co3_concio_da_z_. The polyline builders sample them at each segment's ends, and TraslaTerrenoM/V
' use them to keep the first profile vertex on the wall. CalcolaPuntoCaricoPuntualeStruttura reads
' the poldb_prfM_muro/poldb_prfV_muro polylines as they already stand.
Imports MideVan
Partial Module Module1
    '================================================================
    'FERRI 2 - FERRI ESTRUSI MURI  (solo: ELEVAZIONE E MODELLO 3D)
    '================================================================
    '================================================================
    Public Function fe2_passo_(ByVal punfor As Integer) As Double
        '================================================================
        If fe1_nrofer(punfor) > 1 Then
            ' Returns 1/n, where n is fe1_nrofer adjusted at each end by its case: Regcas0 takes
            ' off 0.5, Regcas1 adds 0.5 and Regcas2 adds nothing. For example, 5 bars with Regcas0
            ' at both ends give 1/4 = 0.25, and Regcas1 at both ends give 1/6. With one bar or
            ' fewer, or an unmatched case, no Return runs and the Double default of 0 comes back.
            If fe1_regcaI(punfor) = enumSezioneRegCasi.Regcas0 Then
                If fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas0 Then
                    Return (1 / (fe1_nrofer(punfor) - 1))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas1 Then
                    Return (1 / (fe1_nrofer(punfor)))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas2 Then
                    Return (1 / (fe1_nrofer(punfor) - 0.5))
                End If
            ElseIf fe1_regcaI(punfor) = enumSezioneRegCasi.Regcas1 Then
                If fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas0 Then
                    Return (1 / (fe1_nrofer(punfor)))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas1 Then
                    Return (1 / (fe1_nrofer(punfor) + 1))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas2 Then
                    Return (1 / (fe1_nrofer(punfor) + 0.5))
                End If
            ElseIf fe1_regcaI(punfor) = enumSezioneRegCasi.Regcas2 Then
                If fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas0 Then
                    Return (1 / (fe1_nrofer(punfor) - 0.5))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas1 Then
                    Return (1 / (fe1_nrofer(punfor) + 0.5))
                ElseIf fe1_regcaF(punfor) = enumSezioneRegCasi.Regcas2 Then
                    Return (1 / (fe1_nrofer(punfor)))
                End If
            End If
        End If
    End Function
    '================================================================
    Public Function dX_FerriMuro_() As Double
        '================================================================
        Dim xS, xI As Double
        Dim X_dis As Double
        Dim dx_esp As Double
        '
        co3_estremi_x_tot(0, xI, xS)
        '
        xS = xS - xI
        ' xS now holds the span measured from co3_estremi_x_tot. The larger of the point-0 x and
        ' foundation point 1 x is then added, minus xI again. For example, xI = 0, xS = 3, point-0
        ' x = 1 and cp2_cx(1,0) = 1.5 give 4.5, before the ParDouble(5) gap is added.
        X_dis = Math.Max(dis_punto_mur_0_.x, cp2_cx(1, 0))
        xS = xS + X_dis - xI
        '
        dx_esp = (g_dp.ParGlo(0).ParDouble(5))
        '
        dX_FerriMuro_ = xS + dx_esp
    End Function
    '================================================================
    Public Function dZ_FerriFond_() As Double
        ' The outline from dis_contorno_fondazione_ is wrapped in a polygon to get its bounding
        ' height. That height plus the ParDouble(5) gap (the same gap dX_FerriMuro_ uses) is
        ' negated, which gives a downward offset.
        Dim PuContorno(-1) As G2dPunto
        Dim dz_esp As Double
        '
        PuContorno = dis_contorno_fondazione_()
        Dim ContornoFond As New G2dPoligono(PuContorno)
        '
        dz_esp = (g_dp.ParGlo(0).ParDouble(5))
        '
        dZ_FerriFond_ = (ContornoFond.Limiti.Altezza + dz_esp) * -1
    End Function
    '================================================================
    Public Function ZmaxFerro_(ByVal punfor As Integer) As Double
        '================================================================
        Dim jj As Integer
        ' Starts from vertex 0, so with fe1_nrover at 0 the loop is skipped and vertex 0's Z is
        ' still returned.
        Dim QuotaMax As Double
        '
        QuotaMax = fe1_Zfor(punfor, 0)
        '
        For jj = 0 To fe1_nrover(punfor) - 1
            QuotaMax = Math.Max(QuotaMax, fe1_Zfor(punfor, jj))
        Next jj
        '
        ZmaxFerro_ = QuotaMax
    End Function

    '================================================================
    Public Function OrdinePuntiQuota_(ByVal punfor As Integer, ByVal ip1 As Integer, ByVal ip2 As Integer) As Integer
        '================================================================
        'RITORNA:
        '1 = i due punti P1 e P2 sono in ordine di quota
        '0 = altri casi

        Dim P1, P2 As G2dPunto
        ' Pa and Pb are the vertices just outside the pair P1..P2. At either end of the bar they
        ' fall back to P1 or P2 themselves, which lie on the line being tested.
        Dim Pa, Pb As G2dPunto
        Dim pos_b, pos_a As Integer

        ' Heights come from fe2_Zfer_ at index 0, not from fe1_Zfor, so the test runs on the same
        ' elevation that the label routines use.
        P1 = New G2dPunto(fe1_Xfor(punfor, ip1), fe2_Zfer_(punfor, 0, ip1))
        P2 = New G2dPunto(fe1_Xfor(punfor, ip2), fe2_Zfer_(punfor, 0, ip2))

        'Punto precedente a P1
        If ip1 > 0 Then
            Pa = New G2dPunto(fe1_Xfor(punfor, ip1 - 1), fe2_Zfer_(punfor, 0, ip1 - 1))
        Else
            Pa = P1
        End If
        'Punto successivo a P2
        If ip2 < fe1_nrover(punfor) - 1 Then
            Pb = New G2dPunto(fe1_Xfor(punfor, ip2 + 1), fe2_Zfer_(punfor, 0, ip2 + 1))
        Else
            Pb = P2
        End If

        ' Both neighbours are classified against the line P1-P2. The result is 1 only when both
        ' report side 1; a side -1 for both, mixed sides or any other value all give 0.
        pos_a = G2d.PosizionePuntoRetta(P1, P2, Pa)
        pos_b = G2d.PosizionePuntoRetta(P1, P2, Pb)
        If pos_b = 1 And pos_a = 1 Then
            Return 1
        ElseIf pos_b = -1 And pos_a = -1 Then
            Return 0
        Else
            Return 0
        End If

    End Function
    '================================================================
    Public Function PuntoNomeFerro_(ByVal punfor As Integer, ByVal dx_esp As Double, ByVal dy_esp As Double, ByRef incl As Double) As G2dPunto
        '================================================================
        Dim maxL As Double
        ' va and vb keep their Integer default of 0 if no segment is longer than 0. That happens
        ' with fewer than two vertices or with all vertices coinciding, and the label then lands
        ' on vertex 0.
        Dim PA, PB, PC As G2dPunto
        Dim va, vb As Integer
        Dim ii As Integer
        Dim PT As G2dPunto
        Dim V1, V2 As G2dVettore
        '
        PC = New G2dPunto
        PB = New G2dPunto
        maxL = 0
        For ii = 0 To fe1_nrover(punfor) - 2
            PC = New G2dPunto(fe1_Xfor(punfor, ii), fe2_Zfer_(punfor, 0, ii))
            PB = New G2dPunto(fe1_Xfor(punfor, ii + 1), fe2_Zfer_(punfor, 0, ii + 1))
            ' The strict < keeps the first of several equally long segments.
            If maxL < (Math.Sqrt(G2d.DistanzaPuntoPunto2(PC, PB))) Then
                maxL = (Math.Sqrt(G2d.DistanzaPuntoPunto2(PC, PB)))
                va = ii
                vb = ii + 1
            End If
        Next ii
        ' The offset is applied only after the longest segment is chosen, so the choice is made on
        ' the bar's own coordinates.
        PA = New G2dPunto(fe1_Xfor(punfor, va) + dx_esp, fe2_Zfer_(punfor, 0, va) + dy_esp)
        PB = New G2dPunto(fe1_Xfor(punfor, vb) + dx_esp, fe2_Zfer_(punfor, 0, vb) + dy_esp)
        PT = G2d.PuntoMedio(PA, PB, 0.5)
        V1 = New G2dVettore(1, 0)
        V2 = New G2dVettore(PA, PB)
        ' The inclination is the angle from the x axis to the offset segment PA->PB, returned
        ' through incl so the caller can turn the label along the bar.
        incl = G2d.Angolo(V1.u, V1.v, V2.u, V2.v)
        '
        PuntoNomeFerro_ = PT
    End Function

    '================================================================
    Public Function PuntoNomeFerroBaricentro_(ByVal punfor As Integer, ByVal dx_esp As Double, ByVal dy_esp As Double, ByRef incl As Double) As G2dPunto
        '================================================================
        Dim ii As Integer
        ' The polygon holds fe1_nrover vertices. Index fe1_nrover is then set equal to vertex 0 to
        ' close the shape, so its centroid can be taken.
        Dim PB As New G2dPoligono(fe1_nrover(punfor))
        Dim PT As G2dPunto

        'FERRO VIRTUALE PER TROVARE LA POSIZIONE DEL BARICENTRO
        For ii = 0 To fe1_nrover(punfor) - 1
            PB.Vertice(ii) = New G2dPunto(fe1_Xfor(punfor, ii) + dx_esp, fe2_Zfer_(punfor, 0, ii) + dy_esp)
        Next ii
        PB.Vertice(fe1_nrover(punfor)) = PB.Vertice(0)
        '
        PT = PB.Baricentro
        ' Unlike PuntoNomeFerro_, the label anchored at the centroid always gets zero inclination.
        incl = 0.0
        '
        PuntoNomeFerroBaricentro_ = PT
        '
    End Function
    '================================================================
    Public Function LunghezzaFormaFerro_(ByVal punfor As Integer) As Double
        '================================================================
        Dim PL3 As New G3dPolilinea(fe1_nrover(punfor))
        ' The length uses the full 3D coordinates X, Y and Z from fe1_ and is rounded to one
        ' decimal; for example, 123.46 becomes 123.5.
        Dim ii As Integer
        '
        For ii = 0 To fe1_nrover(punfor) - 1
            PL3.Vertice(ii) = New G3dPunto(fe1_Xfor(punfor, ii), fe1_Yfor(punfor, ii), fe1_Zfor(punfor, ii))
        Next
        '
        LunghezzaFormaFerro_ = (Math.Round(PL3.Lunghezza, 1))
        '
    End Function
    '================================================================
    Public Sub VerticiTerMuro(ByVal puconc As Integer)
        '================================================================
        ' PER L'AMMORSAMENTO DEL TERRENO
        '================================================================
        If se2_tipo(ESG1_elev_punSez_inf(puconc)) = _
                FormaSezione.Rettangolare Then
            'RETTANGOLARE
            ESG1_elev_verMonte(puconc) = 3
            ' Each section shape of the lower section of segment puconc stores fixed monte/valle
            ' vertex values. A polygonal section uses its vertex count from contour 0, and a shape
            ' not listed leaves both arrays unchanged.
            ESG1_elev_verValle(puconc) = 0
            '
        ElseIf se2_tipo(ESG1_elev_punSez_inf(puconc)) = _
                  FormaSezione.T_Simmetrica Then
            'A T
            ESG1_elev_verMonte(puconc) = 7
            ESG1_elev_verValle(puconc) = 0
            '
        ElseIf se2_tipo(ESG1_elev_punSez_inf(puconc)) = _
                  FormaSezione.T_Rovescia_Simmetrica Then
            'A T ROVESCIA
            ESG1_elev_verMonte(puconc) = 5
            ESG1_elev_verValle(puconc) = 6
            '
        ElseIf se2_tipo(ESG1_elev_punSez_inf(puconc)) = _
                  FormaSezione.T_Doppia_Simmetrica Then
            'A T DOPPIA
            ESG1_elev_verMonte(puconc) = 15
            ESG1_elev_verValle(puconc) = 0
            '
        ElseIf se2_tipo(ESG1_elev_punSez_inf(puconc)) = _
                FormaSezione.Poligonale Then
            'POLIGONALE
            ESG1_elev_verMonte(puconc) = se2_nver(ESG1_elev_punSez_inf(puconc), 0)
            ESG1_elev_verValle(puconc) = 0
            '
        End If
    End Sub
    '================================================================
    Public Sub TraslaTerrenoPanc()
        '================================================================
        Dim dxM, dzM, dxV, dzV As Double
        Dim ii As Integer
        '
        dxM = TRF1_ptAncrg_M_n.x - TRF1_ptAncrg_M_v.x
        dzM = TRF1_ptAncrg_M_n.y - TRF1_ptAncrg_M_v.y
        dxV = TRF1_ptAncrg_V_n.x - TRF1_ptAncrg_V_v.x
        dzV = TRF1_ptAncrg_V_n.y - TRF1_ptAncrg_V_v.y
        '
        'Terreno a Monte
        For ii = 0 To TRF1_prf_M_num - 1
            TRF1_prf_M_x(ii) = TRF1_prf_M_x(ii) + dxM
            TRF1_prf_M_z(ii) = TRF1_prf_M_z(ii) + dzM
        Next ii
        'Terreno a Valle
        For ii = 0 To TRF1_prf_V_num - 1
            TRF1_prf_V_x(ii) = TRF1_prf_V_x(ii) + dxV
            TRF1_prf_V_z(ii) = TRF1_prf_V_z(ii) + dzV
        Next ii
        '
    End Sub
    '================================================================
    Public Sub TraslaTerrenoM(ByVal dx As Double, ByVal dz As Double)
        '================================================================
        Dim jj As Integer
        '
        TRF1_prf_M_z(0) = TRF1_prf_M_z(0) + dz
        ' Vertex 0 does not get dx. After the height shift, its x is recomputed from the uphill
        ' wall face at the new z, with TotPar 0, so the profile stays attached to the wall while
        ' the other vertices move by (dx, dz).
        TRF1_prf_M_x(0) = CalcolaXprfM(TRF1_prf_M_z(0), 0)
        '
        For jj = 1 To TRF1_prf_M_num - 1
            TRF1_prf_M_x(jj) = TRF1_prf_M_x(jj) + dx
            TRF1_prf_M_z(jj) = TRF1_prf_M_z(jj) + dz
        Next jj
        '
    End Sub
    '================================================================
    Public Sub TraslaTerrenoV(ByVal dx As Double, ByVal dz As Double)
        '================================================================
        Dim jj As Integer
        '
        TRF1_prf_V_z(0) = TRF1_prf_V_z(0) + dz
        ' Same as TraslaTerrenoM, but vertex 0 is placed on the downhill face through
        ' CalcolaXprfV.
        TRF1_prf_V_x(0) = CalcolaXprfV(TRF1_prf_V_z(0))
        '
        For jj = 1 To TRF1_prf_V_num - 1
            TRF1_prf_V_x(jj) = TRF1_prf_V_x(jj) + dx
            TRF1_prf_V_z(jj) = TRF1_prf_V_z(jj) + dz
        Next jj
        '
    End Sub
    '================================================================
    Public Sub RuotaTerrenoM(ByVal incl As Double)
        '================================================================
        Dim jj As Integer
        Dim Pinter As G2dPunto
        Dim vrt As G2dVettore
        Dim vrs As G2dVettore
        '
        For jj = 1 To TRF1_prf_M_num - 1
            ' Vertex 0 is the pivot and stays fixed. The direction pivot->vertex is turned by incl
            ' degrees, converted to radians. Its line is then met with the vertical line through
            ' the old vertex, so each vertex keeps its x and only its z changes. For example, with
            ' pivot (0,0), vertex (2,0) and a 45 degree turn, the vertex goes to (2, 2) or (2,
            ' -2), depending on Ruota's turn sense.
            vrt = New G2dVettore(New G2dPunto(TRF1_prf_M_x(0), TRF1_prf_M_z(0)), New G2dPunto(TRF1_prf_M_x(jj), TRF1_prf_M_z(jj)))
            vrs = New G2dVettore(0, 1)
            Pinter = New G2dPunto
            vrt.Ruota(incl * Math.PI / 180)
            G2d.IntersecaRette(New G2dPunto(TRF1_prf_M_x(0), TRF1_prf_M_z(0)), vrt, New G2dPunto(TRF1_prf_M_x(jj), TRF1_prf_M_z(jj)), vrs, Pinter)
            TRF1_prf_M_x(jj) = Pinter.x
            TRF1_prf_M_z(jj) = Pinter.y
        Next jj
        '
    End Sub
    '================================================================
    Public Sub RuotaTerrenoV(ByVal incl As Double)
        '================================================================
        Dim jj As Integer
        Dim Pinter As G2dPunto
        Dim vrt As G2dVettore
        Dim vrs As G2dVettore
        '
        For jj = 1 To TRF1_prf_V_num - 1
            vrt = New G2dVettore(New G2dPunto(TRF1_prf_V_x(0), TRF1_prf_V_z(0)), New G2dPunto(TRF1_prf_V_x(jj), TRF1_prf_V_z(jj)))
            vrs = New G2dVettore(0, 1)
            Pinter = New G2dPunto
            ' The angle is negated here, so the same incl turns the downhill profile the opposite
            ' way to the uphill one.
            vrt.Ruota(-incl * Math.PI / 180)
            G2d.IntersecaRette(New G2dPunto(TRF1_prf_V_x(0), TRF1_prf_V_z(0)), vrt, New G2dPunto(TRF1_prf_V_x(jj), TRF1_prf_V_z(jj)), vrs, Pinter)
            TRF1_prf_V_x(jj) = Pinter.x
            TRF1_prf_V_z(jj) = Pinter.y
        Next jj
        '
    End Sub
    
    '================================================================
    Public Function CalcolaXprfM(ByVal Z As Double, ByVal TotPar As Integer) As Double
        '================================================================
        Dim concio As Integer
        Dim x1, x2, z1, z2 As Double
        Dim x3, x4 As Double
        '
        CalcolaXprfM = 0
        ' Select Case tests in order, and the first match wins. A height under cp2_cz(2,0) is
        ' therefore caught before the cp2_cz(1,0) and cp2_cz(0,0) tests, and only heights between
        ' the foundation and the point-0 level reach the segment case.
        Select Case Z
            Case Is > (dis_punto_mur_0_.y)
                'SOPRA LA RISEGA (MONTE)
                CalcolaXprfM = dis_punto_mur_0_.x
            Case Is < (cp2_cz(2, 0))
                'CONCIO DI ZAVORRA SOTTO ALLA MENSOLA
                CalcolaXprfM = cp2_cx(2, 0)
            Case Is < (cp2_cz(1, 0))
                'TACCO SOTTO IL TERRENO
                CalcolaXprfM = cp2_cx(1, 0)
            Case Is < (cp2_cz(0, 0))
                'TALLONE SOTTO IL TERRENO
                CalcolaXprfM = cp2_cx(0, 0) + ((cp2_cx(1, 0) - cp2_cx(0, 0)) / (cp2_cz(1, 0) - cp2_cz(0, 0))) * (Z - cp2_cz(0, 0))
            Case Else
                concio = co3_concio_da_z_(Z, 0)
                Call co3_estremi_z(concio, z2, z1)
                Call co3_estremi_x(concio, 0, TotPar, x3, x4)
                Call co3_estremi_x(concio, 1, TotPar, x1, x2)
                ' Interpolates the uphill edge of the segment. x3 is its x at z2 (end 0) and x1
                ' its x at z1 (end 1), both first outputs of co3_estremi_x. For example, z2 = 0,
                ' z1 = 4, x3 = 1, x1 = 0.6 and Z = 2 give 1 + (-0.4/4)*2 = 0.8.
                CalcolaXprfM = x3 + ((x1 - x3) / (z1 - z2)) * (Z - z2)
        End Select
        '
    End Function
    '================================================================
    Public Function CalcolaXprfV(ByVal Z As Double) As Double
        '================================================================
        Dim concio As Integer
        Dim x1, x2, z1, z2 As Double
        Dim x3, x4 As Double

        '
        CalcolaXprfV = 0
        Select Case Z
            Case Is > (dis_punto_mur_3_.y)
                'SOPRA LA RISEGA (VALLE)
                CalcolaXprfV = dis_punto_mur_3_.x
            Case Is < (cp2_cz(3, 0))
                'CONCIO DI ZAVORRA SOTTO ALLA MENSOLA VALLE
                CalcolaXprfV = cp2_cx(3, 0)
            ' This test uses <=, unlike the others, so a height exactly at cp2_cz(4,0) returns
            ' cp2_cx(4,0) instead of entering the slab interpolation.
            Case Is <= (cp2_cz(4, 0))
                'ZOCCOLO A VALLE
                CalcolaXprfV = cp2_cx(4, 0)
            Case Is < (cp2_cz(5, 0))
                'SOLETTA A VALLE
                CalcolaXprfV = cp2_cx(5, 0) + ((cp2_cx(4, 0) - cp2_cx(5, 0)) / (cp2_cz(4, 0) - cp2_cz(5, 0))) * (Z - cp2_cz(5, 0))
            Case Else
                concio = co3_concio_da_z_(Z, 0)
                Call co3_estremi_z(concio, z2, z1)
                Call co3_estremi_x(concio, 0, 0, x3, x4)
                Call co3_estremi_x(concio, 1, 0, x1, x2)
                ' Same interpolation as the uphill case, but using the second outputs (x4, x2) of
                ' co3_estremi_x and always with TotPar 0.
                CalcolaXprfV = x4 + ((x2 - x4) / (z1 - z2)) * (Z - z2)
        End Select
        '
    End Function

    '================================================================
    Public Function CalcolaPolilineaMuroFondMonte_(ByVal tutta As Boolean, ByVal TotPar As Integer) As G2dPolilinea
        '================================================================
        Dim ji As Integer
        Dim Pa As G2dPunto
        Dim Pb As G2dPunto
        Dim z1, z2 As Double
        Dim POLF_M As New G2dPolilinea
        '
        Pa = New G2dPunto
        Pb = New G2dPunto
        ' Each segment gives one point at z2 and one at z1. At a boundary between two segments, x
        ' is looked up 0.001 past the boundary (below z2, above z1), so the lookup falls on one
        ' side of the shared edge. The stored point keeps the exact height. Only the first
        ' segment's z2 and the last segment's z1 are looked up exactly.
        For ji = 0 To ESG1_elev_conc_num - 1
            Call co3_estremi_z(ji, z2, z1)
            '
            If ji = 0 Then
                Pb = New G2dPunto(CalcolaXprfM(z2, TotPar), z2)
            Else
                Pb = New G2dPunto(CalcolaXprfM(z2 - 0.001, TotPar), z2)
            End If
            If ji = ESG1_elev_conc_num - 1 Then
                Pa = New G2dPunto(CalcolaXprfM(z1, TotPar), z1)
            Else
                Pa = New G2dPunto(CalcolaXprfM(z1 + 0.001, TotPar), z1)
            End If
            If POLF_M.NumVertici = 0 Then
                POLF_M.Aggiungi(Pb)
                POLF_M.Aggiungi(Pa)
            ElseIf POLF_M.NumVertici > 0 AndAlso G2d.DistanzaPuntoPunto(Pb, POLF_M.Vertice(POLF_M.NumVertici - 1)) > 0.01 Then
                POLF_M.Aggiungi(Pb)
                POLF_M.Aggiungi(Pa)


            Else
                POLF_M.Aggiungi(Pa)
            End If
        Next ji
        '
        If POLF_M.NumVertici > 0 Then
            ' With tutta, foundation points 0 and 1 are appended unless they are within 0.001 of
            ' the current last vertex, and point 2 is always appended. With no segments the
            ' polyline stays empty and tutta has no effect.
            If tutta Then
                Dim P0 As New G2dPunto(cp2_cx(0, 0), cp2_cz(0, 0))
                Dim P1 As New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                Dim P2 As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                If G2d.DistanzaPuntoPunto(POLF_M.Vertice(POLF_M.NumVertici - 1), P0) > 0.001 Then POLF_M.Aggiungi(P0)
                If G2d.DistanzaPuntoPunto(POLF_M.Vertice(POLF_M.NumVertici - 1), P1) > 0.001 Then POLF_M.Aggiungi(P1)
                POLF_M.Aggiungi(P2)
            Else
                'va bene così
            End If
        End If
        '
        CalcolaPolilineaMuroFondMonte_ = POLF_M
    End Function
    '================================================================
    Public Function CalcolaPolilineaValle_(ByVal tutta As Boolean) As G2dPolilinea
        '================================================================
        Dim ji As Integer
        Dim Pa As G2dPunto
        Dim Pb As G2dPunto
        Dim z1, z2 As Double
        Dim POLF_V As New G2dPolilinea

        '
        Pa = New G2dPunto
        Pb = New G2dPunto
        For ji = 0 To ESG1_elev_conc_num - 1
            Call co3_estremi_z(ji, z2, z1)
            '
            Pb = New G2dPunto(CalcolaXprfV(z2 - 0.001), z2)
            Pa = New G2dPunto(CalcolaXprfV(z1 + 0.001), z1)
            POLF_V.Aggiungi(Pb)
            POLF_V.Aggiungi(Pa)
        Next ji
        '
        If POLF_V.NumVertici > 0 Then
            If tutta Then
                ' With tutta, the downhill outline is closed down through foundation points 4 and
                ' then 3.
                Dim P0 As New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                Dim P1 As New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                POLF_V.Aggiungi(P0)
                POLF_V.Aggiungi(P1)
            Else
                'va bene così
            End If
        End If
        '
        CalcolaPolilineaValle_ = POLF_V
    End Function
    '================================================================
    Public Function CalcolaPuntoCaricoPuntualeStruttura(ByVal icsp As Integer) As G2dPunto
        '================================================================
        Dim pintersezionio As G2dInsPunti
        Dim pintersezionit As G2dInsPunti
        Dim paus1 As G2dPunto
        Dim P0 As G2dPunto
        Dim v1, v2 As G2dVettore
        Dim P00 As G2dPunto
        Dim v01, v02 As G2dVettore
        Dim PpszioM, PpspuM, PpszioV, PpspuV As G2dPunto
        Dim vv As G2dVettore
        Dim PintTerMurov As G2dPunto
        Dim PintTerMuropr As G2dPunto
        '
        If CAR1_Spun_x_tipo(icsp) = enumPosizionePuntualeX.FiloMuro Then
            pintersezionio = New G2dInsPunti
            pintersezionit = New G2dInsPunti
            'Punti di intersezione delle polilinee con l'asse passante per la spunta (orizzontale)
            poldb_prfM_muro.Interseca(New G2dPunto(0, -CAR1_Spun_X(icsp)), G2dVettore.VersoreIx, pintersezionio, False)
            poldb_prfV_muro.Interseca(New G2dPunto(0, -CAR1_Spun_X(icsp)), G2dVettore.VersoreIx, pintersezionit, False)
            '
            paus1 = New G2dPunto(0, 0)
            If CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoInf Then
                'Punto orizzontale più vicino a Monte
                If pintersezionio.Numero > 0 Then
                    ' Takes the first intersection, falling back to the profile's vertex 0 when
                    ' the line misses it. The y is then reset in both cases, so a fallback point
                    ' still sits at the requested height.
                    paus1 = pintersezionio.Punto(0)
                Else
                    paus1 = poldb_prfM_muro.Vertice(0)
                End If
                'Messa in QUOTA
                paus1.y = -CAR1_Spun_X(icsp)
            ElseIf CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoSup Then
                'Punto orizzontale più vicino a Valle
                If pintersezionit.Numero > 0 Then
                    paus1 = pintersezionit.Punto(0)
                Else
                    paus1 = poldb_prfV_muro.Vertice(0)
                End If
                'Messa in QUOTA
                paus1.y = -CAR1_Spun_X(icsp)
            Else
                If pintersezionio.Numero > 0 AndAlso pintersezionit.Numero > 0 Then
                    ' The intermediate position is the midpoint of the two faces at that height,
                    ' or of their vertex 0 points when either intersection is missing.
                    paus1 = G2d.PuntoMedio(pintersezionio.Punto(0), pintersezionit.Punto(0), 0.5)
                Else
                    paus1 = G2d.PuntoMedio(poldb_prfV_muro.Vertice(0), poldb_prfM_muro.Vertice(0), 0.5)
                End If
                'Messa in QUOTA
                paus1.y = -CAR1_Spun_X(icsp)
            End If
            Return paus1
        ElseIf CAR1_Spun_x_tipo(icsp) = enumPosizionePuntualeX.FiloTerreno Then
            ' The ground line runs between foundation points 3 and 2 for RifTerzoInf, 4 and 1 for
            ' RifTerzoSup, or the midpoints of those pairs otherwise. The vertical line through
            ' the chosen x is met with it, and P0 serves as both input and output. For example, a
            ' line from (0,0) to (4,1) with CAR1_Spun_X = 1 gives x = 3 and y = 0.75.
            P0 = New G2dPunto(0, 0)
            If CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoInf Then
                'SPUNTA A MONTE
                PintTerMurov = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                PintTerMuropr = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                P0.x = PintTerMuropr.x - CAR1_Spun_X(icsp)
                v1 = New G2dVettore(PintTerMurov, PintTerMuropr)
                G2d.IntersecaRette(P0, New G2dVettore(0, 1), PintTerMurov, v1, P0)
            ElseIf CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoSup Then
                'SPUNTA A VALLE
                PintTerMurov = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                PintTerMuropr = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                P0.x = PintTerMuropr.x - CAR1_Spun_X(icsp)
                v2 = New G2dVettore(PintTerMurov, PintTerMuropr)
                G2d.IntersecaRette(P0, New G2dVettore(0, 1), PintTerMurov, v2, P0)
            Else
                'SPUNTA A TERZA INTERMEDIA
                PintTerMurov = New G2dPunto(0.5 * (cp2_cx(4, 0) + cp2_cx(3, 0)), 0.5 * (cp2_cz(4, 0) + cp2_cz(3, 0)))
                PintTerMuropr = New G2dPunto(0.5 * (cp2_cx(2, 0) + cp2_cx(1, 0)), 0.5 * (cp2_cz(2, 0) + cp2_cz(1, 0)))
                P0.x = PintTerMuropr.x - CAR1_Spun_X(icsp)
                vv = New G2dVettore(PintTerMurov, PintTerMuropr)
                G2d.IntersecaRette(P0, New G2dVettore(0, 1), PintTerMurov, vv, P0)
            End If

            Return P0
        ElseIf CAR1_Spun_x_tipo(icsp) = enumPosizionePuntualeX.FiloTerreno_R Then
            ' Same ground lines as FiloTerreno, but the distance is added to the x of the first
            ' point of each pair, measuring toward the opposite side.
            P00 = New G2dPunto(0, 0)
            If CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoInf Then
                'SPUNTA A MONTE
                PpszioM = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                PpspuM = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                P00.x = PpszioM.x + CAR1_Spun_X(icsp)
                v01 = New G2dVettore(PpszioM, PpspuM)
                G2d.IntersecaRette(P00, New G2dVettore(0, 1), PpszioM, v01, P00)
            ElseIf CAR1_Spun_pos(icsp) = enumPosizionePuntualeY.RifTerzoSup Then
                'SPUNTA A VALLE
                PpszioV = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                PpspuV = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                P00.x = PpszioV.x + CAR1_Spun_X(icsp)
                v02 = New G2dVettore(PpszioV, PpspuV)
                G2d.IntersecaRette(P00, New G2dVettore(0, 1), PpszioV, v02, P00)
            Else
                'SPUNTA A TERZA INTERMEDIA
                PintTerMurov = New G2dPunto(0.5 * (cp2_cx(4, 0) + cp2_cx(3, 0)), 0.5 * (cp2_cz(4, 0) + cp2_cz(3, 0)))
                PintTerMuropr = New G2dPunto(0.5 * (cp2_cx(2, 0) + cp2_cx(1, 0)), 0.5 * (cp2_cz(2, 0) + cp2_cz(1, 0)))
                P00.x = PintTerMurov.x + CAR1_Spun_X(icsp)
                vv = New G2dVettore(PintTerMurov, PintTerMuropr)
                G2d.IntersecaRette(P00, New G2dVettore(0, 1), PintTerMurov, vv, P00)
            End If
            Return P00
        End If
        '
        Return G2dPunto.Zero
        '
    End Function
    '===============================================================================
End Module
