' Builds the finite element model in f2d: fe3_InserisciPunti creates the nodes and
' fe3_InserisciAste then joins them with elements (aste). Nodes are placed for each concio along
' the elevation, for the foundation base, for pile heads and bases, and for tendon ends. Each node
' carries a tag string such as "|concio=2|sup|" or "|fondaz=dx0|", and its index is stored in
' arrays such as FEM_pSup, FEM_pInf, FEM_pFc, FEM_pPal and FEM_pTir. Each node group is sorted,
' densified to a maximum spacing and sorted again, so that consecutive indices are geometric
' neighbours. fe3_InserisciAste reads those tags and index arrays, so fe3_InserisciPunti has to
' run first.
Imports MideVan
Imports MideVan2
Imports MideVan2.FemUtl
Imports MideVan03
Imports p_leggi3D


Partial Module FemLocale




    ''' <summary>
    ''' Connects the nodes in this order: concio chain, foundation chain, a rigid fusto-foundation
    ''' link, tendons, then piles. After every AggiungiAsta call, ritorno = 0 makes the method
    ''' return at once, and the elements already added stay in f2d.
    ''' </summary>
    Public Sub fe3_InserisciAste(ByRef ritorno As Int32)
        Dim AreaSez As Double
        Dim JbaseSez As Double
        Dim i As Int32
        Dim j As Int32
        Dim Jbase As Double
        Dim EA As Double
        Dim tipoAsta As String
        Dim nc As Int32
        Dim itir As Int32
        Dim LunTir As Double
        Dim TirEA As Double
        Dim InfoAsta As String = ""
        Dim InfoPuntoIni As String = ""
        Dim InfoPuntoFin As String = ""
        Dim InfoConcio As String = ""
        Dim zi As Double
        Dim zf As Double
        Dim zm As Double
        Dim nTir As Int32
        Dim NestreAsta As Int32
        Dim ip1, ip2 As Int32
        Dim dummy As Double
        Dim ip As Int32
        Dim jp As Int32
        Dim EApalo As Double


        Dim ninfoN1 As String = ""
        Dim ninfoN2 As String = ""
        Dim nConc As Int32

        ' rett comes from fe3_ModElFusto_ and is passed to the concio and pile elements; the
        ' foundation elements use rett2 from fe3_ModElFond_.
        Dim rett = fe3_ModElFusto_()

        ' Conci
        For i = 1 To f2d.fem_nnod
            ' Links node i to node i+1 only when both carry a "concio" tag, which depends on the
            ' concio sort leaving each concio's nodes in consecutive indices, top to bottom.
            ' InfoConcio receives the concio number of node i.
            If EstraiStringaDaTesto(f2d.fem_InfoNod(i), "concio", InfoConcio, "=") And EstraiStringaDaTesto(f2d.fem_InfoNod(i + 1), "concio", "", "=") Then
                zm = (f2d.fem_nod(i, 1) + f2d.fem_nod(i + 1, 1)) / 2.0#
                Call AreaJbSezElv_daZ(zm, AreaSez, JbaseSez)
                ' A section with almost zero area at the midpoint depth gets 3000 for both area
                ' and inertia, so the element never has zero stiffness.
                If AreaSez < 0.000001 Then
                    AreaSez = 3000
                    JbaseSez = 3000
                End If
                nConc = CInt(InfoConcio)
                ' The rigid branch applies only to the element that starts at the bottom node of
                ' concio nConc, and only when that node is a different node from the top of concio
                ' nConc+1.
                If FEM_pInf(nConc) = i AndAlso FEM_pInf(nConc) <> FEM_pSup(nConc + 1) Then
                    ' nodi inferiori concio allineati a seguire dello stesso concio
                    ' con eccezione del primo allineamento che non può collegare gli inferiori del concio 1
                    ' con i superiori del concio 2, che sarebbe in conflitto col fatto che il concio 1 ha spessore infinito.
                    AggiungiAsta(f2d, i, i + 1, Jinfinito, Ainfinito, rett, ritorno, "|tipo=GiunzioneConci|concio=" & InfoConcio & "|")
                    If ritorno = 0 Then Return
                Else
                    AggiungiAsta(f2d, i, i + 1, JbaseSez, AreaSez, rett, ritorno, "|tipo=concio|concio=" & InfoConcio & "|")
                    If ritorno = 0 Then Return
                End If
            End If
        Next i

        '-------------------------------------------------------------------------------
        '-------Fondazione-verso-Fusto-------------------------------------------------

        Dim rett2 = fe3_ModElFond_()

        For i = 1 To f2d.fem_nnod
            ' Each foundation node is joined to the next foundation node by index, which after
            ' fe3_OrdinaPuntiFondaz is its right-hand neighbour along x.
            If EstraiStringaDaTesto(f2d.fem_InfoNod(i), "fondaz", "", "=") Then
                For j = i + 1 To f2d.fem_nnod
                    If EstraiStringaDaTesto(f2d.fem_InfoNod(j), "fondaz", "", "=") Then
                        zm = (f2d.fem_nod(i, 0) + f2d.fem_nod(j, 0)) / 2.0#
                        Call AreaJbSezFond_daX(zm, AreaSez, JbaseSez)
                        ' nodi fondazione attaccati al nodo di base del fusto sono
                        ' collegamenti della fondazione col fusto che non possono essere
                        ' gestiti come tipo "fondazione" per non dare il peso
                        If f2d.fem_nod(i, 0) >= f2d.fem_nod(FEM_pFsx0, 0) And f2d.fem_nod(j, 0) <= f2d.fem_nod(FEM_pFdx0, 0) Then
                            tipoAsta = "|tipo=GiunzioneFondazFusto|AreaSezione=" & CStr(AreaSez) & "|"
                            AreaSez = Ainfinito
                            JbaseSez = Jinfinito
                        Else
                            tipoAsta = "|tipo=fondaz|"
                        End If
                        AggiungiAsta(f2d, i, j, JbaseSez, AreaSez, rett2, ritorno, tipoAsta)
                        If ritorno = 0 Then Return
                        ' Exit For stops after the first later foundation node, so the foundation
                        ' forms a single chain and not all pairs.
                        Exit For
                    End If
                Next j
            End If
        Next i

        '------------------------------------------------------------------------------
        '----giunzione-fusto-fondazione-----------------------------------------------
        AggiungiAsta(f2d, FEM_pInf(ESG1_elev_conc_num - 1), FEM_pFc, Jinfinito, Ainfinito, rett2, ritorno, "|tipo=GiunzioneFustoFondaz|")
        If ritorno = 0 Then Return
        '------------------------------------------------------------------------------

        ' Tiranti
        If ESG1_tirt_si Then
            EApalo = 0.0#
            ' The tendon modulus follows the code in use: the EC value for NormativaUsata.EC, the
            ' NTC value otherwise.
            If NOR_nor = NormativaUsata.EC Then
                EApalo = MAT1_EC_tirt_E
            Else
                EApalo = MAT1_NTC_tirt_E
            End If
            For itir = 0 To ESG1_tirt_num - 1
                Jbase = 1.0#
                ' Area is spread over the spacing between tendons: for example, area 0.001,
                ' ESG1_intmod_val 1 and spacing 2 give 0.0005. Inertia is fixed at 1.
                AreaSez = ESG1_tirt_Area(itir) * ESG1_intmod_val / ESG1_tirt_dst_T(itir)
                ' EApalo is passed in the position where the other calls pass the element model
                ' rett or rett2.
                AggiungiAsta(f2d, FEM_pTir(itir), FEM_pTi2(itir), Jbase, AreaSez, EApalo, ritorno, "|Tirante=" & itir.ToString & "|")
                If ritorno = 0 Then Return
                ' The pretension becomes an imposed strain on the element just added (index
                ' fem_nast): -PreT/(E·A), using the tendon's own area and not the scaled one. For
                ' example, PreT 150, E 2.1e8 and area 1e-4 give about -0.00714.
                f2d.fem_lamimp(f2d.fem_nast) = -ESG1_tirt_PreT(itir) / (EApalo * ESG1_tirt_Area(itir))
            Next itir
        End If

        ' Pali
        If ESG1_pali_si Then
            ' Pile elements are built only in pile mode 2, the only mode in which
            ' fe3_InserisciPunti creates pile base and intermediate nodes.
            If FEM_temp_pali_mod = 2 Then
                For nc = 0 To ESG1_pali_num - 1
                    dummy = 0
                    For i = 2 To f2d.fem_nnod
                        ' The head node also has a "palo=" tag, so it is skipped as an end node
                        ' and reached only as the start of a chain.
                        If i <> FEM_pPal(nc) Then
                            ip = fe3_PuntPaloDaInfo_(f2d.fem_InfoNod(i))
                            If ip >= 0 Then
                                If ip = nc Then
                                    jp = fe3_PuntPaloDaInfo_(f2d.fem_InfoNod(i - 1))
                                    ' A node whose predecessor belongs to another pile, or to
                                    ' none, starts the pile and hangs from the pile head
                                    ' FEM_pPal(nc); otherwise it links to node i-1.
                                    If jp <> ip Then
                                        jp = FEM_pPal(nc)
                                    Else
                                        jp = i - 1
                                    End If
                                    ip = i
                                    zm = (f2d.fem_nod(ip, 1) + f2d.fem_nod(jp, 1)) / 2.0#
                                    Call AreaJbSezPal_daZ(nc, zm, AreaSez, JbaseSez, dummy)
                                    ' Area and inertia are divided by the pile spacing and
                                    ' multiplied by ESG1_intmod_val, the same scaling the tendons
                                    ' use.
                                    AreaSez = AreaSez * ESG1_intmod_val / ESG1_pali_dst_P(nc)
                                    JbaseSez = JbaseSez * ESG1_intmod_val / ESG1_pali_dst_P(nc)
                                    If AreaSez < 0.000001 Then
                                        AreaSez = 3000
                                        JbaseSez = 3000
                                    End If
                                    AggiungiAsta(f2d, jp, ip, JbaseSez, AreaSez, rett, ritorno, "|tipo=palo|palo=" & nc.ToString & "|")
                                    If ritorno = 0 Then Return
                                End If
                            End If
                        End If
                    Next i
                Next nc
            End If
        End If

    End Sub

    ' alloca e trova /assegna i punti
    Public Sub fe3_InserisciPunti(ByRef ritorno As Int32)
        ' Fills f2d with every node and records key indices in the FEM_p* arrays. ritorno is set
        ' to 1 and nothing below changes it.
        Dim nnod As Int32
        Dim PtoTra As MideVan.G2dPunto
        Dim ptoi As MideVan.G2dPunto
        Dim PtoFondaz As MideVan.G2dPunto
        Dim PtoFondSx0 As MideVan.G2dPunto = Nothing
        Dim PtoFondDx1 As MideVan.G2dPunto = Nothing
        Dim PtoFondDx0 As MideVan.G2dPunto = Nothing
        Dim ip As Int32
        Dim jp As Int32
        Dim PtoTes As MideVan.G2dPunto
        Dim pt1 As MideVan.G2dPunto
        Dim pt2 As MideVan.G2dPunto
        Dim PtoIntersca As MideVan.G2dPunto
        Dim VetGiu As MideVan.G2dVettore
        Dim D As Double
        Dim ic As Int32
        Dim iv As Int32
        Dim yi As Double
        Dim yf As Double
        Dim z1 As Double
        Dim z2 As Double
        Dim PtoVink As MideVan.G2dPunto
        Dim it As Int32
        Dim PtoTira As MideVan.G2dPunto
        Dim nCS As Int32
        Dim Pto As MideVan.G2dPunto
        Dim nsc As Int32
        Dim ptc As MideVan.G2dPunto
        Dim dx2 As Double
        Dim ss As Double
        Dim ip2 As Int32
        Dim id As Int32
        Dim ipal As Int32
        Dim ptb As MideVan.G2dPunto
        Dim ii As Int32
        Dim dx As Double
        Dim ip1 As Int32
        Dim TanAl As Double
        Dim Pto2 As MideVan.G2dPunto
        Dim Pto1 As MideVan.G2dPunto
        Dim uvet As MideVan.G2dVettore
        Dim itir As Int32

        nnod = 0
        Dim versx As New MideVan.G2dVettore(1, 0)
        Dim versy As New MideVan.G2dVettore(0, 1)

        Dim vApp As New G2dVettore

        ritorno = 1

        ' assegna i punti del concio superiore e del concio inferiore .

        Dim zsup As Double
        Dim zinf As Double
        For ic = 0 To ESG1_elev_conc_num - 1

            ip2 = ESG1_elev_punSez_sup(ic)
            ip1 = ESG1_elev_punSez_inf(ic)

            ' zinf is where concio ic starts and zsup is where it ends, read from
            ' ESG1_elev_conc_h; the first concio starts at 0.
            If ic = 0 Then
                zinf = 0
            Else
                zinf = ESG1_elev_conc_h(ic - 1)
            End If
            zsup = ESG1_elev_conc_h(ic)

            ' Depth is stored as negative y, so the "sup" node (ptc, at -zinf) lies above the
            ' "inf" node (ptb, at -zsup). x is offset by the section's ybaG and by co3_delta_x_.
            ptc = New G2dPunto(-se2_ybaG(ip2) + co3_delta_x_(ic, 0), -zinf)
            ptb = New MideVan.G2dPunto(-se2_ybaG(ip1) + co3_delta_x_(ic, 1), -zsup)
            FEM_pSup(ic) = AggiungiNodo_(f2d, ptc.x, ptc.y, "|concio=" & ic.ToString & "|sup|", 1)
            FEM_pInf(ic) = AggiungiNodo_(f2d, ptb.x, ptb.y, "|concio=" & ic.ToString & "|inf|", 1)

            ' vincoli esterni
            If VINC1_Si Then
                For iv = 0 To VINC1_num - 1
                    ' The interval is half-open, from just below ptc.y down to ptb.y inclusive, so
                    ' a level that falls exactly on a concio boundary is assigned once, to the
                    ' upper concio.
                    If VINC1_quota(iv) <= ptc.y And VINC1_quota(iv) > ptb.y Then
                        PtoVink = New MideVan.G2dPunto
                        PtoVink.y = VINC1_quota(iv)
                        ' x is interpolated along the concio axis. For example, ptc=(0,0),
                        ' ptb=(0.5,-4) and level -1 give x = 0.5·(-1)/(-4) = 0.125.
                        PtoVink.x = ptc.x + ((ptb.x - ptc.x) * (PtoVink.y - ptc.y) / (ptb.y - ptc.y))
                        FEM_pVin(iv) = AggiungiNodo_(f2d, PtoVink.x, PtoVink.y, "|concio=" & ic.ToString & "|vin=" & iv.ToString & "|", 1)
                    End If
                Next iv
            End If

            ' tiranti iniziali
            If ESG1_tirt_si Then
                For it = 0 To ESG1_tirt_num - 1
                    If ESG1_tirt_z(it) <= ptc.y And ESG1_tirt_z(it) > ptb.y Then
                        PtoTira = New MideVan.G2dPunto
                        PtoTira.y = ESG1_tirt_z(it)
                        PtoTira.x = ptc.x + ((ptb.x - ptc.x) * (PtoTira.y - ptc.y) / (ptb.y - ptc.y))
                        FEM_pTir(it) = AggiungiNodo_(f2d, PtoTira.x, PtoTira.y, "|concio=" & ic.ToString & "|TiranteIni=" & it.ToString & "|", 1)
                    End If
                Next it
            End If


            ' carici puntuali orizzontali
            If CAR1_Spun_si Then
                For nCS = 0 To CAR1_Spun_num - 1
                    If CAR1_Spun_x_tipo(nCS) = 0 Then
                        ' Type 0 loads act on the fusto, and their X is a depth, so it is negated
                        ' before the y range test.
                        If -CAR1_Spun_X(nCS) <= ptc.y And -CAR1_Spun_X(nCS) > ptb.y Then
                            Pto = New MideVan.G2dPunto
                            Pto.y = -CAR1_Spun_X(nCS)
                            Pto.x = ptc.x + ((ptb.x - ptc.x) * (Pto.y - ptc.y) / (ptb.y - ptc.y))
                            FEM_pCsc(nCS) = AggiungiNodo_(f2d, Pto.x, Pto.y, "|concio=" & ic.ToString & "|CarStrPun=" & nCS.ToString & "|", 1)
                        End If
                    End If
                Next nCS
            End If


            ' Sorting first makes each pair of consecutive nodes a real segment for densifying.
            ' The second sort puts the nodes added at the end into their y position.
            fe3_OrdinaPuntiConcio(ic)
            fe3_InfittisciPuntiConcio(ic)
            fe3_OrdinaPuntiConcio(ic)

        Next ic


        ' punti fondazione
        nnod = f2d.fem_nnod
        PtoFondSx0 = New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
        PtoFondDx0 = New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        VetGiu = New MideVan.G2dVettore(PtoFondSx0, PtoFondDx0)
        ' After the concio sorts, the last index in f2d holds the lowest node of the last concio.
        PtoFondDx1 = New MideVan.G2dPunto(f2d.fem_nod(f2d.fem_nnod, 0), f2d.fem_nod(f2d.fem_nnod, 1))
        ' The base line runs from cp2 point 3 to cp2 point 2. Vertical lines through cp2 point 6,
        ' cp2 point 0 and the last fusto node meet it at sx0, dx0 and the central node.
        Call MideVan.G2d.IntersecaRette(PtoFondSx0, VetGiu, New MideVan.G2dPunto(cp2_cx(6, 0), cp2_cz(6, 0)), versy, PtoIntersca)
        Call MideVan.G2d.IntersecaRette(PtoFondSx0, VetGiu, New MideVan.G2dPunto(cp2_cx(0, 0), cp2_cz(0, 0)), versy, ptoi)
        Call MideVan.G2d.IntersecaRette(PtoFondSx0, VetGiu, PtoFondDx1, versy, PtoFondaz)
        FEM_pFc = AggiungiNodo_(f2d, PtoFondaz.x, PtoFondaz.y, "|fondaz=centrale|", 1)
        FEM_pFdx0 = AggiungiNodo_(f2d, ptoi.x, ptoi.y, "|fondaz=dx0|", 1)
        ' dx1 and sx1 are the two end points of the base line itself.
        FEM_pFdx1 = AggiungiNodo_(f2d, PtoFondDx0.x, PtoFondDx0.y, "|fondaz=dx1|", 1)
        FEM_pFsx0 = AggiungiNodo_(f2d, PtoIntersca.x, PtoIntersca.y, "|fondaz=sx0|", 1)
        FEM_pFsx1 = AggiungiNodo_(f2d, PtoFondSx0.x, PtoFondSx0.y, "|fondaz=sx1|", 1)

        ' punti teste pali
        If ESG1_pali_si Then
            For ipal = 0 To ESG1_pali_num - 1
                ptb = PuntoTestaPalo(ipal)
                ' Pile heads carry the "fondaz" tag, so they join the foundation sort,
                ' densification and chain.
                FEM_pPal(ipal) = AggiungiNodo_(f2d, ptb.x, ptb.y, "|fondaz=palo|fustopal=testa|palo=" & ipal.ToString & "|", 1)
            Next ipal
        End If



        ' punto dentini
        If ESG1_dent_si Then
        End If


        ' carichi puntuali strutturali orizzontali in fondazione
        If CAR1_Spun_si Then
            For nCS = 0 To CAR1_Spun_num - 1
                If CAR1_Spun_x_tipo(nCS) = 1 Then
                    Pto1 = New MideVan.G2dPunto
                    ' Type 1 loads are placed at distance X to the left of the dx1 end and type 2
                    ' loads at distance X to the right of the sx1 end. In both cases y is
                    ' interpolated on the base line.
                    Pto1.x = PtoFondDx0.x - CAR1_Spun_X(nCS)
                    Pto1.y = PtoFondSx0.y + ((PtoFondDx0.y - PtoFondSx0.y) * (Pto1.x - PtoFondSx0.x) / (PtoFondDx0.x - PtoFondSx0.x))
                    FEM_pCsc(nCS) = AggiungiNodo_(f2d, Pto1.x, Pto1.y, "|fondaz=carstrpun|CarStrPun=" & nCS.ToString & "|", 1)
                ElseIf CAR1_Spun_x_tipo(nCS) = 2 Then
                    Pto2 = New MideVan.G2dPunto
                    Pto2.x = PtoFondSx0.x + CAR1_Spun_X(nCS)
                    Pto2.y = PtoFondSx0.y + ((PtoFondDx0.y - PtoFondSx0.y) * (Pto2.x - PtoFondSx0.x) / (PtoFondDx0.x - PtoFondSx0.x))
                    FEM_pCsc(nCS) = AggiungiNodo_(f2d, Pto2.x, Pto2.y, "|fondaz=carstrpun|CarStrPun=" & nCS.ToString & "|", 1)
                End If
            Next nCS
        End If

        fe3_OrdinaPuntiFondaz()
        fe3_InfittisciPuntiFondaz()
        fe3_OrdinaPuntiFondaz()


        ' In any other pile mode, base indices are set to -1 and no base or intermediate pile
        ' nodes are created.
        If FEM_temp_pali_mod = 2 Then
            ' punti base pali
            If ESG1_pali_si Then
                For ipal = 0 To ESG1_pali_num - 1
                    ptb = PuntoBasePalo(ipal)
                    FEM_pPab(ipal) = AggiungiNodo_(f2d, ptb.x, ptb.y, "|fustopal=base|palo=" & ipal.ToString & "|", 1)
                    ' punti intermedi pali
                    fe3_OrdinaPuntiPalo(ipal)
                    fe3_InfittisciPuntiPalo(ipal)
                    fe3_OrdinaPuntiPalo(ipal)
                Next ipal
            End If
        Else
            For ipal = 0 To ESG1_pali_num - 1
                FEM_pPab(ipal) = -1
            Next ipal
        End If


        ' Tirante punto finale posizionamento automatico per posizionamento automatico dopo lo scavo
        ' e anche per "smascheramento" carichi terreno
        If ESG1_tirt_si Then
            For itir = 0 To ESG1_tirt_num - 1
                PtoTra = New MideVan.G2dPunto
                TanAl = 1.0#
                ' The slope comes from a global parameter given in percent: parameter 23 when
                ' there is no pretension, parameter 22 otherwise. For example, 20 becomes 0.2.
                If ESG1_tirt_PreT(itir) <= 0 Then
                    TanAl = g_dp.ParGlo(0).ParDouble(23) / 100.0#
                Else
                    TanAl = g_dp.ParGlo(0).ParDouble(22) / 100.0#
                End If
                PtoTra = Pfinaletirante_(itir, TanAl)
                ' The end node is tagged only with TiranteFin, so the concio, foundation and pile
                ' scans ignore it.
                FEM_pTi2(itir) = AggiungiNodo_(f2d, PtoTra.x, PtoTra.y, "|TiranteFin=" & itir.ToString & "|", 1)

            Next itir
        End If


    End Sub

    ''' <summary>
    ''' Adds evenly spaced nodes between consecutive nodes of concio ic wherever they are further
    ''' apart than the elevation spacing (global parameter 20).
    ''' </summary>
    Private Sub fe3_InfittisciPuntiConcio(ByVal ic As Int32)

        Dim n1 As Int32
        Dim n2 As Int32
        Dim ns As Int32
        Dim Dp As Int32
        Dim p1 As Int32
        Dim j As Int32
        Dim Xi As Double
        Dim dx As Double
        Dim Ds As Double
        Dim nsd As Int32
        Dim Pto1 As MideVan.G2dPunto
        Dim Pto2 As MideVan.G2dPunto
        Dim Xlo As Double
        Dim Ylo As Double
        Dim lung As Single
        Dim passo As Double

        FEM_G_pc_passo_elv = g_dp.ParGlo(0).ParDouble(20)
        passo = FEM_G_pc_passo_elv

        n1 = f2d.fem_nnod
        ' n1 is fixed before the loop, so nodes appended here are never visited again in this
        ' pass.
        For nsd = 1 To n1
            If fe3_NodoDentroConcio_(ic, nsd) = 1 Then
                For Dp = nsd + 1 To n1
                    If fe3_NodoDentroConcio_(ic, Dp) = 1 Then
                        Pto1 = New MideVan.G2dPunto(f2d.fem_nod(nsd, 0), f2d.fem_nod(nsd, 1))
                        Pto2 = New MideVan.G2dPunto(f2d.fem_nod(Dp, 0), f2d.fem_nod(Dp, 1))
                        Ds = MideVan.G2d.DistanzaPuntoPunto(Pto1, Pto2)
                        If Ds > passo Then
                            ' inserimento punti intermedi.
                            ns = CInt(Math.Floor(Ds / passo - 1.0E-05)) + 1
                            Xi = Ds / ns
                            For j = 0 To ns - 2
                                dx = Xi * (j + 1)
                                ' Weighted average of the two end points: at dx = Ds/3 the node
                                ' lies one third of the way from node nsd toward node Dp.
                                Xlo = (f2d.fem_nod(nsd, 0) * (Ds - dx) + f2d.fem_nod(Dp, 0) * dx) / Ds
                                Ylo = (f2d.fem_nod(nsd, 1) * (Ds - dx) + f2d.fem_nod(Dp, 1) * dx) / Ds
                                AggiungiNodo_(f2d, Xlo, Ylo, "|concio=" & CStr(ic) & "|PuntoGenerico|", 1)
                            Next j
                        End If
                        ' Only the next node of the same concio is used, so the segments follow
                        ' the sorted chain.
                        Exit For
                    End If
                Next Dp
            End If
        Next nsd

    End Sub

    ''' <summary>
    ''' Densifies the foundation chain in the same way, using the foundation spacing (global
    ''' parameter 21). It relies on the nodes being sorted by x first.
    ''' </summary>
    Private Sub fe3_InfittisciPuntiFondaz()
        Dim Dp As Int32
        Dim nsd As Int32
        Dim p1 As Int32
        Dim j As Int32
        Dim Xi As Double
        Dim Ds As Double
        Dim nsd2 As Int32
        Dim n1 As Int32
        Dim InfoPuntoIni As String = ""
        Dim InfoPuntoFin As String = ""
        Dim Pto1 As MideVan.G2dPunto
        Dim Pto2 As MideVan.G2dPunto
        Dim ds2 As Double
        Dim dx As Double
        Dim Xlo As Double
        Dim Ylo As Double
        Dim lung As Single
        Dim passo As Double

        FEM_G_pc_passo_fnd = g_dp.ParGlo(0).ParDouble(21)
        passo = FEM_G_pc_passo_fnd

        ' punti di spigolo della fondazione.
        n1 = f2d.fem_nnod
        For nsd = 1 To n1
            If EstraiStringaDaTesto(f2d.fem_InfoNod(nsd), "fondaz", "", "=") Then
                For nsd2 = nsd + 1 To n1
                    If EstraiStringaDaTesto(f2d.fem_InfoNod(nsd2), "fondaz", "", "=") Then
                        Pto1 = New MideVan.G2dPunto(f2d.fem_nod(nsd, 0), f2d.fem_nod(nsd, 1))
                        Pto2 = New MideVan.G2dPunto(f2d.fem_nod(nsd2, 0), f2d.fem_nod(nsd2, 1))
                        ds2 = MideVan.G2d.DistanzaPuntoPunto(Pto1, Pto2)
                        If ds2 > passo Then
                            ' inserimento punti intermedi.
                            Dp = CInt(Math.Floor(ds2 / passo - 1.0E-05)) + 1
                            Xi = ds2 / Dp
                            For j = 0 To Dp - 2
                                dx = Xi * (j + 1)
                                Xlo = (f2d.fem_nod(nsd, 0) * (ds2 - dx) + f2d.fem_nod(nsd2, 0) * dx) / ds2
                                Ylo = (f2d.fem_nod(nsd, 1) * (ds2 - dx) + f2d.fem_nod(nsd2, 1) * dx) / ds2
                                AggiungiNodo_(f2d, Xlo, Ylo, "|fondaz=Generico|", 1)
                            Next j
                        End If
                        Exit For
                    End If
                Next nsd2
            End If
        Next nsd


    End Sub

    ''' <summary>
    ''' Densifies the nodes of pile ip in the same way, using the pile spacing (global parameter
    ''' 24). New nodes are tagged "fustopal=generico" with the pile number, which the element
    ''' builder reads back.
    ''' </summary>
    Private Sub fe3_InfittisciPuntiPalo(ByVal ip As Int32)
        Dim n1 As Int32
        Dim n2 As Int32
        Dim nsp As Int32
        Dim Dp As Int32
        Dim p1 As Int32
        Dim j As Int32
        Dim Xs As Double
        Dim dx As Double
        Dim Ds As Double
        Dim nsp2 As Int32
        Dim nd As Int32
        Dim Pto1 As MideVan.G2dPunto
        Dim Pto2 As MideVan.G2dPunto
        Dim Xlo As Double
        Dim Ylo As Double
        Dim lung As Single
        Dim passo As Double

        FEM_G_pc_passo_pal = g_dp.ParGlo(0).ParDouble(24)
        passo = FEM_G_pc_passo_pal

        n1 = f2d.fem_nnod
        For nsp = 1 To n1
            If fe3_NodoDentroPalo_(ip, nsp) = 1 Then
                For Dp = nsp + 1 To n1
                    If fe3_NodoDentroPalo_(ip, Dp) = 1 Then
                        Pto1 = New MideVan.G2dPunto(f2d.fem_nod(nsp, 0), f2d.fem_nod(nsp, 1))
                        Pto2 = New MideVan.G2dPunto(f2d.fem_nod(Dp, 0), f2d.fem_nod(Dp, 1))
                        Ds = MideVan.G2d.DistanzaPuntoPunto(Pto1, Pto2)
                        If Ds > passo Then
                            ' inserimento punti intermedi.
                            nd = CInt(Math.Floor(Ds / passo - 1.0E-05)) + 1
                            Xs = Ds / nd
                            For j = 0 To nd - 2
                                dx = Xs * (j + 1)
                                Xlo = (f2d.fem_nod(nsp, 0) * (Ds - dx) + f2d.fem_nod(Dp, 0) * dx) / Ds
                                Ylo = (f2d.fem_nod(nsp, 1) * (Ds - dx) + f2d.fem_nod(Dp, 1) * dx) / Ds
                                AggiungiNodo_(f2d, Xlo, Ylo, "|fustopal=generico|palo=" & CStr(ip) & "|", 1)
                            Next j
                        End If
                        Exit For
                    End If
                Next Dp
            End If
        Next nsp

    End Sub


    ''' <summary>
    ''' Sorts the nodes of concio ic by y, highest first, by swapping every earlier/later pair that
    ''' is out of order. The set of indices the concio occupies does not change.
    ''' </summary>
    Private Sub fe3_OrdinaPuntiConcio(ByVal ic As Int32)
        Dim ip As Int32
        Dim jp As Int32
        Dim nc As Int32
        Dim InfoNodoi As String = ""

        For ip = 1 To f2d.fem_nnod
            nc = fe3_PuntConcioDaInfo_(f2d.fem_InfoNod(ip))
            If nc = ic Then
                For jp = ip + 1 To f2d.fem_nnod
                    nc = fe3_PuntConcioDaInfo_(f2d.fem_InfoNod(jp))
                    If nc = ic Then
                        If f2d.fem_nod(ip, 1) < f2d.fem_nod(jp, 1) Then
                            Call ScambiaNodo(f2d, ip, jp)
                            ' The FEM_p* arrays store node indices, so every swap is passed with
                            ' both indices to fe3_ControlloPuntatoriConcio.
                            Call fe3_ControlloPuntatoriConcio(ic, ip, jp)
                        End If
                    End If
                Next jp
            End If
        Next ip

    End Sub

    ''' <summary>
    ''' Sorts all "fondaz" nodes by x, smallest first, using the same pairwise swaps. Each swap is
    ''' reported to fe3_ControlloPuntatoriFond.
    ''' </summary>
    Private Sub fe3_OrdinaPuntiFondaz()

        Dim ip As Int32
        Dim jp As Int32
        Dim InfoNodoi As String = ""

        For ip = 1 To f2d.fem_nnod
            If EstraiStringaDaTesto(f2d.fem_InfoNod(ip), "fondaz", "", "=") Then
                For jp = ip + 1 To f2d.fem_nnod
                    If EstraiStringaDaTesto(f2d.fem_InfoNod(jp), "fondaz", "", "=") Then
                        If f2d.fem_nod(ip, 0) > f2d.fem_nod(jp, 0) Then
                            Call ScambiaNodo(f2d, ip, jp)
                            Call fe3_ControlloPuntatoriFond(ip, jp)
                        End If
                    End If
                Next jp
            End If
        Next ip

    End Sub

End Module
