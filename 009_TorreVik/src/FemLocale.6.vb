Option Strict Off
Option Explicit On

Imports MideVan
Imports MideVan2.FemUtl.Utili
Imports MideVan03.FunzioniBanali

Imports opm = TorreVik.EsitoRitorno


Partial Module FemLocale
    ''' <summary>
    ''' Very large stiffness used in place of a fixed restraint, so every support is a spring in the
    ''' same list.
    ''' </summary>


    ''' <summary>Inserisce le molle alla base dei pali e della fondazione, in determinati nodi in comune con il palo
    ''' </summary>
    Public Sub fe3_InserisciMolleInFondazione(ByRef nnod As Integer, ByVal pnod() As Integer, ByVal pinc() As Integer, ByVal pmol() As Integer, ByVal kmolle() As Double, ByRef ritorno As Integer)
        ritorno = 1

        Dim itra As Integer
        Dim iInc As Integer, i As Integer
        Dim pnod0() As Integer
        Dim i_pal As Integer, i_nod As Integer
        Dim kpX As Double, kpZ As Double, kpRot As Double
        Dim hel As Double

        'Le molle delle fondazioni
        If (Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso g_dp.ParGlo(0).ParIndiceStringa(3) = opzioaPali.palipresolopunta)) Then
            fe3_CercaNodiInFondazione(nnod, pnod, ritorno) : If ritorno = opm.nok Then Exit Sub
            ' The tributary length uses the x column and assumes pnod lists at least two nodes in
            ' increasing x. Nodes at x = 0, 0.5 and 1.0 give hel 0.25, 0.5 and 0.25.
            For i = 0 To nnod - 1
                'calcolo altezza elementare su cui diffonde la molla
                If i = 0 Then
                    hel = (f2d.fem_nod(pnod(i + 1), 0) - f2d.fem_nod(pnod(i), 0)) / 2.0
                ElseIf i = nnod - 1 Then
                    hel = (f2d.fem_nod(pnod(i), 0) - f2d.fem_nod(pnod(i - 1), 0)) / 2.0
                Else
                    hel = (f2d.fem_nod(pnod(i + 1), 0) - f2d.fem_nod(pnod(i - 1), 0)) / 2.0
                End If
                pinc(i) = fe3_IncognitaDaNodo_(pnod(i), "verticale", ritorno) : If ritorno = opm.nok Then Exit Sub
                ' The spring is added with zero stiffness and its index is kept in pmol. The real
                ' value goes into kmolle and is set later by the reset and assign routines.
                aggiungi_molla_(f2d, pinc(i), 0, 0)
                pmol(i) = f2d.fem_mol_nro
                ' Winkler spring = tributary length × intmod × Winkler modulus. For example hel
                ' 0.5, intmod 1, Winkler 20000 gives 20000 × 0.5 = 10000.
                kmolle(i) = hel * ESG1_intmod_val * FEM_temp_Winkler
            Next i
        End If

        'Vincolo della fondazione quando non ci sono i pali
        If (Not ESG1_pali_si) Then
            iInc = fe3_IncognitaDaNodo_(FEM_pFc, "orizzontale", ritorno) : If ritorno = opm.nok Then Exit Sub
            ' When sliding is allowed, the stiffness is kept at least 1e-5 so the horizontal
            ' unknown is never left without support.
            If FEM_TEMP_scorfon = 1 Then
                'Se ammesso lo scorrimento inserisco solo una rigidezza elastica
                aggiungi_molla_(f2d, iInc, Math.Max(FEM_TEMP_scorfon_rig, 0.00001), 0)
            Else
                ' Se lo scorrimento non è ammesso, vincolo ad alta rigidezza
                aggiungi_molla_(f2d, iInc, KmollaInfinito, 0)
            End If
        End If

        'Le molle dei pali
        If (ESG1_pali_si) Then
            If (FEM_temp_pali_mod = 2) Then
                'Modellazione estesa: i pali vengono modellati con elementi monodimensionali e molle nodali
                For i_pal = 0 To ESG1_pali_num - 1
                    'Metto anche le molle base (come molle verticali standard) partendo con il massimo numero dei nodi
                    pnod(nnod) = FEM_pPab(i_pal)
                    ' Pile base springs are appended after the foundation entries, so the arrays
                    ' need room for both. They also fall under the lift-off switching. If the
                    ' foundation branch was skipped, appending starts at the nnod passed in.
                    pinc(nnod) = fe3_IncognitaDaNodo_(FEM_pPab(i_pal), "verticale", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, pinc(nnod), 0, 0)
                    pmol(nnod) = f2d.fem_mol_nro
                    kmolle(nnod) = KmollaPaloBase_(i_pal)
                    nnod = nnod + 1
                Next i_pal

                'Trovo i nodi sul palo
                ReDim pnod0(600)

                'Ciclo sui pali
                For i_pal = 0 To ESG1_pali_num - 1
                    fe3_CercaNodiInFustoPalo(i_pal, itra, pnod0, ritorno) : If (ritorno = opm.nok) Then Exit Sub
                    'qui pnod0(.) è il vettore cercato e itra = Numero di posizioni nel vettore

                    'Ciclo sui nodi del palo
                    For i_nod = 0 To itra - 1
                        'Calcolo lunghezza elementare su cui diffono le molle
                        If (i_nod = 0) Then
                            ' Shaft tributary length uses the z column. It is positive only if
                            ' pnod0 lists nodes with decreasing z, which follows from node
                            ' numbering. Nodes at z = 0, -1 and -2 give 0.5, 1 and 0.5.
                            hel = (f2d.fem_nod(pnod0(i_nod), 1) - f2d.fem_nod(pnod0(i_nod + 1), 1)) / 2.0
                        ElseIf i_nod = itra - 1 Then
                            hel = (f2d.fem_nod(pnod0(i_nod - 1), 1) - f2d.fem_nod(pnod0(i_nod), 1)) / 2.0
                        Else
                            hel = (f2d.fem_nod(pnod0(i_nod - 1), 1) - f2d.fem_nod(pnod0(i_nod + 1), 1)) / 2.0
                        End If
                        'Molla orizzontale
                        iInc = fe3_IncognitaDaNodo_(pnod0(i_nod), "orizzontale", ritorno) : If ritorno = opm.nok Then Exit Sub
                        ' Shaft springs get their final stiffness now and are not stored in pmol,
                        ' so lift-off never switches them off.
                        aggiungi_molla_(f2d, iInc, KmollaPaloLat_(i_pal, f2d.fem_nod(pnod0(i_nod), 0), f2d.fem_nod(pnod0(i_nod), 1), hel), 0)
                        'Molla verticale
                        iInc = fe3_IncognitaDaNodo_(pnod0(i_nod), "verticale", ritorno) : If ritorno = opm.nok Then Exit Sub
                        aggiungi_molla_(f2d, iInc, KmollaPaloVer_(i_pal, f2d.fem_nod(pnod0(i_nod), 0), f2d.fem_nod(pnod0(i_nod), 1), hel), 0)
                    Next i_nod

                Next i_pal

            ElseIf (FEM_temp_pali_mod = 1) Then
                'I pali sono modellati sviluppando i terreni circostanti tramite elementi quadrangolari: vincolo solo le colonne dei nodi di base del palo
                For i_pal = 0 To ESG1_pali_num - 1
                    'orizzontale
                    iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "orizzontale", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, iInc, KmollaInfinito, 0)
                    'verticale
                    iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "verticale", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, iInc, KmollaInfinito, 0)
                    'rotazione
                    If (Not ESG1_pali_cern(i_pal)) Then
                        ' Rotation is left free when ESG1_pali_cern is set for the pile.
                        iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "rotazione", ritorno) : If ritorno = opm.nok Then Exit Sub
                        aggiungi_molla_(f2d, iInc, KmollaInfinito, 0)
                    End If
                Next i_pal

            Else
                'Modellazione semplice: la testa e il piede del palo sono collegati tramite una molla di rotazione
                For i_pal = 0 To ESG1_pali_num - 1
                    ' The returned stiffnesses are already scaled by spacing and rotated to global
                    ' axes.
                    KmollaPalo(i_pal, kpX, kpZ, kpRot)
                    'orizzontale
                    iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "orizzontale", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, iInc, kpX, 0)
                    'verticale
                    iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "verticale", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, iInc, kpZ, 0)
                    'rotazione
                    iInc = fe3_IncognitaDaNodo_(FEM_pPal(i_pal), "rotazione", ritorno) : If ritorno = opm.nok Then Exit Sub
                    aggiungi_molla_(f2d, iInc, kpRot, 0)
                Next i_pal
            End If
        End If

    End Sub

    Public Sub KmollaPalo(ByVal ipal As Integer, ByRef kpX As Double, ByRef kpZ As Double, ByRef kpRot As Double)
        Dim i As Integer
        Dim xt As Double, zt As Double
        Dim [dim] As Double, cern As Boolean, lp As Double, Ep As Double
        Dim tad As Double, tep As Double, tlo As Double
        Dim kdu As Double, krt As Double
        Dim kpCOSb As Double, kpAxr As Double
        Dim ang As Double, COST As Double, SINT As Double, cos1 As Double, cos2 As Double, msen As Double, sen2 As Double

        'Coordinate della testa del palo
        xt = (cp2_cx(3, 0) + cp2_cx(2, 0)) * 0.5
        zt = (cp2_cz(3, 0) + cp2_cz(2, 0)) * 0.5

        'Ricerco il terreno che contiene la testa del palo (i)
        i = -1
        For j As Integer = 0 To TRF1_str_num - 1
            ' This test does not depend on j, so it decides at j = 0. It assumes TRF1_str_h
            ' decreases with index and picks the last layer when its top is at or above the pile
            ' head.
            If TRF1_str_h(TRF1_str_num - 1) >= zt Then
                i = TRF1_str_num - 1
                Exit For
            ElseIf TRF1_str_h(j) > zt AndAlso TRF1_str_h(j + 1) <= zt Then
                i = j
                Exit For
            End If
        Next j

        'Sintesi dei dati del palo
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            [dim] = ESG1_pali_micro_dB(ipal)
        Else
            [dim] = ESG1_pali_cls_diam(ipal)
        End If
        cern = ESG1_pali_cern(ipal)
        lp = ESG1_pali_lung(ipal)
        If NOR_nor = NormativaUsata.EC Then
            Ep = MAT1_EC_cls_E
        Else
            Ep = MAT1_NTC_cls_E
        End If

        tad = TRF1_ter_G(TRF1_str_punter(i))
        tep = 0
        tlo = TRF1_ter_p(TRF1_str_punter(i))
        ' Sentinel values, always overwritten below.
        kpX = -1 : kpRot = -1 : kpZ = -1

        'Calcolo la rigidezza della molla che rappresenta un palo
        Call Geo.PaloElasRigidezza([dim], lp, Ep, tad, tep, tlo, cern, kpCOSb, kdu, krt, kpAxr)
        'Modifico le costanti in base all'interasse del palo
        kpCOSb *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)
        ' Per-pile stiffness is spread over the model width. For example intmod 1 and pile spacing
        ' 2.5 give a factor of 0.4.
        kdu *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)
        krt *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)

        'Cambio di coordinate globali
        ang = -ESG1_pali_incl(ipal) * Math.PI / 180.0
        COST = Math.Cos(ang)
        SINT = Math.Sin(ang)
        cos2 = COST
        msen = -SINT
        sen2 = SINT
        cos1 = COST
        ' Only the diagonal terms of the rotated stiffness are kept. At 0° kpX = kpCOSb and kpZ =
        ' krt. At 30°, sin² = 0.25 and cos² = 0.75, so kpX = 0.25·krt + 0.75·kpCOSb.
        kpX = msen ^ 2 * krt + cos1 ^ 2 * kpCOSb
        kpRot = kdu
        kpZ = cos2 ^ 2 * krt + sen2 ^ 2 * kpCOSb

    End Sub

    Public Function KmollaPaloBase_(ByVal ipal As Integer) As Double
        Dim it As Integer
        Dim dpal As Double
        Dim Prova As G2dPunto
        Dim ndm As Double

        Prova = PuntoBasePalo(ipal)
        it = IndiceTerrenoDaPunto_(Prova)
        ' Lookup falls back from point to elevation. With no layer found the spring stiffness is
        ' 0.
        If it < 0 Then it = IndiceTerrenoDaQuota_(Prova.y)
        If it < 0 Then Return 0

        dpal = 0
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            dpal = ESG1_pali_micro_dB(ipal)
        Else
            dpal = ESG1_pali_cls_diam(ipal)
        End If

        ndm = Geo.PaloKb(dpal, TRF1_ter_G(it), TRF1_ter_p(it))

        'Modifico le costanti in base all'interasse del palo
        ndm *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)

        Return ndm

    End Function

    Public Function KmollaPaloVer_(ByVal ipal As Integer, ByVal x As Double, ByVal z As Double, ByVal dz As Double) As Double
        Dim it As Integer, lp As Double
        Dim Prova As G2dPunto
        Dim kpv As Double

        Prova = New G2dPunto(x, z)
        it = IndiceTerrenoDaPunto_(Prova)
        If it < 0 Then it = IndiceTerrenoDaQuota_(z)
        If it < 0 Then Return 0

        lp = ESG1_pali_lung(ipal)
        ' The base stiffness formula is used with the pile length as its size argument and shared
        ' out by dz/lp. The shaft springs then add up to roughly one full value when the soil is
        ' uniform.
        kpv = Geo.PaloKb(lp, TRF1_ter_G(it), TRF1_ter_p(it)) * dz / lp

        'Modifico le costanti in base all'interasse del palo
        kpv *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)

        Return kpv

    End Function

    Public Function KmollaPaloLat_(ByVal ipal As Integer, ByVal x As Double, ByVal z As Double, ByVal dz As Double) As Double
        Dim it As Integer, dpal As Double
        Dim ad As Double, Ed As Double, nd As Double
        Dim dp1 As Double, dp2 As Double
        Dim pm As G2dPunto
        Dim k_i As Double

        'Caratteristiche del terreno nel punto x, z
        pm = New G2dPunto(x, z)
        it = IndiceTerrenoDaPunto_(pm)
        If it < 0 Then it = IndiceTerrenoDaQuota_(z)
        If it < 0 Then Return 0

        pm = New G2dPunto(x, z)
        ad = ApprofondimentoDaPunto_(pm)
        ' Depth is at least half the tributary length, so the top node never gets zero depth.
        ad = Math.Max(ad, 0.5 * dz)

        dpal = 0
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            dpal = ESG1_pali_micro_dB(ipal)
        Else
            dpal = ESG1_pali_cls_diam(ipal)
        End If

        Ed = 0
        If it >= 0 Then Ed = TRF1_ter_G(it)
        ' Missing, NaN or near-zero soil data fall back to 20 for the modulus and 0.3 for the
        ' ratio.
        If Double.IsNaN(Ed) OrElse Ed < 0.000001 Then Ed = 20
        nd = 0
        If it >= 0 Then nd = TRF1_ter_p(it)
        If Double.IsNaN(nd) OrElse nd < 0.000001 Then nd = 0.3

        'Calcolo gli spostamenti laterali
        Call Geo.PaloSpostLat(ad, dpal, dz, 1, Ed, nd, dp1, dp2)
        If Double.IsNaN(dp1) Then dp1 = 0
        If Double.IsNaN(dp2) Then dp2 = 0
        ' With no positive displacement there is no lateral stiffness to derive, so the spring is
        ' zero.
        If dp1 <= 0 AndAlso dp2 <= 0 Then Return 0

        'Calcolo la rigidezza laterale con uno spostamento unitario degli elementi di palo
        k_i = 1.0 * dpal * dz / (0.5 * (dp1 + dp2))

        'Modifico le costanti in base all'interasse del palo
        k_i *= ESG1_intmod_val / ESG1_pali_dst_P(ipal)

        Return k_i

    End Function

    ''' <summary>Dati geometrici e vincoli da applicare per il calcolo del pilastrino a taglio del nodo di base di un palo
    ''' </summary>
    ''' <param name="ipa">indice progressivo del palo</param>
    ''' <param name="nors">Sforzo normale che lavora sul palo</param>
    ''' <param name="moms">Momento agente sulla faccia del palo a piè muro: non viene tenuto conto del segno</param>
    ''' <param name="tag_bw">larghezza della sezione modellata a pilastrino</param>
    ''' <param name="tag_d">altezza utile della sezione modellata a pilastrino</param>
    ''' <param name="tag_asl">somma delle aree di armatura principale dispost sulla larghezza resistente a taglio</param>
    ''' <param name="tag_asw">Area della armatura trasversale del palo</param>
    ''' <param name="tag_ps">passo fra le armature trasversali di armatura</param>
    ''' <param name="tag_sigcp">sforzo normale agente nel palo</param>

    Private Function DatiTaglioPalo_(ByVal ipa As Integer, ByVal nors As Double, ByVal moms As Double, ByVal pfd As p_calsez.pfd_classePrincipale.PfdEc2,
                                     ByRef tag_bw As Double, ByRef tag_d As Double, ByRef tag_asl As Double, ByRef tag_asw As Double,
                                     ByRef tag_ps As Double, ByRef tag_sigcp As Double) As Boolean

        'Sezione trasversale rettangolare equivalente
        Dim dp As Double = ESG1_pali_cls_diam(ipa)
        Dim hp As Double = 0.9 * dp
        tag_bw = 0.9 * dp
        ' Equivalent rectangle for a circular pile: bw = 0.9d and effective depth = 0.45d +
        ' 0.64·0.4d = 0.706d. For d = 0.8 that gives bw 0.72 and depth 0.565.
        tag_d = 0.45 * dp + 0.64 * (hp - 0.5 * dp)
        If (tag_bw <= 0 OrElse tag_d <= 0) Then Return False

        'Armatura a taglio: la seguente definizione presuppone che l'area dell'armatura trasversale sia uguale per ogni strato di armature longitudinali
        tag_asl = 0.0
        Dim yma As Double = pfd.Utl_ymaxver_(0, 0, 0)
        Dim ymi As Double = pfd.Utl_yminver_(0, 0, 0)
        Dim dy As Double = yma - ymi
        Dim yi As Double
        For iEc As Integer = 0 To pfd.nrofer_ec2 - 1
            yi = pfd.yfer_ec2(iEc)
            ' Only bars within 40% of the section depth from the top or bottom face count. The
            ' sign of moms chooses the face: negative takes the upper bars, positive the lower.
            ' Zero moment or middle bars add nothing.
            If (Math.Abs(yi - yma) < 0.4 * dy) Then
                'Striscio contenente le armature superiori
                If (moms < 0) Then
                    tag_asl += pfd.afer_ec2(iEc)
                End If
            ElseIf (Math.Abs(yi - ymi) < 0.4 * dy) Then
                'Striscio contenente le armature inferiori
                If (moms > 0) Then
                    tag_asl += pfd.afer_ec2(iEc)
                End If
            End If
        Next

        'tensioni normali di compressione nella sezione del pilastrino
        tag_sigcp = 0.0
        ' Only a compressive (negative) normal force gives a stress, taken over the full circular
        ' area. Tension leaves it at zero.
        If (nors < 0) Then
            tag_sigcp = -nors / (0.25 * dp * dp * Math.PI)
        End If

        'Armatura trasversale
        tag_asw = 0.25 * ESG1_pali_cls_sfi(ipa) * ESG1_pali_cls_sfi(ipa) * Math.PI
        ' tag_asw above is the area of one transverse bar of diameter ESG1_pali_cls_sfi.
        tag_ps = ESG1_pali_cls_spa(ipa)

        Return True
    End Function

    ''' <summary>Restituisce le coordinate della testa di un palo
    ''' </summary>
    Public Function PuntoTestaPalo(ByVal i_pal As Integer) As G2dPunto
        Dim pO As G2dPunto, pT As G2dPunto
        Dim pP As G2dPunto

        pO = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
        pT = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))

        pP.x = pO.x + ESG1_pali_dst_F(i_pal)
        ' The head lies at horizontal offset dst_F from point 3, with its height interpolated
        ' along the line from point 3 to point 2. The two points must differ in x.
        pP.y = pO.y + (pT.y - pO.y) * (pP.x - pO.x) / (pT.x - pO.x)

        Return pP
    End Function

    ''' <summary>Restituisce le coordinate della base di un palo
    ''' </summary>
    Public Function PuntoBasePalo(ByVal i_pal As Integer) As G2dPunto
        Dim pP As G2dPunto, pF As G2dPunto
        Dim vP As G2dVettore

        pP = PuntoTestaPalo(i_pal)
        ' Base = head plus a downward vector of the pile length, rotated by minus the inclination.
        ' At 0° and length 10 the base is 10 below the head.
        pF = pP.Traslato(0.0, -ESG1_pali_lung(i_pal))
        vP = New G2dVettore(pP, pF)
        vP.Ruota(-ESG1_pali_incl(i_pal) * Math.PI / 180.0)
        pF = pP.Traslato(vP)
        Return pF
    End Function


    ''' <summary>Inserimento delle molle dei vincoli esterni
    '''</summary>
    Public Sub fe3_InserisciMollaVincoloEsterno_Tirante(ByRef ritorno As Integer)
        ritorno = 1

        Dim incX As Integer, i As Integer, iv As Integer

        'Vincoli esterni: Molle traslazionali
        If VINC1_Si Then
            For i = 0 To VINC1_num - 1
                ' Type 0 is rigid and type 2 uses the given stiffness. Any other value adds no
                ' horizontal spring.
                If VINC1_tp_Trasl(i) = 0 Then
                    'Orizzontale
                    incX = fe3_IncognitaDaNodo_(FEM_pVin(i), "orizzontale", ritorno) : If ritorno = 0 Then Exit Sub
                    aggiungi_molla_(f2d, incX, KmollaInfinito, 0)
                ElseIf VINC1_tp_Trasl(i) = 2 Then
                    'Elastico
                    incX = fe3_IncognitaDaNodo_(FEM_pVin(i), "orizzontale", ritorno) : If ritorno = 0 Then Exit Sub
                    aggiungi_molla_(f2d, incX, VINC1_tp_Trasl_rig(i), 0)
                End If
                If VINC1_tp_Rotaz(i) = 0 Then
                    incX = fe3_IncognitaDaNodo_(FEM_pVin(i), "rotazione", ritorno) : If ritorno = 0 Then Exit Sub
                    aggiungi_molla_(f2d, incX, KmollaInfinito, 0)
                End If
            Next i
        End If

        'Tirante
        If ESG1_tirt_si Then
            For iv = 0 To ESG1_tirt_num - 1
                incX = fe3_IncognitaDaNodo_(FEM_pTi2(iv), "orizzontale", ritorno) : If ritorno = 0 Then Exit Sub
                ' Both translations at each FEM_pTi2 node are held rigidly.
                aggiungi_molla_(f2d, incX, KmollaInfinito, 0)
                incX = fe3_IncognitaDaNodo_(FEM_pTi2(iv), "verticale", ritorno) : If ritorno = 0 Then Exit Sub
                aggiungi_molla_(f2d, incX, KmollaInfinito, 0)
            Next iv
        End If

    End Sub

    ''' <summary>Azzeramento delle molle in fondazione
    '''</summary>
    Public Sub fe3_ResettaValoreMolleInFondazione(ByVal nfond As Integer, ByVal pinc() As Integer, ByVal pmol() As Integer, ByVal kmolle() As Double)
        Dim i As Integer
        ' The displacement vector is cleared and every tracked spring is set back to full
        ' stiffness before a new lift-off pass.
        For i = 0 To f2d.fem_X.Length - 1
            f2d.fem_X(i) = 0
        Next i
        For i = 0 To nfond - 1
            f2d.fem_mol_val(pmol(i)) = kmolle(i)
        Next i
    End Sub

    Public Sub fe3_AssegnaValoreMolleInFondazione(ByVal nfond As Integer, ByVal pinc() As Integer, ByVal pmol() As Integer, ByVal kmolle() As Double, ByRef modificato As Integer, _
                                                  ByRef molleattive As Integer, ByRef ritorno As Integer)
        Dim i As Integer
        modificato = 0
        molleattive = 0
        For i = 0 To nfond - 1
            ' A positive displacement at the spring's unknown switches that spring off, anything
            ' else switches it back on at its full value from kmolle. modificato becomes 1 only
            ' when a spring changes state, with a 1e-6 tolerance on both tests, so it can drive a
            ' repeat-until-stable loop.
            If f2d.fem_X(pinc(i)) > 0.000001 Then
                If f2d.fem_mol_val(pmol(i)) > 0.000001 Then modificato = 1
                f2d.fem_mol_val(pmol(i)) = 0
            Else
                molleattive += 1
                If f2d.fem_mol_val(pmol(i)) < 0.000001 Then modificato = 1
                f2d.fem_mol_val(pmol(i)) = kmolle(i)
            End If
        Next i
    End Sub
    ''' <summary>restituisce l'indice delle incognita a cui compete il nodo e la direzione assegnata
    ''' <remarks>nel caso richiesto valga -1, (non esiste incognita con tali caratteristiche)
    ''' </remarks></summary>
    ''' <param name="PunNod">indice del nodo che costituisce l'incognita richiesta</param>
    ''' <param name="Tipo">rotazione, orizzintale, verticale <remarks></remarks></param>
    Public Function fe3_IncognitaDaNodo_(ByVal PunNod As Integer, ByVal Tipo As String, ByRef ritorno As Integer) As Integer

        Dim i As Integer, tipoS As String = ""

        ritorno = 1

        ' Unknowns are numbered from 1. Tipo must match the stored text exactly ("orizzontale",
        ' "verticale", "rotazione").
        For i = 1 To f2d.fem_ninc
            If EstraiStringaDaTesto(f2d.fem_InfoInc(i), "NomeNodo", tipoS, "=") Then
                If CInt(tipoS) = PunNod Then
                    If EstraiStringaDaTesto(f2d.fem_InfoInc(i), "Tipo", tipoS, "=") Then
                        If Tipo = tipoS Then Return i
                    End If
                End If
            End If
        Next i

        ' On failure the return is 0, which is not a valid unknown index, and ritorno is 0, so
        ' callers must test ritorno.
        MsgBox("Errore interno: incognita fem non trovata.", MsgBoxStyle.Exclamation, g_dp.TitoloProg)
        ritorno = 0
        Return 0

    End Function
    ''' <summary>Ricerca i nodi in fondazione i cui collegamenti vengono eliminati per white-out
    ''' </summary>
    Public Sub fe3_CercaNodiInFondazione(ByRef NroNod As Integer, ByRef PunNod() As Integer, ByRef ritorno As Integer)
        Dim i As Integer, code As String
        Dim itmp As Boolean, j As Integer

        ritorno = 1
        NroNod = 0

        For i = 1 To f2d.fem_nnod
            itmp = False

            code = ""
            ' Any node with a "fondaz" key qualifies, whatever its value.
            If EstraiStringaDaTesto(f2d.fem_InfoNod(i), "fondaz", code, "=") Then itmp = True

            If itmp AndAlso ESG1_pali_si Then
                'Escludo i nodi comuni pali-fondazione
                For j = 0 To ESG1_pali_num - 1
                    ' Nodes shared with pile heads are left out so they get no Winkler spring. The
                    ' results come out in increasing node index.
                    If (i = FEM_pPal(j)) Then
                        itmp = False
                        Exit For
                    End If
                Next j
            End If
            If itmp Then
                NroNod += 1
                PunNod(NroNod - 1) = i
            End If
        Next i

    End Sub
    ''' <summary>Ricerco i nodi sul FUSTO del palo (no punta e testa)</summary>
    ''' <param name="ppal">indice del palo</param>
    ''' <param name="NroNod">numero di nodi trovati</param>
    ''' <param name="PunNod">indici dei nodi (vettore restituito)</param>
    ''' <param name="ritorno">Valore di ritorno della sub</param>
    ''' <remarks>La procedura presuppone che in ogni nodo del palo caricato dal programma sia associato il numero del palo cui appartiene. Non vengono restituiti nodi relativi a pali diversi da quello richiesto o estremi del palo
    ''' </remarks>
    Public Sub fe3_CercaNodiInFustoPalo(ByVal ppal As Integer, ByRef NroNod As Integer, ByRef PunNod() As Integer, ByRef ritorno As Integer)
        Dim i As Integer, code As String = ""
        Dim itmp As Boolean, n As Integer

        ritorno = 1
        NroNod = 0

        For i = 1 To f2d.fem_nnod

            itmp = False
            itmp = EstraiStringaDaTesto(f2d.fem_InfoNod(i), "palo", code, "=")
            If itmp Then
                n = Integer.Parse(code)

                If n = ppal AndAlso n = ppal Then
                    'Elimino il nodo in testa o in base del palo
                    If (i <> FEM_pPal(ppal) AndAlso i <> FEM_pPab(ppal)) Then
                        NroNod += 1
                        PunNod(NroNod - 1) = i
                    End If
                End If
            End If
        Next i

    End Sub
    ''' <summary>Ricava il modulo elastico del fusto del muro a seconda del tipo
    ''' </summary>
    Public Function fe3_ModElFusto_() As Double
        Dim Ev As Double = 0.0

        If NOR_nor = NormativaUsata.EC Then
            Ev = MAT1_EC_cls_E
            ' Both masonry types take the stone modulus here. Only a_muratura does so for the
            ' foundation.
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                Ev = MAT1_EC_pie_E
            ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                Ev = MAT1_EC_pie_E
            End If

        Else
            Ev = MAT1_NTC_cls_E
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                Ev = MAT1_NTC_pie_E
            ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                Ev = MAT1_NTC_pie_E
            End If
        End If

        Return Ev
    End Function

    ''' <summary>Ricava il modulo elastico del fondo del muro a seconda del tipo
    ''' </summary>
    Public Function fe3_ModElFond_() As Double
        Dim Ev As Double = 0.0

        If NOR_nor = NormativaUsata.EC Then
            Ev = MAT1_EC_cls_E_fnd_()
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                Ev = MAT1_EC_pie_E_fnd_()
            End If

        Else
            Ev = MAT1_NTC_cls_E_fnd_()
            If ESG1_tipo = Tipo_Muro.a_muratura Then
                Ev = MAT1_NTC_pie_E_fnd_()
            End If
        End If

        Return Ev
    End Function
End Module
