' Builds the load vector and the unknown numbering of a plane frame model of a wall held in the
' shared f2d object, and derives the seismic coefficients the load cases use.
' fe3_CreazioneMatriceIncidenza must run first: it gives every node three unknowns and fills
' fem_minc, which fe3_IncognitaDaNodo_ and the AggiungiCarico helpers later resolve when loads are
' added. The load routines work on one load case index at a time and pick elements by the "tipo="
' key of each element's info string. CalcolaBetamBetas has to run before CalcolaKhKv, because the
' NTC coefficients multiply the SSm1_b values it sets, and both depend on MuroBloccatoKa. Failures
' come back as ritorno = 0 and callers return at once.
Imports TorreVik.Module1_mur
Imports MideVan
Imports MideVan.G2d
Imports MideVan2.FemUtl.Utili
Imports MideVan03.FunzioniBanali

Partial Module FemLocale


    ''' <summary>
    ''' Adds the nodal loads for case ic, and returns with ritorno = 0 as soon as an unknown lookup
    ''' fails, so loads already added stay in f2d.
    ''' </summary>
    Private Sub fe3_InserisciCarichiNodiFondazione( _
        ByVal ic As Integer, _
        ByRef ritorno As Integer)
        'carichi nodali
        ritorno = 1

        'azioni del terreno a monte
        Dim terH As Double = RIS_FT_ppb_H(ic) - RIS_FT_att_H(ic)
        ' Only the horizontal net action is clamped at zero. The vertical one keeps its sign, so
        ' ppb_V = 10 and att_V = 12 give terV = -2, which becomes a +2 load below.
        terH = Math.Max(terH, 0)
        Dim terV As Double = RIS_FT_ppb_V(ic) - RIS_FT_att_V(ic)
        ' Exact zero comparison: both actions must cancel fully for the node loads to be skipped.
        If terH = 0 AndAlso terV = 0 Then
            'nulla Da fare
        Else
            '> ripartizione orrizonatale e verticale dellle forze
            Dim im1 As Integer = fe3_IncognitaDaNodo_(FEM_pFdx1, "orizzontale", ritorno)
            If ritorno = 0 Then Return
            AggiungiCaricoConcentratoSuIncognita(f2d, im1, -terH)

            Dim im2 As Integer = fe3_IncognitaDaNodo_(FEM_pFdx1, "verticale", ritorno)
            If ritorno = 0 Then Return
            AggiungiCaricoConcentratoSuIncognita(f2d, im2, -terV)

            '> momento nodi fusto
            Dim e As Double = ((cp2_cz(1, 0) + cp2_cz(2, 0)) * 0.5) - f2d.fem_nod(FEM_pFc, 1)
            Dim Mt As Double = e * terH
            Dim im3 As Integer = fe3_IncognitaDaNodo_(FEM_pFc, "rotazione", ritorno)
            If ritorno = 0 Then Return
            AggiungiCaricoConcentratoSuIncognita(f2d, im3, -Mt)
        End If

        'carichi supplementari con puntone
        If CAR1_Spun_si Then
            For ics As Integer = 0 To CAR1_Spun_num - 1
                ' Only extra loads of type 1 or 2 reach the model, and each one is applied on the
                ' node FEM_pCsc(ics).
                If CAR1_Spun_x_tipo(ics) = 1 OrElse CAR1_Spun_x_tipo(ics) = 2 Then
                    Dim nfusto As Integer = FEM_pCsc(ics)
                    Dim ix1 As Integer, iy1 As Integer, ir1 As Integer
                    ix1 = fe3_IncognitaDaNodo_(nfusto, "orizzontale", ritorno)
                    If ritorno = 0 Then Return
                    iy1 = fe3_IncognitaDaNodo_(nfusto, "verticale", ritorno)
                    If ritorno = 0 Then Return
                    ir1 = fe3_IncognitaDaNodo_(nfusto, "rotazione", ritorno)
                    If ritorno = 0 Then Return
                    Dim M As Double = 0
                    Dim F As Double = 0
                    Dim Ft1 As Double = 0
                    ' Each component is scaled by the case coefficient CAS1_C_str_pun(ic, ics), so
                    ' a zero coefficient adds nothing for this case.
                    Ft1 = -CAR1_Spun_T(ics) * CAS1_C_str_pun(ic, ics)
                    F = -CAR1_Spun_N(ics) * CAS1_C_str_pun(ic, ics)
                    M = -CAR1_Spun_M(ics) * CAS1_C_str_pun(ic, ics)
                    Dim p1 As G2dPunto = CalcolaPuntoCaricoPuntualeStruttura(ics)
                    Dim p2 As New G2dPunto(f2d.fem_nod(nfusto, 0), f2d.fem_nod(nfusto, 1))
                    ' Transfers the horizontal force from its point of application to the node.
                    ' Example: p1.y = 200, node y = 150, Ft1 = -4 adds -200 to M.
                    M += (p1.y - p2.y) * Ft1
                    AggiungiCaricoConcentratoSuIncognita(f2d, ix1, Ft1)
                    AggiungiCaricoConcentratoSuIncognita(f2d, iy1, F)
                    AggiungiCaricoConcentratoSuIncognita(f2d, ir1, M)
                End If
            Next ics
        End If

    End Sub

    ''' <summary>
    ''' Adds distributed loads on the foundation elements for case ic: a uniform vertical load over
    ''' the span from ris_FF_X0 to ris_FF_X1, and uplift when TRF1_fld_si is set.
    ''' </summary>
    Private Sub fe3_InserisciCarichiAsteFondazione( _
        ByVal ic As Integer, _
        ByRef ritorno As Integer)

        ritorno = 1

        'azioni del terreno a monte: caricamento diretto
        Dim LL As Double = ris_FF_X1(ic) - ris_FF_X0(ic)
        ' A zero or negative span, or a non-positive resultant, means no distributed load is
        ' added.
        If LL > 0 AndAlso ris_FF_V(ic) > 0 Then
            ' Turns the resultant into a uniform intensity. Example: V = 50 over X0 = 0 and X1 =
            ' 250 gives 0.2 per unit length.
            Dim VV As Double = ris_FF_V(ic) / LL
            For i As Integer = 1 To f2d.fem_nast
                Dim tipo As String = ""
                If EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", tipo, "=") Then
                    If tipo <> "fondaz" AndAlso tipo <> "GiunzioneFondazFusto" Then Continue For
                    ' An element is kept when its end node lies right of X0 and its start node
                    ' lies left of X1. An element that only partly overlaps the span still gets VV
                    ' over its whole length.
                    If f2d.fem_nod(f2d.fem_ast(i, 1), 0) <= ris_FF_X0(ic) Then Continue For
                    If f2d.fem_nod(f2d.fem_ast(i, 0), 0) >= ris_FF_X1(ic) Then Continue For

                    Dim n As Integer = f2d.fem_ast(i, 0)
                    Dim m As Integer = f2d.fem_ast(i, 1)
                    Dim qn1 As Double = 0
                    Dim qv1 As Double = VV

                    Dim qn2 As Double = 0
                    Dim qv2 As Double = VV
                    AggiungiCaricoAstaOrizzontaleGlobale(f2d, i, qn1, qn2)
                    AggiungiCaricoAstaVerticaleGlobale(f2d, i, qv1, qv2)
                End If
            Next i
        End If

        'sottospinta acqua
        If TRF1_fld_si Then
            For i As Integer = 1 To f2d.fem_nast
                Dim tipo As String = ""
                If EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", tipo, "=") Then
                    If tipo <> "fondaz" AndAlso tipo <> "GiunzioneFondazFusto" Then Continue For
                    ' Uplift is evaluated at the x of each end node and scaled by ESG1_intmod_val,
                    ' giving a linearly varying load that is applied negated, perpendicular to the
                    ' element in local axes.
                    Dim sn1 As Double = CalcolaSottoPressione(f2d.fem_nod(f2d.fem_ast(i, 0), 0), ic) * ESG1_intmod_val
                    Dim sn2 As Double = CalcolaSottoPressione(f2d.fem_nod(f2d.fem_ast(i, 1), 0), ic) * ESG1_intmod_val
                    AggiungiCaricoAstaOrtogonaleLocale(f2d, i, -sn1, -sn2)
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Applies self weight to every element for case icas and recomputes the global weight,
    ''' centroid and volume totals. With seismic action on, it also adds horizontal inertia and
    ''' changes the vertical factor.
    ''' </summary>
    Public Sub fe3_InserisciPesoProprio(ByVal icas As Integer, ByRef ritorno As Integer)

        'se opzione sismica è attiva tenere conto della variazione del peso proprio per il sisma
        Dim kh_loc As Double = SismaKhCaso(icas, 0)
        Dim kv_loc As Double = SismaKvCaso(icas, 0)

        'cls/mur per pesoproprio
        Dim clsg, clfg As Double
        clsg = 0
        clfg = 0
        Dim palg As Double = 0
        Dim ferg As Double = 0

        ' For masonry walls, stone unit weight replaces concrete for both stem and foundation. For
        ' a_fusmur_fonca it replaces it only in the stem. The pile and steel weights are set the
        ' same way under both standards.
        If NOR_nor = NormativaUsata.EC Then
            clsg = MAT1_EC_cls_gamma
            clfg = MAT1_EC_cls_gamma_fnd_()
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                clsg = MAT1_EC_pie_gamma
                clfg = MAT1_EC_pie_gamma_fnd_()
            ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                clsg = MAT1_EC_pie_gamma
            End If
            palg = MAT1_EC_cls_gamma_pal_()
            ferg = 78.5 / 10000.0
        Else
            clsg = MAT1_NTC_cls_gamma
            clfg = MAT1_NTC_cls_gamma_fnd_()
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                clsg = MAT1_NTC_pie_gamma
                clfg = MAT1_NTC_pie_gamma_fnd_()
            ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                clsg = MAT1_NTC_pie_gamma
            End If
            palg = MAT1_NTC_cls_gamma_pal_()
            ferg = 78.5 / 10000.0
        End If

        'calcolo
        Dim gg1 As Double
        Dim ss1 As String = ""
        ' All totals are reset here, so each call recomputes them from scratch instead of adding
        ' to the previous case.
        RIS_PesFustoMuro = 0
        RIS_PesFustoMuro_x = 0
        RIS_PesFustoMuro_z = 0
        RIS_PesRivestimento = 0
        RIS_PesRivestimento_x = 0
        RIS_PesRivestimento_z = 0
        RIS_PesFondazMuro = 0
        RIS_PesFondazMuro_x = 0
        RIS_PesFondazMuro_z = 0
        RIS_PesTotaleMuro = 0
        RIS_VolFondazMuro = 0
        RIS_VolFustoMuro = 0
        RIS_VolTotaleMuro = 0
        For j As Integer = 1 To f2d.fem_nast
            If EstraiStringaDaTesto(f2d.fem_InfoAst(j), "tipo", ss1, "=") Then
                gg1 = 0
                ' Weight per unit length is area times unit weight. The weight times the element
                ' midpoint x and z is summed as a first moment, and later divided by the total
                ' weight to give the centroid.
                If ss1 = "fondaz" Then
                    gg1 = f2d.fem_A(j) * clfg
                    RIS_PesFondazMuro += gg1 * f2d.fem_last(j)
                    RIS_PesFondazMuro_x += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 0) + f2d.fem_nod(f2d.fem_ast(j, 1), 0))
                    RIS_PesFondazMuro_z += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 1) + f2d.fem_nod(f2d.fem_ast(j, 1), 1))
                    RIS_VolFondazMuro += f2d.fem_A(j) * f2d.fem_last(j)
                ElseIf ss1 = "concio" Then
                    gg1 = f2d.fem_A(j) * clsg
                    RIS_PesFustoMuro += gg1 * f2d.fem_last(j)
                    RIS_PesFustoMuro_x += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 0) + f2d.fem_nod(f2d.fem_ast(j, 1), 0))
                    RIS_PesFustoMuro_z += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 1) + f2d.fem_nod(f2d.fem_ast(j, 1), 1))
                    RIS_VolFustoMuro += f2d.fem_A(j) * f2d.fem_last(j)
                    'rivestimento
                    If ESG1_riv_si Then
                        ' Cladding weight per unit length goes into gg1, so it is part of the
                        ' applied load, but it is also kept as a separate total and centroid.
                        Dim ffg As Double = ESG1_riv_spess * ESG1_intmod_val * ESG1_riv_ps

                        gg1 += ffg
                        RIS_PesRivestimento += ffg * f2d.fem_last(j)
                        RIS_PesRivestimento_x += ffg * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 0) + f2d.fem_nod(f2d.fem_ast(j, 1), 0))
                        RIS_PesRivestimento_z += ffg * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 1) + f2d.fem_nod(f2d.fem_ast(j, 1), 1))
                    End If
                ElseIf ss1 = "GiunzioneFondazFusto" Then
                    ' Junction elements take their area from the AreaSezione key, reusing ss1. If
                    ' the key is missing, the totals built so far are left partial and ritorno =
                    ' 0.
                    If Not EstraiStringaDaTesto(f2d.fem_InfoAst(j), "AreaSezione", ss1, "=") Then
                        MsgBox("Errore interno: InserisciPesoProprio")
                        ritorno = 0
                        Return
                    End If
                    gg1 = CDbl(ss1) * clfg
                    RIS_PesFondazMuro += gg1 * f2d.fem_last(j)
                    RIS_PesFondazMuro_x += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 0) + f2d.fem_nod(f2d.fem_ast(j, 1), 0))
                    RIS_PesFondazMuro_z += gg1 * f2d.fem_last(j) * 0.5 * (f2d.fem_nod(f2d.fem_ast(j, 0), 1) + f2d.fem_nod(f2d.fem_ast(j, 1), 1))
                    RIS_VolFondazMuro += CDbl(ss1) * f2d.fem_last(j)
                Else
                    'sconosciuto
                End If

                ' Unrecognised types leave gg1 = 0 and so get no load.
                If gg1 > 0.000001 Then
                    '> ripartizione tra k e m
                    Dim gmm As Double = gg1 * CAS1_cM_pp(icas)

                    ' Seismic cases add -gg1*kh on both ends and change the vertical factor by kv.
                    ' Sign flag 0 subtracts and 1 adds, and any other value keeps plain
                    ' CAS1_cM_pp. Example: gg1 = 2, cM_pp = 1, kv = 0.1, flag 0 gives gmm = 1.8.
                    If CAS1_Ssm_SI(icas) = True AndAlso FEM_temp_sism_aim Then
                        '> peso proprio
                        AggiungiCaricoAstaOrizzontaleGlobale(f2d, j, -gg1 * kh_loc, -gg1 * kh_loc)

                        If CAS1_Ssm_SI_sg(icas) = 0 Then
                            gmm = gg1 * (CAS1_cM_pp(icas) - kv_loc)
                        ElseIf CAS1_Ssm_SI_sg(icas) = 1 Then
                            gmm = gg1 * (CAS1_cM_pp(icas) + kv_loc)
                        End If
                    End If

                    AggiungiCaricoAstaVerticaleGlobale(f2d, j, gmm, gmm)
                End If
            End If
        Next j

        '> aggiunta eventuale peso pali
        If ESG1_pali_si Then
            ' Pile weight is applied only when piles are explicit elements (mode 2), and it is not
            ' added to any RIS_ total.
            If FEM_temp_pali_mod = 2 Then
                For j As Integer = 1 To f2d.fem_nast
                    '> riconoscimento asta-fusto
                    If EstraiStringaDaTesto(f2d.fem_InfoAst(j), "tipo", ss1, "=") AndAlso ss1 = "palo" Then
                        If EstraiStringaDaTesto(f2d.fem_InfoAst(j), "palo", ss1, "=") Then
                            ' Integer.Parse throws on a non-integer value. A negative index skips
                            ' the pile.
                            Dim iPal As Integer = Integer.Parse(ss1)

                            If iPal >= 0 Then

                                '> calcolo volume palo e peso
                                gg1 = 0
                                ' Micropile: the annulus between dE and dB and the core of
                                ' diameter dI use the pile unit weight, and the annulus between dI
                                ' and dE uses the steel unit weight ferg.
                                If ESG1_pali_tipo(iPal) = Tipo_Palo.micropalo Then
                                    gg1 = AreaCorona(ESG1_pali_micro_dE(iPal), ESG1_pali_micro_dB(iPal)) * palg
                                    gg1 += AreaCorona(ESG1_pali_micro_dI(iPal), ESG1_pali_micro_dE(iPal)) * ferg
                                    gg1 += AreaCerchio(ESG1_pali_micro_dI(iPal)) * palg
                                Else
                                    gg1 = AreaCerchio(ESG1_pali_cls_diam(iPal)) * palg
                                End If

                                '> ripartizione tra k e m
                                If gg1 > 0.000001 Then
                                    ' Divided by ESG1_pali_dst_P(iPal), so a zero value gives an
                                    ' infinite Double load. No seismic terms are applied to piles.
                                    Dim gm As Double = gg1 * CAS1_cM_pp(icas) * ESG1_intmod_val / ESG1_pali_dst_P(iPal)

                                    AggiungiCaricoAstaVerticaleGlobale(f2d, j, gm, gm)

                                End If
                            End If
                        End If
                    End If
                Next j
            Else
                '> nulla direttamente
            End If
        End If

        '> correzione posizione baricentro pesi (sul totale)
        If RIS_PesFustoMuro > 0 Then
            ' Turns the first moments into centroid coordinates. With zero weight the coordinates
            ' stay at zero.
            RIS_PesFustoMuro_x /= RIS_PesFustoMuro
            RIS_PesFustoMuro_z /= RIS_PesFustoMuro
        End If
        If RIS_PesRivestimento > 0 Then
            RIS_PesRivestimento_x /= RIS_PesRivestimento
            RIS_PesRivestimento_z /= RIS_PesRivestimento
        End If
        If RIS_PesFondazMuro > 0 Then
            RIS_PesFondazMuro_x /= RIS_PesFondazMuro
            RIS_PesFondazMuro_z /= RIS_PesFondazMuro
        End If

        'peso totale muro
        RIS_PesTotaleMuro = RIS_PesFustoMuro + RIS_PesRivestimento + RIS_PesFondazMuro

        'volume totale muro
        RIS_VolFondazMuro /= 1000000
        ' Volumes are divided by 1,000,000 before they are summed, and the total is multiplied by
        ' RIS_C_u_cls.
        RIS_VolFustoMuro /= 1000000
        RIS_VolTotaleMuro = RIS_VolFustoMuro + RIS_VolFondazMuro
        RIS_C_t_cls = RIS_C_u_cls * RIS_VolTotaleMuro
    End Sub

    ''' <summary>
    ''' Mode 1 gives False and mode 2 gives True. Any other mode gives True when there is at least
    ''' one restraint with translation type 0 or 2, or when ESG1_tirt_si or ESG1_pali_si is set.
    ''' </summary>
    Public Function MuroBloccatoKa() As Boolean

        '> caso manuale
        If FEM_temp_ka_sis = 1 Then
            Return False

            '> caso bloccato
        ElseIf FEM_temp_ka_sis = 2 Then
            Return True

            '> vincoli (presenza orizzontali)
        Else
            Dim p As Boolean = False
            If VINC1_Si Then
                For i As Integer = 0 To VINC1_num - 1
                    If VINC1_tp_Trasl(i) = 0 OrElse VINC1_tp_Trasl(i) = 2 Then
                        p = True
                        Exit For
                    End If
                Next i
            End If
            If ESG1_tirt_si Or ESG1_pali_si Or p Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    'NTC18  Cap.7
    ': S.10.5.3 e 6.2.3.1.2 NTC2008 [par.6.2.2.1 EC7-1]
    Public Function CalcolaRM_EC() As Double

        ' Returns 1 when the ka option is off or the wall is held, and 2 otherwise. CalcolaKhKv
        ' passes this value to the EC8 kh formula.
        If FEM_temp_ka = False OrElse MuroBloccatoKa() = True Then
            Return 1
        End If

        Return 2
    End Function

    Public Sub CalcolaBetamBetas()
        ' Manual mode 2 leaves every beta value as it was.
        If SSm1_b_manI = 2 Then
            Exit Sub
        End If

        If FEM_temp_ka = False OrElse MuroBloccatoKa() = True Then
            SSm1_bmv = 1
            SSm1_bmd = 1
            SSm1_brv = 1
        Else
            SSm1_bmv = MideVan.NorNTC17gen18.CoefBetaEmmeCap7p11p4(MideVan.NorNTC17gen18.TipoSL.SLCS)
            SSm1_bmd = MideVan.NorNTC17gen18.CoefBetaEmmeCap7p11p4(MideVan.NorNTC17gen18.TipoSL.SLD)
            ' Capped at 1. Example: bmv = 0.38 gives 0.57, and bmv = 0.8 gives 1.
            SSm1_brv = Math.Min(1.5 * SSm1_bmv, 1.0)
        End If

        ' Beta s values are computed in every case except manual mode 2, whether or not the wall
        ' is held.
        SSm1_bsv = MideVan.NorNTC17gen18.CoefBetaEsseCap7p11p4(MideVan.NorNTC17gen18.TipoSL.SLCS)
        SSm1_bsd = MideVan.NorNTC17gen18.CoefBetaEsseCap7p11p4(MideVan.NorNTC17gen18.TipoSL.SLD)
    End Sub

    Public Sub CalcolaKhKv()

        'Norme EC8
        If SSm1_k_manI_ec <> 3 Then
            Dim st As MideVan.NorEC8p1v2009.TipoSpettro, cs As MideVan.NorEC8p1v2009.CategoriaSuolo, soil As Double
            st = ConvertiTS_EC(SSM1_tipo_spe_ec)
            cs = ConvertiCS_EC(SSM1_coe_ter_ec)
            soil = MideVan.NorEC8p1v2009.CoefficienteTerreno(st, cs)
            Dim rm As Double = CalcolaRM_EC()
            SSm1_kh_ec = MideVan.NorEC8p5v2004.CoefficienteKhMuri(soil, SSM1_ag_ec, rm)  'kh
            SSm1_kv_ec = MideVan.NorEC8p5v2004.CoefficienteKvMuri(SSM1_ag_ec, SSM1_avg_ec, SSm1_kh_ec)  'kv
            SSm1_kh_sg_ec = MideVan.NorEC8p5v2004.CoefficienteKhPendii(soil, SSM1_coe_top_ec, SSM1_ag_ec) 'kh
            SSm1_kv_sg_ec = MideVan.NorEC8p5v2004.CoefficienteKvPendii(SSM1_ag_ec, SSM1_avg_ec, SSm1_kh_sg_ec) 'kv
            If SSm1_k_manI_ec = 2 Then
                SSm1_kv_ec = 0 : SSm1_kv_sg_ec = 0
            End If

        End If

        'Norme  ntc 2008
        If SSm1_k_manI <> 3 Then
            Dim ct As MideVan.NorNTC17gen18.CategoriaTopografica, cs As MideVan.NorNTC17gen18.CategoriaSottosuolo
            ct = ConvertiCT_NTC(SSM1_CatTopo)
            cs = ConvertiCS_NTC(SSM1_CatSott)
            Dim khE_v As Double = MideVan.NorNTC17gen18.AccelerazioneAmaxCap7p11(ct, cs, SSM1_Fov, SSM1_agv)
            Dim khE_d As Double = MideVan.NorNTC17gen18.AccelerazioneAmaxCap7p11(ct, cs, SSM1_Fod, SSM1_agd)

            '[Par. NTC 2008 7.11.3.5.2 + a. ]
            SSm1_khv = SSm1_bmv * khE_v / 9.81
            SSm1_khd = SSm1_bmd * khE_d / 9.81
            SSm1_kvv = 0.5 * SSm1_khv
            SSm1_kvd = 0.5 * SSm1_khd
            SSm1_khv_ri = SSm1_brv * khE_v / 9.81

            SSm1_kvv_ri = 0.5 * SSm1_khv_ri
            SSm1_khv_sg = SSm1_bsv * khE_v / 9.81
            SSm1_khd_sg = SSm1_bsd * khE_d / 9.81
            SSm1_kvv_sg = 0.5 * SSm1_khv_sg
            SSm1_kvd_sg = 0.5 * SSm1_khd_sg
            If SSm1_k_manI = 2 Then
                SSm1_kvv = 0
                SSm1_kvd = 0
                SSm1_kvv_ri = 0
                SSm1_kvv_sg = 0
                SSm1_kvd_sg = 0
            End If
        End If
    End Sub


    ''' <summary>
    ''' Numbers the unknowns and fills fem_minc. Columns 1 to 3 of each element row hold its start
    ''' node's rotation, vertical and horizontal unknowns, and columns 4 to 6 hold its end node's.
    ''' </summary>
    Public Sub fe3_CreazioneMatriceIncidenza(ByRef ritorno As Integer)
        Dim ifs As Integer, jfs As Integer
        Dim ss1 As String = ""

        ritorno = 1

        '> inserimento incognito nodali --- 3
        For ifs = 1 To f2d.fem_nnod
            AggiungiIncognita(f2d, ritorno, "|NomeNodo=" & ifs & "|Tipo=rotazione|")
            If ritorno = 0 Then Return
            AggiungiIncognita(f2d, ritorno, "|NomeNodo=" & ifs & "|Tipo=verticale|")
            If ritorno = 0 Then Return
            AggiungiIncognita(f2d, ritorno, "|NomeNodo=" & ifs & "|Tipo=orizzontale|")
            If ritorno = 0 Then Return

            For jfs = 1 To f2d.fem_nast
                ' ElseIf means an element whose start and end are the same node fills only columns
                ' 1 to 3.
                If f2d.fem_ast(jfs, 0) = ifs Then
                    '> ko
                    f2d.fem_minc(jfs, 1) = f2d.fem_ninc - 2
                    f2d.fem_minc(jfs, 2) = f2d.fem_ninc - 1
                    f2d.fem_minc(jfs, 3) = f2d.fem_ninc
                    '> ok
                ElseIf f2d.fem_ast(jfs, 1) = ifs Then
                    '> ko
                    f2d.fem_minc(jfs, 4) = f2d.fem_ninc - 2
                    f2d.fem_minc(jfs, 5) = f2d.fem_ninc - 1
                    f2d.fem_minc(jfs, 6) = f2d.fem_ninc
                    '> ok
                End If
            Next jfs
        Next ifs

        '> pali come elementi esplciti da incastrare con asta fondazione(sopra)
        If ESG1_pali_si Then
            ' For each pile flagged in ESG1_pali_cern, a new "speciale" unknown replaces column 4
            ' (the end rotation) of the pile element ending at FEM_pPal(ifs). That frees the
            ' pile's end rotation from the node's shared one.
            If FEM_temp_pali_mod = 2 Then
                For ifs = 0 To ESG1_pali_num - 1
                    If ESG1_pali_cern(ifs) Then
                        For jfs = 1 To f2d.fem_nast
                            If f2d.fem_ast(jfs, 1) = FEM_pPal(ifs) Then
                                If EstraiStringaDaTesto(f2d.fem_InfoAst(jfs), "palo", ss1, "=") Then
                                    If Integer.Parse(ss1) = ifs Then
                                        AggiungiIncognita(f2d, ritorno, "|NomeNodo=" & FEM_pPal(ifs) & "|Tipo=speciale|")
                                        If ritorno = 0 Then Return
                                        '> ok
                                        f2d.fem_minc(jfs, 4) = f2d.fem_ninc
                                    End If
                                End If
                            End If
                        Next jfs
                    End If
                Next ifs
            End If
        End If
    End Sub

End Module
