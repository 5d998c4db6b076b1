' Collects the stored safety factors of one load case for a chosen wall check, reduces them to a
' minimum and a maximum, and turns them into a pass, fail or no-result verdict. RisultatiPerCaso
' reads the shared RIS_ result arrays together with the wall settings in the ESG1_, FEM_temp_ and
' MAT1_ variables, so those must already hold data for load case ccas when it is called. The stem,
' foundation, pile-structural and prestressed-wing checks only fill the range inside the Select
' and then fall through to a shared verdict block at the end. The geotechnical, anchor,
' pile-capacity and fixing-reinforcement checks decide and return inside their own Case. Each
' Superata or NonSuperata answer is given only after RisultatiPerCasoCorreggiFsMinMax has received
' fsmin and fsmax, and only when the two-argument RisultatiPerCaso call tests True.
Imports TorreVik.Module1_mur
Partial Module Module1_mur


#Region "Risultati del muro - Varie"

    ''' <summary>
    ''' tipo_ver selects the check and ccas the load case. indogg optionally selects one pile, one
    ''' anchor or one fixing variant, and the default -1 means all piles or anchors, or the stored
    ''' fixing factor. fsmin and fsmax are returned ByRef as the smallest and largest factor found.
    ''' A check that does not apply returns Nessuno, mostly with both outputs at 0. Some
    ''' geotechnical and pile-capacity checks instead report 100 when there is no demand to compare
    ''' against.
    ''' </summary>
    Public Function RisultatiPerCaso(ByVal tipo_ver As TipoVerificaMuro, ByVal ccas As Integer, Optional ByVal indogg As Integer = -1, Optional ByRef fsmin As Double = 0, Optional ByRef fsmax As Double = 0) As RisultatoVerificaMuro

        ' The ByRef outputs are reset first, so Case Else and any branch that returns without
        ' writing them still leaves defined values for the caller.
        fsmin = 0
        fsmax = 0

        Select Case tipo_ver


                    #Region "Fusto"

            Case TipoVerificaMuro.FustoPressoFlessione

                ' The range is seeded with section 1 and then sections 1 to RIS_num_elv - 2 are
                ' scanned, so the first and last entries of the stem arrays never count. For
                ' example, RIS_num_elv = 5 reads indices 1, 2 and 3. With fewer than three
                ' sections the loop does not run, and section 1 alone gives the range.
                fsmax = RIS_sol_elv_S_Mom_fs(1, ccas)
                fsmin = RIS_sol_elv_S_Mom_fs(1, ccas)
                For iel As Integer = 1 To RIS_num_elv - 2
                    fsmax = Math.Max(fsmax, RIS_sol_elv_S_Mom_fs(iel, ccas))
                    fsmin = Math.Min(fsmin, RIS_sol_elv_S_Mom_fs(iel, ccas))
                Next

            Case TipoVerificaMuro.FustoTaglio
                ' For each section the shear factor used is the plain RIS_sol_elv_S_Tag_fs value.
                ' When fe_stf_si and fe_stf_intcls_si are both set, it is the lower of that value
                ' and RIS_sol_elv_S_TagIn_fs. For example, 2.0 and 1.4 give 1.4 for that section.
                Dim fs_liv As Double
                fs_liv = RIS_sol_elv_S_Tag_fs(1, ccas)
                If fe_stf_si Then
                    If fe_stf_intcls_si Then
                        '   inglobo armatura trasversale?
                        fs_liv = Math.Min(fs_liv, RIS_sol_elv_S_TagIn_fs(1, ccas))
                    End If
                End If

                fsmax = fs_liv
                fsmin = fs_liv

                ' The section range is the same as in the bending case, and each section's value
                ' gets the same minimum before it updates fsmax and fsmin.
                For iel As Integer = 1 To RIS_num_elv - 2
                    fs_liv = RIS_sol_elv_S_Tag_fs(iel, ccas)
                    If fe_stf_si Then
                        If fe_stf_intcls_si Then
                            '   inglobo armatura trasversale?
                            fs_liv = Math.Min(fs_liv, RIS_sol_elv_S_TagIn_fs(iel, ccas))
                        End If
                    End If
                    fsmax = Math.Max(fsmax, fs_liv)
                    fsmin = Math.Min(fsmin, fs_liv)
                Next

            Case TipoVerificaMuro.FustoTensioneLimCls
                ' The concrete and steel stress-limit checks exist only for Tipo_Muro.a_ca walls.
                ' Any other wall type returns Nessuno with a zero range.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    fsmax = RIS_sol_elv_TensCls_fs(1, ccas)
                    fsmin = RIS_sol_elv_TensCls_fs(1, ccas)
                    For iel As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_elv_TensCls_fs(iel, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_elv_TensCls_fs(iel, ccas))
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If
            Case TipoVerificaMuro.FustoTensioneLimAcciaio
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    fsmax = RIS_sol_elv_TensAcc_fs(1, ccas)
                    fsmin = RIS_sol_elv_TensAcc_fs(1, ccas)
                    For iel As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_elv_TensAcc_fs(iel, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_elv_TensAcc_fs(iel, ccas))
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If
            Case TipoVerificaMuro.FustoFessure
                ' The stem crack check needs both an a_ca wall and the FEM_temp_verfes_fu flag. If
                ' either is missing, the check returns Nessuno.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If FEM_temp_verfes_fu Then
                        fsmax = RIS_sol_elv_Tens_AF_fs(1, ccas)
                        fsmin = RIS_sol_elv_Tens_AF_fs(1, ccas)
                        For iel As Integer = 1 To RIS_num_elv - 2
                            fsmax = Math.Max(fsmax, RIS_sol_elv_Tens_AF_fs(iel, ccas))
                            fsmin = Math.Min(fsmin, RIS_sol_elv_Tens_AF_fs(iel, ccas))
                        Next
                    Else
                        fsmax = 0
                        fsmin = 0
                        Return RisultatoVerificaMuro.Nessuno
                    End If
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

                    #End Region

                    #Region "Fondazione"

            Case TipoVerificaMuro.FondPressoFlessione

                ' These foundation checks apply to a_ca and a_fusmur_fonca walls. The range starts
                ' at 1 rather than 0, so if no section passes the position filter below, the
                ' reported range is 1 to 1.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    fsmax = 1
                    fsmin = 1

                    ' flagmn becomes True at the first kept section, so that section's value
                    ' replaces the seed of 1 instead of being compared against it. Without this, a
                    ' real minimum above 1 would be hidden by the seed.
                    Dim flagmn As Boolean = False
                    ' mensav widens the skipped band on the left side and mensbo on the right
                    ' side. Both stay 0 unless the wall-type test and the ESG1_mensF_tipo branches
                    ' below assign them.
                    Dim mensbo As Double = 0
                    Dim mensav As Double = 0
                    If ESG1_tipo = Tipo_Muro.a_muratura Then
                        If ESG1_mensF_tipo = 0 Then
                            mensbo = ESG1_mensF_0_c
                            mensav = ESG1_mensF_0_c
                        ElseIf ESG1_mensF_tipo = 1 Then
                            mensbo = ESG1_mensF_1_c
                            mensav = ESG1_mensF_1_e
                        End If
                    End If

                    ' A section is kept only when its RIS_quo_fnd coordinate does not lie strictly
                    ' between the FEM_pFsx0 node coordinate minus mensav and the FEM_pFdx0 node
                    ' coordinate plus mensbo. For example, with limits 0.5 and 1.5 and zero
                    ' offsets, coordinates 0.5 and 1.5 are kept and 1.0 is skipped.
                    For ifo As Integer = 0 To RIS_num_fnd - 1
                        If Not (RIS_quo_fnd(ifo) > f2d.fem_nod(FEM_pFsx0, 0) - mensav And RIS_quo_fnd(ifo) < f2d.fem_nod(FEM_pFdx0, 0) + mensbo) Then

                            If Not flagmn Then
                                fsmax = RIS_sol_fnd_S_Mom_fs(ifo, ccas)
                                fsmin = RIS_sol_fnd_S_Mom_fs(ifo, ccas)
                                flagmn = True
                            Else
                                fsmax = Math.Max(fsmax, RIS_sol_fnd_S_Mom_fs(ifo, ccas))
                                fsmin = Math.Min(fsmin, RIS_sol_fnd_S_Mom_fs(ifo, ccas))
                            End If
                        End If
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.FondTaglio

                ' Foundation shear applies to every wall type except a_muratura. An a_muratura
                ' wall is included only when FEM_temp_vertag_tamu is set. The skipped band here
                ' uses the two node coordinates with no offsets.
                If ESG1_tipo <> Tipo_Muro.a_muratura OrElse (ESG1_tipo = Tipo_Muro.a_muratura AndAlso FEM_temp_vertag_tamu) Then
                    fsmax = 1
                    fsmin = 1

                    Dim flagmn As Boolean = False

                    For ifo As Integer = 0 To RIS_num_fnd - 1
                        If Not (RIS_quo_fnd(ifo) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(ifo) < f2d.fem_nod(FEM_pFdx0, 0)) Then
                            If Not flagmn Then
                                fsmax = RIS_sol_fnd_S_Tag_fs(ifo, ccas)
                                fsmin = RIS_sol_fnd_S_Tag_fs(ifo, ccas)
                                flagmn = True
                            Else
                                fsmax = Math.Max(fsmax, RIS_sol_fnd_S_Tag_fs(ifo, ccas))
                                fsmin = Math.Min(fsmin, RIS_sol_fnd_S_Tag_fs(ifo, ccas))
                            End If
                        End If
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.FondTensioneLimCls
                ' This uses the same seed-of-1, flagmn and band filter as foundation bending,
                ' applied to the concrete stress factors of a_ca and a_fusmur_fonca walls.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    fsmax = 1
                    fsmin = 1

                    Dim flagmn As Boolean = False

                    For ifo As Integer = 0 To RIS_num_fnd - 1
                        If Not (RIS_quo_fnd(ifo) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(ifo) < f2d.fem_nod(FEM_pFdx0, 0)) Then
                            If Not flagmn Then
                                fsmax = RIS_sol_fnd_TensCls_fs(ifo, ccas)
                                fsmin = RIS_sol_fnd_TensCls_fs(ifo, ccas)
                                flagmn = True
                            Else
                                fsmax = Math.Max(fsmax, RIS_sol_fnd_TensCls_fs(ifo, ccas))
                                fsmin = Math.Min(fsmin, RIS_sol_fnd_TensCls_fs(ifo, ccas))
                            End If
                        End If
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.FondTensioneLimAcciaio
                ' This repeats the concrete-stress scheme, using the steel stress factors.
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    fsmax = 1
                    fsmin = 1

                    Dim flagmn As Boolean = False

                    For ifo As Integer = 0 To RIS_num_fnd - 1
                        If Not (RIS_quo_fnd(ifo) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(ifo) < f2d.fem_nod(FEM_pFdx0, 0)) Then
                            If Not flagmn Then
                                fsmax = RIS_sol_fnd_TensAcc_fs(ifo, ccas)
                                fsmin = RIS_sol_fnd_TensAcc_fs(ifo, ccas)
                                flagmn = True
                            Else
                                fsmax = Math.Max(fsmax, RIS_sol_fnd_TensAcc_fs(ifo, ccas))
                                fsmin = Math.Min(fsmin, RIS_sol_fnd_TensAcc_fs(ifo, ccas))
                            End If
                        End If
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.FondFessure
                If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    ' Foundation crack factors are read only when FEM_temp_verfes_fo is set in
                    ' addition to the wall-type condition.
                    If FEM_temp_verfes_fo Then
                        fsmax = 1
                        fsmin = 1

                        Dim flagmn As Boolean = False

                        For ifo As Integer = 0 To RIS_num_fnd - 1
                            If Not (RIS_quo_fnd(ifo) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(ifo) < f2d.fem_nod(FEM_pFdx0, 0)) Then
                                If Not flagmn Then
                                    fsmax = RIS_sol_fnd_Tens_AF_fs(ifo, ccas)
                                    fsmin = RIS_sol_fnd_Tens_AF_fs(ifo, ccas)
                                    flagmn = True
                                Else
                                    fsmax = Math.Max(fsmax, RIS_sol_fnd_Tens_AF_fs(ifo, ccas))
                                    fsmin = Math.Min(fsmin, RIS_sol_fnd_Tens_AF_fs(ifo, ccas))
                                End If
                            End If
                        Next
                    Else
                        fsmax = 0
                        fsmin = 0
                        Return RisultatoVerificaMuro.Nessuno
                    End If
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

                    #End Region

                    #Region "Pali"

            Case TipoVerificaMuro.PaloPressoFlessione
                ' Pile structural checks apply only when ESG1_pali_si is set and FEM_temp_pali_mod
                ' equals 2. Otherwise they return Nessuno with a zero range.
                If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
                    ' When indogg is below 0, every pile whose ESG1_pali_tipo is not micropalo
                    ' contributes. The early exit covers the case where NumeroPaliTipo reports no
                    ' elica_continua, infisso or trivellato piles.
                    If indogg < 0 Then
                        If NumeroPaliTipo(Tipo_Palo.elica_continua) <= 0 AndAlso NumeroPaliTipo(Tipo_Palo.infisso) <= 0 AndAlso NumeroPaliTipo(Tipo_Palo.trivellato) <= 0 Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        ' The value -1 marks the range as not yet seeded. The first eligible pile
                        ' overwrites it with its point-0 factor. Its inner loop then starts again
                        ' at point 0 and runs to RIS_num_pal(i) - 1, and later piles only widen
                        ' the range.
                        fsmax = -1
                        fsmin = -1
                        For i As Integer = 0 To ESG1_pali_num - 1
                            If ESG1_pali_tipo(i) <> Tipo_Palo.micropalo Then
                                Dim bufloc As Double = RIS_sol_pal_S_Mom_fs(i, 0, ccas)
                                If fsmax < 0 Then fsmax = bufloc
                                If fsmin < 0 Then fsmin = bufloc
                                For ic As Integer = 0 To RIS_num_pal(i) - 1
                                    bufloc = RIS_sol_pal_S_Mom_fs(i, ic, ccas)
                                    fsmax = Math.Max(fsmax, bufloc)
                                    fsmin = Math.Min(fsmin, bufloc)
                                Next
                            End If
                        Next
                    Else
                        ' A single pile named by indogg is checked here only if it is not a
                        ' micropalo. Its points 0 to RIS_num_pal(indogg) - 1 form the range.
                        If ESG1_pali_tipo(indogg) = Tipo_Palo.micropalo Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        Dim bufloc As Double = RIS_sol_pal_S_Mom_fs(indogg, 0, ccas)
                        fsmax = bufloc
                        fsmin = bufloc
                        For ic As Integer = 1 To RIS_num_pal(indogg) - 1
                            bufloc = RIS_sol_pal_S_Mom_fs(indogg, ic, ccas)
                            fsmax = Math.Max(fsmax, bufloc)
                            fsmin = Math.Min(fsmin, bufloc)
                        Next
                    End If
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.PaloTaglio
                ' Pile shear uses the same pile selection, sentinel seeding and point scan as pile
                ' bending, applied to the shear factors.
                If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
                    If indogg < 0 Then
                        If NumeroPaliTipo(Tipo_Palo.elica_continua) <= 0 AndAlso NumeroPaliTipo(Tipo_Palo.infisso) <= 0 AndAlso NumeroPaliTipo(Tipo_Palo.trivellato) <= 0 Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        fsmax = -1
                        fsmin = -1
                        For i As Integer = 0 To ESG1_pali_num - 1
                            If ESG1_pali_tipo(i) <> Tipo_Palo.micropalo Then
                                Dim bufloc As Double = RIS_sol_pal_S_Tag_fs(i, 0, ccas)
                                If fsmax < 0 Then fsmax = bufloc
                                If fsmin < 0 Then fsmin = bufloc
                                For ic As Integer = 0 To RIS_num_pal(i) - 1
                                    bufloc = RIS_sol_pal_S_Tag_fs(i, ic, ccas)
                                    fsmax = Math.Max(fsmax, bufloc)
                                    fsmin = Math.Min(fsmin, bufloc)
                                Next
                            End If
                        Next
                    Else
                        If ESG1_pali_tipo(indogg) = Tipo_Palo.micropalo Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        Dim bufloc As Double = RIS_sol_pal_S_Tag_fs(indogg, 0, ccas)
                        fsmax = bufloc
                        fsmin = bufloc
                        For ic As Integer = 1 To RIS_num_pal(indogg) - 1
                            bufloc = RIS_sol_pal_S_Tag_fs(indogg, ic, ccas)
                            fsmax = Math.Max(fsmax, bufloc)
                            fsmin = Math.Min(fsmin, bufloc)
                        Next
                    End If
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.PaloTensioneIdeale
                ' This is the mirror image of the other pile checks. Only micropalo piles count,
                ' both in the aggregate scan and when indogg names a single pile.
                If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
                    If indogg < 0 Then
                        If NumeroPaliTipo(Tipo_Palo.micropalo) <= 0 Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        fsmax = -1
                        fsmin = -1
                        For i As Integer = 0 To ESG1_pali_num - 1
                            If ESG1_pali_tipo(i) = Tipo_Palo.micropalo Then
                                Dim bufloc As Double = RIS_sol_pal_S_SigId_fs(i, 0, ccas)
                                If fsmax < 0 Then fsmax = bufloc
                                If fsmin < 0 Then fsmin = bufloc
                                For ic As Integer = 0 To RIS_num_pal(i) - 1
                                    bufloc = RIS_sol_pal_S_SigId_fs(i, ic, ccas)
                                    fsmax = Math.Max(fsmax, bufloc)
                                    fsmin = Math.Min(fsmin, bufloc)
                                Next
                            End If
                        Next
                    Else
                        If ESG1_pali_tipo(indogg) <> Tipo_Palo.micropalo Then
                            fsmax = 0
                            fsmin = 0
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                        fsmax = RIS_sol_pal_S_SigId_fs(indogg, 0, ccas)
                        fsmin = RIS_sol_pal_S_SigId_fs(indogg, 0, ccas)
                        For ic As Integer = 1 To RIS_num_pal(indogg) - 1
                            fsmax = Math.Max(fsmax, RIS_sol_pal_S_SigId_fs(indogg, ic, ccas))
                            fsmin = Math.Min(fsmin, RIS_sol_pal_S_SigId_fs(indogg, ic, ccas))
                        Next
                    End If
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

                    #End Region


                    #Region "Diaframmi in c.a.p."
            Case TipoVerificaMuro.AliCAPPressoFlessione
                ' Wing checks run only for a_ca walls. They use the stem section count RIS_num_elv
                ' and scan indices 1 to RIS_num_elv - 2, as the stem checks do.
                If ESG1_tipo = Tipo_Muro.a_ca Then

                    fsmax = RIS_sol_Ali_Mom_FS(1, ccas)
                    fsmin = RIS_sol_Ali_Mom_FS(1, ccas)
                    For i As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_Ali_Mom_FS(i, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_Ali_Mom_FS(i, ccas))
                    Next

                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.AliCAPTaglio
                If ESG1_tipo = Tipo_Muro.a_ca Then


                    fsmax = RIS_sol_Ali_Tag_FS(1, ccas)
                    fsmin = RIS_sol_Ali_Tag_FS(1, ccas)
                    For i As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_Ali_Tag_FS(i, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_Ali_Tag_FS(i, ccas))
                    Next

                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.AliCAPTensioneLimCls

                If ESG1_tipo = Tipo_Muro.a_ca Then
                    fsmax = RIS_sol_Ali_TensCls_fs(1, ccas)
                    fsmin = RIS_sol_Ali_TensCls_fs(1, ccas)
                    For i As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_Ali_TensCls_fs(i, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_Ali_TensCls_fs(i, ccas))
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.AliCAPTensioneLimAcciaio
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    fsmax = RIS_sol_Ali_TensAcc_fs(1, ccas)
                    fsmin = RIS_sol_Ali_TensAcc_fs(1, ccas)
                    For i As Integer = 1 To RIS_num_elv - 2
                        fsmax = Math.Max(fsmax, RIS_sol_Ali_TensAcc_fs(i, ccas))
                        fsmin = Math.Min(fsmin, RIS_sol_Ali_TensAcc_fs(i, ccas))
                    Next
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.AliCAPFessure
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    ' The wing crack check also requires FEM_temp_verfes_ap.
                    If FEM_temp_verfes_ap Then
                        fsmax = RIS_sol_Ali_Tens_AF_fs(1, ccas)
                        fsmin = RIS_sol_Ali_Tens_AF_fs(1, ccas)
                        For i As Integer = 1 To RIS_num_elv - 2
                            fsmax = Math.Max(fsmax, RIS_sol_Ali_Tens_AF_fs(i, ccas))
                            fsmin = Math.Min(fsmin, RIS_sol_Ali_Tens_AF_fs(i, ccas))
                        Next
                    Else
                        fsmax = 0
                        fsmin = 0
                        Return RisultatoVerificaMuro.Nessuno
                    End If

                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

                    #End Region

                    #Region "Sicurezza geotecnica"


            Case TipoVerificaMuro.GeoCapacitaPortanteDrenata


                ' When both the applied and the limit pressure are zero for this case there is
                ' nothing to compare. The factor is then reported as 100 with no verdict.
                If RIS_Cp_QappD(ccas) = 0 AndAlso RIS_Cp_QlimD(ccas) = 0 Then
                    fsmin = 100
                    fsmax = 100
                    Return RisultatoVerificaMuro.Nessuno
                End If

                ' The pile-variant factor RIS_Cp_fpp_Fs_d is used when piles are present and entry
                ' 3 of g_dp.ParGlo(0).ParIndiceStringa equals 1. Otherwise the plain RIS_Cp_Fs_d
                ' factor is used, and fsmax is simply a copy of fsmin.
                If ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                    fsmin = RIS_Cp_fpp_Fs_d(ccas)
                    fsmax = fsmin
                Else
                    fsmin = RIS_Cp_Fs_d(ccas)
                    fsmax = fsmin
                End If


                ' Geotechnical verdict: a RIS_ER_fs value of 0 or less fails at once. A finite
                ' fsmin passes only if it is strictly above 1, so 1.25 passes and 1.0 fails. An
                ' infinite fsmin falls through to Nessuno.
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)
                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                    If fsmin < Double.PositiveInfinity Then
                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno
            Case TipoVerificaMuro.GeoCapacitaPortanteNonDrenata

                ' This is the undrained counterpart of the drained case. It reads the ND pressure
                ' arrays and RIS_Cp_fpp_Fs_nd or RIS_Cp_Fs_nd under the same pile condition.
                If RIS_Cp_QappND(ccas) = 0 AndAlso RIS_Cp_QlimND(ccas) = 0 Then
                    fsmin = 100
                    fsmax = 100
                    Return RisultatoVerificaMuro.Nessuno
                End If
                If ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                    fsmin = RIS_Cp_fpp_Fs_nd(ccas)
                    fsmax = fsmin
                Else
                    fsmin = RIS_Cp_Fs_nd(ccas)
                    fsmax = fsmin
                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)
                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                    If fsmin < Double.PositiveInfinity Then
                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.GeoScorrimentoDrenato
                ' fsmin and fsmax are set and passed to the correction call before the
                ' FEM_temp_fndbloc exit. The caller therefore still receives the sliding factor
                ' even when no verdict is given.
                fsmin = RIS_Sc_Fs_d(ccas)
                fsmax = RIS_Sc_Fs_d(ccas)
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If FEM_temp_fndbloc Then
                    Return RisultatoVerificaMuro.Nessuno
                End If

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If

                    If fsmin < Double.PositiveInfinity Then
                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.GeoScorrimentoNonDrenato
                ' This is the undrained sliding factor. Its flow and verdict are identical to the
                ' drained case above.
                fsmin = RIS_Sc_Fs_nd(ccas)
                fsmax = RIS_Sc_Fs_nd(ccas)
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If FEM_temp_fndbloc Then
                    Return RisultatoVerificaMuro.Nessuno
                End If

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If

                    If fsmin < Double.PositiveInfinity Then
                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.GeoRibaltamento

                fsmin = 0
                fsmax = 0
                ' The overturning factor is RIS_ER_Mmom_s divided by RIS_ER_Mmom_r; for example,
                ' 300 over 200 gives 1.5. A zero or negative denominator with a positive numerator
                ' gives +Infinity. Every other combination gives 0.
                If RIS_ER_Mmom_r(ccas) > 0 Then
                    fsmin = RIS_ER_Mmom_s(ccas) / RIS_ER_Mmom_r(ccas)  'recupero da geostatica
                    fsmax = fsmin
                ElseIf RIS_ER_Mmom_r(ccas) <= 0 AndAlso RIS_ER_Mmom_s(ccas) > 0 Then
                    fsmin = Double.PositiveInfinity
                    fsmax = fsmin
                Else
                    fsmin = 0
                    fsmax = 0
                End If
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                ' Unlike the other checks, the fail test is RIS_ER_fs < 0 or fsmin < 1. So
                ' RIS_ER_fs = 0 or fsmin exactly 1 still passes here, and an infinite factor also
                ' passes.
                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) < 0 OrElse fsmin < 1 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    Else
                        Return RisultatoVerificaMuro.Superata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno
            Case TipoVerificaMuro.GeoStabilitaGlobale
                ' RIS_Sp_Ic(ccas) is used as the column of RIS_Sp_FsCen for this case. A negative
                ' value leaves the range at 0.
                If RIS_Sp_Ic(ccas) < 0 Then
                    fsmin = 0
                    fsmax = 0
                Else
                    fsmin = RIS_Sp_FsCen(ccas, RIS_Sp_Ic(ccas))
                    fsmax = RIS_Sp_FsCen(ccas, RIS_Sp_Ic(ccas))
                End If
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                ' This verdict reads RIS_Sp_FsCen again instead of the corrected fsmin and never
                ' consults RIS_ER_fs. With a negative index it fails only if STB1_Ctr_num is
                ' positive, and otherwise returns Nessuno.
                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_Sp_Ic(ccas) < 0 Then
                        If STB1_Ctr_num > 0 Then
                            Return RisultatoVerificaMuro.NonSuperata
                        Else
                            Return RisultatoVerificaMuro.Nessuno
                        End If
                    Else
                        If RIS_Sp_FsCen(ccas, RIS_Sp_Ic(ccas)) > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno
            Case TipoVerificaMuro.Dente
                ' The Dente factor comes from RIS_D_FS. Its verdict has no infinity test, so an
                ' infinite fsmin counts as above 1 and passes.
                fsmin = RIS_D_FS(ccas)
                fsmax = RIS_D_FS(ccas)
                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.TiranteBulbo

                ' The anchor factor is RIS_Tir_tma divided by RIS_Tir_nor scaled by
                ' ESG1_tirt_dst_T / ESG1_intmod_val. For example, 200 over 50 × 2 / 1 = 100 gives
                ' 2. In the aggregate branch anchor 0 is read unconditionally, then anchors 1 to
                ' ESG1_tirt_num - 1 widen the range.
                If indogg < 0 Then
                    Dim atir, ntir As Double
                    atir = RIS_Tir_tma(0, ccas)
                    ntir = RIS_Tir_nor(0, ccas) * ESG1_tirt_dst_T(0) / ESG1_intmod_val
                    fsmin = atir / ntir
                    fsmax = fsmin

                    For it As Integer = 1 To ESG1_tirt_num - 1
                        atir = RIS_Tir_tma(it, ccas)
                        ntir = RIS_Tir_nor(it, ccas) * ESG1_tirt_dst_T(it) / ESG1_intmod_val
                        fsmin = Math.Min(fsmin, atir / ntir)
                        fsmax = Math.Max(fsmax, atir / ntir)
                    Next
                Else
                    Dim atir, ntir As Double
                    atir = RIS_Tir_tma(indogg, ccas)
                    ntir = RIS_Tir_nor(indogg, ccas) * ESG1_tirt_dst_T(indogg) / ESG1_intmod_val
                    fsmin = atir / ntir
                    fsmax = fsmin

                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.TiranteAcciaio

                Dim tmaxamm As Double = 0
                ' The allowable steel stress comes from the EC material value when NOR_nor is
                ' NormativaUsata.EC, and from the NTC value otherwise.
                If NOR_nor = NormativaUsata.EC Then
                    tmaxamm = MAT1_EC_tirt_Tmax_usato
                Else
                    tmaxamm = MAT1_NTC_tirt_Tmax_usato
                End If


                If indogg < 0 Then
                    Dim atir, ntir As Double
                    ' Capacity here is ESG1_tirt_Area times the allowable stress, divided by the
                    ' same scaled demand as the bulb check. For example, area 10 at stress 30
                    ' gives 300, which over a demand of 150 gives 2.
                    atir = ESG1_tirt_Area(0) * tmaxamm
                    ntir = RIS_Tir_nor(0, ccas) * ESG1_tirt_dst_T(0) / ESG1_intmod_val
                    fsmin = atir / ntir
                    fsmax = fsmin

                    For it As Integer = 1 To ESG1_tirt_num - 1
                        atir = ESG1_tirt_Area(it) * tmaxamm
                        ntir = RIS_Tir_nor(it, ccas) * ESG1_tirt_dst_T(it) / ESG1_intmod_val
                        fsmin = Math.Min(fsmin, atir / ntir)
                        fsmax = Math.Max(fsmax, atir / ntir)
                    Next
                Else
                    Dim atir, ntir As Double
                    atir = ESG1_tirt_Area(indogg) * tmaxamm
                    ntir = RIS_Tir_nor(indogg, ccas) * ESG1_tirt_dst_T(indogg) / ESG1_intmod_val
                    fsmin = atir / ntir
                    fsmax = fsmin

                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.PaloResistenzaCompressione
                'cerco i pali con n<0
                If indogg < 0 Then
                    Dim fon As Boolean = False
                    For ip As Integer = 0 To ESG1_pali_num - 1
                        If RIS_Cp_pal_N(ccas, ip) <= 0 Then
                            fon = True
                            Exit For
                        End If
                    Next
                    If fon = False Then
                        fsmin = 100
                        fsmax = 100
                        Return RisultatoVerificaMuro.Nessuno

                    End If


                    ' Once at least one compressed pile exists, the range spans RIS_Cp_pal_Fsc of
                    ' every pile, whether compressed or not. Pile 0 seeds the range and is visited
                    ' again by the loop.
                    fsmin = RIS_Cp_pal_Fsc(ccas, 0)
                    fsmax = fsmin


                    For ip As Integer = 0 To ESG1_pali_num - 1
                        fsmin = Math.Min(fsmin, RIS_Cp_pal_Fsc(ccas, ip))
                        fsmax = Math.Max(fsmax, RIS_Cp_pal_Fsc(ccas, ip))
                    Next

                Else
                    ' A single pile with a positive RIS_Cp_pal_N is not in compression, so it gets
                    ' 100 and no verdict.
                    If RIS_Cp_pal_N(ccas, indogg) > 0 Then
                        fsmin = 100
                        fsmax = 100
                        Return RisultatoVerificaMuro.Nessuno
                    Else

                        fsmin = RIS_Cp_pal_Fsc(ccas, indogg)
                        fsmax = fsmin

                    End If

                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata

                    End If

                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.PaloResistenzaTrazione
                ' The tension check mirrors compression. It needs at least one pile with
                ' RIS_Cp_pal_N above 0, and the range then covers RIS_Cp_pal_Fst of all piles.
                If indogg < 0 Then
                    Dim fon As Boolean = False
                    For ip As Integer = 0 To ESG1_pali_num - 1
                        If RIS_Cp_pal_N(ccas, ip) > 0 Then
                            fon = True
                            Exit For
                        End If
                    Next
                    If fon = False Then
                        fsmin = 100
                        fsmax = 100
                        Return RisultatoVerificaMuro.Nessuno

                    End If


                    fsmin = RIS_Cp_pal_Fst(ccas, 0)
                    fsmax = fsmin


                    For ip As Integer = 0 To ESG1_pali_num - 1
                        fsmin = Math.Min(fsmin, RIS_Cp_pal_Fst(ccas, ip))
                        fsmax = Math.Max(fsmax, RIS_Cp_pal_Fst(ccas, ip))
                    Next

                Else
                    ' A single pile whose RIS_Cp_pal_N is at or below 0 is not in tension, so it
                    ' gets 100 and Nessuno.
                    If RIS_Cp_pal_N(ccas, indogg) <= 0 Then
                        fsmin = 100
                        fsmax = 100
                        Return RisultatoVerificaMuro.Nessuno

                    Else

                        fsmin = RIS_Cp_pal_Fst(ccas, indogg)
                        fsmax = fsmin

                    End If

                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata

                    End If

                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno

            Case TipoVerificaMuro.PaloResistenzaLaterale

                ' Lateral resistance has no sign filter: all piles enter the range, or only pile
                ' indogg when one is given.
                If indogg < 0 Then

                    fsmin = RIS_Cp_pal_Fstr(ccas, 0)
                    fsmax = fsmin

                    For ip As Integer = 0 To ESG1_pali_num - 1
                        fsmin = Math.Min(fsmin, RIS_Cp_pal_Fstr(ccas, ip))
                        fsmax = Math.Max(fsmax, RIS_Cp_pal_Fstr(ccas, ip))
                    Next

                Else

                    fsmin = RIS_Cp_pal_Fstr(ccas, indogg)
                    fsmax = fsmin

                End If

                RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                If RisultatiPerCaso(tipo_ver, ccas) Then
                    If RIS_ER_fs(ccas) <= 0 Then
                        Return RisultatoVerificaMuro.NonSuperata

                    End If

                    If fsmin > 1 Then
                        Return RisultatoVerificaMuro.Superata
                    Else
                        Return RisultatoVerificaMuro.NonSuperata
                    End If
                End If
                Return RisultatoVerificaMuro.Nessuno


            Case TipoVerificaMuro.ArmaturaFissaggioTiro
                ' Fixing-reinforcement checks apply only to a_ca walls. indogg 0 selects
                ' RIS_AFis_arm_a_r1 over RIS_AFis_tspt, and 1 selects RIS_AFis_arm_a_r2 over the
                ' same demand. Any other value, including the default -1, takes the stored
                ' RIS_AFis_arm_a_Fstr factor.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If indogg = 0 Then
                        fsmin = RIS_AFis_arm_a_r1(ccas) / RIS_AFis_tspt(ccas)
                    ElseIf indogg = 1 Then
                        fsmin = RIS_AFis_arm_a_r2(ccas) / RIS_AFis_tspt(ccas)
                    Else
                        fsmin = RIS_AFis_arm_a_Fstr(ccas)
                    End If
                    fsmax = fsmin

                    RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                    If RisultatiPerCaso(tipo_ver, ccas) Then
                        If RIS_ER_fs(ccas) <= 0 Then
                            Return RisultatoVerificaMuro.NonSuperata

                        End If

                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                    Return RisultatoVerificaMuro.Nessuno
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

            Case TipoVerificaMuro.ArmaturaFissaggioTaglio
                ' In the shear variant, indogg 0 divides RIS_AFis_arm_b_rt by RIS_AFis_ttag and 1
                ' divides RIS_AFis_arm_b_rft by RIS_AFis_arm_b_dft. Any other value takes
                ' RIS_AFis_arm_b_Fstr, and fsmax equals fsmin.
                If ESG1_tipo = Tipo_Muro.a_ca Then
                    If indogg = 0 Then
                        fsmin = RIS_AFis_arm_b_rt(ccas) / RIS_AFis_ttag(ccas)
                    ElseIf indogg = 1 Then
                        fsmin = RIS_AFis_arm_b_rft(ccas) / RIS_AFis_arm_b_dft(ccas)
                    Else
                        fsmin = RIS_AFis_arm_b_Fstr(ccas)
                    End If
                    fsmax = fsmin

                    RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

                    If RisultatiPerCaso(tipo_ver, ccas) Then
                        If RIS_ER_fs(ccas) <= 0 Then
                            Return RisultatoVerificaMuro.NonSuperata

                        End If

                        If fsmin > 1 Then
                            Return RisultatoVerificaMuro.Superata
                        Else
                            Return RisultatoVerificaMuro.NonSuperata
                        End If
                    End If
                    Return RisultatoVerificaMuro.Nessuno
                Else
                    fsmax = 0
                    fsmin = 0
                    Return RisultatoVerificaMuro.Nessuno
                End If

                    #End Region

            ' An unlisted check type returns Nessuno with fsmin and fsmax still at the 0 set on
            ' entry.
            Case Else
                Return RisultatoVerificaMuro.Nessuno
        End Select

        ' This is the shared ending for the stem, foundation, pile-structural and wing cases,
        ' which reach it only when their branch did not return early.
        RisultatiPerCasoCorreggiFsMinMax(fsmin, fsmax)

        ' A verdict is given only when the two-argument RisultatiPerCaso(tipo_ver, ccas) call
        ' tests True. Then RIS_ER_fs at or below 0 fails, and otherwise fsmin must be strictly
        ' above 1, with no separate infinity test. For example, a stem minimum of 0.95 fails and
        ' 1.10 passes.
        If RisultatiPerCaso(tipo_ver, ccas) Then
            If RIS_ER_fs(ccas) <= 0 Then
                Return RisultatoVerificaMuro.NonSuperata
            End If
            If fsmin > 1 Then
                Return RisultatoVerificaMuro.Superata
            Else
                Return RisultatoVerificaMuro.NonSuperata
            End If
        End If
        Return RisultatoVerificaMuro.Nessuno
    End Function

#End Region
End Module
