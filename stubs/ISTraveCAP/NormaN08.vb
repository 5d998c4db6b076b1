' Stand-in for the NTC08 material functions (nr3_N08_*) of the beam program that DlgNormaN08
' belongs to; that program is not in this repository. They work on the settings in g_db (table db)
' with the formulas of NTC08 and EC2, the concrete and steel values through p_calsez's
' materiali08_dati. Units: cm, daN, daN/cm2. fase = -1: final state; fase >= 0: a construction
' step, where the beam concrete takes the reduced strength (nr2_RckMol) when nr2_RckRid is set.

Imports p_calsez.materialiCA08_funzioniedati

Public Module NormaN08

    Private Const NESSUNLIMITE As Double = 999999
    Private Const ORE_VITA As Double = 500000 'ore: vita dell'opera per il rilassamento [EC2 3.3.2(8)]

    Private Function ridotto_(fase As Integer, db As Integer) As Boolean
        Return fase >= 0 AndAlso g_db.nr2_RckRid(db) = 1
    End Function

    Private Function clsTrave_(fase As Integer, db As Integer) As materiali08_dati
        Dim m As New materiali08_dati
        m.m81_puncla = g_db.nr2_N08_ClT_Classe(db)
        m.m81_ClAgammaC = g_db.nr2_N08_ClT_Gammac(db)
        If ridotto_(fase, db) Then
            'classe "Altra" con fck ridotto
            m.m81_ClAfck = m.m82_fck_() * g_db.nr2_RckMol(db)
            m.m81_puncla = module1.m81_NROCLA
        End If
        Return m
    End Function

    Private Function clsGetto_(db As Integer) As materiali08_dati
        Dim m As New materiali08_dati
        m.m81_puncla = g_db.nr2_N08_ClG_Classe(db)
        m.m81_ClAgammaC = g_db.nr2_N08_ClT_Gammac(db)
        Return m
    End Function

    Private Function acciaio_(db As Integer) As materiali08_dati
        Dim m As New materiali08_dati
        m.m81_TipAcc = g_db.nr2_N08_Fer_Tipo(db)
        m.m81_AcAgammaS = g_db.nr2_N08_Fer_Gammas(db)
        m.m81_AccK(Math.Max(0, Math.Min(2, m.m81_TipAcc))) = g_db.nr2_N08_Fer_Kappa(db)
        Return m
    End Function

    Private Function coeffSpessore_(db As Integer) As Double
        'elementi di spessore minore di 5 cm: limiti ridotti del 20% [4.1.2.2.5.1]
        If g_db.nr2_N08_SpeMin5cm(db) = 1 Then Return 0.8
        Return 1.0
    End Function

    Private Function cavoFilo_(db As Integer) As Boolean
        Return g_db.nr2_N08_Cav_Tipo(db) = TipoCavi_N08.Filo_Trafilato
    End Function

    '---------------- CLS trave
    Public Function nr3_N08_clT_rck_(fase As Integer, db As Integer) As Double
        Dim rck As Double = module1.m85_rck_(g_db.nr2_N08_ClT_Classe(db))
        If ridotto_(fase, db) Then rck *= g_db.nr2_RckMol(db)
        Return rck
    End Function
    Public Function nr3_N08_clT_fck_(fase As Integer, db As Integer) As Double
        Return clsTrave_(fase, db).m82_fck_()
    End Function
    Public Function nr3_N08_clT_fcd_(fase As Integer, db As Integer) As Double
        Return clsTrave_(fase, db).m82_fcd_()
    End Function
    Public Function nr3_N08_clT_fcm_(fase As Integer, db As Integer) As Double
        'fcm = fck + 8 MPa [11.2.10.1]
        Return nr3_N08_clT_fck_(fase, db) + 80.0
    End Function
    Public Function nr3_N08_clT_fctm_(fase As Integer, db As Integer) As Double
        Return clsTrave_(fase, db).m82_fctm_()
    End Function
    Public Function nr3_N08_clT_fctk_(fase As Integer, db As Integer) As Double
        Return clsTrave_(fase, db).m82_fctk_()
    End Function
    Public Function nr3_N08_clT_fctd_(fase As Integer, db As Integer) As Double
        Return clsTrave_(fase, db).m82_fctd_()
    End Function
    Public Function nr3_N08_clT_stff_(fase As Integer, db As Integer) As Double
        'formazione delle fessure fctm / 1.2 [4.1.2.2.4]
        Return clsTrave_(fase, db).m82_stff_()
    End Function
    Public Function nr3_N08_clT_ec2_(db As Integer) As Double
        Return clsTrave_(-1, db).m82_ec2_()
    End Function
    Public Function nr3_N08_clT_ecu_(db As Integer) As Double
        Return clsTrave_(-1, db).m82_ecu_()
    End Function
    ''' <summary>Elastic modulus; with utente = 1 the user's value where the settings ask for it.</summary>
    Public Function nr3_N08_ClT_Ecm_(fase As Integer, db As Integer, utente As Integer) As Double
        If utente = 1 Then
            If ridotto_(fase, db) Then
                If g_db.nr2_N08_clT_EtaglioCome(db) = 1 Then Return g_db.nr2_N08_clT_EtaglioUte(db)
            ElseIf g_db.nr2_N08_clT_Ecome(db) = 1 Then
                Return g_db.nr2_N08_clT_Eute(db)
            End If
        End If
        Return clsTrave_(fase, db).m82_ecm_()
    End Function
    ''' <summary>Compression limit in the characteristic (rare) combination [4.1.2.2.5.1]; at a
    ''' construction step with pretensione = 1 the limit at the transfer of the prestress, 0.70 fckj
    ''' [4.1.8.1.2]. coeff returns the coefficient of fck.</summary>
    Public Function nr3_N08_clT_EseRaraComp_Sc_(fase As Integer, db As Integer, ByRef coeff As Double, pretensione As Integer) As Double
        If fase >= 0 AndAlso pretensione = 1 Then coeff = 0.7 Else coeff = 0.6
        Return coeffSpessore_(db) * coeff * nr3_N08_clT_fck_(fase, db)
    End Function
    Public Function nr3_N08_clT_EseQPComp_Sc_(fase As Integer, db As Integer, ByRef coeff As Double) As Double
        coeff = 0.45
        Return coeffSpessore_(db) * coeff * nr3_N08_clT_fck_(fase, db)
    End Function

    '---------------- fessurazione (armature sensibili, Tab. 4.1.IV): 999999 = nessun limite
    Public Function nr3_N08_clT_fesFreqTraz_Sc_(fase As Integer, db As Integer) As Double
        'molto aggressive: formazione delle fessure
        If g_db.nr2_N08_ambiente(db) = 2 Then Return nr3_N08_clT_stff_(fase, db)
        Return NESSUNLIMITE
    End Function
    Public Function nr3_N08_clT_fesQpTraz_Sc_(db As Integer) As Double
        'aggressive e molto aggressive: decompressione
        If g_db.nr2_N08_ambiente(db) >= 1 Then Return 0
        Return NESSUNLIMITE
    End Function
    Public Function nr3_N08_clT_fesRareTraz_Sc_(fase As Integer, db As Integer) As Double
        Return nr3_N08_clT_stff_(fase, db)
    End Function
    Public Function nr3_N08_fes_Freq_wd_(db As Integer) As Double
        Select Case g_db.nr2_N08_ambiente(db)
            Case 0 : Return module1.m81_fessura_w2
            Case 1 : Return module1.m81_fessura_w1
            Case Else : Return NESSUNLIMITE
        End Select
    End Function
    Public Function nr3_N08_fes_QP_wd_(db As Integer) As Double
        If g_db.nr2_N08_ambiente(db) = 0 Then Return module1.m81_fessura_w1
        Return NESSUNLIMITE
    End Function

    '---------------- CLS getto integrativo
    Public Function nr3_N08_clG_rck_(db As Integer) As Double
        Return clsGetto_(db).m82_rck_()
    End Function
    Public Function nr3_N08_clG_fck_(db As Integer) As Double
        Return clsGetto_(db).m82_fck_()
    End Function
    Public Function nr3_N08_clG_fcd_(db As Integer) As Double
        Return clsGetto_(db).m82_fcd_()
    End Function
    Public Function nr3_N08_clG_fctk_(db As Integer) As Double
        Return clsGetto_(db).m82_fctk_()
    End Function
    Public Function nr3_N08_clG_fctd_(db As Integer) As Double
        Return clsGetto_(db).m82_fctd_()
    End Function
    Public Function nr3_N08_ClG_Ecm_(db As Integer) As Double
        Return clsGetto_(db).m82_ecm_()
    End Function
    Public Function nr3_N08_clG_EseRaraComp_Sc_(db As Integer, ByRef coeff As Double) As Double
        coeff = 0.6
        Return coeff * nr3_N08_clG_fck_(db)
    End Function
    Public Function nr3_N08_clG_EseQPComp_Sc_(db As Integer, ByRef coeff As Double) As Double
        coeff = 0.45
        Return coeff * nr3_N08_clG_fck_(db)
    End Function

    '---------------- acciaio lento
    Public Function nr3_N08_fer_fyk_(db As Integer) As Double
        Return acciaio_(db).m82_fyk_()
    End Function
    Public Function nr3_N08_fer_ftk_(db As Integer) As Double
        Return acciaio_(db).m82_ftk_()
    End Function
    Public Function nr3_N08_fer_fyd_(db As Integer) As Double
        Return acciaio_(db).m82_fyd_()
    End Function
    Public Function nr3_N08_fer_ftd_(db As Integer) As Double
        Return acciaio_(db).m82_ftd_()
    End Function
    Public Function nr3_N08_fer_fud_(db As Integer) As Double
        Return acciaio_(db).m82_fud_()
    End Function
    Public Function nr3_N08_fer_sRa_(db As Integer) As Double
        Return acciaio_(db).m82_SammAccRara_()
    End Function
    Public Function nr3_N08_fer_euk_(db As Integer) As Double
        Return acciaio_(db).m82_euk_()
    End Function
    Public Function nr3_N08_fer_eud_(db As Integer) As Double
        Return acciaio_(db).m82_eudacc_()
    End Function
    Public Function nr3_N08_fer_eyd_(db As Integer) As Double
        Return acciaio_(db).m82_eydacc_()
    End Function
    Public Function nr3_N08_fer_Es_(fase As Integer, db As Integer, tipo As Integer) As Double
        Return acciaio_(db).m82_esacc_()
    End Function

    '---------------- cavi da precompressione
    Public Function nr3_N08_cav_Es_() As Double
        'fili 205000, trecce e trefoli 195000 MPa, per il tipo della tabella di lavoro
        If cavoFilo_(1) Then Return 2050000.0
        Return 1950000.0
    End Function
    Public Function nr3_N08_cav_fyd_(db As Integer) As Double
        Return g_db.nr2_N08_Cav_fyk(db) / g_db.nr2_N08_Cav_Gammas(db)
    End Function
    Public Function nr3_N08_cav_ftd_(db As Integer) As Double
        Return g_db.nr2_N08_Cav_fptk(db) / g_db.nr2_N08_Cav_Gammas(db)
    End Function
    Public Function nr3_N08_cav_euk_(db As Integer) As Double
        'allungamento sotto carico massimo (Agt)k >= 3.5% [11.3.3.2]
        Return 0.035
    End Function
    Public Function nr3_N08_cav_eud_(db As Integer) As Double
        Return 0.9 * nr3_N08_cav_euk_(db)
    End Function
    Public Function nr3_N08_cav_eyd_(db As Integer) As Double
        Return nr3_N08_cav_fyd_(db) / nr3_N08_cav_Es_()
    End Function
    Public Function nr3_N08_cav_fud_(db As Integer) As Double
        'tensione a eud: orizzontale a fyd, o sul secondo tratto inclinato da (eyd, fyd) a (euk, ftd)
        If g_db.nr2_N08_Cav_DiaIncl(db) <> 1 Then Return nr3_N08_cav_fyd_(db)
        Dim eyd As Double = nr3_N08_cav_eyd_(db)
        Return nr3_N08_cav_fyd_(db) + (nr3_N08_cav_ftd_(db) - nr3_N08_cav_fyd_(db)) * (nr3_N08_cav_eud_(db) - eyd) / (nr3_N08_cav_euk_(db) - eyd)
    End Function
    Public Function nr3_N08_cav_sRa_(db As Integer) As Double
        'combinazione caratteristica: 0.8 fp(1)k [4.1.8.1.5]
        Return 0.8 * g_db.nr2_N08_Cav_fyk(db)
    End Function
    Public Function nr3_N08_cav_svr_(db As Integer) As Double
        Return 0.05 * g_db.nr2_N08_Cav_fyk(db)
    End Function
    ''' <summary>Initial tension at tensioning, pre-tensioned tendons [4.1.8.1.5]: the lower of
    ''' 0.90 fp(1)k and 0.80 fptk; sovraresistenza = 1 adds the overstress svr.</summary>
    Public Function nr3_N08_cav_ssi_(db As Integer, sovraresistenza As Integer) As Double
        Dim s As Double = Math.Min(0.9 * g_db.nr2_N08_Cav_fyk(db), 0.8 * g_db.nr2_N08_Cav_fptk(db))
        If sovraresistenza = 1 Then s += nr3_N08_cav_svr_(db)
        Return s
    End Function
    Public Function nr3_N08_cav_csi_(db As Integer) As Double
        'rapporto di aderenza cavi/barre, pre-tensione [EC2 Tab. 6.2]
        If cavoFilo_(db) Then Return 0.7
        Return 0.6
    End Function
    ''' <summary>Relaxation loss Dspr / spi at the end of the life for mu = spi / fpk [EC2 3.3.2 (3.28), (3.29)].</summary>
    Public Function nr3_N08_CoeffRilass_(mu As Double, db As Integer) As Double
        Dim t As Double = (ORE_VITA / 1000.0) ^ (0.75 * (1 - mu))
        If g_db.pe2_classecavi(db) = 1 Then
            Return 0.66 * g_db.pe2_ro1000(db, 1) * Math.Exp(9.1 * mu) * t * 0.00001
        End If
        Return 5.39 * g_db.pe2_ro1000(db, 0) * Math.Exp(6.7 * mu) * t * 0.00001
    End Function

    '---------------- ancoraggio dei cavi pre-tesi [EC2 8.10.2]
    Private Function alfa2_(db As Integer) As Double
        If cavoFilo_(db) Then Return 0.25
        Return 0.19
    End Function
    Public Function nr3_N08_anc_fbpt_(fase As Integer, db As Integer) As Double
        '(8.15) fbpt = etap1 eta1 fctd(t), eta1 = 1 (buona aderenza)
        Dim etap1 As Double = If(cavoFilo_(db), 2.7, 3.2)
        Return etap1 * nr3_N08_clT_fctd_(fase, db)
    End Function
    Public Function nr3_N08_anc_fbpd_(db As Integer) As Double
        '(8.20) fbpd = etap2 eta1 fctd
        Dim etap2 As Double = If(cavoFilo_(db), 1.4, 1.2)
        Return etap2 * nr3_N08_clT_fctd_(-1, db)
    End Function
    ''' <summary>(8.16) lpt = alfa1 alfa2 fi spm0 / fbpt, alfa1 = 1 (rilascio graduale).</summary>
    Public Function nr3_N08_anc_lpt0_(fi As Double, spm0 As Double, fase As Integer, db As Integer) As Double
        Return alfa2_(db) * fi * spm0 / nr3_N08_anc_fbpt_(fase, db)
    End Function
    Public Function nr3_N08_anc_lpt1_(fi As Double, spm0 As Double, fase As Integer, db As Integer) As Double
        Return 0.8 * nr3_N08_anc_lpt0_(fi, spm0, fase, db)
    End Function
    Public Function nr3_N08_anc_lpt2_(fi As Double, spm0 As Double, fase As Integer, db As Integer) As Double
        Return 1.2 * nr3_N08_anc_lpt0_(fi, spm0, fase, db)
    End Function
    ''' <summary>(8.21) lbpd = lpt2 + alfa2 fi (spd - spmInf) / fbpd, lpt2 at 0.9 of the initial tension.</summary>
    Public Function nr3_N08_anc_lbpd_(fi As Double, spmInf As Double, spd As Double, db As Integer) As Double
        Dim lpt2 As Double = nr3_N08_anc_lpt2_(fi, 0.9 * nr3_N08_cav_ssi_(db, 0), -1, db)
        Return lpt2 + alfa2_(db) * fi * (spd - spmInf) / nr3_N08_anc_fbpd_(db)
    End Function

End Module
