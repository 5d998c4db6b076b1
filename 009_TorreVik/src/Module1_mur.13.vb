' Fills one slot, index icas, of the module-level load-case arrays with partial multipliers for an
' ultimate limit state combination. One routine uses the A1 factor set and tags the case SLU; the
' other uses A2 and tags it SLU_GEO. Each routine writes the name, description and type first,
' then the five fixed multipliers, then walks every load group switched on by its CAR1_ flag and
' maps each load's Tipo_CarT to a multiplier. The mapping is 1 for nessuno, 0 for eccezionale,
' gamma alone for the two permanent types, and gamma times the combination coefficient for all
' other types. Every seismic companion array is set to 0 and the seismic flag is turned off. The
' CAR1_ flags, counts and type arrays must be filled before either call, and the CAS1_ arrays must
' be sized to hold icas and every load index.
Imports Microsoft.Xna.Framework

Partial Module Module1_mur


    'carichi variabili non caratterizzabili 


    ' coefficienti parziali 


    'carico sismico orizzontale
    'terreno a tergo


    'carichi nulli sempre nonchè terreno di fondazione, che nei casi di progetto 1 ed 2 è sempre sfavorevole

    'carico strutturale sul paramento

    Public Sub ImpostaCasoSluA1(icas As Integer, nome As String, desc As String, nor As NormativaUsata)

        ' The slot is overwritten, not cleared. Entries of a load group whose CAR1_ flag is off
        ' keep whatever an earlier call left in the same slot.
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' The type has to be stored before the loops below, because every CalcolaPsiTot_ call
        ' reads CAS1_tipo(icas) to pick the combination coefficient.
        CAS1_tipo(icas) = tipo_cas.SLU

        ' All five multipliers come from the identical call (A1, permanent structural, True, nor),
        ' so they always hold one shared value. Giving one of them a different factor needs its
        ' own arguments here.
        CAS1_cM_pp(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terM(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldM(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terC(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldC(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)

        ' No seismic share in this case. The value 2 is stored as is; the A2 routine stores the
        ' same value.
        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        ' In VB.NET a single As clause covers the whole list, so i, j and k are all Integer.
        Dim i, j, k As Integer


        'terreno a tergo
        If CAR1_Tnas_si Then
            ' The loop runs from 0 to CAR1_Tnas_num - 1 and does nothing when the count is 0. The
            ' second dimension of CAS1_C_ter_nas must reach at least that many columns.
            For i = 0 To CAR1_Tnas_num - 1

                ' nessuno gets a neutral 1.0 instead of going through CalcolaGammaF_, so a load
                ' with no category is carried at its plain value.
                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    ' Permanent loads take gamma only, with no combination coefficient, so they
                    ' always enter at full value times the A1 factor.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale Then
                    ' A 0 multiplier removes exceptional loads from this ultimate combination
                    ' completely, both in the static and the seismic array.
                    CAS1_C_ter_nas(icas, i) = 0.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                Else
                    ' Else catches every Tipo_CarT value not tested above, such as other variable
                    ' loads, and applies the same gamma × psi product.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                End If
            Next
        End If
        'terreno di fondazione

        If CAR1_Tpun_si Then
            ' Foundation-soil loads follow the same type-to-multiplier mapping, indexed by j into
            ' the CAS1_C_ter_pun columns.
            For j = 0 To CAR1_Tpun_num - 1

                If CAR1_Tpun_tipo(j) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, j) = 1.0
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tpun_tipo(j), True, nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tpun_tipo(j), True, nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_pun(icas, j) = 0.0
                    CAS1_C_ter_pun_sism(icas, j) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tpun_tipo(j), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(j), nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                Else
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tpun_tipo(j), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(j), nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                End If
            Next
        End If
        'carichi strutturali sul paramento e' un po piu complicata.....perche (visto che l'eventuale 
        'carico strutturale verticale  viene ridotto all'intradosso si aggiunge una quota nel ca dello schiacciamento 

        If CAR1_Tst_si Then
            ' In the A1 case, each of the three structural loads on the wall face is set only when
            ' its own sub-flag (_1_si, _2_si, _3_si) is true. Each writes a single scalar per case
            ' instead of a per-load column.
            If CAR1_Tst_1_si Then
                ' The first structural load reads its type from CAR1_Tst_tipo, which has no
                ' numeric suffix, and writes CAS1_C_str_T.
                If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                    CAS1_C_str_T(icas) = 1.0
                    CAS1_C_str_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor)
                    CAS1_C_str_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor)
                    CAS1_C_str_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_tipo = Tipo_CarT.eccezionale Then
                    CAS1_C_str_T(icas) = 0.0
                    CAS1_C_str_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                    CAS1_C_str_T_sism(icas) = 0.0
                Else
                    CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                    CAS1_C_str_T_sism(icas) = 0.0
                End If
            End If
            ' The second structural load repeats the mapping from CAR1_Tst_2_tipo into
            ' CAS1_C_str_2_T.
            If CAR1_Tst_2_si Then
                If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                    CAS1_C_str_2_T(icas) = 1.0
                    CAS1_C_str_2_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor)
                    CAS1_C_str_2_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor)
                    CAS1_C_str_2_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_2_tipo = Tipo_CarT.eccezionale Then
                    CAS1_C_str_2_T(icas) = 0.0
                    CAS1_C_str_2_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                    CAS1_C_str_2_T_sism(icas) = 0.0
                Else
                    CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                    CAS1_C_str_2_T_sism(icas) = 0.0
                End If
            End If
            ' The third structural load repeats the mapping from CAR1_Tst_3_tipo into
            ' CAS1_C_str_3_T.
            If CAR1_Tst_3_si Then
                If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                    CAS1_C_str_3_T(icas) = 1.0
                    CAS1_C_str_3_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor)
                    CAS1_C_str_3_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor)
                    CAS1_C_str_3_T_sism(icas) = 0.0
                ElseIf CAR1_Tst_3_tipo = Tipo_CarT.eccezionale Then
                    CAS1_C_str_3_T(icas) = 0.0
                    CAS1_C_str_3_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                    CAS1_C_str_3_T_sism(icas) = 0.0
                Else
                    CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                    CAS1_C_str_3_T_sism(icas) = 0.0
                End If
            End If
        End If

        If CAR1_Snas_si Then
        End If

        If CAR1_Spun_si Then
            ' Point structural loads are looped with k over CAR1_Spun_num entries into the
            ' CAS1_C_str_pun columns, using the same mapping as the soil groups.
            For k = 0 To CAR1_Spun_num - 1

                If CAR1_Spun_tipo(k) = Tipo_CarT.nessuno Then
                    CAS1_C_str_pun(icas, k) = 1.0
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(k), True, nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(k), True, nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.eccezionale Then
                    CAS1_C_str_pun(icas, k) = 0.0
                    CAS1_C_str_pun_sism(icas, k) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(k), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(k), nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                Else
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(k), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(k), nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' This routine mirrors ImpostaCasoSluA1 but passes InsGammaA.A2 to every CalcolaGammaF_ call
    ''' and tags the case SLU_GEO. Because CalcolaPsiTot_ receives the case type, the combination
    ''' coefficients are looked up for SLU_GEO here, not for SLU, so traffic and other variable
    ''' multipliers can differ between the two routines even for the same load type.
    ''' </summary>
    Public Sub ImpostaCasoSluA2(icas As Integer, nome As String, desc As String, nor As NormativaUsata)

        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' As in the A1 routine, the type has to be in place before the loops, because
        ' CalcolaPsiTot_ reads it back from CAS1_tipo(icas).
        CAS1_tipo(icas) = tipo_cas.SLU_GEO

        ' The five fixed multipliers share one value, taken from the A2 permanent-structural
        ' factor.
        CAS1_cM_pp(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terM(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldM(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terC(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldC(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)

        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        Dim i, j, k As Integer


        'terreno a tergo
        If CAR1_Tnas_si Then
            ' Soil behind the wall is mapped the same way as in A1, with A2 gamma factors.
            For i = 0 To CAR1_Tnas_num - 1

                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_nas(icas, i) = 0.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                Else
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                End If
            Next
        End If
        'terreno di fondazione

        If CAR1_Tpun_si Then
            ' Foundation-soil loads are mapped with A2 factors into the CAS1_C_ter_pun columns.
            For j = 0 To CAR1_Tpun_num - 1

                If CAR1_Tpun_tipo(j) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, j) = 1.0
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(j), True, nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(j), True, nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_pun(icas, j) = 0.0
                    CAS1_C_ter_pun_sism(icas, j) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tpun_tipo(j) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(j), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(j), nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                Else
                    CAS1_C_ter_pun(icas, j) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(j), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(j), nor)
                    CAS1_C_ter_pun_sism(icas, j) = 0.0
                End If
            Next
        End If
        'carichi strutturali sul paramento e' un po piu complicata.....perche (visto che l'eventuale 
        'carico strutturale verticale  viene ridotto all'intradosso si aggiunge una quota nel ca dello schiacciamento 

        If CAR1_Tst_si Then
            ' Unlike the A1 routine, this branch does not test the sub-flags CAR1_Tst_1_si, _2_si
            ' and _3_si. Whenever CAR1_Tst_si is true, all three structural multipliers are
            ' written from their type fields, including a load that A1 would leave unset.
            If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_T(icas) = 0.0
                CAS1_C_str_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
            ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            Else
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            End If
            ' The second structural load is written unconditionally inside the CAR1_Tst_si block,
            ' from CAR1_Tst_2_tipo.
            If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_2_T(icas) = 0.0
                CAS1_C_str_2_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            Else
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            End If
            ' The third structural load is likewise written whenever CAR1_Tst_si is true.
            If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_3_T(icas) = 0.0
                CAS1_C_str_3_T_sism(icas) = 0.0     'ec carico eccezionale sfavorevole
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            Else
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            End If
        End If

        If CAR1_Snas_si Then

        End If

        If CAR1_Spun_si Then
            ' The point structural loop matches the A1 one, with A2 gamma factors and psi looked
            ' up for SLU_GEO.
            For k = 0 To CAR1_Spun_num - 1

                If CAR1_Spun_tipo(k) = Tipo_CarT.nessuno Then
                    CAS1_C_str_pun(icas, k) = 1.0
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A2, CAR1_Spun_tipo(k), True, nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A2, CAR1_Spun_tipo(k), True, nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.eccezionale Then
                    CAS1_C_str_pun(icas, k) = 0.0
                    CAS1_C_str_pun_sism(icas, k) = 0.0     'ec carico eccezionale sfavorevole
                ElseIf CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_tandem Or CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_distribuiti Or CAR1_Spun_tipo(k) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A2, CAR1_Spun_tipo(k), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(k), nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                Else
                    CAS1_C_str_pun(icas, k) = CalcolaGammaF_(InsGammaA.A2, CAR1_Spun_tipo(k), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(k), nor)
                    CAS1_C_str_pun_sism(icas, k) = 0.0
                End If
            Next
        End If

    End Sub


End Module
