' Runs reinforced-concrete section checks for bar solutions, writes three column-instability
' reports, and manages a list of instability sheets. calcSezione drives one section: it finds the
' solution slot and fetches the forces, lets impMaterialiPerCalsez load strain bounds into the
' shared pfd1 object, then saves strain, stress, shear and ultimate-resistance results in module
' arrays indexed by solution and field. The three instabilita_ routines all take free lengths from
' lungInstAsta_, which reads the insh1_ sheet arrays. Each prints a header to the stream, then one
' row for each solution of the bar whose load case is flagged for instability. The sheet routines
' keep insh1_nrosch matched to the filled rows.
Option Strict Off
Option Explicit On
Imports p_leggi3D
Imports p_calsez.calcoli_CA
Imports frm.formatta
Imports VarBan.VarieBanali

Partial Module Module1

    ''' <summary>
    ''' Number of used solution slots; the instability loops scan indexes 0 to po1_nrosol - 1 of
    ''' po1_punast, po1_puncas and po1_punses.
    ''' </summary>
    Public po1_nrosol As Integer

    ''' <summary>
    ''' Effective creep coefficient, read from pr1.VuteD(93) by the curvature and stiffness
    ''' routines; it scales beta in Kfi and divides kc as 1 + FiEff.
    ''' </summary>
    Public sn0_FiEff As Double

    ''' <summary>
    ''' Loads material laws into pfd1 for the case puncas and sets strain bounds per material: index
    ''' 0 is concrete, index 1 is steel. Any ritorno of 0 from a call ends the sub at once, with
    ''' ritorno left at 0 for the caller.
    ''' </summary>
    Public Sub impMaterialiPerCalsez(ByVal puncas As Integer, ByRef ritorno As Integer)
        ' A flag of 1 takes the ultimate-limit-state laws and leaves their own bounds untouched;
        ' any other value takes the service laws and the bounds set below.
        If pc2_tipslu_(puncas, 1, 1, 1) = 1 Then                                                               'Fase SLU
            calcoliFacilitatiCA.CA2_inserisciMaterialiSLU(pfd1, mt1, ritorno)
            If ritorno = 0 Then Exit Sub

        Else                                                                                                    'Fase di esercizio
            calcoliFacilitatiCA.CA2_inserisciMaterialiTA(pfd1, mt1, ritorno, 1, 1)
            If ritorno = 0 Then Exit Sub
            pfd1.maxmat_ec2(0) = pfd1.EC2_EpsInfinito
            ' InStr(...) = 1 means the check type starts with "qper", case-insensitively. Here
            ' only concrete compression is bounded: its stress limit, negated, is turned into a
            ' strain, and steel is left unbounded both ways.
            If InStr(LCase(pcs_tipver(puncas)), "qper") = 1 Then
                pfd1.minmat_ec2(0) = pfd1.Utl_EpsilonDaSigma_(-mt1.m82_SammClsQp_(), 0, ritorno) : If ritorno = 0 Then Exit Sub
                pfd1.maxmat_ec2(0) = pfd1.EC2_EpsInfinito
                pfd1.minmat_ec2(1) = -pfd1.EC2_EpsInfinito
                pfd1.maxmat_ec2(1) = pfd1.EC2_EpsInfinito
            ElseIf InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
                ' For "rara" both materials are limited. Concrete gets only a compressive strain
                ' floor, while steel gets a symmetric pair of strains from plus and minus its
                ' allowable stress.
                pfd1.minmat_ec2(0) = pfd1.Utl_EpsilonDaSigma_(-mt1.m82_SammClsRara_(), 0, ritorno) : If ritorno = 0 Then Exit Sub
                pfd1.maxmat_ec2(0) = pfd1.EC2_EpsInfinito
                pfd1.minmat_ec2(1) = pfd1.Utl_EpsilonDaSigma_(-mt1.m82_SammAccRara_(), 1, ritorno) : If ritorno = 0 Then Exit Sub
                pfd1.maxmat_ec2(1) = pfd1.Utl_EpsilonDaSigma_(mt1.m82_SammAccRara_(), 1, ritorno) : If ritorno = 0 Then Exit Sub
            Else
                ' Any other service check type leaves both materials unbounded in both directions.
                pfd1.minmat_ec2(0) = -pfd1.EC2_EpsInfinito
                pfd1.maxmat_ec2(0) = pfd1.EC2_EpsInfinito
                pfd1.minmat_ec2(1) = -pfd1.EC2_EpsInfinito
                pfd1.maxmat_ec2(1) = pfd1.EC2_EpsInfinito
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks one section of bar punast at field puncam for case puncas and section punses. Its
    ''' results go into the po1_ and vr1_ arrays at index (punsol, puncam). If no solution slot
    ''' exists, punsol comes back as -1 and the sub returns with nothing written and ritorno
    ''' unchanged.
    ''' </summary>
    Public Sub calcSezione(ByVal punast As Integer, ByVal puncam As Integer, ByVal puncas As Integer, ByVal punses As Integer,
                           ByRef Nage As Double, ByRef punsol As Integer, ByRef ritorno As Integer, Optional ByVal sollUltime As Integer = 1,
                           Optional ByVal imperfgeo As Integer = 1, Optional ByVal rignomin As Integer = 1)

        Dim nomifer As Integer, ncas As Integer
        Dim fyult As Double, ftult As Double, CTEsoglia As Integer, RDefinito As Double, CDefinito As Double, SDefinito As Double, ctg As Double
        Dim epscls As Double, epsacc As Double

        Dim punsez As Integer, stfC As Integer
        punsez = pi2_punsez(punast)
        stfC = cr2_pcstf_(punast, puncam)

        punsol = po2_punsolCerca_(punast, puncas, punses)
        If punsol = -1 Then Exit Sub
        ' Component 5 is used only for shear and component 4 for bending. Both take the caller's
        ' imperfgeo and rignomin options, while the axial force on the next line always uses 1, 1.
        ftult = po2_sollecDaCampo_(punast, puncam, puncas, punses, 5, 0, imperfgeo, rignomin) 'Solo per il taglio
        fyult = po2_sollecDaCampo_(punast, puncam, puncas, punses, 4, 0, imperfgeo, rignomin)
        Nage = po2_sollecDaCampo_(punast, puncam, puncas, punses, 0, 0, 1, 1)
        ' Materials must be in place before the forces are applied and deformations are solved,
        ' since Ec2_calcolodeformazioni works on the state set up in pfd1.
        impMaterialiPerCalsez(puncas, ritorno) : If ritorno = 0 Then Exit Sub
        calcoliFacilitatiCA.CA2_impostaSollecAgenti(pfd1, ftult, fyult, Nage)
        pfd1.Ec2_calcolodeformazioni(1)
        po1_errore_ec2(punsol, puncam) = pfd1.errore_ec2
        ' The three equilibrium strains are kept only when the solver reports error 0. Otherwise
        ' they are zeroed, so later readers of po1_defo find zeros rather than stale values.
        If pfd1.errore_ec2 = 0 Then
            For nomifer = 1 To 3
                po1_defo(punsol, puncam, nomifer) = pfd1.defoeq_ec2(nomifer)
            Next nomifer
        Else
            For nomifer = 1 To 3
                po1_defo(punsol, puncam, nomifer) = 0
            Next nomifer
        End If
        ' The elastic contour stress is worked out only in service cases with pr1.VuteI(111)
        ' nonzero. That branch swaps in a linear elastic law, unbounded in tension and compression
        ' with modulus m82_ecm_, solves again and keeps the largest stress on the contour.
        If pc2_tipslu_(puncas, 1, 1, 1) = 1 Or pr1.VuteI(111) = 0 Then
            po1_fes_St_max(punsol, puncam) = 0
        Else
            pfd1.Utl_InserMaterElastico(-pfd1.EC2_EpsInfinito, pfd1.EC2_EpsInfinito, mt1.m82_ecm_(), 0, "elastico_trazioneecompressione")
            pfd1.Ec2_calcolodeformazioni(1)
            po1_fes_St_max(punsol, puncam) = pfd1.Utl_SigmaMaxContorno_(0, 0)
        End If

        If pc2_tipslu_(puncas, 1, 1, 1) = 1 Then

            ' Shear resistance is computed for ncas 0 and 1, each with its own stirrup area from
            ' stf_AswDaPunAsse_ and its own invertiScelta choice. CTEsoglia is 1 only for
            ' "CIRCOLARE" sections, and 2.5 goes in beside ctg, which comes back with the value
            ' used.
            For ncas = 0 To 1
                If pi3(punsez).se2_tipo = "CIRCOLARE" Then
                    CTEsoglia = 1
                Else
                    CTEsoglia = 0
                End If
                SDefinito = calcoliFacilitatiCA.CA3_taglio_VRd_conStaffe_(pfd1, mt1, staffe.stf_AswDaPunAsse_(punast, stfC, ncas), pi2_pasStC(punast, stfC),
               CTEsoglia, invertiScelta(ncas), pr1.VuteD(24), -1, 1, 1, ctg, 2.5, RDefinito, CDefinito, CTEsoglia)
                vr1_rd(ncas, punsol, puncam) = SDefinito
                vr1_cd(ncas, punsol, puncam) = RDefinito
                vr1_sd(ncas, punsol, puncam) = CDefinito
                vr1_ctg(ncas, punsol, puncam) = ctg
            Next ncas

        End If
        ' The strain checks start as passing and are cleared only when a limit is exceeded. A
        ' solver error marks both as failed.
        If po1_errore_ec2(punsol, puncam) = 0 Then
            epscls = po2_epsMinCls_(punsol, puncam)
            epsacc = po2_epsMaxAcc_(punsol, puncam)
            po1_veri_defocls(punsol, puncam) = True
            po1_veri_defoacc(punsol, puncam) = True
            If pc2_tipslu_(puncas, 1, 1, 1) = 1 Then

                ' Compressive strain is negative here, so concrete fails when epscls drops below
                ' minus its limit. Steel fails when its tensile strain is above its limit.
                If epscls < -mt1.m82_epsLimiteCls_(0) Then po1_veri_defocls(punsol, puncam) = False
                If epsacc > mt1.m82_epsLimiteAcc_(0) Then po1_veri_defoacc(punsol, puncam) = False

            ElseIf InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
                ' In the "rara" case the strains become stresses through the service laws and are
                ' compared with the allowable stresses. The "qper" case that follows checks
                ' concrete only, so steel always passes there.
                If mt1.m86_SigmaClsDaEpsilonTA_(epscls, 0) < -mt1.m82_SammClsRara_() Then po1_veri_defocls(punsol, puncam) = False
                If mt1.m86_SigmaAcciaioDaEpsilonTA_(epsacc) > mt1.m82_SammAccRara_() Then po1_veri_defoacc(punsol, puncam) = False
            ElseIf InStr(LCase(pcs_tipver(puncas)), "qper") = 1 Then
                If mt1.m86_SigmaClsDaEpsilonTA_(epscls, 0) < -mt1.m82_SammClsQp_() Then po1_veri_defocls(punsol, puncam) = False
            End If
        Else
            po1_veri_defocls(punsol, puncam) = False
            po1_veri_defoacc(punsol, puncam) = False
        End If
        ' Ultimate resistances are stored only when sollUltime is 1. The Z and Y pairs start at -1
        ' and 1, and those defaults stay unless a computation below returns ris = 1.
        If sollUltime = 1 Then
            'controllo Gerarchia----------------------------------------------------
            Dim ris As Integer
            po1_RultZ(0, punsol, puncam) = -1
            po1_RultZ(1, punsol, puncam) = 1
            po1_RultY(0, punsol, puncam) = -1
            po1_RultY(1, punsol, puncam) = 1
            ' The four resistance runs happen only when the hierarchy option is on, the bar has
            ' reinforcement (nroFer > 0) and the case passes pc2_casoConMult_.
            If nr2_gerarchiaSI_() = 1 AndAlso fse(punast).nroFer > 0 Then
                If pc2_casoConMult_(puncas) = 1 Then
                    ' The agent forces are set again before every CA3_pfdSolUlt call, so each of
                    ' the four runs starts from ftult, fyult and Nage rather than from whatever
                    ' pfd1 held after the previous run. Modes 1 and 2 fill RultZ from
                    ' solage_ec2(1), and modes 3 and 4 fill RultY from solage_ec2(2).
                    calcoliFacilitatiCA.CA2_impostaSollecAgenti(pfd1, ftult, fyult, Nage)
                    calcoliFacilitatiCA.CA3_pfdSolUlt(pfd1, 1, ris, "")
                    If ris = 1 Then
                        po1_RultZ(0, punsol, puncam) = pfd1.solage_ec2(1)
                    End If
                    calcoliFacilitatiCA.CA2_impostaSollecAgenti(pfd1, ftult, fyult, Nage)
                    calcoliFacilitatiCA.CA3_pfdSolUlt(pfd1, 2, ris, "")
                    If ris = 1 Then
                        po1_RultZ(1, punsol, puncam) = pfd1.solage_ec2(1)
                    End If
                    calcoliFacilitatiCA.CA2_impostaSollecAgenti(pfd1, ftult, fyult, Nage)
                    calcoliFacilitatiCA.CA3_pfdSolUlt(pfd1, 3, ris, "")
                    If ris = 1 Then
                        po1_RultY(0, punsol, puncam) = pfd1.solage_ec2(2)
                    End If
                    calcoliFacilitatiCA.CA2_impostaSollecAgenti(pfd1, ftult, fyult, Nage)
                    calcoliFacilitatiCA.CA3_pfdSolUlt(pfd1, 4, ris, "")
                    If ris = 1 Then
                        po1_RultY(1, punsol, puncam) = pfd1.solage_ec2(2)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the free length of bar punast about axis punass (0 for Y, 1 for Z), as a base length
    ''' times the sheet's beta. With come 1, a bar length of 300 and beta 0.7, the result is 210.
    ''' </summary>
    Public Function lungInstAsta_(ByVal punast As Integer, ByVal punass As Integer) As Double
        Dim puninsh As Integer
        puninsh = pi2_punins(punast)
        ' come 0 takes the length from cr2_lunMembratura_, come 1 takes the bar's own length, and
        ' any other value takes the length stored in the sheet.
        If insh1_come(puninsh, punass) = 0 Then
            lungInstAsta_ = cr2_lunMembratura_()
        ElseIf insh1_come(puninsh, punass) = 1 Then
            lungInstAsta_ = pi2_lunast(punast)
        Else
            lungInstAsta_ = insh1_lunast(puninsh, punass)
        End If
        lungInstAsta_ = lungInstAsta_ * insh1_beta(puninsh, punass)
    End Function
    ''' <summary>
    ''' Writes the curvature-based second-order table for bar punast. It returns ritorno 0 only when
    ''' the bar has no reinforcement area, since that area divides the lever-arm formula. Per axis
    ''' j, the section data give d, 1/r0, beta and Kfi; per solution, NEd and nu give Kr, 1/r, e2
    ''' and M2.
    ''' </summary>
    Public Sub instabilita_curvatura_nominale(ByVal pf1 As IO.StreamWriter, ByVal punast As Integer, ByRef ritorno As Integer)
        Dim ferTot As Double, k1 As Double, daltedor As Double, jcls As Double
        Dim myNCmin As Double, puntax As Integer, limcurnom As Double
        Dim ll(1) As Double
        Dim j As Integer, punsez As Integer
        limcurnom = 0.4 : k1 = 10
        ritorno = 1
        'La validita' e' gia controllata
        punsez = pi2_punsez(punast)
        ll(0) = lungInstAsta_(punast, 0)
        ll(1) = lungInstAsta_(punast, 1)
        ' Slenderness is the free length over the radius of gyration sqrt(J/A) of the concrete
        ' section, using jyg for axis 0 and jzg for axis 1.
        sn0_lambda(0, punast) = ll(0) / Math.Sqrt(pi3(punsez).seS_jygcls / pi3(punsez).seS_Acls)
        sn0_lambda(1, punast) = ll(1) / Math.Sqrt(pi3(punsez).seS_jzgcls / pi3(punsez).seS_Acls)
        sn0_FiEff = pr1.VuteD(93)
        ' ferTot is 1 + omega. With omega 0.2, ferTot is 1.2; with limcurnom 0.4 and nu 0.5, Kr
        ' later becomes min(0.7 / 0.8, 1) = 0.875.
        ferTot = 1 + fer_omega_(punast)
        daltedor = fer_areaferri_(punast)
        If daltedor < 0.0000001 Then
            MsgBox("Area ferri nulla.", MsgBoxStyle.Exclamation, "INSTABILITA' - CURVATURA NOMINALE")
            ritorno = 0
            Exit Sub
        End If
        For j = 0 To 1
            jcls = fer_inerziaFerri_(punast, j)
            ' The effective depth is half the section dimension plus the radius of gyration of the
            ' bars, sqrt(Jbars / Abars). 1/r0 is then eyd / (0.45 d).
            sn3_d(j, punast) = pi3(punsez).dimen_(j) / 2 + Math.Sqrt(jcls / daltedor)
            sn3_1sur0(j, punast) = mt1.m82_eydacc_() / (0.45 * sn3_d(j, punast))
            ' The strength term uses m82_fck_(-1) / 10, the same scaling as in the stiffness
            ' routine. Kfi is held at 1 or more, so a negative beta never lowers the curvature.
            sn3_beta(j, punast) = 0.35 + mt1.m82_fck_(-1) / 10 / 200 - sn0_lambda(j, punast) / 150
            sn3_Kfi(j, punast) = Math.Max(1 + sn3_beta(j, punast) * sn0_FiEff, 1)
        Next
        pf1.WriteLine("l0 Y |l0 Z |Lambd Y|Lambd Z|1+omeg| dy  | dz  |1/r0 Y|1/r0 Z|beta Y|beta Z|kfi Y|kfi Z|")
        Dim riga As String
        riga = formatta2_(ll(0), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(ll(1), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(0, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(1, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(ferTot, "(FD_06)(DV_04)(SC_|)", 1)
        riga = riga & formatta2_(sn3_d(0, punast), "(FD_05)(DV_02)(SC_|)", 1)
        riga = riga & formatta2_(sn3_d(1, punast), "(FD_05)(DV_02)(SC_|)", 1)
        ' Curvatures are multiplied by 1000 only for printing; the stored sn3_1sur0 values are not
        ' scaled.
        riga = riga & formatta2_(sn3_1sur0(0, punast) * 1000, "(FD_06)(DV_04)(SC_|)", 1)
        riga = riga & formatta2_(sn3_1sur0(1, punast) * 1000, "(FD_06)(DV_04)(SC_|)", 1)
        riga = riga & formatta2_(sn3_beta(0, punast), "(FD_06)(DV_04)(SC_|)", 1)
        riga = riga & formatta2_(sn3_beta(1, punast), "(FD_06)(DV_04)(SC_|)", 1)
        riga = riga & formatta2_(sn3_Kfi(0, punast), "(FD_05)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(sn3_Kfi(1, punast), "(FD_05)(DV_03)(SC_|)", 1)
        pf1.WriteLine(riga)
        pf1.WriteLine("")
        pf1.WriteLine("                      |        asse Y            |        asse Z            |")
        pf1.WriteLine(" Caso |  NEd    | nu  |  kr | 1/r  | e2  |  M2   |  kr | 1/r  | e2  |  M2   |")
        For puntax = 0 To po1_nrosol - 1
            If punast = po1_punast(puntax) Then
                If pc2_casoInstabilita_(po1_puncas(puntax)) = 1 Then
                    ' The axial force is the negated minimum, floored at 1. This keeps nu positive
                    ' and avoids zero when the bar is not in compression.
                    myNCmin = -po2_NminPunsol_(puntax)
                    myNCmin = Math.Max(1, myNCmin)
                    sn0_nu(puntax) = myNCmin / (pi3(punsez).seS_Acls * mt1.m82_fcd_())
                    riga = formatta2_(pcs_nom3d(po1_puncas(puntax)), "(FD_03)(NP_1)(SC_-)", 1)
                    riga = riga & formatta2_(po1_punses(puntax) + 1, "(FD_02)(NP_1)(SC_|)", 1)
                    riga = riga & formatta2_(myNCmin, "(FD_09)(DV_01)(SC_|)", 1)
                    riga = riga & formatta2_(sn0_nu(puntax), "(FD_05)(DV_03)(SC_|)", 1)
                    For j = 0 To 1
                        ' Kr is capped at 1 and falls linearly as nu grows toward ferTot. e2 is
                        ' 1/r times l0 squared over k1 = 10, and M2 = NEd times e2.
                        sn3_Kr(j, puntax) = Math.Min((ferTot - sn0_nu(puntax)) / (ferTot - limcurnom), 1)
                        sn3_1suerre(j, puntax) = sn3_Kr(j, puntax) * sn3_Kfi(j, punast) * sn3_1sur0(j, punast)
                        sn3_e2(j, puntax) = sn3_1suerre(j, puntax) * ll(j) * ll(j) / k1
                        sn3_M2(j, puntax) = myNCmin * sn3_e2(j, puntax)
                        riga = riga & formatta2_(sn3_Kr(j, puntax), "(FD_05)(DV_03)(SC_|)", 1)
                        riga = riga & formatta2_(sn3_1suerre(j, puntax) * 1000, "(FD_06)(DV_05)(SC_|)", 1)
                        riga = riga & formatta2_(sn3_e2(j, puntax), "(FD_05)(DV_02)(SC_|)", 1)
                        riga = riga & formatta2_(sn3_M2(j, puntax), "(FD_07)(DV_00)(SC_|)", 1)
                    Next
                    pf1.WriteLine(riga)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the stiffness-based second-order table for bar punast. For each axis and solution it
    ''' builds a nominal EI from a reduced concrete term and a steel term, then gives the buckling
    ''' load NB and the moment magnifier NEd to NB. ritorno is always set to 1.
    ''' </summary>
    Public Sub instabilita_rigidezza_nominale(ByVal pf1 As IO.StreamWriter, ByVal punast As Integer, ByRef ritorno As Integer)
        Dim daltedor As Double, EcmFer As Double, EsmFer As Double, EcmEsmFer As Double, k2 As Double
        Dim myNCmin As Double, puntax As Integer, kc As Double
        Dim ll(1) As Double, k2y(1) As Double, EJcls(1) As Double, EJFer(1) As Double
        Dim j As Integer, punsez As Integer, k3 As Double
        k2 = 1.2 : k3 = 1
        ritorno = 1
        'La validita' e' gia controllata
        punsez = pi2_punsez(punast)
        ll(0) = lungInstAsta_(punast, 0)
        ll(1) = lungInstAsta_(punast, 1)
        ' daltedor is reused here as the k1 factor sqrt(fck/20), fck in MPa (fck_ / 10), printed
        ' under "k1". For example fck_ 250 gives sqrt(1.25) = 1.118.
        daltedor = Math.Sqrt(mt1.m82_fck_(-1) / 10 / 20)
        EJcls(0) = pi3(punsez).seS_jygcls
        EJcls(1) = pi3(punsez).seS_jzgcls
        sn0_lambda(0, punast) = ll(0) / Math.Sqrt(EJcls(0) / pi3(punsez).seS_Acls)
        sn0_lambda(1, punast) = ll(1) / Math.Sqrt(EJcls(1) / pi3(punsez).seS_Acls)
        sn0_FiEff = pr1.VuteD(93)
        EJFer(0) = fer_inerziaFerri_(punast, 0)
        EJFer(1) = fer_inerziaFerri_(punast, 1)
        pf1.WriteLine("l0 Y |l0 Z |Lambd Y|Lambd Z| k1  |Jfer Y|Jfer Z|Jcls  Y|Jcls  Z|fi eff|")
        Dim riga As String
        riga = formatta2_(ll(0), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(ll(1), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(0, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(1, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(daltedor, "(FD_05)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(EJFer(0), "(FD_06)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(EJFer(1), "(FD_06)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(EJcls(0), "(FD_07)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(EJcls(1), "(FD_07)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(sn0_FiEff, "(FD_06)(DV_04)(SC_|)", 1)
        pf1.WriteLine(riga)
        pf1.WriteLine("")
        pf1.WriteLine("                      |                             asse Y                                     |                             asse Z                                     |")
        pf1.WriteLine(" Caso |  NEd    | nu  | k2  |  kc  |EJ cls |EJ fer |EJ tot |   NB    |  Jn    |Jcls/Jn|MEd/M0Ed| k2  |  kc  |EJ cls |EJ fer |EJ tot |   NB    |  Jn    |Jcls/Jn|MEd/M0Ed|")

        For puntax = 0 To po1_nrosol - 1
            If punast = po1_punast(puntax) Then
                If pc2_casoInstabilita_(po1_puncas(puntax)) = 1 Then
                    myNCmin = -po2_NminPunsol_(puntax)
                    myNCmin = Math.Max(1, myNCmin)
                    sn0_nu(puntax) = myNCmin / (pi3(punsez).seS_Acls * mt1.m82_fcd_())
                    riga = formatta2_(pcs_nom3d(po1_puncas(puntax)), "(FD_03)(NP_1)(SC_-)", 1)
                    riga = riga & formatta2_(po1_punses(puntax) + 1, "(FD_02)(NP_1)(SC_|)", 1)
                    riga = riga & formatta2_(myNCmin, "(FD_09)(DV_01)(SC_|)", 1)
                    riga = riga & formatta2_(sn0_nu(puntax), "(FD_05)(DV_03)(SC_|)", 1)
                    For j = 0 To 1
                        ' k2 grows with nu times slenderness over 170 and is capped at 0.2. kc
                        ' then reduces it by the k1 factor and by 1 + FiEff.
                        k2y(j) = Math.Min(sn0_nu(puntax) * sn0_lambda(j, punast) / 170, 0.2)
                        kc = daltedor * k2y(j) / (1 + sn0_FiEff)
                        ' Concrete EI is kc times Ecm / k2 (1.2) times the gross concrete inertia.
                        ' Steel EI uses k3 = 1 with the steel modulus and the bar inertia.
                        EcmFer = kc * (mt1.m82_ecm_() / k2) * EJcls(j)
                        EsmFer = k3 * mt1.m82_esacc_() * EJFer(j)
                        EcmEsmFer = EcmFer + EsmFer

                        ' In is the nominal EI expressed as an equivalent concrete inertia, so
                        ' EJcls / In in the report shows how far the gross inertia is reduced.
                        sn2_In(j, puntax) = EcmEsmFer / mt1.m82_ecm_()
                        sn2_NB(j, puntax) = Math.PI ^ 2 * EcmEsmFer / ll(j) / ll(j)
                        ' The magnifier is 1 / (1 - NEd / NB). For NEd 500 and NB 2000 that gives
                        ' 1.333. When NEd comes within 10 of NB or goes past it, the value is
                        ' fixed at 999, which also avoids dividing by zero or by a negative.
                        If myNCmin > sn2_NB(j, puntax) - 10 Then
                            sn2_moltMom(j, puntax) = 999
                        Else
                            sn2_moltMom(j, puntax) = 1 / (1 - myNCmin / sn2_NB(j, puntax))
                        End If
                        sn2_moltMom(j, puntax) = Math.Min(999, sn2_moltMom(j, puntax))

                        riga = riga & formatta2_(k2y(j), "(FD_05)(DV_03)(SC_|)", 1)
                        riga = riga & formatta2_(kc, "(FD_06)(DV_05)(SC_|)", 1)
                        riga = riga & formatta2_(EcmFer, "(FD_07)(DV_00)(SC_|)", 1)
                        riga = riga & formatta2_(EsmFer, "(FD_07)(DV_00)(SC_|)", 1)
                        riga = riga & formatta2_(EcmEsmFer, "(FD_07)(DV_00)(SC_|)", 1)
                        riga = riga & formatta2_(sn2_NB(j, puntax), "(FD_09)(DV_01)(SC_|)", 1)
                        riga = riga & formatta2_(sn2_In(j, puntax), "(FD_08)(DV_01)(SC_|)", 1)
                        riga = riga & formatta2_(EJcls(j) / sn2_In(j, puntax), "(FD_07)(DV_04)(SC_|)", 1)
                        riga = riga & formatta2_(sn2_moltMom(j, puntax), "(FD_08)(DV_04)(SC_|)", 1)
                    Next
                    pf1.WriteLine(riga)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the limit-slenderness check for bar punast. For each solution and axis it compares
    ''' the slenderness with 20 A B C / sqrt(nu), where A comes from pr1.VuteD(89) and B is sqrt(1 +
    ''' 2 omega), and it prints "NO" in the last column if either axis goes over.
    ''' </summary>
    Public Sub instabilita_lambda_limite(ByVal pf1 As IO.StreamWriter, ByVal punast As Integer, ByRef ritorno As Integer)
        Dim ferTot As Double
        Dim myNCmin As Double, puntax As Integer, kc As Double, BB As Double
        Dim CI1 As Double, lamlim As Double
        Dim ll(1) As Double
        Dim j As Integer, punsez As Integer, riga As String
        BB = pr1.VuteD(89)
        Dim ni1 As Integer
        ferTot = fer_omega_(punast)
        kc = Math.Sqrt(1 + 2 * ferTot)
        ritorno = 1             'La validita' e' gia controllata
        punsez = pi2_punsez(punast)
        ll(0) = lungInstAsta_(punast, 0)
        ll(1) = lungInstAsta_(punast, 1)
        sn0_lambda(0, punast) = ll(0) / Math.Sqrt(pi3(punsez).seS_jygcls / pi3(punsez).seS_Acls)
        sn0_lambda(1, punast) = ll(1) / Math.Sqrt(pi3(punsez).seS_jzgcls / pi3(punsez).seS_Acls)
        ' sn1_BB keeps B, the reinforcement factor, not the A value read into BB.
        sn1_BB(punast) = kc
        pf1.WriteLine("l0 Y |l0 Z |Lambd Y|Lambd Z|omega|  A  |  B  |")
        riga = formatta2_(ll(0), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(ll(1), "(FD_05)(DV_01)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(0, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(sn0_lambda(1, punast), "(FD_07)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(ferTot, "(FD_05)(DV_02)(SC_|)", 1)
        riga = riga & formatta2_(BB, "(FD_05)(DV_03)(SC_|)", 1)
        riga = riga & formatta2_(kc, "(FD_05)(DV_03)(SC_|)", 1)
        pf1.WriteLine(riga)
        pf1.WriteLine("")
        pf1.WriteLine("                      |             asse Y              |             asse Z              |")
        pf1.WriteLine(" Caso |  NEd    | nu  |MEyd inf|MEyd sup| rm | C  |L lim|MEzd inf|MEzd sup| rm | C  |L lim|VE|")
        Dim inflam As String
        Dim MzEDGerEd As Double
        Dim ycen As Double, zcen As Double
        For puntax = 0 To po1_nrosol - 1
            If punast = po1_punast(puntax) Then
                If pc2_casoInstabilita_(po1_puncas(puntax)) = 1 Then
                    myNCmin = -po2_NminPunsol_(puntax)
                    myNCmin = Math.Max(1, myNCmin)
                    sn0_nu(puntax) = myNCmin / (pi3(punsez).seS_Acls * mt1.m82_fcd_())
                    riga = formatta2_(pcs_nom3d(po1_puncas(puntax)), "(FD_03)(NP_1)(SC_-)", 1)
                    riga = riga & formatta2_(po1_punses(puntax) + 1, "(FD_02)(NP_1)(SC_|)", 1)
                    riga = riga & formatta2_(myNCmin, "(FD_09)(DV_01)(SC_|)", 1)
                    riga = riga & formatta2_(sn0_nu(puntax), "(FD_05)(DV_03)(SC_|)", 1)
                    inflam = "SI"
                    For j = 0 To 1

                        ni1 = j + 4
                        ' Index ni1 = j + 4 selects the two end moments for this axis. They are
                        ' printed before the swap, so the columns keep their original order.
                        ycen = po2_sollecDaIndice_(puntax, 2, ni1, 0, 0)
                        zcen = po2_sollecDaIndice_(puntax, 0, ni1, 0, 0)

                        riga = riga & formatta2_(zcen, "(FD_08)(DV_01)(SC_|)", 1)
                        riga = riga & formatta2_(ycen, "(FD_08)(DV_01)(SC_|)", 1)

                        ' After the swap ycen is the end moment of larger magnitude, so the ratio
                        ' rm stays within -1 to 1. When that moment is below 1 in magnitude, rm is
                        ' taken as 1.
                        If Math.Abs(ycen) < Math.Abs(zcen) Then
                            scambio(zcen, ycen)
                        End If
                        If Math.Abs(ycen) < 1 Then
                            MzEDGerEd = 1
                        Else
                            MzEDGerEd = zcen / ycen
                        End If
                        ' C = 1.7 - rm, held to the range 0.7 to 2.7. Equal end moments (rm 1)
                        ' give 0.7, and opposite ones (rm -1) give 2.7. With A 0.7, B 1.1, C 0.7
                        ' and nu 0.49, the limit is 15.4.
                        CI1 = 1.7 - MzEDGerEd
                        CI1 = Math.Max(0.7, CI1)
                        CI1 = Math.Min(2.7, CI1)
                        ' The limit is capped at 999 for printing. nu is positive, because NEd is
                        ' floored at 1.
                        lamlim = 20 * BB * kc * CI1 / Math.Sqrt(sn0_nu(puntax))
                        lamlim = Math.Min(lamlim, 999)
                        sn1_lamlim(j, puntax) = lamlim
                        sn1_CI(j, puntax) = CI1
                        riga = riga & formatta2_(MzEDGerEd, "(FD_04)(DV_03)(SC_|)", 1)
                        riga = riga & formatta2_(CI1, "(FD_04)(DV_03)(SC_|)", 1)
                        riga = riga & formatta2_(lamlim, "(FD_05)(DV_02)(SC_|)", 1)
                        If sn0_lambda(j, punast) > lamlim Then inflam = "NO"
                    Next
                    riga = riga & inflam & "|"
                    pf1.WriteLine(riga)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds a sheet with the given beta, come and length for axes Y and Z. It returns 0 without
    ''' writing if incrIndice_ refuses to raise insh1_nrosch past DIM025; otherwise it fills row
    ''' insh1_nrosch - 1 and returns 1.
    ''' </summary>
    Public Function insh2_aggiungi_nuova_scheda_(Optional ByVal betay As Double = 1, Optional ByVal comey As Integer = 1, Optional ByVal lunasy As Double = 300,
                                                 Optional ByVal betaz As Double = 1, Optional ByVal comez As Integer = 1, Optional ByVal lunasz As Double = 300) As Integer
        If incrIndice_(insh1_nrosch, DIM025, "schede di instabilita'", 1, 0) = 0 Then Return 0
        insh1_beta(insh1_nrosch - 1, 0) = betay
        insh1_beta(insh1_nrosch - 1, 1) = betaz
        insh1_come(insh1_nrosch - 1, 0) = comey
        insh1_come(insh1_nrosch - 1, 1) = comez
        insh1_lunast(insh1_nrosch - 1, 0) = lunasy
        insh1_lunast(insh1_nrosch - 1, 1) = lunasz
        Return 1
    End Function
    ''' <summary>
    ''' Returns the index of the first sheet whose six values all match exactly, or -1 when none
    ''' does. Lengths and betas are compared as Doubles with =, so only identical values match.
    ''' </summary>
    Public Function insh2_scheda_esistente_(Optional ByVal betay As Double = 1, Optional ByVal comey As Integer = 1, Optional ByVal lunasy As Double = 300,
                                                 Optional ByVal betaz As Double = 1, Optional ByVal comez As Integer = 1, Optional ByVal lunasz As Double = 300) As Integer
        For punsch As Integer = 0 To insh1_nrosch - 1
            If insh1_beta(punsch, 0) = betay AndAlso insh1_beta(punsch, 1) = betaz AndAlso insh1_come(punsch, 0) = comey AndAlso insh1_come(punsch, 1) = comez AndAlso
                insh1_lunast(punsch, 0) = lunasy AndAlso insh1_lunast(punsch, 1) = lunasz Then Return punsch
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Removes sheet punsch by moving every later row down one place, then lowers the count. The
    ''' old last row stays in the arrays but lies beyond insh1_nrosch. The last remaining sheet can
    ''' never be removed.
    ''' </summary>
    Public Function insh2_elimina_scheda_(ByVal punsch As Integer) As Integer
        If insh1_nrosch < 2 Then
            MsgBox("Almeno una scheda di intabilta' deve essere presente.", MsgBoxStyle.Information, "ELIMINA SCHEDA-INSTABILITA'")
            Return 0
        End If
        For i As Integer = punsch To insh1_nrosch - 2
            For j As Integer = 0 To 1
                insh1_beta(i, j) = insh1_beta(i + 1, j)
                insh1_come(i, j) = insh1_come(i + 1, j)
                insh1_lunast(i, j) = insh1_lunast(i + 1, j)
            Next
        Next
        insh1_nrosch -= 1
        Return 1
    End Function
End Module
