' Sets up the coefficients of a quasi-permanent load case and supplies the lookups for partial
' safety factors (gamma) and combination factors (psi) under two code sets, chosen by a
' NormativaUsata value. ImpostaCasoSleQuPerm writes into the shared CAS1_ arrays at slot icas,
' reads the load definitions from the shared CAR1_ fields, and calls CalcolaPsiTot_ for variable
' loads. CalcolaPsiTot_ picks which psi row (0, 1 or 2) applies from the case type and from
' whether the load matches CAR1_opzCar_tipo, then CalcolaPsi_ routes to the EC or NTC table.
' CalcolaGammaF_ routes the same way to two gamma tables keyed by combination set, load type and
' the favourable/unfavourable flag. CalcolaPsiTot_, CalcolaPsiNTC_ and both gamma tables return a
' fixed default instead of failing when no entry matches.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports TVComp
Imports IS_MideVanExtra

Partial Module Module1_mur


    ''' <summary>
    ''' Fills slot icas of the CAS1_ arrays as a quasi-permanent case. icas must lie within the
    ''' first dimension of every CAS1_ array, and the second dimension of the two-dimensional ones
    ''' must reach CAR1_Tnas_num - 1, CAR1_Tpun_num - 1 and CAR1_Spun_num - 1. For a load group
    ''' whose _si flag is False, the matching coefficients in this slot are not written and keep
    ''' whatever they held before.
    ''' </summary>
    Public Sub ImpostaCasoSleQuPerm(ByVal icas As Integer, ByVal nome As String, ByVal desc As String, ByVal nor As NormativaUsata)
        CAS1_nome(icas) = nome
        CAS1_desc(icas) = desc

        ' The type must be stored before the load loops, because every CalcolaPsiTot_ call below
        ' reads CAS1_tipo(icas) to choose the psi row; here that row is always psi2.
        CAS1_tipo(icas) = tipo_cas.Quasi_Perm

        ' All five cM multipliers are set to 1, so none of these components is scaled in this
        ' case.
        CAS1_cM_pp(icas) = 1
        CAS1_cM_terM(icas) = 1
        CAS1_cM_fldM(icas) = 1
        CAS1_cM_terC(icas) = 1
        CAS1_cM_fldC(icas) = 1

        ' Seismic combination is switched off for this case, which matches every _sism coefficient
        ' below being set to 0.
        CAS1_Ssm_SI(icas) = False
        CAS1_Ssm_SI_sg(icas) = 2

        ' Every load group below uses the same rule per load: nessuno and both permanent types get
        ' 1, eccezionale gets 0, and every other type gets the psi factor from CalcolaPsiTot_. For
        ' example, a variabile_Vento load under NTC goes through CalcolaPsiTot_(Quasi_Perm, …) to
        ' CalcolaPsi_(2, …) to CalcolaPsiNTC_(2, …) and gets NOR_NTC_Psi2_Vento.
        If CAR1_Tnas_si Then
            ' Runs from 0 to CAR1_Tnas_num - 1; with a count of 0 the body never runs and this
            ' slot's Tnas coefficients are left as they were.
            For i = 0 To CAR1_Tnas_num - 1
                If (CAR1_Tnas_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_nas(icas, i) = 1
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_nas(icas, i) = 1
                    CAS1_C_ter_nas_sism(icas, i) = 0
                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.eccezionale) Then
                    ' Exceptional loads are dropped from the quasi-permanent case in both the
                    ' normal and the seismic coefficient.
                    CAS1_C_ter_nas(icas, i) = 0
                    CAS1_C_ter_nas_sism(icas, i) = 0

                ElseIf (CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tnas_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    ' Multiplying by 1 leaves the value unchanged. If CAR1_opzCar_tipo is
                    ' Tipo_CarP.tutti, CalcolaPsiTot_ returns 1, so the traffic load enters at
                    ' full value; otherwise it gets the psi2 value for its type.
                    CAS1_C_ter_nas(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                Else
                    ' Covers the generic and category variable types. A plain Tipo_CarT.variabile
                    ' load gets 1, because CalcolaPsiNTC_ returns 1 for it in every psi row.
                    CAS1_C_ter_nas(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tnas_tipo(i), nor)
                    CAS1_C_ter_nas_sism(icas, i) = 0
                End If
            Next i
        End If

        ' Point loads in CAR1_Tpun_tipo use the same mapping, indexed 0 to CAR1_Tpun_num - 1 into
        ' the second dimension of CAS1_C_ter_pun.
        If CAR1_Tpun_si Then
            For i = 0 To CAR1_Tpun_num - 1
                If (CAR1_Tpun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_ter_pun(icas, i) = 1
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_ter_pun(icas, i) = 1
                    CAS1_C_ter_pun_sism(icas, i) = 0
                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_ter_pun(icas, i) = 0
                    CAS1_C_ter_pun_sism(icas, i) = 0

                ElseIf (CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tpun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_ter_pun(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                Else
                    CAS1_C_ter_pun(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tpun_tipo(i), nor)
                    CAS1_C_ter_pun_sism(icas, i) = 0
                End If
            Next i
        End If

        ' The three Tst loads are single values rather than arrays. All three are written only
        ' when CAR1_Tst_si is True, even if just the first one is in use.
        If CAR1_Tst_si Then

            If (CAR1_Tst_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_T(icas) = 1
                CAS1_C_str_T_sism(icas) = 0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_T(icas) = 1
                CAS1_C_str_T_sism(icas) = 0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_T(icas) = 1
                CAS1_C_str_T_sism(icas) = 0
            ElseIf (CAR1_Tst_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_T(icas) = 0
                CAS1_C_str_T_sism(icas) = 0

            ElseIf (CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            Else
                CAS1_C_str_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_tipo, nor)
                CAS1_C_str_T_sism(icas) = 0
            End If

            ' The second Tst slot follows the same type-to-coefficient mapping, using
            ' CAR1_Tst_2_tipo.
            If (CAR1_Tst_2_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_2_T(icas) = 1
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_2_T(icas) = 1
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_2_T(icas) = 1
                CAS1_C_str_2_T_sism(icas) = 0
            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_2_T(icas) = 0
                CAS1_C_str_2_T_sism(icas) = 0

            ElseIf (CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_2_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_2_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            Else
                CAS1_C_str_2_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_2_tipo, nor)
                CAS1_C_str_2_T_sism(icas) = 0
            End If

            ' The third Tst slot follows the same mapping, using CAR1_Tst_3_tipo.
            If (CAR1_Tst_3_tipo = Tipo_CarT.nessuno) Then
                CAS1_C_str_3_T(icas) = 1
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_strutturale) Then
                CAS1_C_str_3_T(icas) = 1
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.permanente_non_strutturale) Then
                CAS1_C_str_3_T(icas) = 1
                CAS1_C_str_3_T_sism(icas) = 0
            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.eccezionale) Then
                CAS1_C_str_3_T(icas) = 0
                CAS1_C_str_3_T_sism(icas) = 0

            ElseIf (CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Tst_3_tipo = Tipo_CarT.variabili_da_traffico_folla) Then
                CAS1_C_str_3_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            Else
                CAS1_C_str_3_T(icas) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Tst_3_tipo, nor)
                CAS1_C_str_3_T_sism(icas) = 0
            End If

        End If


        If CAR1_Snas_si Then
        End If

        ' Spun loads use the same mapping, indexed 0 to CAR1_Spun_num - 1 into CAS1_C_str_pun.
        If CAR1_Spun_si Then
            For i = 0 To CAR1_Spun_num - 1
                If (CAR1_Spun_tipo(i) = Tipo_CarT.nessuno) Then
                    CAS1_C_str_pun(icas, i) = 1
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.permanente_non_strutturale) Then
                    CAS1_C_str_pun(icas, i) = 1
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.eccezionale) Then
                    CAS1_C_str_pun(icas, i) = 0
                    CAS1_C_str_pun_sism(icas, i) = 0
                ElseIf (CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_tandem OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_distribuiti OrElse CAR1_Spun_tipo(i) = Tipo_CarT.variabili_da_traffico_folla) Then
                    CAS1_C_str_pun(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                Else
                    CAS1_C_str_pun(icas, i) = 1 * CalcolaPsiTot_(CAS1_tipo(icas), CAR1_Spun_tipo(i), nor)
                    CAS1_C_str_pun_sism(icas, i) = 0
                End If
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Returns the partial factor for one load type. Only NormativaUsata.EC selects the EC table;
    ''' every other value of nor falls through to the NTC table.
    ''' </summary>
    Public Function CalcolaGammaF_(ByVal iga As InsGammaA, ByVal tc As Tipo_CarT, ByVal sfav As Boolean, ByVal nor As NormativaUsata) As Double

        If nor = NormativaUsata.EC Then
            Return CalcolaGammaFEC_(iga, tc, sfav)
        Else
            Return CalcolaGammaFNTC_(iga, tc, sfav)
        End If

    End Function

    ''' <summary>
    ''' Looks up a gamma constant by load type (outer Select), combination set A1, A2 or EQU (inner
    ''' Select), and sfav, which picks the unfavourable constant when True and the favourable one
    ''' when False. Any combination with no constant ends at the default at the bottom.
    ''' </summary>
    Public Function CalcolaGammaFNTC_(ByVal iga As InsGammaA, ByVal tc As Tipo_CarT, ByVal sfav As Boolean) As Double
        Select Case tc
            Case Tipo_CarT.permanente_strutturale
                ' Permanent structural loads use the g1 constants of the chosen set.
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_NTC_A1_g1s
                        Else
                            Return NOR_NTC_A1_g1f
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_NTC_A2_g1s
                        Else
                            Return NOR_NTC_A2_g1f
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_NTC_equ_g1s
                        Else
                            Return NOR_NTC_equ_g1f
                        End If
                    ' An unlisted combination set returns nothing here, and control drops to the
                    ' default at the end of the function.
                    Case Else

                End Select
            Case Tipo_CarT.permanente_non_strutturale
                ' Non-structural permanent loads use the g2 constants.
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_NTC_A1_g2s
                        Else
                            Return NOR_NTC_A1_g2f
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_NTC_A2_g2s
                        Else
                            Return NOR_NTC_A2_g2f
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_NTC_equ_g2s
                        Else
                            Return NOR_NTC_equ_g2f
                        End If
                    Case Else

                End Select
            ' The generic variable type and all its category, wind, snow and thermal subtypes
            ' share one pair of q constants per set, so gamma does not vary between them.
            Case Tipo_CarT.variabile, _
             Tipo_CarT.variabile_Categoria_A, _
             Tipo_CarT.variabile_Categoria_B, _
             Tipo_CarT.variabile_Categoria_C, _
             Tipo_CarT.variabile_Categoria_D, _
             Tipo_CarT.variabile_Categoria_E, _
             Tipo_CarT.variabile_Categoria_F, _
             Tipo_CarT.variabile_Categoria_G, _
             Tipo_CarT.variabile_Categoria_H, _
             Tipo_CarT.variabile_Vento, _
             Tipo_CarT.variabile_Neve_min_1000m, _
             Tipo_CarT.variabile_Neve_mag_1000m, _
             Tipo_CarT.variabile_Variazioni_Termiche
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_NTC_A1_qs
                        Else
                            Return NOR_NTC_A1_qf
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_NTC_A2_qs
                        Else
                            Return NOR_NTC_A2_qf
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_NTC_equ_qs
                        Else
                            Return NOR_NTC_equ_qf
                        End If
                    Case Else

                End Select
            ' The three traffic types share a separate pair of constants (qts/qtf) per set.
            Case Tipo_CarT.variabili_da_traffico_tandem, _
             Tipo_CarT.variabili_da_traffico_distribuiti, _
             Tipo_CarT.variabili_da_traffico_folla
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_NTC_A1_qts
                        Else
                            Return NOR_NTC_A1_qtf
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_NTC_A2_qts
                        Else
                            Return NOR_NTC_A2_qtf
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_NTC_equ_qts
                        Else
                            Return NOR_NTC_equ_qtf
                        End If
                    Case Else

                End Select
        End Select

        ' Default for nessuno, eccezionale or an unlisted set: 1 when unfavourable and 0 when
        ' favourable. For example, (A1, eccezionale, True) returns 1 and (A1, eccezionale, False)
        ' returns 0, so a favourable unmatched load contributes nothing.
        If sfav Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Same structure and defaults as CalcolaGammaFNTC_, reading the NOR_EC_ constants instead. The
    ''' two must be kept in step when a load type or set is added.
    ''' </summary>
    Public Function CalcolaGammaFEC_(ByVal iga As InsGammaA, ByVal tc As Tipo_CarT, ByVal sfav As Boolean) As Double
        Select Case tc
            Case Tipo_CarT.permanente_strutturale
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_EC_A1_g1s
                        Else
                            Return NOR_EC_A1_g1f
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_EC_A2_g1s
                        Else
                            Return NOR_EC_A2_g1f
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_EC_equ_g1s
                        Else
                            Return NOR_EC_equ_g1f
                        End If
                    Case Else

                End Select
            Case Tipo_CarT.permanente_non_strutturale
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_EC_A1_g2s
                        Else
                            Return NOR_EC_A1_g2f
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_EC_A2_g2s
                        Else
                            Return NOR_EC_A2_g2f
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_EC_equ_g2s
                        Else
                            Return NOR_EC_equ_g2f
                        End If
                    Case Else

                End Select
            ' Variable subtypes share the q constants here as in the NTC table.
            Case Tipo_CarT.variabile, _
             Tipo_CarT.variabile_Categoria_A, _
             Tipo_CarT.variabile_Categoria_B, _
             Tipo_CarT.variabile_Categoria_C, _
             Tipo_CarT.variabile_Categoria_D, _
             Tipo_CarT.variabile_Categoria_E, _
             Tipo_CarT.variabile_Categoria_F, _
             Tipo_CarT.variabile_Categoria_G, _
             Tipo_CarT.variabile_Categoria_H, _
             Tipo_CarT.variabile_Vento, _
             Tipo_CarT.variabile_Neve_min_1000m, _
             Tipo_CarT.variabile_Neve_mag_1000m, _
             Tipo_CarT.variabile_Variazioni_Termiche
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_EC_A1_qs
                        Else
                            Return NOR_EC_A1_qf
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_EC_A2_qs
                        Else
                            Return NOR_EC_A2_qf
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_EC_equ_qs
                        Else
                            Return NOR_EC_equ_qf
                        End If
                    Case Else

                End Select
            ' Traffic types use the qts/qtf constants of the EC table.
            Case Tipo_CarT.variabili_da_traffico_tandem, _
             Tipo_CarT.variabili_da_traffico_distribuiti, _
             Tipo_CarT.variabili_da_traffico_folla
                Select Case iga
                    Case InsGammaA.A1
                        If sfav Then
                            Return NOR_EC_A1_qts
                        Else
                            Return NOR_EC_A1_qtf
                        End If
                    Case InsGammaA.A2
                        If sfav Then
                            Return NOR_EC_A2_qts
                        Else
                            Return NOR_EC_A2_qtf
                        End If
                    Case InsGammaA.EQU
                        If sfav Then
                            Return NOR_EC_equ_qts
                        Else
                            Return NOR_EC_equ_qtf
                        End If
                    Case Else

                End Select
        End Select

        ' Same default as the NTC table: 1 if unfavourable, 0 if favourable.
        If sfav Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Gives the combination factor for a load of type tc in a case of type tcas, using the global
    ''' CAR1_opzCar_tipo to mark the load that is not reduced.
    ''' </summary>
    Public Function CalcolaPsiTot_(ByVal tcas As tipo_cas, _
                                 ByVal tc As Tipo_CarT, _
                                 ByVal nor As NormativaUsata) As Double
        ' With the tutti option every load enters unreduced, whatever the case type or code set,
        ' so no psi lookup takes place.
        If CAR1_opzCar_tipo = Tipo_CarP.tutti Then
            Return 1
        End If
        ' CAR1_opzCar_tipo is compared by value with tc even though the two use different enum
        ' types, so the test only works while their underlying values line up.
        Select Case tcas
            Case tipo_cas.SLU, _
                tipo_cas.Caratteristica, _
                    tipo_cas.SLU_GEO, _
                    tipo_cas.SLU_EQU
                ' In ultimate and characteristic cases the matching load enters at 1 and all
                ' others at psi0. With nessuno no load matches, so every load gets psi0.
                If Not CAR1_opzCar_tipo = Tipo_CarP.nessuno _
                    AndAlso tc = CAR1_opzCar_tipo Then
                    Return 1
                Else
                    Return CalcolaPsi_(0, tc, nor)
                End If
            ' In frequent cases the matching load gets psi1 and the others psi2. For example, with
            ' the option set to wind, a wind load gets NOR_NTC_Psi1_Vento and a category A load
            ' gets NOR_NTC_Psi2_Categoria_A under NTC.
            Case tipo_cas.Frequente
                If Not CAR1_opzCar_tipo = Tipo_CarP.nessuno _
                    AndAlso tc = CAR1_opzCar_tipo Then
                    Return CalcolaPsi_(1, tc, nor)
                Else
                    Return CalcolaPsi_(2, tc, nor)
                End If
            ' Quasi-permanent cases use psi2 for every load, regardless of the option. This is the
            ' path ImpostaCasoSleQuPerm relies on.
            Case tipo_cas.Quasi_Perm
                Return CalcolaPsi_(2, tc, nor)
            ' Any other case type falls to the default of 1 below.
            Case Else
        End Select
        Return 1
    End Function

    ''' <summary>
    ''' Routes to the EC or NTC psi table. As in CalcolaGammaF_, any nor other than EC selects NTC.
    ''' </summary>
    Public Function CalcolaPsi_(ByVal ind_psi As Integer, _
                                ByVal tc As Tipo_CarT, _
                                ByVal nor As NormativaUsata) As Double
        If nor = NormativaUsata.EC Then
            Return CalcolaPsiEC_(ind_psi, tc)
        Else
            Return CalcolaPsiNTC_(ind_psi, tc)
        End If
    End Function

    ''' <summary>
    ''' ind_psi selects the psi0, psi1 or psi2 row. An index outside 0–2, or a type missing from a
    ''' row, returns the default of 1 at the end.
    ''' </summary>
    Public Function CalcolaPsiNTC_(ByVal ind_psi As Integer, _
                                 ByVal tc As Tipo_CarT) As Double
        Select Case ind_psi
            Case 0
                Select Case tc
                    ' Permanent, generic variable and nessuno types return 1 in every row, so they
                    ' are never reduced by combination.
                    Case Tipo_CarT.nessuno
                        Return 1
                    Case Tipo_CarT.permanente_strutturale
                        Return 1
                    Case Tipo_CarT.permanente_non_strutturale
                        Return 1
                    Case Tipo_CarT.variabile
                        Return 1
                    ' Category, wind, snow, thermal and traffic types read their own NOR_NTC_Psi0_
                    ' constant.
                    Case Tipo_CarT.variabile_Categoria_A
                        Return NOR_NTC_Psi0_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_NTC_Psi0_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_NTC_Psi0_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_NTC_Psi0_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_NTC_Psi0_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_NTC_Psi0_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_NTC_Psi0_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_NTC_Psi0_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_NTC_Psi0_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_NTC_Psi0_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_NTC_Psi0_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_NTC_Psi0_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_NTC_Psi0_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_NTC_Psi0_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_NTC_Psi0_variabili_da_traffico_folla
                    ' Exceptional loads return 0 in every row, which removes them from any
                    ' combination that goes through this table.
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select

            ' psi1 row, used only for the matching load in frequent cases.
            Case 1
                Select Case tc
                    Case Tipo_CarT.nessuno
                        Return 1
                    Case Tipo_CarT.permanente_strutturale
                        Return 1
                    Case Tipo_CarT.permanente_non_strutturale
                        Return 1
                    Case Tipo_CarT.variabile
                        Return 1
                    Case Tipo_CarT.variabile_Categoria_A
                        Return NOR_NTC_Psi1_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_NTC_Psi1_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_NTC_Psi1_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_NTC_Psi1_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_NTC_Psi1_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_NTC_Psi1_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_NTC_Psi1_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_NTC_Psi1_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_NTC_Psi1_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_NTC_Psi1_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_NTC_Psi1_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_NTC_Psi1_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_NTC_Psi1_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_NTC_Psi1_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_NTC_Psi1_variabili_da_traffico_folla
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select

            ' psi2 row, used for quasi-permanent cases and for the non-matching loads in frequent
            ' cases.
            Case 2
                Select Case tc
                    Case Tipo_CarT.nessuno
                        Return 1
                    Case Tipo_CarT.permanente_strutturale
                        Return 1
                    Case Tipo_CarT.permanente_non_strutturale
                        Return 1
                    Case Tipo_CarT.variabile
                        Return 1
                    Case Tipo_CarT.variabile_Categoria_A
                        Return NOR_NTC_Psi2_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_NTC_Psi2_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_NTC_Psi2_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_NTC_Psi2_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_NTC_Psi2_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_NTC_Psi2_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_NTC_Psi2_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_NTC_Psi2_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_NTC_Psi2_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_NTC_Psi2_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_NTC_Psi2_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_NTC_Psi2_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_NTC_Psi2_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_NTC_Psi2_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_NTC_Psi2_variabili_da_traffico_folla
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select
        End Select
        ' Fallback when ind_psi is not 0, 1 or 2 or tc is not listed: the load is kept at full
        ' value rather than dropped.
        Return 1

    End Function

End Module
