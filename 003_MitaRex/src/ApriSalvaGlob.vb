' Writes a DBGeoMassi project to disk as a sequence of named records, some carrying array indices,
' and reads such a file back into a DBGeoMassi. The file extension decides whether the binary or
' the text format is used. Saving walks the sections of the database in a fixed order, calling
' SalvaValore between IniziaSalvataggio(Bin) and TerminaSalvataggio. Loading first resets selected
' fields to defaults, then pulls records with LeggiValore until it returns False and sends each to
' the matching field by its name. Because loading is keyed on names and not on positions, files
' lacking newer keys keep the defaults, and several legacy keys are converted after reading into
' the current layout. Both public entry points default to the shared g_db and take the binary
' extension, header data and default colours from g_dp.
Option Compare Text
Imports MideVan.AppSalvaFile
Imports MideVan.AppApriFile

''' <summary>
''' Option Compare Text makes the = and &lt;&gt; string operators and every Select Case on record
''' names in this module ignore letter case. String.Compare, used for the extension test, is a
''' library call that Option Compare does not affect, so that test stays case-sensitive.
''' </summary>
Module ApriSalvaGlob
    '******************************************************************
    'salvataggio file
    '******************************************************************
    Friend Sub file_salva(ByVal nomefile As String)
        file_salva(nomefile, g_db, True)
    End Sub
    ''' <summary>
    ''' Writes every section of db in one fixed sequence. salris only controls whether the raster
    ''' named in gr2_file_rsb is moved or copied beside the project before its path is written.
    ''' Counts usually precede their elements, and each element is tagged with its indices, so
    ''' file_apri can rebuild arrays by subscript whatever the record order. When the raster is
    ''' relocated, the method also rewrites db.gr2_file_rsb in place.
    ''' </summary>
    Friend Sub file_salva(ByVal nomefile As String, ByVal db As DBGeoMassi, ByVal salris As Boolean)
        ' GetExtension returns the final extension with its leading dot, for example ".prj" for
        ' "sito.prj", or nothing for a name without an extension, which therefore always takes the
        ' text path.
        Dim estfile As String = System.IO.Path.GetExtension(nomefile)
        ' The binary writer is chosen only on an exact, case-sensitive match with "." &
        ' g_dp.EstFileBin. With EstFileBin "abc", a name ending ".abc" is saved in binary, while
        ' ".ABC" or any other extension goes to the text writer. file_apri repeats the same test,
        ' so both sides choose the same format for a given name.
        Dim salbin As Boolean = (String.Compare("." & g_dp.EstFileBin, estfile) = 0)

        ' Both writers receive the program title and release from g_dp as header data; everything
        ' after this call is plain named records.
        If salbin Then
            IniziaSalvataggioBin(nomefile, g_dp.TitoloProg, g_dp.Release)
        Else
            IniziaSalvataggio(nomefile, g_dp.TitoloProg, g_dp.Release)
        End If

        '*** scrive il file dati2
        SalvaValore("gr2_desc", db.gr2_desc)
        ' Enum fields are stored through CInt and restored in file_apri from ValoreInteger, so the
        ' file holds the numeric values of the enum members. Renumbering those members would
        ' change what existing files load as.
        SalvaValore("gr2_orda", CInt(db.gr2_orda))
        ' Grid scalars are written one record each with no index; file_apri reads them back by
        ' name with ValoreDouble.
        SalvaValore("gr2_asc_xlco", db.gr2_asc_xlco)
        SalvaValore("gr2_asc_ylco", db.gr2_asc_ylco)
        SalvaValore("gr2_xyz_xmin", db.gr2_xyz_xmin)
        SalvaValore("gr2_xyz_ymin", db.gr2_xyz_ymin)
        ' Relocation runs only when salris is True, a path is set and the file exists on disk. In
        ' every other case the stored path is written unchanged, even if it names a file that is
        ' no longer there.
        If salris AndAlso (String.IsNullOrEmpty(db.gr2_file_rsb) = False) AndAlso IO.File.Exists(db.gr2_file_rsb) Then
            'salvataggio file rasters

            'copia il file raster nella stessa cartella del file progetto
            'e lo collega in db.gr2_file_rsb
            Dim nfr As String = nomefile & ".tmp"
            ' The target is always the full project name plus ".tmp": saving as C:\dati\sito.prj
            ' targets C:\dati\sito.prj.tmp. Under Option Compare Text this <> ignores case, so a
            ' current path that differs from the target only in letter case counts as already in
            ' place, and nothing is moved or copied.
            If db.gr2_file_rsb <> nfr Then
                ' File.Move and the two-argument File.Copy throw when the target already exists,
                ' and also on locked or missing files. Any exception clears gr2_file_rsb, so the
                ' save goes on and stores no raster link, instead of aborting. Saving twice under
                ' the same name hits the <> test above, not this path.
                Try
                    ' The MoveRaster Boolean in group 0 of the global settings decides between
                    ' moving, which removes the raster from its old location, and copying, which
                    ' leaves the original where it was.
                    If g_dp.ParGlo(0).ParBoolean(Module1Glob.eGeneraleB.MoveRaster) Then
                        IO.File.Move(db.gr2_file_rsb, nfr)
                    Else
                        IO.File.Copy(db.gr2_file_rsb, nfr)
                    End If
                    ' This line is reached only after a successful move or copy, so from here on
                    ' db points at the relocated file and later saves under the same name skip
                    ' relocation.
                    db.gr2_file_rsb = nfr
                Catch ex As Exception
                    db.gr2_file_rsb = String.Empty
                End Try
            End If
        End If
        ' The path is written in every case: the relocated path, the unchanged path, or the
        ' cleared value after a failed relocation.
        SalvaValore("gr2_file_rsb", db.gr2_file_rsb)
        ' The vertex count is written first. Then each vertex writes x, y and z as three records
        ' sharing index i. With ve2_nro 0, only the count record appears.
        SalvaValore("ve2_nro", db.ve2_nro)
        For i As Integer = 0 To db.ve2_nro - 1
            ' The index i is written with each value. file_apri uses it directly as the array
            ' subscript, so the reader does not depend on these records arriving in order.
            SalvaValore("ve2_x", db.ve2_x(i), i)
            SalvaValore("ve2_y", db.ve2_y(i), i)
            SalvaValore("ve2_z", db.ve2_z(i), i)
        Next i
        ' The ve2_ind entries follow their own count, one Integer record per entry.
        SalvaValore("ve2_nind", db.ve2_nind)
        For i As Integer = 0 To db.ve2_nind - 1
            ' Values are written as integers, and file_apri reads them back with ValoreInteger.
            SalvaValore("ve2_ind", db.ve2_ind(i), i)
        Next i
        ' ve2_iter and ve2_ifor hold one entry per group of three ve2_ind entries, counted with
        ' integer division. nind 9 writes entries 0 to 2, and nind 10 or 11 also writes 0 to 2,
        ' because the leftover indices form no full group.
        For i As Integer = 0 To (db.ve2_nind \ 3) - 1
            SalvaValore("ve2_iter", db.ve2_iter(i), i)
            SalvaValore("ve2_ifor", db.ve2_ifor(i), i)
        Next i
        ' The scalar ve2_adi precedes six per-group arrays that use the same nind \ 3 bound as the
        ' loop above.
        SalvaValore("ve2_adi", db.ve2_adi)
        For i As Integer = 0 To (db.ve2_nind \ 3) - 1
            ' For each group, six Integer records share the group index, in pairs ending in t and
            ' l.
            SalvaValore("ve2_adi0t", db.ve2_adi0t(i), i)
            SalvaValore("ve2_adi0l", db.ve2_adi0l(i), i)
            SalvaValore("ve2_adi1t", db.ve2_adi1t(i), i)
            SalvaValore("ve2_adi1l", db.ve2_adi1l(i), i)
            SalvaValore("ve2_adi2t", db.ve2_adi2t(i), i)
            SalvaValore("ve2_adi2l", db.ve2_adi2l(i), i)
        Next i
        ' ii2_isoip is a single scalar. Then ii2_nro outer entries follow, each with ii2_nc(i)
        ' inner parts, each part with ii2_npt(i, ic) points. Every point coordinate carries all
        ' three subscripts, so file_apri can place it straight into the three-dimensional arrays.
        SalvaValore("ii2_isoip", db.ii2_isoip)
        SalvaValore("ii2_nro", db.ii2_nro)
        For i As Integer = 0 To db.ii2_nro - 1
            SalvaValore("ii2_lz", db.ii2_lz(i), i)
            SalvaValore("ii2_nc", db.ii2_nc(i), i)
            ' Each inner count is written before the loop that uses it. An outer entry 0 with two
            ' parts of 4 and 3 points writes ii2_npt(0,0)=4, four px/py/pz triples, then
            ' ii2_npt(0,1)=3 and three triples.
            For ic As Integer = 0 To db.ii2_nc(i) - 1
                SalvaValore("ii2_npt", db.ii2_npt(i, ic), i, ic)
                For ip As Integer = 0 To db.ii2_npt(i, ic) - 1
                    SalvaValore("ii2_px", db.ii2_px(i, ic, ip), i, ic, ip)
                    SalvaValore("ii2_py", db.ii2_py(i, ic, ip), i, ic, ip)
                    SalvaValore("ii2_pz", db.ii2_pz(i, ic, ip), i, ic, ip)
                Next ip
            Next ic
        Next i
        ' te2 entries: count first, then eleven fields per index. Colours are reduced to one ARGB
        ' Integer by ToArgb and rebuilt in file_apri with Color.FromArgb. A named colour therefore
        ' returns as an unnamed Color with the same ARGB value.
        SalvaValore("te2_nro", db.te2_nro)
        For i As Integer = 0 To db.te2_nro - 1
            SalvaValore("te2_desc", db.te2_desc(i), i)
            ' ToArgb keeps alpha as well as red, green and blue, so partly transparent colours
            ' survive the round trip.
            SalvaValore("te2_colr", db.te2_colr(i).ToArgb, i)
            SalvaValore("te2_rt", db.te2_rt(i), i)
            SalvaValore("te2_rt_sdev", db.te2_rt_sdev(i), i)
            SalvaValore("te2_rn", db.te2_rn(i), i)
            SalvaValore("te2_rn_sdev", db.te2_rn_sdev(i), i)
            SalvaValore("te2_de", db.te2_de(i), i)
            SalvaValore("te2_de_sdev", db.te2_de_sdev(i), i)
            SalvaValore("te2_mu", db.te2_mu(i), i)
            SalvaValore("te2_mu_sdev", db.te2_mu_sdev(i), i)
            SalvaValore("te2_sr", db.te2_sr(i), i)
        Next i
        '**
        '** Strati discontinuità
        '**
        SalvaValore("fo2_nro", db.fo2_nro)
        For i As Integer = 0 To db.fo2_nro - 1
            SalvaValore("fo2_desc", db.fo2_desc(i), i)
            SalvaValore("fo2_colr", db.fo2_colr(i).ToArgb, i)
            SalvaValore("fo2_hz", db.fo2_hz(i), i)
            SalvaValore("fo2_hz_sdev", db.fo2_hz_sdev(i), i)
            SalvaValore("fo2_mx", db.fo2_mx(i), i)
            SalvaValore("fo2_mx_sdev", db.fo2_mx_sdev(i), i)
            SalvaValore("fo2_my", db.fo2_my(i), i)
            SalvaValore("fo2_my_sdev", db.fo2_my_sdev(i), i)
            SalvaValore("fo2_mz", db.fo2_mz(i), i)
            SalvaValore("fo2_mz_sdev", db.fo2_mz_sdev(i), i)
            SalvaValore("fo2_dtg", db.fo2_dtg(i), i)
        Next i
        '**
        '** Zone di distacco / Genesi
        '**
        SalvaValore("zd2_nro", db.zd2_nro)
        For i As Integer = 0 To db.zd2_nro - 1
            SalvaValore("zd2_att", db.zd2_att(i), i)
            ' The enum value is written as its Integer, so a file stays readable only while the
            ' numeric values of TipoDistacco stay unchanged.
            SalvaValore("zd2_tipo", CInt(db.zd2_tipo(i)), i)
            SalvaValore("zd2_desc", db.zd2_desc(i), i)
            SalvaValore("zd2_cod", db.zd2_cod(i), i)
            SalvaValore("zd2_x0", db.zd2_x0(i), i)
            SalvaValore("zd2_y0", db.zd2_y0(i), i)
            SalvaValore("zd2_z0", db.zd2_z0(i), i)
            SalvaValore("zd2_x1", db.zd2_x1(i), i)
            SalvaValore("zd2_y1", db.zd2_y1(i), i)
            SalvaValore("zd2_z1", db.zd2_z1(i), i)
            SalvaValore("zd2_r", db.zd2_r(i), i)
            SalvaValore("zd2_t", db.zd2_t(i), i)
            ' The two zone colours, like all colours in this file, are written as ARGB Integers.
            SalvaValore("zd2_col0", db.zd2_col0(i).ToArgb, i)
            SalvaValore("zd2_col1", db.zd2_col1(i).ToArgb, i)
            SalvaValore("zd2_di_pv", db.zd2_di_pv(i), i)
            SalvaValore("zd2_di_d", db.zd2_di_d(i), i)
            SalvaValore("zd2_di_d_sdev", db.zd2_di_d_sdev(i), i)
            SalvaValore("zd2_di_nro", db.zd2_di_nro(i), i)
            SalvaValore("zd2_di_velx", db.zd2_di_velx(i), i)
            SalvaValore("zd2_di_velx_sdev", db.zd2_di_velx_sdev(i), i)
            SalvaValore("zd2_di_vely", db.zd2_di_vely(i), i)
            SalvaValore("zd2_di_vely_sdev", db.zd2_di_vely_sdev(i), i)
            SalvaValore("zd2_di_velz", db.zd2_di_velz(i), i)
            SalvaValore("zd2_di_velz_sdev", db.zd2_di_velz_sdev(i), i)
        Next i
        '***
        '*** Zone di distacco scenari zonali
        '***
        SalvaValore("zd_zls_pc0", db.zd_zls_pc0)
        SalvaValore("zd_zls_pc1", db.zd_zls_pc1)
        SalvaValore("zd_zls_pc2", db.zd_zls_pc2)
        SalvaValore("zd_zls_pc3", db.zd_zls_pc3)
        SalvaValore("zd_zls_pc4", db.zd_zls_pc4)
        '**
        '** Barriere
        '**
        SalvaValore("ba2_nro", db.ba2_nro)
        For i As Integer = 0 To db.ba2_nro - 1
            ' The vertex records are two-dimensional, indexed (barrier, vertex). A barrier with
            ' ba2_npt 0 writes no vertex records here, and file_apri then gives it two
            ' legacy-derived vertices.
            For j As Integer = 0 To db.ba2_npt(i) - 1
                SalvaValore("ba2_xi", db.ba2_xi(i, j), i, j)
                SalvaValore("ba2_yi", db.ba2_yi(i, j), i, j)
                SalvaValore("ba2_hi", db.ba2_hi(i, j), i, j)
            Next j
            ' The per-barrier attributes follow the vertices, each tagged with the barrier index.
            SalvaValore("ba2_att", db.ba2_att(i), i)
            SalvaValore("ba2_npt", db.ba2_npt(i), i)
            SalvaValore("ba2_desc", db.ba2_desc(i), i)
            SalvaValore("ba2_cod", db.ba2_cod(i), i)
            SalvaValore("ba2_colr", db.ba2_colr(i).ToArgb, i)
            SalvaValore("ba2_colm", db.ba2_colm(i).ToArgb, i)
            SalvaValore("ba2_colrs", db.ba2_colrs(i).ToArgb, i)
            SalvaValore("ba2_colms", db.ba2_colms(i).ToArgb, i)
            SalvaValore("ba2_ib", db.ba2_ib(i), i)
            SalvaValore("ba2_lm", db.ba2_lm(i), i)
            ' Key names such as "ba2_Sel" and "ba2_Mel" contain capitals. The reader matches them
            ' without regard to case, so the spelling used here only needs to agree in letters.
            SalvaValore("ba2_Sel", db.ba2_Sel(i), i)
            SalvaValore("ba2_Mel", db.ba2_Mel(i), i)
            SalvaValore("ba2_pzs", db.ba2_pzs(i), i)
            SalvaValore("ba2_cs0", db.ba2_cs0(i), i)
            SalvaValore("ba2_cs1", db.ba2_cs1(i), i)
            SalvaValore("ba2_cem", db.ba2_cem(i), i)
            ' This enum array is stored through CInt, one Integer per barrier.
            SalvaValore("ba2_veri", CInt(db.ba2_veri(i)), i)
            SalvaValore("ba2_ifs", db.ba2_ifs(i), i)
        Next i
        ' Barrier-wide scalars are written once, after the per-barrier loop, with no index.
        SalvaValore("ba2_tipo", CInt(db.ba2_tipo))
        SalvaValore("ba2_rn", db.ba2_rn)
        SalvaValore("ba2_rt", db.ba2_rt)
        SalvaValore("ba2_de", db.ba2_de)
        SalvaValore("ba2_rn_sdv", db.ba2_rn_sdv)
        SalvaValore("ba2_rt_sdv", db.ba2_rt_sdv)
        SalvaValore("ba2_de_sdv", db.ba2_de_sdv)
        ' ba2_fsb entries: count first, then nine fields per index. file_apri also accepts an
        ' older form in which only the first entry existed, as ba2_fs_* scalars mapped to index 0.
        SalvaValore("ba2_fsb_nro", db.ba2_fsb_nro)
        For i As Integer = 0 To db.ba2_fsb_nro - 1
            SalvaValore("ba2_fsb_desc", db.ba2_fsb_desc(i), i)
            SalvaValore("ba2_fsb_dp", db.ba2_fsb_dp(i), i)
            SalvaValore("ba2_fsb_rb", db.ba2_fsb_rb(i), i)
            SalvaValore("ba2_fsb_vo", db.ba2_fsb_vo(i), i)
            SalvaValore("ba2_fsb_ga", db.ba2_fsb_ga(i), i)
            SalvaValore("ba2_fsb_tr", db.ba2_fsb_tr(i), i)
            SalvaValore("ba2_fsb_r", db.ba2_fsb_r(i), i)
            SalvaValore("ba2_fsb_h", db.ba2_fsb_h(i), i)
            SalvaValore("ba2_fsb_e", db.ba2_fsb_e(i), i)
        Next i
        '**
        '** Roccia particella
        '**

        SalvaValore("rp2_nro", db.rp2_nro)
        For i As Integer = 0 To db.rp2_nro - 1
            For j As Integer = 0 To db.rp2_npt(i) - 1
                SalvaValore("rp2_xi", db.rp2_xi(i, j), i, j)
                SalvaValore("rp2_yi", db.rp2_yi(i, j), i, j)
                SalvaValore("rp2_zi", db.rp2_zi(i, j), i, j)
            Next j
            SalvaValore("rp2_npt", db.rp2_npt(i), i)
            SalvaValore("rp2_desc", db.rp2_desc(i), i)
            ' rp2_rtts, rp2_rtt0 and rp2_rtt1, like rp2_fttb, rp2_ftt0 and rp2_ftt1 below, are
            ' read back with ValoreInteger. The other per-entry values here are read as Double.
            SalvaValore("rp2_rtts", db.rp2_rtts(i), i)
            SalvaValore("rp2_rtt0", db.rp2_rtt0(i), i)
            SalvaValore("rp2_rtt1", db.rp2_rtt1(i), i)
            SalvaValore("rp2_rda", db.rp2_rda(i), i)
            SalvaValore("rp2_rht", db.rp2_rht(i), i)
            SalvaValore("rp2_rls", db.rp2_rls(i), i)
            SalvaValore("rp2_ri0", db.rp2_ri0(i), i)
            SalvaValore("rp2_ri1", db.rp2_ri1(i), i)
            SalvaValore("rp2_fttb", db.rp2_fttb(i), i)
            SalvaValore("rp2_ftt0", db.rp2_ftt0(i), i)
            SalvaValore("rp2_ftt1", db.rp2_ftt1(i), i)
            SalvaValore("rp2_fda", db.rp2_fda(i), i)
            SalvaValore("rp2_fht", db.rp2_fht(i), i)
            SalvaValore("rp2_flb", db.rp2_flb(i), i)
            SalvaValore("rp2_fi0", db.rp2_fi0(i), i)
            SalvaValore("rp2_fi1", db.rp2_fi1(i), i)
        Next i

        'Valori globali roccia e detrito particella
        SalvaValore("rp2_fs_grt", db.rp2_fs_grt)
        SalvaValore("rp2_fs_gdb", db.rp2_fs_gdb)
        SalvaValore("rp2_fs_gvb", db.rp2_fs_gvb)
        SalvaValore("rp2_fs_gpb", db.rp2_fs_gpb)
        SalvaValore("rp2_fs_gmo", db.rp2_fs_gmo)
        SalvaValore("rp2_fs_gvi", db.rp2_fs_gvi)

        'salva parametri particella per modello Drucker-Prager
        SalvaValore("rp2_dkt_mcat", db.rp2_dkt_mcat)
        SalvaValore("rp2_dkt_n", db.rp2_dkt_n)
        SalvaValore("rp2_dkt_y", db.rp2_dkt_y)
        SalvaValore("rp2_dkt_e", db.rp2_dkt_e)
        SalvaValore("rp2_dkt_es", db.rp2_dkt_es)
        SalvaValore("rp2_dkc_mcat", db.rp2_dkc_mcat)
        SalvaValore("rp2_dkc_n", db.rp2_dkc_n)
        SalvaValore("rp2_dkc_y", db.rp2_dkc_y)
        SalvaValore("rp2_dkc_e", db.rp2_dkc_e)
        SalvaValore("rp2_dkc_es", db.rp2_dkc_es)
        'salva parametri particella modello Barton
        SalvaValore("rp2_dbt_mcat", db.rp2_dbt_mcat)
        SalvaValore("rp2_dbt_csi", db.rp2_dbt_csi)
        SalvaValore("rp2_dbt_gam", db.rp2_dbt_gam)
        'salva parametri particella modello Tassatore
        SalvaValore("rp2_dyt_mcat", db.rp2_dyt_mcat)
        SalvaValore("rp2_dyt_ks", db.rp2_dyt_ks)
        'salva parametri particella modello Rocscience
        SalvaValore("rp2_dyr_mcat", db.rp2_dyr_mcat)
        SalvaValore("rp2_dyr_qc", db.rp2_dyr_qc)
        SalvaValore("rp2_dyr_kq", db.rp2_dyr_kq)
        'salva parametri particella modello Cabinet
        SalvaValore("rp2_dyc_mcat", db.rp2_dyc_mcat)
        SalvaValore("rp2_dyc_carm", db.rp2_dyc_carm)
        SalvaValore("rp2_dyc_fc", db.rp2_dyc_fc)
        SalvaValore("rp2_dyc_b", db.rp2_dyc_b)
        SalvaValore("rp2_dyc_tc", db.rp2_dyc_tc)
        SalvaValore("rp2_dyc_kd", db.rp2_dyc_kd)

        '** Oggetti sicurezza
        SalvaValore("bo2_nro", db.bo2_nro)
        For i As Integer = 0 To db.bo2_nro - 1
            SalvaValore("bo2_xi", db.bo2_xi(i), i)
            SalvaValore("bo2_yi", db.bo2_yi(i), i)
            SalvaValore("bo2_hi", db.bo2_hi(i), i)
            SalvaValore("bo2_desc", db.bo2_desc(i), i)
            SalvaValore("bo2_at", db.bo2_at(i), i)
            SalvaValore("bo2_rz", db.bo2_rz(i), i)
        Next i
        '** Sezioni CAD
        SalvaValore("sc2_nro", db.sc2_nro)
        For i As Integer = 0 To db.sc2_nro - 1
            SalvaValore("sc2_desc", db.sc2_desc(i), i)
            SalvaValore("sc2_x0", db.sc2_x0(i), i)
            SalvaValore("sc2_y0", db.sc2_y0(i), i)
            SalvaValore("sc2_x1", db.sc2_x1(i), i)
            SalvaValore("sc2_y1", db.sc2_y1(i), i)
        Next i
        '** Opzioni analisi
        SalvaValore("oc2_ana_pdi", db.oc2_ana_pdi)
        SalvaValore("oc2_ana_bar", db.oc2_ana_bar)
        SalvaValore("oc2_ana_sez", db.oc2_ana_sez)
        SalvaValore("oc2_ana_are", db.oc2_ana_are)
        SalvaValore("oc2_cas_fis", db.oc2_cas_fis)
        SalvaValore("oc2_cas_sem", db.oc2_cas_sem)
        SalvaValore("oc2_cas_usmin", db.oc2_cas_usmin)
        SalvaValore("oc2_cas_nsmin", db.oc2_cas_nsmin)
        SalvaValore("oc2_cas_usmax", db.oc2_cas_usmax)
        SalvaValore("oc2_cas_nsmax", db.oc2_cas_nsmax)
        SalvaValore("oc2_scarto", CInt(db.oc2_scarto))
        SalvaValore("oc2_scivse_tem", db.oc2_scivse_tem)
        SalvaValore("oc2_scivse_dis", db.oc2_scivse_dis)
        SalvaValore("oc2_scivse_vel", db.oc2_scivse_vel)
        '****
        SalvaValore("oc2_risstop", CInt(db.oc2_risstop))
        SalvaValore("oc2_risstop_vel", db.oc2_risstop_vel)
        SalvaValore("oc2_risstop_en", db.oc2_risstop_en)
        SalvaValore("oc2_modri", CInt(db.oc2_modri))
        '****
        SalvaValore("oc2_scrn_v", db.oc2_scrn_v)
        SalvaValore("oc2_scrn_kv", db.oc2_scrn_kv)
        SalvaValore("oc2_scrn_m", db.oc2_scrn_m)
        SalvaValore("oc2_scrn_km", db.oc2_scrn_km)
        '****
        SalvaValore("oc2_crsp_cfF", db.oc2_crsp_cfF)
        SalvaValore("oc2_crsp_cSF", db.oc2_crsp_cSF)
        SalvaValore("oc2_crsp_cVn", db.oc2_crsp_cVn)
        SalvaValore("oc2_modrs", CInt(db.oc2_modrs))
        SalvaValore("oc2_modrs0_sr", db.oc2_modrs0_sr)

        ' od2 entries: count, then per index four Integer lighting values, one Boolean, a position
        ' triple and two u/v/w triples.
        SalvaValore("od2_vis_nro", db.od2_vis_nro)
        For i As Integer = 0 To db.od2_vis_nro - 1
            SalvaValore("od2_luc_amb", db.od2_luc_amb(i), i)
            SalvaValore("od2_luc_fro", db.od2_luc_fro(i), i)
            SalvaValore("od2_luc_lat", db.od2_luc_lat(i), i)
            SalvaValore("od2_luc_ver", db.od2_luc_ver(i), i)
            SalvaValore("od2_luc_neb", db.od2_luc_neb(i), i)
            SalvaValore("od2_pos_x", db.od2_pos_x(i), i)
            SalvaValore("od2_pos_y", db.od2_pos_y(i), i)
            SalvaValore("od2_pos_z", db.od2_pos_z(i), i)
            SalvaValore("od2_asg_u", db.od2_asg_u(i), i)
            SalvaValore("od2_asg_v", db.od2_asg_v(i), i)
            SalvaValore("od2_asg_w", db.od2_asg_w(i), i)
            SalvaValore("od2_asu_u", db.od2_asu_u(i), i)
            SalvaValore("od2_asu_v", db.od2_asu_v(i), i)
            SalvaValore("od2_asu_w", db.od2_asu_w(i), i)
        Next i
        '**
        '** Sezione preview (per compatibilita')
        '**
        SalvaValore("se2_p2d_x0", db.se2_p2d_x0)
        SalvaValore("se2_p2d_y0", db.se2_p2d_y0)
        SalvaValore("se2_p2d_x1", db.se2_p2d_x1)
        SalvaValore("se2_p2d_y1", db.se2_p2d_y1)
        '**
        '** Generatori linee preview (per compatibilita')
        '**
        SalvaValore("se2_l2d_nro", db.se2_l2d_nro)
        ' Each line generator writes its description, its colour as ARGB and its vertex count,
        ' then vertex pairs indexed (generator, vertex). The count precedes the vertices.
        For i As Integer = 0 To db.se2_l2d_nro - 1
            SalvaValore("se2_l2d_desc", db.se2_l2d_desc(i), i)
            SalvaValore("se2_l2d_col", db.se2_l2d_col(i).ToArgb, i)
            SalvaValore("se2_l2d_nve", db.se2_l2d_nve(i), i)
            For j As Integer = 0 To db.se2_l2d_nve(i) - 1
                SalvaValore("se2_l2d_xver", db.se2_l2d_xver(i, j), i, j)
                SalvaValore("se2_l2d_yver", db.se2_l2d_yver(i, j), i, j)
            Next
        Next i
        '**
        '** Generatori aree preview (per compatibilita')
        '**
        SalvaValore("se2_a2d_nro", db.se2_a2d_nro)
        ' Area generators use exactly the same layout as the line generators above, with their own
        ' keys.
        For i As Integer = 0 To db.se2_a2d_nro - 1
            SalvaValore("se2_a2d_desc", db.se2_a2d_desc(i), i)
            SalvaValore("se2_a2d_col", db.se2_a2d_col(i).ToArgb, i)
            SalvaValore("se2_a2d_nve", db.se2_a2d_nve(i), i)
            For j As Integer = 0 To db.se2_a2d_nve(i) - 1
                SalvaValore("se2_a2d_xver", db.se2_a2d_xver(i, j), i, j)
                SalvaValore("se2_a2d_yver", db.se2_a2d_yver(i, j), i, j)
            Next
        Next i

        '*** esportazione assetto shapefile
        SalvaValore("es2_shp_d_getrp", db.es2_shp_d_getrp)
        SalvaValore("es2_shp_d_pftrp", db.es2_shp_d_pftrp)
        SalvaValore("es2_shp_d_gel2d", db.es2_shp_d_gel2d)
        SalvaValore("es2_shp_d_pfl2d", db.es2_shp_d_pfl2d)
        SalvaValore("es2_shp_d_gea2d", db.es2_shp_d_gea2d)
        SalvaValore("es2_shp_d_pfa2d", db.es2_shp_d_pfa2d)
        '** Carta geologica
        SalvaValore("es2_shp_ncene", db.es2_shp_ncene)
        SalvaValore("es2_shp_ncvel", db.es2_shp_ncvel)
        SalvaValore("es2_shp_ncasp", db.es2_shp_ncasp)
        SalvaValore("es2_shp_ncdia", db.es2_shp_ncdia)
        SalvaValore("es2_shp_nclun", db.es2_shp_nclun)
        SalvaValore("es2_shp_ncmas", db.es2_shp_ncmas)
        SalvaValore("es2_shp_nctem", db.es2_shp_nctem)
        SalvaValore("es2_shp_ncnmt", db.es2_shp_ncnmt)
        SalvaValore("es2_shp_ncnmf", db.es2_shp_ncnmf)
        SalvaValore("es2_shp_ncpmf", db.es2_shp_ncpmf)
        '** Geologia strutturale
        SalvaValore("es2_shp_gezod", db.es2_shp_gezod)
        SalvaValore("es2_shp_pfzod", db.es2_shp_pfzod)
        SalvaValore("es2_shp_gebar", db.es2_shp_gebar)
        SalvaValore("es2_shp_pfbar", db.es2_shp_pfbar)
        SalvaValore("es2_shp_geril", db.es2_shp_geril)
        SalvaValore("es2_shp_pfril", db.es2_shp_pfril)
        SalvaValore("es2_shp_getra", db.es2_shp_getra)
        SalvaValore("es2_shp_pftra", db.es2_shp_pftra)
        SalvaValore("es2_shp_gepar", db.es2_shp_gepar)
        SalvaValore("es2_shp_pfpar", db.es2_shp_pfpar)
        '** Geologia tecnica
        SalvaValore("es2_shp_getrp", db.es2_shp_getrp)
        SalvaValore("es2_shp_pftrp", db.es2_shp_pftrp)
        SalvaValore("es2_shp_getrc", db.es2_shp_getrc)
        SalvaValore("es2_shp_pftrc", db.es2_shp_pftrc)
        '** Indagini puntali
        SalvaValore("es2_shp_geien", db.es2_shp_geien)
        SalvaValore("es2_shp_pfien", db.es2_shp_pfien)
        SalvaValore("es2_shp_geive", db.es2_shp_geive)
        SalvaValore("es2_shp_pfive", db.es2_shp_pfive)
        SalvaValore("es2_shp_geiap", db.es2_shp_geiap)
        SalvaValore("es2_shp_pfiap", db.es2_shp_pfiap)
        '** int/inf
        SalvaValore("es2_shp_geint", db.es2_shp_geint)
        SalvaValore("es2_shp_pfint", db.es2_shp_pfint)
        SalvaValore("es2_shp_geinf", db.es2_shp_geinf)
        SalvaValore("es2_shp_pfinf", db.es2_shp_pfinf)
        '** Geofisica e indagini speciali
        SalvaValore("es2_shp_geizr", db.es2_shp_geizr)
        SalvaValore("es2_shp_pfizr", db.es2_shp_pfizr)
        SalvaValore("es2_shp_geizd", db.es2_shp_geizd)
        SalvaValore("es2_shp_pfizd", db.es2_shp_pfizd)
        '** Curve di livello
        SalvaValore("es2_shp_chiso", db.es2_shp_chiso)

        '*** impostazioni SHP - common
        SalvaValore("im2_shp_csc", db.im2_shp_csc)
        '** curve livello
        SalvaValore("im2_shp_a2d_desc", db.im2_shp_a2d_desc)
        SalvaValore("im2_shp_a2d_svusel", db.im2_shp_a2d_svusel)
        SalvaValore("im2_shp_a2d_impter", db.im2_shp_a2d_impter)
        SalvaValore("im2_shp_a2d_svuter", db.im2_shp_a2d_svuter)
        SalvaValore("im2_shp_a2d_rt", db.im2_shp_a2d_rt)
        SalvaValore("im2_shp_a2d_drt", db.im2_shp_a2d_drt)
        SalvaValore("im2_shp_a2d_rn", db.im2_shp_a2d_rn)
        SalvaValore("im2_shp_a2d_drn", db.im2_shp_a2d_drn)
        SalvaValore("im2_shp_a2d_de", db.im2_shp_a2d_de)
        SalvaValore("im2_shp_a2d_dde", db.im2_shp_a2d_dde)
        SalvaValore("im2_shp_a2d_mu", db.im2_shp_a2d_mu)
        SalvaValore("im2_shp_a2d_dmu", db.im2_shp_a2d_dmu)
        SalvaValore("im2_shp_a2d_sr", db.im2_shp_a2d_sr)
        '** zone di distacco
        SalvaValore("im2_shp_zd_desc", db.im2_shp_zd_desc)
        SalvaValore("im2_shp_zd_proz", db.im2_shp_zd_proz)
        SalvaValore("im2_shp_zd_prozdz", db.im2_shp_zd_prozdz)
        SalvaValore("im2_shp_zd_cod", db.im2_shp_zd_cod)
        SalvaValore("im2_shp_zd_impdat", db.im2_shp_zd_impdat)
        SalvaValore("im2_shp_zd_svudat", db.im2_shp_zd_svudat)
        SalvaValore("im2_shp_zd_att", db.im2_shp_zd_att)
        SalvaValore("im2_shp_zd_tip", db.im2_shp_zd_tip)
        SalvaValore("im2_shp_zd_r", db.im2_shp_zd_r)
        SalvaValore("im2_shp_zd_r_c", db.im2_shp_zd_r_c)
        SalvaValore("im2_shp_zd_t", db.im2_shp_zd_t)
        SalvaValore("im2_shp_zd_t_c", db.im2_shp_zd_t_c)
        SalvaValore("im2_shp_zd_di_nro", db.im2_shp_zd_di_nro)
        SalvaValore("im2_shp_zd_di_d", db.im2_shp_zd_di_d)
        SalvaValore("im2_shp_zd_di_d_c", db.im2_shp_zd_di_d_c)
        SalvaValore("im2_shp_zd_di_dd", db.im2_shp_zd_di_dd)
        SalvaValore("im2_shp_zd_di_dd_c", db.im2_shp_zd_di_dd_c)
        SalvaValore("im2_shp_zd_di_vx0", db.im2_shp_zd_di_vx0)
        SalvaValore("im2_shp_zd_di_vx0_c", db.im2_shp_zd_di_vx0_c)
        SalvaValore("im2_shp_zd_di_dvx0", db.im2_shp_zd_di_dvx0)
        SalvaValore("im2_shp_zd_di_dvx0_c", db.im2_shp_zd_di_dvx0_c)
        SalvaValore("im2_shp_zd_di_vy0", db.im2_shp_zd_di_vy0)
        SalvaValore("im2_shp_zd_di_vy0_c", db.im2_shp_zd_di_vy0_c)
        SalvaValore("im2_shp_zd_di_dvy0", db.im2_shp_zd_di_dvy0)
        SalvaValore("im2_shp_zd_di_dvy0_c", db.im2_shp_zd_di_dvy0_c)
        SalvaValore("im2_shp_zd_di_pv", db.im2_shp_zd_di_pv)
        SalvaValore("im2_shp_zd_di_pv_c", db.im2_shp_zd_di_pv_c)
        '** barriere
        SalvaValore("im2_shp_ba_desc", db.im2_shp_ba_desc)
        SalvaValore("im2_shp_ba_cod", db.im2_shp_ba_cod)
        SalvaValore("im2_shp_ba_impdat", db.im2_shp_ba_impdat)
        SalvaValore("im2_shp_ba_svudat", db.im2_shp_ba_svudat)
        SalvaValore("im2_shp_ba_att", db.im2_shp_ba_att)
        SalvaValore("im2_shp_ba_hi", db.im2_shp_ba_hi)
        SalvaValore("im2_shp_ba_hi_c", db.im2_shp_ba_hi_c)
        SalvaValore("im2_shp_ba_ib", db.im2_shp_ba_ib)
        SalvaValore("im2_shp_ba_sel", db.im2_shp_ba_sel)
        SalvaValore("im2_shp_ba_mel", db.im2_shp_ba_mel)
        '** rocce
        SalvaValore("im2_shp_rp_desc", db.im2_shp_rp_desc)
        SalvaValore("im2_shp_rp_proz", db.im2_shp_rp_proz)
        SalvaValore("im2_shp_rp_impdat", db.im2_shp_rp_impdat)
        SalvaValore("im2_shp_rp_svudat", db.im2_shp_rp_svudat)
        SalvaValore("im2_shp_rp_inv", db.im2_shp_rp_inv)
        SalvaValore("im2_shp_rp_rht", db.im2_shp_rp_rht)
        SalvaValore("im2_shp_rp_rht_c", db.im2_shp_rp_rht_c)
        SalvaValore("im2_shp_rp_rls", db.im2_shp_rp_rls)
        SalvaValore("im2_shp_rp_rls_c", db.im2_shp_rp_rls_c)
        SalvaValore("im2_shp_rp_ri0", db.im2_shp_rp_ri0)
        SalvaValore("im2_shp_rp_ri1", db.im2_shp_rp_ri1)
        SalvaValore("im2_shp_rp_rda", db.im2_shp_rp_rda)
        SalvaValore("im2_shp_rp_rda_c", db.im2_shp_rp_rda_c)
        SalvaValore("im2_shp_rp_fht", db.im2_shp_rp_fht)
        SalvaValore("im2_shp_rp_fht_c", db.im2_shp_rp_fht_c)
        SalvaValore("im2_shp_rp_flb", db.im2_shp_rp_flb)
        SalvaValore("im2_shp_rp_flb_c", db.im2_shp_rp_flb_c)
        SalvaValore("im2_shp_rp_fi0", db.im2_shp_rp_fi0)
        SalvaValore("im2_shp_rp_fi1", db.im2_shp_rp_fi1)
        SalvaValore("im2_shp_rp_fda", db.im2_shp_rp_fda)
        SalvaValore("im2_shp_rp_fda_c", db.im2_shp_rp_fda_c)
        SalvaValore("im2_shp_rp_rnt", db.im2_shp_rp_rnt)
        SalvaValore("im2_shp_rp_fnt", db.im2_shp_rp_fnt)
        SalvaValore("im2_shp_rp_appter", db.im2_shp_rp_appter)
        SalvaValore("im2_shp_rp_usaims", db.im2_shp_rp_usaims)
        SalvaValore("im2_shp_rp_nroims", db.im2_shp_rp_nroims)

        ' Ends the sequence opened by IniziaSalvataggio or IniziaSalvataggioBin. Every SalvaValore
        ' for this file must come before it.
        TerminaSalvataggio()
    End Sub
    '*****************************************************************
    Friend Sub file_apri(ByVal nomefile As String)
        file_apri(nomefile, g_db)
    End Sub
    ''' <summary>
    ''' Fills db from nomefile in three phases: defaults for fields that older files may lack, a
    ''' loop that assigns each record by name and index, and a conversion of legacy single-zone and
    ''' two-point barrier data into current arrays. Fields not reset here and absent from the file
    ''' keep whatever db held before the call.
    ''' </summary>
    Friend Sub file_apri(ByVal nomefile As String, ByVal db As DBGeoMassi)
        Dim ProgrammaVersione As MideVan.AppApriFile.InfoProgramma
        Dim datolet As MideVan.AppApriFile.InfoDato
        ' Six arrays of 81 slots each (upper bound 80) collect legacy two-endpoint barrier
        ' coordinates by barrier index. A legacy index above 80 throws IndexOutOfRangeException.
        Dim ima_x0(80) As Double, ima_y0(80) As Double, ima_h0(80) As Double
        Dim ima_x1(80) As Double, ima_y1(80) As Double, ima_h1(80) As Double
        ' Holders for the legacy ma2_ block. They start at zero, and ima_tipo at its zero-valued
        ' member, so any ma2_ key missing from a file contributes zero to the converted zone.
        Dim ima_tipo As Module1Glob.TipoDistacco
        Dim ima_x0Z As Double, ima_y0Z As Double, ima_z0Z As Double
        Dim ima_x1Z As Double, ima_y1Z As Double, ima_z1Z As Double
        Dim ima_di_pv As Double, ima_di_d As Double, ima_di_d_sdev As Double
        Dim ima_di_nro As Integer, ima_di_velx As Double, ima_di_velx_sdev As Double
        Dim ima_di_vely As Double, ima_di_vely_sdev As Double, ima_di_velz As Double, ima_di_velz_sdev As Double

        ' Only ma2_tipo sets this flag. A file with other ma2_ keys but no ma2_tipo has those
        ' values read and then dropped.
        Dim inversitipo As Boolean
        'inizializzo il file
        ProgrammaVersione = New MideVan.AppApriFile.InfoProgramma
        datolet = New MideVan.AppApriFile.InfoDato
        inversitipo = False
        '*** rimuove ma_
        '*** In futuro da togliere
        db.od2_vis_nro = 0
        db.ii2_isoip = 1
        db.ii2_nro = 0

        db.rp2_nro = 0
        '***
        For ig As Integer = 0 To 150
            db.zd2_att(ig) = True
            db.zd2_r(ig) = 0.0
            db.zd2_t(ig) = 0.0
        Next
        ' Barrier slots 0 to 80 get an empty code, the enabled state and the four colours
        ' configured in the general settings group. Files without barrier colour keys therefore
        ' show the current configured colours.
        For ib As Integer = 0 To 80
            db.ba2_cod(ib) = String.Empty
            db.ba2_att(ib) = True 'al 03/06/2011

            db.ba2_colr(ib) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColorRes)
            db.ba2_colm(ib) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColorMRes)
            db.ba2_colrs(ib) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColorResS)
            db.ba2_colms(ib) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColorMResS)
        Next ib

        ' These analysis options may be missing from older files. Each gets a fixed default here
        ' that a matching record in the file overwrites.
        db.oc2_ana_pdi = False
        db.oc2_modri = Module1Glob.ModelloRimbalzo.KtKn
        db.oc2_modrs = Module1Glob.ModelloRotoScivolamento.Scorrimento
        db.oc2_modrs0_sr = False
        db.oc2_crsp_cfF = 20.0
        db.oc2_crsp_cSF = 250.0
        db.oc2_crsp_cVn = 9.0
        '**** assegna valori caratteristiche barriere
        db.oc2_cas_usmin = False
        db.oc2_cas_nsmin = 3.0
        db.oc2_cas_usmax = False
        db.oc2_cas_nsmax = 3.0

        '****** rimuovere per valori riempimento barriera
        For it As Integer = 0 To 200
            db.te2_mu(it) = 0.1
            db.te2_mu_sdev(it) = 0.0
        Next it
        ' The scenario percentages default in ascending order up to 100, the same values
        ' file_salva writes for an unchanged project.
        db.zd_zls_pc0 = 25.0
        db.zd_zls_pc1 = 50.0
        db.zd_zls_pc2 = 70.0
        db.zd_zls_pc3 = 95.0
        db.zd_zls_pc4 = 100.0
        ' The raster path is cleared, so a file without gr2_file_rsb leaves no link to the
        ' previous project's raster.
        db.gr2_file_rsb = String.Empty

        ' Same case-sensitive extension test as in file_salva, so a file is opened with the reader
        ' that matches the writer its name selected.
        Dim estfile As String = System.IO.Path.GetExtension(nomefile)
        Dim aperbin As Boolean = (String.Compare("." & g_dp.EstFileBin, estfile) = 0)

        If aperbin Then
            ' ProgrammaVersione is handed to the opener. This method does not use it afterwards.
            IniziaLetturaBin(nomefile, ProgrammaVersione)
        Else
            IniziaLettura(nomefile, ProgrammaVersione)
        End If

        ' Each call fills datolet with the next record's name, value and indices, and False ends
        ' the loop. There is no Case Else, so unrecognised names are skipped silently, which lets
        ' files with extra or newer keys still load.
        While MideVan.AppApriFile.LeggiValore(datolet)
            ' Under Option Compare Text the Case labels match regardless of case. Each Case uses
            ' the accessor matching the type file_salva wrote: Valore for text, ValoreInteger for
            ' integers, enums and colours, ValoreDouble and ValoreBoolean otherwise.
            Select Case datolet.Nome
                '**
                '*** Griglia
                '**
                Case "gr2_desc" : db.gr2_desc = datolet.Valore
                ' The integer is assigned straight to the enum field, so whatever number the file
                ' holds becomes the member value.
                Case "gr2_orda" : db.gr2_orda = datolet.ValoreInteger
                Case "gr2_asc_xlco" : db.gr2_asc_xlco = datolet.ValoreDouble
                Case "gr2_asc_ylco" : db.gr2_asc_ylco = datolet.ValoreDouble
                Case "gr2_xyz_xmin" : db.gr2_xyz_xmin = datolet.ValoreDouble
                Case "gr2_xyz_ymin" : db.gr2_xyz_ymin = datolet.ValoreDouble
                ' The path is taken as stored. Nothing here checks that the raster still exists.
                Case "gr2_file_rsb" : db.gr2_file_rsb = datolet.Valore
                '**
                '*** Vertici
                '**
                Case "ve2_nro" : db.ve2_nro = datolet.ValoreInteger
                ' File indices go straight into array subscripts. Nothing compares them with
                ' ve2_nro, and an index past an array's upper bound throws and aborts the load.
                Case "ve2_x" : db.ve2_x(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ve2_y" : db.ve2_y(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ve2_z" : db.ve2_z(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ve2_nind" : db.ve2_nind = datolet.ValoreInteger
                ' ve2_ind, ve2_iter, ve2_ifor and the ve2_adi arrays are all Integer-valued,
                ' matching the per-group layout written by file_salva.
                Case "ve2_ind" : db.ve2_ind(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_iter" : db.ve2_iter(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_ifor" : db.ve2_ifor(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi" : db.ve2_adi = datolet.ValoreInteger
                Case "ve2_adi0t" : db.ve2_adi0t(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi0l" : db.ve2_adi0l(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi1t" : db.ve2_adi1t(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi1l" : db.ve2_adi1l(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi2t" : db.ve2_adi2t(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ve2_adi2l" : db.ve2_adi2l(datolet.Indice(0)) = datolet.ValoreInteger
                '**
                '** Isolinee
                '**

                Case "ii2_isoip" : db.ii2_isoip = datolet.ValoreInteger
                Case "ii2_nro" : db.ii2_nro = datolet.ValoreInteger
                Case "ii2_lz" : db.ii2_lz(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ii2_nc" : db.ii2_nc(datolet.Indice(0)) = datolet.ValoreInteger
                ' Two- and three-dimensional entries read Indice(1) and Indice(2) in the same
                ' subscript order file_salva wrote them.
                Case "ii2_npt" : db.ii2_npt(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreInteger
                Case "ii2_px" : db.ii2_px(datolet.Indice(0), datolet.Indice(1), datolet.Indice(2)) = datolet.ValoreDouble
                Case "ii2_py" : db.ii2_py(datolet.Indice(0), datolet.Indice(1), datolet.Indice(2)) = datolet.ValoreDouble
                Case "ii2_pz" : db.ii2_pz(datolet.Indice(0), datolet.Indice(1), datolet.Indice(2)) = datolet.ValoreDouble
                '**
                '*** terreni - rocce
                '**
                Case "te2_nro" : db.te2_nro = datolet.ValoreInteger
                Case "te2_desc" : db.te2_desc(datolet.Indice(0)) = datolet.Valore
                ' The stored ARGB Integer is turned back into a Color, alpha included.
                Case "te2_colr" : db.te2_colr(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "te2_rt" : db.te2_rt(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_rt_sdev" : db.te2_rt_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_rn" : db.te2_rn(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_rn_sdev" : db.te2_rn_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_de" : db.te2_de(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_de_sdev" : db.te2_de_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                ' A te2_mu record replaces the 0.1 default for its own index only.
                Case "te2_mu" : db.te2_mu(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_mu_sdev" : db.te2_mu_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "te2_sr" : db.te2_sr(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** strati di fondazione
                '**
                Case "fo2_nro" : db.fo2_nro = datolet.ValoreInteger
                Case "fo2_desc" : db.fo2_desc(datolet.Indice(0)) = datolet.Valore
                Case "fo2_colr" : db.fo2_colr(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "fo2_hz" : db.fo2_hz(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_hz_sdev" : db.fo2_hz_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_mx" : db.fo2_mx(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_mx_sdev" : db.fo2_mx_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_my" : db.fo2_my(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_my_sdev" : db.fo2_my_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_mz" : db.fo2_mz(datolet.Indice(0)) = datolet.ValoreDouble
                Case "fo2_mz_sdev" : db.fo2_mz_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                ' fo2_dtg is read as an Integer.
                Case "fo2_dtg" : db.fo2_dtg(datolet.Indice(0)) = datolet.ValoreInteger
                '**
                '*** zone distacco / genesi / masso iniziale (per compatibilita')
                '**
                Case "ma2_tipo" : ima_tipo = datolet.ValoreInteger : inversitipo = True
                Case "ma2_x0" : ima_x0Z = datolet.ValoreDouble
                Case "ma2_y0" : ima_y0Z = datolet.ValoreDouble
                Case "ma2_z0" : ima_z0Z = datolet.ValoreDouble
                Case "ma2_x1" : ima_x1Z = datolet.ValoreDouble
                Case "ma2_y1" : ima_y1Z = datolet.ValoreDouble
                Case "ma2_z1" : ima_z1Z = datolet.ValoreDouble
                Case "ma2_di_pv" : ima_di_pv = datolet.ValoreDouble
                Case "ma2_di_d" : ima_di_d = datolet.ValoreDouble
                Case "ma2_di_d_sdev" : ima_di_d_sdev = datolet.ValoreDouble
                Case "ma2_di_nro" : ima_di_nro = datolet.ValoreInteger
                Case "ma2_di_velx" : ima_di_velx = datolet.ValoreDouble
                Case "ma2_di_velx_sdev" : ima_di_velx_sdev = datolet.ValoreDouble
                Case "ma2_di_vely" : ima_di_vely = datolet.ValoreDouble
                Case "ma2_di_vely_sdev" : ima_di_vely_sdev = datolet.ValoreDouble
                Case "ma2_di_velz" : ima_di_velz = datolet.ValoreDouble
                Case "ma2_di_velz_sdev" : ima_di_velz_sdev = datolet.ValoreDouble
                '**
                '*** Zone di distacco
                '**
                Case "zd2_nro" : db.zd2_nro = datolet.ValoreInteger
                Case "zd2_att" : db.zd2_att(datolet.Indice(0)) = datolet.ValoreBoolean
                Case "zd2_tipo" : db.zd2_tipo(datolet.Indice(0)) = datolet.ValoreInteger
                Case "zd2_desc" : db.zd2_desc(datolet.Indice(0)) = datolet.Valore
                Case "zd2_cod" : db.zd2_cod(datolet.Indice(0)) = datolet.Valore
                Case "zd2_x0" : db.zd2_x0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_y0" : db.zd2_y0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_z0" : db.zd2_z0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_x1" : db.zd2_x1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_y1" : db.zd2_y1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_z1" : db.zd2_z1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_r" : db.zd2_r(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_t" : db.zd2_t(datolet.Indice(0)) = datolet.ValoreDouble
                ' Zone colours come back from ARGB Integers, like every other colour in the file.
                Case "zd2_col0" : db.zd2_col0(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "zd2_col1" : db.zd2_col1(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "zd2_di_pv" : db.zd2_di_pv(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_d" : db.zd2_di_d(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_d_sdev" : db.zd2_di_d_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_nro" : db.zd2_di_nro(datolet.Indice(0)) = datolet.ValoreInteger
                Case "zd2_di_velx" : db.zd2_di_velx(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_velx_sdev" : db.zd2_di_velx_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_vely" : db.zd2_di_vely(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_vely_sdev" : db.zd2_di_vely_sdev(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_velz" : db.zd2_di_velz(datolet.Indice(0)) = datolet.ValoreDouble
                Case "zd2_di_velz_sdev" : db.zd2_di_velz_sdev(datolet.Indice(0)) = datolet.ValoreDouble

                'zone di distacco scenari zonali
                Case "zd_zls_pc0" : db.zd_zls_pc0 = datolet.ValoreDouble
                Case "zd_zls_pc1" : db.zd_zls_pc1 = datolet.ValoreDouble
                Case "zd_zls_pc2" : db.zd_zls_pc2 = datolet.ValoreDouble
                Case "zd_zls_pc3" : db.zd_zls_pc3 = datolet.ValoreDouble
                Case "zd_zls_pc4" : db.zd_zls_pc4 = datolet.ValoreDouble
                '**
                '** Barriere
                '**
                Case "ba2_nro" : db.ba2_nro = datolet.ValoreInteger
                ' Each legacy endpoint key stores its value in the ima_ arrays and resets
                ' ba2_npt(i) to 0, which marks the barrier for conversion after the loop. Order
                ' matters: a ba2_npt record for the same barrier read later restores a positive
                ' count and cancels the conversion, while one read earlier is cancelled by this
                ' reset.
                Case "ba2_x0" : ima_x0(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                Case "ba2_y0" : ima_y0(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                Case "ba2_h0" : ima_h0(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                Case "ba2_x1" : ima_x1(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                Case "ba2_y1" : ima_y1(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                Case "ba2_h1" : ima_h1(datolet.Indice(0)) = datolet.ValoreDouble : db.ba2_npt(datolet.Indice(0)) = 0
                ' Current-format vertex keys, indexed (barrier, vertex).
                Case "ba2_xi" : db.ba2_xi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "ba2_yi" : db.ba2_yi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "ba2_hi" : db.ba2_hi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "ba2_npt" : db.ba2_npt(datolet.Indice(0)) = datolet.ValoreInteger
                ' A ba2_att record replaces the enabled default set for slots 0 to 80.
                Case "ba2_att" : db.ba2_att(datolet.Indice(0)) = datolet.ValoreBoolean
                Case "ba2_desc" : db.ba2_desc(datolet.Indice(0)) = datolet.Valore
                Case "ba2_cod" : db.ba2_cod(datolet.Indice(0)) = datolet.Valore
                Case "ba2_colr" : db.ba2_colr(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "ba2_colm" : db.ba2_colm(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "ba2_colrs" : db.ba2_colrs(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "ba2_colms" : db.ba2_colms(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "ba2_ib" : db.ba2_ib(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_lm" : db.ba2_lm(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_Sel" : db.ba2_Sel(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_Mel" : db.ba2_Mel(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_pzs" : db.ba2_pzs(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_cs0" : db.ba2_cs0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_cs1" : db.ba2_cs1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_cem" : db.ba2_cem(datolet.Indice(0)) = datolet.ValoreDouble
                ' ba2_veri is an enum array filled from the stored Integer.
                Case "ba2_veri" : db.ba2_veri(datolet.Indice(0)) = datolet.ValoreInteger
                Case "ba2_ifs" : db.ba2_ifs(datolet.Indice(0)) = datolet.ValoreInteger
                ' Barrier-wide scalars, read without indices.
                Case "ba2_tipo" : db.ba2_tipo = datolet.ValoreInteger
                Case "ba2_rn" : db.ba2_rn = datolet.ValoreDouble
                Case "ba2_rt" : db.ba2_rt = datolet.ValoreDouble
                Case "ba2_de" : db.ba2_de = datolet.ValoreDouble
                Case "ba2_rn_sdv" : db.ba2_rn_sdv = datolet.ValoreDouble
                Case "ba2_rt_sdv" : db.ba2_rt_sdv = datolet.ValoreDouble
                Case "ba2_de_sdv" : db.ba2_de_sdv = datolet.ValoreDouble
                ' ba2_fsb_nro is read only from its own key, and the legacy ba2_fs_* keys below
                ' never change it.
                Case "ba2_fsb_nro" : db.ba2_fsb_nro = datolet.ValoreInteger
                Case "ba2_fsb_desc" : db.ba2_fsb_desc(datolet.Indice(0)) = datolet.Valore
                'caricamento legacy
                Case "ba2_fs_grt" : db.ba2_fsb_dp(0) = datolet.ValoreDouble
                Case "ba2_fsb_dp" : db.ba2_fsb_dp(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gdb" : db.ba2_fsb_rb(0) = datolet.ValoreDouble
                Case "ba2_fsb_rb" : db.ba2_fsb_rb(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gvb" : db.ba2_fsb_vo(0) = datolet.ValoreDouble
                Case "ba2_fsb_vo" : db.ba2_fsb_vo(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gpb" : db.ba2_fsb_ga(0) = datolet.ValoreDouble
                Case "ba2_fsb_ga" : db.ba2_fsb_ga(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gmo" : db.ba2_fsb_tr(0) = datolet.ValoreDouble
                Case "ba2_fsb_tr" : db.ba2_fsb_tr(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gei" : db.ba2_fsb_r(0) = datolet.ValoreDouble
                Case "ba2_fsb_r" : db.ba2_fsb_r(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gba" : db.ba2_fsb_h(0) = datolet.ValoreDouble
                Case "ba2_fsb_h" : db.ba2_fsb_h(datolet.Indice(0)) = datolet.ValoreDouble
                Case "ba2_fs_gbr" : db.ba2_fsb_e(0) = datolet.ValoreDouble
                Case "ba2_fsb_e" : db.ba2_fsb_e(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** Roccia particella
                '**
                Case "rp2_nro" : db.rp2_nro = datolet.ValoreInteger
                Case "rp2_xi" : db.rp2_xi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "rp2_yi" : db.rp2_yi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "rp2_zi" : db.rp2_zi(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "rp2_npt" : db.rp2_npt(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_desc" : db.rp2_desc(datolet.Indice(0)) = datolet.Valore
                ' These fields are read as Integer, matching their values in the save loop.
                Case "rp2_rtts" : db.rp2_rtts(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_rtt0" : db.rp2_rtt0(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_rtt1" : db.rp2_rtt1(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_rda" : db.rp2_rda(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_rht" : db.rp2_rht(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_rls" : db.rp2_rls(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_ri0" : db.rp2_ri0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_ri1" : db.rp2_ri1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_fttb" : db.rp2_fttb(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_ftt0" : db.rp2_ftt0(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_ftt1" : db.rp2_ftt1(datolet.Indice(0)) = datolet.ValoreInteger
                Case "rp2_fda" : db.rp2_fda(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_fht" : db.rp2_fht(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_flb" : db.rp2_flb(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_fi0" : db.rp2_fi0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "rp2_fi1" : db.rp2_fi1(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** Valori globali particella roccia e detrito
                '**
                Case "rp2_fs_grt" : db.rp2_fs_grt = datolet.ValoreDouble
                Case "rp2_fs_gdb" : db.rp2_fs_gdb = datolet.ValoreDouble
                Case "rp2_fs_gvb" : db.rp2_fs_gvb = datolet.ValoreDouble
                Case "rp2_fs_gpb" : db.rp2_fs_gpb = datolet.ValoreDouble
                Case "rp2_fs_gmo" : db.rp2_fs_gmo = datolet.ValoreDouble
                Case "rp2_fs_gvi" : db.rp2_fs_gvi = datolet.ValoreDouble
                '**
                '*** modello Drucker-Prager
                '**
                Case "rp2_dkt_mcat" : db.rp2_dkt_mcat = datolet.ValoreBoolean
                Case "rp2_dkt_n" : db.rp2_dkt_n = datolet.ValoreDouble
                Case "rp2_dkt_y" : db.rp2_dkt_y = datolet.ValoreDouble
                Case "rp2_dkt_e" : db.rp2_dkt_e = datolet.ValoreDouble
                Case "rp2_dkt_es" : db.rp2_dkt_es = datolet.ValoreDouble
                Case "rp2_dkc_mcat" : db.rp2_dkc_mcat = datolet.ValoreBoolean
                Case "rp2_dkc_n" : db.rp2_dkc_n = datolet.ValoreDouble
                Case "rp2_dkc_y" : db.rp2_dkc_y = datolet.ValoreDouble
                Case "rp2_dkc_e" : db.rp2_dkc_e = datolet.ValoreDouble
                Case "rp2_dkc_es" : db.rp2_dkc_es = datolet.ValoreDouble
                '**
                '*** modello Barton
                '**
                Case "rp2_dbt_mcat" : db.rp2_dbt_mcat = datolet.ValoreBoolean
                Case "rp2_dbt_csi" : db.rp2_dbt_csi = datolet.ValoreDouble
                Case "rp2_dbt_gam" : db.rp2_dbt_gam = datolet.ValoreDouble
                '**
                '*** modello Tassatore
                '**
                Case "rp2_dyt_mcat" : db.rp2_dyt_mcat = datolet.ValoreBoolean
                Case "rp2_dyt_ks" : db.rp2_dyt_ks = datolet.ValoreDouble
                '**
                '*** modello Rocscience
                '**
                Case "rp2_dyr_mcat" : db.rp2_dyr_mcat = datolet.ValoreBoolean
                Case "rp2_dyr_qc" : db.rp2_dyr_qc = datolet.ValoreDouble
                Case "rp2_dyr_kq" : db.rp2_dyr_kq = datolet.ValoreDouble
                '**
                '*** modello sistema esperto Cabinet
                '**
                Case "rp2_dyc_mcat" : db.rp2_dyc_mcat = datolet.ValoreBoolean
                ' rp2_dyc_carm is the only Boolean in this group besides its *_mcat flag.
                Case "rp2_dyc_carm" : db.rp2_dyc_carm = datolet.ValoreBoolean
                Case "rp2_dyc_fc" : db.rp2_dyc_fc = datolet.ValoreDouble
                Case "rp2_dyc_b" : db.rp2_dyc_b = datolet.ValoreDouble
                Case "rp2_dyc_tc" : db.rp2_dyc_tc = datolet.ValoreDouble
                Case "rp2_dyc_kd" : db.rp2_dyc_kd = datolet.ValoreDouble

                '**
                '*** Oggetti sicurezza
                '**
                Case "bo2_nro" : db.bo2_nro = datolet.ValoreInteger
                Case "bo2_xi" : db.bo2_xi(datolet.Indice(0)) = datolet.ValoreDouble
                Case "bo2_yi" : db.bo2_yi(datolet.Indice(0)) = datolet.ValoreDouble
                Case "bo2_hi" : db.bo2_hi(datolet.Indice(0)) = datolet.ValoreDouble
                Case "bo2_desc" : db.bo2_desc(datolet.Indice(0)) = datolet.Valore
                Case "bo2_at" : db.bo2_at(datolet.Indice(0)) = datolet.ValoreInteger
                Case "bo2_rz" : db.bo2_rz(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** Sezioni cad
                '**
                Case "sc2_nro" : db.sc2_nro = datolet.ValoreInteger
                Case "sc2_desc" : db.sc2_desc(datolet.Indice(0)) = datolet.Valore
                Case "sc2_x0" : db.sc2_x0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "sc2_y0" : db.sc2_y0(datolet.Indice(0)) = datolet.ValoreDouble
                Case "sc2_x1" : db.sc2_x1(datolet.Indice(0)) = datolet.ValoreDouble
                Case "sc2_y1" : db.sc2_y1(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** Opzioni analisi
                '**
                Case "oc2_ana_pdi" : db.oc2_ana_pdi = datolet.ValoreBoolean
                Case "oc2_ana_bar" : db.oc2_ana_bar = datolet.ValoreBoolean
                Case "oc2_ana_sez" : db.oc2_ana_sez = datolet.ValoreBoolean
                Case "oc2_ana_are" : db.oc2_ana_are = datolet.ValoreBoolean
                Case "oc2_cas_fis" : db.oc2_cas_fis = datolet.ValoreBoolean
                Case "oc2_cas_sem" : db.oc2_cas_sem = datolet.ValoreInteger
                Case "oc2_cas_usmin" : db.oc2_cas_usmin = datolet.ValoreBoolean
                ' The minimum and maximum counts are read with ValoreInteger. The 3.0 defaults
                ' above apply only when a file lacks these keys.
                Case "oc2_cas_nsmin" : db.oc2_cas_nsmin = datolet.ValoreInteger
                Case "oc2_cas_usmax" : db.oc2_cas_usmax = datolet.ValoreBoolean
                Case "oc2_cas_nsmax" : db.oc2_cas_nsmax = datolet.ValoreInteger
                Case "oc2_scarto" : db.oc2_scarto = datolet.ValoreInteger
                Case "oc2_scivse_tem" : db.oc2_scivse_tem = datolet.ValoreDouble
                Case "oc2_scivse_dis" : db.oc2_scivse_dis = datolet.ValoreDouble
                Case "oc2_scivse_vel" : db.oc2_scivse_vel = datolet.ValoreDouble
                ' The enum takes whatever Integer the file stores. Its two thresholds follow as
                ' Doubles.
                Case "oc2_risstop" : db.oc2_risstop = datolet.ValoreInteger
                Case "oc2_risstop_vel" : db.oc2_risstop_vel = datolet.ValoreDouble
                Case "oc2_risstop_en" : db.oc2_risstop_en = datolet.ValoreDouble
                Case "oc2_modri" : db.oc2_modri = datolet.ValoreInteger
                Case "oc2_scrn_v" : db.oc2_scrn_v = datolet.ValoreBoolean
                Case "oc2_scrn_kv" : db.oc2_scrn_kv = datolet.ValoreDouble
                Case "oc2_scrn_m" : db.oc2_scrn_m = datolet.ValoreBoolean
                Case "oc2_scrn_km" : db.oc2_scrn_km = datolet.ValoreDouble
                Case "oc2_crsp_cfF" : db.oc2_crsp_cfF = datolet.ValoreDouble
                Case "oc2_crsp_cSF" : db.oc2_crsp_cSF = datolet.ValoreDouble
                Case "oc2_crsp_cVn" : db.oc2_crsp_cVn = datolet.ValoreDouble
                Case "oc2_modrs" : db.oc2_modrs = datolet.ValoreInteger
                Case "oc2_modrs0_sr" : db.oc2_modrs0_sr = datolet.ValoreBoolean

                ' od2 keys. The count starts at 0 from the reset above, so files without this
                ' section load no entries.
                Case "od2_vis_nro" : db.od2_vis_nro = datolet.ValoreInteger
                Case "od2_luc_amb" : db.od2_luc_amb(datolet.Indice(0)) = datolet.ValoreInteger
                Case "od2_luc_fro" : db.od2_luc_fro(datolet.Indice(0)) = datolet.ValoreInteger
                Case "od2_luc_lat" : db.od2_luc_lat(datolet.Indice(0)) = datolet.ValoreInteger
                Case "od2_luc_ver" : db.od2_luc_ver(datolet.Indice(0)) = datolet.ValoreInteger
                ' od2_luc_neb is the only Boolean among these per-entry values. The four lighting
                ' fields before it are Integers.
                Case "od2_luc_neb" : db.od2_luc_neb(datolet.Indice(0)) = datolet.ValoreBoolean
                Case "od2_pos_x" : db.od2_pos_x(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_pos_y" : db.od2_pos_y(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_pos_z" : db.od2_pos_z(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asg_u" : db.od2_asg_u(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asg_v" : db.od2_asg_v(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asg_w" : db.od2_asg_w(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asu_u" : db.od2_asu_u(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asu_v" : db.od2_asu_v(datolet.Indice(0)) = datolet.ValoreDouble
                Case "od2_asu_w" : db.od2_asu_w(datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '*** DB sezione preview (per compatibilita')
                '**
                Case "se2_p2d_x0" : db.se2_p2d_x0 = datolet.ValoreDouble
                Case "se2_p2d_y0" : db.se2_p2d_y0 = datolet.ValoreDouble
                Case "se2_p2d_x1" : db.se2_p2d_x1 = datolet.ValoreDouble
                Case "se2_p2d_y1" : db.se2_p2d_y1 = datolet.ValoreDouble
                '**
                '** generatori linee (per compatibilita')
                '**
                Case "se2_s2d_nro"
                    '*** in caso di aggiornamento compatibilita' verso
                    '*** una maggiore flessibilita' nella gestione
                    '*** delle sezioni, verra' creata automaticamente
                    '*** una nuova sezione (l 'unica) con il layer meno
                    '*** sul numero massimo di layer
                    db.se2_l2d_nro = 1
                    ' A legacy single-line generator becomes generator 0 of the current arrays,
                    ' with an empty description and the configured default colour. Its stored
                    ' value becomes the vertex count se2_l2d_nve(0), and the line above fixes the
                    ' generator count at 1.
                    db.se2_l2d_desc(0) = String.Empty
                    db.se2_l2d_col(0) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColor)
                    db.se2_l2d_nve(0) = datolet.ValoreInteger
                ' Legacy vertex keys carry one index, the vertex, and are placed in row 0.
                Case "se2_s2d_xver" : db.se2_l2d_xver(0, datolet.Indice(0)) = datolet.ValoreDouble
                Case "se2_s2d_yver" : db.se2_l2d_yver(0, datolet.Indice(0)) = datolet.ValoreDouble
                '**
                '** generatori aree (per compatibilita')
                '**
                Case "se2_c2d_nro"
                    '*** in caso di aggiornamento compatibilita' verso
                    '*** una maggiore flessibilita' nella gestione
                    '*** delle sezioni, verra' creata automaticamente
                    '*** una nuova sezione (l 'unica) con il layer meno
                    '*** sul numero massimo di layer
                    db.se2_a2d_nro = 1
                    ' A legacy single-area generator is converted the same way into area generator
                    ' 0, with count 1, an empty description, the default colour and the stored
                    ' vertex count.
                    db.se2_a2d_desc(0) = String.Empty
                    db.se2_a2d_col(0) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.BaColor)
                    db.se2_a2d_nve(0) = datolet.ValoreInteger
                ' Legacy area vertices go to row 0, indexed by vertex.
                Case "se2_c2d_xver" : db.se2_a2d_xver(0, datolet.Indice(0)) = datolet.ValoreDouble
                Case "se2_c2d_yver" : db.se2_a2d_yver(0, datolet.Indice(0)) = datolet.ValoreDouble

                ' Current-layout generator keys. If a file holds both legacy and current keys,
                ' whichever is read last sets the count and entry 0.
                Case "se2_l2d_nro" : db.se2_l2d_nro = datolet.ValoreInteger
                Case "se2_l2d_desc" : db.se2_l2d_desc(datolet.Indice(0)) = datolet.Valore
                ' Generator colours come back from their ARGB Integers.
                Case "se2_l2d_col" : db.se2_l2d_col(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "se2_l2d_nve" : db.se2_l2d_nve(datolet.Indice(0)) = datolet.ValoreInteger
                Case "se2_l2d_xver" : db.se2_l2d_xver(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "se2_l2d_yver" : db.se2_l2d_yver(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "se2_a2d_nro" : db.se2_a2d_nro = datolet.ValoreInteger
                Case "se2_a2d_desc" : db.se2_a2d_desc(datolet.Indice(0)) = datolet.Valore
                Case "se2_a2d_col" : db.se2_a2d_col(datolet.Indice(0)) = Color.FromArgb(datolet.ValoreInteger)
                Case "se2_a2d_nve" : db.se2_a2d_nve(datolet.Indice(0)) = datolet.ValoreInteger
                Case "se2_a2d_xver" : db.se2_a2d_xver(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                Case "se2_a2d_yver" : db.se2_a2d_yver(datolet.Indice(0), datolet.Indice(1)) = datolet.ValoreDouble
                '** esportazione assetto shapefile
                Case "es2_shp_d_getrp" : db.es2_shp_d_getrp = datolet.ValoreBoolean
                Case "es2_shp_d_pftrp" : db.es2_shp_d_pftrp = datolet.Valore
                Case "es2_shp_d_gel2d" : db.es2_shp_d_gel2d = datolet.ValoreBoolean
                Case "es2_shp_d_pfl2d" : db.es2_shp_d_pfl2d = datolet.Valore
                Case "es2_shp_d_gea2d" : db.es2_shp_d_gea2d = datolet.ValoreBoolean
                Case "es2_shp_d_pfa2d" : db.es2_shp_d_pfa2d = datolet.Valore
                '** carta geologica
                Case "es2_shp_ncene" : db.es2_shp_ncene = datolet.Valore
                Case "es2_shp_ncvel" : db.es2_shp_ncvel = datolet.Valore
                Case "es2_shp_ncasp" : db.es2_shp_ncasp = datolet.Valore
                Case "es2_shp_ncdia" : db.es2_shp_ncdia = datolet.Valore
                Case "es2_shp_nclun" : db.es2_shp_nclun = datolet.Valore
                Case "es2_shp_ncmas" : db.es2_shp_ncmas = datolet.Valore
                Case "es2_shp_nctem" : db.es2_shp_nctem = datolet.Valore
                Case "es2_shp_ncnmt" : db.es2_shp_ncnmt = datolet.Valore
                Case "es2_shp_ncnmf" : db.es2_shp_ncnmf = datolet.Valore
                Case "es2_shp_ncpmf" : db.es2_shp_ncpmf = datolet.Valore
                '** geologia strutturale
                Case "es2_shp_gezod" : db.es2_shp_gezod = datolet.ValoreBoolean
                Case "es2_shp_pfzod" : db.es2_shp_pfzod = datolet.Valore
                Case "es2_shp_gebar" : db.es2_shp_gebar = datolet.ValoreBoolean
                Case "es2_shp_pfbar" : db.es2_shp_pfbar = datolet.Valore
                Case "es2_shp_geril" : db.es2_shp_geril = datolet.ValoreBoolean
                Case "es2_shp_pfril" : db.es2_shp_pfril = datolet.Valore
                Case "es2_shp_getra" : db.es2_shp_getra = datolet.ValoreBoolean
                Case "es2_shp_pftra" : db.es2_shp_pftra = datolet.Valore
                Case "es2_shp_gepar" : db.es2_shp_gepar = datolet.ValoreBoolean
                Case "es2_shp_pfpar" : db.es2_shp_pfpar = datolet.Valore
                '** geologia tecnica
                Case "es2_shp_getrp" : db.es2_shp_getrp = datolet.ValoreBoolean
                Case "es2_shp_pftrp" : db.es2_shp_pftrp = datolet.Valore
                Case "es2_shp_getrc" : db.es2_shp_getrc = datolet.ValoreBoolean
                Case "es2_shp_pftrc" : db.es2_shp_pftrc = datolet.Valore
                '** indagini puntali
                Case "es2_shp_geien" : db.es2_shp_geien = datolet.ValoreBoolean
                Case "es2_shp_pfien" : db.es2_shp_pfien = datolet.Valore
                Case "es2_shp_geive" : db.es2_shp_geive = datolet.ValoreBoolean
                Case "es2_shp_pfive" : db.es2_shp_pfive = datolet.Valore
                Case "es2_shp_geiap" : db.es2_shp_geiap = datolet.ValoreBoolean
                Case "es2_shp_pfiap" : db.es2_shp_pfiap = datolet.Valore
                Case "es2_shp_geint" : db.es2_shp_geint = datolet.ValoreBoolean
                Case "es2_shp_pfint" : db.es2_shp_pfint = datolet.Valore
                Case "es2_shp_geinf" : db.es2_shp_geinf = datolet.ValoreBoolean
                Case "es2_shp_pfinf" : db.es2_shp_pfinf = datolet.Valore
                '** geofisica e indagini speciali
                Case "es2_shp_geizr" : db.es2_shp_geizr = datolet.ValoreBoolean
                Case "es2_shp_pfizr" : db.es2_shp_pfizr = datolet.Valore
                Case "es2_shp_geizd" : db.es2_shp_geizd = datolet.ValoreBoolean
                Case "es2_shp_pfizd" : db.es2_shp_pfizd = datolet.Valore
                ' es2_shp_chiso is a Boolean with no paired text value.
                Case "es2_shp_chiso" : db.es2_shp_chiso = datolet.ValoreBoolean
                '*** impostazioni SHP - common
                Case "im2_shp_csc" : db.im2_shp_csc = datolet.ValoreDouble
                '*** impostazioni SHP
                Case "im2_shp_a2d_desc" : db.im2_shp_a2d_desc = datolet.Valore
                ' Import settings for the a2d group. Apart from the three Booleans, every key is
                ' read as text.
                Case "im2_shp_a2d_svusel" : db.im2_shp_a2d_svusel = datolet.ValoreBoolean
                Case "im2_shp_a2d_impter" : db.im2_shp_a2d_impter = datolet.ValoreBoolean
                Case "im2_shp_a2d_svuter" : db.im2_shp_a2d_svuter = datolet.ValoreBoolean
                Case "im2_shp_a2d_rt" : db.im2_shp_a2d_rt = datolet.Valore
                Case "im2_shp_a2d_drt" : db.im2_shp_a2d_drt = datolet.Valore
                Case "im2_shp_a2d_rn" : db.im2_shp_a2d_rn = datolet.Valore
                ' The older names im_shp_a2d_drn and im_shp_a2d_de load into the same fields as
                ' their im2_ forms. file_salva writes only the im2_ names, so a re-saved file
                ' carries the new form.
                Case "im_shp_a2d_drn", "im2_shp_a2d_drn" : db.im2_shp_a2d_drn = datolet.Valore
                Case "im_shp_a2d_de", "im2_shp_a2d_de" : db.im2_shp_a2d_de = datolet.Valore
                Case "im2_shp_a2d_dde" : db.im2_shp_a2d_dde = datolet.Valore
                Case "im2_shp_a2d_mu" : db.im2_shp_a2d_mu = datolet.Valore
                Case "im2_shp_a2d_dmu" : db.im2_shp_a2d_dmu = datolet.Valore
                Case "im2_shp_a2d_sr" : db.im2_shp_a2d_sr = datolet.Valore
                '** zone di distacco
                Case "im2_shp_zd_desc" : db.im2_shp_zd_desc = datolet.Valore
                ' Zone import settings. proz, impdat and svudat are Boolean, the _c values and
                ' prozdz are Double, and the rest are text.
                Case "im2_shp_zd_proz" : db.im2_shp_zd_proz = datolet.ValoreBoolean
                Case "im2_shp_zd_prozdz" : db.im2_shp_zd_prozdz = datolet.ValoreDouble
                Case "im2_shp_zd_cod" : db.im2_shp_zd_cod = datolet.Valore
                Case "im2_shp_zd_impdat" : db.im2_shp_zd_impdat = datolet.ValoreBoolean
                Case "im2_shp_zd_svudat" : db.im2_shp_zd_svudat = datolet.ValoreBoolean
                Case "im2_shp_zd_att" : db.im2_shp_zd_att = datolet.Valore
                Case "im2_shp_zd_tip" : db.im2_shp_zd_tip = datolet.Valore
                Case "im2_shp_zd_r" : db.im2_shp_zd_r = datolet.Valore
                Case "im2_shp_zd_r_c" : db.im2_shp_zd_r_c = datolet.ValoreDouble
                Case "im2_shp_zd_t" : db.im2_shp_zd_t = datolet.Valore
                Case "im2_shp_zd_t_c" : db.im2_shp_zd_t_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_nro" : db.im2_shp_zd_di_nro = datolet.Valore
                Case "im2_shp_zd_di_d" : db.im2_shp_zd_di_d = datolet.Valore
                Case "im2_shp_zd_di_d_c" : db.im2_shp_zd_di_d_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_dd" : db.im2_shp_zd_di_dd = datolet.Valore
                Case "im2_shp_zd_di_dd_c" : db.im2_shp_zd_di_dd_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_vx0" : db.im2_shp_zd_di_vx0 = datolet.Valore
                Case "im2_shp_zd_di_vx0_c" : db.im2_shp_zd_di_vx0_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_dvx0" : db.im2_shp_zd_di_dvx0 = datolet.Valore
                Case "im2_shp_zd_di_dvx0_c" : db.im2_shp_zd_di_dvx0_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_vy0" : db.im2_shp_zd_di_vy0 = datolet.Valore
                Case "im2_shp_zd_di_vy0_c" : db.im2_shp_zd_di_vy0_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_dvy0" : db.im2_shp_zd_di_dvy0 = datolet.Valore
                Case "im2_shp_zd_di_dvy0_c" : db.im2_shp_zd_di_dvy0_c = datolet.ValoreDouble
                Case "im2_shp_zd_di_pv" : db.im2_shp_zd_di_pv = datolet.Valore
                Case "im2_shp_zd_di_pv_c" : db.im2_shp_zd_di_pv_c = datolet.ValoreDouble
                '** barriere
                Case "im2_shp_ba_desc" : db.im2_shp_ba_desc = datolet.Valore
                ' Barrier import settings. impdat and svudat are Boolean, hi_c is Double, and the
                ' rest are text.
                Case "im2_shp_ba_cod" : db.im2_shp_ba_cod = datolet.Valore
                Case "im2_shp_ba_impdat" : db.im2_shp_ba_impdat = datolet.ValoreBoolean
                Case "im2_shp_ba_svudat" : db.im2_shp_ba_svudat = datolet.ValoreBoolean
                Case "im2_shp_ba_att" : db.im2_shp_ba_att = datolet.Valore
                Case "im2_shp_ba_hi" : db.im2_shp_ba_hi = datolet.Valore
                Case "im2_shp_ba_hi_c" : db.im2_shp_ba_hi_c = datolet.ValoreDouble
                Case "im2_shp_ba_ib" : db.im2_shp_ba_ib = datolet.Valore
                Case "im2_shp_ba_sel" : db.im2_shp_ba_sel = datolet.Valore
                Case "im2_shp_ba_mel" : db.im2_shp_ba_mel = datolet.Valore

                '** rocce
                Case "im2_shp_rp_desc" : db.im2_shp_rp_desc = datolet.Valore
                ' Rock import settings. The _c values are Double, nroims is Integer, proz, impdat,
                ' svudat, appter and usaims are Boolean, and the rest are text.
                Case "im2_shp_rp_proz" : db.im2_shp_rp_proz = datolet.ValoreBoolean
                Case "im2_shp_rp_impdat" : db.im2_shp_rp_impdat = datolet.ValoreBoolean
                Case "im2_shp_rp_svudat" : db.im2_shp_rp_svudat = datolet.ValoreBoolean
                Case "im2_shp_rp_inv" : db.im2_shp_rp_inv = datolet.Valore
                Case "im2_shp_rp_rht" : db.im2_shp_rp_rht = datolet.Valore
                Case "im2_shp_rp_rht_c" : db.im2_shp_rp_rht_c = datolet.ValoreDouble
                Case "im2_shp_rp_rls" : db.im2_shp_rp_rls = datolet.Valore
                Case "im2_shp_rp_rls_c" : db.im2_shp_rp_rls_c = datolet.ValoreDouble
                Case "im2_shp_rp_ri0" : db.im2_shp_rp_ri0 = datolet.Valore
                Case "im2_shp_rp_ri1" : db.im2_shp_rp_ri1 = datolet.Valore
                Case "im2_shp_rp_rda" : db.im2_shp_rp_rda = datolet.Valore
                Case "im2_shp_rp_rda_c" : db.im2_shp_rp_rda_c = datolet.ValoreDouble
                Case "im2_shp_rp_fht" : db.im2_shp_rp_fht = datolet.Valore
                Case "im2_shp_rp_fht_c" : db.im2_shp_rp_fht_c = datolet.ValoreDouble
                Case "im2_shp_rp_flb" : db.im2_shp_rp_flb = datolet.Valore
                Case "im2_shp_rp_flb_c" : db.im2_shp_rp_flb_c = datolet.ValoreDouble
                Case "im2_shp_rp_fi0" : db.im2_shp_rp_fi0 = datolet.Valore
                Case "im2_shp_rp_fi1" : db.im2_shp_rp_fi1 = datolet.Valore
                Case "im2_shp_rp_fda" : db.im2_shp_rp_fda = datolet.Valore
                Case "im2_shp_rp_fda_c" : db.im2_shp_rp_fda_c = datolet.ValoreDouble
                Case "im2_shp_rp_rnt" : db.im2_shp_rp_rnt = datolet.Valore
                Case "im2_shp_rp_fnt" : db.im2_shp_rp_fnt = datolet.Valore
                Case "im2_shp_rp_appter" : db.im2_shp_rp_appter = datolet.ValoreBoolean
                Case "im2_shp_rp_usaims" : db.im2_shp_rp_usaims = datolet.ValoreBoolean
                Case "im2_shp_rp_nroims" : db.im2_shp_rp_nroims = datolet.ValoreInteger
            End Select
        End While
        ' The reader is closed before the conversions below, which touch only db and the local
        ' holders.
        TerminaLettura()
        '*** dopo la compatibilita' viene messo il masso
        '*** zone di distacco
        If inversitipo Then
            'conversione da ma2_ a zd2_
            db.zd2_nro = 1
            ' The legacy block becomes zone 0, with a fixed description and code, zero r and t,
            ' and colours from the general settings. The count is forced to 1, so any further zd2
            ' zones read from the same file are no longer counted.
            db.zd2_nro = 1
            ' The enum value read from ma2_tipo, or its zero-valued member if that key was absent,
            ' becomes the type of zone 0.
            db.zd2_tipo(0) = ima_tipo
            db.zd2_desc(0) = "Zona 1"
            db.zd2_cod(0) = "A"
            db.zd2_x0(0) = ima_x0Z : db.zd2_y0(0) = ima_y0Z : db.zd2_z0(0) = ima_z0Z
            db.zd2_x1(0) = ima_x1Z : db.zd2_y1(0) = ima_y1Z : db.zd2_z1(0) = ima_z1Z
            db.zd2_r(0) = 0.0 : db.zd2_t(0) = 0.0
            ' The legacy format has no colour keys, so zone 0 takes the colours currently
            ' configured in the general settings.
            db.zd2_col0(0) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.ZdColor)
            db.zd2_col1(0) = g_dp.ParGlo(Module1Glob.eGruppo.Generale).ParColor(Module1Glob.eGeneraleC.ZdColorS)
            ' The distribution values are copied one-to-one from the locals. A missing ma2_ key
            ' leaves its field at zero.
            db.zd2_di_pv(0) = ima_di_pv : db.zd2_di_d(0) = ima_di_d : db.zd2_di_d_sdev(0) = ima_di_d_sdev : db.zd2_di_nro(0) = ima_di_nro
            db.zd2_di_velx(0) = ima_di_velx : db.zd2_di_velx_sdev(0) = ima_di_velx_sdev
            db.zd2_di_vely(0) = ima_di_vely : db.zd2_di_vely_sdev(0) = ima_di_vely_sdev
            db.zd2_di_velz(0) = ima_di_velz : db.zd2_di_velz_sdev(0) = ima_di_velz_sdev
        End If
        '** barriere
        For i As Integer = 0 To db.ba2_nro - 1
            If db.ba2_npt(i) <= 0 Then
                db.ba2_npt(i) = 2 : db.ba2_xi(i, 0) = ima_x0(i) : db.ba2_yi(i, 0) = ima_y0(i) : db.ba2_hi(i, 0) = ima_h0(i)
                db.ba2_xi(i, 1) = ima_x1(i) : db.ba2_yi(i, 1) = ima_y1(i) : db.ba2_hi(i, 1) = ima_h1(i)
            End If
        Next i

    End Sub

End Module
