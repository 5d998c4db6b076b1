' Gathers helpers that work on module-level state shared with the rest of Module1: the TRF1_
' anchor and terrain pointers, the MAT1_ material sets kept side by side for EC and NTC, and
' ESG1_riv_spess. The geometry routines find where a horizontal line meets a polyline and turn the
' polyline from CalcolaPolilineaValle_ into a closed band. TerrenoInUso_ reports whether a terrain
' index is referenced, and RiassegnaTerrenoAgliStrati renumbers every reference once an index is
' taken out of the list. The index/enum converters come in inverse pairs, and CalcolaValoriCls and
' AssegnaValoriCls use them to store the concrete class as a list index in the NTC set.
Imports System.Math
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.VisualBasic.ControlChars

Imports MideVan
Imports MideVan.NorNTC17gen18
Imports MideVan.G2d
Imports MideVan.Estr
Imports MideVan.LCGeo2d
Imports MideVan.CDB

Partial Module Module1

    ''' <summary>
    ''' Finds where the horizontal line y = zr crosses pol and returns the point in pi and the
    ''' segment index in ii. If no segment answers, it clamps to an end vertex and sets ii to -1
    ''' (first vertex) or -2 (last vertex). With fewer than two vertices the loop is skipped and
    ''' only the clamping runs.
    ''' </summary>
    Private Sub IntersecaPolilineaConRettaOr(ByVal pol As G2dPolilinea, ByVal zr As Double, _
                                            ByRef pi As G2dPunto, ByRef ii As Integer)  'orizzontale
        Dim ia, i As Integer
        Dim pi1 As New G2dPunto()
        Dim r As New G2dPunto(0, zr)
        Dim dir As New G2dVettore(1, 0)

        ' Segments are tried in vertex order and the routine exits on the first one that answers,
        ' so a line crossing the polyline several times reports only the lowest-index segment.
        For i = 0 To pol.NumVertici - 2
            ia = IntersecaSegmentoRetta(pol.Vertice(i), _
                                                pol.Vertice(i + 1), r, dir, pi1)
            If ia = 1 Then
                pi = pi1
                ii = i
                Exit Sub
            ElseIf ia = 2 Then
                pi = pol.Vertice(i)
                ii = i
                Exit Sub
            End If
        Next i
        ' Fallback when no segment answered. The first vertex is treated as the end at or below
        ' zr, the last as the end at or above it. For example, vertices (0,10) and (2,0) with zr =
        ' 12 give pi = (0,12) and ii = -1.
        pi.y = zr
        If zr >= pol.Vertice(0).y Then
            pi.x = pol.Vertice(0).x
            ii = -1
        ElseIf zr <= pol.Vertice(pol.NumVertici - 1).y Then
            pi.x = pol.Vertice(pol.NumVertici - 1).x
            ii = -2
        End If
    End Sub

    ''' <summary>
    ''' Builds a closed polygon from the polyline. It walks the vertices forward, then walks them
    ''' back shifted by -ESG1_riv_spess in x, which gives a band of that horizontal width on the
    ''' negative-x side. Because the offset is horizontal, the band is thinner than ESG1_riv_spess
    ''' measured square to a sloping segment.
    ''' </summary>
    Public Function CalcolaPolRiv() As G2dPoligono
        Dim i As Integer
        Dim pol As New G2dPolilinea

        pol = (CalcolaPolilineaValle_(False)).Clone

        Dim polclo As New G2dPoligono
        For i = 0 To pol.NumVertici - 1
            polclo.Aggiungi(pol.Vertice(i))
        Next i
        ' Joins the original last vertex to its shifted copy. The reverse loop below adds the same
        ' shifted point again straight away, so the polygon holds it twice in a row until the
        ' clean-up below.
        polclo.Aggiungi(pol.Vertice(pol.NumVertici - 1).Traslato(-ESG1_riv_spess, 0))
        ' Example with vertices (0,0),(1,5) and ESG1_riv_spess = 0.3:
        ' (0,0),(1,5),(0.7,5),(0.7,5),(-0.3,0), then the closing (0,0).
        For i = pol.NumVertici - 1 To 0 Step -1
            polclo.Aggiungi(pol.Vertice(i).Traslato(-ESG1_riv_spess, 0))
        Next i

        ' Repeats the first vertex so the outline returns explicitly to its start.
        polclo.Aggiungi(pol.Vertice(0))

        ' Removes the doubled shifted vertex made at the turn. It also removes any repeats that
        ' were already in the source polyline.
        polclo.EliminaVerticiConsecutiviUguali(1)

        CalcolaPolRiv = polclo

    End Function
    ''' <summary>
    ''' Resolves the selector TRF1_ptAncrg_V into a point and stores it in TRF1_ptAncrg_V_v. The
    ''' other three SalvaPtAnc_ routines repeat this table and differ only in the selector read and
    ''' the field written.
    ''' </summary>
    Public Sub SalvaPtAnc_V_v()
        Dim pta As New G2dPunto

        ' The first four cases do not follow the routine numbers: 0→dis_punto_mur_2_, 1→_3_,
        ' 2→_0_, 3→_1_. Any selector value outside 0..7 leaves the target field as it was.
        Select Case TRF1_ptAncrg_V
            Case 0
                TRF1_ptAncrg_V_v = dis_punto_mur_2_()
            Case 1
                TRF1_ptAncrg_V_v = dis_punto_mur_3_()
            Case 2
                TRF1_ptAncrg_V_v = dis_punto_mur_0_()
            Case 3
                TRF1_ptAncrg_V_v = dis_punto_mur_1_()
            Case 4
                ' Cases 4 to 7 read row selector-3 of cp2_cx/cp2_cz at column 0, with cx as x and
                ' cz as y. For example, selector 6 gives (cp2_cx(3,0), cp2_cz(3,0)).
                pta = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                TRF1_ptAncrg_V_v = pta
            Case 5
                pta = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                TRF1_ptAncrg_V_v = pta
            Case 6
                pta = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                TRF1_ptAncrg_V_v = pta
            Case 7
                pta = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                TRF1_ptAncrg_V_v = pta
        End Select
    End Sub
    ''' <summary>
    ''' Uses the same selector and table as SalvaPtAnc_V_v but stores the point in TRF1_ptAncrg_V_n,
    ''' so each of the two slots changes only when its own routine is called.
    ''' </summary>
    Public Sub SalvaPtAnc_V_n()
        Dim pta As New G2dPunto

        Select Case TRF1_ptAncrg_V
            Case 0
                TRF1_ptAncrg_V_n = dis_punto_mur_2_()
            Case 1
                TRF1_ptAncrg_V_n = dis_punto_mur_3_()
            Case 2
                TRF1_ptAncrg_V_n = dis_punto_mur_0_()
            Case 3
                TRF1_ptAncrg_V_n = dis_punto_mur_1_()
            Case 4
                pta = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                TRF1_ptAncrg_V_n = pta
            Case 5
                pta = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                TRF1_ptAncrg_V_n = pta
            Case 6
                pta = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                TRF1_ptAncrg_V_n = pta
            Case 7
                pta = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                TRF1_ptAncrg_V_n = pta
        End Select
    End Sub
    ''' <summary>
    ''' Same table, driven by TRF1_ptAncrg_M and stored in TRF1_ptAncrg_M_v.
    ''' </summary>
    Public Sub SalvaPtAnc_M_v()
        Dim pta As New G2dPunto

        Select Case TRF1_ptAncrg_M
            Case 0
                TRF1_ptAncrg_M_v = dis_punto_mur_2_()
            Case 1
                TRF1_ptAncrg_M_v = dis_punto_mur_3_()
            Case 2
                TRF1_ptAncrg_M_v = dis_punto_mur_0_()
            Case 3
                TRF1_ptAncrg_M_v = dis_punto_mur_1_()
            Case 4
                pta = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                TRF1_ptAncrg_M_v = pta
            Case 5
                pta = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                TRF1_ptAncrg_M_v = pta
            Case 6
                pta = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                TRF1_ptAncrg_M_v = pta
            Case 7
                pta = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                TRF1_ptAncrg_M_v = pta
        End Select
    End Sub
    ''' <summary>
    ''' Same table, driven by TRF1_ptAncrg_M and stored in TRF1_ptAncrg_M_n.
    ''' </summary>
    Public Sub SalvaPtAnc_M_n()
        Dim pta As New G2dPunto

        Select Case TRF1_ptAncrg_M
            Case 0
                TRF1_ptAncrg_M_n = dis_punto_mur_2_()
            Case 1
                TRF1_ptAncrg_M_n = dis_punto_mur_3_()
            Case 2
                TRF1_ptAncrg_M_n = dis_punto_mur_0_()
            Case 3
                TRF1_ptAncrg_M_n = dis_punto_mur_1_()
            Case 4
                pta = New G2dPunto(cp2_cx(1, 0), cp2_cz(1, 0))
                TRF1_ptAncrg_M_n = pta
            Case 5
                pta = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
                TRF1_ptAncrg_M_n = pta
            Case 6
                pta = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
                TRF1_ptAncrg_M_n = pta
            Case 7
                pta = New G2dPunto(cp2_cx(4, 0), cp2_cz(4, 0))
                TRF1_ptAncrg_M_n = pta
        End Select
    End Sub

    ''' <summary>
    ''' Returns True as soon as one of the first TRF1_str_num layer pointers, or an enabled zone
    ''' pointer, equals iter.
    ''' </summary>
    Public Function TerrenoInUso_(ByVal iter As Integer) As Boolean
        Dim ist As Integer

        For ist = 0 To TRF1_str_num - 1
            If TRF1_str_punter(ist) = iter Then
                TerrenoInUso_ = True
                Exit Function
            End If
        Next ist

        ' A zone pointer counts only while its zone flag is on, so a disabled zone that still
        ' holds iter does not make the terrain in use.
        If TRF1_zona1_si AndAlso TRF1_zona1_punter = iter Then
            TerrenoInUso_ = True
            Exit Function
        End If

        If TRF1_zona2_si AndAlso TRF1_zona2_punter = iter Then
            TerrenoInUso_ = True
            Exit Function
        End If

        TerrenoInUso_ = False

    End Function
    ''' <summary>
    ''' Keeps the pointers consistent after terrain entry iter is taken out of the list. Pointers
    ''' equal to iter fall back to 0, and higher ones move down by one. For example, with iter = 2,
    ''' pointers 1, 2 and 3 become 1, 0 and 2.
    ''' </summary>
    Public Sub RiassegnaTerrenoAgliStrati(ByVal iter As Integer)
        Dim ist As Integer

        For ist = 0 To TRF1_str_num - 1
            If TRF1_str_punter(ist) = iter Then
                TRF1_str_punter(ist) = 0
            ElseIf TRF1_str_punter(ist) > iter Then
                TRF1_str_punter(ist) = TRF1_str_punter(ist) - 1
            End If
        Next ist

        ' Unlike TerrenoInUso_, the zones are renumbered whether or not their flags are on, so a
        ' zone switched back on later still points at the right entry.
        If TRF1_zona1_punter = iter Then
            TRF1_zona1_punter = 0
        ElseIf TRF1_zona1_punter > iter Then
            TRF1_zona1_punter = TRF1_zona1_punter - 1
        End If

        If TRF1_zona2_punter = iter Then
            TRF1_zona2_punter = 0
        ElseIf TRF1_zona2_punter > iter Then
            TRF1_zona2_punter = TRF1_zona2_punter - 1
        End If

    End Sub

    ''' <summary>
    ''' Loads fixed default properties for stone-and-mortar masonry into the EC set or, for any
    ''' other norm value, the NTC set. Both branches hold identical numbers, so a changed default
    ''' must be edited in both.
    ''' </summary>
    Public Sub AssegnaValoriMuratura(ByVal nu As NormativaUsata)
        If nu = NormativaUsata.EC Then
            ' lin_txt_ receives the Italian, English and French texts plus the current language
            ' code from g_dp.CodiceLingua.
            MAT1_EC_pie_descr = lin_txt_("Pietrame e malta", _
            "Manufactured stone with mortar", "Pierre et mortier", g_dp.CodiceLingua)
            MAT1_EC_pie_fk = 15
            MAT1_EC_pie_sfrt = 0
            MAT1_EC_pie_fvk0i = 0.5
            MAT1_EC_pie_mui = 0.4
            MAT1_EC_pie_tau0i = 0.2
            MAT1_EC_pie_fvk0e = 0
            MAT1_EC_pie_usae = 1
            MAT1_EC_pie_mue = 0.4
            MAT1_EC_pie_E = 15000
            MAT1_EC_pie_gamma = 0.0025
            MAT1_EC_pie_gammaM = 3
            MAT1_EC_pie_gammaMs = 2
        Else
            MAT1_NTC_pie_descr = lin_txt_("Pietrame e malta", _
            "Manufactured stone with mortar", "Pierre et mortier", g_dp.CodiceLingua)
            MAT1_NTC_pie_fk = 15
            MAT1_NTC_pie_sfrt = 0
            MAT1_NTC_pie_fvk0i = 0.5
            MAT1_NTC_pie_mui = 0.4
            MAT1_NTC_pie_tau0i = 0.2
            MAT1_NTC_pie_fvk0e = 0
            MAT1_NTC_pie_usae = 1
            MAT1_NTC_pie_mue = 0.4
            MAT1_NTC_pie_E = 15000
            MAT1_NTC_pie_gamma = 0.0025
            MAT1_NTC_pie_gammaM = 3
            MAT1_NTC_pie_gammaMs = 2
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as AssegnaValoriMuratura for the natural-stone foundation material held in the
    ''' _fnd fields. Both branches again carry identical values.
    ''' </summary>
    Public Sub AssegnaValoriMuratura_fnd(ByVal nu As NormativaUsata)
        If nu = NormativaUsata.EC Then
            MAT1_EC_pie_descr_fnd = lin_txt_("Pietre naturali", _
            "Natural stone", "Mur en pierre seche", g_dp.CodiceLingua)
            MAT1_EC_pie_fk_fnd = 75.0
            MAT1_EC_pie_fvk0_fnd = 1.5
            MAT1_EC_pie_mu_fnd = 0.4
            MAT1_EC_pie_E_fnd = 75000
            MAT1_EC_pie_gamma_fnd = 0.0026
            MAT1_EC_pie_gammaM_fnd = 3
            MAT1_EC_pie_gammaMs_fnd = 2
        Else
            MAT1_NTC_pie_descr_fnd = lin_txt_("Pietre naturali", _
            "Natural stone", "Mur en pierre seche", g_dp.CodiceLingua)
            MAT1_NTC_pie_fk_fnd = 75.0
            MAT1_NTC_pie_fvk0_fnd = 1.5
            MAT1_NTC_pie_mu_fnd = 0.4
            MAT1_NTC_pie_E_fnd = 75000
            MAT1_NTC_pie_gamma_fnd = 0.0026
            MAT1_NTC_pie_gammaM_fnd = 3
            MAT1_NTC_pie_gammaMs_fnd = 2
        End If
    End Sub

    ''' <summary>
    ''' Maps a list position 0..17 to the concrete class, ascending by strength. It is the inverse
    ''' of ConvertiIndiceClsDaNTC, so converting n there and back gives n for every n in 0..17.
    ''' </summary>
    Public Function ConvertiIndiceClsANTC(ByVal indCls As Integer) As ClasseCLS
        Select Case indCls
            Case 0
                ConvertiIndiceClsANTC = ClasseCLS.Nessuna
            Case 1
                ConvertiIndiceClsANTC = ClasseCLS.C8_10
            Case 2
                ConvertiIndiceClsANTC = ClasseCLS.C12_15
            Case 3
                ConvertiIndiceClsANTC = ClasseCLS.C16_20
            Case 4
                ConvertiIndiceClsANTC = ClasseCLS.C20_25
            Case 5
                ConvertiIndiceClsANTC = ClasseCLS.C25_30
            Case 6
                ConvertiIndiceClsANTC = ClasseCLS.C28_35
            Case 7
                ConvertiIndiceClsANTC = ClasseCLS.C30_37
            Case 8
                ConvertiIndiceClsANTC = ClasseCLS.C32_40
            Case 9
                ConvertiIndiceClsANTC = ClasseCLS.C35_45
            Case 10
                ConvertiIndiceClsANTC = ClasseCLS.C40_50
            Case 11
                ConvertiIndiceClsANTC = ClasseCLS.C45_55
            Case 12
                ConvertiIndiceClsANTC = ClasseCLS.C50_60
            Case 13
                ConvertiIndiceClsANTC = ClasseCLS.C55_67
            Case 14
                ConvertiIndiceClsANTC = ClasseCLS.C60_75
            Case 15
                ConvertiIndiceClsANTC = ClasseCLS.C70_85
            Case 16
                ConvertiIndiceClsANTC = ClasseCLS.C80_95
            Case 17
                ConvertiIndiceClsANTC = ClasseCLS.C90_105
            ' Out-of-range or negative indices give Nessuna, which CalcolaValoriCls treats as a
            ' custom class.
            Case Else
                ConvertiIndiceClsANTC = ClasseCLS.Nessuna
        End Select
    End Function
    ''' <summary>
    ''' Inverse of ConvertiIndiceClsANTC, and unknown classes map to 0. AssegnaValoriCls uses it to
    ''' store the NTC list position in MAT1_NTC_cls_tipoCls.
    ''' </summary>
    Public Function ConvertiIndiceClsDaNTC(ByVal indCls As ClasseCLS) As Integer
        Select Case indCls
            Case ClasseCLS.Nessuna
                ConvertiIndiceClsDaNTC = 0
            Case ClasseCLS.C8_10
                ConvertiIndiceClsDaNTC = 1
            Case ClasseCLS.C12_15
                ConvertiIndiceClsDaNTC = 2
            Case ClasseCLS.C16_20
                ConvertiIndiceClsDaNTC = 3
            Case ClasseCLS.C20_25
                ConvertiIndiceClsDaNTC = 4
            Case ClasseCLS.C25_30
                ConvertiIndiceClsDaNTC = 5
            Case ClasseCLS.C28_35
                ConvertiIndiceClsDaNTC = 6
            Case ClasseCLS.C30_37
                ConvertiIndiceClsDaNTC = 7
            Case ClasseCLS.C32_40
                ConvertiIndiceClsDaNTC = 8
            Case ClasseCLS.C35_45
                ConvertiIndiceClsDaNTC = 9
            Case ClasseCLS.C40_50
                ConvertiIndiceClsDaNTC = 10
            Case ClasseCLS.C45_55
                ConvertiIndiceClsDaNTC = 11
            Case ClasseCLS.C50_60
                ConvertiIndiceClsDaNTC = 12
            Case ClasseCLS.C55_67
                ConvertiIndiceClsDaNTC = 13
            Case ClasseCLS.C60_75
                ConvertiIndiceClsDaNTC = 14
            Case ClasseCLS.C70_85
                ConvertiIndiceClsDaNTC = 15
            Case ClasseCLS.C80_95
                ConvertiIndiceClsDaNTC = 16
            Case ClasseCLS.C90_105
                ConvertiIndiceClsDaNTC = 17
            Case Else
                ConvertiIndiceClsDaNTC = 0
        End Select
    End Function

    ''' <summary>
    ''' Bar-class counterpart of the concrete pair: 0, 1 and 2 map to Nessuna, B450A and B450C,
    ''' anything else maps to Nessuna, and ConvertiIndiceBarreDaNTC reverses it.
    ''' </summary>
    Public Function ConvertiIndiceBarreANTC(ByVal indBar As Integer) As ClasseBar
        Select Case indBar
            Case 0
                ConvertiIndiceBarreANTC = ClasseBar.Nessuna
            Case 1
                ConvertiIndiceBarreANTC = ClasseBar.B450A
            Case 2
                ConvertiIndiceBarreANTC = ClasseBar.B450C
            Case Else
                ConvertiIndiceBarreANTC = ClasseBar.Nessuna
        End Select
    End Function
    Public Function ConvertiIndiceBarreDaNTC(ByVal indBar As ClasseBar) As Integer
        Select Case indBar
            Case ClasseBar.Nessuna
                ConvertiIndiceBarreDaNTC = 0
            Case ClasseBar.B450A
                ConvertiIndiceBarreDaNTC = 1
            Case ClasseBar.B450C
                ConvertiIndiceBarreDaNTC = 2
            Case Else
                ConvertiIndiceBarreDaNTC = 0
        End Select
    End Function

    ''' <summary>
    ''' Steel-class pair with positions 0..7. Values outside that range map to Nessuna one way and
    ''' to 0 the other way.
    ''' </summary>
    Public Function ConvertiIndiceAcciaioANTC(ByVal indAcc As Integer) As ClasseAcc
        Select Case indAcc
            Case 0
                ConvertiIndiceAcciaioANTC = ClasseAcc.Nessuna
            Case 1
                ConvertiIndiceAcciaioANTC = ClasseAcc.FeB22k
            Case 2
                ConvertiIndiceAcciaioANTC = ClasseAcc.FeB32k
            Case 3
                ConvertiIndiceAcciaioANTC = ClasseAcc.FeB38k
            Case 4
                ConvertiIndiceAcciaioANTC = ClasseAcc.FeB44k
            Case 5
                ConvertiIndiceAcciaioANTC = ClasseAcc.B450A
            Case 6
                ConvertiIndiceAcciaioANTC = ClasseAcc.B450C
            Case 7
                ConvertiIndiceAcciaioANTC = ClasseAcc.B500C
            Case Else
                ConvertiIndiceAcciaioANTC = ClasseAcc.Nessuna
        End Select
    End Function
    Public Function ConvertiIndiceAcciaioDaNTC(ByVal indAcc As ClasseAcc) As Integer
        Select Case indAcc
            Case ClasseAcc.Nessuna
                ConvertiIndiceAcciaioDaNTC = 0
            Case ClasseAcc.FeB22k
                ConvertiIndiceAcciaioDaNTC = 1
            Case ClasseAcc.FeB32k
                ConvertiIndiceAcciaioDaNTC = 2
            Case ClasseAcc.FeB38k
                ConvertiIndiceAcciaioDaNTC = 3
            Case ClasseAcc.FeB44k
                ConvertiIndiceAcciaioDaNTC = 4
            Case ClasseAcc.B450A
                ConvertiIndiceAcciaioDaNTC = 5
            Case ClasseAcc.B450C
                ConvertiIndiceAcciaioDaNTC = 6
            Case ClasseAcc.B500C
                ConvertiIndiceAcciaioDaNTC = 7
            Case Else
                ConvertiIndiceAcciaioDaNTC = 0
        End Select
    End Function

    ''' <summary>
    ''' This numbering is not the list index used by ConvertiIndiceClsDaNTC. C28_35 and C32_40 sit
    ''' at 16 and 17 (p_calsez's 15 and 16 once the callers take 1 off) instead of between C25_30
    ''' and C35_45, so the two indices must not be interchanged.
    ''' </summary>
    Public Function ConvertiIndiceClsPerPCalsez(ByVal indCls As ClasseCLS) As Integer
        ' For example, C30_37 gives 6 here but 7 from ConvertiIndiceClsDaNTC, and C28_35 gives 16
        ' here but 6 there.
        Select Case indCls
            Case ClasseCLS.Nessuna
                ConvertiIndiceClsPerPCalsez = 0
            Case ClasseCLS.C8_10
                ConvertiIndiceClsPerPCalsez = 1
            Case ClasseCLS.C12_15
                ConvertiIndiceClsPerPCalsez = 2
            Case ClasseCLS.C16_20
                ConvertiIndiceClsPerPCalsez = 3
            Case ClasseCLS.C20_25
                ConvertiIndiceClsPerPCalsez = 4
            Case ClasseCLS.C25_30
                ConvertiIndiceClsPerPCalsez = 5
            Case ClasseCLS.C28_35
                ConvertiIndiceClsPerPCalsez = 16
            Case ClasseCLS.C30_37
                ConvertiIndiceClsPerPCalsez = 6
            Case ClasseCLS.C32_40
                ConvertiIndiceClsPerPCalsez = 17
            Case ClasseCLS.C35_45
                ConvertiIndiceClsPerPCalsez = 7
            Case ClasseCLS.C40_50
                ConvertiIndiceClsPerPCalsez = 8
            Case ClasseCLS.C45_55
                ConvertiIndiceClsPerPCalsez = 9
            Case ClasseCLS.C50_60
                ConvertiIndiceClsPerPCalsez = 10
            Case ClasseCLS.C55_67
                ConvertiIndiceClsPerPCalsez = 11
            Case ClasseCLS.C60_75
                ConvertiIndiceClsPerPCalsez = 12
            Case ClasseCLS.C70_85
                ConvertiIndiceClsPerPCalsez = 13
            Case ClasseCLS.C80_95
                ConvertiIndiceClsPerPCalsez = 14
            Case ClasseCLS.C90_105
                ConvertiIndiceClsPerPCalsez = 15
            Case Else
                ConvertiIndiceClsPerPCalsez = 0
        End Select
    End Function
    ''' <summary>
    ''' For every bar class it handles, it returns the same numbers as ConvertiIndiceBarreDaNTC.
    ''' </summary>
    Public Function ConvertiIndiceBarrePerPCalsez(ByVal indBar As ClasseBar) As Integer
        Select Case indBar
            Case ClasseBar.Nessuna
                ConvertiIndiceBarrePerPCalsez = 0
            Case ClasseBar.B450A
                ConvertiIndiceBarrePerPCalsez = 1
            Case ClasseBar.B450C
                ConvertiIndiceBarrePerPCalsez = 2
            Case Else
                ConvertiIndiceBarrePerPCalsez = 0
        End Select
    End Function

    ''' <summary>
    ''' Fills the concrete properties of the active norm's set from a class index. With a real
    ''' class, every value comes from the norm library. With Nessuna, the user's own fck, gammac and
    ''' alfacc are kept and only fcd is recomputed.
    ''' </summary>
    Public Sub CalcolaValoriCls(ByVal indCls As Integer)
        If NOR_nor = NormativaUsata.EC Then
            Dim cls As MideVan.NorEC2p1v2010.ClasseCLS
            ' The EC branch casts the index straight to the EC enum instead of going through
            ' ConvertiIndiceClsANTC, so the index must equal that enum's underlying value.
            cls = CType(indCls, MideVan.NorEC2p1v2010.ClasseCLS)
            ' Custom class: tipoCls is reset to 0, and fcd is derived from whatever fck, gammac
            ' and alfacc the set already holds.
            If cls = MideVan.NorEC2p1v2010.ClasseCLS.Nessuna Then
                MAT1_EC_cls_tipoCls = 0
                MAT1_EC_cls_fcd = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, MAT1_EC_cls_alfacc)
            Else
                MAT1_EC_cls_tipoCls = cls
                MAT1_EC_cls_fck = MideVan.NorEC2p1v2010.ClsFck(cls)
                MAT1_EC_cls_descr = MideVan.NorEC2p1v2010.ClsNome(cls)
                MAT1_EC_cls_gamma = 0.0025
                MAT1_EC_cls_gammac = 1.5
                ' Order matters here: E, epsilonC2 and epsilonCu2 are derived from the fck just
                ' assigned, and fcd comes last because it needs fck, gammac and alfacc.
                MAT1_EC_cls_E = MideVan.NorEC2p1v2010.ClsE(MAT1_EC_cls_fck)
                MAT1_EC_cls_alfacc = MideVan.NorEC2p1v2010.ClsAlfacc
                MAT1_EC_cls_epsilonC2 = MideVan.NorEC2p1v2010.ClsEpsc2(MAT1_EC_cls_fck)
                MAT1_EC_cls_epsilonCu2 = MideVan.NorEC2p1v2010.ClsEpscu2(MAT1_EC_cls_fck)
                MAT1_EC_cls_fcd = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, MAT1_EC_cls_alfacc)
            End If
        Else
            Dim cls As MideVan.NorNTC17gen18.ClasseCLS
            ' The NTC index goes through the list mapping, so any index outside 0..17 falls into
            ' the custom path below.
            cls = ConvertiIndiceClsANTC(indCls)
            If cls = MideVan.NorNTC17gen18.ClasseCLS.Nessuna Then
                MAT1_NTC_cls_tipoCls = 0
                MAT1_NTC_cls_fcd = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, MAT1_NTC_cls_alfacc)
            Else
                ' The NTC set stores the list index itself, while the EC set stores the enum value
                ' cls.
                MAT1_NTC_cls_tipoCls = indCls
                MAT1_NTC_cls_fck = MideVan.NorNTC17gen18.ClsFck(cls)
                MAT1_NTC_cls_descr = MideVan.NorNTC17gen18.ClsNome(cls)
                MAT1_NTC_cls_gamma = 0.0025
                MAT1_NTC_cls_gammac = 1.5
                MAT1_NTC_cls_E = MideVan.NorNTC17gen18.ClsEcm(MAT1_NTC_cls_fck)
                MAT1_NTC_cls_alfacc = MideVan.NorNTC17gen18.ClsAlfacc
                MAT1_NTC_cls_epsilonC2 = MideVan.NorNTC17gen18.ClsEpsc2(MAT1_NTC_cls_fck)
                MAT1_NTC_cls_epsilonCu2 = MideVan.NorNTC17gen18.ClsEpscu(MAT1_NTC_cls_fck)
                MAT1_NTC_cls_fcd = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, MAT1_NTC_cls_alfacc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies a complete concrete record into the EC or NTC set. The record is always the NTC
    ''' DatiCls type, and its Epscu goes into epsilonCu2 for both norms.
    ''' </summary>
    Public Sub AssegnaValoriCls(ByVal nu As NormativaUsata, ByVal dm As MideVan.NorNTC17gen18.DatiCls)
        If nu = NormativaUsata.EC Then
            ' The EC set is always marked as custom with tipoCls = 0, whatever class dm carries.
            MAT1_EC_cls_tipoCls = 0
            MAT1_EC_cls_fck = dm.Fck
            MAT1_EC_cls_descr = dm.Nome
            MAT1_EC_cls_gamma = dm.PesoVol
            MAT1_EC_cls_gammac = dm.Gammac
            ' fcd is taken from the record as stored, not recomputed from fck, gammac and alfacc.
            MAT1_EC_cls_fcd = dm.Fcd
            MAT1_EC_cls_E = dm.Ecm
            MAT1_EC_cls_alfacc = dm.Alfacc
            MAT1_EC_cls_epsilonC2 = dm.Epsc2
            MAT1_EC_cls_epsilonCu2 = dm.Epscu
        Else
            ' The NTC set records the list position of dm.Classe, which is 0 when the class is not
            ' in the table.
            MAT1_NTC_cls_tipoCls = ConvertiIndiceClsDaNTC(dm.Classe)
            MAT1_NTC_cls_fck = dm.Fck
            MAT1_NTC_cls_descr = dm.Nome
            MAT1_NTC_cls_gamma = dm.PesoVol
            MAT1_NTC_cls_gammac = dm.Gammac
            MAT1_NTC_cls_fcd = dm.Fcd
            MAT1_NTC_cls_E = dm.Ecm
            MAT1_NTC_cls_alfacc = dm.Alfacc
            MAT1_NTC_cls_epsilonC2 = dm.Epsc2
            MAT1_NTC_cls_epsilonCu2 = dm.Epscu
        End If
    End Sub

End Module
