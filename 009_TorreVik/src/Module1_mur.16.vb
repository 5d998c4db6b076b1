' Fills the shared per-case arrays for one serviceability load combination in slot icas: one
' procedure for the characteristic case and one for the frequent case, which differ only in the
' case type they store. Each writes the name, description and type, sets the five amplification
' multipliers to 1 and turns the minimum-thrust option off. It then walks the Tnas, Tpun, Tst and
' Spun load groups and gives every load a static coefficient and a seismic coefficient. The static
' coefficient depends only on the load's Tipo_CarT category: 1 for nessuno and permanent loads, 0
' for eccezionale, and the CalcolaPsiTot_ result for everything else, while every seismic
' coefficient is 0. The CAR1_ flags, counts and categories must be filled before either procedure
' runs, and the CAS1_ arrays must already be sized for icas and for every load index.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Module Module1_mur

#Region "Dichiarazioni"

    'Carichi traffico
    '=================


    'Definizione dei casi di carico
    '===============================

    'Moltiplicatori di carico

#End Region 'Dichiarazioni

#Region "Procedure2"

    ''' <summary>
    ''' Configures case icas as a characteristic combination. The case type is stored before the
    ''' load loops, so each CalcolaPsiTot_ call below reads tipo_cas.Caratteristica back from
    ''' CAS1_tipo(icas). If the type assignment were moved after the loops, those calls would get
    ''' whatever type the slot held before.
    ''' </summary>
    Sub ImpostaCasoSleCaratteristica(ByVal icas As Integer, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)
        ' Load index reused by the three loops below; its value carries nothing from one loop to
        ' the next.
        Dim i As Integer

        'dati
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' Must stay ahead of the load loops. CalcolaPsiTot_ is passed CAS1_tipo(icas) rather than
        ' a literal, so this value selects the psi factor used for variable loads.
        CAS1_tipo(icas) = tipo_cas.Caratteristica

        'fattori amplificativi unitari
        CAS1_cM_pp(icas) = 1
        ' Together with CAS1_cM_pp set just above, all five amplification multipliers for this
        ' case are 1, so the loads they scale are taken at their unamplified value.
        CAS1_cM_terM(icas) = 1
        CAS1_cM_fldM(icas) = 1
        CAS1_cM_terC(icas) = 1
        CAS1_cM_fldC(icas) = 1

        'spinta minima
        CAS1_Ssm_SI(icas) = False
        ' The minimum-thrust option is off for this case, yet CAS1_Ssm_SI_sg is still overwritten
        ' with 2, so the slot never keeps a value left there by an earlier case.
        CAS1_Ssm_SI_sg(icas) = 2

        'Carichi ter nast
        If CAR1_Tnas_si = True Then
            ' Runs once for each Tnas load, from 0 to CAR1_Tnas_num - 1, so the second dimension
            ' of both CAS1_C_ter_nas arrays must cover that range; a count of 0 runs no
            ' iterations. When CAR1_Tnas_si is False, the whole group is skipped and this case's
            ' entries keep their previous values.
            For i = 0 To CAR1_Tnas_num - 1
                ' The nessuno category and both permanent categories get coefficient 1, so these
                ' loads enter the combination at full value whatever the case type.
                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    ' Every branch of every group sets the seismic coefficient to 0, so no load
                    ' here contributes a seismic share to this case.
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale) Then
                    ' Exceptional loads get 0 and drop out of this combination entirely.
                    CAS1_C_ter_nas(icas, i) = 0.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    ' Traffic loads are scaled by the psi factor that CalcolaPsiTot_ returns for
                    ' this case type, load category and code. The 1.0 factor leaves that value
                    ' unchanged: a returned 0.75 gives a stored coefficient of 0.75.
                    CAS1_C_ter_nas(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                Else
                    ' Any category not matched above gets the same psi-based value as the three
                    ' traffic categories.
                    CAS1_C_ter_nas(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                End If
            Next i
        End If

        'Carichi ter punt
        If CAR1_Tpun_si = True Then
            ' Applies the Tnas rules to each of the CAR1_Tpun_num point loads and stores the
            ' results per case and per load in CAS1_C_ter_pun and its seismic array.
            For i = 0 To CAR1_Tpun_num - 1
                If CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_ter_pun(icas, i) = 0.0
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                Else
                    CAS1_C_ter_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                End If
            Next i
        End If

        'Carico stradale
        If CAR1_Tst_si = True Then

            ' The road load has up to three components, each with its own category and its own
            ' per-case arrays. All three are classified whenever CAR1_Tst_si is True, and a
            ' component whose category is nessuno still gets 1, not 0.
            If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_T(icas) = 0.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                ' For a traffic road load, the coefficient is the characteristic psi. The frequent
                ' procedure makes the same call with tipo_cas.Frequente, so one load can receive
                ' different coefficients in the two cases.
                CAS1_C_str_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            Else
                CAS1_C_str_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            End If

            ' Second road component, classified by the same rules and stored in CAS1_C_str_2_T.
            If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_2_T(icas) = 0.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_2_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            Else
                CAS1_C_str_2_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            End If

            ' Third road component, classified by the same rules and stored in CAS1_C_str_3_T.
            If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_3_T(icas) = 0.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_3_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            Else
                CAS1_C_str_3_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            End If

        End If

        'Carichi stradali puntuali
        If CAR1_Spun_si = True Then
            ' Point road loads, CAR1_Spun_num of them, classified by the same rules into
            ' CAS1_C_str_pun for this case and each load index.
            For i = 0 To CAR1_Spun_num - 1
                If (CAR1_Spun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_str_pun(icas, i) = 0.0
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                Else
                    CAS1_C_str_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Configures case icas as a frequent combination, using exactly the steps of
    ''' ImpostaCasoSleCaratteristica. Only the stored type differs, and because that type is what
    ''' CalcolaPsiTot_ receives, only the psi-based coefficients change. A change to the category
    ''' rules must be made in both procedures to keep the two cases consistent.
    ''' </summary>
    Sub ImpostaCasoSleFreq(ByVal icas As Integer, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)
        Dim i As Integer

        'dati
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' Stored before the loops so that each CalcolaPsiTot_ call below sees tipo_cas.Frequente.
        CAS1_tipo(icas) = tipo_cas.Frequente

        'fattori amplificativi unitari
        CAS1_cM_pp(icas) = 1
        ' As in the characteristic case, all five multipliers are 1.
        CAS1_cM_terM(icas) = 1
        CAS1_cM_fldM(icas) = 1
        CAS1_cM_terC(icas) = 1
        CAS1_cM_fldC(icas) = 1

        'spinta minima
        CAS1_Ssm_SI(icas) = False
        ' Minimum thrust stays off here too, and CAS1_Ssm_SI_sg is again set to 2.
        CAS1_Ssm_SI_sg(icas) = 2

        'Carichi ter nast
        If CAR1_Tnas_si = True Then
            ' If CAR1_Tnas_si is False, none of this case's Tnas coefficients are written, so the
            ' slot's earlier values are left as they were.
            For i = 0 To CAR1_Tnas_num - 1
                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale) Then
                    ' Exceptional loads are excluded from the frequent combination as well.
                    CAS1_C_ter_nas(icas, i) = 0.0
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    ' For the same traffic load, the frequent psi returned here takes the place of
                    ' the characteristic psi that ImpostaCasoSleCaratteristica stores in its own
                    ' slot; permanent and exceptional loads get the same 1 or 0 in both.
                    CAS1_C_ter_nas(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                Else
                    CAS1_C_ter_nas(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0.0
                End If
            Next i
        End If

        'Carichi ter punt
        If CAR1_Tpun_si = True Then
            ' Point loads of the Tpun group, classified like the Tnas loads above.
            For i = 0 To CAR1_Tpun_num - 1
                If CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1.0
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_ter_pun(icas, i) = 0.0
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                Else
                    CAS1_C_ter_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0.0
                End If
            Next i
        End If

        'Carico stradale
        If CAR1_Tst_si = True Then

            ' The three road components are handled as in the characteristic case; only the
            ' psi-based branches differ, because the case type does.
            If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_T(icas) = 1.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_T(icas) = 0.0
                CAS1_C_str_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            Else
                CAS1_C_str_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0.0
            End If

            If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_2_T(icas) = 1.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_2_T(icas) = 0.0
                CAS1_C_str_2_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_2_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            Else
                CAS1_C_str_2_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0.0
            End If

            If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_3_T(icas) = 1.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_3_T(icas) = 0.0
                CAS1_C_str_3_T_sism(icas) = 0.0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem _
                OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti _
                OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_3_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            Else
                CAS1_C_str_3_T(icas) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0.0
            End If

        End If

        'Carichi stradali puntuali
        If CAR1_Spun_si = True Then
            ' Point road loads for the frequent case. This is the last group, so the slot is
            ' complete once this loop ends.
            For i = 0 To CAR1_Spun_num - 1
                If (CAR1_Spun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1.0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_str_pun(icas, i) = 0.0
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem _
                    OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti _
                    OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                Else
                    CAS1_C_str_pun(icas, i) = 1.0 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0.0
                End If
            Next i
        End If

    End Sub

#End Region 'Procedure2

End Module
