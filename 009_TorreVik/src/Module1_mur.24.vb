Imports System
Imports System.Math
Imports MideVan
Imports MideVan.G2d

Partial Module Module1_mur

    '   ================================================================================================================
    '   Dati 
    '   ================================================================================================================

    '   ================================   Carichi   ================================================================
    '   Pressione variabile

    '   Sisma


    '   Dati Sisma

    '       coeff. terremo relativi allo SLU ( Norm. NTC 2008 punto 7.11.6.2.1 )   Usati per analisi Sisma viabilita

    '       coeff. terremo relativi allo SLE Non utilizzati

    '       coeff. terremo relativi allo SLU ( Norm. NTC 2008 punto 7.11.5.3.1 )   Usati per analisi Sisma rilevati

    '       coeff. terremo relativi allo SLU ( Norm. NTC 2008 punto 7.11.5.3.2 )   Usati per analisi Sisma sovrastrutture

    '       coeff. terremo relativi allo SLE ( Norm. NTC 2008 punto 7.11.3.2 )   Usati per analisi Sisma sovrastrutture

    '       coeff. terremo relativi allo SLU ( Norm. EC.8 )   Usati per analisi Sisma viabilita

    '       coeff. terremo relativi allo SLU ( Norm. EC.8 )   Usati per analisi Sisma sovrastrutture


    '   ================================================================================================================
    '   Terreno  
    '   ================================================================================================================

    '----------------------------------------------------
    '   STABILIZZAZIONE TERRENO MINORE/RINFORZO TERRENO 
    '----------------------------------------------------

    '   Centri rotazione

    '   Conci senza acqua


    '   TEMPORANEE PER CONTROLLO



    '   ================================================================================================================
    '   Pressioni --------------------------------------------------------------------------------
    '   ================================================================================================================
