' Helpers over the module's shared global arrays. They look up combination coefficients by
' coefficient set and load type, count loads or piles of a given type, shift segment heights, and
' delete a load case by moving later rows down. They also copy stratigraphy and SPT data between
' the external MideVan control objects and the TRF1_ and ESG1_ arrays. Every routine trusts the
' count globals (CAS1_num, TRF1_str_num, ESG1_spt_num and the CAR1_ counts) to match the filled
' part of the arrays, and the arrays must already be sized by the caller.
Imports IS_MideVanBase.StrutturaDati
Imports IS_MideVanExtra

Partial Module Module1_mur


#Region "Struttura_Elementi"


#End Region

#Region "Struttura_Casi"


#End Region

#Region "Struttura_TERRENO"

#End Region

#Region "NORMATIVE"

    ''' <summary>
    ''' Returns the coefficient for set ind_psi (0, 1 or 2) and load type tc, e.g. ind_psi = 1 with
    ''' variabile_Vento yields NOR_EC_Psi1_Vento. Within each set, none, permanent and generic
    ''' variable loads give 1 and only the named categories read a global constant. An ind_psi
    ''' outside 0 to 2, or a type not listed, falls through to the final Return 1.
    ''' </summary>
    Public Function CalcolaPsiEC_(ByVal ind_psi As Integer, ByVal tc As Tipo_CarT) As Double

        Select Case ind_psi
            Case 0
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
                        Return NOR_EC_Psi0_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_EC_Psi0_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_EC_Psi0_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_EC_Psi0_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_EC_Psi0_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_EC_Psi0_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_EC_Psi0_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_EC_Psi0_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_EC_Psi0_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_EC_Psi0_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_EC_Psi0_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_EC_Psi0_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_EC_Psi0_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_EC_Psi0_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_EC_Psi0_variabili_da_traffico_folla
                    ' Exceptional loads get 0 in all three coefficient sets, so they drop out of
                    ' any product that uses this coefficient.
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select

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
                        Return NOR_EC_Psi1_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_EC_Psi1_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_EC_Psi1_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_EC_Psi1_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_EC_Psi1_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_EC_Psi1_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_EC_Psi1_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_EC_Psi1_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_EC_Psi1_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_EC_Psi1_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_EC_Psi1_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_EC_Psi1_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_EC_Psi1_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_EC_Psi1_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_EC_Psi1_variabili_da_traffico_folla
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select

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
                        Return NOR_EC_Psi2_Categoria_A
                    Case Tipo_CarT.variabile_Categoria_B
                        Return NOR_EC_Psi2_Categoria_B
                    Case Tipo_CarT.variabile_Categoria_C
                        Return NOR_EC_Psi2_Categoria_C
                    Case Tipo_CarT.variabile_Categoria_D
                        Return NOR_EC_Psi2_Categoria_D
                    Case Tipo_CarT.variabile_Categoria_E
                        Return NOR_EC_Psi2_Categoria_E
                    Case Tipo_CarT.variabile_Categoria_F
                        Return NOR_EC_Psi2_Categoria_F
                    Case Tipo_CarT.variabile_Categoria_G
                        Return NOR_EC_Psi2_Categoria_G
                    Case Tipo_CarT.variabile_Categoria_H
                        Return NOR_EC_Psi2_Categoria_H
                    Case Tipo_CarT.variabile_Vento
                        Return NOR_EC_Psi2_Vento
                    Case Tipo_CarT.variabile_Neve_min_1000m
                        Return NOR_EC_Psi2_Neve_min_1000m
                    Case Tipo_CarT.variabile_Neve_mag_1000m
                        Return NOR_EC_Psi2_Neve_mag_1000m
                    Case Tipo_CarT.variabile_Variazioni_Termiche
                        Return NOR_EC_Psi2_Variazioni_Termiche
                    Case Tipo_CarT.variabili_da_traffico_tandem
                        Return NOR_EC_Psi2_variabili_da_traffico_tandem
                    Case Tipo_CarT.variabili_da_traffico_distribuiti
                        Return NOR_EC_Psi2_variabili_da_traffico_distribuiti
                    Case Tipo_CarT.variabili_da_traffico_folla
                        Return NOR_EC_Psi2_variabili_da_traffico_folla
                    Case Tipo_CarT.eccezionale
                        Return 0
                End Select

        End Select

        ' Fallback for an ind_psi outside 0 to 2, or for a tc that no inner Case matches.
        Return 1

    End Function

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Counts loads of type tp across the Tnas, Tpun and Spun lists, each scanned only when its _si
    ''' flag is True, plus the three single Tst loads. Example: two Tnas entries of type tp and
    ''' Tst_2 active with type tp give 3.
    ''' </summary>
    Public Function NumeroCarichiTipo(ByVal tp As Tipo_CarT) As Integer
        NumeroCarichiTipo = 0
        Dim i As Integer
        If CAR1_Tnas_si = True Then
            For i = 0 To CAR1_Tnas_num - 1
                If CAR1_Tnas_tipo(i) = tp Then
                    NumeroCarichiTipo = NumeroCarichiTipo + 1
                End If
            Next i
        End If
        If CAR1_Tpun_si = True Then
            For i = 0 To CAR1_Tpun_num - 1
                If CAR1_Tpun_tipo(i) = tp Then
                    NumeroCarichiTipo = NumeroCarichiTipo + 1
                End If
            Next i
        End If
        If CAR1_Spun_si = True Then
            For i = 0 To CAR1_Spun_num - 1
                If CAR1_Spun_tipo(i) = tp Then
                    NumeroCarichiTipo = NumeroCarichiTipo + 1
                End If
            Next i
        End If

        ' Each single load adds at most one. The first one compares CAR1_Tst_tipo, not a _1 name,
        ' while the other two use their numbered fields.
        If CAR1_Tst_1_si = True AndAlso CAR1_Tst_tipo = tp Then NumeroCarichiTipo = NumeroCarichiTipo + 1
        If CAR1_Tst_2_si = True AndAlso CAR1_Tst_2_tipo = tp Then NumeroCarichiTipo = NumeroCarichiTipo + 1
        If CAR1_Tst_3_si = True AndAlso CAR1_Tst_3_tipo = tp Then NumeroCarichiTipo = NumeroCarichiTipo + 1

    End Function

    ''' <summary>
    ''' Scans the first ESG1_pali_num entries without checking ESG1_pali_si, so the result relies on
    ''' the count being 0 or current when piles are off.
    ''' </summary>
    Public Function NumeroPaliTipo(ByVal tp As Tipo_Palo) As Integer
        NumeroPaliTipo = 0
        Dim i As Integer
        For i = 0 To ESG1_pali_num - 1
            If ESG1_pali_tipo(i) = tp Then NumeroPaliTipo = NumeroPaliTipo + 1
        Next i

    End Function

    ''' <summary>
    ''' Sets segment f_icon to height nuovo by adding the same delta to it and to every later entry.
    ''' Differences between later entries therefore stay the same. Example: co3_h_(2) = 150 and
    ''' nuovo = 180 give delta 30, and entries 2 through ESG1_elev_conc_num - 1 each grow by 30.
    ''' </summary>
    Public Sub RidefinisciAltezzaConcio(ByVal nuovo As Double, ByVal f_icon As Integer)

        Dim delta As Double = nuovo - co3_h_(f_icon)
        Dim i As Integer
        For i = f_icon To ESG1_elev_conc_num - 1
            ESG1_elev_conc_h(i) += delta
        Next
    End Sub


    ''' <summary>
    ''' Deletes load case ind by copying each row j + 1 into row j, from ind up to the old last
    ''' index, then shrinking the count. Index CAS1_num is read as a source, so every CAS1_ array
    ''' needs at least CAS1_num + 1 slots. Example: CAS1_num = 4 and ind = 1 move rows 2, 3 and 4
    ''' into 1, 2 and 3, and the count becomes 3.
    ''' </summary>
    Public Sub EliminaCasoCarico(ByVal ind As Integer)
        Dim i As Integer
        Dim j As Integer

        For j = ind To CAS1_num - 1

            CAS1_nome(j) = CAS1_nome(j + 1)
            CAS1_desc(j) = CAS1_desc(j + 1)
            CAS1_tipo(j) = CAS1_tipo(j + 1)
            CAS1_cM_pp(j) = CAS1_cM_pp(j + 1)
            CAS1_cM_terM(j) = CAS1_cM_terM(j + 1)
            CAS1_cM_fldM(j) = CAS1_cM_fldM(j + 1)
            CAS1_cM_terC(j) = CAS1_cM_terC(j + 1)
            CAS1_cM_fldC(j) = CAS1_cM_fldC(j + 1)
            CAS1_Ssm_SI(j) = CAS1_Ssm_SI(j + 1)
            CAS1_Ssm_SI_sg(j) = CAS1_Ssm_SI_sg(j + 1)
            CAS1_casVer(j) = CAS1_casVer(j + 1)

            ' The 2D per-case arrays are shifted only over the columns in use for each load group
            ' (CAR1_Tnas_num and so on). Columns past those counts keep their old contents row by
            ' row.
            For i = 0 To CAR1_Tnas_num - 1
                CAS1_C_ter_nas(j, i) = CAS1_C_ter_nas(j + 1, i)
                CAS1_C_ter_nas_sism(j, i) = CAS1_C_ter_nas_sism(j + 1, i)
            Next i

            For i = 0 To CAR1_Tpun_num - 1
                CAS1_C_ter_pun(j, i) = CAS1_C_ter_pun(j + 1, i)
                CAS1_C_ter_pun_sism(j, i) = CAS1_C_ter_pun_sism(j + 1, i)
            Next i

            For i = 0 To CAR1_Snas_num - 1
                CAS1_C_str_nas(j, i) = CAS1_C_str_nas(j + 1, i)
                CAS1_C_str_nas_sism(j, i) = CAS1_C_str_nas_sism(j + 1, i)
            Next i

            For i = 0 To CAR1_Spun_num - 1
                CAS1_C_str_pun(j, i) = CAS1_C_str_pun(j + 1, i)
                CAS1_C_str_pun_sism(j, i) = CAS1_C_str_pun_sism(j + 1, i)
            Next i

            ' The three single T-load flags per case, each with a seismic variant, move the same
            ' way as the scalar fields above.
            CAS1_C_str_T(j) = CAS1_C_str_T(j + 1)
            CAS1_C_str_T_sism(j) = CAS1_C_str_T_sism(j + 1)
            CAS1_C_str_2_T(j) = CAS1_C_str_2_T(j + 1)
            CAS1_C_str_2_T_sism(j) = CAS1_C_str_2_T_sism(j + 1)

            CAS1_C_str_3_T(j) = CAS1_C_str_3_T(j + 1)
            CAS1_C_str_3_T_sism(j) = CAS1_C_str_3_T_sism(j + 1)

        Next j

        ' Decremented only after the loop, so the loop bound still covers the row that held the
        ' old last case.
        CAS1_num = CAS1_num - 1

    End Sub

    ''' <summary>
    ''' Rebuilds the strata and soil arrays from s with one soil per stratum (TRF1_str_punter(i) =
    ''' i). Heights are measured from s.z0. Both counts are set to s.StrNumero, so the TRF1_ arrays
    ''' must hold that many entries.
    ''' </summary>
    Friend Sub ImportaStratigrafia(s As MideVan.CtlStratigrafia)

        TRF1_str_num = s.StrNumero
        TRF1_ter_num = s.StrNumero
        ' Nothing on a Double yields 0; both variables receive values from QuoteStrato on each
        ' pass, and only z_str is used afterwards.
        Dim e_str As Double = Nothing
        Dim z_str As Double = Nothing

        For i = 0 To s.StrNumero - 1
            s.QuoteStrato(i, z_str, e_str)
            ' The stratum height is stored relative to the stratigraphy origin s.z0, so a stratum
            ' at s.z0 gets 0 and deeper ones usually get negative values.
            TRF1_str_h(i) = z_str - s.z0
            TRF1_str_im(i) = 0
            TRF1_str_iv(i) = 0
            TRF1_str_des(i) = s.Strato(i).Nome + " " + s.Strato(i).Descrizione
            TRF1_str_punter(i) = i
            TRF1_ter_desc(i) = "Terreno " + (i + 1).ToString
            ' G and p set here are reassigned unconditionally just below, so only K and k0 keep
            ' these starting values for every stratum.
            TRF1_ter_K(i) = 1
            TRF1_ter_G(i) = 200
            TRF1_ter_p(i) = 0.15
            TRF1_ter_k0(i) = 0.44

            If s.Strato(i).CoeDef Then TRF1_ter_coe(i) = s.Strato(i).Coe Else TRF1_ter_coe(i) = Nothing
            If s.Strato(i).FiDef Then TRF1_ter_phi(i) = s.Strato(i).Fi Else TRF1_ter_phi(i) = Nothing
            If s.Strato(i).SuDef Then TRF1_ter_su(i) = s.Strato(i).Su Else TRF1_ter_su(i) = Nothing
            If s.Strato(i).QuDef Then TRF1_ter_qu(i) = s.Strato(i).Qu Else TRF1_ter_qu(i) = Nothing
            ' Unlike the strength parameters, the two weights are never left blank: an undefined
            ' value gets a fixed default.
            If s.Strato(i).GdDef Then TRF1_ter_g_d(i) = s.Strato(i).Gd Else TRF1_ter_g_d(i) = 0.00185
            If s.Strato(i).GtDef Then TRF1_ter_g_s(i) = s.Strato(i).Gt Else TRF1_ter_g_s(i) = 0.002

            If s.Strato(i).ModG1Def Then
                TRF1_ter_G(i) = s.Strato(i).ModG1
            Else
                TRF1_ter_G(i) = 200
            End If
            If s.Strato(i).CoefNu1Def Then
                TRF1_ter_p(i) = s.Strato(i).CoefNu1
            Else
                TRF1_ter_p(i) = 0.15
            End If

            ' Picks the soil kind, the display color and which strength flags are active. Terreno
            ' of category 2 becomes cohesive (su only). Rock becomes roccia (qu only). Any other
            ' category, any other class, or no class at all becomes non-cohesive (coe and qu).
            If s.Strato(i).ClasseDef = True Then
                Select Case s.Strato(i).Classe

                    Case MideVan.Geo.TipoTerreno.Terreno
                        Select Case s.Strato(i).ClasseTerreno.Categoria
                            Case 2
                                TRF1_ter_tipo(i) = Tipo_Ter.coesivo
                                TRF1_ter_col(i) = ImportaStratigrafiaColTer(2)
                                TRF1_ter_coe_si(i) = False
                                TRF1_ter_su_si(i) = True
                                TRF1_ter_qu_si(i) = False
                            Case Else
                                TRF1_ter_tipo(i) = Tipo_Ter.non_coesivo
                                TRF1_ter_col(i) = ImportaStratigrafiaColTer(1)
                                TRF1_ter_coe_si(i) = True
                                TRF1_ter_su_si(i) = False
                                TRF1_ter_qu_si(i) = True
                        End Select

                    Case MideVan.Geo.TipoTerreno.Roccia
                        TRF1_ter_tipo(i) = Tipo_Ter.roccia
                        TRF1_ter_col(i) = ImportaStratigrafiaColTer(3)
                        TRF1_ter_coe_si(i) = False
                        TRF1_ter_su_si(i) = False
                        TRF1_ter_qu_si(i) = True

                    Case Else
                        TRF1_ter_tipo(i) = Tipo_Ter.non_coesivo
                        TRF1_ter_col(i) = ImportaStratigrafiaColTer(1)
                        TRF1_ter_coe_si(i) = True
                        TRF1_ter_su_si(i) = False
                        TRF1_ter_qu_si(i) = True

                End Select
            Else
                TRF1_ter_tipo(i) = Tipo_Ter.non_coesivo
                TRF1_ter_col(i) = ImportaStratigrafiaColTer(1)
                TRF1_ter_coe_si(i) = True
                TRF1_ter_su_si(i) = False
                TRF1_ter_qu_si(i) = True
            End If
        Next
        ' With at least one water table, the highest one sets TRF1_fld_h_M relative to s.z0.
        ' Example: tables at 95 and 98 with s.z0 = 100 give max(-5, -2) = -2.
        If s.FalNumero > 0 Then
            TRF1_fld_si = True
            Dim quota As Double = s.Falda(0).z0 - s.z0
            For i = 0 To s.FalNumero - 1
                quota = Math.Max(quota, s.Falda(i).z0 - s.z0)
            Next
            TRF1_fld_h_M = quota
            ' The level starts at cp2_cz(3, 0). If the table lies below it, TRF1_fld_h_V and
            ' TRF1_fld_h_I are both lowered to the table level and hi_tipo switches from 0 to 1;
            ' otherwise TRF1_fld_h_I stays -400.
            TRF1_fld_h_V = cp2_cz(3, 0)
            TRF1_fld_h_I = -400
            TRF1_fld_grd = False
            TRF1_fld_hi_tipo = 0
            TRF1_fld_g_w = 0.000980665
            If TRF1_fld_h_M < TRF1_fld_h_V Then
                TRF1_fld_h_V = TRF1_fld_h_M
                TRF1_fld_h_I = TRF1_fld_h_V
                TRF1_fld_hi_tipo = 1
            End If
        Else
            TRF1_fld_si = False
        End If

    End Sub

    ''' <summary>
    ''' Builds a new stratigraphy control from the TRF1_ arrays. ctmec chooses the class mapping for
    ''' cohesive and rock soils, and sban chooses an optional cut after the strata are added. Strata
    ''' whose computed thickness is not positive are skipped, so the output may hold fewer strata
    ''' than TRF1_str_num.
    ''' </summary>
    Friend Function EsportaStratigrafia(ctmec As Boolean, sban As Integer) As MideVan.CtlStratigrafia
        Dim res As MideVan.CtlStratigrafia = New MideVan.CtlStratigrafia

        For ist = 0 To TRF1_str_num - 1

            'posizione della prima parete
            If ist = 0 Then
                ' The origin is the highest of the first stratum top and the first points of the V
                ' and M profiles, so the first exported layer starts at or above the ground
                ' profiles.
                res.z0 = TRF1_str_h(0)
                res.z0 = Math.Max(res.z0, TRF1_prf_V_z(0))
                res.z0 = Math.Max(res.z0, TRF1_prf_M_z(0))
            End If

            ' The depth below the last stratum top is at least 300, extended to the longest pile
            ' when piles are enabled. It is recomputed on each pass, with the same result.
            Dim inv As Double = 300
            If ESG1_pali_si Then
                For i = 0 To ESG1_pali_num - 1
                    inv = Math.Max(inv, ESG1_pali_lung(i))
                Next
            End If

            ' The thickness runs from the top to the next stratum top. The last stratum gets inv.
            ' A single stratum runs down to cp2_cz(2, 0) - inv. Example: heights {0, -200, -500}
            ' with origin 0 give 200, 300, then inv.
            Dim s As Double = 0
            If ist = 0 Then
                If TRF1_str_num = 1 Then
                    s = res.z0 - (cp2_cz(2, 0) - inv)
                Else
                    s = res.z0 - TRF1_str_h(ist + 1)
                End If
            Else
                If ist = TRF1_str_num - 1 Then
                    s = inv
                Else
                    s = TRF1_str_h(ist) - TRF1_str_h(ist + 1)
                End If
            End If

            If s > 0 Then
                res.StrAggiungi()
                res.Strato(res.StrNumero - 1).Altezza = s

                ' The soil record is reached through TRF1_str_punter, while the description below
                ' is indexed by stratum. Cohesive and rock soils with ctmec map by the coe flag
                ' (sand or clay, gravel or rock); without ctmec they always map to clay or rock.
                Select Case TRF1_ter_tipo(TRF1_str_punter(ist))
                    Case Tipo_Ter.coesivo
                        If ctmec Then
                            'argille - primo oppure secondo strato
                            If TRF1_ter_coe_si(TRF1_str_punter(ist)) Then
                                res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Terreno
                                res.Strato(res.StrNumero - 1).ClasseTerreno = MideVan.GeoClasseTerreno.ClasseSabbiaMedia
                            Else
                                'argille - terzo strato
                                res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Terreno
                                res.Strato(res.StrNumero - 1).ClasseTerreno = MideVan.GeoClasseTerreno.ClasseArgillaMedia
                            End If
                        Else
                            'tempi brevi
                            res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Terreno
                            res.Strato(res.StrNumero - 1).ClasseTerreno = MideVan.GeoClasseTerreno.ClasseArgillaMedia
                        End If
                        res.Strato(res.StrNumero - 1).Nome = "Coesivo"
                    Case Tipo_Ter.non_coesivo

                        res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Terreno
                        res.Strato(res.StrNumero - 1).ClasseTerreno = MideVan.GeoClasseTerreno.ClasseSabbiaMedia
                        res.Strato(res.StrNumero - 1).Nome = "Non coesivo"
                    Case Tipo_Ter.roccia
                        If ctmec Then
                            'ghiaie
                            If TRF1_ter_coe_si(TRF1_str_punter(ist)) Then
                                res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Terreno
                                res.Strato(res.StrNumero - 1).ClasseTerreno = MideVan.GeoClasseTerreno.ClasseGhiaiaMedia
                            Else
                                res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Roccia
                                res.Strato(res.StrNumero - 1).ClasseRoccia = MideVan.GeoClasseRoccia.ClasseRocciaMediaResistenza
                            End If
                        Else
                            'tempi brevi
                            res.Strato(res.StrNumero - 1).Classe = MideVan.Geo.TipoTerreno.Roccia
                            res.Strato(res.StrNumero - 1).ClasseRoccia = MideVan.GeoClasseRoccia.ClasseRocciaMediaResistenza
                        End If
                        res.Strato(res.StrNumero - 1).Nome = "Roccia"
                End Select
                ' Strength parameters are copied as stored, including the blanked values of ones
                ' that were undefined on import.
                res.Strato(res.StrNumero - 1).Coe = TRF1_ter_coe(TRF1_str_punter(ist))
                res.Strato(res.StrNumero - 1).Fi = TRF1_ter_phi(TRF1_str_punter(ist))
                res.Strato(res.StrNumero - 1).Su = TRF1_ter_su(TRF1_str_punter(ist))
                res.Strato(res.StrNumero - 1).Qu = TRF1_ter_qu(TRF1_str_punter(ist))
                res.Strato(res.StrNumero - 1).Gd = TRF1_ter_g_d(TRF1_str_punter(ist))
                res.Strato(res.StrNumero - 1).Gt = TRF1_ter_g_s(TRF1_str_punter(ist))

                res.Strato(res.StrNumero - 1).Descrizione = TRF1_str_des(ist)

            End If

        Next

        ' Exports a single water table at TRF1_fld_h_M. After an import this is the highest of the
        ' original tables.
        If TRF1_fld_si = True Then
            res.FalAggiungi()
            res.Falda(res.FalNumero - 1).z0 = TRF1_fld_h_M
        End If

        ' sban 1 passes the first M profile point to Sbanca and sban 2 the first V profile point;
        ' any other value applies no cut.
        If sban = 1 Then
            res.Sbanca(TRF1_prf_M_z(0))
        ElseIf sban = 2 Then
            res.Sbanca(TRF1_prf_V_z(0))
        End If

        Return res

    End Function

    ''' <summary>
    ''' Maps the soil kind index to a fully opaque fixed color: 1 to the first, 2 to the second, 3
    ''' to the third. Any other index falls back to the same color as 1, which the import uses for
    ''' non-cohesive soil.
    ''' </summary>
    Private Function ImportaStratigrafiaColTer(ByVal ind As Integer) As Color
        Dim col_ar As Color = Color.FromArgb(255, 255, 255, 157)
        Dim col_sa As Color = Color.FromArgb(255, 255, 160, 66)
        Dim col_ro As Color = Color.FromArgb(255, 230, 230, 230)

        Select Case ind
            Case 1
                Return col_ar
            Case 2
                Return col_sa
            Case 3
                Return col_ro
            Case Else
                Return col_ar
        End Select
    End Function

    ''' <summary>
    ''' Replaces the SPT data with the count and each (z, Nspt) pair from s, in s's order;
    ''' ESG1_spt_quota and ESG1_spt_val must hold SptNumero entries.
    ''' </summary>
    Friend Sub ImportaProvaSPT(s As MideVan.CtlProvaSpt)
        ESG1_spt_num = s.SptNumero
        For i = 0 To s.SptNumero - 1
            ESG1_spt_quota(i) = s.Dato(i).z
            ESG1_spt_val(i) = s.Dato(i).Nspt
        Next
    End Sub

    ''' <summary>
    ''' Builds a new SPT control with a fixed name and appends the stored pairs in index order,
    ''' mirroring ImportaProvaSPT so that a round trip keeps the levels and values.
    ''' </summary>
    Friend Function EsportaProvaSPT() As MideVan.CtlProvaSpt
        Dim res As MideVan.CtlProvaSpt = New MideVan.CtlProvaSpt
        res.Nome = "Da IS Muri"
        For i = 0 To ESG1_spt_num - 1
            res.SptAggiungi(ESG1_spt_quota(i), ESG1_spt_val(i))
        Next
        Return res
    End Function

#End Region

End Module
