' Sets up the list of load combination cases for the structure under the EC code. It first resets
' every row of the shared coefficient tables to default values. It then counts cases in the shared
' counter CAS1_num, and each case is built by a helper at the zero-based index CAS1_num - 1. Which
' cases appear depends on the chosen design approach, the seismic flag and its two vertical
' coefficients, whether any accidental loads exist, and the wall type. Each case gets a short name
' and a description, both passed to lin_txt_ as Italian, English and French variants along with
' g_dp.CodiceLingua.
Imports MideVan


Partial Module Module1_mur


    ''' <summary>
    ''' All 50 rows (0 to 49) are reset before any case is built, so rows left from an earlier run
    ''' get defaults too, not only the rows used now. The largest set built here is 15 cases:
    ''' approach 1 with a nonzero vertical coefficient gives 3 base, 6 seismic, 3 accidental and 3
    ''' service cases. That fits well inside the 50 rows.
    ''' </summary>
    Public Sub ImpostaCasiDefaultEC()
        For i As Integer = 0 To 49
            For j As Integer = 0 To 19
                ' Each coefficient table is paired with a _sism counterpart. The plain table gets
                ' 1 and the _sism table gets 0.3, in matching cells, so the two stay aligned by
                ' row and column.
                CAS1_C_ter_nas(i, j) = 1
                CAS1_C_ter_nas_sism(i, j) = 0.3
            Next
            For j As Integer = 0 To 19
                CAS1_C_ter_pun(i, j) = 1
                CAS1_C_ter_pun_sism(i, j) = 0.3

            Next
            For j As Integer = 0 To 19
                CAS1_C_str_nas(i, j) = 1
                CAS1_C_str_nas_sism(i, j) = 0.3
            Next
            ' This table's second index runs 0 to 39, twice the range of the other three tables.
            ' The loop bound must match its declared size.
            For j As Integer = 0 To 39
                CAS1_C_str_pun(i, j) = 1
                CAS1_C_str_pun_sism(i, j) = 0.3
            Next
            ' These one-dimensional tables hold one default value per case row instead of per
            ' column.
            CAS1_C_str_T(i) = 1
            CAS1_C_str_T_sism(i) = 0.3
            CAS1_C_str_2_T(i) = 1
            CAS1_C_str_2_T_sism(i) = 0.3
            CAS1_C_str_2_T(i) = 1
            CAS1_C_str_2_T_sism(i) = 0.3
        Next
        ' The counter restarts at zero because every block below increments it first and then
        ' passes CAS1_num - 1 as the row index. After the method ends, CAS1_num equals the number
        ' of cases built. For example, approach 1 with no seismic case, no accidental loads and a
        ' wall type other than a_ca yields rows 0, 1 and 2, and CAS1_num = 3.
        CAS1_num = 0

        ' The approach decides the ultimate cases. Approach 1 builds separate structural (A1),
        ' geotechnical (A2) and equilibrium cases. Approach 2 drops the separate geotechnical
        ' case. Approach 3 merges structural and geotechnical into one "A1 A2" case. If
        ' NOR_EC_appro matches none of the three, no ultimate cases are added and only the service
        ' cases below can appear.
        Select Case NOR_EC_appro
            Case ApprocciEC.approccio1
                'approccio 1
                'caso1
                CAS1_num = CAS1_num + 1
                ' Helpers take the row index first and the code family last. The middle arguments
                ' are the case name and the description chosen for the current language.
                ImpostaCasoSluA1(CAS1_num - 1, "A1", lin_txt_("SLU_Str (appr.1;comb.1)", "ULS_Str (appr.1;comb.1)", "ELU_Str (appr.1;comb.1)", g_dp.CodiceLingua), NormativaUsata.EC)
                'caso2
                CAS1_num = CAS1_num + 1
                ImpostaCasoSluA2(CAS1_num - 1, "A2", lin_txt_("SLU_Geo (appr.1;comb.2)", "ULS_Geo (appr.1;comb.2)", "ELU_Geo (appr.1;comb.2)", g_dp.CodiceLingua), NormativaUsata.EC)
                'caso Equilibrio
                CAS1_num = CAS1_num + 1
                ImpostaCasoSluEqu(CAS1_num - 1, "EQU", lin_txt_("SLU_Equ (per equilibrio)", "ULS_Equ (for equilibrium)", "ELU_Equ (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)
                'casi sisma
                If SSM1_Si = True Then
                    ' With both vertical seismic coefficients exactly zero, a single seismic set
                    ' is built and the integer argument is 2. Otherwise the "up" set is built with
                    ' 0. A negative coefficient also lands in the else branch.
                    If SSm1_kv_ec = 0 AndAlso SSm1_kv_sg_ec = 0 Then
                        'no suolo rigonfiabile
                        'caso3
                        CAS1_num = CAS1_num + 1
                        ' The tipo_cas argument picks the structural, geotechnical or equilibrium
                        ' variant. The integer argument matches the label set: 2 for the plain
                        ' SISMA labels, 0 for SISMA_SU and 1 for SISMA_GIU.
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma (appr.1;comb.1)", "ULS_Str_Seismic (appr.1;comb.1)", "ELU_Str_Sisme (appr.1;comb.1)", g_dp.CodiceLingua), 2, NormativaUsata.EC)
                        'caso4
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_GEO, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Geo_Sisma (appr.1;comb.2)", "ULS_Geo_Seismic (appr.1;comb.2)", "ELU_Geo_Sisme (appr.1;comb.2)", g_dp.CodiceLingua), 2, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma (per equilibrio)", "ULS_Equ_Seismic (for equilibrium)", "ELU_Equ_Sisme (pour équilibre)", g_dp.CodiceLingua), 2, NormativaUsata.EC)
                    Else
                        'ho suolo rigonfiante
                        'caso3 
                        'TERRENO SOTTO
                        CAS1_num = CAS1_num + 1
                        ' The "up" set has one case per limit-state type used by this approach:
                        ' three here, two under approaches 2 and 3.
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Su (appr.1;comb.1)", "ULS_Str_Seismic_Up (appr.1;comb.1)", "ELU_Str_Sisme_Haut (appr.1;comb.1)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_GEO, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Geo_Sisma_Su (appr.1;comb.2)", "ULS_Geo_Seismic_Up (appr.1;comb.2)", "ELU_Geo_Sisme_Haut (appr.1;comb.2)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Su (per equilibrio)", "ULS_Equ_Seismic_Up (for equilibrium)", "ELU_Equ_Sisme_Haut (pour équilibre)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                    End If
                    ' This check is independent of the one above. With either coefficient above
                    ' zero, the "down" set is added after the "up" set. For example, SSm1_kv_ec =
                    ' 0.1 gives both sets, and approach 1 adds 6 seismic cases instead of 3. If
                    ' the nonzero coefficients are all negative, only the "up" set is built.
                    If SSm1_kv_ec > 0.0 OrElse SSm1_kv_sg_ec > 0.0 Then
                        'TERRENO SOPRA più pressioni
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Giu (appr.1;comb.1)", "ULS_Str_Seismic_Down (appr.1;comb.1)", "ELU_Str_Sisme_Bas (appr.1;comb.1)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_GEO, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Geo_Sisma_Giu (appr.1;comb.2)", "ULS_Geo_Seismic_Down (appr.1;comb.2)", "ELU_Geo_Sisme_Bas (appr.1;comb.2)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Giu (per equilibrio)", "ULS_Equ_Seismic_Down (for equilibrium)", "ELU_Equ_Sisme_Bas (pour équilibre)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                    End If

                End If
                'eccezionali
                If NumeroCarichiTipo(Tipo_CarT.eccezionale) > 0 Then

                    'caso3
                    CAS1_num = CAS1_num + 1
                    ' Accidental cases are added only when at least one load of the accidental
                    ' type exists. They follow the seismic rows, so their indices shift with the
                    ' number of seismic cases built.
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU, lin_txt_("ECCEZIONALE", "ACCIDENTAL", "ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Str_Eccezionale (appr.1;comb.1)", "ULS_Str_Accidental (appr.1;comb.1)", "ELU_Str_Accidentelle (appr.1;comb.1)", g_dp.CodiceLingua), NormativaUsata.EC)
                    'caso4
                    CAS1_num = CAS1_num + 1
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_GEO, lin_txt_("ECCEZIONALE", "ACCIDENTAL", "ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Geo_Eccezionale (appr.1;comb.2)", "ULS_Geo_Accidental (appr.1;comb.2)", "ELU_Geo_Accidentelle (appr.1;comb.2)", g_dp.CodiceLingua), NormativaUsata.EC)
                    'caso Equilibrio
                    CAS1_num = CAS1_num + 1
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("ECCEZIONALE", "ACCIDENTAL", "ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Eccezionale (per equilibrio)", "ULS_Equ_Accidental (for equilibrium)", "ELU_Equ_Accidentelle (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)
                End If

            ' Approach 2 builds no separate geotechnical cases in any group, so each group has one
            ' case fewer than under approach 1.
            Case ApprocciEC.approccio2
                'approccio 2
                'caso1
                CAS1_num = CAS1_num + 1
                ' The helper and the "A1" name are the same as in approach 1; only the description
                ' text changes.
                ImpostaCasoSluA1(CAS1_num - 1, "A1", lin_txt_("SLU_Str (appr.2)", "ULS_Str (appr.2)", "ELU_Str (appr.2)", g_dp.CodiceLingua), NormativaUsata.EC)
                'caso Equilibrio
                CAS1_num = CAS1_num + 1
                ImpostaCasoSluEqu(CAS1_num - 1, "EQU", lin_txt_("SLU_Equ (per equilibrio)", "ULS_Equ (for equilibrium)", "ELU_Equ (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)
                'casi sisma
                If SSM1_Si = True Then
                    If SSm1_kv_ec = 0 AndAlso SSm1_kv_sg_ec = 0 Then
                        'no suolo rigonfiabile
                        'caso3
                        CAS1_num = CAS1_num + 1
                        ' Without vertical seismic coefficients, this approach gets two seismic
                        ' cases: structural and equilibrium.
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma (appr.2)", "ULS_Str_Seismic (appr.2)", "ELU_Str_Sisme (appr.2)", g_dp.CodiceLingua), 2, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma (per equilibrio)", "ULS_Equ_Seismic (for equilibrium)", "ELU_Equ_Sisme (pour équilibre)", g_dp.CodiceLingua), 2, NormativaUsata.EC)

                    Else
                        'ho suolo rigonfiante
                        'caso3 
                        'TERRENO SOTTO
                        CAS1_num = CAS1_num + 1
                        ' The up/down split follows the same two checks as in approach 1, with the
                        ' same integer codes 0 and 1.
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Su (appr.2)", "ULS_Str_Seismic_Up (appr.2)", "ELU_Str_Sisme_Haut (appr.2)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Su (per equilibrio)", "ULS_Equ_Seismic_Up (for equilibrium)", "ELU_Equ_Sisme_Haut (pour équilibre)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                    End If
                    If SSm1_kv_ec > 0.0 OrElse SSm1_kv_sg_ec > 0.0 Then
                        'TERRENO SOPRA più pressioni
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Giu (appr.2)", "ULS_Str_Seismic_Down (appr.2)", "ELU_Str_Sisme_Bas (appr.2)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Giu (per equilibrio)", "ULS_Equ_Seismic_Down (for equilibrium)", "ELU_Equ_Sisme_Bas (pour équilibre)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                    End If
                End If
                'eccezionali
                If NumeroCarichiTipo(Tipo_CarT.eccezionale) > 0 Then

                    'caso3
                    CAS1_num = CAS1_num + 1
                    ' The English short names here carry STR_/EQU_ prefixes, while the Italian and
                    ' French names do not. Any code that looks cases up by short name sees
                    ' different strings depending on the language.
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU, lin_txt_("ECCEZIONALE", "STR_ACCIDENTAL", "ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Str_Eccezionale (appr.2)", "ULS_Str_Accidental (appr.2)", "ELU_Str_Accidentelle (appr.2)", g_dp.CodiceLingua), NormativaUsata.EC)
                    'caso Equilibrio
                    CAS1_num = CAS1_num + 1
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("ECCEZIONALE", "EQU_ACCIDENTAL", "ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Eccezionale (per equilibrio)", "ULS_Equ_Accidental (for equilibrium)", "ELU_Equ_Accidentelle (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)

                End If

            ' Approach 3 builds one combined structural-geotechnical case in place of the separate
            ' A1 and A2 cases of approach 1.
            Case ApprocciEC.approccio3
                'approccio 3
                'caso1
                CAS1_num = CAS1_num + 1
                ' A different helper, ImpostaCasoSluA1A2, builds this case; the A1 and A2 helpers
                ' are not used for this approach.
                ImpostaCasoSluA1A2(CAS1_num - 1, "A1 A2", lin_txt_("SLU_Str_Geo (appr.3)", "ULS_Str (appr.3)", "ELU_Str (appr.3)", g_dp.CodiceLingua), NormativaUsata.EC)
                'caso Equilibrio
                CAS1_num = CAS1_num + 1
                ImpostaCasoSluEqu(CAS1_num - 1, "EQU", lin_txt_("SLU_Equ (per equilibrio)", "ULS_Equ (for equilibrium)", "ELU_Equ (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)
                'casi sisma
                If SSM1_Si = True Then
                    If SSm1_kv_ec = 0 AndAlso SSm1_kv_sg_ec = 0 Then
                        'no suolo rigonfiabile
                        'caso3
                        CAS1_num = CAS1_num + 1
                        ' As in approach 2, the seismic and accidental groups each contain a
                        ' structural and an equilibrium case, but no geotechnical one.
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma (appr.3)", "ULS_Str_Seismic (appr.3)", "ELU_Str_Sisme (appr.3)", g_dp.CodiceLingua), 2, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA", "SEISM", "SISME", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma (per equilibrio)", "ULS_Equ_Seismic (for equilibrium)", "ELU_Equ_Sisme (pour équilibre)", g_dp.CodiceLingua), 2, NormativaUsata.EC)

                    Else
                        'ho suolo rigonfiante
                        'caso3 
                        'TERRENO SOTTO
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Su (appr.3)", "ULS_Str_Seismic_Up (appr.3)", "ELU_Str_Sisme_Haut (appr.3)", g_dp.CodiceLingua), 0, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_SU", "SEISM_UP", "SISME_HAUT", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Su (per equilibrio)", "ULS_Equ_Seismic_Up (for equilibrium)", "ELU_Equ_Sisme_Haut (pour équilibre)", g_dp.CodiceLingua), 0, NormativaUsata.EC)

                    End If
                    If SSm1_kv_ec > 0.0 OrElse SSm1_kv_sg_ec > 0.0 Then
                        'TERRENO SOPRA più pressioni
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Str_Sisma_Giu (appr.3)", "ULS_Str_Seismic_Down (appr.3)", "ELU_Str_Sisme_Bas (appr.3)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                        'caso Equilibrio
                        CAS1_num = CAS1_num + 1
                        ImpostaCasoSluSisma(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("SISMA_GIU", "SEISM_DOWN", "SISME_BAS", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Sisma_Giu (per equilibrio)", "ULS_Equ_Seismic_Down (for equilibrium)", "ELU_Equ_Sisme_Bas (pour équilibre)", g_dp.CodiceLingua), 1, NormativaUsata.EC)
                    End If
                End If
                'eccezionali
                If NumeroCarichiTipo(Tipo_CarT.eccezionale) > 0 Then

                    'caso3
                    CAS1_num = CAS1_num + 1
                    ' Unlike approach 2, the French short names here also carry the STR_/EQU_
                    ' prefixes.
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU, lin_txt_("ECCEZIONALE", "STR_ACCIDENTAL", "STR_ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Str_Eccezionale (appr.3)", "ULS_Str_Accidental (appr.3)", "ELU_Str_Accidentelle (appr.3)", g_dp.CodiceLingua), NormativaUsata.EC)
                    'caso Equilibrio
                    CAS1_num = CAS1_num + 1
                    ImpostaCasoSluEccezionale(CAS1_num - 1, tipo_cas.SLU_EQU, lin_txt_("ECCEZIONALE", "EQU_ACCIDENTAL", "EQU_ACCIDENTELLE", g_dp.CodiceLingua), lin_txt_("SLU_Equ_Eccezionale (per equilibrio)", "ULS_Equ_Accidental (for equilibrium)", "ELU_Equ_Accidentelle (pour équilibre)", g_dp.CodiceLingua), NormativaUsata.EC)

                End If

        End Select

        ' The three service cases are added only for the a_ca wall type, after all ultimate cases,
        ' so they take the last rows. For example, approach 2 with no seismic case and no
        ' accidental loads puts them at rows 2, 3 and 4, and CAS1_num ends at 5.
        If ESG1_tipo = Tipo_Muro.a_ca Then
            'sle
            'CASo rara
            CAS1_num = CAS1_num + 1
            ' These service helpers take no tipo_cas or integer argument, only the index, the two
            ' labels and the code family.
            ImpostaCasoSleCaratteristica(CAS1_num - 1, lin_txt_("RARA", "SLS_CHAR", "ELS_CHAR", g_dp.CodiceLingua), lin_txt_("Combinazione caratteristica (rara) - SLE", "Characteristic combination - SLS", "Combinaison caractéristique - ELS", g_dp.CodiceLingua), NormativaUsata.EC)
            'Caso frequente
            CAS1_num = CAS1_num + 1
            ImpostaCasoSleFreq(CAS1_num - 1, lin_txt_("FREQ.", "SLS_FREQ", "ELS_FREQ", g_dp.CodiceLingua), lin_txt_("Combinazione frequente - SLE", "Frequent combination - SLS", "Combinaison fréquente - ELS", g_dp.CodiceLingua), NormativaUsata.EC)
            'Caso quasi permanente
            CAS1_num = CAS1_num + 1
            ImpostaCasoSleQuPerm(CAS1_num - 1, lin_txt_("Q.PERM.", "SLS_QPER", "ELS_QPER", g_dp.CodiceLingua), lin_txt_("Combinazione quasi permanente - SLE", "Quasi-permanent combination - SLS", "Combinaison quasi permanente - ELS", g_dp.CodiceLingua), NormativaUsata.EC)

        End If
    End Sub

End Module