#Region "Pressioni"

    ''' <summary>
    ''' Sums the weighted soil column between level 0 and the cut level qm, then scales it by the
    ''' horizontal seismic coefficient. Levels below ground are negative, so the column height is
    ''' -qm.
    ''' </summary>
    Function CalcolaSvpSism_Wood(ByVal ic As Integer) As Double
        ' Produce sisma da sovracc permanenti ===========================================
        Dim qm As Double            ' Quota strato monte
        Dim svp As Double           ' sovraccarico permanente
        Dim ssv As Double           ' punto per sisma
        Dim Kh As Double
        Dim Kv As Double

        ' qm is expected to be below 0; every height term below is measured down to this level.
        qm = cp2_cz(2, 0)       '   Quota taglio con palificata
        svp = 0

        ' Type 0 falls to the last branch of SismaKhCaso, which is neither the overturning nor the
        ' surcharge coefficients. It returns 0 for a case without seismic forces, and then the
        ' whole result is 0.
        Kh = SismaKhCaso(ic, 0)
        Kv = SismaKvCaso(ic, 0)

        'Kh e Kv sovrastrutture terrapieni
        'Provenienti da pesi propri delle sovrastrutture ( NTC 2008 punto 7.11.6.2.1 ) o EC.8 


        If TRF1_zona1_si Then       'Se PRESENTI

            'verifica se terrapieni sommersi

            If TRF1_fld_si Then

                'se falda maggiore di quota muro 
                If TRF1_fld_h_M > qm And 0 > TRF1_fld_h_M Then
                    '   terrapieno
                    svp = svp + (-TRF1_fld_h_M * TRF1_ter_g_d(TRF1_zona1_punter) * CAS1_cM_terC(ic))

                    '   terrapieno sommerso 
                    svp = svp + (TRF1_fld_h_M - qm) * ((TRF1_ter_g_s(TRF1_zona1_punter) - TRF1_ter_g_d(TRF1_zona1_punter)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(TRF1_zona1_punter) * CAS1_cM_terC(ic))

                    'se falda tra quota muro e 0
                ElseIf TRF1_fld_h_M >= 0 Then
                    '   terrapieno sommerso 
                    svp = svp + (-qm) * ((TRF1_ter_g_s(TRF1_zona1_punter) - TRF1_ter_g_d(TRF1_zona1_punter)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(TRF1_zona1_punter) * CAS1_cM_terC(ic))
                Else
                    '   terrapieno sopra falda 
                    svp = svp + (-qm) * TRF1_ter_g_d(TRF1_zona1_punter) * CAS1_cM_terC(ic)
                End If

            Else
                '   Terrapieno senza acqua
                '   terrapieno
                svp = svp + (-qm) * (TRF1_ter_g_d(TRF1_zona1_punter)) * CAS1_cM_terC(ic)

            End If

        Else
            '   Calcola stratigrafia a monte

            '   Ciclo su strati
            For s As Integer = 0 To TRF1_str_num - 1
                ' The last layer has no base entry, so it is taken down to qm. Every other layer
                ' ends at the top of the next one, s + 1.
                If s = TRF1_str_num - 1 Then
                    'Stato affiorante
                    If TRF1_str_h(s) < qm Then Exit For 'strato sotto quota valuta
                    '   Puntatore strato 
                    Dim iz As Integer
                    iz = TRF1_str_punter(s)
                    If TRF1_fld_si Then
                        '   strato colonna sopraquota falda monte
                        If TRF1_fld_h_M > qm And TRF1_str_h(s) > TRF1_fld_h_M Then
                            '   terrapieno
                            svp = svp + (TRF1_str_h(s) - TRF1_fld_h_M) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)

                            '   terrapieno sommerso 
                            svp += (TRF1_fld_h_M - qm) *
                               ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))

                            'se falda tra quota muro e sotto al inizio dello strato
                        ElseIf TRF1_fld_h_M >= TRF1_str_h(s) Then
                            '   terrapieno sommerso 
                            svp = svp + (TRF1_str_h(s) - qm) * ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))

                        Else
                            '   terrapieno sopra falda 
                            svp = svp + (TRF1_str_h(s) - qm) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)

                        End If
                    Else
                        svp = svp + (TRF1_str_h(s) - qm) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)


                    End If

                Else
                    If TRF1_str_h(s) < qm Then Exit For 'strato sotto quota valuta
                    '   Puntatore strato 
                    Dim iz As Integer
                    iz = TRF1_str_punter(s)

                    ' Se Base sopra quota muro
                    If TRF1_str_h(s + 1) >= qm Then
                        If TRF1_fld_si Then
                            'se falda maggiore della base dello strato 
                            If TRF1_fld_h_M <= TRF1_str_h(s) And TRF1_fld_h_M > TRF1_str_h(s + 1) Then
                                '   terrapieno
                                svp = svp + (TRF1_str_h(s) - TRF1_fld_h_M) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)

                                '   terrapieno sommerso 
                                svp = svp + (TRF1_fld_h_M - TRF1_str_h(s + 1)) * ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))

                            ElseIf TRF1_fld_h_M > TRF1_str_h(s) Then
                                '   terrapieno sommerso 
                                svp = svp + (TRF1_str_h(s) - TRF1_str_h(s + 1)) * ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))

                            Else
                                svp = svp + (TRF1_str_h(s) - TRF1_str_h(s + 1)) * TRF1_ter_g_d(iz) * CAS1_cM_terC(ic)
                            End If
                        Else
                            svp = svp + (TRF1_str_h(s) - TRF1_str_h(s + 1)) * TRF1_ter_g_d(iz) * CAS1_cM_terC(ic)
                        End If
                        'Se Base sotto muro

                    Else
                        If TRF1_fld_si Then

                            'se falda maggiore di quota muro 
                            'se falda minore della sommita dello strato 
                            If TRF1_fld_h_M > qm And TRF1_fld_h_M < TRF1_str_h(s) Then
                                '   terrapieno
                                svp = svp + (TRF1_str_h(s) - TRF1_fld_h_M) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)

                                '   terrapieno sommerso 
                                svp = svp + (TRF1_fld_h_M - qm) * ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))

                                'se falda sopra l'inizio dello strato
                            ElseIf TRF1_fld_h_M > qm Then
                                '   terrapieno sommerso 
                                svp = svp + (TRF1_str_h(s) - qm) * ((TRF1_ter_g_s(iz) - TRF1_ter_g_d(iz)) * CAS1_cM_fldC(ic) + TRF1_ter_g_d(iz) * CAS1_cM_terC(ic))
                            Else
                                svp = svp + (TRF1_str_h(s) - qm) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)
                            End If
                        Else
                            svp = svp + (TRF1_str_h(s) - qm) * (TRF1_ter_g_d(iz)) * CAS1_cM_terC(ic)

                        End If

                    End If
                End If
            Next s
        End If


        ' Dividing by -qm here and multiplying by -qm on the next line cancel out, so ssv is just
        ' Kh times the summed weight. For example, a sum of 25.4 with Kh 0.1 gives 2.54. qm must
        ' not be zero, or the Double division gives NaN or infinity.
        svp = -svp / qm
        ssv = Kh * svp * -qm

        CalcolaSvpSism_Wood = ssv

    End Function
    '   Rituisce la pressione orizzontale della falda alla quota data applicando coef combinazione
    Function CalcolaPressioneFaldaDaQuota_(ByVal zq As Double, ByVal ic As Integer) As Double
        ' Returns 0 above the water, when there is no water, or above the first vertex of the wall
        ' profile. The order of these tests does not change the result. For example, 2 below the
        ' water level with a coefficient of 1 gives 2 * 9.81 / 10000 = 0.001962.
        Dim ph As Double

        If zq > TRF1_fld_h_M Then
            ph = 0
        ElseIf Not TRF1_fld_si Then
            ph = 0
        ElseIf zq > poldb_prfM_muro.Vertice(0).y Then
            ph = 0
        Else
            ph = (TRF1_fld_h_M - zq) * 9.81 / 10000 * CAS1_cM_fldC(ic)

        End If
        CalcolaPressioneFaldaDaQuota_ = ph

    End Function


    '   Rituisce La sotto pressione NEL PUNTO psot
    Function CalcolaSottoPressione(ByVal x As Double, ByVal ic As Integer) As Double

        ' Uplift varies linearly from the point in row 3 of cp2 to the point in row 2, and is 0
        ' outside that span. It also needs pm.x < pb.x: if pm.x > pb.x, every x fails one of the
        ' first two tests.
        Dim psot As Double
        Dim ph1 As Double
        Dim ph2 As Double
        Dim q1 As Double
        Dim q2 As Double

        If Not TRF1_fld_si Then
            psot = 0

        Else

            Dim pb As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))      '   coord pallo (minimo)

            Dim pm As New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))      '   coord micropali (monte)

            If x < pm.x Then
                psot = 0            '   Se prima del punto di inizio
            ElseIf x > pb.x Then
                psot = 0            '   Dopo il punto di contatto con il palo 
            ElseIf pm.x = pb.x Then
                psot = 0

            Else
                ' A water level below the end point gives 0, never a negative pressure.
                q1 = Math.Max(0, TRF1_fld_h_M - cp2_cz(2, 0))   '   Quota falda in monte all'inizio della palificata
                q2 = Math.Max(0, TRF1_fld_h_V - cp2_cz(3, 0))   '   Quota falda a valle alla fine della palificata


                'falda monte a sinistra , pressione molt).piezometrica, falda monte a destra in unità omogenizzate 
                ph1 = q1 * 9.81 / 10000 * CAS1_cM_fldC(ic)
                ph2 = q2 * 9.81 / 10000 * CAS1_cM_fldC(ic)

                ' Gives ph2 at pm.x and ph1 at pb.x. With q1 = 3, q2 = 1 and a coefficient of 1,
                ' the midpoint gives (0.000981 + 0.002943) / 2 = 0.001962 before scaling.
                psot = ph2 + (x - pm.x) * (ph1 - ph2) / (pb.x - pm.x)
                ' A module Double starts at 0, so uplift stays 0 until FEM_temp_coefFilt is set.
                psot = psot * FEM_temp_coefFilt     'tempor

            End If
        End If
        CalcolaSottoPressione = psot


    End Function
#End Region
    ' ================================================================================================================
    ' Terreno
    ' ================================================================================================================
#Region "Terreno"
    '   Trova strato da quota 
    Function IndiceTerrenoDaQuota_(ByVal zq As Double) As Integer
        ' Returns the soil table pointer of the layer, not the layer index. It returns -1 when zq
        ' is above the first top or there are no layers.
        Dim i_itr As Integer
        Dim [is] As Integer       'indice strato

        '   Ricerca quale è lo strato inferiore corrispondente alla Quota data
        i_itr = -1
        For s As Integer = 0 To TRF1_str_num - 1

            'verifica se strato affiorante
            If TRF1_str_h(TRF1_str_num - 1) >= zq Then
                i_itr = TRF1_str_num - 1
                Exit For
            End If

            If TRF1_str_h(s) >= zq Then

                'verifica se sotto quota cercata
                If TRF1_str_h(s + 1) < zq Then
                    i_itr = s
                    Exit For
                End If

            End If

        Next s
        If i_itr < 0 Then
            IndiceTerrenoDaQuota_ = -1
            Exit Function

        Else

            '------   Indice terreno da strato
            [is] = TRF1_str_punter(i_itr)
            IndiceTerrenoDaQuota_ = [is]
        End If


    End Function
    '   Trova indice terreno da punto su profilo
    Function IndiceTerrenoDaPunto_(p As G2dPunto) As Integer

        '   Ciclo su strati
        For i_str As Integer = 0 To TRF1_str_num - 1
            ' Layer polygons are tested before both zones, so a point inside a layer and a zone
            ' gets the layer's pointer. poldb_str is indexed as (sub-polygon, layer). Missing
            ' polygons and those with fewer than 3 vertices are skipped.
            For j_str_sub As Integer = 0 To poldb_str_n(i_str) - 1
                ' trova indice zona
                If Not poldb_str(j_str_sub, i_str) Is Nothing Then
                    If poldb_str(j_str_sub, i_str).NumVertici >= 3 Then

                        If poldb_str(j_str_sub, i_str).Contiene(p) Then
                            Return TRF1_str_punter(i_str)
                        End If
                    End If
                End If

            Next


        Next
        '--------------------------------------------
        '   Zona stabilizzazione 1
        '--------------------------------------------

        If TRF1_zona1_si Then
            ' A zone whose points are within 0.01 of each other is treated as absent.
            If DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 Then
                If DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01 Then

                    '   cILCO SU VETCE POLIGONI
                    For ir As Integer = 0 To poldb_zona1_n - 1
                        If Not poldb_zona1(ir) Is Nothing Then
                            If poldb_zona1(ir).NumVertici >= 3 Then

                                If poldb_zona1(ir).Contiene(p) Then
                                    Return TRF1_zona1_punter
                                End If
                            End If
                        End If

                    Next ir


                End If
            End If
        End If
        '--------------------------------------------
        '   Zona 2
        '--------------------------------------------

        If TRF1_zona2_si Then
            If DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 Then
                If DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01 Then

                    '   cILCO SU VETCE POLIGONI
                    For ir As Integer = 0 To poldb_zona2_n - 1
                        If Not poldb_zona2(ir) Is Nothing Then
                            If poldb_zona2(ir).NumVertici >= 3 Then

                                If poldb_zona2(ir).Contiene(p) Then
                                    Return TRF1_zona2_punter
                                End If
                            End If
                        End If

                    Next ir


                End If
            End If
        End If

        ' -1 means the point lies in no layer and no zone.
        Return -1
    End Function
    '   Trova quota terreno da punto X su profilo
    Function QuotaProfiloDaX_(ByVal x As Double) As Double
        ' Between the first valley vertex and the first upstream vertex, the ground is the
        ' straight line joining them. For vv = (0, 0), vm = (2, 3) and x = 1, that gives 1.5. Both
        ' ends of that span are exclusive.
        Dim vm As G2dPunto
        Dim vv As G2dPunto
        Dim m1 As Double                                'coeffio angolare

        '   Estremi profili
        vv = poldb_prfV.Vertice(0)              '   primo vertice profilo valle
        vm = poldb_prfM.Vertice(0)              '   primo vertice profilo monte

        '   Trova intersezione tra profilo valle e monte
        If (x > vv.x AndAlso x < vm.x) Then
            '   punto sul profilo a valle
            '   coff angolare
            m1 = (vm.y - vv.y) / (vm.x - vv.x)
            '   estrai quota
            Return vv.y + (x - vv.x) * (vm.y - vv.y) / (vm.x - vv.x)
        End If


        ' The valley profile runs toward smaller x and the upstream profile toward larger x.
        ' Beyond their last vertices, the last level is kept.
        If x <= poldb_prfV.Vertice(poldb_prfV.NumVertici - 1).x Then Return poldb_prfV.Vertice(poldb_prfV.NumVertici - 1).y
        If x >= poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x Then Return poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).y
        '   Punto temp                                             
        Dim pint As New G2dInsPunti             ''  Lista punti intersezione temp
        ' A vertical line through x is cut by the valley profile first, and the first hit wins. 0
        ' is returned if neither profile is cut.
        poldb_prfV.Interseca(New G2dPunto(x, 0), G2dVettore.VersoreJy, pint, False)
        If pint.Numero > 0 Then
            Return pint.Punto(0).y
        End If
        poldb_prfM.Interseca(New G2dPunto(x, 0), G2dVettore.VersoreJy, pint, False)
        If pint.Numero > 0 Then
            Return pint.Punto(0).y
        End If

        Return 0

    End Function
    '   Trova approfondimento da punto 
    Function ApprofondimentoDaPunto_(ByVal p As G2dPunto) As Double
        Dim q As Double
        '   Estrai quota teorica su profialo
        q = QuotaProfiloDaX_(p.x)
        'Ritorna appronfondimento massimo 
        Return Math.Max(q - p.y, 0)
    End Function
    '   RImuove  il centro ricerca dall'insime STB1_Ctr
    Sub EliminaCentro(ByVal ind As Integer)  'tempor
        If STB1_Ctr_num <= 0 Then Exit Sub
        ' ind must lie between 0 and STB1_Ctr_num - 1. The arrays keep their size, so the old last
        ' slot stays filled but past the count.
        For i As Integer = ind To STB1_Ctr_num - 2
            STB1_Ctr_x(i) = STB1_Ctr_x(i + 1)
            STB1_Ctr_z(i) = STB1_Ctr_z(i + 1)

        Next i
        STB1_Ctr_num = STB1_Ctr_num - 1
    End Sub

#End Region
    ' ================================================================================================================
    ' CAS1_
    ' ================================================================================================================

    Function SismaKhCaso(ByVal ccas As Integer, ByVal mur_rib_pend As Integer) As Double

        ' 1 selects the upstream overturning coefficients, 2 the surcharge ones, and any other
        ' value the default set. Under EC only the seismic flag matters. Otherwise the case type
        ' picks the SLU/SLV or SLD value.
        If mur_rib_pend = 1 Then
            '   RIBALTA a MONTE 
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kh_ec

            Else
                ' With type 1 there is no SLD value, so a seismic SLD case returns 0.
                If CasoSismicoSlu(ccas) Then Return SSm1_khv_ri

            End If

        ElseIf mur_rib_pend = 2 Then
            '   Sovraccarichi
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kh_sg_ec

            Else
                If CasoSismicoSlu(ccas) Then Return SSm1_khv_sg

                If CasoSismicoSle(ccas) Then Return SSm1_khd_sg

            End If

        Else
            '   Completamente a Valle e diretto
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kh_ec

            Else
                If CasoSismicoSlu(ccas) Then Return SSm1_khv

                If CasoSismicoSle(ccas) Then Return SSm1_khd

            End If

        End If
        ' Non-seismic cases, and case types that match no branch, give 0.
        Return 0
    End Function
    Function SismaKvCaso(ByVal ccas As Integer, ByVal mur_rib_pend As Integer) As Double

        If mur_rib_pend = 1 Then
            '   RIBALTA a MONTE 
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kv_ec

            Else
                If CasoSismicoSlu(ccas) Then Return SSm1_kvv_ri

            End If

        ElseIf mur_rib_pend = 2 Then
            '   Sovraccarichi
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kv_sg_ec

            Else
                If CasoSismicoSlu(ccas) Then Return SSm1_kvv_sg

                If CasoSismicoSle(ccas) Then Return SSm1_kvd_sg

            End If

        Else
            '   Completamente a Valle e diretto
            If NOR_nor = NormativaUsata.EC Then
                If CAS1_Ssm_SI(ccas) Then Return SSm1_kv_ec

            Else
                If CasoSismicoSlu(ccas) Then Return SSm1_kvv

                If CasoSismicoSle(ccas) Then Return SSm1_kvd

            End If

        End If
        Return 0

    End Function
    ' Utilità per riconoscere semplicemente il tipo di caso corrente
    Function CasoSlu(ByVal ccas As Integer) As Boolean
        ' SLV and SLU are both taken as ultimate cases.
        If CAS1_tipo(ccas) = tipo_cas.SLV OrElse CAS1_tipo(ccas) = tipo_cas.SLU Then Return True
        Return False
    End Function
    Function CasoSismicoSlu(ByVal ccas As Integer) As Boolean
        If CAS1_Ssm_SI(ccas) = False Then Return False
        If CAS1_tipo(ccas) = tipo_cas.SLV OrElse CAS1_tipo(ccas) = tipo_cas.SLU Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Only SLD counts as a seismic serviceability case.
    ''' </summary>
    Function CasoSismicoSle(ByVal ccas As Integer) As Boolean
        If CAS1_Ssm_SI(ccas) = False Then Return False
        If CAS1_tipo(ccas) = tipo_cas.SLD Then Return True
        Return False
    End Function
    ' =============================================== FINE CAS1_ =======================================

End Module
