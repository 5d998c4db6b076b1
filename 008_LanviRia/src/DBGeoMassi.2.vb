Option Compare Text

Imports LanviRia.Module1
Imports LanviRia.Module1Glob
Imports System.Math

Partial Friend Class DBGeoMassi

#Region "Dichiarazioni"
    ' --Versante--
    ' --Vertici--
    ' --Impostazioni isoline--
    ' --Numero di tipi di terreno--
    ' --Zone di distacco--
    ' --Barriere--
    ' Sezione in barriera corrente
    ' --Rilevati--
    ' --Berme--
    ' --Analisi a ritroso--
    ' --Elaborazione--
    ' --Visualizzazione--
    ' --Sezioni 2D--
    'percorso di distacco
    'sezioni lineari
    'sezioni poligonali
    ' --Condizioni di salvataggio export ESRI--
    ' --Condizioni di salvataggio importazione in arcgis--

#End Region

#Region "Attivita"

    ''' <summary>
    ''' Rebuilds every default in place. The order matters: db3_db_azzera runs first, te3_predef
    ''' must run before the triangle classes and the berms because both read te2_nro, and the
    ''' IsoVer/IsoPar delegates must be bound before the vertex grid and the release zone use them.
    ''' </summary>
    Friend Sub db3_db_reset()
        Dim ifo As Integer
        Dim cof1 As Double
        Dim IsoPar As Func(Of Double, Double)
        Dim IsoVer As Func(Of Double, Double)
        Dim gcoX, gcoY As Integer
        Dim gcoZ As Double
        Dim coseX As Integer

        Call Me.db3_db_azzera()

        '--versante--

        If g_dp.CodiceLingua = "en" Then
            ' Option Compare Text makes the language test case-insensitive, so "EN" also selects
            ' English; any other code gives the Italian text.
            Me.gr2_desc = "Default slope."
        Else
            Me.gr2_desc = "Versante di esempio."
        End If

        Me.gr2_orda = OrigineDati.Nessuno
        Me.gr2_asc_xlco = 0
        Me.gr2_asc_ylco = 0
        Me.gr2_xyz_xmin = 0
        Me.gr2_xyz_ymin = 0
        Me.gr2_file_rsb = String.Empty

        '--numero di tipi di terreno--

        Call te3_predef()
        Call fo3_predef()

        '--vertici--

        IsoVer = AddressOf Me.mo3_IsoVer
        IsoPar = AddressOf Me.mo3_IsoPar
        ' 1800 = 30 columns (gcoX 0..29) × 60 rows (gcoY 0..59); this count must match the two
        ' loop bounds below.
        Me.ve2_nro = 1800

        'ascisse
        Dim rn As New Random
        ' Vertex index is gcoX * 60 + gcoY, so each column of 60 points is stored contiguously.
        ' Example: gcoX = 2, gcoY = 5 gives index 125, at x = 200, y ≈ 500. The triangle indices
        ' below rely on this layout.
        coseX = 0
        gcoX = 0
        Do
            gcoY = 0
            Do
                'interpolazione delle coordinate z
                '  l'interpolazione consiste di due funzioni
                '  sinusoidali per X e Y

                'sinusoide orizzzontale
                gcoZ = IsoPar(gcoY / 59) * 59 * 50
                'sinusoide verticale
                gcoZ = gcoZ + IsoVer(gcoX / 29) * 7 * 50

                'aggiunta della casualita
                cof1 = rn.NextDouble()
                ' NextDouble is in [0, 1), so cof1 is in [-1, 1). Random() without a seed takes
                ' the system tick count, so each reset builds a different surface unless two
                ' resets fall in the same tick.
                cof1 = 2 * (cof1 - 0.5)

                'aggiunta della casualita
                Me.ve2_x(coseX) = gcoX * 100
                ' x is never jittered, so columns stay on exact multiples of 100 (0..2900). y
                ' moves by at most ±25 and z by at most ±37.5. Both use the same cof1, so a point
                ' shifted +25 in y is also raised 37.5.
                Me.ve2_y(coseX) = gcoY * 100 + cof1 * 0.25 * 100 '  con massimo sfasamento 1/8 rispetto alla maglia
                Me.ve2_z(coseX) = gcoZ + cof1 * 0.75 * 50      '  con massimo scarto di 1/2 h rispetto alla maglia

                coseX += 1
                gcoY += 1
            Loop While gcoY <= 59
            gcoX += 1
        Loop While gcoX <= 29

        '--indici--

        Me.ve2_nind = 10266
        ' 10266 = 29 × 59 cells × 2 triangles × 3 indices; this is 3422 triangles.
        Dim indi As Integer
        indi = 0
        Dim gcoM As Integer
        gcoM = 0
        Dim gpg0, gpg1, gpg2, gpg3, gpcX As Integer
        Do
            gpcX = 0
            Do
                ' Corners of cell (gcoM, gpcX): g0 (x, y), g1 (x+1, y), g2 (x+1, y+1), g3 (x,
                ' y+1). The bounds stop at 28 and 58, one below the vertex count, because gpcX + 1
                ' = 60 would wrap into the next column.
                gpg0 = gcoM * 60 + gpcX
                gpg1 = (gcoM + 1) * 60 + gpcX
                gpg2 = (gcoM + 1) * 60 + gpcX + 1
                gpg3 = gcoM * 60 + gpcX + 1
                ' Two triangles per cell share the diagonal g0–g2. Both are wound g0→g1→g2 and
                ' g0→g2→g3, which is counterclockwise seen from +z.
                Me.ve2_ind(indi) = gpg0
                indi = indi + 1
                Me.ve2_ind(indi) = gpg1
                indi = indi + 1
                Me.ve2_ind(indi) = gpg2
                indi = indi + 1
                Me.ve2_ind(indi) = gpg0
                indi = indi + 1
                Me.ve2_ind(indi) = gpg2
                indi = indi + 1
                Me.ve2_ind(indi) = gpg3
                indi = indi + 1
                gpcX += 1
            Loop While gpcX <= 58
            gcoM += 1
        Loop While gcoM <= 28

        '--colore relativo all'altimetria--

        Dim gcoT As Integer
        Dim z0, z1, z2, cof As Double
        Dim T As Integer
        ' One terrain and one forest entry per triangle, not per vertex: ve2_iter and ve2_ifor run
        ' 0..3421.
        For gcoT = 0 To Me.ve2_nind \ 3 - 1
            z0 = Me.ve2_z(Me.ve2_ind(3 * gcoT))
            z1 = Me.ve2_z(Me.ve2_ind(3 * gcoT + 1))
            z2 = Me.ve2_z(Me.ve2_ind(3 * gcoT + 2))

            cof = (z0 + z1 + z2) / 3
            ' 2950 equals 59 * 50, the factor on the IsoPar term, so higher triangles get lower
            ' class indices. Example with te2_nro = 7: mean z 1475 gives (1 - 0.5) * 4 = 2.
            cof = 1 - cof / 2950
            cof = cof * (Me.te2_nro - 2 - 1)

            ' Math.Round rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
            T = Convert.ToInt32(Round(cof))
            ' The top class is te2_nro - 3, so the last two terrain types are never given here.
            ' Max comes after Min so the result is 0, not negative, when te2_nro is below 3.
            T = Min(T, Me.te2_nro - 2 - 1)
            T = Max(T, 0)
            Me.ve2_iter(gcoT) = T
            ' Every triangle starts on forest entry 0.
            Me.ve2_ifor(gcoT) = 0
        Next gcoT

        '--adiacenze--

        Dim gpInd As Integer

        Me.ve2_adi = 1

        ' Clears 400001 slots (0..400000) on every reset, so each ve2_adi* array must hold at
        ' least that many.
        For gpInd = 0 To Module1Glob.VE1003
            Me.ve2_adi0t(gpInd) = -1
            Me.ve2_adi0l(gpInd) = -1
            Me.ve2_adi1t(gpInd) = -1
            Me.ve2_adi1l(gpInd) = -1
            Me.ve2_adi2t(gpInd) = -1
            Me.ve2_adi2l(gpInd) = -1
        Next

        '--impostazioni isoline--

        'inclinazione prospettica
        Me.ii2_isoip = 1
        Me.ii2_nro = 0

        '--zone di distacco--

        Me.zd2_nro = 1

        Me.zd2_att(0) = True
        Me.zd2_desc(0) = lin_txt_("Zona 1", "Zone 1", g_dp.CodiceLingua)
        Me.zd2_cod(0) = "A"
        Me.zd2_tipo(0) = TipoDistacco.Segmento
        ' zd2_tipo was just set to Segmento, so with these defaults the Else branch is the one
        ' taken.
        If Me.zd2_tipo(0) = TipoDistacco.Punto Then
            Me.zd2_x0(0) = 1450
            Me.zd2_y0(0) = 5015
            Me.zd2_z0(0) = IsoPar(0.9) * 59 * 50 + IsoVer(0.5) * 7 * 50
            Me.zd2_x1(0) = Me.zd2_x0(0)
            Me.zd2_y1(0) = Me.zd2_y0(0)
            Me.zd2_z1(0) = Me.zd2_z0(0)
        Else
            ' 1160 = 0.4 × 2900 and 1740 = 0.6 × 2900, the grid x span. The long literals are
            ' those products as doubles. They match the IsoVer(0.4) and IsoVer(0.6) arguments used
            ' for z0 and z1.
            Me.zd2_x0(0) = 1160.0000000000002 '290 sull'asse x rispetto al centro della pendice
            Me.zd2_y0(0) = 5605 - 59 * 10  ' 590 sull'asse y rispetto al vertice superiore della pendice
            ' z is taken from the mesh formula without the random term, so it can differ from the
            ' nearby mesh height by up to 37.5.
            Me.zd2_z0(0) = IsoPar(0.9) * 59 * 50 + IsoVer(0.4) * 7 * 50
            Me.zd2_x1(0) = 1739.9999999999998 '290 sull'asse x rispetto al centro della pendice
            Me.zd2_y1(0) = Me.zd2_y0(0)
            Me.zd2_z1(0) = IsoPar(0.9) * 59 * 50 + IsoVer(0.6) * 7 * 50
        End If
        Me.zd2_r(0) = 0.00      'rotazione attorno all'asse z
        Me.zd2_t(0) = 0.00      'angolo suddivisione del segmento
        Me.zd2_col0(0) = g_dp.ParGlo(0).ParColor(2)
        Me.zd2_col1(0) = g_dp.ParGlo(0).ParColor(15)
        Me.zd2_di_pv(0) = 0.0025    'fratturazione scala 1 : 400
        Me.zd2_di_d(0) = 40         'dimensioni medie
        Me.zd2_di_d_sdev(0) = 0     'dimensioni medie deviazione standard
        Me.zd2_di_nro(0) = 100      'pezzi per evento
        ' --Velocita medie componenti e deviazioni standard--
        Me.zd2_di_velx(0) = 0.00                        'vel media x (da campione)
        Me.zd2_di_velx_sdev(0) = 100.0                  'vel dev std x (da campione)
        ' The release zone sits at y = 5015 and the barrier at y 295..590, so a negative mean y
        ' velocity points from the zone toward the barrier.
        Me.zd2_di_vely(0) = -1000.00                    'vel media y (da campione)
        Me.zd2_di_vely_sdev(0) = 0.00                   'vel dev std y (da campione)
        Me.zd2_di_velz(0) = 0.0                         'vel media z (da campione)
        Me.zd2_di_velz_sdev(0) = 0.0                    'vel dev std z (da campione)

        ' The five thresholds ascend and end at 100.
        Me.zd_zls_pc0 = 25
        Me.zd_zls_pc1 = 50
        Me.zd_zls_pc2 = 70
        Me.zd_zls_pc3 = 95
        Me.zd_zls_pc4 = 100

        '--barriere--

        Me.ba2_nro = 0

        Me.ba2_nro = 1

        ' The six points are symmetric about x = 1450: x = 290 × 1, 2, 3.5, 6.5, 8, 9 gives 290,
        ' 580, 1015, 1885, 2320, 2610. y dips from 590 to 295 and heights rise from 300 to 600
        ' toward the middle.
        Me.ba2_xi(0, 0) = 290
        Me.ba2_yi(0, 0) = 590
        Me.ba2_hi(0, 0) = 300
        Me.ba2_xi(0, 1) = 290 * 2
        Me.ba2_yi(0, 1) = 590 - 59 * 2
        Me.ba2_hi(0, 1) = 400
        Me.ba2_xi(0, 2) = 290 * 3.5
        Me.ba2_yi(0, 2) = 590 - 59 * 5
        Me.ba2_hi(0, 2) = 600
        Me.ba2_xi(0, 3) = 290 * 6.5
        Me.ba2_yi(0, 3) = 590 - 59 * 5
        Me.ba2_hi(0, 3) = 600
        Me.ba2_xi(0, 4) = 290 * 8
        Me.ba2_yi(0, 4) = 590 - 59 * 2
        Me.ba2_hi(0, 4) = 400
        Me.ba2_xi(0, 5) = 290 * 9
        Me.ba2_yi(0, 5) = 590
        Me.ba2_hi(0, 5) = 300
        'terreno
        Me.ba2_ti(0, 0) = -1
        ' Points 0..5 are filled here and above, so ba2_npt(0) below must equal 6. Adding a point
        ' means raising that count too.
        Me.ba2_ti(0, 1) = -1
        Me.ba2_ti(0, 2) = -1
        Me.ba2_ti(0, 3) = -1
        Me.ba2_ti(0, 4) = -1
        Me.ba2_ti(0, 5) = -1
        'numero di punti
        Me.ba2_npt(0) = 6
        'descrizioni e codici
        Me.ba2_att(0) = True
        Me.ba2_desc(0) = lin_txt_("Barriera 1", "Barrier 1", g_dp.CodiceLingua)
        Me.ba2_cod(0) = "A"
        'colori
        Me.ba2_colr(0) = g_dp.ParGlo(0).ParColor(1) 'Darkorange
        Me.ba2_colm(0) = g_dp.ParGlo(0).ParColor(12)  'Gray
        Me.ba2_colrs(0) = g_dp.ParGlo(0).ParColor(13)  'CornflowerBlue
        Me.ba2_colms(0) = g_dp.ParGlo(0).ParColor(14)  'LightSteelBlue
        'altezza interna
        Me.ba2_ib(0) = 0
        'luci medie
        Me.ba2_lm(0) = 0
        'energia limite
        Me.ba2_Sel(0) = 500000
        'energia media
        Me.ba2_Mel(0) = 1500000
        'percentuale zona spark
        Me.ba2_pzs(0) = 0.75
        'coefficienti a interpolazione lineare
        Me.ba2_cs0(0) = 0.75
        ' 0.75 + 0.25 = 1.
        Me.ba2_cs1(0) = 0.25
        'coefficiente a scostamento medio
        Me.ba2_cem(0) = 1
        'stato verifica
        Me.ba2_veri(0) = VerificaBarriera.Nessuna
        'factor of safety: indice barriera
        Me.ba2_ifs(0) = 0
        ' --Sezione in barriera corrente--
        Me.ba2_tipo = TipoBarriera.Anelastica
        Me.ba2_rn = 0.0
        Me.ba2_rn_sdv = 0.0
        Me.ba2_rt = 0.0
        Me.ba2_rt_sdv = 0.0
        Me.ba2_de = 0.0
        Me.ba2_de_sdv = 0.0

        'number of failure profiles sections assigned to the barrier
        Me.ba2_fsb_nro = 1
        'alloca fs2b su 1 sezione
        Call ba3_predef_fs_barriera(0)

        '--rilevati--

        Me.rp2_nro = 0
        Me.rp2_fs_grt = 1
        Me.rp2_fs_gdb = 1
        Me.rp2_fs_gvb = 1
        Me.rp2_fs_gpb = 1
        Me.rp2_fs_gmo = 1
        Me.rp2_fs_gvi = 1
        Me.rp2_dkt_mcat = True
        Me.rp2_dkt_n = 0.75
        Me.rp2_dkt_y = 0.04
        ' 200 * 1000 = 200000 and 2.1 * 1000 * 1000 = 2100000.
        Me.rp2_dkt_e = 200 * 1000
        Me.rp2_dkt_es = 2.1 * 1000 * 1000
        Me.rp2_dkc_mcat = False
        Me.rp2_dkc_n = 0.75
        Me.rp2_dkc_y = 200
        Me.rp2_dkc_e = 200 * 1000
        Me.rp2_dkc_es = 2.1 * 1000 * 1000
        Me.rp2_dbt_mcat = False
        Me.rp2_dbt_csi = 2.22
        Me.rp2_dbt_gam = 12
        Me.rp2_dyt_mcat = False
        Me.rp2_dyt_ks = 10
        Me.rp2_dyr_mcat = False
        Me.rp2_dyr_qc = 200
        Me.rp2_dyr_kq = 0.5
        Me.rp2_dyc_mcat = False
        Me.rp2_dyc_carm = True
        Me.rp2_dyc_fc = 500
        Me.rp2_dyc_b = 100
        Me.rp2_dyc_tc = 0.5
        Me.rp2_dyc_kd = 1

        '--berme--

        Me.bo2_nro = 0

        ' One berm per terrain type beyond two. With te2_nro of 2 or less there are none, and
        ' bo2_nro stays 0.
        If Me.te2_nro - 2 > 0 Then
            Me.bo2_nro = Me.te2_nro - 2
            gcoT = 0
            Do While gcoT < Me.bo2_nro
                Me.bo2_xi(gcoT) = 290 * 9
                ' "/" is floating-point division in VB, so positions are not truncated. With 5
                ' berms, y = 1200, 2400, 3600, 4800, 6000. With 7 berms, the first is 857.14… The
                ' last always lands at 6000, and all share x = 2610.
                Me.bo2_yi(gcoT) = (gcoT + 1) * 100 * 60 / Me.bo2_nro
                Me.bo2_hi(gcoT) = 100
                Me.bo2_ti(gcoT) = -1
                Me.bo2_desc(gcoT) = String.Empty
                Me.bo2_at(gcoT) = 2
                Me.bo2_rz(gcoT) = 0.0
                gcoT = gcoT + 1
            Loop
        End If

        '--analisi sezioni--

        Me.sc2_nro = 0

        '--elaborazione--

        Me.oc2_ana_pdi = True
        Me.oc2_ana_bar = True
        Me.oc2_ana_sez = True
        Me.oc2_ana_are = True
        Me.oc2_cas_fis = False
        ' The terrain above uses its own unseeded Random whatever this value is. Here the seed
        ' sits beside oc2_cas_fis = False.
        Me.oc2_cas_sem = 12345678
        Me.oc2_cas_usmin = True
        Me.oc2_cas_nsmin = 3.0   '  0.00135 al confine
        Me.oc2_cas_usmax = True
        Me.oc2_cas_nsmax = 3.0   '  0.00135 al confine
        Me.oc2_scarto = TipoAnalisiStatistica.PerEvento
        'scivolamento
        Me.oc2_scivse_tem = 0.00001 'scivolamento: soglia tempo
        Me.oc2_scivse_dis = 0.5     'scivolamento: soglia distanza
        Me.oc2_scivse_vel = 1.0     'scivolamento: soglia velocità
        Me.oc2_risstop = TipoArrestoMasso.Entrambi
        Me.oc2_risstop_en = 0.001   'energia di impatto inizio zona di collezione
        Me.oc2_risstop_vel = 0.5    'soglia velocità
        Me.oc2_modri = ModelloRimbalzo.CRSP
        Me.oc2_scrn_v = False
        Me.oc2_scrn_kv = 914        'valore velocità screening [km/h]
        Me.oc2_scrn_m = False
        Me.oc2_scrn_km = 500        'valore massa screening
        Me.oc2_crsp_cfF = 20        'coef. freni
        Me.oc2_crsp_cSF = 250       'coef. forza laterale [maggior valore => maggiore casualità]
        Me.oc2_crsp_cVn = 9         'coef. velocita
        Me.oc2_modrs = ModelloRotoScivolamento.Rotolamento
        Me.oc2_modrs0_sr = False

        '--visualizzazione--

        Me.od2_vis_nro = 0
        ' Clears 11 slots, 0..10, while the saved-image count starts at 0.
        For ifo = 0 To 10
            Call od3_vis_azzera(ifo)
        Next ifo

        '--sezioni 2d--

        'percorso di distacco
        Me.se2_p2d_x0 = 1450 'x0
        ' A straight line down the centre x = 1450. It stops 295 short of both y ends of the
        ' 0..5900 grid; 295 is also the lowest barrier y.
        Me.se2_p2d_y0 = 5605 'y0
        Me.se2_p2d_x1 = 1450 'x1
        Me.se2_p2d_y1 = 295  'y1

        'sezioni lineari
        Me.se2_l2d_nro = 1
        ' All 101 slots are cleared, with 501 vertices each (0..500). Each array must be at least
        ' that size. -1 in se2_lti means no table entry, since valid entries are >= 0.
        For ifo = 0 To 100
            Me.se2_l2d_desc(ifo) = String.Empty
            Me.se2_l2d_col(ifo) = g_dp.ParGlo(0).ParColor(7) ' colore di default: DimGray
            Me.se2_l2d_nve(ifo) = 0
            Dim j As Integer
            For j = 0 To 500
                Me.se2_l2d_xver(ifo, j) = 0
                Me.se2_l2d_yver(ifo, j) = 0
            Next
            Me.se2_lti(ifo) = -1
        Next ifo

        'sezioni poligonali
        Me.se2_a2d_nro = 1
        ' Same clearing with 1001 vertices per slot (0..1000). se2_ati uses -1 for no table entry.
        For ifo = 0 To 100
            Me.se2_a2d_desc(ifo) = String.Empty
            Me.se2_a2d_col(ifo) = g_dp.ParGlo(0).ParColor(7) ' colore di default: DimGray
            Me.se2_a2d_nve(ifo) = 0
            Dim j As Integer
            For j = 0 To 1000
                Me.se2_a2d_xver(ifo, j) = 0
                Me.se2_a2d_yver(ifo, j) = 0
            Next
            Me.se2_ati(ifo) = -1
        Next ifo

        '--impostazioni export files esri--

        'Profilo/Triangoio centrale
        Me.es2_shp_d_getrp = True
        ' These strings are file-name prefixes. es2_shp_d_pftrp ("tri") and es2_shp_pftrp
        ' ("profile") are separate fields and do not overwrite each other.
        Me.es2_shp_d_pftrp = "tri"

        'Sezioni lineari
        Me.es2_shp_d_gel2d = True
        Me.es2_shp_d_pfl2d = "l2d"

        'Sezioni poligonali
        Me.es2_shp_d_gea2d = True
        Me.es2_shp_d_pfa2d = "a2d"

        'energia [kJ]
        Me.es2_shp_ncene = "E"
        'velocità [m/s]
        Me.es2_shp_ncvel = "V"
        'variazione microstruttura
        Me.es2_shp_ncasp = "H"
        'dimensioni massi
        Me.es2_shp_ncdia = "d"
        'lunghezza, lateral spreading
        Me.es2_shp_nclun = "L"
        'velocità
        Me.es2_shp_ncvel = "V"
        'massa [kg]
        Me.es2_shp_ncmas = "M"
        'tempo massi sezione
        Me.es2_shp_nctem = "T"
        'numero massi singoli
        Me.es2_shp_ncnmt = "N"
        'numero massi singoli indici di failure
        Me.es2_shp_ncnmf = "Nstp"
        'indice di failure
        Me.es2_shp_ncpmf = "stp"

        'Zone di distacco
        Me.es2_shp_gezod = True
        Me.es2_shp_pfzod = "zod"

        'Barriere
        Me.es2_shp_gebar = True
        Me.es2_shp_pfbar = "bar"

        'Rilevati
        Me.es2_shp_geril = True
        Me.es2_shp_pfril = "emb"

        'Traiettoria
        Me.es2_shp_getra = True
        Me.es2_shp_pftra = "path"

        'Parametri di arresto
        Me.es2_shp_gepar = True
        Me.es2_shp_pfpar = "Pstop"

        'Profilo/Triangolo centrale
        Me.es2_shp_getrp = True
        Me.es2_shp_pftrp = "profile"

        'Triangoli centrali
        Me.es2_shp_getrc = True
        Me.es2_shp_pftrc = "tricen"

        'Isoline energie
        Me.es2_shp_geien = True
        Me.es2_shp_pfien = "isoE"

        'Isoline velocità
        Me.es2_shp_geive = True
        Me.es2_shp_pfive = "isoV"

        'isoline variazione microstruttura
        Me.es2_shp_geiap = True
        Me.es2_shp_pfiap = "isoH"

        'isoline numero massi
        Me.es2_shp_geint = True
        Me.es2_shp_pfint = "isoN"

        'isoline numero massi con indice di failure
        Me.es2_shp_geinf = True
        Me.es2_shp_pfinf = "isoNSTP"

        'isoline probabilità centroide in postazione rilevatore
        Me.es2_shp_geizr = True
        Me.es2_shp_pfizr = "isopcr"

        'isoline probabilità centroide in zona distacco
        Me.es2_shp_geizd = True
        Me.es2_shp_pfizd = "isopcd"

        'Comprimi scala
        Me.es2_shp_chiso = True

        '--condizioni di salvataggio importazione in arcgis--

        Me.im2_shp_csc = 1.0
        ' Shapefile attributes are stored in a dBase table whose field names hold at most 10
        ' characters. Every name set below fits, e.g. "zod_dvx0" has 8. Longer names will not
        ' match a field read from a .dbf.
        Me.im2_shp_a2d_desc = "Nome"
        Me.im2_shp_a2d_svusel = True
        Me.im2_shp_a2d_impter = False
        Me.im2_shp_a2d_svuter = False
        Me.im2_shp_a2d_rt = "ter_rt"
        Me.im2_shp_a2d_drt = "ter_drt"
        Me.im2_shp_a2d_rn = "ter_rn"
        Me.im2_shp_a2d_drn = "ter_drn"
        Me.im2_shp_a2d_de = "ter_de"
        Me.im2_shp_a2d_dde = "ter_dde"
        Me.im2_shp_a2d_mu = "ter_mu"
        Me.im2_shp_a2d_dmu = "ter_dmu"
        Me.im2_shp_a2d_sr = "ter_sr"
        Me.im2_shp_zd_desc = "Nome"
        Me.im2_shp_zd_proz = False
        Me.im2_shp_zd_prozdz = 0.0
        Me.im2_shp_zd_cod = "Cod"
        Me.im2_shp_zd_impdat = False
        Me.im2_shp_zd_svudat = True
        Me.im2_shp_zd_att = "zod_on"
        Me.im2_shp_zd_tip = "zod_tz"
        Me.im2_shp_zd_r = "zod_r"
        Me.im2_shp_zd_r_c = 1.0
        Me.im2_shp_zd_t = "zod_t"
        Me.im2_shp_zd_t_c = 1.0
        Me.im2_shp_zd_di_nro = "zod_n"
        Me.im2_shp_zd_di_d = "zod_d"
        Me.im2_shp_zd_di_d_c = 1.0
        Me.im2_shp_zd_di_dd = "zod_dd"
        Me.im2_shp_zd_di_dd_c = 1.0
        Me.im2_shp_zd_di_vx0 = "zod_vx0"
        Me.im2_shp_zd_di_vx0_c = 1.0
        Me.im2_shp_zd_di_dvx0 = "zod_dvx0"
        Me.im2_shp_zd_di_dvx0_c = 1.0
        Me.im2_shp_zd_di_vy0 = "zod_vy0"
        Me.im2_shp_zd_di_vy0_c = 1.0
        Me.im2_shp_zd_di_dvy0 = "zod_dvy0"
        Me.im2_shp_zd_di_dvy0_c = 1.0
        Me.im2_shp_zd_di_pv = "zod_p"
        Me.im2_shp_zd_di_pv_c = 1.0
        Me.im2_shp_ba_desc = "Nome"
        Me.im2_shp_ba_cod = "Cod"
        Me.im2_shp_ba_impdat = False
        Me.im2_shp_ba_svudat = True
        Me.im2_shp_ba_att = "bar_on"
        Me.im2_shp_ba_hi = "bar_h"
        Me.im2_shp_ba_hi_c = 1.0
        Me.im2_shp_ba_ib = "bar_i"
        Me.im2_shp_ba_sel = "bar_SEL"
        Me.im2_shp_ba_mel = "bar_MEL"
        Me.im2_shp_rp_desc = "Nome"
        Me.im2_shp_rp_proz = False
        Me.im2_shp_rp_impdat = False
        Me.im2_shp_rp_svudat = True
        Me.im2_shp_rp_inv = "emb_inv"
        Me.im2_shp_rp_rht = "emb_rht"
        Me.im2_shp_rp_rht_c = 1.0
        Me.im2_shp_rp_rls = "emb_rls"
        Me.im2_shp_rp_rls_c = 1.0
        Me.im2_shp_rp_ri0 = "emb_ri0"
        Me.im2_shp_rp_ri1 = "emb_ri1"
        Me.im2_shp_rp_rda = "emb_rda"
        Me.im2_shp_rp_rda_c = 1.0
        Me.im2_shp_rp_fht = "emb_fht"
        Me.im2_shp_rp_fht_c = 1.0
        Me.im2_shp_rp_flb = "emb_flb"
        Me.im2_shp_rp_flb_c = 1.0
        Me.im2_shp_rp_fi0 = "emb_fi0"
        Me.im2_shp_rp_fi1 = "emb_fi1"
        Me.im2_shp_rp_fda = "emb_fda"
        Me.im2_shp_rp_fda_c = 1.0
        Me.im2_shp_rp_rnt = "emb_rnt"
        Me.im2_shp_rp_fnt = "emb_fnt"
        Me.im2_shp_rp_appter = True
        Me.im2_shp_rp_usaims = True
        Me.im2_shp_rp_nroims = 1

    End Sub

#End Region

End Class
