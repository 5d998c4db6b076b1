' Fills module-level material fields for the cls groups (a _fnd and a _pal set), the acc group and
' the acp group, under either the EC or the NTC normative. The Calcola routines take a class index
' and branch on NOR_nor. For a listed class they look up every property in the matching MideVan
' library. For the nessuno/nessuna index they keep the stored inputs and only rederive the design
' values. The Assegna routines copy a ready MideVan.NorNTC17gen18 data object into the EC or NTC
' fields chosen by their nu argument, and the trailing _fnd_ readers return a _fnd value only
' while the matching usa_fnd flag is True.
Partial Module Module1

    ''' <summary>
    ''' Rebuilds the _fnd cls fields from the index indCls; under EC the integer is used directly as
    ''' an EC class value, while under NTC it is first mapped through ConvertiIndiceClsANTC, so the
    ''' same index can denote different classes in the two branches.
    ''' </summary>
    Sub CalcolaValoriCls_fnd(ByVal indCls As Integer)
        If NOR_nor = NormativaUsata.EC Then
            Dim c As MideVan.NorEC2p1v2010.ClasseCLS
            c = indCls
            With c
                ' For the nessuno class the values already stored in the fields act as user input:
                ' fck, gammac, alfacc, E and the strain limits are left untouched and only fcd is
                ' rederived from them.
                If c = MideVan.NorEC2p1v2010.ClasseCLS.nessuno Then
                    MAT1_EC_cls_tipoCls_fnd = MideVan.NorEC2p1v2010.ClasseCLS.nessuno
                    MAT1_EC_cls_fcd_fnd = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck_fnd, MAT1_EC_cls_gammac_fnd, MAT1_EC_cls_alfacc_fnd)
                Else
                    MAT1_EC_cls_tipoCls_fnd = c
                    ' fck must be assigned first because E, both strain limits and fcd below are
                    ' all computed from it; fcd also needs gammac and alfacc, which is why it is
                    ' the last assignment.
                    MAT1_EC_cls_fck_fnd = MideVan.NorEC2p1v2010.ClsFck(c)
                    MAT1_EC_cls_descr_fnd = MideVan.NorEC2p1v2010.ClsNome(c)
                    ' These are fixed values written for every listed class, overwriting anything
                    ' stored; 25 / 10000 evaluates to 0.0025 as a Double.
                    MAT1_EC_cls_gamma_fnd = 25 / 10000
                    MAT1_EC_cls_gammac_fnd = 1.5
                    MAT1_EC_cls_E_fnd = MideVan.NorEC2p1v2010.ClsE(MAT1_EC_cls_fck_fnd)
                    MAT1_EC_cls_alfacc_fnd = MideVan.NorEC2p1v2010.ClsAlfacc()
                    MAT1_EC_cls_epsilonC2_fnd = MideVan.NorEC2p1v2010.ClsEpsc2(MAT1_EC_cls_fck_fnd)
                    MAT1_EC_cls_epsilonCu2_fnd = MideVan.NorEC2p1v2010.ClsEpscu2(MAT1_EC_cls_fck_fnd)
                    MAT1_EC_cls_fcd_fnd = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck_fnd, MAT1_EC_cls_gammac_fnd, MAT1_EC_cls_alfacc_fnd)
                End If
            End With
        Else
            Dim c As MideVan.NorNTC17gen18.ClasseCLS
            c = ConvertiIndiceClsANTC(indCls)
            With c
                ' Same rule as the EC branch: with no NTC class selected the stored NTC fields are
                ' kept and only fcd is recomputed from the current fck, gammac and alfacc.
                If c = MideVan.NorNTC17gen18.ClasseCLS.nessuno Then
                    MAT1_NTC_cls_tipoCls_fnd = MideVan.NorNTC17gen18.ClasseCLS.nessuno
                    MAT1_NTC_cls_fcd_fnd = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck_fnd, MAT1_NTC_cls_gammac_fnd, MAT1_NTC_cls_alfacc_fnd)
                Else
                    ' Stores the caller's index indCls rather than the converted value c, whereas
                    ' the EC branch stores c itself.
                    MAT1_NTC_cls_tipoCls_fnd = indCls
                    MAT1_NTC_cls_fck_fnd = MideVan.NorNTC17gen18.ClsFck(c)
                    MAT1_NTC_cls_descr_fnd = MideVan.NorNTC17gen18.ClsNome(c)
                    MAT1_NTC_cls_gamma_fnd = 25 / 10000
                    MAT1_NTC_cls_gammac_fnd = 1.5
                    ' The NTC library is called through ClsEcm and ClsEpscu where the EC branch
                    ' uses ClsE and ClsEpscu2; each is fed the fck assigned just above.
                    MAT1_NTC_cls_E_fnd = MideVan.NorNTC17gen18.ClsEcm(MAT1_NTC_cls_fck_fnd)
                    MAT1_NTC_cls_alfacc_fnd = MideVan.NorNTC17gen18.ClsAlfacc()
                    MAT1_NTC_cls_epsilonC2_fnd = MideVan.NorNTC17gen18.ClsEpsc2(MAT1_NTC_cls_fck_fnd)
                    MAT1_NTC_cls_epsilonCu2_fnd = MideVan.NorNTC17gen18.ClsEpscu(MAT1_NTC_cls_fck_fnd)
                    MAT1_NTC_cls_fcd_fnd = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck_fnd, MAT1_NTC_cls_gammac_fnd, MAT1_NTC_cls_alfacc_fnd)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same procedure as CalcolaValoriCls_fnd but writing the _pal set of cls fields, so a change
    ''' to one routine normally needs the same change in the other to keep the two sets consistent.
    ''' </summary>
    Sub CalcolaValoriCls_pal(ByVal indCls As Integer)
        If NOR_nor = NormativaUsata.EC Then
            Dim c As MideVan.NorEC2p1v2010.ClasseCLS
            c = indCls
            With c
                ' With nessuno the _pal inputs already stored are kept and only fcd is rederived
                ' from them.
                If c = MideVan.NorEC2p1v2010.ClasseCLS.nessuno Then
                    MAT1_EC_cls_tipoCls_pal = MideVan.NorEC2p1v2010.ClasseCLS.nessuno
                    MAT1_EC_cls_fcd_pal = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck_pal, MAT1_EC_cls_gammac_pal, MAT1_EC_cls_alfacc_pal)
                Else

                    MAT1_EC_cls_tipoCls_pal = c
                    MAT1_EC_cls_fck_pal = MideVan.NorEC2p1v2010.ClsFck(c)
                    MAT1_EC_cls_descr_pal = MideVan.NorEC2p1v2010.ClsNome(c)
                    MAT1_EC_cls_gamma_pal = 25 / 10000
                    MAT1_EC_cls_gammac_pal = 1.5
                    MAT1_EC_cls_E_pal = MideVan.NorEC2p1v2010.ClsE(MAT1_EC_cls_fck_pal)
                    MAT1_EC_cls_alfacc_pal = MideVan.NorEC2p1v2010.ClsAlfacc()
                    MAT1_EC_cls_epsilonC2_pal = MideVan.NorEC2p1v2010.ClsEpsc2(MAT1_EC_cls_fck_pal)
                    MAT1_EC_cls_epsilonCu2_pal = MideVan.NorEC2p1v2010.ClsEpscu2(MAT1_EC_cls_fck_pal)
                    MAT1_EC_cls_fcd_pal = MideVan.NorEC2p1v2010.ClsFcd(MAT1_EC_cls_fck_pal, MAT1_EC_cls_gammac_pal, MAT1_EC_cls_alfacc_pal)
                End If
            End With
        Else
            Dim c As MideVan.NorNTC17gen18.ClasseCLS
            c = ConvertiIndiceClsANTC(indCls)
            With c
                If c = MideVan.NorNTC17gen18.ClasseCLS.nessuno Then
                    MAT1_NTC_cls_tipoCls_pal = MideVan.NorNTC17gen18.ClasseCLS.nessuno
                    MAT1_NTC_cls_fcd_pal = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck_pal, MAT1_NTC_cls_gammac_pal, MAT1_NTC_cls_alfacc_pal)
                Else
                    MAT1_NTC_cls_tipoCls_pal = indCls
                    MAT1_NTC_cls_fck_pal = MideVan.NorNTC17gen18.ClsFck(c)
                    MAT1_NTC_cls_descr_pal = MideVan.NorNTC17gen18.ClsNome(c)
                    MAT1_NTC_cls_gamma_pal = 25 / 10000
                    MAT1_NTC_cls_gammac_pal = 1.5
                    MAT1_NTC_cls_E_pal = MideVan.NorNTC17gen18.ClsEcm(MAT1_NTC_cls_fck_pal)
                    MAT1_NTC_cls_alfacc_pal = MideVan.NorNTC17gen18.ClsAlfacc()
                    MAT1_NTC_cls_epsilonC2_pal = MideVan.NorNTC17gen18.ClsEpsc2(MAT1_NTC_cls_fck_pal)
                    MAT1_NTC_cls_epsilonCu2_pal = MideVan.NorNTC17gen18.ClsEpscu(MAT1_NTC_cls_fck_pal)
                    MAT1_NTC_cls_fcd_pal = MideVan.NorNTC17gen18.ClsFcd(MAT1_NTC_cls_fck_pal, MAT1_NTC_cls_gammac_pal, MAT1_NTC_cls_alfacc_pal)
                End If
            End With
        End If
    End Sub


    ''' <summary>
    ''' Copies a ready DatiCls object into the _fnd fields of the normative chosen by nu rather than
    ''' NOR_nor, so either set can be filled whatever the current normative; the object is of the
    ''' NTC library type in both branches.
    ''' </summary>
    Sub AssegnaValoriCls_fnd(ByVal nu As NormativaUsata, ByVal dm As MideVan.NorNTC17gen18.DatiCls)
        If nu = NormativaUsata.EC Then
            ' The EC branch writes 0 as the class index instead of converting dm.Classe, while the
            ' NTC branch maps dm.Classe back to an index with ConvertiIndiceClsDaNTC.
            MAT1_EC_cls_tipoCls_fnd = 0
            MAT1_EC_cls_fck_fnd = dm.Fck
            MAT1_EC_cls_descr_fnd = dm.Nome
            MAT1_EC_cls_gamma_fnd = dm.PesoVol
            MAT1_EC_cls_gammac_fnd = dm.Gammac
            ' fcd and E are taken as dm computes them from its own values, not rebuilt here, so
            ' they agree with dm.Gammac and dm.Alfacc rather than with the constants used in
            ' CalcolaValoriCls_fnd.
            MAT1_EC_cls_fcd_fnd = dm.Fcd()
            MAT1_EC_cls_E_fnd = dm.Ecm()
            MAT1_EC_cls_alfacc_fnd = dm.Alfacc
            MAT1_EC_cls_epsilonC2_fnd = dm.Epsc2
            MAT1_EC_cls_epsilonCu2_fnd = dm.Epscu
        Else
            MAT1_NTC_cls_tipoCls_fnd = ConvertiIndiceClsDaNTC(dm.Classe)
            MAT1_NTC_cls_fck_fnd = dm.Fck
            MAT1_NTC_cls_descr_fnd = dm.Nome
            MAT1_NTC_cls_gamma_fnd = dm.PesoVol
            MAT1_NTC_cls_gammac_fnd = dm.Gammac
            MAT1_NTC_cls_fcd_fnd = dm.Fcd()
            MAT1_NTC_cls_E_fnd = dm.Ecm()
            MAT1_NTC_cls_alfacc_fnd = dm.Alfacc
            MAT1_NTC_cls_epsilonC2_fnd = dm.Epsc2
            MAT1_NTC_cls_epsilonCu2_fnd = dm.Epscu
        End If
    End Sub


    ''' <summary>
    ''' Mirror of AssegnaValoriCls_fnd for the _pal fields, with the same choice between a fixed 0
    ''' index under EC and a converted dm.Classe under NTC.
    ''' </summary>
    Sub AssegnaValoriCls_pal(ByVal nu As NormativaUsata, ByVal dm As MideVan.NorNTC17gen18.DatiCls)
        If nu = NormativaUsata.EC Then
            MAT1_EC_cls_tipoCls_pal = 0
            MAT1_EC_cls_fck_pal = dm.Fck
            MAT1_EC_cls_descr_pal = dm.Nome
            MAT1_EC_cls_gamma_pal = dm.PesoVol
            MAT1_EC_cls_gammac_pal = dm.Gammac
            MAT1_EC_cls_fcd_pal = dm.Fcd()
            MAT1_EC_cls_E_pal = dm.Ecm()
            MAT1_EC_cls_alfacc_pal = dm.Alfacc
            MAT1_EC_cls_epsilonC2_pal = dm.Epsc2
            MAT1_EC_cls_epsilonCu2_pal = dm.Epscu
        Else
            MAT1_NTC_cls_tipoCls_pal = ConvertiIndiceClsDaNTC(dm.Classe)
            MAT1_NTC_cls_fck_pal = dm.Fck
            MAT1_NTC_cls_descr_pal = dm.Nome
            MAT1_NTC_cls_gamma_pal = dm.PesoVol
            MAT1_NTC_cls_gammac_pal = dm.Gammac
            MAT1_NTC_cls_fcd_pal = dm.Fcd()
            MAT1_NTC_cls_E_pal = dm.Ecm()
            MAT1_NTC_cls_alfacc_pal = dm.Alfacc
            MAT1_NTC_cls_epsilonC2_pal = dm.Epsc2
            MAT1_NTC_cls_epsilonCu2_pal = dm.Epscu
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the acc fields from an index. Under EC, ind is stored as tipoAcc before the branch,
    ''' so it is recorded even for nessuna. Under NTC the stored value is either the nessuna enum
    ''' value or the original ind.
    ''' </summary>
    Sub CalcolaValoriAcc(ByVal ind As Integer)

        If NOR_nor = NormativaUsata.EC Then

            Dim ca As MideVan.NorEC2p1v2010.ClasseBar
            ca = ind
            MAT1_EC_acc_tipoAcc = ind
            ' For nessuna, fyk, ftk, gammaS, E, epsilonUD and the description are kept as entered
            ' and only fyd, fud and epsilonYD are rederived. A zero gammaS or E gives an infinite
            ' or NaN Double here rather than an exception.
            If ca = MideVan.NorEC2p1v2010.ClasseBar.nessuna Then
                MAT1_EC_acc_fyd = MAT1_EC_acc_fyk / MAT1_EC_acc_gammaS
                MAT1_EC_acc_fud = MAT1_EC_acc_ftk / MAT1_EC_acc_gammaS
                ' epsilonYD is fyd / E scaled by 100 and rounded to three decimals. For example,
                ' fyk 4500 with gammaS 1.15 gives fyd ≈ 3913.04; 3913.04 / 2000000 ≈ 0.0019565,
                ' which times 100 is 0.19565 and is stored as 0.196.
                MAT1_EC_acc_epsilonYD = Math.Round(MAT1_EC_acc_fyd / MAT1_EC_acc_E * 100, 3)
            Else
                MAT1_EC_acc_descr = MideVan.NorEC2p1v2010.BarNome(ca)
                MAT1_EC_acc_E = 2000000.0
                MAT1_EC_acc_fyk = MideVan.NorEC2p1v2010.BarFyk(ca)
                ' ftk depends on the fyk assigned on the line above, so these two lines must keep
                ' this order; the factor 1.2 is passed to BarFtk together with the class.
                MAT1_EC_acc_ftk = MideVan.NorEC2p1v2010.BarFtk(MAT1_EC_acc_fyk, 1.2, ca)
                ' gammaS has to be set before fyd and fud, which divide by it, and E before
                ' epsilonYD, which divides fyd by it.
                MAT1_EC_acc_gammaS = 1.15
                MAT1_EC_acc_fyd = MAT1_EC_acc_fyk / MAT1_EC_acc_gammaS
                MAT1_EC_acc_fud = MAT1_EC_acc_ftk / MAT1_EC_acc_gammaS
                MAT1_EC_acc_epsilonUD = MideVan.NorEC2p1v2010.BarEpsud(ca)
                MAT1_EC_acc_epsilonYD = Math.Round(MAT1_EC_acc_fyd / MAT1_EC_acc_E * 100, 3)
            End If
        Else


            Dim ca As MideVan.NorNTC17gen18.ClasseBar
            ' The NTC branch converts the shared index through ConvertiIndiceBarreANTC before
            ' comparing it with nessuna.
            ca = ConvertiIndiceBarreANTC(ind)
            If ca = MideVan.NorNTC17gen18.ClasseBar.nessuna Then
                MAT1_NTC_acc_tipoAcc = MideVan.NorNTC17gen18.ClasseBar.nessuna
                MAT1_NTC_acc_fyd = MAT1_NTC_acc_fyk / MAT1_NTC_acc_gammaS
                MAT1_NTC_acc_fud = MAT1_NTC_acc_ftk / MAT1_NTC_acc_gammaS
                MAT1_NTC_acc_epsilonYD = Math.Round(MAT1_NTC_acc_fyd / MAT1_NTC_acc_E * 100, 3)
            Else
                ' Stores the caller's index ind, not the converted class ca, matching what the EC
                ' branch does.
                MAT1_NTC_acc_tipoAcc = ind
                MAT1_NTC_acc_descr = MideVan.NorNTC17gen18.BarNome(ca)
                MAT1_NTC_acc_E = 2000000.0
                MAT1_NTC_acc_fyk = MideVan.NorNTC17gen18.BarFyk(ca)
                MAT1_NTC_acc_ftk = MideVan.NorNTC17gen18.BarFtk(MAT1_NTC_acc_fyk, 1.2, ca)
                MAT1_NTC_acc_gammaS = 1.15
                MAT1_NTC_acc_fyd = MAT1_NTC_acc_fyk / MAT1_NTC_acc_gammaS
                MAT1_NTC_acc_fud = MAT1_NTC_acc_ftk / MAT1_NTC_acc_gammaS
                MAT1_NTC_acc_epsilonUD = MideVan.NorNTC17gen18.BarEpsud(ca)
                MAT1_NTC_acc_epsilonYD = Math.Round(MAT1_NTC_acc_fyd / MAT1_NTC_acc_E * 100, 3)

            End If

        End If



    End Sub

    ''' <summary>
    ''' Copies a DatiBar object into the EC or NTC acc fields chosen by nu. Under EC the index is
    ''' fixed at 0, and under NTC dm.Classe is mapped back with ConvertiIndiceBarreDaNTC. The design
    ''' strengths are taken from dm.Fyd and dm.Ftd rather than divided here.
    ''' </summary>
    Sub AssegnaValoriAcc(ByVal nu As NormativaUsata, ByVal dm As MideVan.NorNTC17gen18.DatiBar)
        If nu = NormativaUsata.EC Then
            MAT1_EC_acc_tipoAcc = 0
            MAT1_EC_acc_descr = dm.Nome
            MAT1_EC_acc_E = dm.Es
            MAT1_EC_acc_fyk = dm.Fyk
            MAT1_EC_acc_ftk = dm.Ftk()
            MAT1_EC_acc_gammaS = dm.Gammas
            ' Only rounding to three decimals is applied to the value returned by dm.Epsyd; no
            ' factor of 100 is applied in this routine.
            MAT1_EC_acc_epsilonYD = Math.Round(dm.Epsyd(), 3)
            MAT1_EC_acc_epsilonUD = dm.Epsud()
            MAT1_EC_acc_fyd = dm.Fyd()
            MAT1_EC_acc_fud = dm.Ftd()
        Else
            MAT1_NTC_acc_tipoAcc = ConvertiIndiceBarreDaNTC(dm.Classe)
            MAT1_NTC_acc_descr = dm.Nome
            MAT1_NTC_acc_E = dm.Es
            MAT1_NTC_acc_fyk = dm.Fyk
            MAT1_NTC_acc_ftk = dm.Ftk()
            MAT1_NTC_acc_gammaS = dm.Gammas
            MAT1_NTC_acc_epsilonYD = Math.Round(dm.Epsyd(), 3)
            MAT1_NTC_acc_epsilonUD = dm.Epsud()
            MAT1_NTC_acc_fyd = dm.Fyd()
            MAT1_NTC_acc_fud = dm.Ftd()

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the acp fields. Each class carries two thickness bands, s40mm and s80mm, and for
    ''' each band it stores a fy and an ft value plus design values obtained by dividing them by
    ''' gammaM0.
    ''' </summary>
    Sub CalcolaValoriAcp(ByVal ind As Integer)

        If NOR_nor = NormativaUsata.EC Then
            Dim ca As MideVan.NorEC3p1v2009.ClasseAcc
            ca = ind
            MAT1_EC_acp_tipoAcc = ind
            ' For nessuno, the stored fy40, ft40, fy80, ft80, gammaM0, E and description are kept
            ' and only the four design values are recomputed from them.
            If ca = MideVan.NorEC3p1v2009.ClasseAcc.nessuno Then
                MAT1_EC_acp_fyd40 = MAT1_EC_acp_fy40 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_ftd40 = MAT1_EC_acp_ft40 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_fyd80 = MAT1_EC_acp_fy80 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_ftd80 = MAT1_EC_acp_ft80 / MAT1_EC_acp_gammaM0
            Else
                MAT1_EC_acp_descr = MideVan.NorEC3p1v2009.AccNome(ca)
                MAT1_EC_acp_E = 2000000.0
                MAT1_EC_acp_fy40 = MideVan.NorEC3p1v2009.AccFyk(ca, MideVan.NorEC3p1v2009.SpessoreProfiloAcc.s40mm)
                MAT1_EC_acp_ft40 = MideVan.NorEC3p1v2009.AccFtk(ca, MideVan.NorEC3p1v2009.SpessoreProfiloAcc.s40mm)
                MAT1_EC_acp_fy80 = MideVan.NorEC3p1v2009.AccFyk(ca, MideVan.NorEC3p1v2009.SpessoreProfiloAcc.s80mm)
                MAT1_EC_acp_ft80 = MideVan.NorEC3p1v2009.AccFtk(ca, MideVan.NorEC3p1v2009.SpessoreProfiloAcc.s80mm)
                ' With gammaM0 at 1.0 under EC the design values equal the looked-up ones; for
                ' example, fy40 = 3550 gives fyd40 = 3550.
                MAT1_EC_acp_gammaM0 = 1.0
                MAT1_EC_acp_fyd40 = MAT1_EC_acp_fy40 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_ftd40 = MAT1_EC_acp_ft40 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_fyd80 = MAT1_EC_acp_fy80 / MAT1_EC_acp_gammaM0
                MAT1_EC_acp_ftd80 = MAT1_EC_acp_ft80 / MAT1_EC_acp_gammaM0

            End If

        Else
            Dim ca As MideVan.NorNTC17gen18.ClasseAcc
            ca = ConvertiIndiceAcciaioANTC(ind)
            ' The NTC path converts the index through ConvertiIndiceAcciaioANTC, so its nessuno
            ' test can differ from the EC test on the same integer.
            If ca = MideVan.NorNTC17gen18.ClasseAcc.nessuno Then

                MAT1_NTC_acp_tipoAcc = MideVan.NorNTC17gen18.ClasseAcc.nessuno
                MAT1_NTC_acp_fyd40 = MAT1_NTC_acp_fy40 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_ftd40 = MAT1_NTC_acp_ft40 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_fyd80 = MAT1_NTC_acp_fy80 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_ftd80 = MAT1_NTC_acp_ft80 / MAT1_NTC_acp_gammaM0

            Else
                MAT1_NTC_acp_tipoAcc = ind
                MAT1_NTC_acp_descr = MideVan.NorNTC17gen18.AccNome(ca)
                MAT1_NTC_acp_E = 2000000.0
                MAT1_NTC_acp_fy40 = MideVan.NorNTC17gen18.AccFyk(ca, MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
                MAT1_NTC_acp_ft40 = MideVan.NorNTC17gen18.AccFtk(ca, MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
                MAT1_NTC_acp_fy80 = MideVan.NorNTC17gen18.AccFyk(ca, MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)
                MAT1_NTC_acp_ft80 = MideVan.NorNTC17gen18.AccFtk(ca, MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)
                ' Under NTC the divisor is 1.05; for example, fy40 = 3550 gives fyd40 = 3550 /
                ' 1.05 ≈ 3380.95. It must be set before the four divisions that follow.
                MAT1_NTC_acp_gammaM0 = 1.05
                MAT1_NTC_acp_fyd40 = MAT1_NTC_acp_fy40 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_ftd40 = MAT1_NTC_acp_ft40 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_fyd80 = MAT1_NTC_acp_fy80 / MAT1_NTC_acp_gammaM0
                MAT1_NTC_acp_ftd80 = MAT1_NTC_acp_ft80 / MAT1_NTC_acp_gammaM0

            End If


        End If

    End Sub

    ''' <summary>
    ''' Copies a DatiAcc object into the acp fields chosen by nu; both branches pass the NTC
    ''' library's thickness and TipoGammaAcc.M0 enums to dm.
    ''' </summary>
    Sub AssegnaValoriAcp(ByVal nu As NormativaUsata, ByVal dm As MideVan.NorNTC17gen18.DatiAcc)
        If nu = NormativaUsata.EC Then
            MAT1_EC_acp_tipoAcc = 0
            MAT1_EC_acp_descr = dm.Nome
            MAT1_EC_acp_E = dm.E
            MAT1_EC_acp_fy40 = dm.Fyk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
            MAT1_EC_acp_ft40 = dm.Ftk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
            MAT1_EC_acp_fy80 = dm.Fyk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)
            MAT1_EC_acp_ft80 = dm.Ftk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)

            ' The design values come from dm for the M0 factor, so assigning gammaM0 after them,
            ' as done below, does not affect them.
            MAT1_EC_acp_fyd40 = dm.Fyd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_EC_acp_ftd40 = dm.Ftd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_EC_acp_fyd80 = dm.Fyd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_EC_acp_ftd80 = dm.Ftd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_EC_acp_gammaM0 = dm.GammaM0

        Else


            ' Under NTC the class index is recovered from dm.Classe through
            ' ConvertiIndiceAcciaioDaNTC; the EC branch above writes a fixed 0 instead.
            MAT1_NTC_acp_tipoAcc = ConvertiIndiceAcciaioDaNTC(dm.Classe)
            MAT1_NTC_acp_descr = dm.Nome
            MAT1_NTC_acp_E = dm.E
            MAT1_NTC_acp_fy40 = dm.Fyk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
            MAT1_NTC_acp_ft40 = dm.Ftk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm)
            MAT1_NTC_acp_fy80 = dm.Fyk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)
            MAT1_NTC_acp_ft80 = dm.Ftk(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm)

            MAT1_NTC_acp_fyd40 = dm.Fyd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_NTC_acp_ftd40 = dm.Ftd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s40mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_NTC_acp_fyd80 = dm.Fyd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_NTC_acp_ftd80 = dm.Ftd(MideVan.NorNTC17gen18.SpessoreProfiloAcc.s80mm, MideVan.NorNTC17gen18.TipoGammaAcc.M0)
            MAT1_NTC_acp_gammaM0 = dm.GammaM0

        End If
    End Sub

    ''' <summary>
    ''' Each reader below follows one rule: while the matching usa_fnd flag is True it returns the
    ''' _fnd field, otherwise the plain cls field, so the flag must be set before reading.
    ''' </summary>
    Function MAT1_NTC_cls_tipoCls_fnd_() As Integer
        If MAT1_NTC_cls_usa_fnd = True Then
            Return MAT1_NTC_cls_tipoCls_fnd
        Else
            Return MAT1_NTC_cls_tipoCls
        End If
    End Function
    Function MAT1_EC_cls_tipoCls_fnd_() As Integer
        If MAT1_EC_cls_usa_fnd = True Then
            Return MAT1_EC_cls_tipoCls_fnd
        Else
            Return MAT1_EC_cls_tipoCls
        End If
    End Function
    Function MAT1_NTC_cls_fck_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd = True Then
            Return MAT1_NTC_cls_fck_fnd
        Else
            Return MAT1_NTC_cls_fck
        End If
    End Function
    ''' <summary>
    ''' Returns the _fnd fck, which CalcolaValoriCls_fnd looks up for a listed class or leaves as
    ''' stored for nessuno, or the base fck when the flag is off.
    ''' </summary>
    Function MAT1_EC_cls_fck_fnd_() As Double
        If MAT1_EC_cls_usa_fnd = True Then
            Return MAT1_EC_cls_fck_fnd
        Else
            Return MAT1_EC_cls_fck
        End If
    End Function
    Function MAT1_NTC_cls_descr_fnd_() As String
        If MAT1_NTC_cls_usa_fnd = True Then
            Return MAT1_NTC_cls_descr_fnd
        Else
            Return MAT1_NTC_cls_descr
        End If

    End Function
    Function MAT1_EC_cls_descr_fnd_() As String
        If MAT1_EC_cls_usa_fnd = True Then
            Return MAT1_EC_cls_descr_fnd
        Else
            Return MAT1_EC_cls_descr
        End If
    End Function
    ''' <summary>
    ''' Returns the _fnd gamma, which CalcolaValoriCls_fnd sets to 0.0025 for any listed class and
    ''' AssegnaValoriCls_fnd takes from dm.PesoVol, or the base gamma when usa_fnd is off.
    ''' </summary>
    Function MAT1_NTC_cls_gamma_fnd_() As Double
        If MAT1_NTC_cls_usa_fnd = True Then
            Return MAT1_NTC_cls_gamma_fnd
        Else
            Return MAT1_NTC_cls_gamma
        End If
    End Function
    Function MAT1_EC_cls_gamma_fnd_() As Double
        If MAT1_EC_cls_usa_fnd = True Then
            Return MAT1_EC_cls_gamma_fnd
        Else
            Return MAT1_EC_cls_gamma
        End If
    End Function
End Module
