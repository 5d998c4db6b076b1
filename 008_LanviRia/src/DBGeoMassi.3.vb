' Resets and edits the triangulated surface and the other data sets held in the fields of
' DBGeoMassi: vertex coordinates ve2_x/ve2_y/ve2_z counted by ve2_nro, a flat index list ve2_ind
' counted by ve2_nind with three vertex numbers per triangle, and per-triangle arrays indexed by
' triangle number. db3_db_azzera returns every field it lists to a fixed default. The two bulk
' filters walk the triangles, delete the matching ones through db3_elimina_triangolo, call
' elimina_vertici_inutilizzati, and report counts through the IMsgEsecuzione listener in English
' or Italian. db3_elimina_triangolo and db3_elimina_punto compact arrays in place and renumber the
' references into them, so any index a caller holds for an entry past the removed one is one lower
' afterwards. Option Compare Text makes = and Like on strings case-insensitive here, and the
' language checks also pass ignoreCase to String.Compare.
Option Compare Text

Imports MideVan
Imports MideVan.Msg

Partial Friend Class DBGeoMassi
    ''' <summary>
    ''' Most fields go to zero, False or an empty string, but a few take a fixed default instead:
    ''' gr2_orda Nessuno, ba2_tipo Anelastica, rp2_dyc_carm True, oc2_risstop VelocitaMin, oc2_modri
    ''' KtKn and oc2_modrs Scorrimento. Every loop runs to its upper bound inclusive, so each bound
    ''' has to match the declared size of its array: a smaller bound leaves the last slots holding
    ''' old data, and a larger one throws an index error.
    ''' </summary>
    Friend Sub db3_db_azzera()
        gr2_desc = String.Empty
        gr2_orda = OrigineDati.Nessuno
        gr2_asc_xlco = 0
        gr2_asc_ylco = 0
        gr2_xyz_xmin = 0
        gr2_xyz_ymin = 0
        gr2_file_rsb = String.Empty
        ' The delete methods below treat ve2_nro and ve2_nind as the number of live entries, so
        ' the counts are reset along with the slots.
        ve2_nro = 0
        For k As Integer = 0 To Module1Glob.VE1001
            ve2_x(k) = 0
            ve2_y(k) = 0
            ve2_z(k) = 0
        Next
        ' ve2_ind is bounded by VE1002 and the per-triangle arrays below by VE1003, because the
        ' index list holds three entries for each triangle.
        ve2_nind = 0
        For k As Integer = 0 To Module1Glob.VE1002
            ve2_ind(k) = 0
        Next
        For k As Integer = 0 To Module1Glob.VE1003
            ve2_iter(k) = 0
            ve2_ifor(k) = 0
        Next
        ve2_adi = 0
        For k As Integer = 0 To Module1Glob.VE1003
            ve2_adi0t(k) = 0
            ve2_adi0l(k) = 0
            ve2_adi1t(k) = 0
            ve2_adi1l(k) = 0
            ve2_adi2t(k) = 0
            ve2_adi2l(k) = 0
        Next
        ii2_isoip = 0
        ii2_nro = 0
        ' Each ii2 coordinate array is walked over 21 x 11 x 1001 = 231,231 slots, so this nested
        ' block alone makes about 694,000 assignments.
        For ii As Integer = 0 To 20
            ii2_lz(ii) = 0
            ii2_nc(ii) = 0
            For ic As Integer = 0 To 10
                ii2_npt(ii, ic) = 0
                For ip As Integer = 0 To 1000
                    ii2_px(ii, ic, ip) = 0
                    ii2_py(ii, ic, ip) = 0
                    ii2_pz(ii, ic, ip) = 0
                Next
            Next
        Next
        te2_nro = 0
        ' Clearing a single entry is left to the per-item helpers, each called with the slot
        ' number: 201 slots for te3_azzera_tipoterreno, then 51, 151, 81, 11, 81, 31, 101 and 11
        ' for the helpers that follow.
        For k As Integer = 0 To 200
            te3_azzera_tipoterreno(k)
        Next
        fo2_nro = 0
        For k As Integer = 0 To 50
            fo3_azzera_tipoforesta(k)
        Next
        zd2_nro = 0
        For na As Integer = 0 To 150
            zd3_azzera_zona(na)
        Next

        zd_zls_pc0 = 0
        zd_zls_pc1 = 0
        zd_zls_pc2 = 0
        zd_zls_pc3 = 0
        zd_zls_pc4 = 0

        ba2_nro = 0
        For ib As Integer = 0 To 80
            ba3_azzera_barriera(ib)
        Next
        ' These barrier scalars are reset only after every barrier slot has been cleared.
        ba2_tipo = TipoBarriera.Anelastica
        ba2_rn = 0
        ba2_rn_sdv = 0
        ba2_rt = 0
        ba2_rt_sdv = 0
        ba2_de = 0
        ba2_de_sdv = 0
        ba2_fsb_nro = 0
        For ifsb As Integer = 0 To 10
            ba3_azzera_fs_barriera(ifsb)
        Next

        rp2_nro = 0
        For r As Integer = 0 To 80
            rp3_azzera_rilevato(r)
        Next
        rp2_fs_grt = 0
        rp2_fs_gdb = 0
        rp2_fs_gvb = 0
        rp2_fs_gpb = 0
        rp2_fs_gmo = 0
        rp2_fs_gvi = 0

        rp2_dkt_mcat = False
        rp2_dkt_n = 0
        rp2_dkt_y = 0
        rp2_dkt_e = 0
        rp2_dkt_es = 0

        rp2_dkc_mcat = False
        rp2_dkc_n = 0
        rp2_dkc_y = 0
        rp2_dkc_e = 0
        rp2_dkc_es = 0

        rp2_dbt_mcat = False
        rp2_dbt_csi = 0
        rp2_dbt_gam = 0

        rp2_dyt_mcat = False
        rp2_dyt_ks = 0

        rp2_dyr_mcat = False
        rp2_dyr_qc = 0
        rp2_dyr_kq = 0

        rp2_dyc_mcat = False
        ' rp2_dyc_carm is the only flag in the rp2 groups that is reset to True; the other group
        ' flags go to False.
        rp2_dyc_carm = True
        rp2_dyc_fc = 0
        rp2_dyc_b = 0
        rp2_dyc_tc = 0
        rp2_dyc_kd = 0

        bo2_nro = 0
        For k As Integer = 0 To 30
            bo3_azzera_boa(k)
        Next

        sc2_nro = 0
        For k As Integer = 0 To 100
            sc3_azzera_sezione(k)
        Next

        oc2_ana_pdi = False

        oc2_ana_bar = False

        oc2_ana_sez = False

        oc2_ana_are = False

        oc2_cas_fis = False

        oc2_cas_sem = 0

        oc2_cas_usmin = False
        oc2_cas_nsmin = 0

        oc2_cas_usmax = False
        oc2_cas_nsmax = 0

        ' The oc2 option block mixes flags, numeric thresholds and enumerated choices; the
        ' enumerated ones are reset to the members named here, not to their zero value.
        oc2_scarto = TipoAnalisiStatistica.Nessuno

        oc2_scivse_tem = 0
        oc2_scivse_dis = 0
        oc2_scivse_vel = 0

        oc2_risstop = TipoArrestoMasso.VelocitaMin

        oc2_risstop_vel = 0

        oc2_risstop_en = 0

        oc2_modri = ModelloRimbalzo.KtKn

        oc2_scrn_v = False
        oc2_scrn_kv = 0
        oc2_scrn_m = False
        oc2_scrn_km = 0

        oc2_crsp_cfF = 0
        oc2_crsp_cSF = 0
        oc2_crsp_cVn = 0

        oc2_modrs = ModelloRotoScivolamento.Scorrimento
        oc2_modrs0_sr = False

        od2_vis_nro = 0
        For k As Integer = 0 To 10
            od3_vis_azzera(k)
        Next

        se2_p2d_x0 = 0
        se2_p2d_y0 = 0
        se2_p2d_x1 = 0
        se2_p2d_y1 = 0

        ' Each se2_l2d coordinate array has 101 x 501 = 50,601 slots, and each se2_a2d array below
        ' has 101 x 1001 = 101,101.
        For il As Integer = 0 To 100
            se2_l2d_desc(il) = String.Empty
            se2_l2d_col(il) = Color.Black
            se2_l2d_nve(il) = 0
            For iv As Integer = 0 To 500
                se2_l2d_xver(il, iv) = 0
                se2_l2d_yver(il, iv) = 0
            Next
        Next
        se2_a2d_nro = 0
        For ia As Integer = 0 To 100
            se2_a2d_desc(ia) = String.Empty
            se2_a2d_col(ia) = Color.Black
            se2_a2d_nve(ia) = 0
            For iv As Integer = 0 To 1000
                se2_a2d_xver(ia, iv) = 0
                se2_a2d_yver(ia, iv) = 0
            Next
        Next

        ' The es2_shp settings come in pairs, a Boolean followed by a string, and each pair is
        ' reset to False and an empty string.
        es2_shp_d_getrp = False
        es2_shp_d_pftrp = String.Empty
        es2_shp_d_gel2d = False
        es2_shp_d_pfl2d = String.Empty
        es2_shp_d_gea2d = False
        es2_shp_d_pfa2d = String.Empty
        es2_shp_ncene = String.Empty
        es2_shp_ncvel = String.Empty
        es2_shp_ncasp = String.Empty
        es2_shp_ncdia = String.Empty
        es2_shp_nclun = String.Empty
        es2_shp_ncmas = String.Empty
        es2_shp_nctem = String.Empty
        es2_shp_ncnmt = String.Empty
        es2_shp_ncnmf = String.Empty
        es2_shp_ncpmf = String.Empty
        es2_shp_gezod = False
        es2_shp_pfzod = String.Empty
        es2_shp_gebar = False
        es2_shp_pfbar = String.Empty
        es2_shp_geril = False
        es2_shp_pfril = String.Empty
        es2_shp_getra = False
        es2_shp_pftra = String.Empty
        es2_shp_gepar = False
        es2_shp_pfpar = String.Empty
        es2_shp_getrp = False
        es2_shp_pftrp = String.Empty
        es2_shp_getrc = False
        es2_shp_pftrc = String.Empty
        es2_shp_geien = False
        es2_shp_pfien = String.Empty
        es2_shp_geive = False
        es2_shp_pfive = String.Empty
        es2_shp_geiap = False
        es2_shp_pfiap = String.Empty
        es2_shp_geint = False
        es2_shp_pfint = String.Empty
        es2_shp_geinf = False
        es2_shp_pfinf = String.Empty
        es2_shp_geizr = False
        es2_shp_pfizr = String.Empty
        es2_shp_geizd = False
        es2_shp_pfizd = String.Empty
        es2_shp_chiso = False

        ' The im2_shp settings are strings, flags and integer fields ending in _c; each is reset
        ' to its empty value.
        im2_shp_csc = 0
        im2_shp_a2d_desc = String.Empty
        im2_shp_a2d_svusel = False
        im2_shp_a2d_impter = False
        im2_shp_a2d_svuter = False
        im2_shp_a2d_rt = String.Empty
        im2_shp_a2d_drt = String.Empty
        im2_shp_a2d_rn = String.Empty
        im2_shp_a2d_drn = String.Empty
        im2_shp_a2d_de = String.Empty
        im2_shp_a2d_dde = String.Empty
        im2_shp_a2d_mu = String.Empty
        im2_shp_a2d_dmu = String.Empty
        im2_shp_a2d_sr = String.Empty
        im2_shp_zd_desc = String.Empty
        im2_shp_zd_proz = False
        im2_shp_zd_prozdz = 0
        im2_shp_zd_cod = String.Empty
        im2_shp_zd_impdat = False
        im2_shp_zd_svudat = False
        im2_shp_zd_att = String.Empty
        im2_shp_zd_tip = String.Empty
        im2_shp_zd_r = String.Empty
        im2_shp_zd_r_c = 0
        im2_shp_zd_t = String.Empty
        im2_shp_zd_t_c = 0
        im2_shp_zd_di_nro = String.Empty
        im2_shp_zd_di_d = String.Empty
        im2_shp_zd_di_d_c = 0
        im2_shp_zd_di_dd = String.Empty
        im2_shp_zd_di_dd_c = 0
        im2_shp_zd_di_vx0 = String.Empty
        im2_shp_zd_di_vx0_c = 0
        im2_shp_zd_di_dvx0 = String.Empty
        im2_shp_zd_di_dvx0_c = 0
        im2_shp_zd_di_vy0 = String.Empty
        im2_shp_zd_di_vy0_c = 0
        im2_shp_zd_di_dvy0 = String.Empty
        im2_shp_zd_di_dvy0_c = 0
        im2_shp_zd_di_pv = String.Empty
        im2_shp_zd_di_pv_c = 0
        im2_shp_ba_desc = String.Empty
        im2_shp_ba_cod = String.Empty
        im2_shp_ba_impdat = False
        im2_shp_ba_svudat = False
        im2_shp_ba_att = String.Empty
        im2_shp_ba_hi = String.Empty
        im2_shp_ba_hi_c = 0
        im2_shp_ba_ib = String.Empty
        im2_shp_ba_sel = String.Empty
        im2_shp_ba_mel = String.Empty
        im2_shp_rp_desc = String.Empty
        im2_shp_rp_proz = False
        im2_shp_rp_impdat = False
        im2_shp_rp_svudat = False
        im2_shp_rp_inv = String.Empty
        im2_shp_rp_rht = String.Empty
        im2_shp_rp_rht_c = 0
        im2_shp_rp_rls = String.Empty
        im2_shp_rp_rls_c = 0
        im2_shp_rp_ri0 = String.Empty
        im2_shp_rp_ri1 = String.Empty
        im2_shp_rp_rda = String.Empty
        im2_shp_rp_rda_c = 0
        im2_shp_rp_fht = String.Empty
        im2_shp_rp_fht_c = 0
        im2_shp_rp_flb = String.Empty
        im2_shp_rp_flb_c = 0
        im2_shp_rp_fi0 = String.Empty
        im2_shp_rp_fi1 = String.Empty
        im2_shp_rp_fda = String.Empty
        im2_shp_rp_fda_c = 0
        im2_shp_rp_rnt = String.Empty
        im2_shp_rp_fnt = String.Empty
        im2_shp_rp_appter = False
        im2_shp_rp_usaims = False
        im2_shp_rp_nroims = 0
    End Sub
    ''' <summary>
    ''' Removes vertex ipt by moving every later vertex down one slot, then renumbers ve2_ind to
    ''' match. Precondition: ve2_nro &gt;= 1 and 0 &lt;= ipt &lt; ve2_nro, since slot ve2_nro - 1 is
    ''' written. Example with ve2_nro = 5 and ipt = 2: slots 2 and 3 receive the old 3 and 4, slot 4
    ''' is zeroed and ve2_nro becomes 4; an index of 4 becomes 3, an index of 2 becomes 0, and
    ''' indices 0 and 1 stay as they are.
    ''' </summary>
    Friend Sub db3_elimina_punto(ByVal ipt As Integer)

        Dim iptx As Integer
        Dim iind As Integer
        Dim i As Integer

        iptx = ipt

        ' When ipt is the last vertex the range is empty, and only the clearing below runs.
        For iind = iptx To ve2_nro - 2
            ve2_x(iind) = ve2_x(iind + 1)
            ve2_y(iind) = ve2_y(iind + 1)
            ve2_z(iind) = ve2_z(iind + 1)
        Next iind

        ' Zeroing the vacated last slot keeps every slot at or beyond ve2_nro at zero, which is
        ' the state db3_db_azzera leaves.
        ve2_x(ve2_nro - 1) = 0
        ve2_y(ve2_nro - 1) = 0
        ve2_z(ve2_nro - 1) = 0
        ve2_nro = ve2_nro - 1

        ' Only the first ve2_nind entries are scanned. A reference to the removed vertex is set to
        ' 0, so afterwards it names vertex 0; references above ipt drop by one to follow the
        ' shift.
        For i = 0 To ve2_nind - 1
            If ve2_ind(i) = ipt Then
                ve2_ind(i) = 0
            Else
                If ve2_ind(i) > ipt Then ve2_ind(i) -= 1
            End If
        Next i

    End Sub
    ''' <summary>
    ''' Removes triangle itr: its three entries in ve2_ind and its slot in each per-triangle array.
    ''' ntri is read before ve2_nind shrinks, so it is the old count and ntri - 1 is the slot left
    ''' empty at the end. Example with ve2_nind = 12 (ntri = 4) and itr = 1: entries 3 to 8 receive
    ''' 6 to 11, entries 9 to 11 are zeroed, ve2_nind becomes 9, and triangle slots 1 and 2 receive
    ''' slots 2 and 3 before slot 3 is zeroed.
    ''' </summary>
    Friend Sub db3_elimina_triangolo(ByVal itr As Integer)

        Dim ntri As Integer
        Dim iv As Integer
        Dim iind As Integer
        Dim itrx As Integer

        ntri = ve2_nind \ 3
        iv = 3 * itr
        ' The last copy reads entry ve2_nind - 1. When itr is the last triangle, iv is ve2_nind -
        ' 3, which is past the bound, so nothing is copied and only the clearing runs.
        For iind = iv To ve2_nind - 4
            ve2_ind(iind) = ve2_ind(iind + 3)
        Next iind
        ve2_ind(ve2_nind - 1) = 0
        ve2_ind(ve2_nind - 2) = 0
        ve2_ind(ve2_nind - 3) = 0
        ve2_nind = ve2_nind - 3

        itrx = itr
        For I = itrx To ntri - 2
            ve2_iter(I) = ve2_iter(I + 1)
            ve2_ifor(I) = ve2_ifor(I + 1)
            ve2_adi0t(I) = ve2_adi0t(I + 1)
            ve2_adi0l(I) = ve2_adi0l(I + 1)
            ve2_adi1t(I) = ve2_adi1t(I + 1)
            ve2_adi1l(I) = ve2_adi1l(I + 1)
            ve2_adi2t(I) = ve2_adi2t(I + 1)
            ve2_adi2l(I) = ve2_adi2l(I + 1)
        Next I
        ve2_iter(ntri - 1) = 0
        ve2_ifor(ntri - 1) = 0
        ve2_adi0t(ntri - 1) = 0
        ve2_adi0l(ntri - 1) = 0
        ve2_adi1t(ntri - 1) = 0
        ve2_adi1l(ntri - 1) = 0
        ve2_adi2t(ntri - 1) = 0
        ve2_adi2l(ntri - 1) = 0

        ' Neighbour references are renumbered only when ve2_adi is 0. In each surviving triangle,
        ' a t entry that names itr is set to -1 together with its paired l entry, and a t entry
        ' above itr drops by one. The loop stops at ntri - 2, the new last triangle. In the
        ' example above, an entry of 3 becomes 2, an entry of 1 becomes -1 and an entry of 0
        ' stays.
        If ve2_adi = 0 Then
            For I = 0 To ntri - 2
                If ve2_adi0t(I) = itr Then
                    ve2_adi0t(I) = -1
                    ve2_adi0l(I) = -1
                Else
                    If ve2_adi0t(I) > itr Then
                        ve2_adi0t(I) -= 1
                    End If
                End If
                If ve2_adi1t(I) = itr Then
                    ve2_adi1t(I) = -1
                    ve2_adi1l(I) = -1
                Else
                    If ve2_adi1t(I) > itr Then
                        ve2_adi1t(I) -= 1
                    End If
                End If
                If ve2_adi2t(I) = itr Then
                    ve2_adi2t(I) = -1
                    ve2_adi2l(I) = -1
                Else
                    If ve2_adi2t(I) > itr Then
                        ve2_adi2t(I) -= 1
                    End If
                End If
            Next I
        End If

    End Sub
    ''' <summary>
    ''' Deletes every triangle that has at least one vertex with a height at or below z, keeping
    ''' only triangles that lie wholly above it. It then calls elimina_vertici_inutilizzati and
    ''' reports how many triangles and vertices went. Example with z = 100: vertex heights 120, 95
    ''' and 130 are removed because 95 &lt;= 100, while 120, 110 and 130 are kept.
    ''' </summary>
    Friend Sub db3_elimina_triangoli_per_zinf(ByVal z As Double, ByVal ies As IMsgEsecuzione)

        Dim ntri As Integer
        Dim itr As Integer
        Dim trok As Boolean
        Dim i As Integer
        Dim x1 As Double
        Dim x2 As Double
        Dim x3 As Double

        Dim nv0 As Integer

        ' nv0 is taken before anything is removed, so nv0 - ve2_nro at the end counts every vertex
        ' removed during the call.
        nv0 = ve2_nro
        ' ignoreCase is True, so "EN" also selects English; any other code gives the Italian text.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("Number of vertices: {0}", nv0), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("Numero di punti: {0}", nv0), TipoMessaggio.Informazione)
        End If
        ' Application.DoEvents runs pending Windows Forms messages, so the listener output and the
        ' interface can update while this long loop holds the thread.
        Application.DoEvents()

        ' ntri stays at the starting count; it serves as the progress total and as the base for
        ' the number of triangles removed.
        ntri = ve2_nind \ 3
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("Number of triangles: {0}", ntri), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("Numero di triangoli: {0}", ntri), TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN SEARCH ***", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO RICERCA ***", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(" - Removing triangles.", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(" - Eliminazione triangoli.", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        itr = 0
        i = 0
        ' The bound is recomputed from ve2_nind on every pass because deletions shorten the list.
        ' After a deletion the next triangle has moved into slot itr, so itr advances only when
        ' the triangle is kept. i counts triangles examined and so ends equal to ntri.
        While itr <= ve2_nind \ 3 - 1
            x1 = ve2_z(ve2_ind(3 * itr))
            x2 = ve2_z(ve2_ind(3 * itr + 1))
            x3 = ve2_z(ve2_ind(3 * itr + 2))
            ' trok starts True, and each test jumps past the reset at xnx as soon as one vertex is
            ' at or below z. Only a triangle whose three vertices are all above z reaches the line
            ' that sets trok to False.
            trok = True
            If x1 <= z Then
                GoTo x1x
            End If
            If x2 <= z Then
                GoTo x1x
            End If
            If x3 <= z Then
                GoTo x1x
            End If
xnx:
            trok = False
x1x:
            If trok Then
                db3_elimina_triangolo(itr)
            Else
                itr += 1
            End If
            i += 1
            ' Progress is reported every 500 triangles examined; with 1,200 triangles, messages
            ' appear at 500 and 1000, and the summary below shows the full count.
            If i Mod 500 = 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", i, ntri), TipoMessaggio.Informazione)
                Else
                    ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", i, ntri), TipoMessaggio.Informazione)
                End If
                Application.DoEvents()
            End If
        End While
        ' The summary passes ntri for both values, so it shows the whole count even when ntri is
        ' not a multiple of 500.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", ntri, ntri), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", ntri, ntri), TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        'vertici inutilizzati
        Dim nv_elim As Integer
        Const maxciclo As Integer = 500
        ' The helper receives the listener, the starting vertex count and the constant 500.
        ' ve2_nro is read only after the helper returns, so the vertex report includes whatever it
        ' removed.
        elimina_vertici_inutilizzati(ies, nv0, maxciclo)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Triangles removed are the starting count minus the current count, which gives the
            ' same figure as counting the deletions.
            ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} triangles.", ntri - ve2_nind \ 3), TipoMessaggio.Passo)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} triangoli.", ntri - ve2_nind \ 3), TipoMessaggio.Passo)
        End If
        Application.DoEvents()

        nv_elim = nv0 - ve2_nro
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} vertices.", nv_elim), TipoMessaggio.Passo)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} vertici.", nv_elim), TipoMessaggio.Passo)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Deletes triangles chosen by where they lie against polygon pol in plan; only x and y are
    ''' used. trint is the containment result that counts as a match: True removes triangles
    ''' selected inside pol, False those selected outside. tass picks the test: BaricentroIncluso
    ''' checks the centroid, AlmenoUnVertice needs one matching vertex, and any other value needs
    ''' all three.
    ''' </summary>
    Friend Sub db3_elimina_triangoli_per_poligono(ByVal pol As G2dPoligono, ByVal trint As Boolean, ByVal tass As TipoSelezioneTriangolo, ByVal ies As IMsgEsecuzione)

        Dim ntri As Integer
        Dim itr As Integer
        Dim trok As Boolean
        Dim i As Integer
        Dim xbar As Double
        Dim ybar As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim x3 As Double
        Dim y1 As Double
        Dim y2 As Double
        Dim y3 As Double

        Dim nv0 As Integer

        ' As in the height filter, the starting vertex and triangle counts are kept for the final
        ' reports.
        nv0 = ve2_nro
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("Number of vertices: {0}", nv0), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("Numero punti: {0}", nv0), TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        ntri = ve2_nind \ 3
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("Number of triangles: {0}", ntri), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("Numero triangoli: {0}", ntri), TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** BEGIN CLIPPING ***", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio("*** AVVIO RITAGLIO ***", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(" - Removing triangles.", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(" - Eliminazione triangoli.", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        itr = 0
        i = 0
        ' Same compaction loop as the height filter: itr advances only when a triangle is kept,
        ' and the bound shrinks as ve2_nind drops.
        While itr <= ve2_nind \ 3 - 1
            x1 = ve2_x(ve2_ind(3 * itr))
            x2 = ve2_x(ve2_ind(3 * itr + 1))
            x3 = ve2_x(ve2_ind(3 * itr + 2))
            y1 = ve2_y(ve2_ind(3 * itr))
            y2 = ve2_y(ve2_ind(3 * itr + 1))
            y3 = ve2_y(ve2_ind(3 * itr + 2))
            trok = False
            ' Example: vertices (0,0), (3,0) and (0,3) give the centroid (1,1), and the triangle
            ' is removed when pol.Contiene at (1,1) equals trint.
            If tass = TipoSelezioneTriangolo.BaricentroIncluso Then
                xbar = (x1 + x2 + x3) / 3
                ybar = (y1 + y2 + y3) / 3
                If pol.Contiene(New G2dPunto(xbar, ybar)) = trint Then
                    trok = True
                End If
            ElseIf tass = TipoSelezioneTriangolo.AlmenoUnVertice Then
                ' If the first vertex matches, this test fails and control falls through to x1x,
                ' removing the triangle. Otherwise a match on the second vertex jumps to x1x. If
                ' neither matches, the third decides: a mismatch jumps to xnx with trok still
                ' False, and a match falls through to x1x. For example, with trint True and
                ' vertices inside, outside, outside, the triangle is removed after one call to
                ' Contiene.
                If pol.Contiene(New G2dPunto(x1, y1)) <> trint Then
                    If pol.Contiene(New G2dPunto(x2, y2)) = trint Then GoTo x1x
                    If pol.Contiene(New G2dPunto(x3, y3)) <> trint Then GoTo xnx
                End If
