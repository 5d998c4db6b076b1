' Runs, for one load-case index, the foundation bearing-capacity and sliding check, the per-pile
' checks, and a separate dente check, and stores every result in shared RIS_ arrays indexed by
' that case. Both routines first pick a soil layer index from the depth midway between the cp2
' points at index 2 and 3. If no layer is found, they stop with a message in the language set in
' g_dp. After that, helper routines fill the calculation objects, and their results are copied
' out.
Option Strict Off
Option Explicit On

Partial Module Module1_mur

#Region ""

    'carico limite e Scivolamento
    Friend Sub VerificaCapPortanteScivolamento(ByVal ic As Integer)

        'QAPP = carico unitario sul terreno : Q * m = N = carico sul palo
        'CAPP = carichi applicati sul nodo fondale (V,N,M)
        'CLIM = carichi limite sul nodo fondale (V,N,M)
        'VAPP = velocità che fa arrivare al moltiplicatore di carico unitario =1.0 al moltiplicatore FS=1.0
        'VLIM = velocità limite = moltiplicatore FS * VAPP
        'FS = coefficiente di sicurezza

        Dim qlimSLU, qlimSLD, qaSLU, qaSLD As Double
        Dim vappSLD, vlimSLD, vappSLU, vlimSLU As Double

        Dim CorOriz_Bri_D, CorOriz_Bri_ND As Double
        Dim itx As Integer

        Dim vx As Double
        Dim vz As Double

        ' Only vz, the mean depth of the two points, drives the layer search below.
        vx = (cp2_cx(3, 0) + cp2_cx(2, 0)) / 2.0!
        vz = (cp2_cz(3, 0) + cp2_cz(2, 0)) / 2.0!

        itx = -1
        ' When ESG1_terCap_att is set, the stored layer index is used and the depth search is
        ' skipped.
        If ESG1_terCap_att = True Then
            itx = ESG1_terCap_ind
        Else
            ' Layer tops in TRF1_str_h are compared as descending values. With tops {0, -2, -5}
            ' and vz = -3, the last top (-5) is not >= -3. The loop then stops at k = 1, because
            ' -2 >= -3 and -5 < -3, so itx = 1.
            If TRF1_str_h(TRF1_str_num - 1) >= vz Then
                itx = TRF1_str_num - 1
            Else
                For k As Integer = 0 To TRF1_str_num - 1 Step 1
                    If TRF1_str_h(k) >= vz AndAlso TRF1_str_h(k + 1) < vz Then
                        itx = k
                        Exit For
                    End If
                Next
            End If
        End If

        ' itx stays -1 only when no layer bracket contains vz. The language code is compared
        ' case-insensitively, and any code other than en or fr gets the Italian text.
        If itx = -1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("INTERNAL ERROR : ""itf"" not found (Bearing capacity)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("ERREUR INTERNE : ""itf"" pas trouvé (Portance)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                MessageBox.Show("ERRORE INTERNO : ""itf"" non trovato (Capacità portante)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        Dim superFond As MideVan.ProGeo.ModSuperFond = New MideVan.ProGeo.ModSuperFond

        Dim intervFond As Double
        ' ImpostaSuperfond also returns intervFond, which is used below to rescale the sliding
        ' velocities. Nothing is written for this case if it returns False.
        If ImpostaSuperfond(superFond, itx, ic, intervFond) = True Then

            ' If Calcola fails, the locals keep their default of zero. Those zeros are still
            ' stored, and the factors below then stay at infinity.
            If superFond.Calcola(Nothing) = True Then

                superFond.Risultati.RisultatiCapPort(0, qaSLD, qlimSLD, CorOriz_Bri_D, qaSLU, qlimSLU, CorOriz_Bri_ND)
                superFond.Risultati.RisultatiScivolamento(0, vappSLD, vlimSLD, vappSLU, vlimSLU)
                ' Each velocity is scaled by ESG1_intmod_val / intervFond. For example, an
                ' interval of 2 with intmod 3 multiplies it by 1.5.
                vappSLD = vappSLD * ESG1_intmod_val / intervFond
                vlimSLD = vlimSLD * ESG1_intmod_val / intervFond
                vappSLU = vappSLU * ESG1_intmod_val / intervFond
                vlimSLU = vlimSLU * ESG1_intmod_val / intervFond
            End If

            RIS_Cp_QappD(ic) = qaSLD
            RIS_Cp_QappND(ic) = qaSLU
            RIS_Cp_QlimD(ic) = qlimSLD
            RIS_Cp_QlimND(ic) = qlimSLU
            RIS_Cp_BridD(ic) = CorOriz_Bri_D
            RIS_Cp_BridND(ic) = CorOriz_Bri_ND
            ' The limit load is the limit pressure times the Brid width factor times
            ' ESG1_intmod_val.
            RIS_Cp_NlimD(ic) = RIS_Cp_QlimD(ic) * RIS_Cp_BridD(ic) * ESG1_intmod_val
            RIS_Cp_NlimND(ic) = RIS_Cp_QlimND(ic) * RIS_Cp_BridND(ic) * ESG1_intmod_val

            RIS_Sc_VappD(ic) = vappSLD
            RIS_Sc_VappND(ic) = vappSLU
            RIS_Sc_VlimD(ic) = vlimSLD
            RIS_Sc_VlimND(ic) = vlimSLU

            Dim fs1, fs2, fs3, fs4 As Double

            ' Infinity is kept whenever the applied value is zero or negative, so no factor
            ' divides by zero here.
            fs1 = Double.PositiveInfinity
            fs2 = Double.PositiveInfinity
            fs3 = Double.PositiveInfinity
            fs4 = Double.PositiveInfinity

            If qaSLD > 0.0 Then fs1 = qlimSLD / qaSLD
            If qaSLU > 0.0 Then fs2 = qlimSLU / qaSLU
            If vappSLD > 0.0 Then fs3 = vlimSLD / vappSLD
            If vappSLU > 0.0 Then fs4 = vlimSLU / vappSLU

            RIS_Cp_Fs_d(ic) = fs1
            RIS_Cp_Fs_nd(ic) = fs2
            RIS_Sc_Fs_d(ic) = fs3
            RIS_Sc_Fs_nd(ic) = fs4

            'Rotazione testa pali
            RIS_Cp_pal_NTot(ic) = 0.0
            ' The totals are reset before the pile loop adds to them, so the fpp sums below see
            ' zero when there are no piles.
            RIS_Cp_pal_QcTot(ic) = 0.0
            RIS_Cp_pal_QtTot(ic) = 0.0
            If ESG1_pali_si = True Then
                For ip As Integer = 0 To ESG1_pali_num - 1 Step 1

                    Dim palotest As New MideVan.ProGeo.ModPortaPal
                    ' Leaving here skips the remaining piles and the combined foundation values
                    ' for this case.
                    If ImpostaPortaPalo(palotest, ip, ic, 0.0) = False Then Exit Sub

                    If palotest.Calcola(Nothing) = True Then

                        RIS_Cp_pal_N(ic, ip) = palotest.Risultati.VerSolNor(0, 0)
                        ' Each pile's values are scaled by ESG1_intmod_val / ESG1_pali_dst_P
                        ' before summing, so the totals are on the same basis as RIS_Cp_NlimD.
                        RIS_Cp_pal_NTot(ic) += RIS_Cp_pal_N(ic, ip) * ESG1_intmod_val / ESG1_pali_dst_P(ip)
                        RIS_Cp_pal_Qc(ic, ip) = palotest.Risultati.PortQtc(0)
                        RIS_Cp_pal_Qt(ic, ip) = palotest.Risultati.PortQtt(0)
                        RIS_Cp_pal_QcTot(ic) += RIS_Cp_pal_Qc(ic, ip) * ESG1_intmod_val / ESG1_pali_dst_P(ip)
                        RIS_Cp_pal_QtTot(ic) += RIS_Cp_pal_Qt(ic, ip) * ESG1_intmod_val / ESG1_pali_dst_P(ip)

                        ' Positive N gets a fixed compression factor of 100 and a tension factor
                        ' Qt/N. Otherwise the tension factor is 100 and the compression factor is
                        ' -Qc/N. For example, N = -50 and Qc = 200 give Fsc = 4.
                        If RIS_Cp_pal_N(ic, ip) > 0.0 Then
                            RIS_Cp_pal_Fsc(ic, ip) = 100
                            RIS_Cp_pal_Fst(ic, ip) = RIS_Cp_pal_Qt(ic, ip) / RIS_Cp_pal_N(ic, ip)
                        Else
                            RIS_Cp_pal_Fst(ic, ip) = 100
                            RIS_Cp_pal_Fsc(ic, ip) = -RIS_Cp_pal_Qc(ic, ip) / RIS_Cp_pal_N(ic, ip)
                        End If

                        ' FEM_temp_pali_rtr selects the transverse capacity. 0 picks rotation or
                        ' translation per pile from ESG1_pali_cern, 1 takes the smaller of the
                        ' two, 2 takes translation, 3 takes rotation, and any other value gives
                        ' zero.
                        Select Case FEM_temp_pali_rtr
                            Case 0
                                If ESG1_pali_cern(ip) = True Then
                                    RIS_Cp_pal_Tr(ic, ip) = palotest.Risultati.PortTrcRotaz(0)
                                Else
                                    RIS_Cp_pal_Tr(ic, ip) = palotest.Risultati.PortTrcTrasl(0)
                                End If
                            Case 1
                                RIS_Cp_pal_Tr(ic, ip) = Math.Min(palotest.Risultati.PortTrcRotaz(0), palotest.Risultati.PortTrcTrasl(0))
                            Case 2
                                RIS_Cp_pal_Tr(ic, ip) = palotest.Risultati.PortTrcTrasl(0)
                            Case 3
                                RIS_Cp_pal_Tr(ic, ip) = palotest.Risultati.PortTrcRotaz(0)
                            Case Else
                                RIS_Cp_pal_Tr(ic, ip) = 0.0
                        End Select

                        ' RIS_Pal_T is indexed pile first, then case. It is scaled by the inverse
                        ' ratio, dst_P / intmod, and taken as an absolute value.
                        RIS_Cp_pal_T(ic, ip) = Math.Abs(RIS_Pal_T(ip, ic) * ESG1_pali_dst_P(ip) / ESG1_intmod_val)

                        ' Both terms are per-pile values on the same scale, so the factor is a
                        ' plain capacity-to-action ratio.
                        RIS_Cp_pal_Fstr(ic, ip) = RIS_Cp_pal_Tr(ic, ip) / RIS_Cp_pal_T(ic, ip)

                    End If

                Next

            End If

            'Fondazione
            RIS_Cp_fpp_NTot(ic) = RIS_sol_fnd_daSupFnd_N(ic) - RIS_Cp_pal_NTot(ic)
            ' The load left on the foundation is its N minus what the piles carry. The pile
            ' compressive capacity total is added to both limit loads.
            RIS_Cp_fpp_NlimD(ic) = RIS_Cp_NlimD(ic) + RIS_Cp_pal_QcTot(ic)
            RIS_Cp_fpp_NlimND(ic) = RIS_Cp_NlimND(ic) + RIS_Cp_pal_QcTot(ic)

            'Coefficienti di sicurezza
            RIS_Cp_fpp_Fs_d(ic) = RIS_Cp_fpp_NlimD(ic) / RIS_Cp_fpp_NTot(ic)
            RIS_Cp_fpp_Fs_nd(ic) = RIS_Cp_fpp_NlimND(ic) / RIS_Cp_fpp_NTot(ic)

        End If

    End Sub

    ''' <summary>
    ''' Repeats the layer search, but always by depth, without the ESG1_terCap_att override, and
    ''' then computes a resisting moment and its factor.
    ''' </summary>
    Public Sub VerificaDente(ByVal icas As Integer)

        Dim itx As Integer

        Dim vx As Double
        Dim vz As Double

        vx = (cp2_cx(3, 0) + cp2_cx(2, 0)) / 2.0!
        vz = (cp2_cz(3, 0) + cp2_cz(2, 0)) / 2.0!

        itx = -1
        For k As Integer = 0 To TRF1_str_num - 1 Step 1
            ' The last-layer test is the same on every pass, so if it holds, the loop exits on its
            ' first iteration.
            If TRF1_str_h(TRF1_str_num - 1) >= vz Then
                itx = TRF1_str_num - 1
                Exit For
            Else
                If TRF1_str_h(k) >= vz AndAlso TRF1_str_h(k + 1) < vz Then
                    itx = k
                    Exit For
                End If
            End If
        Next

        If itx = -1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("INTERNAL ERROR : ""itf"" not found (Bearing capacity)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("ERREUR INTERNE : ""itf"" pas trouvé (Portance)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                MessageBox.Show("ERRORE INTERNO : ""itf"" non trovato (Capacità portante)", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        Dim dn As New p_calsez.pfd_classePrincipale.PfdEc2(10, 100, 1, 4, 10)
        Dim mat As New p_calsez.materialiCA08_funzioniedati.materiali08_dati

        ' prepara_pfd_dente fills the section and material objects for this case and layer before
        ' the moment calculation reads them.
        ModuloCalcolo.prepara_pfd_dente(icas, dn, mat, itx)

        ' The resisting moment is rounded to one decimal and the factor to three. RIS_D_Ma(icas)
        ' is only read here, so it has to be filled before this call.
        RIS_D_Mr(icas) = Math.Round(p_calsez.calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(dn, mat, 1, 0, 0.0, 0), 1)
        RIS_D_FS(icas) = Math.Round(RIS_D_Mr(icas) / RIS_D_Ma(icas), 3)

    End Sub

#End Region

End Module
