''' <summary>
''' Reads and writes the whole project held in g_db as named values through MideVan.AppSalvaFile and
''' MideVan.AppApriFile. Each key written by file_salva needs a matching Case in file_apri under the
''' same spelling, or that value is dropped on the next load.
''' </summary>
Module ApriSalva
    ''' <summary>
    ''' Writes every section of the project held in g_db as named values, one section after another:
    ''' scalar settings, vertices and index lists, nested point sets, then per-item and global
    ''' values for each numbered collection. Every indexed value carries its position as one to
    ''' three trailing index arguments to SalvaValore. file_apri reads these back by name and index
    ''' only, so the order of the calls is free to change, but each key name and value type written
    ''' here must stay matched by a Case in file_apri.
    ''' </summary>
    Friend Sub file_salva(ByVal nomefile As String)

        ' Opens the output named by nomefile and passes the program title and release from g_dp
        ' along with it; all SalvaValore calls in this method come between this call and
        ' TerminaSalvataggio at the end.
        MideVan.AppSalvaFile.IniziaSalvataggio(nomefile, g_dp.TitoloProg, g_dp.Release)
        ' The gr2 values are single settings saved without an index; file_apri reads gr2_desc back
        ' as a string, gr2_orda as an Integer and the four coordinate limits as Doubles.
        MideVan.AppSalvaFile.SalvaValore("gr2_desc", g_db.gr2_desc)
        MideVan.AppSalvaFile.SalvaValore("gr2_orda", g_db.gr2_orda)
        MideVan.AppSalvaFile.SalvaValore("gr2_asc_xlco", g_db.gr2_asc_xlco)
        MideVan.AppSalvaFile.SalvaValore("gr2_asc_ylco", g_db.gr2_asc_ylco)
        MideVan.AppSalvaFile.SalvaValore("gr2_xyz_xmin", g_db.gr2_xyz_xmin)
        MideVan.AppSalvaFile.SalvaValore("gr2_xyz_ymin", g_db.gr2_xyz_ymin)

        ' i, j and k are reused by every loop below, for the first, second and third index of the
        ' arrays being written.
        Dim i, j, k As Integer

        ' Each collection writes its count before its items so the file holds the size, but the
        ' loops are bounded only by g_db's current counts. Indices at or above the count are never
        ' written, so stale entries in the arrays are left out of the file.
        MideVan.AppSalvaFile.SalvaValore("ve2_nro", g_db.ve2_nro)
        ' When ve2_nro is zero the range is 0 To -1, so the loop body never runs and only the
        ' count is written.
        For i = 0 To g_db.ve2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("ve2_x", g_db.ve2_x(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_y", g_db.ve2_y(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_z", g_db.ve2_z(i), i)
        Next
        ' ve2_nind counts the ve2_ind entries, which are stored separately from the vertex count
        ' ve2_nro.
        MideVan.AppSalvaFile.SalvaValore("ve2_nind", g_db.ve2_nind)
        For i = 0 To g_db.ve2_nind - 1
            MideVan.AppSalvaFile.SalvaValore("ve2_ind", g_db.ve2_ind(i), i)
        Next
        ' The per-group arrays have one entry per three index values, found by integer division:
        ' with ve2_nind = 12 the loop writes indices 0 to 3, and with ve2_nind = 10 it still
        ' writes three entries, 0 to 2, because 10 \ 3 = 3.
        For i = 0 To (g_db.ve2_nind \ 3) - 1
            MideVan.AppSalvaFile.SalvaValore("ve2_iter", g_db.ve2_iter(i), i)
        Next
        ' ve2_adi is a single Integer saved before the grouped arrays; the loader reads it back
        ' with ValoreInteger.
        MideVan.AppSalvaFile.SalvaValore("ve2_adi", g_db.ve2_adi)
        ' The six ve2_adi arrays share the same nind \ 3 bound as ve2_iter, so each group of three
        ' indices gets one value in every array.
        For i = 0 To (g_db.ve2_nind \ 3) - 1
            MideVan.AppSalvaFile.SalvaValore("ve2_adi0t", g_db.ve2_adi0t(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_adi0l", g_db.ve2_adi0l(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_adi1t", g_db.ve2_adi1t(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_adi1l", g_db.ve2_adi1l(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_adi2t", g_db.ve2_adi2t(i), i)
            MideVan.AppSalvaFile.SalvaValore("ve2_adi2l", g_db.ve2_adi2l(i), i)
        Next

        ' ii2_isoip is a single setting; file_apri resets it to 1 before reading, so a file
        ' without this key loads with 1.
        MideVan.AppSalvaFile.SalvaValore("ii2_isoip", g_db.ii2_isoip)
        ' ii2 data nests three levels deep: ii2_nro entries, each holding ii2_nc(i) sub-entries,
        ' each holding ii2_npt(i, j) points.
        MideVan.AppSalvaFile.SalvaValore("ii2_nro", g_db.ii2_nro)
        For i = 0 To g_db.ii2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("ii2_lz", g_db.ii2_lz(i), i)
            MideVan.AppSalvaFile.SalvaValore("ii2_nc", g_db.ii2_nc(i), i)
            ' The inner bounds come from ii2_nc(i) and ii2_npt(i, j), which are written just
            ' before the loop they bound, so every count in the file precedes the values it
            ' governs.
            For j = 0 To g_db.ii2_nc(i) - 1
                MideVan.AppSalvaFile.SalvaValore("ii2_npt", g_db.ii2_npt(i, j), i, j)
                ' Worked example: with ii2_nro = 1, ii2_nc(0) = 2, ii2_npt(0,0) = 3 and
                ' ii2_npt(0,1) = 4, this loop runs 3 + 4 = 7 times and writes 21 coordinate values
                ' keyed by three indices.
                For k = 0 To g_db.ii2_npt(i, j) - 1
                    MideVan.AppSalvaFile.SalvaValore("ii2_px", g_db.ii2_px(i, j, k), i, j, k)
                    MideVan.AppSalvaFile.SalvaValore("ii2_py", g_db.ii2_py(i, j, k), i, j, k)
                    MideVan.AppSalvaFile.SalvaValore("ii2_pz", g_db.ii2_pz(i, j, k), i, j, k)
                Next
            Next
        Next

        ' te2 items are saved one index at a time; every array is written for each index below
        ' te2_nro.
        MideVan.AppSalvaFile.SalvaValore("te2_nro", g_db.te2_nro)
        For i = 0 To g_db.te2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("te2_desc", g_db.te2_desc(i), i)
            ' Colors are stored as their 32-bit ARGB Integer, and file_apri rebuilds them with
            ' Color.FromArgb. A named color comes back as an unnamed color with the same channel
            ' values.
            MideVan.AppSalvaFile.SalvaValore("te2_colr", g_db.te2_colr(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("te2_rt", g_db.te2_rt(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_rt_sdev", g_db.te2_rt_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_rn", g_db.te2_rn(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_rn_sdev", g_db.te2_rn_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_de", g_db.te2_de(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_de_sdev", g_db.te2_de_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("te2_sr", g_db.te2_sr(i), i)
        Next

        ' zd2 items hold two corner points, two colors and a set of mean and sdev pairs per index.
        ' The loader can also build zone 0 from the single-zone ma2 keys, but this method only
        ' ever writes the zd2 form.
        MideVan.AppSalvaFile.SalvaValore("zd2_nro", g_db.zd2_nro)
        For i = 0 To g_db.zd2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("zd2_att", g_db.zd2_att(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_tipo", g_db.zd2_tipo(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_desc", g_db.zd2_desc(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_x0", g_db.zd2_x0(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_y0", g_db.zd2_y0(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_z0", g_db.zd2_z0(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_x1", g_db.zd2_x1(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_y1", g_db.zd2_y1(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_z1", g_db.zd2_z1(i), i)
            ' Both zone colors go through ToArgb, the same way te2_colr does, and file_apri reads
            ' them back with ValoreInteger.
            MideVan.AppSalvaFile.SalvaValore("zd2_col0", g_db.zd2_col0(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("zd2_col1", g_db.zd2_col1(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_pv", g_db.zd2_di_pv(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_d", g_db.zd2_di_d(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_d_sdev", g_db.zd2_di_d_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_nro", g_db.zd2_di_nro(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_velx", g_db.zd2_di_velx(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_velx_sdev", g_db.zd2_di_velx_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_vely", g_db.zd2_di_vely(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_vely_sdev", g_db.zd2_di_vely_sdev(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_velz", g_db.zd2_di_velz(i), i)
            MideVan.AppSalvaFile.SalvaValore("zd2_di_velz_sdev", g_db.zd2_di_velz_sdev(i), i)
        Next

        ' For each barrier the points are written before its ba2_npt. The loader places every
        ' value by index and does not depend on this order.
        MideVan.AppSalvaFile.SalvaValore("ba2_nro", g_db.ba2_nro)
        For i = 0 To g_db.ba2_nro - 1
            ' The point loop is bounded by ba2_npt(i). A barrier with zero points writes no
            ' ba2_xi, ba2_yi or ba2_hi keys, only its per-item values below.
            For j = 0 To g_db.ba2_npt(i) - 1
                MideVan.AppSalvaFile.SalvaValore("ba2_xi", g_db.ba2_xi(i, j), i, j)
                MideVan.AppSalvaFile.SalvaValore("ba2_yi", g_db.ba2_yi(i, j), i, j)
                MideVan.AppSalvaFile.SalvaValore("ba2_hi", g_db.ba2_hi(i, j), i, j)
            Next
            ' ba2_att is saved as a Boolean; file_apri defaults it to True for indices 0 to 30
            ' before reading, so a missing key leaves the barrier active.
            MideVan.AppSalvaFile.SalvaValore("ba2_att", g_db.ba2_att(i), i)
            ' A ba2_npt of zero or less is changed by file_apri after loading into a two-point
            ' barrier built from the legacy arrays, so a barrier saved with no points comes back
            ' with two.
            MideVan.AppSalvaFile.SalvaValore("ba2_npt", g_db.ba2_npt(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_desc", g_db.ba2_desc(i), i)
            ' These four colors are written as ARGB Integers; when a key is missing, file_apri
            ' falls back to the colors it set from g_dp.ParGlo(0).ParColor before reading.
            MideVan.AppSalvaFile.SalvaValore("ba2_colr", g_db.ba2_colr(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("ba2_colm", g_db.ba2_colm(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("ba2_colrs", g_db.ba2_colrs(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("ba2_colms", g_db.ba2_colms(i).ToArgb, i)
            MideVan.AppSalvaFile.SalvaValore("ba2_ib", g_db.ba2_ib(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_lm", g_db.ba2_lm(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_Sel", g_db.ba2_Sel(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_Mel", g_db.ba2_Mel(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_pzs", g_db.ba2_pzs(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_cs0", g_db.ba2_cs0(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_cs1", g_db.ba2_cs1(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_cem", g_db.ba2_cem(i), i)
            MideVan.AppSalvaFile.SalvaValore("ba2_veri", g_db.ba2_veri(i), i)
        Next

        ' The ba2 values from here on are single settings shared by all barriers and carry no
        ' index.
        MideVan.AppSalvaFile.SalvaValore("ba2_tipo", g_db.ba2_tipo)
        MideVan.AppSalvaFile.SalvaValore("ba2_rn", g_db.ba2_rn)
        MideVan.AppSalvaFile.SalvaValore("ba2_rt", g_db.ba2_rt)
        MideVan.AppSalvaFile.SalvaValore("ba2_de", g_db.ba2_de)
        MideVan.AppSalvaFile.SalvaValore("ba2_rn_sdv", g_db.ba2_rn_sdv)
        MideVan.AppSalvaFile.SalvaValore("ba2_rt_sdv", g_db.ba2_rt_sdv)
        MideVan.AppSalvaFile.SalvaValore("ba2_de_sdv", g_db.ba2_de_sdv)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_grt", g_db.ba2_fs_grt)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gdb", g_db.ba2_fs_gdb)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gvb", g_db.ba2_fs_gvb)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gpb", g_db.ba2_fs_gpb)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gmo", g_db.ba2_fs_gmo)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gei", g_db.ba2_fs_gei)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gba", g_db.ba2_fs_gba)
        MideVan.AppSalvaFile.SalvaValore("ba2_fs_gbr", g_db.ba2_fs_gbr)

        ' rp2 follows the same pattern as ba2: a count, then points per item bounded by
        ' rp2_npt(i), then per-item values.
        MideVan.AppSalvaFile.SalvaValore("rp2_nro", g_db.rp2_nro)
        For i = 0 To g_db.rp2_nro - 1
            For j = 0 To g_db.rp2_npt(i) - 1
                MideVan.AppSalvaFile.SalvaValore("rp2_xi", g_db.rp2_xi(i, j), i, j)
                MideVan.AppSalvaFile.SalvaValore("rp2_yi", g_db.rp2_yi(i, j), i, j)
                MideVan.AppSalvaFile.SalvaValore("rp2_zi", g_db.rp2_zi(i, j), i, j)
            Next

            ' rp2_npt is written after its points; file_apri resets rp2_nro to 0 before reading,
            ' so a file without rp2 keys loads with no rp2 items.
            MideVan.AppSalvaFile.SalvaValore("rp2_npt", g_db.rp2_npt(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_desc", g_db.rp2_desc(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rtts", g_db.rp2_rtts(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rtt0", g_db.rp2_rtt0(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rtt1", g_db.rp2_rtt1(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rda", g_db.rp2_rda(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rht", g_db.rp2_rht(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_rls", g_db.rp2_rls(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_ri0", g_db.rp2_ri0(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_ri1", g_db.rp2_ri1(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_fttb", g_db.rp2_fttb(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_ftt0", g_db.rp2_ftt0(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_ftt1", g_db.rp2_ftt1(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_fda", g_db.rp2_fda(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_fht", g_db.rp2_fht(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_flb", g_db.rp2_flb(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_fi0", g_db.rp2_fi0(i), i)
            MideVan.AppSalvaFile.SalvaValore("rp2_fi1", g_db.rp2_fi1(i), i)
        Next

        ' The rp2 values from here on are unindexed. The _mcat entries and rp2_dyc_carm are
        ' Booleans and the rest are Doubles, matching the ValoreBoolean and ValoreDouble reads in
        ' file_apri.
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_grt", g_db.rp2_fs_grt)
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_gdb", g_db.rp2_fs_gdb)
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_gvb", g_db.rp2_fs_gvb)
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_gpb", g_db.rp2_fs_gpb)
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_gmo", g_db.rp2_fs_gmo)
        MideVan.AppSalvaFile.SalvaValore("rp2_fs_gvi", g_db.rp2_fs_gvi)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkt_mcat", g_db.rp2_dkt_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkt_n", g_db.rp2_dkt_n)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkt_y", g_db.rp2_dkt_y)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkt_e", g_db.rp2_dkt_e)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkt_es", g_db.rp2_dkt_es)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkc_mcat", g_db.rp2_dkc_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkc_n", g_db.rp2_dkc_n)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkc_y", g_db.rp2_dkc_y)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkc_e", g_db.rp2_dkc_e)
        MideVan.AppSalvaFile.SalvaValore("rp2_dkc_es", g_db.rp2_dkc_es)
        MideVan.AppSalvaFile.SalvaValore("rp2_dbt_mcat", g_db.rp2_dbt_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dbt_csi", g_db.rp2_dbt_csi)
        MideVan.AppSalvaFile.SalvaValore("rp2_dbt_gam", g_db.rp2_dbt_gam)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyt_mcat", g_db.rp2_dyt_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyt_ks", g_db.rp2_dyt_ks)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyr_mcat", g_db.rp2_dyr_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyr_qc", g_db.rp2_dyr_qc)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyr_kq", g_db.rp2_dyr_kq)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_mcat", g_db.rp2_dyc_mcat)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_carm", g_db.rp2_dyc_carm)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_fc", g_db.rp2_dyc_fc)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_b", g_db.rp2_dyc_b)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_tc", g_db.rp2_dyc_tc)
        MideVan.AppSalvaFile.SalvaValore("rp2_dyc_kd", g_db.rp2_dyc_kd)

        ' bo2 items are single points with an Integer attribute bo2_at, one index each.
        MideVan.AppSalvaFile.SalvaValore("bo2_nro", g_db.bo2_nro)
        For i = 0 To g_db.bo2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("bo2_xi", g_db.bo2_xi(i), i)
            MideVan.AppSalvaFile.SalvaValore("bo2_yi", g_db.bo2_yi(i), i)
            MideVan.AppSalvaFile.SalvaValore("bo2_hi", g_db.bo2_hi(i), i)
            MideVan.AppSalvaFile.SalvaValore("bo2_at", g_db.bo2_at(i), i)
        Next

        ' sc2 items pair a description with two 2D points, x0/y0 and x1/y1.
        MideVan.AppSalvaFile.SalvaValore("sc2_nro", g_db.sc2_nro)
        For i = 0 To g_db.sc2_nro - 1
            MideVan.AppSalvaFile.SalvaValore("sc2_desc", g_db.sc2_desc(i), i)
            MideVan.AppSalvaFile.SalvaValore("sc2_x0", g_db.sc2_x0(i), i)
            MideVan.AppSalvaFile.SalvaValore("sc2_y0", g_db.sc2_y0(i), i)
            MideVan.AppSalvaFile.SalvaValore("sc2_x1", g_db.sc2_x1(i), i)
            MideVan.AppSalvaFile.SalvaValore("sc2_y1", g_db.sc2_y1(i), i)
        Next

        ' The oc2 options are unindexed and mixed in type: ana, cas_fis and scrn_v/scrn_m are
        ' Booleans, cas_sem, scarto and risstop are Integers, and the rest are Doubles.
        MideVan.AppSalvaFile.SalvaValore("oc2_ana_bar", g_db.oc2_ana_bar)
        MideVan.AppSalvaFile.SalvaValore("oc2_ana_sez", g_db.oc2_ana_sez)
        MideVan.AppSalvaFile.SalvaValore("oc2_ana_are", g_db.oc2_ana_are)
        MideVan.AppSalvaFile.SalvaValore("oc2_cas_fis", g_db.oc2_cas_fis)
        MideVan.AppSalvaFile.SalvaValore("oc2_cas_sem", g_db.oc2_cas_sem)
        MideVan.AppSalvaFile.SalvaValore("oc2_scarto", g_db.oc2_scarto)
        MideVan.AppSalvaFile.SalvaValore("oc2_scivse_tem", g_db.oc2_scivse_tem)
        MideVan.AppSalvaFile.SalvaValore("oc2_scivse_dis", g_db.oc2_scivse_dis)
        MideVan.AppSalvaFile.SalvaValore("oc2_scivse_vel", g_db.oc2_scivse_vel)
        MideVan.AppSalvaFile.SalvaValore("oc2_risstop", g_db.oc2_risstop)
        MideVan.AppSalvaFile.SalvaValore("oc2_risstop_vel", g_db.oc2_risstop_vel)
        MideVan.AppSalvaFile.SalvaValore("oc2_risstop_en", g_db.oc2_risstop_en)
        MideVan.AppSalvaFile.SalvaValore("oc2_scrn_v", g_db.oc2_scrn_v)
        MideVan.AppSalvaFile.SalvaValore("oc2_scrn_kv", g_db.oc2_scrn_kv)
        MideVan.AppSalvaFile.SalvaValore("oc2_scrn_m", g_db.oc2_scrn_m)
        MideVan.AppSalvaFile.SalvaValore("oc2_scrn_km", g_db.oc2_scrn_km)

        ' od2 items are counted by od2_vis_nro; the loader resets this count to 0 first, so a file
        ' without it has no od2 items.
        MideVan.AppSalvaFile.SalvaValore("od2_vis_nro", g_db.od2_vis_nro)
        For i = 0 To g_db.od2_vis_nro - 1
            ' The four light levels are Integers and od2_luc_neb is a Boolean, so each is read
            ' back with the matching accessor.
            MideVan.AppSalvaFile.SalvaValore("od2_luc_amb", g_db.od2_luc_amb(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_luc_fro", g_db.od2_luc_fro(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_luc_lat", g_db.od2_luc_lat(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_luc_ver", g_db.od2_luc_ver(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_luc_neb", g_db.od2_luc_neb(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_pos_x", g_db.od2_pos_x(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_pos_y", g_db.od2_pos_y(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_pos_z", g_db.od2_pos_z(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asg_u", g_db.od2_asg_u(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asg_v", g_db.od2_asg_v(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asg_w", g_db.od2_asg_w(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asu_u", g_db.od2_asu_u(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asu_v", g_db.od2_asu_v(i), i)
            MideVan.AppSalvaFile.SalvaValore("od2_asu_w", g_db.od2_asu_w(i), i)
        Next

        ' One pair of 2D points, stored without an index.
        MideVan.AppSalvaFile.SalvaValore("se2_p2d_x0", g_db.se2_p2d_x0)
        MideVan.AppSalvaFile.SalvaValore("se2_p2d_y0", g_db.se2_p2d_y0)
        MideVan.AppSalvaFile.SalvaValore("se2_p2d_x1", g_db.se2_p2d_x1)
        MideVan.AppSalvaFile.SalvaValore("se2_p2d_y1", g_db.se2_p2d_y1)

        ' se2_s2d and se2_c2d are two separate vertex lists, each with its own count and x/y
        ' arrays.
        MideVan.AppSalvaFile.SalvaValore("se2_s2d_nro", g_db.se2_s2d_nro)
        For i = 0 To g_db.se2_s2d_nro - 1
            MideVan.AppSalvaFile.SalvaValore("se2_s2d_xver", g_db.se2_s2d_xver(i), i)
            MideVan.AppSalvaFile.SalvaValore("se2_s2d_yver", g_db.se2_s2d_yver(i), i)
        Next

        MideVan.AppSalvaFile.SalvaValore("se2_c2d_nro", g_db.se2_c2d_nro)
        For i = 0 To g_db.se2_c2d_nro - 1
            MideVan.AppSalvaFile.SalvaValore("se2_c2d_xver", g_db.se2_c2d_xver(i), i)
            MideVan.AppSalvaFile.SalvaValore("se2_c2d_yver", g_db.se2_c2d_yver(i), i)
        Next

        ' The es2_shp values are single settings: the nc and pf entries are strings read back with
        ' Valore, and the ge entries are Booleans.
        MideVan.AppSalvaFile.SalvaValore("es2_shp_ncene", g_db.es2_shp_ncene)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_ncvel", g_db.es2_shp_ncvel)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_ncasp", g_db.es2_shp_ncasp)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_ncnmt", g_db.es2_shp_ncnmt)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_ncnmf", g_db.es2_shp_ncnmf)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_getra", g_db.es2_shp_getra)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pftra", g_db.es2_shp_pftra)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_getrp", g_db.es2_shp_getrp)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pftrp", g_db.es2_shp_pftrp)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_geien", g_db.es2_shp_geien)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pfien", g_db.es2_shp_pfien)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_geive", g_db.es2_shp_geive)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pfive", g_db.es2_shp_pfive)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_geiap", g_db.es2_shp_geiap)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pfiap", g_db.es2_shp_pfiap)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_geint", g_db.es2_shp_geint)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pfint", g_db.es2_shp_pfint)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_geinf", g_db.es2_shp_geinf)
        MideVan.AppSalvaFile.SalvaValore("es2_shp_pfinf", g_db.es2_shp_pfinf)

        ' Pairs with IniziaSalvataggio at the top; every value this method writes is issued before
        ' this call.
        MideVan.AppSalvaFile.TerminaSalvataggio()

    End Sub

    ''' <summary>
    ''' Rebuilds g_db from a file written by file_salva, and also from a format that uses
    ''' single-zone ma2 keys and two-endpoint barrier keys. It first sets defaults for some counts
    ''' and flags, then reads name/value pairs one at a time and stores each by name and index.
    ''' Afterwards it turns the single-zone values into zone 0 and any barrier without points into a
    ''' two-point barrier. Only the reset fields start empty; other g_db fields keep their earlier
    ''' values unless the file supplies them.
    ''' </summary>
    Friend Sub file_apri(ByVal nomefile As String)

        ' Holding arrays for the two-endpoint barrier keys. Declared with upper bound 30, they
        ' have 31 elements, indices 0 to 30; a legacy barrier index above 30 raises
        ' IndexOutOfRangeException.
        Dim XPad(30) As Double
        Dim YPad(30) As Double
        Dim HPad(30) As Double
        Dim XCat(30) As Double
        Dim YCat(30) As Double
        Dim HCat(30) As Double

        ' Set only by the ma2_tipo key. It decides whether the staged ma2 values are copied into
        ' zone 0 once reading ends.
        Dim zonretico As Boolean = False
        ' The ma2 keys are staged in these locals rather than in g_db because they describe a
        ' single zone with no index. Any key the file lacks stays at its default of 0.
        Dim tipodist As TipoDistacco
        Dim px0, py0, pz0 As Double
        Dim px1, py1, pz1 As Double
        Dim Dxy, DDxy As Double
        Dim nDxy As Integer
        Dim PVin, Vxin, DVxin, Vyin, DVyin, Vzin, DVzin As Double

        ' One infoletto instance is reused for every value read, and each LeggiValore call refills
        ' it with the next name, value and indices.
        Dim infoprog As New MideVan.AppApriFile.InfoProgramma
        Dim infoletto As New MideVan.AppApriFile.InfoDato

        Dim val As String

        Dim i, j As Integer

        ' These counts are reset so that a file lacking their keys loads with no od2, ii2 or rp2
        ' items instead of the earlier ones.
        g_db.od2_vis_nro = 0

        ' ii2_isoip defaults to 1 rather than 0, and a value read from the file replaces it.
        g_db.ii2_isoip = 1
        g_db.ii2_nro = 0

        g_db.rp2_nro = 0

        ' Every zone slot 0 to 30 starts active, so files written without zd2_att keys load with
        ' all zones on.
        For j = 0 To 30
            g_db.zd2_att(j) = True
        Next

        ' Barrier slots 0 to 30 start active with default colors from g_dp.ParGlo(0).ParColor;
        ' saved values replace them for the indices present in the file.
        For j = 0 To 30
            g_db.ba2_att(j) = True
            g_db.ba2_colr(j) = g_dp.ParGlo(0).ParColor(1)
            g_db.ba2_colm(j) = g_dp.ParGlo(0).ParColor(12)
            g_db.ba2_colrs(j) = g_dp.ParGlo(0).ParColor(13)
            g_db.ba2_colms(j) = g_dp.ParGlo(0).ParColor(14)
        Next

        ' Opens nomefile for reading and fills infoprog. Every LeggiValore call below depends on
        ' this having run first.
        MideVan.AppApriFile.IniziaLettura(nomefile, infoprog)

        ' LeggiValore returns False when there are no more values, which ends the loop.
        While MideVan.AppApriFile.LeggiValore(infoletto)

            ' Dispatch is by exact, case-sensitive key name. A name with no matching Case is
            ' skipped silently, and a repeated name overwrites the earlier value.
            val = infoletto.Nome
            Select Case val
                ' Strings come through Valore, and numbers and flags through the typed accessors.
                ' Each accessor must match the type file_salva wrote for that key.
                Case "gr2_desc"
                    g_db.gr2_desc = infoletto.Valore
                Case "gr2_orda"
                    g_db.gr2_orda = infoletto.ValoreInteger
                Case "gr2_asc_xlco"
                    g_db.gr2_asc_xlco = infoletto.ValoreDouble
                Case "gr2_asc_ylco"
                    g_db.gr2_asc_ylco = infoletto.ValoreDouble
                Case "gr2_xyz_xmin"
                    g_db.gr2_xyz_xmin = infoletto.ValoreDouble
                Case "gr2_xyz_ymin"
                    g_db.gr2_xyz_ymin = infoletto.ValoreDouble
                ' Counts are stored like any other value. Indexed Cases write straight into the
                ' arrays, so the order of keys in the file does not affect where a value lands.
                Case "ve2_nro"
                    g_db.ve2_nro = infoletto.ValoreInteger
                Case "ve2_x"
                    ' Indice(0) is the first index file_salva passed with this key. The two- and
                    ' three-index keys further down also use Indice(1) and Indice(2).
                    g_db.ve2_x(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ve2_y"
                    g_db.ve2_y(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ve2_z"
                    g_db.ve2_z(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ve2_nind"
                    g_db.ve2_nind = infoletto.ValoreInteger
                Case "ve2_ind"
                    g_db.ve2_ind(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_iter"
                    g_db.ve2_iter(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi"
                    g_db.ve2_adi = infoletto.ValoreInteger
                Case "ve2_adi0t"
                    g_db.ve2_adi0t(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi0l"
                    g_db.ve2_adi0l(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi1t"
                    g_db.ve2_adi1t(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi1l"
                    g_db.ve2_adi1l(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi2t"
                    g_db.ve2_adi2t(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ve2_adi2l"
                    g_db.ve2_adi2l(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ii2_isoip"
                    g_db.ii2_isoip = infoletto.ValoreInteger
                Case "ii2_nro"
                    g_db.ii2_nro = infoletto.ValoreInteger
                Case "ii2_lz"
                    g_db.ii2_lz(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ii2_nc"
                    g_db.ii2_nc(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ii2_npt"
                    g_db.ii2_npt(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreInteger
                Case "ii2_px"
                    g_db.ii2_px(infoletto.Indice(0), infoletto.Indice(1), infoletto.Indice(2)) = infoletto.ValoreDouble
                Case "ii2_py"
                    g_db.ii2_py(infoletto.Indice(0), infoletto.Indice(1), infoletto.Indice(2)) = infoletto.ValoreDouble
                Case "ii2_pz"
                    g_db.ii2_pz(infoletto.Indice(0), infoletto.Indice(1), infoletto.Indice(2)) = infoletto.ValoreDouble
                Case "te2_nro"
                    g_db.te2_nro = infoletto.ValoreInteger
                Case "te2_desc"
                    g_db.te2_desc(infoletto.Indice(0)) = infoletto.Valore
                Case "te2_colr"
                    ' Rebuilds the color from the ARGB Integer written with ToArgb, so te2_colr(0)
                    ' saved as an opaque color comes back with the same alpha, red, green and
                    ' blue.
                    g_db.te2_colr(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "te2_rt"
                    g_db.te2_rt(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_rt_sdev"
                    g_db.te2_rt_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_rn"
                    g_db.te2_rn(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_rn_sdev"
                    g_db.te2_rn_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_de"
                    g_db.te2_de(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_de_sdev"
                    g_db.te2_de_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "te2_sr"
                    g_db.te2_sr(infoletto.Indice(0)) = infoletto.ValoreDouble
                ' The Integer is converted into TipoDistacco. This key alone turns on the
                ' single-zone conversion after the loop; the other ma2 keys are only staged.
                Case "ma2_tipo"
                    tipodist = infoletto.ValoreInteger
                    zonretico = True
                ' Without ma2_tipo in the file, the staged ma2 values are read but never copied
                ' into g_db.
                Case "ma2_x0"
                    px0 = infoletto.ValoreDouble
                Case "ma2_y0"
                    py0 = infoletto.ValoreDouble
                Case "ma2_z0"
                    pz0 = infoletto.ValoreDouble
                Case "ma2_x1"
                    px1 = infoletto.ValoreDouble
                Case "ma2_y1"
                    py1 = infoletto.ValoreDouble
                Case "ma2_z1"
                    pz1 = infoletto.ValoreDouble
                Case "ma2_di_pv"
                    PVin = infoletto.ValoreDouble
                Case "ma2_di_d"
                    Dxy = infoletto.ValoreDouble
                Case "ma2_di_d_sdev"
                    DDxy = infoletto.ValoreDouble
                Case "ma2_di_nro"
                    nDxy = infoletto.ValoreInteger
                Case "ma2_di_velx"
                    Vxin = infoletto.ValoreDouble
                Case "ma2_di_velx_sdev"
                    DVxin = infoletto.ValoreDouble
                Case "ma2_di_vely"
                    Vyin = infoletto.ValoreDouble
                Case "ma2_di_vely_sdev"
                    DVyin = infoletto.ValoreDouble
                Case "ma2_di_velz"
                    Vzin = infoletto.ValoreDouble
                Case "ma2_di_velz_sdev"
                    DVzin = infoletto.ValoreDouble
                Case "zd2_nro"
                    g_db.zd2_nro = infoletto.ValoreInteger
                Case "zd2_att"
                    g_db.zd2_att(infoletto.Indice(0)) = infoletto.ValoreBoolean
                Case "zd2_tipo"
                    g_db.zd2_tipo(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "zd2_desc"
                    g_db.zd2_desc(infoletto.Indice(0)) = infoletto.Valore
                Case "zd2_x0"
                    g_db.zd2_x0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_y0"
                    g_db.zd2_y0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_z0"
                    g_db.zd2_z0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_x1"
                    g_db.zd2_x1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_y1"
                    g_db.zd2_y1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_z1"
                    g_db.zd2_z1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_col0"
                    g_db.zd2_col0(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "zd2_col1"
                    g_db.zd2_col1(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "zd2_di_pv"
                    g_db.zd2_di_pv(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_d"
                    g_db.zd2_di_d(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_d_sdev"
                    g_db.zd2_di_d_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_nro"
                    g_db.zd2_di_nro(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "zd2_di_velx"
                    g_db.zd2_di_velx(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_velx_sdev"
                    g_db.zd2_di_velx_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_vely"
                    g_db.zd2_di_vely(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_vely_sdev"
                    g_db.zd2_di_vely_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_velz"
                    g_db.zd2_di_velz(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "zd2_di_velz_sdev"
                    g_db.zd2_di_velz_sdev(infoletto.Indice(0)) = infoletto.ValoreDouble
                ' ba2_nro also bounds the endpoint conversion after the loop, so only barriers
                ' below this count are converted.
                Case "ba2_nro"
                    g_db.ba2_nro = infoletto.ValoreInteger

                    'VECCHIO FORMATO CON B E C
                    'DI CONVERSIONE VECCHIE BARRIERE
                Case "ba2_x0"
                    ' Endpoint 0 of a two-endpoint barrier goes to the holding arrays. Zeroing
                    ' ba2_npt marks the barrier for conversion after the loop.
                    XPad(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0
                Case "ba2_y0"
                    YPad(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0
                Case "ba2_h0"
                    HPad(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0
                Case "ba2_x1"
                    ' Endpoint 1 is held in the XCat, YCat and HCat arrays and becomes point 1 of
                    ' the converted barrier.
                    XCat(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0
                Case "ba2_y1"
                    YCat(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0
                Case "ba2_h1"
                    HCat(infoletto.Indice(0)) = infoletto.ValoreDouble
                    g_db.ba2_npt(infoletto.Indice(0)) = 0

                ' Point-list barriers store their points directly by barrier and point index.
                Case "ba2_xi"
                    g_db.ba2_xi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble
                Case "ba2_yi"
                    g_db.ba2_yi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble
                Case "ba2_hi"
                    g_db.ba2_hi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble

                ' If a barrier has both ba2_npt and endpoint keys, the one read last decides its
                ' point count, since each endpoint key sets the count back to 0.
                Case "ba2_npt"
                    g_db.ba2_npt(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "ba2_att"
                    g_db.ba2_att(infoletto.Indice(0)) = infoletto.ValoreBoolean
                Case "ba2_desc"
                    g_db.ba2_desc(infoletto.Indice(0)) = infoletto.Valore
                Case "ba2_colr"
                    g_db.ba2_colr(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "ba2_colm"
                    g_db.ba2_colm(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "ba2_colrs"
                    g_db.ba2_colrs(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "ba2_colms"
                    g_db.ba2_colms(infoletto.Indice(0)) = Drawing.Color.FromArgb(infoletto.ValoreInteger)
                Case "ba2_ib"
                    g_db.ba2_ib(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_lm"
                    g_db.ba2_lm(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_Sel"
                    g_db.ba2_Sel(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_Mel"
                    g_db.ba2_Mel(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_pzs"
                    g_db.ba2_pzs(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_cs0"
                    g_db.ba2_cs0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_cs1"
                    g_db.ba2_cs1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_cem"
                    g_db.ba2_cem(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "ba2_veri"
                    g_db.ba2_veri(infoletto.Indice(0)) = infoletto.ValoreInteger

                ' The unindexed ba2 settings are read as a single Integer type followed by
                ' Doubles, mirroring the order file_salva writes them.
                Case "ba2_tipo"
                    g_db.ba2_tipo = infoletto.ValoreInteger
                Case "ba2_rn"
                    g_db.ba2_rn = infoletto.ValoreDouble
                Case "ba2_rt"
                    g_db.ba2_rt = infoletto.ValoreDouble
                Case "ba2_de"
                    g_db.ba2_de = infoletto.ValoreDouble
                Case "ba2_rn_sdv"
                    g_db.ba2_rn_sdv = infoletto.ValoreDouble
                Case "ba2_rt_sdv"
                    g_db.ba2_rt_sdv = infoletto.ValoreDouble
                Case "ba2_de_sdv"
                    g_db.ba2_de_sdv = infoletto.ValoreDouble
                Case "ba2_fs_grt"
                    g_db.ba2_fs_grt = infoletto.ValoreDouble
                Case "ba2_fs_gdb"
                    g_db.ba2_fs_gdb = infoletto.ValoreDouble
                Case "ba2_fs_gvb"
                    g_db.ba2_fs_gvb = infoletto.ValoreDouble
                Case "ba2_fs_gpb"
                    g_db.ba2_fs_gpb = infoletto.ValoreDouble
                Case "ba2_fs_gmo"
                    g_db.ba2_fs_gmo = infoletto.ValoreDouble
                Case "ba2_fs_gei"
                    g_db.ba2_fs_gei = infoletto.ValoreDouble
                Case "ba2_fs_gba"
                    g_db.ba2_fs_gba = infoletto.ValoreDouble
                Case "ba2_fs_gbr"
                    g_db.ba2_fs_gbr = infoletto.ValoreDouble

                ' rp2_nro replaces the 0 set before the loop; rp2 points use two indices, item and
                ' point.
                Case "rp2_nro"
                    g_db.rp2_nro = infoletto.ValoreInteger
                Case "rp2_xi"
                    g_db.rp2_xi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble
                Case "rp2_yi"
                    g_db.rp2_yi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble
                Case "rp2_zi"
                    g_db.rp2_zi(infoletto.Indice(0), infoletto.Indice(1)) = infoletto.ValoreDouble
                Case "rp2_npt"
                    g_db.rp2_npt(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_desc"
                    g_db.rp2_desc(infoletto.Indice(0)) = infoletto.Valore
                Case "rp2_rtts"
                    g_db.rp2_rtts(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_rtt0"
                    g_db.rp2_rtt0(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_rtt1"
                    g_db.rp2_rtt1(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_rda"
                    g_db.rp2_rda(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_rht"
                    g_db.rp2_rht(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_rls"
                    g_db.rp2_rls(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_ri0"
                    g_db.rp2_ri0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_ri1"
                    g_db.rp2_ri1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_fttb"
                    g_db.rp2_fttb(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_ftt0"
                    g_db.rp2_ftt0(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_ftt1"
                    g_db.rp2_ftt1(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "rp2_fda"
                    g_db.rp2_fda(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_fht"
                    g_db.rp2_fht(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_flb"
                    g_db.rp2_flb(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_fi0"
                    g_db.rp2_fi0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_fi1"
                    g_db.rp2_fi1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "rp2_fs_grt"
                    g_db.rp2_fs_grt = infoletto.ValoreDouble
                Case "rp2_fs_gdb"
                    g_db.rp2_fs_gdb = infoletto.ValoreDouble
                Case "rp2_fs_gvb"
                    g_db.rp2_fs_gvb = infoletto.ValoreDouble
                Case "rp2_fs_gpb"
                    g_db.rp2_fs_gpb = infoletto.ValoreDouble
                Case "rp2_fs_gmo"
                    g_db.rp2_fs_gmo = infoletto.ValoreDouble
                Case "rp2_fs_gvi"
                    g_db.rp2_fs_gvi = infoletto.ValoreDouble
                ' The _mcat flags and rp2_dyc_carm are read with ValoreBoolean, and the other rp2
                ' values are Doubles.
                Case "rp2_dkt_mcat"
                    g_db.rp2_dkt_mcat = infoletto.ValoreBoolean
                Case "rp2_dkt_n"
                    g_db.rp2_dkt_n = infoletto.ValoreDouble
                Case "rp2_dkt_y"
                    g_db.rp2_dkt_y = infoletto.ValoreDouble
                Case "rp2_dkt_e"
                    g_db.rp2_dkt_e = infoletto.ValoreDouble
                Case "rp2_dkt_es"
                    g_db.rp2_dkt_es = infoletto.ValoreDouble
                Case "rp2_dkc_mcat"
                    g_db.rp2_dkc_mcat = infoletto.ValoreBoolean
                Case "rp2_dkc_n"
                    g_db.rp2_dkc_n = infoletto.ValoreDouble
                Case "rp2_dkc_y"
                    g_db.rp2_dkc_y = infoletto.ValoreDouble
                Case "rp2_dkc_e"
                    g_db.rp2_dkc_e = infoletto.ValoreDouble
                Case "rp2_dkc_es"
                    g_db.rp2_dkc_es = infoletto.ValoreDouble
                Case "rp2_dbt_mcat"
                    g_db.rp2_dbt_mcat = infoletto.ValoreBoolean
                Case "rp2_dbt_csi"
                    g_db.rp2_dbt_csi = infoletto.ValoreDouble
                Case "rp2_dbt_gam"
                    g_db.rp2_dbt_gam = infoletto.ValoreDouble
                Case "rp2_dyt_mcat"
                    g_db.rp2_dyt_mcat = infoletto.ValoreBoolean
                Case "rp2_dyt_ks"
                    g_db.rp2_dyt_ks = infoletto.ValoreDouble
                Case "rp2_dyr_mcat"
                    g_db.rp2_dyr_mcat = infoletto.ValoreBoolean
                Case "rp2_dyr_qc"
                    g_db.rp2_dyr_qc = infoletto.ValoreDouble
                Case "rp2_dyr_kq"
                    g_db.rp2_dyr_kq = infoletto.ValoreDouble
                Case "rp2_dyc_mcat"
                    g_db.rp2_dyc_mcat = infoletto.ValoreBoolean
                Case "rp2_dyc_carm"
                    g_db.rp2_dyc_carm = infoletto.ValoreBoolean
                Case "rp2_dyc_fc"
                    g_db.rp2_dyc_fc = infoletto.ValoreDouble
                Case "rp2_dyc_b"
                    g_db.rp2_dyc_b = infoletto.ValoreDouble
                Case "rp2_dyc_tc"
                    g_db.rp2_dyc_tc = infoletto.ValoreDouble
                Case "rp2_dyc_kd"
                    g_db.rp2_dyc_kd = infoletto.ValoreDouble

                ' bo2 and sc2 are single-index collections read the same way as te2.
                Case "bo2_nro"
                    g_db.bo2_nro = infoletto.ValoreInteger
                Case "bo2_xi"
                    g_db.bo2_xi(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "bo2_yi"
                    g_db.bo2_yi(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "bo2_hi"
                    g_db.bo2_hi(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "bo2_at"
                    g_db.bo2_at(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "sc2_nro"
                    g_db.sc2_nro = infoletto.ValoreInteger
                Case "sc2_desc"
                    g_db.sc2_desc(infoletto.Indice(0)) = infoletto.Valore
                Case "sc2_x0"
                    g_db.sc2_x0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "sc2_y0"
                    g_db.sc2_y0(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "sc2_x1"
                    g_db.sc2_x1(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "sc2_y1"
                    g_db.sc2_y1(infoletto.Indice(0)) = infoletto.ValoreDouble
                ' The oc2 types here must match the writes in file_salva: Booleans, Integers for
                ' cas_sem, scarto and risstop, and Doubles elsewhere.
                Case "oc2_ana_bar"
                    g_db.oc2_ana_bar = infoletto.ValoreBoolean
                Case "oc2_ana_sez"
                    g_db.oc2_ana_sez = infoletto.ValoreBoolean
                Case "oc2_ana_are"
                    g_db.oc2_ana_are = infoletto.ValoreBoolean
                Case "oc2_cas_fis"
                    g_db.oc2_cas_fis = infoletto.ValoreBoolean
                Case "oc2_cas_sem"
                    g_db.oc2_cas_sem = infoletto.ValoreInteger
                Case "oc2_scarto"
                    g_db.oc2_scarto = infoletto.ValoreInteger
                Case "oc2_scivse_tem"
                    g_db.oc2_scivse_tem = infoletto.ValoreDouble
                Case "oc2_scivse_dis"
                    g_db.oc2_scivse_dis = infoletto.ValoreDouble
                Case "oc2_scivse_vel"
                    g_db.oc2_scivse_vel = infoletto.ValoreDouble
                Case "oc2_risstop"
                    g_db.oc2_risstop = infoletto.ValoreInteger
                Case "oc2_risstop_vel"
                    g_db.oc2_risstop_vel = infoletto.ValoreDouble
                Case "oc2_risstop_en"
                    g_db.oc2_risstop_en = infoletto.ValoreDouble
                Case "oc2_scrn_v"
                    g_db.oc2_scrn_v = infoletto.ValoreBoolean
                Case "oc2_scrn_kv"
                    g_db.oc2_scrn_kv = infoletto.ValoreDouble
                Case "oc2_scrn_m"
                    g_db.oc2_scrn_m = infoletto.ValoreBoolean
                Case "oc2_scrn_km"
                    g_db.oc2_scrn_km = infoletto.ValoreDouble
                ' od2_vis_nro replaces the 0 set before the loop. The light levels are Integers,
                ' od2_luc_neb is a Boolean, and the positions and the asg/asu components are
                ' Doubles.
                Case "od2_vis_nro"
                    g_db.od2_vis_nro = infoletto.ValoreInteger
                Case "od2_luc_amb"
                    g_db.od2_luc_amb(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "od2_luc_fro"
                    g_db.od2_luc_fro(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "od2_luc_lat"
                    g_db.od2_luc_lat(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "od2_luc_ver"
                    g_db.od2_luc_ver(infoletto.Indice(0)) = infoletto.ValoreInteger
                Case "od2_luc_neb"
                    g_db.od2_luc_neb(infoletto.Indice(0)) = infoletto.ValoreBoolean
                Case "od2_pos_x"
                    g_db.od2_pos_x(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_pos_y"
                    g_db.od2_pos_y(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_pos_z"
                    g_db.od2_pos_z(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asg_u"
                    g_db.od2_asg_u(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asg_v"
                    g_db.od2_asg_v(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asg_w"
                    g_db.od2_asg_w(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asu_u"
                    g_db.od2_asu_u(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asu_v"
                    g_db.od2_asu_v(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "od2_asu_w"
                    g_db.od2_asu_w(infoletto.Indice(0)) = infoletto.ValoreDouble
                ' se2_p2d is one pair of points without an index; the two vertex lists that follow
                ' are indexed by vertex.
                Case "se2_p2d_x0"
                    g_db.se2_p2d_x0 = infoletto.ValoreDouble
                Case "se2_p2d_y0"
                    g_db.se2_p2d_y0 = infoletto.ValoreDouble
                Case "se2_p2d_x1"
                    g_db.se2_p2d_x1 = infoletto.ValoreDouble
                Case "se2_p2d_y1"
                    g_db.se2_p2d_y1 = infoletto.ValoreDouble
                Case "se2_s2d_nro"
                    g_db.se2_s2d_nro = infoletto.ValoreInteger
                Case "se2_s2d_xver"
                    g_db.se2_s2d_xver(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "se2_s2d_yver"
                    g_db.se2_s2d_yver(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "se2_c2d_nro"
                    g_db.se2_c2d_nro = infoletto.ValoreInteger
                Case "se2_c2d_xver"
                    g_db.se2_c2d_xver(infoletto.Indice(0)) = infoletto.ValoreDouble
                Case "se2_c2d_yver"
                    g_db.se2_c2d_yver(infoletto.Indice(0)) = infoletto.ValoreDouble
                ' es2_shp values: the nc and pf names are strings from Valore, and the ge flags
                ' are Booleans.
                Case "es2_shp_ncene"
                    g_db.es2_shp_ncene = infoletto.Valore
                Case "es2_shp_ncvel"
                    g_db.es2_shp_ncvel = infoletto.Valore
                Case "es2_shp_ncasp"
                    g_db.es2_shp_ncasp = infoletto.Valore
                Case "es2_shp_ncnmt"
                    g_db.es2_shp_ncnmt = infoletto.Valore
                Case "es2_shp_ncnmf"
                    g_db.es2_shp_ncnmf = infoletto.Valore
                Case "es2_shp_getra"
                    g_db.es2_shp_getra = infoletto.ValoreBoolean
                Case "es2_shp_pftra"
                    g_db.es2_shp_pftra = infoletto.Valore
                Case "es2_shp_getrp"
                    g_db.es2_shp_getrp = infoletto.ValoreBoolean
                Case "es2_shp_pftrp"
                    g_db.es2_shp_pftrp = infoletto.Valore
                Case "es2_shp_geien"
                    g_db.es2_shp_geien = infoletto.ValoreBoolean
                Case "es2_shp_pfien"
                    g_db.es2_shp_pfien = infoletto.Valore
                Case "es2_shp_geive"
                    g_db.es2_shp_geive = infoletto.ValoreBoolean
                Case "es2_shp_pfive"
                    g_db.es2_shp_pfive = infoletto.Valore
                Case "es2_shp_geiap"
                    g_db.es2_shp_geiap = infoletto.ValoreBoolean
                Case "es2_shp_pfiap"
                    g_db.es2_shp_pfiap = infoletto.Valore
                Case "es2_shp_geint"
                    g_db.es2_shp_geint = infoletto.ValoreBoolean
                Case "es2_shp_pfint"
                    g_db.es2_shp_pfint = infoletto.Valore
                Case "es2_shp_geinf"
                    g_db.es2_shp_geinf = infoletto.ValoreBoolean
                Case "es2_shp_pfinf"
                    g_db.es2_shp_pfinf = infoletto.Valore
            End Select

        End While

        ' Closes the read started by IniziaLettura; the conversions below use only g_db and the
        ' local staging values.
        MideVan.AppApriFile.TerminaLettura()

        ' When the file carried ma2_tipo, zone 0 is rebuilt from the staged ma2 values and the
        ' zone count becomes 1, replacing any zd2 count read from the same file.
        If zonretico = True Then

            g_db.zd2_nro = 1

            g_db.zd2_nro = 1

            ' Zone 0 takes the staged type, a fixed description and the two corner points, each
            ' staged coordinate defaulting to 0 if its key was missing.
            g_db.zd2_tipo(0) = tipodist
            g_db.zd2_desc(0) = "Zona 1"
            g_db.zd2_x0(0) = px0
            g_db.zd2_y0(0) = py0
            g_db.zd2_z0(0) = pz0
            g_db.zd2_x1(0) = px1
            g_db.zd2_y1(0) = py1
            g_db.zd2_z1(0) = pz1
            ' The zone colors come from the g_dp palette, since the ma2 keys carry no colors.
            g_db.zd2_col0(0) = g_dp.ParGlo(0).ParColor(2)
            g_db.zd2_col1(0) = g_dp.ParGlo(0).ParColor(15)
            ' The mean and sdev values map one-to-one from the ma2_di keys to the zd2_di fields of
            ' zone 0.
            g_db.zd2_di_pv(0) = PVin
            g_db.zd2_di_d(0) = Dxy
            g_db.zd2_di_d_sdev(0) = DDxy
            g_db.zd2_di_nro(0) = nDxy
            g_db.zd2_di_velx(0) = Vxin
            g_db.zd2_di_velx_sdev(0) = DVxin
            g_db.zd2_di_vely(0) = Vyin
            g_db.zd2_di_vely_sdev(0) = DVyin
            g_db.zd2_di_velz(0) = Vzin
            g_db.zd2_di_velz_sdev(0) = DVzin

        End If

        ' Runs over every loaded barrier, including those read in the point-list form.
        For i = 0 To g_db.ba2_nro - 1

            ' A count of zero or less means the barrier has no point list. Example: ba2_x0(1) = 2
            ' and ba2_x1(1) = 8 give ba2_npt(1) = 2, ba2_xi(1,0) = 2 and ba2_xi(1,1) = 8. A
            ' barrier saved with zero points and no endpoint keys gets two points taken from the
            ' holding arrays, which are 0 at indices the file did not set.
            If g_db.ba2_npt(i) <= 0 Then
                ' Point 0 is taken from the endpoint-0 arrays and point 1 from the endpoint-1
                ' arrays.
                g_db.ba2_npt(i) = 2
                g_db.ba2_xi(i, 0) = XPad(i)
                g_db.ba2_yi(i, 0) = YPad(i)
                g_db.ba2_hi(i, 0) = HPad(i)
                g_db.ba2_xi(i, 1) = XCat(i)
                g_db.ba2_yi(i, 1) = YCat(i)
                g_db.ba2_hi(i, 1) = HCat(i)
            End If

        Next

    End Sub


End Module
