Imports MideVan
Imports p_calsez

Partial Module Module1_mur

    ''' <summary>
    ''' Fills row iy, column icas of every RIS_sol_Ali_ array for each stored height in RIS_quo_elv.
    ''' The arrays must already be sized to at least RIS_num_elv by the number of combinations,
    ''' since nothing here allocates them. Factors use three markers: -1 means not computed,
    ''' +Infinity means no load, no crack or a shape that is not handled, and 100 means a check that
    ''' does not apply to this combination type.
    ''' </summary>
    Public Sub VerificaAliCAP(ByVal icas As Integer)
        ' A single solver instance is shared by every height and every shape. Each branch calls
        ' prepara_pfd_aliCAP on it before solving.
        Dim DatiEc2 As New pfd_classePrincipale.PfdEc2(50, 200, 20, 4, 10)
        Dim DatiMateriali As New materialiCA08_funzioniedati.materiali08_dati
        Dim nsez As Integer = 0
        '---NOTA---
        'siccome si considera il valore intermedio del CdG, si considera la sezione più vicina e non interpolata, sia per area che per posizione del baricentro; il momento di inerzia si calcola separatamente a mano!!!
        For iy As Integer = 0 To RIS_num_elv - 1
            Dim y As Double = RIS_quo_elv(iy)
            Dim pes_z1 As Double = 0
            Dim pes_z2 As Double = 0
            SpinTer.LeggiPressioniTerrenoDaQuota(y, icas, pes_z1, pes_z2)
            ' With no earth pressure at this height (1e-6 or less), every factor is set to
            ' +Infinity and the height is skipped before the reset below.
            If pes_z1 <= 0.000001 Then
                RIS_sol_Ali_Mom_FS(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_Tag_FS(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_Tag_res(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_Tag_ag(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_TensCls_fs(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_TensAcc_fs(iy, icas) = Double.PositiveInfinity
                RIS_sol_Ali_Tens_AF_fs(iy, icas) = Double.PositiveInfinity
                Continue For
            End If
            ' The reset comes before any later exit, so a height skipped further on still shows -1
            ' factors and zero values rather than numbers from a previous pass.
            RIS_sol_Ali_Ma_est(iy, icas) = 0
            RIS_sol_Ali_Ma_int(iy, icas) = 0
            RIS_sol_Ali_Mr_est(iy, icas) = 0
            RIS_sol_Ali_Mr_int(iy, icas) = 0
            RIS_sol_Ali_Mom_FS(iy, icas) = -1
            RIS_sol_Ali_Tag_FS(iy, icas) = -1
            RIS_sol_Ali_Tag_res(iy, icas) = -1
            RIS_sol_Ali_Tag_ag(iy, icas) = -1
            RIS_sol_Ali_fv_ric(iy, icas) = 0
            RIS_sol_Ali_fm_ric(iy, icas) = 0
            RIS_sol_Ali_TensClsMax(iy, icas) = 0
            RIS_sol_Ali_TensCls_fs(iy, icas) = -1
            RIS_sol_Ali_TensAccMax(iy, icas) = 0
            RIS_sol_Ali_TensAcc_fs(iy, icas) = -1
            RIS_sol_Ali_Tens_AF_val(iy, icas) = 0
            RIS_sol_Ali_Tens_AF_fs(iy, icas) = -1
            ' co3_concio_da_z_ returns -1 when no segment matches y. In that case the last segment
            ' (ESG1_elev_conc_num - 1) is used, so ESG1_elev_conc_num must be at least 1.
            nsez = co3_concio_da_z_(y, 0)
            If nsez = -1 Then
                nsez = ESG1_elev_conc_num - 1
            End If
            Dim nsez_sup As Integer
            Dim nsez_inf As Integer
            Dim z_sup As Double
            Dim z_inf As Double
            nsez_sup = ESG1_elev_punSez_sup(nsez)
            nsez_inf = ESG1_elev_punSez_inf(nsez)
            co3_estremi_z(nsez, z_inf, z_sup)
            'se la sezione è fuori dalla quota del muro, non la si considera neanche
            If se3_calcola_sezione_intermedia_(se2_nro, y, nsez_sup, z_inf, nsez_inf, z_sup) = False Then Continue For
            Select Case se2_tipo(se2_nro)
                Case FormaSezione.T_Simmetrica
                    'dati geometrici
                    Dim bw As Double = 0.5 * (se3_qs_tsi_b_(se2_nro, 0) - se3_qs_tsi_d_(se2_nro, 0))
                    Dim AreaCLS As Double = se3_qs_tsi_a_(se2_nro, 0) + se3_qs_tsi_e_(se2_nro, 0)
                    Dim Maxrif As Double = 100
                    ' The flange works as a cantilever of length bw under uniform pressure, so the
                    ' moment is p*bw²/2 and the shear is p*bw, both scaled by Maxrif. Example:
                    ' b=1.0 and d=0.3 give bw=0.35; with pes_z1=20, m=0.5*20*0.1225*100=122.5 and
                    ' ved=20*0.35*100=700.
                    Dim m As Double = 0.5 * pes_z1 * (bw * bw) * Maxrif
                    Dim ved As Double = pes_z1 * bw * Maxrif
                    ModuloCalcolo.prepara_pfd_aliCAP(icas, y, DatiEc2, DatiMateriali, Maxrif, AreaCLS, m)

                    Dim tens_acc_comp As Double = 0
                    Dim tens_acc_tra As Double = 0
                    ' The stress solve runs only when the section has bars, and its stresses are
                    ' read only when errore_ec2 is 0. Otherwise both stresses stay 0.
                    If DatiEc2.nrofer_ec2 > 0 Then
                        DatiEc2.Ec2_calcolodeformazioni(1)
                        If DatiEc2.errore_ec2 = 0 Then
                            tens_acc_comp = Math.Abs(DatiEc2.Utl_SigmaMinContorno_(0, Nothing)) 'in valore assoluto!!!
                            tens_acc_tra = Math.Abs(DatiEc2.utl_sigmaMaxFerModulo_(Nothing)) 'in valore assoluto (se 0, allora non c'è trazione, meglio di assoluto di sopra poiché non si tratta dello sforzo di compressione massimo ma in caso si rottura (quindi molto + grande)
                        End If
                    End If
                    Dim tens_cls_comp As Double = 0
                    Dim tens_cls_tra As Double = 0
                    Dim sci_tens_cls As Double = 0
                    Dim sci_def_ecru As Double = 0
                    Dim Sig_CLS_max_Z As Double = 0
                    'Se richiesta, verifica apertura fessure anche per il caso SLU
                    Dim cracked_section As Boolean = EstPCalSez.NTC08Fessurazione(DatiEc2, DatiMateriali, FEM_temp_verfes_fkt, FEM_temp_verfes_fk1, FEM_temp_verfes_fk2, FEM_temp_verfes_fk3, FEM_temp_verfes_fk4, tens_cls_comp, tens_cls_tra, sci_def_ecru, sci_tens_cls)
                    '!!!!!!!!!!!!!
                    'NOTA 1/4/2016: sia per le dig parete, sia le dig mons, che i muri, questa stima è approssimata! infatti, non tiene conto che il valore ha una variabilità lungo tutta l'altezza, per cui il valore max più avere valori + alti o + bassi in quota. Tuttavia, questa approssimazione la possiamo accettare, poiché di fatto non pensiamo che cambi molto dopo. Esulando dal tema, al momento, del controllo delle fessurazioni, il vero problema sta nella definizione della freccia, dove invece si dovrebbe fare un'integrazione (ma questa cosa serve nelle dig parete per il calcolo delle frecce come spostamento!).
                    If cracked_section Then
                        ' The crack value is tens_cls_tra times one of two coefficients chosen by
                        ' FEM_temp_verfes_dfe: 0 uses sci_tens_cls, 1 uses sci_def_ecru, and any
                        ' other value uses the larger of the two. The value stays 0 when the
                        ' section is not cracked.
                        If FEM_temp_verfes_dfe = 0 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_tens_cls
                        ElseIf FEM_temp_verfes_dfe = 1 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_def_ecru
                        Else
                            Sig_CLS_max_Z = tens_cls_tra * Math.Max(sci_def_ecru, sci_tens_cls)
                        End If
                    End If
                    '!!!!!!!!!!!!!
                    'ricerca del momento limite ultimo
                    Dim mr As Double = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(DatiEc2, DatiMateriali, 1, 0, 0, 0)
                    Dim ris_FS_mom As Double = 0
                    ' A zero moment gives +Infinity, so that height never shows as governing in
                    ' bending.
                    If m <> 0 Then
                        ris_FS_mom = mr / m
                    Else
                        ris_FS_mom = Double.PositiveInfinity
                    End If
                    'verifica a taglio
                    Dim VRd_tag As Double = 0
                    ' The shear width is searched between the two faces less cover cp1_Cprf at
                    ' each end, while the depth on the next line removes the cover only once.
                    ' Example: ymin=0, ymax=0.5 and Cprf=0.04 search from 0.04 to 0.46 and give
                    ' filo_H=0.46.
                    Dim filo_bw As Double = se3_taglio_bw_(se2_nro, se2_ymin(se2_nro, 0) + cp1_Cprf, se2_ymax(se2_nro, 0) - cp1_Cprf)
                    Dim filo_H As Double = se2_ymax(se2_nro, 0) - se2_ymin(se2_nro, 0) - cp1_Cprf
                    Dim aslong As Double = ModuloCalcolo.area_armatura_long_taglio(DatiEc2, m)
                    ' EC uses the MAT1_EC_ strength and partial factor, and every other NOR_nor
                    ' value uses the MAT1_NTC_ pair, so the pair for the active code must be
                    ' filled.
                    If NOR_nor = NormativaUsata.EC Then
                        VRd_tag = NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    Else
                        VRd_tag = NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    End If
                    Dim ris_FS_tag As Double = 0
                    ' As for bending, a zero shear gives an infinite factor instead of a division.
                    If ved <> 0 Then
                        ris_FS_tag = VRd_tag / ved
                    Else
                        ris_FS_tag = Double.PositiveInfinity
                    End If
                    'Output dei risultati
                    RIS_sol_Ali_Ma_int(iy, icas) = Math.Round(m, 1)
                    RIS_sol_Ali_Mr_int(iy, icas) = Math.Round(mr, 1)
                    RIS_sol_Ali_Mom_FS(iy, icas) = Math.Round(ris_FS_mom, 3)
                    RIS_sol_Ali_Tag_FS(iy, icas) = Math.Round(ris_FS_tag, 3)
                    RIS_sol_Ali_Tag_res(iy, icas) = Math.Round(VRd_tag, 1)
                    RIS_sol_Ali_Tag_ag(iy, icas) = Math.Round(ved, 1)
                    RIS_sol_Ali_TensAccMax(iy, icas) = tens_acc_tra
                    RIS_sol_Ali_TensClsMax(iy, icas) = tens_acc_comp
                    RIS_sol_Ali_Tens_AF_val(iy, icas) = Sig_CLS_max_Z
                    ' Which factors get real values depends on the combination type.
                    ' Characteristic checks steel and concrete stress; quasi-permanent checks
                    ' concrete stress and cracks; frequent checks cracks only. Every other type
                    ' gets 100 for all three.
                    Select Case CAS1_tipo(icas)
                        Case tipo_cas.Caratteristica
                            ' A zero stress divides to +Infinity under Double arithmetic, so a
                            ' section with no bars or a failed solve reports an infinite stress
                            ' factor here.
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = ModuloCalcolo.limite_tens_acc(icas, DatiMateriali.m82_fyk_()) / RIS_sol_Ali_TensAccMax(iy, icas)
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            ' Characteristic combinations do not check crack width, so that factor
                            ' is fixed at 100.
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                        Case tipo_cas.Quasi_Perm
                            ' Quasi-permanent combinations do not check steel stress, so that
                            ' factor is fixed at 100.
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            Dim lim_wk_QP As Double = ModuloCalcolo.limite_apertura_fessure(icas, 0)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_QP / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case tipo_cas.Frequente
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            Dim lim_wk_Freq As Double = ModuloCalcolo.limite_apertura_fessure(icas, 0)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_Freq / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case Else
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                    End Select
                ' Same steps as the symmetric T, using the inverted T dimensions for the flange
                ' projection and concrete area.
                Case FormaSezione.T_Rovescia_Simmetrica
                    'dati geometrici
                    Dim bw As Double = 0.5 * (se3_qs_trosi_b_(se2_nro, 0) - se3_qs_trosi_d_(se2_nro, 0))
                    Dim AreaCLS As Double = se3_qs_trosi_a_(se2_nro, 0) + se3_qs_trosi_e_(se2_nro, 0)
                    Dim Maxrif As Double = 100
                    Dim m As Double = 0.5 * pes_z1 * (bw * bw) * Maxrif
                    Dim ved As Double = pes_z1 * bw * Maxrif
                    ModuloCalcolo.prepara_pfd_aliCAP(icas, y, DatiEc2, DatiMateriali, Maxrif, AreaCLS, m)

                    Dim tens_acc_comp As Double = 0
                    Dim tens_acc_tra As Double = 0
                    If DatiEc2.nrofer_ec2 > 0 Then
                        DatiEc2.Ec2_calcolodeformazioni(1)
                        If DatiEc2.errore_ec2 = 0 Then
                            tens_acc_comp = Math.Abs(DatiEc2.Utl_SigmaMinContorno_(0, Nothing)) 'in valore assoluto!!!
                            tens_acc_tra = Math.Abs(DatiEc2.utl_sigmaMaxFerModulo_(Nothing)) 'in valore assoluto (se 0, allora non c'è trazione, meglio di assoluto di sopra poiché non si tratta dello sforzo di compressione massimo ma in caso si rottura (quindi molto + grande)
                        End If
                    End If
                    Dim tens_cls_comp As Double = 0
                    Dim tens_cls_tra As Double = 0
                    Dim sci_tens_cls As Double = 0
                    Dim sci_def_ecru As Double = 0
                    Dim Sig_CLS_max_Z As Double = 0
                    'Se richiesta, verifica apertura fessure anche per il caso SLU
                    Dim cracked_section As Boolean = EstPCalSez.NTC08Fessurazione(DatiEc2, DatiMateriali, FEM_temp_verfes_fkt, FEM_temp_verfes_fk1, FEM_temp_verfes_fk2, FEM_temp_verfes_fk3, FEM_temp_verfes_fk4, tens_cls_comp, tens_cls_tra, sci_def_ecru, sci_tens_cls)
                    '!!!!!!!!!!!!!
                    'NOTA 1/4/2016: sia per le dig parete, sia le dig mons, che i muri, questa stima è approssimata! infatti, non tiene conto che il valore ha una variabilità lungo tutta l'altezza, per cui il valore max più avere valori + alti o + bassi in quota. Tuttavia, questa approssimazione la possiamo accettare, poiché di fatto non pensiamo che cambi molto dopo. Esulando dal tema, al momento, del controllo delle fessurazioni, il vero problema sta nella definizione della freccia, dove invece si dovrebbe fare un'integrazione (ma questa cosa serve nelle dig parete per il calcolo delle frecce come spostamento!).
                    If cracked_section Then
                        If FEM_temp_verfes_dfe = 0 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_tens_cls
                        ElseIf FEM_temp_verfes_dfe = 1 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_def_ecru
                        Else
                            Sig_CLS_max_Z = tens_cls_tra * Math.Max(sci_def_ecru, sci_tens_cls)
                        End If
                    End If
                    '!!!!!!!!!!!!!
                    'ricerca del momento limite ultimo
                    Dim mr As Double = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(DatiEc2, DatiMateriali, 1, 0, 0, 0)
                    Dim ris_FS_mom As Double = 0
                    If m <> 0 Then
                        ris_FS_mom = mr / m
                    Else
                        ris_FS_mom = Double.PositiveInfinity
                    End If
                    'verifica a taglio
                    Dim VRd_tag As Double = 0
                    Dim filo_bw As Double = se3_taglio_bw_(se2_nro, se2_ymin(se2_nro, 0) + cp1_Cprf, se2_ymax(se2_nro, 0) - cp1_Cprf)
                    Dim filo_H As Double = se2_ymax(se2_nro, 0) - se2_ymin(se2_nro, 0) - cp1_Cprf
                    Dim aslong As Double = ModuloCalcolo.area_armatura_long_taglio(DatiEc2, m)
                    If NOR_nor = NormativaUsata.EC Then
                        VRd_tag = NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    Else
                        VRd_tag = NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    End If
                    Dim ris_FS_tag As Double = 0
                    If ved <> 0 Then
                        ris_FS_tag = VRd_tag / ved
                    Else
                        ris_FS_tag = Double.PositiveInfinity
                    End If
                    'Output dei risultati
                    RIS_sol_Ali_Ma_int(iy, icas) = Math.Round(m, 1)
                    RIS_sol_Ali_Mr_int(iy, icas) = Math.Round(mr, 1)
                    RIS_sol_Ali_Mom_FS(iy, icas) = Math.Round(ris_FS_mom, 3)
                    RIS_sol_Ali_Tag_FS(iy, icas) = Math.Round(ris_FS_tag, 3)
                    RIS_sol_Ali_Tag_res(iy, icas) = Math.Round(VRd_tag, 1)
                    RIS_sol_Ali_Tag_ag(iy, icas) = Math.Round(ved, 1)
                    'output delle tensioni
                    RIS_sol_Ali_TensAccMax(iy, icas) = tens_acc_tra
                    RIS_sol_Ali_TensClsMax(iy, icas) = tens_acc_comp
                    RIS_sol_Ali_Tens_AF_val(iy, icas) = Sig_CLS_max_Z
                    Select Case CAS1_tipo(icas)
                        Case tipo_cas.Caratteristica
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = ModuloCalcolo.limite_tens_acc(icas, DatiMateriali.m82_fyk_()) / RIS_sol_Ali_TensAccMax(iy, icas)
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                        Case tipo_cas.Quasi_Perm
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            Dim lim_wk_QP As Double = ModuloCalcolo.limite_apertura_fessure(icas, 0)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_QP / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case tipo_cas.Frequente
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            Dim lim_wk_Freq As Double = ModuloCalcolo.limite_apertura_fessure(icas, 0)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_Freq / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case Else
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                    End Select
                Case FormaSezione.T_Doppia_Simmetrica
                    Dim b As Double = se3_qs_tdosi_c_(se2_nro, 0)
                    Dim bw As Double = se3_qs_tdosi_b_(se2_nro, 0)
                    Dim Maxrif As Double = 100
                    ' Here the flange length is the c dimension; m and ved follow the same
                    ' cantilever formulas as the single T shapes.
                    Dim m As Double = 0.5 * pes_z1 * (b * b) * Maxrif
                    Dim ved As Double = pes_z1 * b * Maxrif
                    ' Maxrif and m are passed exactly as in the single T shapes, so the flange
                    ' solve uses the same scaling as ved and the moment factor.
                    ModuloCalcolo.prepara_pfd_aliCAP(icas, y, DatiEc2, DatiMateriali, Maxrif, bw, m)
                    'verifica di tenso-deformazione per la sezione normale
                    Dim tens_acc_comp As Double = 0
                    Dim tens_acc_tra As Double = 0
                    If DatiEc2.nrofer_ec2 > 0 Then
                        DatiEc2.Ec2_calcolodeformazioni(1)
                        If DatiEc2.errore_ec2 = 0 Then
                            tens_acc_comp = Math.Abs(DatiEc2.Utl_SigmaMinContorno_(0, Nothing)) 'in valore assoluto!!!
                            tens_acc_tra = Math.Abs(DatiEc2.utl_sigmaMaxFerModulo_(Nothing)) 'in valore assoluto (se 0, allora non c'è trazione, meglio di assoluto di sopra poiché non si tratta dello sforzo di compressione massimo ma in caso si rottura (quindi molto + grande)
                        End If
                    End If
                    Dim tens_cls_comp As Double = 0
                    Dim tens_cls_tra As Double = 0
                    Dim sci_tens_cls As Double = 0
                    Dim sci_def_ecru As Double = 0
                    Dim Sig_CLS_max_Z As Double = 0
                    'Se richiesta, verifica apertura fessure anche per il caso SLU
                    Dim cracked_section As Boolean = EstPCalSez.NTC08Fessurazione(DatiEc2, DatiMateriali, FEM_temp_verfes_fkt, FEM_temp_verfes_fk1, FEM_temp_verfes_fk2, FEM_temp_verfes_fk3, FEM_temp_verfes_fk4, tens_cls_comp, tens_cls_tra, sci_def_ecru, sci_tens_cls)
                    '!!!!!!!!!!!!!
                    'NOTA 1/4/2016: sia per le dig parete, sia le dig mons, che i muri, questa stima è approssimata! infatti, non tiene conto che il valore ha una variabilità lungo tutta l'altezza, per cui il valore max più avere valori + alti o + bassi in quota. Tuttavia, questa approssimazione la possiamo accettare, poiché di fatto non pensiamo che cambi molto dopo. Esulando dal tema, al momento, del controllo delle fessurazioni, il vero problema sta nella definizione della freccia, dove invece si dovrebbe fare un'integrazione (ma questa cosa serve nelle dig parete per il calcolo delle frecce come spostamento!).
                    If cracked_section Then
                        If FEM_temp_verfes_dfe = 0 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_tens_cls
                        ElseIf FEM_temp_verfes_dfe = 1 Then
                            Sig_CLS_max_Z = tens_cls_tra * sci_def_ecru
                        Else
                            Sig_CLS_max_Z = tens_cls_tra * Math.Max(sci_def_ecru, sci_tens_cls)
                        End If
                    End If
                    '!!!!!!!!!!!!!

                    'calcolo del momento resistente (flessionale) ultimo
                    Dim mr As Double = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(DatiEc2, DatiMateriali, 1, 0, 0, 0)
                    Dim ris_FS_mom As Double = 0
                    If m <> 0 Then
                        ris_FS_mom = mr / m
                    Else
                        ' Unlike the single T shapes, a zero flange moment here gives 100, which
                        ' keeps the Min with the extrados factor finite.
                        ris_FS_mom = 100
                    End If
                    'verifica a taglio competente alla bi-ala inferiore
                    Dim VRd_tag As Double = 0
                    Dim filo_bw As Double = se3_taglio_bw_(se2_nro, se2_ymin(se2_nro, 0) + cp1_Cprf, se2_ymax(se2_nro, 0) - cp1_Cprf)
                    Dim filo_H As Double = se2_ymax(se2_nro, 0) - se2_ymin(se2_nro, 0) - cp1_Cprf
                    Dim aslong As Double = ModuloCalcolo.area_armatura_long_taglio(DatiEc2, m)
                    If NOR_nor = NormativaUsata.EC Then
                        VRd_tag = NorEC2p1v2010.SluTagNoArmVrdc(MAT1_EC_cls_fck, MAT1_EC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    Else
                        VRd_tag = NorNTC17gen18.SluTagNoArmVrd(MAT1_NTC_cls_fck, MAT1_NTC_cls_gammac, aslong, filo_bw, filo_H, 0)
                    End If
                    Dim ris_FS_tag As Double = 0
                    If ved <> 0 Then
                        ris_FS_tag = VRd_tag / ved
                    Else
                        ris_FS_tag = Double.PositiveInfinity
                    End If
                    'Verifica di flessione estrados
                    Dim bs As Double = se3_qs_tdosi_e_(se2_nro, 0)
                    ' zf is the c dimension plus half of d, and twice zf is taken off bs to get
                    ' baa_es.
                    Dim zf As Double = se3_qs_tdosi_c_(se2_nro, 0) + 0.5 * se3_qs_tdosi_d_(se2_nro, 0)
                    Dim baa_es As Double = bs - 2 * zf
                    ' Extrados moment comes from the pressure acting over width bs with lever
                    ' 0.5*baa_es - 0.25*bs. Example: bs=2, c=0.2 and d=0.2 give zf=0.3 and
                    ' baa_es=1.4; with pes_z1=20 this gives me=0.5*20*2*(0.7-0.5)=4. The moment
                    ' turns negative when baa_es is less than bs/2, and that sign chooses which
                    ' resisting-moment call is made below.
                    Dim [me] As Double = 0.5 * pes_z1 * (bs) * (0.5 * baa_es - 0.25 * bs)
                    Dim tens_acc_comp_E As Double = 0
                    Dim tens_acc_tra_E As Double = 0
                    If DatiEc2.nrofer_ec2 > 0 Then
                        DatiEc2.Ec2_calcolodeformazioni(1)
                        If DatiEc2.errore_ec2 = 0 Then
                            tens_acc_comp_E = Math.Abs(DatiEc2.Utl_SigmaMinContorno_(0, Nothing)) 'in valore assoluto!!!
                            tens_acc_tra_E = Math.Abs(DatiEc2.utl_sigmaMaxFerModulo_(Nothing))
                        End If
                    End If
                    Dim tens_cls_comp_E As Double = 0
                    Dim tens_cls_tra_E As Double = 0
                    Dim sci_tens_cls_E As Double = 0
                    Dim sci_def_ecru_E As Double = 0
                    Dim Sig_CLS_max_Z_E As Double = 0
                    'Se richiesta, verifica apertura fessure anche per il caso SLU
                    Dim cracked_section_E As Boolean = EstPCalSez.NTC08Fessurazione(DatiEc2, DatiMateriali, FEM_temp_verfes_fkt, FEM_temp_verfes_fk1, FEM_temp_verfes_fk2, FEM_temp_verfes_fk3, FEM_temp_verfes_fk4, tens_cls_comp_E, tens_cls_tra_E, sci_def_ecru_E, sci_tens_cls_E)
                    '!!!!!!!!!!!!!
                    'NOTA 1/4/2016: sia per le dig parete, sia le dig mons, che i muri, questa stima è approssimata! infatti, non tiene conto che il valore ha una variabilità lungo tutta l'altezza, per cui il valore max più avere valori + alti o + bassi in quota. Tuttavia, questa approssimazione la possiamo accettare, poiché di fatto non pensiamo che cambi molto dopo. Esulando dal tema, al momento, del controllo delle fessurazioni, il vero problema sta nella definizione della freccia, dove invece si dovrebbe fare un'integrazione (ma questa cosa serve nelle dig parete per il calcolo delle frecce come spostamento!).
                    If cracked_section_E Then
                        If FEM_temp_verfes_dfe = 0 Then
                            Sig_CLS_max_Z_E = tens_cls_tra_E * sci_tens_cls_E
                        ElseIf FEM_temp_verfes_dfe = 1 Then
                            Sig_CLS_max_Z_E = tens_cls_tra_E * sci_def_ecru_E
                        Else
                            Sig_CLS_max_Z_E = tens_cls_tra_E * Math.Max(sci_def_ecru_E, sci_tens_cls_E)
                        End If
                    End If
                    '!!!!!!!!!!!!!
                    Dim mre As Double = 0
                    ' The sign of me alone selects the first argument of the resisting-moment
                    ' call: 0 for a negative moment, 1 otherwise.
                    If [me] < 0 Then
                        'se il momento è negativo, è una cosa contraria, quindi non può beneficiare di coefficienti aggiuntivi migliorativi come invece avviene per le sez rettangolari
                        mre = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(DatiEc2, DatiMateriali, 0, 0, 0, 0)
                    Else
                        mre = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(DatiEc2, DatiMateriali, 1, 0, 0, 0)
                    End If
                    Dim ris_FS_mom_E As Double = 0
                    ' A zero extrados moment gives +Infinity, so the flange factor governs the Min
                    ' below.
                    If [me] <> 0 Then
                        ris_FS_mom_E = mre / [me]
                    Else
                        ris_FS_mom_E = Double.PositiveInfinity
                    End If
                    'Output dei risultati
                    RIS_sol_Ali_Ma_int(iy, icas) = Math.Round(m, 1)
                    RIS_sol_Ali_Mr_int(iy, icas) = Math.Round(mr, 1)
                    RIS_sol_Ali_Ma_est(iy, icas) = Math.Round([me], 1)
                    RIS_sol_Ali_Mr_est(iy, icas) = Math.Round(mre, 1)
                    ' The governing bending factor for the double T is the smaller of the flange
                    ' and extrados factors. Only the extrados value is rounded before the
                    ' comparison.
                    RIS_sol_Ali_Mom_FS(iy, icas) = Math.Min(Math.Round(ris_FS_mom_E, 3), ris_FS_mom)
                    RIS_sol_Ali_Tag_FS(iy, icas) = Math.Round(ris_FS_tag, 3)
                    ' Shear values for this shape are rounded to three decimals, not one.
                    RIS_sol_Ali_Tag_res(iy, icas) = Math.Round(VRd_tag, 3)
                    RIS_sol_Ali_Tag_ag(iy, icas) = Math.Round(ved, 3)
                    ' Each stress takes the worse of the two checks separately, so the steel and
                    ' concrete maxima can come from different checks.
                    RIS_sol_Ali_TensAccMax(iy, icas) = Math.Max(tens_acc_tra, tens_acc_tra_E)
                    RIS_sol_Ali_TensClsMax(iy, icas) = Math.Max(tens_acc_comp, tens_acc_comp_E)
                    ' The stored crack value is the flange one unless the extrados value is
                    ' strictly larger.
                    RIS_sol_Ali_Tens_AF_val(iy, icas) = Sig_CLS_max_Z
                    ' tipoImax is 1 when the extrados crack value governs, and it is passed on to
                    ' choose the limit that limite_apertura_fessure returns.
                    Dim tipoImax As Integer = 0
                    If Sig_CLS_max_Z_E > Sig_CLS_max_Z Then
                        RIS_sol_Ali_Tens_AF_val(iy, icas) = Sig_CLS_max_Z_E
                        tipoImax = 1
                    End If
                    Select Case CAS1_tipo(icas)
                        Case tipo_cas.Caratteristica
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = ModuloCalcolo.limite_tens_acc(icas, DatiMateriali.m82_fyk_()) / RIS_sol_Ali_TensAccMax(iy, icas)
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                        Case tipo_cas.Quasi_Perm
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = ModuloCalcolo.limite_tens_cls(icas, DatiMateriali.m82_fck_(-1)) / RIS_sol_Ali_TensClsMax(iy, icas)
                            Dim lim_wk_QP As Double = ModuloCalcolo.limite_apertura_fessure(icas, tipoImax)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_QP / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case tipo_cas.Frequente
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            Dim lim_wk_Freq As Double = ModuloCalcolo.limite_apertura_fessure(icas, tipoImax)
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = lim_wk_Freq / RIS_sol_Ali_Tens_AF_val(iy, icas)
                        Case Else
                            RIS_sol_Ali_TensAcc_fs(iy, icas) = 100
                            RIS_sol_Ali_TensCls_fs(iy, icas) = 100
                            RIS_sol_Ali_Tens_AF_fs(iy, icas) = 100
                    End Select
                ' Other section shapes are not checked. Their factors are set to +Infinity, while
                ' the moment and stress values keep the zeros from the reset.
                Case Else
                    RIS_sol_Ali_Mom_FS(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_Tag_FS(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_Tag_res(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_Tag_ag(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_TensCls_fs(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_TensAcc_fs(iy, icas) = Double.PositiveInfinity
                    RIS_sol_Ali_Tens_AF_fs(iy, icas) = Double.PositiveInfinity
            End Select
        Next
    End Sub

End Module
