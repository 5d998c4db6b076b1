' Checks a DBGeoMassi model for missing or negative inputs and copies its surface, terrain,
' forest, detachment-zone and safety-factor data into MideVan.GeoCadutaMassi3D objects.
' controllo_modello_ returns an empty string when no check fails. Otherwise it returns one
' localized line per problem, so a caller can test the result before running the Imposta routines.
' Most Imposta routines come in two overloads: one fills the cm3d object through its Aggiungi
' methods and indexed accessors, the other fills a plain list. Each overload clears or empties its
' target first, so calling it again replaces the data instead of appending to it.
Option Compare Text

Module CalcoliGlob

    ''' <summary>
    ''' Collects every problem instead of stopping at the first one. lc is passed to lin_txt_
    ''' together with the Italian and English text of each message. The global checks come first: at
    ''' least 3 vertices and 3 indices (one triangle's worth), at least one material, and at least
    ''' one block. Per-item checks then run over terrains, forests, zones, barrier posts, barrier
    ''' energies and embankments, in that order, so the messages come out in the same order.
    ''' </summary>
    Friend Function controllo_modello_(ByVal db As DBGeoMassi, ByVal lc As String) As String
        Dim sb As New Text.StringBuilder
        ' sono definiti i vertici? fronte definito?
        If (db.ve2_nro < 3 OrElse db.ve2_nind < 3) Then _
            sb.AppendLine(lin_txt_("Errore: fronte non definito.", "Error: the slope is not defined.", lc))
        ' sono definiti i materiali?
        If (db.te2_nro < 1) Then _
            sb.AppendLine(lin_txt_("Errore: materiali non definiti.", "Error: Slope materials are not defined.", lc))
        ' sono definiti i massi?
        If (db.zd3_numero_massi_() <= 0) Then _
            sb.AppendLine(lin_txt_("Errore: massi non presenti.", "Error: no block is defined.", lc))
        ' Each terrain parameter with a deviation must be non-negative both as a mean and as mean
        ' minus deviation. For example, Rt = 0.3 with deviation 0.4 passes the first test but
        ' fails the second, because 0.3 - 0.4 = -0.1 < 0. Sr has no deviation, so only its value
        ' is tested.
        For i As Integer = 0 To db.te2_nro - 1
            If (db.te2_rt(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, Rt negativo.",
                                                     "Error: terrain {0}, negative Rt.", lc), db.te2_desc(i)))
            If (db.te2_rt(i) - db.te2_rt_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, Rt-ΔRt negativo.",
                                                     "Error: terrain {0}, negative Rt-ΔRt.", lc), db.te2_desc(i)))
            If (db.te2_rn(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, Rn negativo.",
                                                     "Error: terrain {0}, negative Rn.", lc), db.te2_desc(i)))
            If (db.te2_rn(i) - db.te2_rn_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, Rn-ΔRn negativo.",
                                                     "Error: terrain {0}, negative Rn-ΔRn.", lc), db.te2_desc(i)))
            If (db.te2_de(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, d negativo.",
                                                     "Error: terrain {0}, negative d.", lc), db.te2_desc(i)))
            If (db.te2_de(i) - db.te2_de_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, d-Δd negativo.",
                                                     "Error: terrain {0}, negative d-Δd.", lc), db.te2_desc(i)))
            If (db.te2_mu(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, mu negativo.",
                                                     "Error: terrain {0}, negative mu.", lc), db.te2_desc(i)))
            If (db.te2_mu(i) - db.te2_mu_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, mu-Δmu negativo.",
                                                     "Error: terrain {0}, negative mu-Δmu.", lc), db.te2_desc(i)))
            If (db.te2_sr(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: terreno {0}, Sr negativo.",
                                                     "Error: terrain {0}, negative Sr.", lc), db.te2_desc(i)))
        Next
        ' Forest parameters follow the same pair rule: H, mx, my and mz must each be ≥ 0, both
        ' alone and after subtracting their deviation.
        For i As Integer = 0 To db.fo2_nro - 1
            If (db.fo2_hz(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, H negativo.",
                                                     "Error: forest {0}, negative H.", lc), db.fo2_desc(i)))
            If (db.fo2_hz(i) - db.fo2_hz_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, H-ΔH negativo.",
                                                     "Error: forest {0}, negative H-ΔH.", lc), db.fo2_desc(i)))
            If (db.fo2_mx(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, mx negativo.",
                                                     "Error: forest {0}, negative mx.", lc), db.fo2_desc(i)))
            If (db.fo2_mx(i) - db.fo2_mx_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, mx-Δmx negativo.",
                                                     "Error: forest {0}, negative mx-Δmx.", lc), db.fo2_desc(i)))
            If (db.fo2_my(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, my negativo.",
                                                     "Error: forest {0}, negative my.", lc), db.fo2_desc(i)))
            If (db.fo2_my(i) - db.fo2_my_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, my-Δmy negativo.",
                                                     "Error: forest {0}, negative my-Δmy.", lc), db.fo2_desc(i)))
            If (db.fo2_mz(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, mz negativo.",
                                                     "Error: forest {0}, negative mz.", lc), db.fo2_desc(i)))
            If (db.fo2_mz(i) - db.fo2_mz_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: foresta {0}, mz-Δmz negativo.",
                                                     "Error: forest {0}, negative mz-Δmz.", lc), db.fo2_desc(i)))
        Next
        ' Zones are tested only on r, p and d, and only d has a deviation test. The zone label
        ' comes from zd3_nome_zona_(i), not from a stored description field.
        For i As Integer = 0 To db.zd2_nro - 1
            If (db.zd2_r(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: zona distacco {0}, r negativo.",
                                                     "Error: detach zone {0}, negative r.", lc), db.zd3_nome_zona_(i)))
            If (db.zd2_di_pv(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: zona distacco {0}, p negativo.",
                                                     "Error: detach zone {0}, negative p.", lc), db.zd3_nome_zona_(i)))
            If (db.zd2_di_d(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: zona distacco {0}, d negativo.",
                                                     "Error: detach zone {0}, negative d.", lc), db.zd3_nome_zona_(i)))
            If (db.zd2_di_d(i) - db.zd2_di_d_sdev(i) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: zona distacco {0}, d-Δd negativo.",
                                                     "Error: detach zone {0}, negative d-Δd.", lc), db.zd3_nome_zona_(i)))
        Next
        ' Every post of every barrier is tested for a negative height. The post is reported
        ' 1-based (im + 1), so the first post appears in the message as post 1.
        For ib As Integer = 0 To db.ba2_nro - 1
            Dim num_mont As Integer = db.ba2_npt(ib)
            For im As Integer = 0 To num_mont - 1
                If (db.ba2_hi(ib, im) < 0.0) Then _
                    sb.AppendLine(String.Format(lin_txt_("Errore: barriera {0}, montante {1}, h negativo.",
                                                         "Error: barrier {0}, post {1}, negative h.", lc), db.ba3_nome_barriera_(ib), im + 1))
            Next
            ' SEL and MEL are checked once per barrier, after all of its posts.
            If (db.ba2_Sel(ib) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: barriera {0}, SEL negativo.",
                                                     "Error: barrier {0}, negative SEL.", lc), db.ba3_nome_barriera_(ib)))
            If (db.ba2_Mel(ib) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: barriera {0}, MEL negativo.",
                                                     "Error: barrier {0}, negative MEL.", lc), db.ba3_nome_barriera_(ib)))
        Next
        ' Embankments have a single height check each, labelled by rp2_desc.
        For irl As Integer = 0 To db.rp2_nro - 1
            If (db.rp2_rht(irl) < 0.0) Then _
                sb.AppendLine(String.Format(lin_txt_("Errore: rilevato {0}, h negativo.",
                                                     "Error: embankment {0},  negative h.", lc), db.rp2_desc(irl)))
        Next
        ' An empty string here means every check passed.
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Rebuilds the engine's terrain list from scratch. SvuotaTerreni empties it, and each
    ''' AggiungiTerreno appends an entry that is then filled through index NumeroTerreni - 1, the
    ''' entry just added. Because the list starts empty, entry i matches db.te2 index i for the
    ''' ordinary terrains. Colors are stored as ARGB integers.
    ''' </summary>
    Friend Sub ImpostaTerreni(ByVal db As DBGeoMassi, ByVal cm3d As MideVan.GeoCadutaMassi3D)
        cm3d.SvuotaTerreni()
        For i As Integer = 0 To db.te2_nro - 1
            cm3d.AggiungiTerreno()
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Nome = db.te2_desc(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Colore = db.te2_colr(i).ToArgb
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Rn = db.te2_rn(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevRn = db.te2_rn_sdev(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Rt = db.te2_rt(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevRt = db.te2_rt_sdev(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Delta = db.te2_de(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevDelta = db.te2_de_sdev(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Mu = db.te2_mu(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevMu = db.te2_mu_sdev(i)
            cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Sr = db.te2_sr(i)
        Next
        ' aggiungo le barriere con caratteristiche speciali
        For i As Integer = 0 To db.ba2_nro - 1
            ' Only barriers with two or more posts get a terrain entry, named with the 1-based
            ' barrier index. For example, with three terrains where only barriers 0 and 2 have
            ' posts, entries 3 and 4 are "Barriera 1" and "Barriera 3". All barrier entries share
            ' the same scalar ba2_rn, ba2_rt and ba2_de values. Mu and DevMu are not assigned
            ' here, and Sr is forced to 0.
            If db.ba2_npt(i) >= 2 Then
                cm3d.AggiungiTerreno()
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Nome = String.Format("Barriera {0}", i + 1)
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Colore = System.Drawing.Color.White.ToArgb
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Rn = db.ba2_rn
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevRn = db.ba2_rn_sdv
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Rt = db.ba2_rt
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevRt = db.ba2_rt_sdv
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Delta = db.ba2_de
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).DevDelta = db.ba2_de_sdv
                cm3d.TipoTerreno(cm3d.NumeroTerreni - 1).Sr = 0.0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same mapping as the cm3d overload, but into a caller-owned list of DatiTerreno. The list is
    ''' cleared first, and each new item is filled through ter(ter.Count - 1) right after it is
    ''' added.
    ''' </summary>
    Friend Sub ImpostaTerreni(ByVal db As DBGeoMassi, ByVal ter As List(Of MideVan.GeoCadutaMassi3D.DatiTerreno))
        ter.Clear()
        For i As Integer = 0 To db.te2_nro - 1
            ter.Add(New MideVan.GeoCadutaMassi3D.DatiTerreno)
            ter(ter.Count - 1).Nome = db.te2_desc(i)
            ter(ter.Count - 1).Colore = db.te2_colr(i).ToArgb
            ter(ter.Count - 1).Rn = db.te2_rn(i)
            ter(ter.Count - 1).DevRn = db.te2_rn_sdev(i)
            ter(ter.Count - 1).Rt = db.te2_rt(i)
            ter(ter.Count - 1).DevRt = db.te2_rt_sdev(i)
            ter(ter.Count - 1).Delta = db.te2_de(i)
            ter(ter.Count - 1).DevDelta = db.te2_de_sdev(i)
            ter(ter.Count - 1).Mu = db.te2_mu(i)
            ter(ter.Count - 1).DevMu = db.te2_mu_sdev(i)
            ter(ter.Count - 1).Sr = db.te2_sr(i)
        Next
        ' aggiungo le barriere con caratteristiche speciali
        For i As Integer = 0 To db.ba2_nro - 1
            ' Same two-post filter and 1-based naming as the cm3d overload. Sr is fixed at 0, and
            ' Mu and DevMu keep whatever a new DatiTerreno holds.
            If db.ba2_npt(i) >= 2 Then
                ter.Add(New MideVan.GeoCadutaMassi3D.DatiTerreno)
                ter(ter.Count - 1).Nome = String.Format("Barriera {0}", i + 1)
                ter(ter.Count - 1).Colore = System.Drawing.Color.White.ToArgb
                ter(ter.Count - 1).Rn = db.ba2_rn
                ter(ter.Count - 1).DevRn = db.ba2_rn_sdv
                ter(ter.Count - 1).Rt = db.ba2_rt
                ter(ter.Count - 1).DevRt = db.ba2_rt_sdv
                ter(ter.Count - 1).Delta = db.ba2_de
                ter(ter.Count - 1).DevDelta = db.ba2_de_sdv
                ter(ter.Count - 1).Sr = 0.0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the engine's forest entries with the db.fo2 ones, in the same order. Each parameter
    ''' is copied together with its deviation, and the color is converted with ToArgb.
    ''' </summary>
    Friend Sub ImpostaForeste(ByVal db As DBGeoMassi, ByVal cm3d As MideVan.GeoCadutaMassi3D)
        cm3d.SvuotaForeste()
        For i As Integer = 0 To db.fo2_nro - 1
            cm3d.AggiungiForesta()
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Nome = db.fo2_desc(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Colore = db.fo2_colr(i).ToArgb
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Hz = db.fo2_hz(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).DevHz = db.fo2_hz_sdev(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Mux = db.fo2_mx(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).DevMux = db.fo2_mx_sdev(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Muy = db.fo2_my(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).DevMuy = db.fo2_my_sdev(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).Muz = db.fo2_mz(i)
            cm3d.TipoForesta(cm3d.NumeroForeste - 1).DevMuz = db.fo2_mz_sdev(i)
        Next
    End Sub

    ''' <summary>
    ''' List version of the forest copy. The list is cleared first, so after the call it holds
    ''' exactly db.fo2_nro items in db.fo2 order.
    ''' </summary>
    Friend Sub ImpostaForeste(ByVal db As DBGeoMassi, ByVal dfo As List(Of MideVan.GeoCadutaMassi3D.DatiForesta))
        dfo.Clear()
        For i As Integer = 0 To db.fo2_nro - 1
            dfo.Add(New MideVan.GeoCadutaMassi3D.DatiForesta)
            dfo(dfo.Count - 1).Nome = db.fo2_desc(i)
            dfo(dfo.Count - 1).Colore = db.fo2_colr(i).ToArgb
            dfo(dfo.Count - 1).Hz = db.fo2_hz(i)
            dfo(dfo.Count - 1).DevHz = db.fo2_hz_sdev(i)
            dfo(dfo.Count - 1).Mux = db.fo2_mx(i)
            dfo(dfo.Count - 1).DevMux = db.fo2_mx_sdev(i)
            dfo(dfo.Count - 1).Muy = db.fo2_my(i)
            dfo(dfo.Count - 1).DevMuy = db.fo2_my_sdev(i)
            dfo(dfo.Count - 1).Muz = db.fo2_mz(i)
            dfo(dfo.Count - 1).DevMuz = db.fo2_mz_sdev(i)
        Next
    End Sub

    ''' <summary>
    ''' Loads the surface into dpr after emptying it: vertices first, then the flat index list, then
    ''' per-triangle data. Indices are taken in groups of three, so ve2_nind \ 3 triangles each get
    ''' one terrain code and one forest code. For example, 12 indices give 4 triangles and a loop
    ''' from 0 to 3. Integer division drops a trailing partial group, so 13 indices also give 4.
    ''' </summary>
    Friend Sub ImpostaProfilo(ByVal db As DBGeoMassi, ByVal dpr As MideVan.GeoCadutaMassi3D.DatiProfilo)
        dpr.Svuota()
        For iv As Integer = 0 To db.ve2_nro - 1
            dpr.AggiungiVertice(New MideVan.G3dPunto(db.ve2_x(iv), db.ve2_y(iv), db.ve2_z(iv)))
        Next
        For iv As Integer = 0 To db.ve2_nind - 1
            dpr.AggiungiIndice(db.ve2_ind(iv))
        Next
        For ittc As Integer = 0 To db.ve2_nind \ 3 - 1
            dpr.AggiungiTerreno(db.ve2_iter(ittc))
            dpr.AggiungiForesta(db.ve2_ifor(ittc))
        Next
        ' Adjacency is copied only when ve2_adi is 0. Each triangle gets three t/l pairs (adi0,
        ' adi1, adi2) in a single call.
        If db.ve2_adi = 0 Then
            For idati As Integer = 0 To db.ve2_nind \ 3 - 1
                dpr.AggiungiAdiacenza(db.ve2_adi0t(idati), db.ve2_adi0l(idati), db.ve2_adi1t(idati), db.ve2_adi1l(idati), db.ve2_adi2t(idati), db.ve2_adi2l(idati))
            Next
        End If
        ' Contour lines are copied only when ii2_isoip is 0. For each level iz, ii2_nc(iz)
        ' polylines are built, each sized to ii2_npt(iz, ip) points. They are then passed to
        ' AggiungiIsoIpse together with that level's ii2_lz value.
        If db.ii2_isoip = 0 Then
            For iz As Integer = 0 To db.ii2_nro - 1
                ' The upper bound is count - 1, so ii2_nc(iz) = 0 gives an empty array, and
                ' AggiungiIsoIpse is still called for that level.
                Dim iso(db.ii2_nc(iz) - 1) As MideVan.G3dPolilinea
                For ip As Integer = 0 To db.ii2_nc(iz) - 1
                    iso(ip) = New MideVan.G3dPolilinea(db.ii2_npt(iz, ip))
                    For is1 As Integer = 0 To db.ii2_npt(iz, ip) - 1
                        iso(ip).Vertice(is1) = New MideVan.G3dPunto(db.ii2_px(iz, ip, is1), db.ii2_py(iz, ip, is1), db.ii2_pz(iz, ip, is1))
                    Next
                Next
                dpr.AggiungiIsoIpse(db.ii2_lz(iz), iso)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds one entry per zone in db.zd2 order, inactive zones included. A zone whose zd2_att is
    ''' False is kept with NumeroMassi = 0, so list positions still line up with db.zd2 indices.
    ''' </summary>
    Friend Sub ImpostaPuntiDisgaggio(ByVal db As DBGeoMassi, ByVal pdi As List(Of MideVan.GeoCadutaMassi3D.DatiPuntoDisgaggio), ByVal gn As Double)
        pdi.Clear()
        For i As Integer = 0 To db.zd2_nro - 1
            pdi.Add(New MideVan.GeoCadutaMassi3D.DatiPuntoDisgaggio)
            ' Only TipoDistacco.Punto maps to Puntuale. Every other zone type becomes Lineare.
            If db.zd2_tipo(i) = TipoDistacco.Punto Then
                pdi(pdi.Count - 1).Tipo = MideVan.GeoCadutaMassi3D.TipoOrigine.Puntuale
            Else
                pdi(pdi.Count - 1).Tipo = MideVan.GeoCadutaMassi3D.TipoOrigine.Lineare
            End If
            pdi(pdi.Count - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
            pdi(pdi.Count - 1).Punto1 = New MideVan.G3dPunto(db.zd2_x1(i), db.zd2_y1(i), db.zd2_z1(i))
            pdi(pdi.Count - 1).Raggio = db.zd2_r(i)
            ' zd2_t is stored in degrees and converted to radians; for example, 90 becomes π/2 ≈
            ' 1.5708.
            pdi(pdi.Count - 1).Angolo = db.zd2_t(i) * Math.PI / 180.0
            pdi(pdi.Count - 1).Nome = db.zd3_nome_zona_(i)
            pdi(pdi.Count - 1).Masso.Diametro = db.zd2_di_d(i)
            pdi(pdi.Count - 1).Masso.DevDiametro = db.zd2_di_d_sdev(i)
            ' Density is zd2_di_pv times 10, divided by gn/100. For example, pv = 27 and gn = 981
            ' give 270 / 9.81 ≈ 27.52. Because this is Double arithmetic, gn = 0 yields Infinity
            ' (or NaN when pv is also 0) instead of raising an exception.
            pdi(pdi.Count - 1).Masso.Densita = db.zd2_di_pv(i) * 10.0 / (gn / 100)
            pdi(pdi.Count - 1).Masso.Velocita = New MideVan.G3dVettore(db.zd2_di_velx(i), db.zd2_di_vely(i), db.zd2_di_velz(i))
            pdi(pdi.Count - 1).Masso.DevVelocita = New MideVan.G3dVettore(db.zd2_di_velx_sdev(i), db.zd2_di_vely_sdev(i), db.zd2_di_velz_sdev(i))
            ' The block count is taken from zd2_di_nro only for active zones.
            If Not db.zd2_att(i) Then
                pdi(pdi.Count - 1).NumeroMassi = 0
            Else
                pdi(pdi.Count - 1).NumeroMassi = db.zd2_di_nro(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same conversion as the list overload, written into cm3d through AggiungiPuntoDisgaggio and
    ''' index NumeroPuntiDisgaggio - 1. The degree-to-radian angle and the gn-based density use the
    ''' same formulas, so the two overloads must be changed together.
    ''' </summary>
    Friend Sub ImpostaPuntiDisgaggio(ByVal db As DBGeoMassi, ByVal cm3d As MideVan.GeoCadutaMassi3D, ByVal gn As Double)
        cm3d.SvuotaPuntiDisgaggio()
        For i As Integer = 0 To db.zd2_nro - 1
            cm3d.AggiungiPuntoDisgaggio()
            If db.zd2_tipo(i) = TipoDistacco.Punto Then
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Tipo = MideVan.GeoCadutaMassi3D.TipoOrigine.Puntuale
            Else
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Tipo = MideVan.GeoCadutaMassi3D.TipoOrigine.Lineare
            End If
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto1 = New MideVan.G3dPunto(db.zd2_x1(i), db.zd2_y1(i), db.zd2_z1(i))
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Raggio = db.zd2_r(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Angolo = db.zd2_t(i) * Math.PI / 180.0
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Nome = db.zd3_nome_zona_(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.Diametro = db.zd2_di_d(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.DevDiametro = db.zd2_di_d_sdev(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.Densita = db.zd2_di_pv(i) * 10.0 / (gn / 100)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.Velocita = New MideVan.G3dVettore(db.zd2_di_velx(i), db.zd2_di_vely(i), db.zd2_di_velz(i))
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.DevVelocita = New MideVan.G3dVettore(db.zd2_di_velx_sdev(i), db.zd2_di_vely_sdev(i), db.zd2_di_velz_sdev(i))
            If Not db.zd2_att(i) Then
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).NumeroMassi = 0
            Else
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).NumeroMassi = db.zd2_di_nro(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Packs the five zd_zls_pc values into a new 5-element array (Dim zls(4) holds indices 0 to 4)
    ''' in order pc0 to pc4. It then assigns that array to ZoneArrestoPercentuale, replacing any
    ''' previous array rather than changing it in place.
    ''' </summary>
    Friend Sub ImpostaOpzioniDistacchi(ByVal db As DBGeoMassi, ByVal opz As MideVan.GeoCadutaMassi3D.OpzioniCalcolo)
        Dim zls(4) As Double
        zls(0) = db.zd_zls_pc0
        zls(1) = db.zd_zls_pc1
        zls(2) = db.zd_zls_pc2
        zls(3) = db.zd_zls_pc3
        zls(4) = db.zd_zls_pc4
        opz.ZoneArrestoPercentuale = zls
    End Sub

    ''' <summary>
    ''' Copies the eight factors of set ifs from the ba2_fsb arrays into fs. ifs must be a valid
    ''' index into every one of those arrays.
    ''' </summary>
    Friend Sub ImpostaOpzioniBarriere(ByVal db As DBGeoMassi, ByVal ifs As Integer, ByVal fs As MideVan.GeoCadutaMassi3D.FsBarriere)
        fs.GammaDp = db.ba2_fsb_dp(ifs)
        fs.GammaRb = db.ba2_fsb_rb(ifs)
        fs.GammaVol = db.ba2_fsb_vo(ifs)
        fs.GammaGamma = db.ba2_fsb_ga(ifs)
        fs.GammaTr = db.ba2_fsb_tr(ifs)
        fs.GammaR = db.ba2_fsb_r(ifs)
        fs.GammaH = db.ba2_fsb_h(ifs)
        fs.GammaE = db.ba2_fsb_e(ifs)
    End Sub

    ''' <summary>
    ''' Copies six rp2_fs scalars into fs, pairing each source field with the Gamma property on the
    ''' same line. Unlike the barrier routine, GammaH and GammaE are not assigned here, so they keep
    ''' whatever fs already holds.
    ''' </summary>
    Friend Sub ImpostaOpzioniImpatti(ByVal db As DBGeoMassi, ByVal fs As MideVan.GeoCadutaMassi3D.FsImpatti)
        fs.GammaDp = db.rp2_fs_grt
        fs.GammaRb = db.rp2_fs_gdb
        fs.GammaVol = db.rp2_fs_gvb
        fs.GammaGamma = db.rp2_fs_gpb
        fs.GammaTr = db.rp2_fs_gmo
        fs.GammaR = db.rp2_fs_gvi
    End Sub

End Module
