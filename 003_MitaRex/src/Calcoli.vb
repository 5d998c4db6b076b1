' Converts the records of a DBGeoMassi database into the input objects of the MideVan rockfall
' library, and starts the trajectory calculation. Terrains and release zones each have two
' loaders: one fills a GeoCadutaMassi3D object and the other fills a plain list. Each pair uses
' the same mapping and ordering, so the two must be changed together. Each loader clears its
' target first, so it can be called again without leaving stale entries.
Imports MideVan.GeoCadutaMassi3D

Module Calcoli

    ''' <summary>
    ''' Passes the module-level g_db and g_ri to calcola_traiettorie, together with the caller's
    ''' message sink.
    ''' </summary>
    Friend Sub esegui_calcolo(ByVal ies As MideVan.IMsgEsecuzione)

        calcola_traiettorie(g_db, g_ri, ies)

    End Sub

    Friend Sub ImpostaTerreni(ByVal db As DBGeoMassi, ByVal cm3d As MideVan.GeoCadutaMassi3D)

        ' Terrain indices come out in a fixed order: database terrains take 0 to te2_nro - 1, and
        ' barriers follow.
        cm3d.SvuotaTerreni()
        For i As Integer = 0 To db.te2_nro - 1
            ' Each property below is written to index NumeroTerreni - 1, so each new terrain must
            ' be the last one in the collection when it is written.
            cm3d.AggiungiTerreno()
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Nome = db.te2_desc(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Colore = db.te2_colr(i).ToArgb
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Rn = db.te2_rn(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).DevRn = db.te2_rn_sdev(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Rt = db.te2_rt(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).DevRt = db.te2_rt_sdev(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Delta = db.te2_de(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).DevDelta = db.te2_de_sdev(i)
            cm3d.Terreno(cm3d.NumeroTerreni - 1).Sr = db.te2_sr(i)
        Next

        For i As Integer = 0 To db.ba2_nro - 1
            ' A barrier with fewer than two points is skipped, but the label still uses the
            ' database index. For example, if barrier 0 has one point and barrier 1 has three, a
            ' single terrain named "Barriera 2" is added at index te2_nro.
            If db.ba2_npt(i) >= 2 Then
                cm3d.AggiungiTerreno()
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Nome = String.Format("Barriera {0}", i + 1)
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Colore = Drawing.Color.White.ToArgb
                ' Every barrier gets the same ba2_ coefficients, the colour white and an Sr of
                ' zero; only its name differs.
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Rn = db.ba2_rn
                cm3d.Terreno(cm3d.NumeroTerreni - 1).DevRn = db.ba2_rn_sdv
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Rt = db.ba2_rt
                cm3d.Terreno(cm3d.NumeroTerreni - 1).DevRt = db.ba2_rt_sdv
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Delta = db.ba2_de
                cm3d.Terreno(cm3d.NumeroTerreni - 1).DevDelta = db.ba2_de_sdv
                cm3d.Terreno(cm3d.NumeroTerreni - 1).Sr = 0
            End If
        Next

    End Sub

    ''' <summary>
    ''' Builds the same terrain sequence as the GeoCadutaMassi3D overload, in a list instead; keep
    ''' both in step.
    ''' </summary>
    Friend Sub ImpostaTerreni(ByVal db As DBGeoMassi, ByVal ter As List(Of DatiTerreno))

        ter.Clear()
        For i As Integer = 0 To db.te2_nro - 1
            ter.Add(New DatiTerreno)
            ter(ter.Count - 1).Nome = db.te2_desc(i)
            ter(ter.Count - 1).Colore = db.te2_colr(i).ToArgb
            ter(ter.Count - 1).Rn = db.te2_rn(i)
            ter(ter.Count - 1).DevRn = db.te2_rn_sdev(i)
            ter(ter.Count - 1).Rt = db.te2_rt(i)
            ter(ter.Count - 1).DevRt = db.te2_rt_sdev(i)
            ter(ter.Count - 1).Delta = db.te2_de(i)
            ter(ter.Count - 1).DevDelta = db.te2_de_sdev(i)
            ter(ter.Count - 1).Sr = db.te2_sr(i)
        Next

        For i As Integer = 0 To db.ba2_nro - 1
            If db.ba2_npt(i) >= 2 Then
                ter.Add(New DatiTerreno)
                ter(ter.Count - 1).Nome = String.Format("Barriera {0}", i + 1)
                ter(ter.Count - 1).Colore = Drawing.Color.White.ToArgb
                ter(ter.Count - 1).Rn = db.ba2_rn
                ter(ter.Count - 1).DevRn = db.ba2_rn_sdv
                ter(ter.Count - 1).Rt = db.ba2_rt
                ter(ter.Count - 1).DevRt = db.ba2_rt_sdv
                ter(ter.Count - 1).Delta = db.ba2_de
                ter(ter.Count - 1).DevDelta = db.ba2_de_sdv
                ter(ter.Count - 1).Sr = 0
            End If
        Next

    End Sub

    Friend Sub ImpostaProfilo(ByVal db As DBGeoMassi, ByVal dpr As DatiProfilo)

        ' Loads the surface in dependency order: vertices, then triangle indices, then
        ' per-triangle data.
        dpr.Svuota()
        For i As Integer = 0 To db.ve2_nro - 1
            dpr.AggiungiVertice(New MideVan.G3dPunto(db.ve2_x(i), db.ve2_y(i), db.ve2_z(i)))
        Next
        For i As Integer = 0 To db.ve2_nind - 1
            dpr.AggiungiIndice(db.ve2_ind(i))
        Next
        ' Integer division gives one terrain per complete triangle. For example, 10 indices give 3
        ' terrains, and the leftover index gets none.
        For i As Integer = 0 To db.ve2_nind \ 3 - 1
            dpr.AggiungiTerreno(db.ve2_iter(i))
        Next
        ' Adjacency is loaded only when ve2_adi is 0. Each triangle then gets three (t, l) pairs
        ' taken from the adi0, adi1 and adi2 arrays.
        If db.ve2_adi = 0 Then
            For i As Integer = 0 To db.ve2_nind \ 3 - 1
                dpr.AggiungiAdiacenza(db.ve2_adi0t(i), db.ve2_adi0l(i), db.ve2_adi1t(i), db.ve2_adi1l(i), db.ve2_adi2t(i), db.ve2_adi2l(i))
            Next
        End If
        ' Contour lines are loaded only when ii2_isoip is 0. Each level ii2_lz(i) is passed as a
        ' group of ii2_nc(i) polylines.
        If db.ii2_isoip = 0 Then
            For i As Integer = 0 To db.ii2_nro - 1
                ' If ii2_nc(i) is 0, this declares an array with upper bound -1, which is empty,
                ' so the level is added with no polylines.
                Dim pls(db.ii2_nc(i) - 1) As MideVan.G3dPolilinea
                For j As Integer = 0 To db.ii2_nc(i) - 1
                    pls(j) = New MideVan.G3dPolilinea(db.ii2_npt(i, j))
                    For k As Integer = 0 To db.ii2_npt(i, j) - 1
                        pls(j).Vertice(k) = New MideVan.G3dPunto(db.ii2_px(i, j, k), db.ii2_py(i, j, k), db.ii2_pz(i, j, k))
                    Next
                Next
                dpr.AggiungiIsoIpse(db.ii2_lz(i), pls)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills a list with one entry per release zone, using the same mapping as the GeoCadutaMassi3D
    ''' overload below.
    ''' </summary>
    Friend Sub ImpostaPuntiDisgaggio(ByVal db As DBGeoMassi, ByVal pdi As List(Of DatiPuntoDisgaggio), ByVal gn As Double)

        pdi.Clear()
        For i As Integer = 0 To db.zd2_nro - 1
            pdi.Add(New DatiPuntoDisgaggio)
            ' Any zd2_tipo other than Punto is treated as an area defined by two corner points.
            If db.zd2_tipo(i) = Module1.TipoDistacco.Punto Then
                pdi(pdi.Count - 1).Tipo = TipoOrigine.Punto
                pdi(pdi.Count - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
                ' For a point source, both ends take the same coordinates, so code reading Punto0
                ' and Punto1 sees a zero-size zone.
                pdi(pdi.Count - 1).Punto1 = pdi(pdi.Count - 1).Punto0
            Else
                pdi(pdi.Count - 1).Tipo = TipoOrigine.Area
                pdi(pdi.Count - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
                pdi(pdi.Count - 1).Punto1 = New MideVan.G3dPunto(db.zd2_x1(i), db.zd2_y1(i), db.zd2_z1(i))
            End If
            pdi(pdi.Count - 1).Nome = db.zd2_desc(i)
            pdi(pdi.Count - 1).Masso.Diametro = db.zd2_di_d(i)
            pdi(pdi.Count - 1).Masso.DevDiametro = db.zd2_di_d_sdev(i)
            ' Density is zd2_di_pv * 10 / (gn / 100). For example, pv = 27 and gn = 981 give 270 /
            ' 9.81 ≈ 27.52. If gn is 0 the divisor is zero, and Double arithmetic then gives
            ' Infinity or NaN instead of throwing.
            pdi(pdi.Count - 1).Masso.Densita = db.zd2_di_pv(i) * 10 / (gn / 100)
            pdi(pdi.Count - 1).Masso.Velocita = New MideVan.G3dVettore(db.zd2_di_velx(i), db.zd2_di_vely(i), db.zd2_di_velz(i))
            pdi(pdi.Count - 1).Masso.DevVelocita = New MideVan.G3dVettore(db.zd2_di_velx_sdev(i), db.zd2_di_vely_sdev(i), db.zd2_di_velz_sdev(i))
            ' An inactive zone is still added, with zero blocks, so list positions stay aligned
            ' with the database zone indices.
            If Not db.zd2_att(i) Then
                pdi(pdi.Count - 1).NumeroMassi = 0
            Else
                pdi(pdi.Count - 1).NumeroMassi = db.zd2_di_nro(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same release-zone mapping as the list overload, with each entry addressed as the last of
    ''' NumeroPuntiDisgaggio.
    ''' </summary>
    Friend Sub ImpostaPuntiDisgaggio(ByVal db As DBGeoMassi, ByVal cm3d As MideVan.GeoCadutaMassi3D, ByVal gn As Double)

        cm3d.SvuotaPuntiDisgaggio()
        For i As Integer = 0 To db.zd2_nro - 1
            cm3d.AggiungiPuntoDisgaggio()
            If db.zd2_tipo(i) = Module1.TipoDistacco.Punto Then
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Tipo = TipoOrigine.Punto
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto1 = cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto0
            Else
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Tipo = TipoOrigine.Area
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto0 = New MideVan.G3dPunto(db.zd2_x0(i), db.zd2_y0(i), db.zd2_z0(i))
                cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Punto1 = New MideVan.G3dPunto(db.zd2_x1(i), db.zd2_y1(i), db.zd2_z1(i))
            End If
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Nome = db.zd2_desc(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.Diametro = db.zd2_di_d(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.DevDiametro = db.zd2_di_d_sdev(i)
            cm3d.PuntoDisgaggio(cm3d.NumeroPuntiDisgaggio - 1).Masso.Densita = db.zd2_di_pv(i) * 10 / (gn / 100)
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
    ''' Copies the eight barrier partial factors one to one from the ba2_fs_ fields.
    ''' </summary>
    Friend Sub ImpostaOpzioniBarriere(ByVal db As DBGeoMassi, ByVal fs As FsBarriere)

        fs.GammaRt = db.ba2_fs_grt
        fs.GammaDb = db.ba2_fs_gdb
        fs.GammaVb = db.ba2_fs_gvb
        fs.GammaPb = db.ba2_fs_gpb
        fs.GammaMo = db.ba2_fs_gmo
        fs.GammaEi = db.ba2_fs_gei
        fs.GammaBa = db.ba2_fs_gba
        fs.GammaBr = db.ba2_fs_gbr

    End Sub

    ''' <summary>
    ''' Copies the impact partial factors from the rp2_fs_ fields. Only six are set here, including
    ''' GammaVi, which the barrier set does not have.
    ''' </summary>
    Friend Sub ImpostaOpzioniImpatti(ByVal db As DBGeoMassi, ByVal fs As FsImpatti)

        fs.GammaRt = db.rp2_fs_grt
        fs.GammaDb = db.rp2_fs_gdb
        fs.GammaVb = db.rp2_fs_gvb
        fs.GammaPb = db.rp2_fs_gpb
        fs.GammaMo = db.rp2_fs_gmo
        fs.GammaVi = db.rp2_fs_gvi

    End Sub

End Module
