' Fills one load-combination slot, chosen by icas, in the module-level CAS1_ arrays from the load
' definitions held in the CAR1_ flags, counts and type arrays. Both routines first store the
' slot's name, description and case type, then five model coefficients, then walk each enabled
' load group and pick a multiplier from that load's Tipo_CarT: 1 for nessuno, 0 for eccezionale,
' CalcolaGammaF_ alone for the two permanent types, and CalcolaGammaF_ times CalcolaPsiTot_ for
' every other type. ImpostaCasoSluA1A2 takes set A1 for pp and for the Tst and Spun groups, and
' set A2 for the other model coefficients and the Tnas and Tpun groups, while ImpostaCasoSluEqu
' takes every factor from set EQU. Every seismic companion entry written here is 0 and CAS1_Ssm_SI
' is False. The CAR1_ load data must be in place before either routine runs, because only groups
' whose flags are True at call time are written.
Partial Module Module1_mur

    ''' <summary>
    ''' Writes slot icas as an SLU case. icas must be a valid first index of every CAS1_ array, and
    ''' each CAR1_..._num must not exceed the second dimension of the matching two-dimensional CAS1_
    ''' array, or an IndexOutOfRangeException is raised after part of the slot has been written.
    ''' Entries for disabled groups, or past a group's count, are not touched and keep whatever they
    ''' held before.
    ''' </summary>
    Public Sub ImpostaCasoSluA1A2(ByVal icas As Integer, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)

        Dim i As Integer

        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' CAS1_tipo must be set before the loops below, because each CalcolaPsiTot_ call receives
        ' CAS1_tipo(icas) rather than a literal, so the psi values depend on this assignment.
        CAS1_tipo(icas) = tipo_cas.SLU

        ' Only pp uses set A1. The four ter and fld coefficients below use set A2. All five pass
        ' Tipo_CarT.permanente_strutturale and True, so the two sets are the only difference
        ' between them.
        CAS1_cM_pp(icas) = CalcolaGammaF_(InsGammaA.A1, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terM(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldM(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_terC(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldC(icas) = CalcolaGammaF_(InsGammaA.A2, Tipo_CarT.permanente_strutturale, True, nor)

        ' The seismic switch is cleared for this case, matching the zeros written to every _sism
        ' entry below. CAS1_Ssm_SI_sg gets the fixed value 2, the same value the EQU routine
        ' writes.
        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        ' The Tnas group is written only when its flag is True. A count of 0 runs the loop zero
        ' times and leaves the slot's Tnas entries unchanged.
        If CAR1_Tnas_si = True Then
            For i = 0 To CAR1_Tnas_num - 1
                ' The If chain is tested in order and only the first matching load type sets the
                ' pair of values for load i.
                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    ' A load with no type keeps its full value: factor 1, not 0, so it is neither
                    ' scaled nor dropped.
                    CAS1_C_ter_nas(icas, i) = 1
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    ' Permanent loads take CalcolaGammaF_ alone, with no psi factor.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale Then
                    ' Exceptional loads get factor 0, so they add nothing to this case.
                    CAS1_C_ter_nas(icas, i) = 0
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    ' The three traffic types are scaled by the product of both factors. For
                    ' example, if CalcolaGammaF_ returned 1.5 and CalcolaPsiTot_ returned 0.6, the
                    ' stored factor would be 0.9.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                Else
                    ' The Else branch uses the same product as the traffic branch, so any type not
                    ' tested above, including a value outside the listed members, is treated like
                    ' traffic.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                End If
            Next
        End If

        ' The Tpun group uses the same mapping as Tnas, also with set A2, bounded by
        ' CAR1_Tpun_num.
        If CAR1_Tpun_si = True Then
            For i = 0 To CAR1_Tpun_num - 1
                If CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, i) = 1
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(i), True, nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(i), True, nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_pun(icas, i) = 0
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                Else
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.A2, CAR1_Tpun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                End If
            Next
        End If

        ' The generic structural groups use set A1 instead of A2. The second and third generic
        ' groups are also handled inside this block. They are written whenever CAR1_Tst_si is True
        ' and skipped when it is False, and their own flags are not read here, unlike the EQU
        ' routine.
        If CAR1_Tst_si = True Then
            'permanenti strutturali generici

            If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                ' The three generic groups hold one value per case rather than per load, so each
                ' gets a single one-dimensional entry at icas.
                CAS1_C_str_T(icas) = 1
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_T(icas) = 0
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            Else
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            End If

            ' Second generic group: the same type mapping, applied to CAR1_Tst_2_tipo and stored
            ' in the _2_ arrays.
            If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_2_T(icas) = 1
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_2_T(icas) = 0
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            Else
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            End If

            ' Third generic group: the same mapping once more, stored in the _3_ arrays.
            If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_3_T(icas) = 1
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_3_T(icas) = 0
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            Else
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.A1, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            End If
        End If

        ' The Spun group is indexed per load like the terrain groups, but its factors come from
        ' set A1, as with the generic structural groups.
        If CAR1_Spun_si = True Then
            For i = 0 To CAR1_Spun_num - 1
                If CAR1_Spun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_str_pun(icas, i) = 1
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(i), True, nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(i), True, nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_str_pun(icas, i) = 0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                Else
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.A1, CAR1_Spun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes slot icas as an SLU_EQU case. It uses the same layout and index preconditions as
    ''' ImpostaCasoSluA1A2, but every CalcolaGammaF_ call uses set EQU.
    ''' </summary>
    Public Sub ImpostaCasoSluEqu(ByVal icas As Integer, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)

        Dim i As Integer

        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc
        ' The type is stored before the loops here as well, so CalcolaPsiTot_ is asked for SLU_EQU
        ' values instead of SLU ones.
        CAS1_tipo(icas) = tipo_cas.SLU_EQU

        ' Unlike the A1A2 routine, pp, terM and fldM pass False as the fourth argument while terC
        ' and fldC pass True. The two groups of model coefficients can therefore differ even
        ' though they share the set and the load type.
        CAS1_cM_pp(icas) = CalcolaGammaF_(InsGammaA.EQU, Tipo_CarT.permanente_strutturale, False, nor)
        CAS1_cM_terM(icas) = CalcolaGammaF_(InsGammaA.EQU, Tipo_CarT.permanente_strutturale, False, nor)
        CAS1_cM_fldM(icas) = CalcolaGammaF_(InsGammaA.EQU, Tipo_CarT.permanente_strutturale, False, nor)
        CAS1_cM_terC(icas) = CalcolaGammaF_(InsGammaA.EQU, Tipo_CarT.permanente_strutturale, True, nor)
        CAS1_cM_fldC(icas) = CalcolaGammaF_(InsGammaA.EQU, Tipo_CarT.permanente_strutturale, True, nor)

        ' The same non-seismic settings as in the SLU routine, so both case types leave the
        ' seismic data in the same state.
        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        ' The Tnas loop matches the A1A2 routine except for the set, so a change to the type
        ' mapping has to be made in both routines.
        If CAR1_Tnas_si = True Then
            For i = 0 To CAR1_Tnas_num - 1
                If CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_nas(icas, i) = 1
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    ' Every load-group factor passes True as the fourth argument, including
                    ' permanent loads, unlike three of the model coefficients above.
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tnas_tipo(i), True, nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_nas(icas, i) = 0
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                Else
                    CAS1_C_ter_nas(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tnas_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                End If
            Next
        End If

        ' The Tpun group uses the same EQU mapping, bounded by CAR1_Tpun_num.
        If CAR1_Tpun_si = True Then
            For i = 0 To CAR1_Tpun_num - 1
                If CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_ter_pun(icas, i) = 1
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tpun_tipo(i), True, nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tpun_tipo(i), True, nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_ter_pun(icas, i) = 0
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tpun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                Else
                    CAS1_C_ter_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tpun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                End If
            Next
        End If

        ' Here each of the three generic groups has its own enabling flag. Turning off the first
        ' group does not skip the second or the third, and a disabled group keeps its previous
        ' values in this slot.
        If CAR1_Tst_si = True Then
            'permanenti strutturali generici
            If CAR1_Tst_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_T(icas) = 1
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_tipo, True, nor)
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_T(icas) = 0
                CAS1_C_str_T_sism(icas) = 0
            ElseIf CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            Else
                CAS1_C_str_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            End If
        End If

        ' The second generic group is guarded by CAR1_Tst_2_si rather than by CAR1_Tst_si.
        If CAR1_Tst_2_si = True Then
            If CAR1_Tst_2_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_2_T(icas) = 1
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_2_tipo, True, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_2_T(icas) = 0
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            Else
                CAS1_C_str_2_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_2_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            End If
        End If

        ' The third generic group is guarded by CAR1_Tst_3_si in the same way.
        If CAR1_Tst_3_si = True Then
            If CAR1_Tst_3_tipo = Tipo_CarT.nessuno Then
                CAS1_C_str_3_T(icas) = 1
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_3_tipo, True, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.eccezionale Then
                CAS1_C_str_3_T(icas) = 0
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla Then
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            Else
                CAS1_C_str_3_T(icas) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Tst_3_tipo, True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            End If
        End If

        ' The Spun group uses set EQU like all the other factors here, so structural and terrain
        ' loads share one set in this case type.
        If CAR1_Spun_si = True Then
            For i = 0 To CAR1_Spun_num - 1
                If CAR1_Spun_tipo(i) = Tipo_CarT.nessuno Then
                    CAS1_C_str_pun(icas, i) = 1
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.permanente_strutturale Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Spun_tipo(i), True, nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.permanente_non_strutturale Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Spun_tipo(i), True, nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.eccezionale Then
                    CAS1_C_str_pun(icas, i) = 0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla Then
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Spun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                Else
                    ' This fallback gives any unlisted type the same gamma-times-psi product as
                    ' the traffic branch above.
                    CAS1_C_str_pun(icas, i) = CalcolaGammaF_(InsGammaA.EQU, CAR1_Spun_tipo(i), True, nor) * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                End If
            Next
        End If

    End Sub
End Module