x1x:
                trok = True
            Else
                ' All-vertices mode: the nested tests stop at the first vertex that does not
                ' match, leaving trok False, so the triangle is kept.
                If pol.Contiene(New G2dPunto(x1, y1)) = trint Then
                    If pol.Contiene(New G2dPunto(x2, y2)) = trint Then
                        If pol.Contiene(New G2dPunto(x3, y3)) = trint Then
                            trok = True
                        End If
                    End If
                End If
            End If
' All three modes meet at xnx, where trok alone decides between deleting the triangle and moving
' to the next one.
xnx:
            If trok Then
                db3_elimina_triangolo(itr)
            Else
                itr += 1
            End If
            i += 1
            If i Mod 500 = 0 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", i, ntri), TipoMessaggio.Informazione)
                Else
                    ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", i, ntri), TipoMessaggio.Informazione)
                End If
                Application.DoEvents()
            End If
        End While
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("   Processed {0} triangles out of {1}.", ntri, ntri), TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Processati {0} triangoli su {1}.", ntri, ntri), TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

        'vertici inutilizzati
        Dim nv_elim As Integer
        Const maxciclo As Integer = 500
        ' The same helper and constant are used as in the height filter, and ve2_nro is read only
        ' after it returns.
        elimina_vertici_inutilizzati(ies, nv0, maxciclo)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} triangles.", ntri - ve2_nind \ 3), TipoMessaggio.Passo)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} triangoli.", ntri - ve2_nind \ 3), TipoMessaggio.Passo)
        End If
        Application.DoEvents()

        ' nv_elim covers both the vertices removed by the helper and any other change to ve2_nro
        ' since nv0 was taken.
        nv_elim = nv0 - ve2_nro
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio(String.Format("   Removed {0} vertices.", nv_elim), TipoMessaggio.Passo)
        Else
            ies.MsgAscoltatore.Messaggio(String.Format("   Eliminati {0} vertici.", nv_elim), TipoMessaggio.Passo)
        End If
        Application.DoEvents()

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ies.MsgAscoltatore.Messaggio("*** OPERATION COMPLETED ***", TipoMessaggio.Informazione)
        Else
            ies.MsgAscoltatore.Messaggio("*** OPERAZIONE CONCLUSA ***", TipoMessaggio.Informazione)
        End If
        Application.DoEvents()

    End Sub
End Class
