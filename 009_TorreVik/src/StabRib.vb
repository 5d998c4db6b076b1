Module StabRib

    ''' <summary>
    ''' For load case ic, fills the stabilising and overturning moment results about the wall toe.
    ''' Every partial result is reset first and then rebuilt. For codes other than EC, the
    ''' stabilising total is divided by a code factor at the end.
    ''' </summary>
    Friend Sub CalcolaStabilitaRibaltamento(ic As Integer)
        '    Per ogni caso di carico calcola:
        'Il momento stabilizzante (RIS_ER_Mmom_s) 
        'Il momento ribaltante (RIS_ER_Mmom_r)

        Dim i As Integer, j As Integer, p As MideVan.G2dPunto
        Dim t1, t2, t3, t4, t5, t6, t7, t8, t9, t10, t11, t12 As Double
        Dim SismaKh, SismaKv, W As Double

        Dim cp As MideVan.G2dPunto

        '---------------------------------------------------------------------------------------------
        'Momento ribaltante e stabilizzante calcolati RISPETTO AL PIEDE DEL MURO (vertice della fondazione)
        Dim xp As Double = cp2_cx(3, 0)
        ' All moments are taken about (xp, zp). Vertical forces use x - xp as their lever arm and
        ' horizontal forces use z - zp. A positive product is stabilising.
        Dim zp As Double = cp2_cz(3, 0)


        ' These results are accumulated with += below. Without this reset, a second call for the
        ' same ic would add onto the old totals.
        RIS_ER_Mmom_pp_s(ic) = 0
        RIS_ER_Mmom_pt_s(ic) = 0
        RIS_ER_Mmom_am_s(ic) = 0
        RIS_ER_Mmom_am_r(ic) = 0
        RIS_ER_Mmom_an_s(ic) = 0
        RIS_ER_Mmom_st_s(ic) = 0
        RIS_ER_Mmom_st_r(ic) = 0
        RIS_ER_Mmom_s(ic) = 0
        RIS_ER_Mmom_r(ic) = 0

        SismaKh = SismaKhCaso(ic, 0)
        SismaKv = SismaKvCaso(ic, 0)


        '----------------------- contributi stabilizzanti ------------------------------

        ' 1. Peso proprio del muro (fusto del muro, rivestimento, fondazione)

        W = CAS1_cM_pp(ic)
        ' In seismic cases the multiplier becomes CAS1_cM_pp minus Kv (sign flag 0) or plus Kv
        ' (flag 1). For example, 1.0 with Kv 0.05 gives 0.95 or 1.05. Any other flag value leaves
        ' W unchanged.
        If CAS1_Ssm_SI(ic) Then  'per i casi sismici assumo come gravità g+Kv*g e 1-Kv*g 
            If FEM_temp_sism_aim Then
                If CAS1_Ssm_SI_sg(ic) = 0 Then
                    W = CAS1_cM_pp(ic) - SismaKv
                ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                    W = CAS1_cM_pp(ic) + SismaKv
                End If
            End If
        End If

        RIS_ER_Mmom_pp_s(ic) += RIS_PesFustoMuro * (RIS_PesFustoMuro_x - xp) * W
        RIS_ER_Mmom_pp_s(ic) += RIS_PesRivestimento * (RIS_PesRivestimento_x - xp) * W

        RIS_ER_Mmom_pp_s(ic) += (RIS_PesFondazMuro * (RIS_PesFondazMuro_x - xp) * W)

        '2. Momento stabilizzante per effetto del terreno fondale
        '   e del terreno di rinterro
        For i = 0 To ris_FM_num - 1
            RIS_ER_Mmom_pt_s(ic) += ris_FMr_V(i, ic) * (ris_FMr_P(i, ic).x - xp)
        Next
        For j = 0 To ris_FC_num - 1
            RIS_ER_Mmom_pt_s(ic) += ris_FCr_V(j, ic) * (ris_FCr_P(j, ic).x - xp)
        Next
        RIS_ER_Mmom_pt_s(ic) += ris_FFr_V(ic) * (ris_FFr_P(ic).x - xp)

        ' 3. Momento stabilizzante per effetto del carico trasmesso dal muro tirantato
        If CAR1_Tst_si Then
            ' All three anchored loads act at this one point, the midpoint of the first vertices
            ' of the two profiles.
            p = MideVan.G2d.PuntoMedio(poldb_prfV_muro.Vertice(0), poldb_prfM_muro.Vertice(0), 0.5)

            If CAR1_Tst_1_si Then
                t1 = CAR1_Tst_N * (p.x - xp) * CAS1_C_str_T(ic)
                t2 = -CAR1_Tst_T * (p.y - zp) * CAS1_C_str_T(ic) ' CAR1_Tst_T negativo, per come viene inserito nell'input!
                t3 = 0
                t4 = 0
                If CAS1_Ssm_SI(ic) Then  '  per i casi sismici, se richiesto dall'utente, aggiungo ulteriori forze
                    If FEM_temp_sism_aic Then
                        ' Seismic terms for the anchored loads are added only when N is positive.
                        ' The vertical term takes its sign from the seismic flag, and the
                        ' horizontal term N*Kh uses the z lever arm.
                        If CAR1_Tst_N > 0 Then
                            If CAS1_Ssm_SI_sg(ic) = 0 Then
                                t3 = -CAR1_Tst_N * (p.x - xp) * CAS1_C_str_T_sism(ic) * SismaKv
                            ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                                t3 = CAR1_Tst_N * (p.x - xp) * CAS1_C_str_T_sism(ic) * SismaKv
                            End If
                            t4 = -CAR1_Tst_N * (p.y - zp) * CAS1_C_str_T_sism(ic) * SismaKh
                        End If
                    End If
                End If
                ' Each signed term is split by sign. Positive terms add to the stabilising moment,
                ' and negative ones add their magnitude to the overturning moment. For example, t1
                ' = -12 adds 12 to RIS_ER_Mmom_am_r. Zero goes to the Else branch and adds
                ' nothing.
                If t1 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t1
                Else
                    RIS_ER_Mmom_am_r(ic) -= t1
                End If
                If t2 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t2
                Else
                    RIS_ER_Mmom_am_r(ic) -= t2
                End If
                If t3 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t3
                Else
                    RIS_ER_Mmom_am_r(ic) -= t3
                End If
                If t4 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t4
                Else
                    RIS_ER_Mmom_am_r(ic) -= t4
                End If

                ' The applied moment is split by sign as well. A negative M counts as stabilising
                ' and a positive M as overturning. M is not multiplied by the load-case
                ' coefficient.
                If CAR1_Tst_M < 0 Then
                    RIS_ER_Mmom_am_s(ic) -= CAR1_Tst_M
                Else
                    RIS_ER_Mmom_am_r(ic) += CAR1_Tst_M
                End If

            End If


            '------------ 2°______________________________________________
            If CAR1_Tst_2_si Then

                t5 = CAR1_Tst_2_N * (p.x - xp) * CAS1_C_str_2_T(ic)
                t6 = -CAR1_Tst_2_T * (p.y - zp) * CAS1_C_str_2_T(ic) ' CAR1_Tst_2_T negativo, per come viene inserito nell'input!
                t7 = 0
                t8 = 0
                If CAS1_Ssm_SI(ic) Then  '  per i casi sismici, se richiesto dall'utente, aggiungo ulteriori forze
                    If FEM_temp_sism_aic Then
                        If CAR1_Tst_2_N > 0 Then
                            If CAS1_Ssm_SI_sg(ic) = 0 Then
                                t7 = -CAR1_Tst_2_N * (p.x - xp) * CAS1_C_str_2_T_sism(ic) * SismaKv
                            ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                                t7 = CAR1_Tst_2_N * (p.x - xp) * CAS1_C_str_2_T_sism(ic) * SismaKv
                            End If
                            t8 = -CAR1_Tst_2_N * (p.y - zp) * CAS1_C_str_2_T_sism(ic) * SismaKh
                        End If
                    End If
                End If
                If t5 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t5
                Else
                    RIS_ER_Mmom_am_r(ic) -= t5
                End If
                If t6 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t6
                Else
                    RIS_ER_Mmom_am_r(ic) -= t6
                End If
                If t7 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t7
                Else
                    RIS_ER_Mmom_am_r(ic) -= t7
                End If
                If t8 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t8
                Else
                    RIS_ER_Mmom_am_r(ic) -= t8
                End If

                If CAR1_Tst_2_M < 0 Then
                    RIS_ER_Mmom_am_s(ic) -= CAR1_Tst_2_M
                Else
                    RIS_ER_Mmom_am_r(ic) += CAR1_Tst_2_M
                End If

            End If


            '3°___________________________________________________________________
            If CAR1_Tst_3_si Then

                t9 = CAR1_Tst_3_N * (p.x - xp) * CAS1_C_str_3_T(ic)
                t10 = -CAR1_Tst_3_T * (p.y - zp) * CAS1_C_str_3_T(ic) ' CAR1_Tst_3_T negativo, per come viene inserito nell'input!
                t11 = 0
                t12 = 0
                If CAS1_Ssm_SI(ic) Then  '  per i casi sismici, se richiesto dall'utente, aggiungo ulteriori forze
                    If FEM_temp_sism_aic Then
                        If CAR1_Tst_3_N > 0 Then
                            If CAS1_Ssm_SI_sg(ic) = 0 Then
                                t11 = -CAR1_Tst_3_N * (p.x - xp) * CAS1_C_str_3_T_sism(ic) * SismaKv
                            ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                                t11 = CAR1_Tst_3_N * (p.x - xp) * CAS1_C_str_3_T_sism(ic) * SismaKv
                            End If
                            t12 = -CAR1_Tst_3_N * (p.y - zp) * CAS1_C_str_3_T_sism(ic) * SismaKh
                        End If
                    End If
                End If
                If t9 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t9
                Else
                    RIS_ER_Mmom_am_r(ic) -= t9
                End If
                If t10 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t10
                Else
                    RIS_ER_Mmom_am_r(ic) -= t10
                End If
                If t11 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t11
                Else
                    RIS_ER_Mmom_am_r(ic) -= t11
                End If
                If t12 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t12
                Else
                    RIS_ER_Mmom_am_r(ic) -= t12
                End If

                If CAR1_Tst_3_M < 0 Then
                    RIS_ER_Mmom_am_s(ic) -= CAR1_Tst_3_M
                Else
                    RIS_ER_Mmom_am_r(ic) += CAR1_Tst_3_M
                End If

            End If
        End If

        ' 4. Momento stabilizzante per effetto del carico trasmesso da eventuali puntoni

        If CAR1_Spun_si Then
            ' Each strut has its own point and its own load-case coefficients, indexed by i.
            For i = 0 To CAR1_Spun_num - 1
                cp = CalcolaPuntoCaricoPuntualeStruttura(i)
                t1 = CAR1_Spun_N(i) * (cp.x - xp) * CAS1_C_str_pun(ic, i)
                t2 = -CAR1_Spun_T(i) * (cp.y - zp) * CAS1_C_str_pun(ic, i) ' CAR1_Spun_T negativo, per come viene inserito nell'input!
                t3 = 0
                t4 = 0
                If CAS1_Ssm_SI(ic) Then  '  per i casi sismici, se richiesto dall'utente, aggiungo ulteriori forze
                    If FEM_temp_sism_aic Then
                        If CAR1_Spun_N(i) > 0 Then
                            If CAS1_Ssm_SI_sg(ic) = 0 Then
                                t3 = -CAR1_Spun_N(i) * (cp.x - xp) * CAS1_C_str_pun_sism(ic, i) * SismaKv
                            ElseIf CAS1_Ssm_SI_sg(ic) = 1 Then
                                t3 = CAR1_Spun_N(i) * (cp.x - xp) * CAS1_C_str_pun_sism(ic, i) * SismaKv
                            End If
                            t4 = -CAR1_Spun_N(i) * (cp.y - zp) * CAS1_C_str_pun_sism(ic, i) * SismaKh
                        End If
                    End If
                End If
                If t1 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t1
                Else
                    RIS_ER_Mmom_am_r(ic) -= t1
                End If
                If t2 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t2
                Else
                    RIS_ER_Mmom_am_r(ic) -= t2
                End If
                If t3 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t3
                Else
                    RIS_ER_Mmom_am_r(ic) -= t3
                End If
                If t4 > 0 Then
                    RIS_ER_Mmom_am_s(ic) += t4
                Else
                    RIS_ER_Mmom_am_r(ic) -= t4
                End If

                If CAR1_Spun_M(i) < 0 Then
                    RIS_ER_Mmom_am_s(ic) -= CAR1_Spun_M(i)
                Else
                    RIS_ER_Mmom_am_r(ic) += CAR1_Spun_M(i)
                End If

            Next
        End If

        ' 5. Momento stabilizzante per effetto dell' inclinazione artificiale dei tiranti

        'correggo i momenti della spinta passiva e attiva considerando i tiranti

        If FEM_temp_verrib_cti Then

            If ESG1_tirt_si Then
                For j = 0 To ESG1_tirt_num - 1
                    'piede della striscia corrispondente
                    p = New MideVan.G2dPunto(CalcolaXprfV(ESG1_tirt_z(j)), ESG1_tirt_z(j))

                    '    momento
                    Dim t1r, t1t As Double
                    Dim PreTc As Double
                    PreTc = 0

                    ' In the If above, any nonzero FEM_temp_verrib_cti counts as true. Here only 1
                    ' and 2 set PreTc, and any other value leaves PreTc at 0. In both modes the
                    ' force is scaled by ESG1_intmod_val / ESG1_tirt_dst_T(j), for example 100 *
                    ' 2.0 / 2.5 = 80.
                    If FEM_temp_verrib_cti = 1 Then

                        PreTc = ESG1_tirt_PreT(j)
                        '  PreT in input è il valore dell'azione con inclinazione 0 e modulo elasticità unitario, lo riporto quindi alla temperatura corretta
                        PreTc = PreTc * (ESG1_intmod_val / ESG1_tirt_dst_T(j))

                    ElseIf FEM_temp_verrib_cti = 2 Then
                        Dim TmaxTir As Double
                        TmaxTir = 0
                        If NOR_nor = NormativaUsata.EC Then
                            TmaxTir = MAT1_EC_tirt_Tmax_usato
                        Else
                            TmaxTir = MAT1_NTC_tirt_Tmax_usato
                        End If
                        PreTc = Math.Min(RIS_Tir_tma(j, ic), ESG1_tirt_Area(j) * TmaxTir) * ESG1_intmod_val / ESG1_tirt_dst_T(j)
                    End If

                    t1r = PreTc * Math.Sin(ESG1_tirt_incl(j) * Math.PI / 180) * (p.x - xp)
                    t1t = PreTc * Math.Cos(ESG1_tirt_incl(j) * Math.PI / 180) * (p.y - zp)

                    ' Only positive tie-back contributions are kept. Negative ones are dropped and
                    ' are not moved to the overturning moment.
                    If t1r > 0 Then
                        RIS_ER_Mmom_an_s(ic) += t1r
                    End If

                    If t1t > 0 Then
                        RIS_ER_Mmom_an_s(ic) += t1t
                    End If

                Next
            End If

        End If

        '--------------------------------------------------------------------------------------------

        'Calcolo del momento della spinta in falda-------------------------------------
        RIS_ER_Mmom_st_s(ic) = RIS_FTr_ppb_V(ic) * (cp2_cx(2, 0) - xp) 'in termini di momento positivo aiuta a stabilizzare


        RIS_ER_Mmom_s(ic) = RIS_ER_Mmom_pp_s(ic) + RIS_ER_Mmom_pt_s(ic) + RIS_ER_Mmom_am_s(ic) + RIS_ER_Mmom_an_s(ic) + RIS_ER_Mmom_st_s(ic)


        '------------------------------------------------------------------
        'Momento di ribaltamento calcolato rispetto al piede della fondazione
        '------------------------------------------------------------------

        'cerco il vertice della parete interna del muro
        If ESG1_tirt_si Then ' se ci sono tiranti

            ' If no segment of the profile is hit, vertex 0 of poldb_prfM stays as the top point.
            ' Otherwise the first segment that the upward ray from cp2(2,0) crosses exactly once
            ' gives the top.
            Dim verticeParetepfIntValata As MideVan.G2dPunto = poldb_prfM.Vertice(0)
            Dim i0 As Integer
            For i0 = 0 To poldb_prfM.NumVertici - 2
                Dim p0 As MideVan.G2dPunto = poldb_prfM.Vertice(i0)
                Dim p1 As MideVan.G2dPunto = poldb_prfM.Vertice(i0 + 1)

                Dim pint1 As New MideVan.G2dPunto
                Dim pint2 As New MideVan.G2dPunto

                If MideVan.G2d.IntersecaSegmentoRaggio(p0, p1, New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)), MideVan.G2dVettore.VersoreJy, pint1, pint2) = 1 Then
                    verticeParetepfIntValata = pint1
                    Exit For
                End If
            Next
            'calcolo la distanza tra l'altezza del muro (o l'altezza del vertice della parete interna se ci sono tiranti) e il risultante della falda
            Dim b As Double = 0

            If CAS1_Ssm_SI(ic) Then
                ' The thrust acts at 0.4 of the height above cp2_cz(2,0) in seismic cases and 0.33
                ' otherwise. For example, with base 0, top 6 and zp -1, b is 3.4 in a seismic case
                ' and 2.98 otherwise.
                b = cp2_cz(2, 0) + 0.4 * (verticeParetepfIntValata.y - cp2_cz(2, 0)) - zp 'IN LETTERATURA SI INDICA 1/3, PERÒ VERIFICANDO CON GLI ESEMPI RISULTA IL 40%
            Else
                b = cp2_cz(2, 0) + 0.33 * (verticeParetepfIntValata.y - cp2_cz(2, 0)) - zp
            End If

            RIS_ER_Mmom_st_r(ic) = RIS_FTr_ppb_H(ic) * b

        Else

            Dim df As Double = RIS_sol_fnd_daSupFnd_dist(ic) * RIS_sol_fnd_daSupFnd_N(ic)
            If df > 0 Then
                RIS_ER_Mmom_st_r(ic) = RIS_ER_Mmom_s(ic) - RIS_ER_Mmom_am_r(ic) - df
            Else
                'approccio professionale, assumendo forze, solo nel caso in cui non faccio abbastanza reazioni rispetto sollevamenti
                Dim hf As Double = ris_Z(0) - cp2_cz(2, 0)
                ' The lever arm equals cp2_cz(2,0) + hf/3 - zp, so the thrust acts at one third of
                ' the height. For example, with ris_Z(0) = 6, base 0 and zp -1, the arm is 3.
                RIS_ER_Mmom_st_r(ic) = RIS_FTr_ppb_H(ic) * (ris_Z(0) - 2 * hf / 3 - zp)

            End If


        End If

        RIS_ER_Mmom_r(ic) = RIS_ER_Mmom_am_r(ic) + RIS_ER_Mmom_st_r(ic)

        ' The overturning total is never negative.
        RIS_ER_Mmom_r(ic) = Math.Max(RIS_ER_Mmom_r(ic), 0)

        '----------------- correzioni per norme diverse da EC-----------------------
        If NOR_nor <> NormativaUsata.EC Then
            If CAS1_Ssm_SI(ic) Then     'casi sismici
                Select Case CAS1_tipo(ic)
                    Case tipo_cas.SLU, tipo_cas.SLV
                        RIS_ER_Mmom_s(ic) /= NOR_NTC_R3s_rib
                End Select
            Else                          'casi non sismici
                Select Case CAS1_tipo(ic)
                    Case tipo_cas.SLU
                        RIS_ER_Mmom_s(ic) /= NOR_NTC_R3_rib
                End Select
            End If
        End If

    End Sub

End Module
