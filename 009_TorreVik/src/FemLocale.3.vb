' Stores, for one load case, the internal forces, stresses, resistances and safety factors at
' every station of the wall stem and the foundation, and at every pile station when piles are
' modelled in mode 2. It then copies each node's horizontal and vertical displacement out of the
' solved unknowns. Each station runs the same chain: a resultant routine gives the forces, a
' prepara_pfd call builds the section into the shared m_pfd and m_pmat objects, and strains,
' cracking and bending and shear capacities are computed from that state. Resistance-over-action
' ratios close the chain. Because m_pfd and m_pmat are rebuilt at every station, each preparation
' call must come before the calls that read them. A resultant routine returning ritorno = 0 ends
' the procedure at once.
Imports p_calsez

Partial Module FemLocale

    ''' <summary>
    ''' PunCas is the load-case column written in every RIS_ array touched here. TagliRaccordatiFond
    ''' turns on the smoothing of foundation shear before the foundation shear factors are computed.
    ''' ForzeRaccordatePal turns on the smoothing of pile shear and axial force before the pile
    ''' checks. ritorno receives the status of each resultant and node-lookup call, and a value of 0
    ''' stops the procedure.
    ''' </summary>
    Private Sub fe3_memorizzarisultati(ByVal PunCas As Integer, _
                                       ByVal TagliRaccordatiFond As Boolean, _
                                       ByVal ForzeRaccordatePal As Boolean, _
                                       ByVal ritorno As Integer)
        Dim e As Integer
        Dim ii As Integer
        ' sp first receives capacity values and is later reused as the half-spacing between
        ' foundation stations in the shear smoothing.
        Dim sp As Double
        ' Mom, Tag, Nor and Pre are outputs of the resultant routines, reused station after
        ' station.
        Dim Mom As Double, Tag As Double, Nor As Double, Pre As Double

        ' Only for the first load case, the stem section is prepared at the first station and at
        ' the second-to-last station, and the bending-capacity routine is run with sign flag 1 and
        ' then 0 and the fixed axial argument. The results land in sp and are overwritten by the
        ' next call.
        If PunCas = 0 Then
            'Valutazione delle tensioni di schiacciamento delle biellette inclinate a quota TESTA e a quota PIEDE
            'scopo: consentire il posizionamento sull'ipotenusa delle biellette
            ModuloCalcolo.prepara_pfd_fusto(RIS_quo_elv(0), 0, False, m_pfd, m_pmat)
            sp = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, -100000, 0)
            sp = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, -100000, 0)
            ' RIS_num_elv - 2 is also the last index visited by the elevation loop below, so both
            ' ends of that loop are covered.
            ModuloCalcolo.prepara_pfd_fusto(RIS_quo_elv(RIS_num_elv - 2), 0, False, m_pfd, m_pmat)
            sp = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, -100000, 0)
            sp = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, -100000, 0)
        End If

        'elevazione
        For e = 0 To RIS_num_elv - 2
            'calcolo della risultante a quota Z delle sollecitazioni agenti sulla fondazione
            fe3_SollecitazioniFustoDaQuota(RIS_quo_elv(e), RIS_sol_elv_PDo(e), MideVan.Gen.IIf(FEM_temp_ruosis, 1, 0), Mom, Tag, Nor, ritorno)
            ' Stations written before a failed call keep their new values; this station and all
            ' later ones, including the foundation and piles, are left as they were.
            If ritorno = 0 Then Exit Sub
            ' Forces are rounded to 5 decimals. The sign of the stored moment later picks the
            ' crack-width option and the positive or negative capacity.
            RIS_sol_elv_Mom(e, PunCas) = Math.Round(Mom, 5)
            RIS_sol_elv_Tag(e, PunCas) = Math.Round(Tag, 5)
            RIS_sol_elv_Nor(e, PunCas) = Math.Round(Nor, 5)

            ' The flag is set only when FEM_temp_vermom_0fs is on and the station is the first one
            ' or lies within max(1, cp1_Cprf / 2) of it. For example, with cp1_Cprf = 4 the band
            ' is 2, so a station 1.5 away qualifies. With cp1_Cprf = 1 the band stays at 1.
            Dim ModuloResistente_FeltroInVesAlSLU As Boolean = False
            If FEM_temp_vermom_0fs Then
                If e = 0 Then
                    ModuloResistente_FeltroInVesAlSLU = True
                ElseIf Math.Abs(RIS_quo_elv(e) - RIS_quo_elv(0)) < Math.Max(1, 0.5 * cp1_Cprf) Then
                    ModuloResistente_FeltroInVesAlSLU = True
                End If
            End If
            ' Builds the stem section at this quota into m_pfd and m_pmat. The strain, cracking
            ' and bending-capacity calls in this iteration all read that state, so this call has
            ' to run first.
            ModuloCalcolo.prepara_pfd_fusto(RIS_quo_elv(e), PunCas, ModuloResistente_FeltroInVesAlSLU, m_pfd, m_pmat)
            Dim SigmaMIN As Double = 0
            Dim SigmaMAX As Double = 0
            'Tensioni massime di CLS e ACCIAIO
            m_pfd.Ec2_calcolodeformazioni(1)
            If m_pfd.errore_ec2 <> 0 Then
                SigmaMIN = System.Double.PositiveInfinity
                SigmaMAX = 0
            Else
                ' Masonry types take both values from the contour stresses. Other types take the
                ' maximum from the bars through utl_sigmaMaxFerModulo_. Only magnitudes are kept,
                ' so the sign is lost here.
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    SigmaMIN = Math.Abs(m_pfd.Utl_SigmaMinContorno_(0, 0))
                    SigmaMAX = Math.Abs(m_pfd.Utl_SigmaMaxContorno_(0, 0))
                Else
                    SigmaMIN = Math.Abs(m_pfd.Utl_SigmaMinContorno_(0, 0))
                    SigmaMAX = Math.Abs(m_pfd.utl_sigmaMaxFerModulo_(0))
                End If
            End If
            ' SigmaMAX goes into the steel array and SigmaMIN into the concrete array. Both are
            ' magnitudes, and they are the denominators of the stress factors below.
            RIS_sol_elv_TensAccMax(e, PunCas) = SigmaMAX
            RIS_sol_elv_TensClsMax(e, PunCas) = SigmaMIN

            'AF - stato fessurativo
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                ' Masonry types skip the cracking check: the crack value and all three stress and
                ' crack factors are set to 0.
                RIS_sol_elv_Tens_AF_val(e, PunCas) = 0
                RIS_sol_elv_TensAcc_fs(e, PunCas) = 0
                RIS_sol_elv_TensCls_fs(e, PunCas) = 0
                RIS_sol_elv_Tens_AF_fs(e, PunCas) = 0
            Else
                Dim wk As Double = 0
                Dim pem As Double = 0
                Dim epsr1 As Double = 0 : Dim epsr2 As Double = 0
                ' The five FEM_temp_verfes_ coefficients are copied to locals and passed to
                ' NTC08Fessurazione, which also fills wk, pem, epsr1 and epsr2 as outputs.
                Dim fkt As Double = FEM_temp_verfes_fkt
                Dim fk1 As Double = FEM_temp_verfes_fk1
                Dim fk2 As Double = FEM_temp_verfes_fk2
                Dim fk3 As Double = FEM_temp_verfes_fk3
                Dim fk4 As Double = FEM_temp_verfes_fk4
                Dim AreaMinTeseFessurate As Double = 0
                ' If the cracking routine returns False, the value stays 0. Otherwise
                ' FEM_temp_verfes_dfe picks the multiplier of pem: 0 uses epsr2, 1 uses epsr1, and
                ' any other value uses the larger of the two. For example, pem = 2, epsr1 = 0.1
                ' and epsr2 = 0.3 give 0.6 for 0, 0.2 for 1 and 0.6 otherwise.
                If MideVan.EstPCalSez.NTC08Fessurazione(m_pfd, m_pmat, fkt, fk1, fk2, fk3, fk4, wk, pem, epsr1, epsr2) Then
                    If FEM_temp_verfes_dfe = 0 Then
                        AreaMinTeseFessurate = pem * epsr2
                    ElseIf FEM_temp_verfes_dfe = 1 Then
                        AreaMinTeseFessurate = pem * epsr1
                    Else
                        AreaMinTeseFessurate = pem * Math.Max(epsr1, epsr2)
                    End If
                End If
                ' The crack-width factors below divide the allowed limit by this stored value.
                RIS_sol_elv_Tens_AF_val(e, PunCas) = AreaMinTeseFessurate

                ' Factors depend on the combination type of the case. Characteristic checks steel
                ' and concrete stress. Quasi-permanent checks concrete stress and crack width.
                ' Frequent checks crack width only. Any check not made for the type gets the fixed
                ' value 100, and so does every check for other types.
                Select Case CAS1_tipo(PunCas)
                    Case tipo_cas.Caratteristica
                        ' Each factor is a limit over the stored maximum. For example, a steel
                        ' limit of 360 against a stored stress of 240 gives 1.5.
                        RIS_sol_elv_TensAcc_fs(e, PunCas) = ModuloCalcolo.limite_tens_acc(PunCas, m_pmat.m82_fyk_()) / RIS_sol_elv_TensAccMax(e, PunCas)
                        RIS_sol_elv_TensCls_fs(e, PunCas) = ModuloCalcolo.limite_tens_cls(PunCas, m_pmat.m82_fck_(-1)) / RIS_sol_elv_TensClsMax(e, PunCas)
                        RIS_sol_elv_Tens_AF_fs(e, PunCas) = 100
                    Case tipo_cas.Quasi_Perm
                        RIS_sol_elv_TensAcc_fs(e, PunCas) = 100
                        ' The concrete limit comes from limite_tens_cls with the fck value of
                        ' m_pmat, divided by the stored concrete stress magnitude.
                        RIS_sol_elv_TensCls_fs(e, PunCas) = ModuloCalcolo.limite_tens_cls(PunCas, m_pmat.m82_fck_(-1)) / RIS_sol_elv_TensClsMax(e, PunCas)
                        Dim AperturaLim As Double = 0
                        ' A negative stored moment uses limit option 1, and a zero or positive
                        ' moment uses option 0, so the crack limit follows the bending sign.
                        If RIS_sol_elv_Mom(e, PunCas) < 0 Then
                            AperturaLim = ModuloCalcolo.limite_apertura_fessure(PunCas, 1)
                        Else
                            AperturaLim = ModuloCalcolo.limite_apertura_fessure(PunCas, 0)
                        End If
                        RIS_sol_elv_Tens_AF_fs(e, PunCas) = AperturaLim / RIS_sol_elv_Tens_AF_val(e, PunCas)
                    ' Same crack check as the quasi-permanent case, but neither stress is checked
                    ' here.
                    Case tipo_cas.Frequente
                        RIS_sol_elv_TensAcc_fs(e, PunCas) = 100
                        RIS_sol_elv_TensCls_fs(e, PunCas) = 100
                        Dim AperturaLim As Double = 0
                        If RIS_sol_elv_Mom(e, PunCas) < 0 Then
                            AperturaLim = ModuloCalcolo.limite_apertura_fessure(PunCas, 1)
                        Else
                            AperturaLim = ModuloCalcolo.limite_apertura_fessure(PunCas, 0)
                        End If
                        RIS_sol_elv_Tens_AF_fs(e, PunCas) = AperturaLim / RIS_sol_elv_Tens_AF_val(e, PunCas)
                    Case Else
                        RIS_sol_elv_TensAcc_fs(e, PunCas) = 100
                        RIS_sol_elv_TensCls_fs(e, PunCas) = 100
                        RIS_sol_elv_Tens_AF_fs(e, PunCas) = 100

                End Select
            End If

            'calcolo del momento resistente
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                If NOR_nor = NormativaUsata.EC Then
                    If CAS1_Ssm_SI(PunCas) Then
                        ' For masonry the stored capacity is a design strength: fk divided by
                        ' gammaMs when CAS1_Ssm_SI is set for the case, and by gammaM otherwise,
                        ' using the EC or NTC values according to NOR_nor. Both signs get the same
                        ' value. For example, fk = 5 and gammaM = 2.5 give 2.
                        RIS_sol_elv_SMomResPos(e, PunCas) = MAT1_EC_pie_fk / MAT1_EC_pie_gammaMs
                        RIS_sol_elv_SMomResNeg(e, PunCas) = MAT1_EC_pie_fk / MAT1_EC_pie_gammaMs
                    Else
                        RIS_sol_elv_SMomResPos(e, PunCas) = MAT1_EC_pie_fk / MAT1_EC_pie_gammaM
                        RIS_sol_elv_SMomResNeg(e, PunCas) = MAT1_EC_pie_fk / MAT1_EC_pie_gammaM
                    End If
                Else
                    If CAS1_Ssm_SI(PunCas) Then
                        RIS_sol_elv_SMomResPos(e, PunCas) = MAT1_NTC_pie_fk / MAT1_NTC_pie_gammaMs
                        RIS_sol_elv_SMomResNeg(e, PunCas) = MAT1_NTC_pie_fk / MAT1_NTC_pie_gammaMs
                    Else
                        RIS_sol_elv_SMomResPos(e, PunCas) = MAT1_NTC_pie_fk / MAT1_NTC_pie_gammaM
                        RIS_sol_elv_SMomResNeg(e, PunCas) = MAT1_NTC_pie_fk / MAT1_NTC_pie_gammaM
                    End If
                End If
            Else
                ' Reinforced sections use the bending capacity of the prepared section under the
                ' stored axial force. Sign flag 1 gives the positive value and 0 the negative one,
                ' each rounded to one decimal.
                RIS_sol_elv_SMomResPos(e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, RIS_sol_elv_Nor(e, PunCas), 0), 1)
                RIS_sol_elv_SMomResNeg(e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, RIS_sol_elv_Nor(e, PunCas), 0), 1)
            End If

            'determinazione della sezione concia corrente
            Dim cz0 As Integer = co3_concio_da_z_(RIS_quo_elv(e), 0)
            ' A segment index of -1 falls back to the last segment, ESG1_elev_conc_num - 1.
            If cz0 = -1 Then cz0 = ESG1_elev_conc_num - 1
            ' The segment's upper and lower section indexes and its end quotas co_z1 and co_z2
            ' feed the interpolation of the current section. The masonry shear check also uses
            ' these end quotas.
            Dim pcu As Integer = ESG1_elev_punSez_sup(cz0)
            Dim pci As Integer = ESG1_elev_punSez_inf(cz0)
            Dim co_z1 As Double, co_z2 As Double
            co3_estremi_z(cz0, co_z1, co_z2)

            'impostazione della sezione corrente
            se3_calcola_sezione_intermedia_(se2_nro, RIS_quo_elv(e), pcu, co_z1, pci, co_z2)

            'calcolo dello sforzo resistente a taglio
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                ' Masonry shear starts from the full concrete area of the section prepared for
                ' this station.
                Dim Area As Double = m_pfd.arcls_ec2
                ' The area is reduced only when the active standard's sfrt is 0, the station is
                ' not the first one, and the stored steel magnitude is not positive. Being a
                ' magnitude, it is then exactly 0, which also happens after a strain error.
                If (NOR_nor = NormativaUsata.EC AndAlso MAT1_EC_pie_sfrt = 0) OrElse (NOR_nor <> NormativaUsata.EC AndAlso MAT1_NTC_pie_sfrt = 0) Then
                    If RIS_sol_elv_TensAccMax(e, PunCas) <= 0 AndAlso e > 0 Then
                        'verifica presso flessione
                        'cerco il dominio su cui assumere la sezione reagente
                        If RIS_sol_elv_Nor(e, PunCas) >= 0 Then
                            'sezione interamente tesa
                            Area = 0
                        Else
                            'sezione parzialmente tesa
                            'cerco il dominio su cui assumere la sezione reagente
                            Dim ee As Double, hh As Double
                            ' With compressive N, the eccentricity is ee = |M/N| and hh is the
                            ' section height. The reacting fraction is 3(hh/2 - ee)/hh, clamped at
                            ' 0. For example, hh = 1 and ee = 0.2 keep 0.9 of the area, and ee of
                            ' hh/2 or more keeps none.
                            ee = Math.Abs(RIS_sol_elv_Mom(e, PunCas) / RIS_sol_elv_Nor(e, PunCas))
                            hh = m_pfd.utl_altezzaSezione_()
                            Area *= 3 * (0.5 * hh - ee) / hh
                            Area = Math.Max(Area, 0)
                        End If
                    End If
                End If
                If NOR_nor = NormativaUsata.EC Then
                    ' With sfrt = 0, the resistance is Area * fvk0 plus mu times the compressive
                    ' axial force. A zero or tensile N adds nothing. For example, Area 0.5, fvk0
                    ' 0.2, N = -10 and mu 0.4 give 0.1 + 4 = 4.1.
                    If MAT1_EC_pie_sfrt = 0 Then
                        'verifica per scivolamento sul letto di malta
                        Dim mu As Double, fvk0 As Double
                        mu = MAT1_EC_pie_mui : fvk0 = MAT1_EC_pie_fvk0i
                        ' When usae is 1 and the station quota matches either segment end within
                        ' 1e-6, the mue and fvk0e pair replaces the default mui and fvk0i pair.
                        If MAT1_EC_pie_usae = 1 AndAlso (Math.Abs(RIS_quo_elv(e) - co_z1) < 0.000001 OrElse Math.Abs(RIS_quo_elv(e) - co_z2) < 0.000001) Then
                            'schema a 1 letto
                            mu = MAT1_EC_pie_mue : fvk0 = MAT1_EC_pie_fvk0e
                        End If
                        RIS_sol_elv_STagRes(e, PunCas) = Area * fvk0
                        If RIS_sol_elv_Nor(e, PunCas) < 0 Then
                            RIS_sol_elv_STagRes(e, PunCas) -= RIS_sol_elv_Nor(e, PunCas) * mu
                        End If
                    Else
                        ' Otherwise fvk0 = 1.5 * tau0k and the resistance is Area * fvk0 * sqrt(1
                        ' + mi / fvk0), where mi = -N / Area. The ratio is floored at -1 so the
                        ' root stays real. For example, tau0k 0.1, Area 2 and N = -0.6 give fvk0
                        ' 0.15 and mi 0.3, so the result is 0.3 * sqrt(3) ≈ 0.52.
                        Dim tau0k As Double, fvk0 As Double, mi As Double
                        tau0k = MAT1_EC_pie_tau0i
                        fvk0 = 1.5 * tau0k
                        mi = -RIS_sol_elv_Nor(e, PunCas) / Area
                        RIS_sol_elv_STagRes(e, PunCas) = Area * fvk0 * Math.Sqrt(1 + Math.Max(mi / fvk0, -1))
                    End If
                    ' Whichever formula was used, the result is divided by gammaMs when
                    ' CAS1_Ssm_SI is set for the case, and by gammaM otherwise.
                    If CAS1_Ssm_SI(PunCas) Then RIS_sol_elv_STagRes(e, PunCas) /= MAT1_EC_pie_gammaMs Else RIS_sol_elv_STagRes(e, PunCas) /= MAT1_EC_pie_gammaM
                Else
                    ' The NTC branch repeats the EC logic with the MAT1_NTC_pie_ values.
                    If MAT1_NTC_pie_sfrt = 0 Then
                        'verifica per scivolamento sul letto di malta
                        Dim mu As Double, fvk0 As Double
                        mu = MAT1_NTC_pie_mui : fvk0 = MAT1_NTC_pie_fvk0i
                        If MAT1_NTC_pie_usae = 1 Then
                            If Math.Abs(RIS_quo_elv(e) - co_z1) < 0.000001 OrElse Math.Abs(RIS_quo_elv(e) - co_z2) < 0.000001 Then
                                'schema a 1 letto
                                mu = MAT1_NTC_pie_mue : fvk0 = MAT1_NTC_pie_fvk0e
                            End If
                        End If
                        RIS_sol_elv_STagRes(e, PunCas) = Area * fvk0
                        If RIS_sol_elv_Nor(e, PunCas) < 0 Then
                            RIS_sol_elv_STagRes(e, PunCas) -= RIS_sol_elv_Nor(e, PunCas) * mu
                        End If
                    Else
                        Dim tau0k As Double, fvk0 As Double, mi As Double
                        tau0k = MAT1_NTC_pie_tau0i
                        fvk0 = 1.5 * tau0k
                        mi = -RIS_sol_elv_Nor(e, PunCas) / Area
                        RIS_sol_elv_STagRes(e, PunCas) = Area * fvk0 * Math.Sqrt(1 + Math.Max(mi / fvk0, -1))
                    End If
                    If CAS1_Ssm_SI(PunCas) Then RIS_sol_elv_STagRes(e, PunCas) /= MAT1_NTC_pie_gammaMs Else RIS_sol_elv_STagRes(e, PunCas) /= MAT1_NTC_pie_gammaM
                End If
                ' Masonry has no separate concrete or steel shear components, so both are stored
                ' as 0.
                RIS_sol_elv_STagVrcd(e, PunCas) = 0 : RIS_sol_elv_STagVrsd(e, PunCas) = 0

            Else
                Dim bw As Double, d As Double
                ' bw is measured on the interpolated current section between ymin + cp1_Cprf and
                ' ymax - cp1_Cprf. d is the section height minus cp1_Cprf, for example 60 - 4 =
                ' 56.
                bw = se3_taglio_bw_(se2_nro, se2_ymin(se2_nro, 0) + cp1_Cprf, se2_ymax(se2_nro, 0) - cp1_Cprf)
                d = m_pfd.utl_altezzaSezione_() - cp1_Cprf


                ' Without stirrup data, the resistance is the no-stirrup value from the
                ' longitudinal area Asl chosen for the sign of the stored moment. The Vrcd and
                ' Vrsd arrays are not written on this path.
                If Not fe_stf_si Then
                    Dim Asl As Double = ModuloCalcolo.area_armatura_long_taglio(m_pfd, RIS_sol_elv_Mom(e, PunCas))
                    If NOR_nor = NormativaUsata.EC Then
                        RIS_sol_elv_STagRes(e, PunCas) = MideVan.NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                                        Asl, bw, d, 0)
                    Else
                        RIS_sol_elv_STagRes(e, PunCas) = MideVan.NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, _
                                                                                       Asl, bw, d, 0)
                    End If

                Else
                    'c'e' il taglio ed e' anche la staffatura
                    Dim tt As Integer = ModuloCalcolo.TrattoDaQuota_S_(RIS_quo_elv(e))
                    ' Stirrups count only when TrattoDaQuota_S_ gives a valid segment and that
                    ' segment's bar count, spacing and diameter are all positive. Otherwise the
                    ' no-stirrup formula is used, as in the branch above.
                    If tt >= 0 AndAlso fe_stf_numB_T(tt) > 0 AndAlso fe_stf_pasS_T(tt) > 0 AndAlso fe_stf_diam_T(tt) > 0 Then
                        ' Asw is the number of legs times pi * diam^2 / 4. For example, 2 legs of
                        ' diameter 10 give 157.08.
                        Dim Asw As Double = fe_stf_diam_T(tt) * fe_stf_diam_T(tt) * Math.PI * 0.25 * fe_stf_numB_T(tt)
                        Dim s As Double = fe_stf_pasS_T(tt)
                        If NOR_nor = NormativaUsata.EC Then
                            Dim thetai As Double, Vrd As Double, Vrdmax As Double, Vrds As Double
                            ' With FEM_temp_vertag_ivfu set, the library chooses the angle and
                            ' returns Vrd with its components. Otherwise the angle is fixed at 45
                            ' and Vrd is the smaller of the steel value and the crushing limit,
                            ' for example min(300, 420) = 300.
                            If FEM_temp_vertag_ivfu Then
                                Vrd = MideVan.NorEC2p1v2010.SluTagArmVrd(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, MAT1_EC_acc_fyk, _
                                                                        MAT1_EC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                        thetai, Vrds, Vrdmax)
                            Else
                                thetai = 45
                                Vrds = MideVan.NorEC2p1v2010.SluTagArmVrds(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                          MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                          Asw, s, bw, d, 90, thetai, 0)
                                Vrdmax = _
                                    MideVan.NorEC2p1v2010.SluTagArmVrdmax(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                          MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                          Asw, s, bw, d, 90, thetai, 0)
                                Vrd = Math.Min(Vrds, Vrdmax)
                            End If
                            ' Both components are stored next to Vrd, so the output holds the
                            ' governing value and the two values it came from.
                            RIS_sol_elv_STagRes(e, PunCas) = Vrd : RIS_sol_elv_STagVrcd(e, PunCas) = Vrdmax : RIS_sol_elv_STagVrsd(e, PunCas) = Vrds
                        Else
                            ' The NTC branch follows the same pattern. Vrcd is the concrete value
                            ' and Vrsd the steel value, and Vrd is their minimum when the angle is
                            ' fixed.
                            Dim thetai As Double, Vrcd As Double, Vrd As Double, Vrsd As Double
                            If FEM_temp_vertag_ivfu Then
                                Vrd = MideVan.NorNTC17gen18.SluTagArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, MAT1_NTC_acc_fyk, _
                                                                        MAT1_NTC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                        thetai, Vrsd, Vrcd)
                            Else
                                thetai = 45
                                Vrcd = MideVan.NorNTC17gen18.SluTagArmVrcd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, _
                                                                          bw, d, 90, thetai, 0)
                                Vrsd = MideVan.NorNTC17gen18.SluTagArmVrsd(MAT1_NTC_acc_fyk, MAT1_NTC_acc_gammaS, _
                                                                          Asw, s, d, 90, thetai)
                                Vrd = Math.Min(Vrcd, Vrsd)
                            End If
                            RIS_sol_elv_STagRes(e, PunCas) = Vrd : RIS_sol_elv_STagVrcd(e, PunCas) = Vrcd : RIS_sol_elv_STagVrsd(e, PunCas) = Vrsd
                        End If

                    Else
                        ' Stirrups are declared but incomplete for this segment, so the no-stirrup
                        ' resistance is used.
                        Dim Asl As Double = ModuloCalcolo.area_armatura_long_taglio(m_pfd, RIS_sol_elv_Mom(e, PunCas))
                        If NOR_nor = NormativaUsata.EC Then
                            RIS_sol_elv_STagRes(e, PunCas) = MideVan.NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                                            Asl, bw, d, 0)
                        Else
                            RIS_sol_elv_STagRes(e, PunCas) = MideVan.NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, _
                                                                                           Asl, bw, d, 0)
                        End If
                    End If
                End If
            End If

            'fs
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                ' For masonry, the bending factor divides the design strength by the
                ' concrete-stress magnitude. Magnitudes up to 0.1 count as no demand and give
                ' PositiveInfinity. For example, strength 2 and stress 0.8 give 2.5.
                If Math.Abs(RIS_sol_elv_TensClsMax(e, PunCas)) <= 0.1 Then
                    RIS_sol_elv_S_Mom_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_elv_S_Mom_fs(e, PunCas) = RIS_sol_elv_SMomResPos(e, PunCas) / RIS_sol_elv_TensClsMax(e, PunCas)
                End If
                ' The shear factor is resistance over |V|, and it is infinite when |V| is 0.1 or
                ' less.
                If Math.Abs(RIS_sol_elv_Tag(e, PunCas)) <= 0.1 Then
                    RIS_sol_elv_S_Tag_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_elv_S_Tag_fs(e, PunCas) = RIS_sol_elv_STagRes(e, PunCas) / Math.Abs(RIS_sol_elv_Tag(e, PunCas))
                End If
            Else
                ' For reinforced sections, the sign of the moment picks the positive or negative
                ' capacity, and the division uses the signed moment. If the negative capacity
                ' carries the moment's sign, for example -150 / -100, the ratio is 1.5.
                If Math.Abs(RIS_sol_elv_Mom(e, PunCas)) <= 0.1 Then
                    RIS_sol_elv_S_Mom_fs(e, PunCas) = System.Double.PositiveInfinity
                ElseIf RIS_sol_elv_Mom(e, PunCas) >= 0 Then
                    RIS_sol_elv_S_Mom_fs(e, PunCas) = RIS_sol_elv_SMomResPos(e, PunCas) / RIS_sol_elv_Mom(e, PunCas)
                Else
                    RIS_sol_elv_S_Mom_fs(e, PunCas) = RIS_sol_elv_SMomResNeg(e, PunCas) / RIS_sol_elv_Mom(e, PunCas)
                End If
                If Math.Abs(RIS_sol_elv_Tag(e, PunCas)) <= 0.1 Then
                    RIS_sol_elv_S_Tag_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_elv_S_Tag_fs(e, PunCas) = RIS_sol_elv_STagRes(e, PunCas) / Math.Abs(RIS_sol_elv_Tag(e, PunCas))
                End If
            End If
            ' Lets the interface process pending messages once per station during this long loop.
            System.Windows.Forms.Application.DoEvents()
        Next e

        'calcolo degli stati limite di fondazione
        For e = 0 To RIS_num_fnd - 1
            'calcolo della risultante delle sollecitazioni di fondazione a LIV. ASSOLUTO
            ' nota: nella chiamata qui realizzata la profonditSlu del contorno di fondazione si assume convenzionalmente nulla 
            '       per cui la fondazione rigida e' sempre verticale (per non penalizzare la sollecitazione
            '       flessionale lo spostamento orizzontale che ne deriva e' piccolo
            fe3_SollecitazioniFondazioneDaQuota(RIS_quo_fnd(e), RIS_sol_fnd_PDo(e), Mom, Tag, Nor, ritorno, 0, Pre)
            ' Besides the forces, this call returns the contour value Pre, which is turned into a
            ' stored pressure below.
            If ritorno = 0 Then Exit Sub

            ' Foundation forces are rounded to 5 decimals like the stem forces. The shear stored
            ' here may be adjusted later by the smoothing step.
            RIS_sol_fnd_Mom(e, PunCas) = Math.Round(Mom, 5)
            RIS_sol_fnd_Tag(e, PunCas) = Math.Round(Tag, 5)
            RIS_sol_fnd_Nor(e, PunCas) = Math.Round(Nor, 5)
            'salvataggio della pressione ADR: si segna la pressità traslate (certamente positiva)
            'mentre in m_pfd la punta e' traslata (e e' negativa)
            If Pre > 0 Then
                ' A positive Pre is stored as 0. A negative one becomes a positive pressure, -Pre
                ' * FEM_temp_Winkler. For example, Pre = -0.002 with Winkler 5000 gives 10.
                Pre = 0
            Else
                'ist.mem: da confrontare col valore della verifica portante visto nel profilo
                Pre = -Pre * FEM_temp_Winkler
            End If
            RIS_sol_fnd_Pre(e, PunCas) = Math.Round(Pre, 5)

            ' The uplift at this quota for the case is stored separately from the contour
            ' pressure.
            RIS_sol_fnd_SottPre(e, PunCas) = CalcolaSottoPressione(RIS_quo_fnd(e), PunCas)

            ' Same band rule as in the stem, applied at both ends. FEM_temp_vermom_0cv checks
            ' nearness to the first foundation quota and FEM_temp_vermom_0cm nearness to the last
            ' one; either can set the flag.
            Dim ModuloResistente_VesInfSupAlSLU As Boolean = False
            If FEM_temp_vermom_0cv Then
                If e = 0 Then
                    ModuloResistente_VesInfSupAlSLU = True
                ElseIf Math.Abs(RIS_quo_fnd(e) - RIS_quo_fnd(0)) < Math.Max(1, 0.5 * cp1_Cprf) Then
                    ModuloResistente_VesInfSupAlSLU = True
                End If
            End If
            If FEM_temp_vermom_0cm Then
                If e = RIS_num_fnd - 1 Then
                    ModuloResistente_VesInfSupAlSLU = True
                ElseIf Math.Abs(RIS_quo_fnd(e) - RIS_quo_fnd(RIS_num_fnd - 1)) < Math.Max(1, 0.5 * cp1_Cprf) Then
                    ModuloResistente_VesInfSupAlSLU = True
                End If
            End If
            ' Builds the foundation section at this quota into m_pfd and m_pmat. The strain,
            ' cracking and capacity calls below read it.
            ModuloCalcolo.prepara_pfd_fnd(RIS_quo_fnd(e), PunCas, ModuloResistente_VesInfSupAlSLU, m_pfd, m_pmat)
            Dim SigmaMIN As Double = 0
            Dim SigmaMAX As Double = 0
            'Tensioni massime di CLS e ACCIAIO
            m_pfd.Ec2_calcolodeformazioni(1)
            If m_pfd.errore_ec2 <> 0 Then
                SigmaMIN = System.Double.PositiveInfinity
                SigmaMAX = 0
            Else
                ' Only a_muratura takes the contour path here. Unlike in the stem loop,
                ' a_fusmur_fonca follows the reinforced path for the foundation, both in these
                ' stresses and in the checks below.
                If ESG1_tipo = Tipo_Muro.a_muratura Then
                    SigmaMIN = Math.Abs(m_pfd.Utl_SigmaMinContorno_(0, 0))
                    SigmaMAX = Math.Abs(m_pfd.Utl_SigmaMaxContorno_(0, 0))
                Else
                    SigmaMIN = Math.Abs(m_pfd.Utl_SigmaMinContorno_(0, 0))
                    SigmaMAX = Math.Abs(m_pfd.utl_sigmaMaxFerModulo_(0))
                End If
            End If
            RIS_sol_fnd_TensAccMax(e, PunCas) = SigmaMAX
            RIS_sol_fnd_TensClsMax(e, PunCas) = SigmaMIN

            'AF - stato fessurativo
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                ' Only a_muratura skips the foundation cracking check; its value and all three
                ' factors are set to 0.
                RIS_sol_fnd_Tens_AF_val(e, PunCas) = 0
                RIS_sol_fnd_TensAcc_fs(e, PunCas) = 0
                RIS_sol_fnd_TensCls_fs(e, PunCas) = 0
                RIS_sol_fnd_Tens_AF_fs(e, PunCas) = 0
            Else
                Dim wk As Double = 0
                Dim pem As Double = 0
                Dim epsr1 As Double = 0 : Dim epsr2 As Double = 0
                Dim fkt As Double = FEM_temp_verfes_fkt
                Dim fk1 As Double = FEM_temp_verfes_fk1
                Dim fk2 As Double = FEM_temp_verfes_fk2
                Dim fk3 As Double = FEM_temp_verfes_fk3
                Dim fk4 As Double = FEM_temp_verfes_fk4
                Dim AreaMinTeseFessurate As Double = 0
                If MideVan.EstPCalSez.NTC08Fessurazione(m_pfd, m_pmat, fkt, fk1, fk2, fk3, fk4, wk, pem, epsr1, epsr2) Then
                    If FEM_temp_verfes_dfe = 0 Then
                        AreaMinTeseFessurate = pem * epsr2
                    ElseIf FEM_temp_verfes_dfe = 1 Then
                        AreaMinTeseFessurate = pem * epsr1
                    Else
                        AreaMinTeseFessurate = pem * Math.Max(epsr1, epsr2)
                    End If
                End If
                RIS_sol_fnd_Tens_AF_val(e, PunCas) = AreaMinTeseFessurate

                ' Same combination-type rules as in the stem, except that the crack limit always
                ' uses option 2, whatever the sign of the moment.
                Select Case CAS1_tipo(PunCas)
                    Case tipo_cas.Caratteristica
                        RIS_sol_fnd_TensAcc_fs(e, PunCas) = ModuloCalcolo.limite_tens_acc(PunCas, m_pmat.m82_fyk_()) / RIS_sol_fnd_TensAccMax(e, PunCas)
                        RIS_sol_fnd_TensCls_fs(e, PunCas) = ModuloCalcolo.limite_tens_cls(PunCas, m_pmat.m82_fck_(-1)) / RIS_sol_fnd_TensClsMax(e, PunCas)
                        RIS_sol_fnd_Tens_AF_fs(e, PunCas) = 100
                    Case tipo_cas.Quasi_Perm
                        RIS_sol_fnd_TensAcc_fs(e, PunCas) = 100
                        RIS_sol_fnd_TensCls_fs(e, PunCas) = ModuloCalcolo.limite_tens_cls(PunCas, m_pmat.m82_fck_(-1)) / RIS_sol_fnd_TensClsMax(e, PunCas)
                        Dim AperturaLim As Double = ModuloCalcolo.limite_apertura_fessure(PunCas, 2)
                        RIS_sol_fnd_Tens_AF_fs(e, PunCas) = AperturaLim / RIS_sol_fnd_Tens_AF_val(e, PunCas)
                    Case tipo_cas.Frequente
                        RIS_sol_fnd_TensAcc_fs(e, PunCas) = 100
                        RIS_sol_fnd_TensCls_fs(e, PunCas) = 100
                        Dim AperturaLim As Double = ModuloCalcolo.limite_apertura_fessure(PunCas, 2)
                        RIS_sol_fnd_Tens_AF_fs(e, PunCas) = AperturaLim / RIS_sol_fnd_Tens_AF_val(e, PunCas)
                    Case Else
                        RIS_sol_fnd_TensAcc_fs(e, PunCas) = 100
                        RIS_sol_fnd_TensCls_fs(e, PunCas) = 100
                        RIS_sol_fnd_Tens_AF_fs(e, PunCas) = 100
                End Select
            End If


            If ESG1_tipo = Tipo_Muro.a_muratura Then
                If NOR_nor = NormativaUsata.EC Then
                    If CAS1_Ssm_SI(PunCas) Then
                        ' The masonry foundation capacity is fk over gammaMs or gammaM, using the
                        ' _fnd_ material functions for the active standard. Both signs get the
                        ' same value.
                        RIS_sol_fnd_SMomResPos(e, PunCas) = MAT1_EC_pie_fk_fnd_() / MAT1_EC_pie_gammaMs_fnd_()
                        RIS_sol_fnd_SMomResNeg(e, PunCas) = MAT1_EC_pie_fk_fnd_() / MAT1_EC_pie_gammaMs_fnd_()
                    Else
                        RIS_sol_fnd_SMomResPos(e, PunCas) = MAT1_EC_pie_fk_fnd_() / MAT1_EC_pie_gammaM_fnd_()
                        RIS_sol_fnd_SMomResNeg(e, PunCas) = MAT1_EC_pie_fk_fnd_() / MAT1_EC_pie_gammaM_fnd_()
                    End If
                Else
                    If CAS1_Ssm_SI(PunCas) Then
                        RIS_sol_fnd_SMomResPos(e, PunCas) = MAT1_NTC_pie_fk_fnd_() / MAT1_NTC_pie_gammaMs_fnd_()
                        RIS_sol_fnd_SMomResNeg(e, PunCas) = MAT1_NTC_pie_fk_fnd_() / MAT1_NTC_pie_gammaMs_fnd_()
                    Else
                        RIS_sol_fnd_SMomResPos(e, PunCas) = MAT1_NTC_pie_fk_fnd_() / MAT1_NTC_pie_gammaM_fnd_()
                        RIS_sol_fnd_SMomResNeg(e, PunCas) = MAT1_NTC_pie_fk_fnd_() / MAT1_NTC_pie_gammaM_fnd_()
                    End If
                End If
            Else
                ' Reinforced foundation capacity under the stored axial force, with sign flag 1
                ' for positive and 0 for negative, rounded to one decimal.
                RIS_sol_fnd_SMomResPos(e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, RIS_sol_fnd_Nor(e, PunCas), 0), 1)
                RIS_sol_fnd_SMomResNeg(e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, RIS_sol_fnd_Nor(e, PunCas), 0), 1)
            End If
            ' Only the bending factor is computed in this loop. The shear factor waits for the
            ' shear loop, which runs after the optional smoothing.
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                If Math.Abs(RIS_sol_fnd_TensClsMax(e, PunCas)) <= 0.1 Then
                    RIS_sol_fnd_S_Mom_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_fnd_S_Mom_fs(e, PunCas) = RIS_sol_fnd_SMomResPos(e, PunCas) / RIS_sol_fnd_TensClsMax(e, PunCas)
                End If
            Else
                If Math.Abs(RIS_sol_fnd_Mom(e, PunCas)) <= 0.1 Then
                    RIS_sol_fnd_S_Mom_fs(e, PunCas) = System.Double.PositiveInfinity
                ElseIf RIS_sol_fnd_Mom(e, PunCas) >= 0 Then
                    RIS_sol_fnd_S_Mom_fs(e, PunCas) = RIS_sol_fnd_SMomResPos(e, PunCas) / RIS_sol_fnd_Mom(e, PunCas)
                Else
                    RIS_sol_fnd_S_Mom_fs(e, PunCas) = RIS_sol_fnd_SMomResNeg(e, PunCas) / RIS_sol_fnd_Mom(e, PunCas)
                End If
            End If
            ' Lets the interface process pending messages once per foundation station.
            System.Windows.Forms.Application.DoEvents()
        Next e

        ' Each station's shear gets Pre * ESG1_intmod_val times half the gap to the previous
        ' station added, and the same times half the gap to the next station subtracted. The end
        ' stations use 0 on their open side. This runs after the bending factors, so only the
        ' shear factors see the change.
        If TagliRaccordatiFond Then
            'raccordo i tagli delle forze in fondazione
            'i vecchi tagli saranno salvati consentendo di fare a posteriori il confronto
            For e = 0 To RIS_num_fnd - 1
                'determinazione della risultante della sottopressione al contorno di fondazione
                Pre = RIS_sol_fnd_Pre(e, PunCas)
                ' Example with quotas 0, 2 and 5, Pre = 10 at the middle station and intmod 1: it
                ' gets +1 * 10 and -1.5 * 10, a net change of -5.
                If e > 0 Then
                    sp = (RIS_quo_fnd(e) - RIS_quo_fnd(e - 1)) / 2
                Else
                    sp = 0
                End If
                RIS_sol_fnd_Tag(e, PunCas) += sp * Pre * ESG1_intmod_val
                If e < RIS_num_fnd - 1 Then
                    sp = (RIS_quo_fnd(e + 1) - RIS_quo_fnd(e)) / 2
                Else
                    sp = 0
                End If
                RIS_sol_fnd_Tag(e, PunCas) -= sp * Pre * ESG1_intmod_val
            Next e
        End If


        'calcolo della risposta a taglio della fondazione
        For e = 0 To RIS_num_fnd - 1
            ' The section is prepared again here because m_pfd was last left at the final
            ' foundation station of the previous loop. The flag uses the same two-end band rule as
            ' before.
            Dim ModuloResistente_VesSupAlSLU As Boolean = False
            If FEM_temp_vermom_0cv AndAlso e = 0 OrElse FEM_temp_vermom_0cm AndAlso e = RIS_num_fnd - 1 Then ModuloResistente_VesSupAlSLU = True
            If FEM_temp_vermom_0cv Then
                If e = 0 Then
                    ModuloResistente_VesSupAlSLU = True
                ElseIf Math.Abs(RIS_quo_fnd(e) - RIS_quo_fnd(0)) < Math.Max(1, 0.5 * cp1_Cprf) Then
                    ModuloResistente_VesSupAlSLU = True
                End If
            End If
            If FEM_temp_vermom_0cm Then
                If e = RIS_num_fnd - 1 Then
                    ModuloResistente_VesSupAlSLU = True
                ElseIf Math.Abs(RIS_quo_fnd(e) - RIS_quo_fnd(RIS_num_fnd - 1)) < Math.Max(1, 0.5 * cp1_Cprf) Then
                    ModuloResistente_VesSupAlSLU = True
                End If
            End If
            ' Ec2_calcoloreazioni runs on the newly prepared section before its area and height
            ' are read below.
            ModuloCalcolo.prepara_pfd_fnd(RIS_quo_fnd(e), PunCas, ModuloResistente_VesSupAlSLU, m_pfd, m_pmat)
            'calcolo della scansione di riferimento
            'negativo = concio da quota
            m_pfd.Ec2_calcoloreazioni(0, 1, 1)


            If ESG1_tipo = Tipo_Muro.a_muratura Then
                ' Masonry foundation shear is the section area times fvk0_fnd, divided by gammaMs
                ' or gammaM. There is no friction term and no area reduction.
                Dim Area As Double = m_pfd.arcls_ec2

                'verifica per scivolamento sul letto di malta

                If NOR_nor = NormativaUsata.EC Then
                    RIS_sol_fnd_STagRes(e, PunCas) = Area * MAT1_EC_pie_fvk0_fnd_()
                    If CAS1_Ssm_SI(PunCas) Then RIS_sol_fnd_STagRes(e, PunCas) /= MAT1_EC_pie_gammaMs_fnd_() Else RIS_sol_fnd_STagRes(e, PunCas) /= MAT1_EC_pie_gammaM_fnd_()
                Else
                    RIS_sol_fnd_STagRes(e, PunCas) = Area * MAT1_NTC_pie_fvk0_fnd_()
                    If CAS1_Ssm_SI(PunCas) Then RIS_sol_fnd_STagRes(e, PunCas) /= MAT1_NTC_pie_gammaMs_fnd_() Else RIS_sol_fnd_STagRes(e, PunCas) /= MAT1_NTC_pie_gammaM_fnd_()
                End If
            Else
                Dim Asl As Double, bw As Double, d As Double
                Dim TuttaarmatuB As Boolean = False
                ' Asw and s stay 0 and TuttaarmatuB stays False unless the station lies at one of
                ' the two ends and that end's stirrup data are all positive.
                Dim Asw As Double = 0, s As Double = 0

                'c'e' il taglio ed e' anche la staffatura
                If fe_atf_si Then
                    ' A station quota at or below the first coordinate of node FEM_pFsx0 uses
                    ' stirrup set 0. One at or above that of FEM_pFdx0 uses set 1. Stations
                    ' between the two get no stirrups.
                    If RIS_quo_fnd(e) <= f2d.fem_nod(FEM_pFsx0, 0) Then
                        If fe_atf_numB(0) > 0 AndAlso fe_atf_pasS(0) > 0 AndAlso fe_atf_diam(0) > 0 Then
                            s = fe_atf_pasS(0)
                            Asw = Math.PI / 4 * fe_atf_diam(0) * fe_atf_diam(0) * fe_atf_numB(0) : TuttaarmatuB = True
                        End If
                    ElseIf RIS_quo_fnd(e) >= f2d.fem_nod(FEM_pFdx0, 0) Then
                        If fe_atf_numB(1) > 0 AndAlso fe_atf_pasS(1) > 0 AndAlso fe_atf_diam(1) > 0 Then
                            s = fe_atf_pasS(1)
                            Asw = Math.PI / 4 * fe_atf_diam(1) * fe_atf_diam(1) * fe_atf_numB(1) : TuttaarmatuB = True
                        End If
                    End If
                End If

                ' d is the height minus cp1_Cprf, and bw is ESG1_intmod_val rather than a width
                ' measured on the section.
                d = m_pfd.utl_altezzaSezione_() - cp1_Cprf
                bw = ESG1_intmod_val

                ' Without stirrups, the no-stirrup resistance uses the longitudinal area for the
                ' sign of the stored moment and the _fnd_ concrete values.
                If Not TuttaarmatuB Then
                    'staffatura reale non esistente
                    Asl = ModuloCalcolo.area_armatura_long_taglio(m_pfd, RIS_sol_fnd_Mom(e, PunCas))
                    'quindi non ci sono braccia lungo il contorno
                    If NOR_nor = NormativaUsata.EC Then
                        RIS_sol_fnd_STagRes(e, PunCas) = MideVan.NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), _
                                                                                        Asl, bw, d, 0)
                    Else
                        RIS_sol_fnd_STagRes(e, PunCas) = MideVan.NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck_fnd_(), MAT1_NTC_cls_gammac_fnd_(), _
                                                                                       Asl, bw, d, 0)
                    End If
                Else
                    'calcolo della staffa di R.A.
                    If NOR_nor = NormativaUsata.EC Then
                        ' With FEM_temp_vertag_ivfo set, the library chooses the angle. Otherwise
                        ' the angle is fixed at 45 and the minimum of the steel value and the
                        ' crushing limit is used. Only the total is stored for the foundation; the
                        ' components are left unwritten.
                        If FEM_temp_vertag_ivfo Then
                            Dim thetai As Double, Vrds As Double, Vrdmax As Double
                            RIS_sol_fnd_STagRes(e, PunCas) = MideVan.NorEC2p1v2010.SluTagArmVrd(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), MAT1_EC_acc_fyk, _
                                                                                               MAT1_EC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                                               thetai, Vrds, Vrdmax)
                        Else
                            Dim Vrds As Double = MideVan.NorEC2p1v2010.SluTagArmVrds(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), _
                                                                                     MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                                     Asw, s, bw, d, 90, 45, 0)
                            Dim Vrdmax As Double = _
                                MideVan.NorEC2p1v2010.SluTagArmVrdmax(MAT1_EC_cls_fck_fnd_(), MAT1_EC_cls_gammac_fnd_(), _
                                                                      MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                      Asw, s, bw, d, 90, 45, 0)
                            RIS_sol_fnd_STagRes(e, PunCas) = Math.Min(Vrds, Vrdmax)
                        End If
                    Else
                        If FEM_temp_vertag_ivfo Then
                            Dim thetai As Double, Vrsd As Double, Vrcd As Double
                            RIS_sol_fnd_STagRes(e, PunCas) = MideVan.NorNTC17gen18.SluTagArmVrd(MAT1_NTC_cls_fck_fnd_(), MAT1_NTC_cls_gammac_fnd_(), MAT1_NTC_acc_fyk, _
                                                                                              MAT1_NTC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                                              thetai, Vrsd, Vrcd)
                        Else
                            Dim Vrsd As Double = MideVan.NorNTC17gen18.SluTagArmVrsd(MAT1_NTC_acc_fyk, MAT1_NTC_acc_gammaS, _
                                                                                     Asw, s, d, 90, 45)
                            Dim Vrcd As Double = MideVan.NorNTC17gen18.SluTagArmVrcd(MAT1_NTC_cls_fck_fnd_(), MAT1_NTC_cls_gammac_fnd_(), _
                                                                                     bw, d, 90, 45, 0)
                            RIS_sol_fnd_STagRes(e, PunCas) = Math.Min(Vrsd, Vrcd)
                        End If
                    End If
                End If
            End If


            'fs
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                ' Foundation shear factor is resistance over |V|, using the shear after smoothing.
                ' |V| of 0.1 or less gives PositiveInfinity.
                If Math.Abs(RIS_sol_fnd_Tag(e, PunCas)) <= 0.1 Then
                    RIS_sol_fnd_S_Tag_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_fnd_S_Tag_fs(e, PunCas) = RIS_sol_fnd_STagRes(e, PunCas) / Math.Abs(RIS_sol_fnd_Tag(e, PunCas))
                End If
            Else
                If Math.Abs(RIS_sol_fnd_Tag(e, PunCas)) <= 0.1 Then
                    RIS_sol_fnd_S_Tag_fs(e, PunCas) = System.Double.PositiveInfinity
                Else
                    RIS_sol_fnd_S_Tag_fs(e, PunCas) = RIS_sol_fnd_STagRes(e, PunCas) / Math.Abs(RIS_sol_fnd_Tag(e, PunCas))
                End If
            End If
        Next e

        ' Pile stations are processed only when piles exist and FEM_temp_pali_mod is 2. Forces are
        ' scaled by ESG1_pali_dst_P(ip) / ESG1_intmod_val. For example, 20 with a pile value of
        ' 2.4 and intmod 1.2 gives 40.
        If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
            'Piani di elevazione
            For ip = 0 To ESG1_pali_num - 1
                For e = 0 To RIS_num_pal(ip) - 1
                    fe3_SollecitazioniPaloDaQuota(ip, RIS_quo_pal(ip, e), RIS_sol_pal_PDo(ip, e), Mom, Tag, Nor, ritorno, 0, 0)
                    ' As in the other loops, a failed resultant call ends the procedure, skipping
                    ' the pile checks and the displacements.
                    If ritorno = 0 Then Exit Sub
                    RIS_sol_pal_Mom(ip, e, PunCas) = Math.Round(Mom * ESG1_pali_dst_P(ip) / ESG1_intmod_val, 5)
                    RIS_sol_pal_Tag(ip, e, PunCas) = Math.Round(Tag * ESG1_pali_dst_P(ip) / ESG1_intmod_val, 5)
                    RIS_sol_pal_Nor(ip, e, PunCas) = Math.Round(Nor * ESG1_pali_dst_P(ip) / ESG1_intmod_val, 5)
                Next e
            Next ip
        End If

        'raccordo i tagli delle forze nei pali
        If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
            'Piani di elevazione
            For ip = 0 To ESG1_pali_num - 1
                ' Each interior station's shear, and then its axial force, becomes the mean of its
                ' two neighbours' original values. Primo keeps the previous station's value from
                ' before it was overwritten. For example, 10, 20, 40, 50 becomes 10, 25, 35, 50.
                ' End stations never change, and piles with fewer than three stations are
                ' untouched.
                If ForzeRaccordatePal Then
                    Dim Primo As Double, Termine As Double, NuovoSecondo As Double
                    Primo = RIS_sol_pal_Tag(ip, 0, PunCas)
                    For e = 1 To RIS_num_pal(ip) - 2
                        Termine = RIS_sol_pal_Tag(ip, e + 1, PunCas)
                        NuovoSecondo = RIS_sol_pal_Tag(ip, e, PunCas)
                        RIS_sol_pal_Tag(ip, e, PunCas) = 0.5 * (Primo + Termine)
                        Primo = NuovoSecondo
                    Next e
                    Primo = RIS_sol_pal_Nor(ip, 0, PunCas)
                    For e = 1 To RIS_num_pal(ip) - 2
                        Termine = RIS_sol_pal_Nor(ip, e + 1, PunCas)
                        NuovoSecondo = RIS_sol_pal_Nor(ip, e, PunCas)
                        RIS_sol_pal_Nor(ip, e, PunCas) = 0.5 * (Primo + Termine)
                        Primo = NuovoSecondo
                    Next e
                End If
            Next ip
        End If

        'calcolo dei coefficienti di sicurezza
        If ESG1_pali_si AndAlso FEM_temp_pali_mod = 2 Then
            'Piani di elevazione
            For ip = 0 To ESG1_pali_num - 1
                For e = 0 To RIS_num_pal(ip) - 1
                    ' Micropiles are checked on ideal stress, with forces taken from
                    ' MomNorm_da_Z_pal rather than from the stored pile arrays.
                    If ESG1_pali_tipo(ip) = Tipo_Palo.micropalo Then
                        Dim Msd As Double
                        Dim Vsd As Double
                        Dim Nsd As Double
                        ' PDo non penso che sia forato
                        ModuloCalcolo.MomNorm_da_Z_pal(ip, RIS_quo_pal(ip, e), PunCas, Msd, Vsd, Nsd)
                        Dim SSigId As Double = 0
                        Dim aa As Integer
                        For aa = 0 To 23
                            ' alfa runs over 24 positions from -dE/2 to +dE/2 in steps of dE/23.
                            ' The largest ideal stress over these positions is kept. For example,
                            ' dE = 0.23 gives steps of 0.01.
                            Dim alfa As Double = -0.5 * ESG1_pali_micro_dE(ip) + ESG1_pali_micro_dE(ip) * aa / 23
                            Dim tauId As Double = 0 : Dim sigId As Double = 0
                            MideVan.Daltedor.CalcolaTauSigSezCircolareCava(ESG1_pali_micro_dE(ip), ESG1_pali_micro_dI(ip), alfa, Vsd, Msd, Nsd, tauId, sigId)
                            Dim SigmaIdeale As Double = MideVan.Daltedor.SigmaId(tauId, 0, sigId)
                            SSigId = Math.Max(SSigId, SigmaIdeale)
                        Next aa
                        RIS_sol_pal_SSigId(ip, e, PunCas) = SSigId
                        ' An ideal stress within 1e-6 of zero gives PositiveInfinity. Otherwise
                        ' the factor is the pile's yield stress over the ideal stress.
                        If Math.Abs(RIS_sol_pal_SSigId(ip, e, PunCas)) <= 0.000001 Then
                            RIS_sol_pal_S_SigId_fs(ip, e, PunCas) = System.Double.PositiveInfinity
                        Else
                            Dim Amax As Double = ModuloCalcolo.tensione_snervamento_pal(ip)
                            RIS_sol_pal_S_SigId_fs(ip, e, PunCas) = Amax / RIS_sol_pal_SSigId(ip, e, PunCas)
                        End If
                    Else
                        ' Other pile types are prepared as a section at each station. Their
                        ' capacities use the smoothed axial force when smoothing is on.
                        ModuloCalcolo.prepara_pfd_pal(ip, RIS_quo_pal(ip, e), PunCas, m_pfd, m_pmat)
                        'calcolo del momento resistente
                        RIS_sol_pal_SMomResPos(ip, e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, RIS_sol_pal_Nor(ip, e, PunCas), 0), 1)
                        RIS_sol_pal_SMomResNeg(ip, e, PunCas) = System.Math.Round(calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, RIS_sol_pal_Nor(ip, e, PunCas), 0), 1)
                        'calcolo dello sforzo resistente a taglio
                        Dim bw As Double, d As Double, Asl As Double, Asw As Double, s As Double, CoeffRiduz As Double
                        ' DatiTaglioPalo_ fills bw, d, Asl, Asw, s and CoeffRiduz from the section
                        ' and two of its solage_ec2 values. When it returns False, all three shear
                        ' results are 0, so the shear factor is 0 unless |V| is 0.1 or less.
                        If DatiTaglioPalo_(ip, m_pfd.solage_ec2(3), m_pfd.solage_ec2(1), m_pfd, bw, d, Asl, Asw, s, CoeffRiduz) Then
                            'c'e' il taglio
                            If NOR_nor = NormativaUsata.EC Then
                                Dim thetai As Double, Vrd As Double, Vrdmax As Double, Vrds As Double
                                ' FEM_temp_vertag_ivpa plays the same role for piles as ivfu does
                                ' for the stem: the library chooses the angle, or 45 is fixed and
                                ' the minimum governs.
                                If FEM_temp_vertag_ivpa Then
                                    Vrd = MideVan.NorEC2p1v2010.SluTagArmVrd(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, MAT1_EC_acc_fyk, _
                                                                            MAT1_EC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                            thetai, Vrds, Vrdmax)
                                Else
                                    thetai = 45
                                    Vrds = MideVan.NorEC2p1v2010.SluTagArmVrds(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                              MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                              Asw, s, bw, d, 90, thetai, 0)
                                    Vrdmax = _
                                        MideVan.NorEC2p1v2010.SluTagArmVrdmax(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, _
                                                                              MAT1_EC_acc_fyk, MAT1_EC_acc_gammaS, _
                                                                              Asw, s, bw, d, 90, thetai, 0)
                                    Vrd = Math.Min(Vrds, Vrdmax)
                                    '2bw.z.v _fcd/(ctg th + ctg alfa) a press
                                    'bw  .9 altezza utile   v fcd=fck/gammac
                                    'bw - spessore Area compressa
                                    'z - braccio di leva = 0,9 d
                                End If
                                ' As in the stem, Vrd is stored together with both components for
                                ' the station.
                                RIS_sol_pal_STagRes(ip, e, PunCas) = Vrd : RIS_sol_pal_STagVrcd(ip, e, PunCas) = Vrdmax : RIS_sol_pal_STagVrsd(ip, e, PunCas) = Vrds
                            Else
                                Dim thetai As Double, Vrcd As Double, Vrd As Double, Vrsd As Double
                                If FEM_temp_vertag_ivpa Then
                                    Vrd = MideVan.NorNTC17gen18.SluTagArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, MAT1_NTC_acc_fyk, _
                                                                            MAT1_NTC_acc_gammaS, Asw, s, bw, d, 90, 0, _
                                                                            thetai, Vrsd, Vrcd)
                                Else
                                    thetai = 45
                                    Vrcd = MideVan.NorNTC17gen18.SluTagArmVrcd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, _
                                                                              bw, d, 90, thetai, 0)
                                    Vrsd = MideVan.NorNTC17gen18.SluTagArmVrsd(MAT1_NTC_acc_fyk, MAT1_NTC_acc_gammaS, _
                                                                              Asw, s, d, 90, thetai)
                                    Vrd = Math.Min(Vrcd, Vrsd)
                                End If
                                RIS_sol_pal_STagRes(ip, e, PunCas) = Vrd : RIS_sol_pal_STagVrcd(ip, e, PunCas) = Vrcd : RIS_sol_pal_STagVrsd(ip, e, PunCas) = Vrsd
                            End If

                        Else
                            RIS_sol_pal_STagRes(ip, e, PunCas) = 0 : RIS_sol_pal_STagVrcd(ip, e, PunCas) = 0 : RIS_sol_pal_STagVrsd(ip, e, PunCas) = 0
                        End If
                        'fs
                        If Math.Abs(RIS_sol_pal_Mom(ip, e, PunCas)) <= 0.1 Then
                            RIS_sol_pal_S_Mom_fs(ip, e, PunCas) = System.Double.PositiveInfinity
                        ElseIf RIS_sol_pal_Mom(ip, e, PunCas) >= 0 Then
                            RIS_sol_pal_S_Mom_fs(ip, e, PunCas) = RIS_sol_pal_SMomResPos(ip, e, PunCas) / RIS_sol_pal_Mom(ip, e, PunCas)
                        Else
                            RIS_sol_pal_S_Mom_fs(ip, e, PunCas) = RIS_sol_pal_SMomResNeg(ip, e, PunCas) / RIS_sol_pal_Mom(ip, e, PunCas)
                        End If
                        If Math.Abs(RIS_sol_pal_Tag(ip, e, PunCas)) <= 0.1 Then
                            RIS_sol_pal_S_Tag_fs(ip, e, PunCas) = System.Double.PositiveInfinity
                        Else
                            RIS_sol_pal_S_Tag_fs(ip, e, PunCas) = RIS_sol_pal_STagRes(ip, e, PunCas) / Math.Abs(RIS_sol_pal_Tag(ip, e, PunCas))
                        End If
                    End If
                Next e
            Next ip
        End If

        'AF - calcolo degli spostamenti
        For nod = 1 To f2d.fem_nnod
            'Ori
            ii = fe3_IncognitaDaNodo_(nod, "orizzontale", ritorno)
            ' For each node from 1 to fem_nnod, the unknown index of the horizontal and then the
            ' vertical direction is looked up, and the solved value in fem_X is copied. ritorno =
            ' 0 from either lookup ends the procedure.
            If ritorno = 0 Then Exit Sub
            RIS_def_Ori(nod, PunCas) = f2d.fem_X(ii)
            'Ver
            ii = fe3_IncognitaDaNodo_(nod, "verticale", ritorno)
            If ritorno = 0 Then Exit Sub
            RIS_def_Ver(nod, PunCas) = f2d.fem_X(ii)
            ' Lets the interface process pending messages once per node.
            System.Windows.Forms.Application.DoEvents()
        Next nod
        ' RIS_def_Max for this case is always set to the fixed value 10, independent of the
        ' displacements just stored.
        RIS_def_Max(PunCas) = 10
    End Sub

End Module
