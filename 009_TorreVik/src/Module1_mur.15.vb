' Fills the shared CAS1_* arrays for one load case slot `icas`, reading the CAR1_* load
' definitions that must already be filled in. Two routines are shown. ImpostaCasoSluSisma writes a
' static and a seismic coefficient for each active load. ImpostaCasoSluEccezionale writes static
' coefficients and zeroes every seismic one. Both follow the same steps: set name, description and
' case type, then set the material coefficients, then set the seismic flags, then work through
' each active load group. Within a group the coefficient depends only on the load's Tipo_CarT
' value and, for traffic and other types, on CalcolaPsi_ for the chosen NormativaUsata.
Partial Module Module1_mur
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''carichi Normativa Ponti ''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "CAR1"
#End Region

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
#Region "CASI"
#End Region
    
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''' CONTINUA Module1


    ''' <summary>
    ''' Assegna al caso sismico tutti i parametri
    ''' -coeff sicurezza sul peso proprio
    ''' -coeff sicurezza su terreno e fluido
    ''' -parametro se considerare o meno l'azione sismica
    ''' Azioni sulla Testa del Muro
    ''' Carichi variabili sul Terrapieno retrostante
    ''' </summary>
    Public Sub ImpostaCasoSluSisma(ByVal icas As Integer, ByVal tcas As tipo_cas, ByVal nome As String, ByVal desc As String, ByVal kv_sg As Integer, ByVal nor As NormativaUsata)
        ' The case metadata is stored at index `icas`. The CAS1 arrays must already be sized to
        ' hold that index, or the assignment throws.
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        CAS1_tipo(icas) = tcas

        ' All five material coefficients, for self weight and for the soil and fluid terms, are
        ' forced to 1. This case therefore applies no partial reduction to those actions, whatever
        ' a previous use of slot `icas` left there.
        CAS1_cM_pp(icas) = 1.0F
        CAS1_cM_terM(icas) = 1.0F
        CAS1_cM_fldM(icas) = 1.0F
        CAS1_cM_terC(icas) = 1.0F
        CAS1_cM_fldC(icas) = 1.0F

        ' The seismic action is enabled for this case. `kv_sg` is stored unchanged so that later
        ' code can read the choice the caller made for this case.
        CAS1_Ssm_SI(icas) = True
        CAS1_Ssm_SI_sg(icas) = kv_sg

        ' `i` indexes the backfill load lists and `j` indexes the wall-head point loads. Both are
        ' plain counters over the 0-based CAR1 arrays.
        Dim i, j As Integer
        ' Each load group is processed only when its `_si` flag is True. When a group is inactive,
        ' the coefficients for slot `icas` keep whatever values they held before, so callers
        ' should not read them for that group.
        If (CAR1_Tnas_si = True) Then
            For i = 0 To CAR1_Tnas_num - 1
                ' Every branch writes a pair of values, the static coefficient and the seismic
                ' one. For example, with CAR1_Tnas_num = 2 and types (permanente_strutturale,
                ' eccezionale), slot icas receives static (1, 0) and seismic (1, 0).
                If (CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    ' A load of type nessuno keeps full weight statically but gets 0.3 in the
                    ' seismic combination. This is the only type whose two coefficients differ in
                    ' this routine.
                    CAS1_C_ter_nas_sism(icas, i) = 0.3
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    CAS1_C_ter_nas_sism(icas, i) = 1.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    CAS1_C_ter_nas_sism(icas, i) = 1.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale) Then
                    ' Loads of type eccezionale are removed from the seismic case entirely: both
                    ' coefficients are 0, so they contribute nothing here.
                    CAS1_C_ter_nas(icas, i) = 0.0F
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or _
                    CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                    CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    ' Traffic loads (tandem, distributed, crowd) take the value CalcolaPsi_
                    ' returns for argument 2, their type and the standard `nor`. That same value
                    ' is used for both the static and the seismic coefficient.
                    CAS1_C_ter_nas(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                Else
                    ' Any other type falls through to the same CalcolaPsi_ call as the traffic
                    ' branch. So every type not matched above is weighted exactly like traffic,
                    ' and a new Tipo_CarT value would land here.
                    CAS1_C_ter_nas(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                End If
            Next
        End If
        ' Backfill point loads use the same type-to-coefficient table as the distributed backfill
        ' loads above. They are indexed by `i` from 0 to CAR1_Tpun_num - 1, and a count of 0
        ' writes nothing.
        If (CAR1_Tpun_si = True) Then
            For i = 0 To CAR1_Tpun_num - 1
                If (CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.3
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 1.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 1.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_ter_pun(icas, i) = 0.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or _
                   CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                   CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_ter_pun(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                Else
                    CAS1_C_ter_pun(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                End If
            Next
        End If
        ' The first load group on the wall head is a single load rather than a list, so one pair
        ' of CAS1_C_str_T values per case is enough. The type rules match those of the list
        ' groups.
        If (CAR1_Tst_si = True) Then
            If (CAR1_Tst_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 0.3
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_T(icas) = 0.0F
                CAS1_C_str_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_T(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
            Else
                CAS1_C_str_T(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
            End If
        End If
       
        ' The second wall-head load repeats the rules of the first one, writing to its own
        ' CAS1_C_str_2_T pair. Its type is read from CAR1_Tst_2_tipo, independently of the first
        ' load.
        If (CAR1_Tst_2_si = True) Then
            If (CAR1_Tst_2_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 0.3
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_2_T(icas) = 0.0F
                CAS1_C_str_2_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_2_T(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
            Else
                CAS1_C_str_2_T(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
            End If
        End If


        ' The third wall-head load follows the same table again. Keep these three blocks in step
        ' when changing a coefficient, because nothing shares the logic between them.
        If (CAR1_Tst_3_si = True) Then
            If (CAR1_Tst_3_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 0.3
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 1.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_3_T(icas) = 0.0F
                CAS1_C_str_3_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_3_T(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
            Else
                CAS1_C_str_3_T(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
            End If
        End If

        If (CAR1_Snas_si = True) Then
           
        End If
        ' Wall-head point loads are indexed by `j` and written to the 2D arrays at (icas, j). The
        ' arrays must therefore have room for at least CAR1_Spun_num entries in the second
        ' dimension.
        If (CAR1_Spun_si = True) Then
            For j = 0 To CAR1_Spun_num - 1
                If (CAR1_Spun_tipo(j) = Tipo_CarT.nessuno) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 0.3
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 1.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 1.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.eccezionale) Then
                    CAS1_C_str_pun(icas, j) = 0.0F
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_tandem Or _
                    CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                    CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_str_pun(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                    CAS1_C_str_pun_sism(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                Else
                    CAS1_C_str_pun(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                    CAS1_C_str_pun_sism(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Sets up an exceptional-case slot. It uses the same inputs as the seismic routine minus
    ''' `kv_sg`, and it ends with a coefficient table in which no load reaches the seismic part of
    ''' the calculation.
    ''' </summary>
    Public Sub ImpostaCasoSluEccezionale(ByVal icas As Integer, ByVal tcas As tipo_cas, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        CAS1_tipo(icas) = tcas
        ' As in the seismic case, all material coefficients are reset to 1 for this slot before
        ' any load coefficient is written.
        CAS1_cM_pp(icas) = 1.0F
        CAS1_cM_terM(icas) = 1.0F
        CAS1_cM_fldM(icas) = 1.0F
        CAS1_cM_terC(icas) = 1.0F
        CAS1_cM_fldC(icas) = 1.0F

        ' The seismic action is switched off for this case. CAS1_Ssm_SI_sg gets the fixed value 2
        ' instead of a value from the caller, so the slot never keeps a stale value from an
        ' earlier seismic setup.
        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        Dim i, j As Integer
        ' Every `_sism` coefficient written from here on is 0. Only the static coefficients vary
        ' with load type, so the seismic arrays stay consistent even though CAS1_Ssm_SI is False.
        If (CAR1_Tnas_si = True) Then
            For i = 0 To CAR1_Tnas_num - 1
                If (CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    ' Unlike the seismic routine, nessuno gets 0 rather than 0.3 for its seismic
                    ' coefficient here. Its static coefficient stays at 1.
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale) Then
                    ' Exceptional loads take full weight (1) in this case, whereas the seismic
                    ' routine gives them 0. For example, a backfill load of type eccezionale gives
                    ' static 1 here and static 0 in the seismic case.
                    CAS1_C_ter_nas(icas, i) = 1.0F
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or _
                   CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                   CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    ' Traffic types and the fallback Else branch both use CalcolaPsi_ with
                    ' argument 2 for the static coefficient, exactly as in the seismic routine. So
                    ' for a given `nor` these loads get the same static weight in both cases.
                    CAS1_C_ter_nas(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                Else
                    CAS1_C_ter_nas(icas, i) = CalcolaPsi_(2, CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0F
                End If
            Next
        End If
        ' Backfill point loads repeat the distributed-load table. They get 1 for nessuno, the
        ' permanent types and eccezionale, and CalcolaPsi_ for the rest, with 0 for every seismic
        ' coefficient.
        If (CAR1_Tpun_si = True) Then
            For i = 0 To CAR1_Tpun_num - 1
                If (CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0F
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem Or _
                                      CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                                      CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_ter_pun(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                Else
                    CAS1_C_ter_pun(icas, i) = CalcolaPsi_(2, CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0F
                End If
            Next
        End If
        ' The first wall-head load gives static 1 for every non-traffic type, including
        ' eccezionale, and static CalcolaPsi_ otherwise. Its seismic value is always 0.
        If (CAR1_Tst_si = True) Then
            If (CAR1_Tst_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_T(icas) = 1.0F
                CAS1_C_str_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                                   CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                                   CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_T(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0F
            Else
                CAS1_C_str_T(icas) = CalcolaPsi_(2, CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0F
            End If
        End If
        
        ' The second wall-head load uses the same rules as the first. Its values are written only
        ' when CAR1_Tst_2_si is True.
        If (CAR1_Tst_2_si = True) Then
            If (CAR1_Tst_2_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_2_T(icas) = 1.0F
                CAS1_C_str_2_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                                   CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                                   CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_2_T(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0F
            Else
                CAS1_C_str_2_T(icas) = CalcolaPsi_(2, CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0F
            End If
        End If

        ' The third wall-head load uses the same rules, written to the CAS1_C_str_3_T pair for
        ' this slot.
        If (CAR1_Tst_3_si = True) Then
            If (CAR1_Tst_3_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_3_T(icas) = 1.0F
                CAS1_C_str_3_T_sism(icas) = 0.0F
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem Or _
                                   CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                                   CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_3_T(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0F
            Else
                CAS1_C_str_3_T(icas) = CalcolaPsi_(2, CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0F
            End If
        End If

        If (CAR1_Snas_si = True) Then

        End If
        ' Wall-head point loads are filled for j from 0 to CAR1_Spun_num - 1 with the same rules
        ' as the other groups: static 1 or the CalcolaPsi_ value, seismic 0.
        If (CAR1_Spun_si = True) Then
            For j = 0 To CAR1_Spun_num - 1
                If (CAR1_Spun_tipo(j) = Tipo_CarT.nessuno) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.eccezionale) Then
                    CAS1_C_str_pun(icas, j) = 1.0F
                    ' An eccezionale point load gets static 1 and seismic 0. It is therefore fully
                    ' active only in this case and absent from the seismic case set up above.
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                ElseIf (CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_tandem Or _
                                      CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_distribuiti Or _
                                      CAR1_Spun_tipo(j) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_str_pun(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                Else
                    CAS1_C_str_pun(icas, j) = CalcolaPsi_(2, CAR1_Spun_tipo(j), nor)
                    CAS1_C_str_pun_sism(icas, j) = 0.0F
                End If
            Next
        End If

    End Sub
  
End Module
