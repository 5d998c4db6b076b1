' Writes the model's input data and the computed results to a set of shape files, one file per
' enabled category, all in a single synchronous pass. Each block follows the same sequence. It
' derives an output name from nf, declares the attribute fields on a fresh ScriviShp, and adds one
' geometry per item with its values in field order. It then calls Salva, drops the writer and
' forces a garbage collection before the next block. Every coordinate is passed through
' EsportaShpPunto before it is stored. Progress goes to the listener in English or Italian
' depending on g_dp.CodiceLingua. Option Compare Text makes string equality case-insensitive, so a
' language code of "EN" also selects the English messages.
Option Compare Text

Imports Ege = MideVan.ErroreEsportazione
Imports Pmsh = MideVan.Msg.TipoMessaggio
Imports Pmsp = MideVan.Msg.PadreOrg
Imports System.IO
#If codifica = "OMNIA" Then
Imports MideVan
#Else
Imports MideVanTrial
#End If
Imports MideVan.OmniaProc

Partial Module ImportaEsportaGlob

    ''' <summary>
    ''' Each block is gated by its own es2_shp_ge* flag. The four input blocks (detachment zones,
    ''' barriers, embankments) also need a positive item count. The result blocks need dr.cm2_da to
    ''' hold trajectory or triangle data. AndAlso short-circuits, so dr is only touched when a
    ''' result flag is set. When it is touched, dr and dr.cm2_da must not be Nothing. There is no
    ''' Try block, so an exception in any Salva stops every later block.
    ''' </summary>
    Friend Sub EsportaDatiShpMulti(db As DBGeoMassi, dr As DBRisultati, ByVal nf As String, _
                              ByVal ies As MideVan.IMsgAscoltatore)

        ' Output path of the current block, rebuilt from nf at the start of every block so that
        ' category suffixes never pile up on each other.
        Dim ee As String
        Dim ext As String

        ' One writer per input category, plus shpgen, which is reused by all result blocks. Each
        ' writer is set to Nothing right after its file is saved.
        Dim shprgenZD As ScriviShp
        Dim shprgenBA As ScriviShp
        Dim shprgenRP As ScriviShp
        Dim shpgen As ScriviShp


        ' Computed once and reused by every block. For nf = "run.shp" it is ".shp"; for a name
        ' with no extension it is empty, and the suffix is then simply appended.
        ext = System.IO.Path.GetExtension(nf)

        'output di selezione
        If g_dp.CodiceLingua = "en" Then
            ' Messages are chosen per language at every call site rather than looked up, so any
            ' new message needs both an English and an Italian branch.
            ies.Messaggio("*** BEGIN EXPORT ***", Pmsh.Info)
            ies.Messaggio(String.Format(" - file root name = {0}", nf), Pmsh.Info)
        Else
            ies.Messaggio("*** AVVIO ESPORTAZIONE ***", Pmsh.Info)
            ies.Messaggio(String.Format(" - radice del nome file = {0}", nf), Pmsh.Info)
        End If
        ' Pumps pending window messages so the listener's output and the UI can repaint during the
        ' long synchronous export; the same call follows every progress message below.
        Application.DoEvents()

        ' Start and end points of a detachment zone after conversion by EsportaShpPunto.
        Dim pinp As G3dPunto
        Dim pout As G3dPunto

        '     DISTACCHI (ZD)
        If db.es2_shp_gezod AndAlso db.zd2_nro > 0 Then
            ' Detachment zones are exported only when the flag is set and zd2_nro is positive, so
            ' an empty zone list produces no file at all.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING DETACHMENT NICHES", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ZONE DISTACCO", Pmsh.Info)
            End If
            Application.DoEvents()

            'preparo i file
            ee = nf
            ' Strips the extension so the suffix goes before it, e.g. nf = "run.shp" with prefix
            ' "zd" gives "run_zd.shp".
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ' The underscore and the per-category prefix from es2_shp_pfzod make each category's
            ' file distinct when all share the same root name.
            ee = ee & "_" & db.es2_shp_pfzod & ext

            'preparo i file
            shprgenZD = New ScriviShp()
            ' The first column is always "id" (10 characters). The rest take their titles from
            ' db.im2_shp_zd_* with fixed widths; doubles use width 14 and 6 decimals.
            ' AggiungiPolyLineZ below passes its values in exactly this order, so adding or moving
            ' a column means changing that call too.
            shprgenZD.AggiungiCampoString("id", 10)
            shprgenZD.AggiungiCampoString(db.im2_shp_zd_desc, 32)
            shprgenZD.AggiungiCampoString(db.im2_shp_zd_cod, 16)
            shprgenZD.AggiungiCampoBoolean(db.im2_shp_zd_att)
            shprgenZD.AggiungiCampoInteger(db.im2_shp_zd_tip, 10)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_r, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_t, 14, 6)
            shprgenZD.AggiungiCampoInteger(db.im2_shp_zd_di_nro, 10)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_d, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_dd, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_pv, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_vx0, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_dvx0, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_vy0, 14, 6)
            shprgenZD.AggiungiCampoDouble(db.im2_shp_zd_di_dvy0, 14, 6)

            ' Scratch values for one zone, refilled on each pass of the loop and then handed to
            ' AggiungiPolyLineZ in column order.
            Dim zdi As Integer

            Dim nometracciato As String
            Dim att As Boolean
            Dim desc As String
            Dim cod As String
            Dim tip As Integer
            Dim zd_r As Double
            Dim zd_t As Double
            Dim di_nro As Integer
            Dim di_d As Double
            Dim di_dsd As Double
            Dim di_pv As Double
            Dim di_vx0 As Double
            Dim di_dvx0sd As Double
            Dim di_vy0 As Double
            Dim di_dvy0sd As Double

            Dim polyline As G3dPolilinea


            ' One two-vertex polyline feature per zone, indexed from 0 to zd2_nro - 1.
            For zdi = 0 To db.zd2_nro - 1
                ' Reports progress on items 0, 10, 20, …, shown one-based as "1 of N", "11 of N",
                ' …, to limit message traffic on large inputs.
                If zdi Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing niche {0} of {1}", zdi + 1, db.zd2_nro), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro zona {0} di {1}", zdi + 1, db.zd2_nro), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' By default the feature runs from the stored start point to the stored end point;
                ' point-type zones replace the end point just below.
                pinp = EsportaShpPunto(db, db.zd2_x0(zdi), db.zd2_y0(zdi), db.zd2_z0(zdi))
                pout = EsportaShpPunto(db, db.zd2_x1(zdi), db.zd2_y1(zdi), db.zd2_z1(zdi))


                ' For a point-type zone the stored end point only gives a direction; the exported
                ' segment is rebuilt so its length equals the zone's radius zd2_r.
                If db.zd2_tipo(zdi) = Module1Glob.TipoDistacco.Punto Then
                    Dim rr As Double = db.zd2_r(zdi)
                    ' A radius of zero, a negative radius or one under 1e-6 is replaced by 100, so
                    ' the segment never collapses to a point.
                    If rr <= 0.000001 Then rr = 100.0
                    Dim ddx As Double = db.zd2_x1(zdi) - db.zd2_x0(zdi)
                    Dim ddy As Double = db.zd2_y1(zdi) - db.zd2_y0(zdi)
                    Dim ddz As Double = db.zd2_z1(zdi) - db.zd2_z0(zdi)
                    ' Length of the stored start-to-end vector, used to turn it into a unit
                    ' direction.
                    Dim dd As Double = Math.Sqrt(ddx * ddx + ddy * ddy + ddz * ddz)
                    ' When start and end coincide (length ≤ 1e-6) there is no direction to scale,
                    ' so the segment is laid along +x with length rr, which also avoids dividing
                    ' by zero.
                    If dd <= 0.000001 Then
                        ddx = rr
                        ddy = 0.0
                        ddz = 0.0
                    Else
                        ' Rescales the vector to length rr. For example, start (0,0,0), end
                        ' (3,4,0) and r = 50 give dd = 5 and factor 10, so the offset is (30,40,0)
                        ' and the segment length is 50.
                        ddx *= rr / dd
                        ddy *= rr / dd
                        ddz *= rr / dd
                    End If
                    ' The new end point is built from the raw start coordinates plus the offset,
                    ' and only then converted, like every other exported point.
                    pout = EsportaShpPunto(db, db.zd2_x0(zdi) + ddx, db.zd2_y0(zdi) + ddy, db.zd2_z0(zdi) + ddz)
                End If

                att = db.zd2_att(zdi)
                ' Feature id is "zd" plus the one-based index, e.g. zone 0 becomes "zd1".
                nometracciato = String.Format("zd{0}", zdi + 1)
                desc = db.zd2_desc(zdi)
                cod = db.zd2_cod(zdi)

                ' Type code written to the file: 1 for Punto, 2 for Segmento, 0 for any other
                ' value of zd2_tipo.
                tip = 0
                If db.zd2_tipo(zdi) = Module1Glob.TipoDistacco.Punto Then
                    tip = 1
                ElseIf db.zd2_tipo(zdi) = Module1Glob.TipoDistacco.Segmento Then
                    tip = 2
                End If

                ' Several stored values are divided by 100 for output; a radius of 50 is written
                ' as 0.5. The segment length above uses the undivided radius.
                zd_r = db.zd2_r(zdi) / 100.0
                zd_t = db.zd2_t(zdi)
                di_nro = db.zd2_di_nro(zdi)
                di_d = db.zd2_di_d(zdi) / 100.0
                di_dsd = db.zd2_di_d_sdev(zdi) / 100.0
                ' This probability-like value is multiplied by 10000 instead; 0.0025 is written as
                ' 25.
                di_pv = db.zd2_di_pv(zdi) * 10000.0
                di_vx0 = db.zd2_di_velx(zdi) / 100.0
                di_dvx0sd = db.zd2_di_velx_sdev(zdi) / 100.0
                di_vy0 = db.zd2_di_vely(zdi) / 100.0
                di_dvy0sd = db.zd2_di_vely_sdev(zdi) / 100.0

                ' Fresh two-vertex polyline for each zone, so no geometry is shared between
                ' features.
                polyline = New G3dPolilinea(2)

                polyline.Vertice(0) = pinp
                polyline.Vertice(1) = pout
                ' Arguments follow the field order declared above: id, description, code, active
                ' flag, type, radius, t, then the nine di_* values.
                shprgenZD.AggiungiPolyLineZ(polyline, _
                                        nometracciato, _
                                        desc, cod, att, tip, zd_r, zd_t, _
                                        di_nro, di_d, di_dsd, di_pv, _
                                        di_vx0, di_dvx0sd, di_vy0, di_dvy0sd)

            Next zdi
            ' The summary repeats zd2_nro twice because every zone in the range is written;
            ' nothing in this loop skips one.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} zones out of {1}.", db.zd2_nro, db.zd2_nro), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} zone su {1}.", db.zd2_nro, db.zd2_nro), Pmsh.Info)
            End If
            ' The file is written by Salva on the next line; the "saved" message after it goes out
            ' only if Salva returns normally.
            Application.DoEvents()
            'salvo tutto
            shprgenZD.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            ' Drops the writer, then forces a full collection and waits for finalizers, so
            ' whatever the writer still holds is reclaimed before the next block allocates its
            ' own.
            shprgenZD = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '     BARRIERE (BA)
        If db.es2_shp_gebar AndAlso db.ba2_nro > 0 Then
            ' Barriers are exported only when their flag is set and ba2_nro is positive.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING BARRIERS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO BARRIERE", Pmsh.Info)
            End If
            Application.DoEvents()

            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ' Same naming scheme as above, with the barrier prefix es2_shp_pfbar.
            ee = ee & "_" & db.es2_shp_pfbar & ext

            'preparo i file
            shprgenBA = New ScriviShp()
            ' Barrier columns: id, description (32), code (16), active flag and four doubles. The
            ' AggiungiPolyLineZ call below follows this order.
            shprgenBA.AggiungiCampoString("id", 10)
            shprgenBA.AggiungiCampoString(db.im2_shp_ba_desc, 32)
            shprgenBA.AggiungiCampoString(db.im2_shp_ba_cod, 16)
            shprgenBA.AggiungiCampoBoolean(db.im2_shp_ba_att)
            shprgenBA.AggiungiCampoDouble(db.im2_shp_ba_hi, 14, 6)
            shprgenBA.AggiungiCampoDouble(db.im2_shp_ba_ib, 14, 6)
            shprgenBA.AggiungiCampoDouble(db.im2_shp_ba_sel, 14, 6)
            shprgenBA.AggiungiCampoDouble(db.im2_shp_ba_mel, 14, 6)

            ' Loop locals for one barrier. The vertex coordinates are refilled for each vertex,
            ' the attributes for each barrier.
            Dim bai As Integer
            Dim nometracciato As String
            Dim att As Boolean
            Dim desc As String
            Dim cod As String
            Dim hi As Double
            Dim ib As Double
            Dim polyline As G3dPolilinea
            Dim xi As Double
            Dim yi As Double
            Dim zi As Double
            Dim punto As Boolean



            ' One polyline feature per barrier, with as many vertices as ba2_npt reports for it.
            For bai = 0 To db.ba2_nro - 1
                If bai Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing barrier {0} of {1}", bai + 1, db.ba2_nro), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro barriera {0} di {1}", bai + 1, db.ba2_nro), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' The polyline is sized exactly to the barrier's vertex count, and each slot is
                ' filled by the inner loop.
                polyline = New G3dPolilinea(db.ba2_npt(bai))
                For ii As Integer = 0 To db.ba2_npt(bai) - 1
                    xi = db.ba2_xi(bai, ii)
                    yi = db.ba2_yi(bai, ii)
                    ' Vertex height starts at 0 for every vertex. Stored barrier vertices supply
                    ' only x and y here.
                    zi = 0.0
                    punto = False
                    ' When the vertex has a triangle index of zero or more,
                    ' ve3_interseca_triangolo_ receives x, y, that index and zi. A negative index
                    ' skips the call and leaves the vertex at z = 0.
                    If db.ba2_ti(bai, ii) >= 0 Then
                        punto = db.ve3_interseca_triangolo_(xi, yi, db.ba2_ti(bai, ii), zi)
                    End If
                    ' Converted only after zi has been set, so the conversion sees the final
                    ' height.
                    polyline.Vertice(ii) = EsportaShpPunto(db, xi, yi, zi)
                Next

                att = db.ba2_att(bai)
                nometracciato = String.Format("ba{0}", bai + 1)
                desc = db.ba2_desc(bai)
                cod = db.ba2_cod(bai)
                ' Barrier height is the largest per-vertex ba2_hi, starting from 0, so
                ' all-negative values give 0. For vertex values 150, 300 and 200 the result is
                ' 300, written as 3.0 after the division below.
                hi = 0.0
                For ii As Integer = 0 To db.ba2_npt(bai) - 1
                    hi = Math.Max(hi, db.ba2_hi(bai, ii))
                Next
                hi = hi / 100.0
                ' ib is written unscaled.
                ib = db.ba2_ib(bai)

                ' Both values are divided by 1000, e.g. 2500 becomes 2.5. Despite its name, bamel
                ' carries ba2_Sel and fills the sel column, and bames carries ba2_Mel for the mel
                ' column.
                Dim bamel As Double = db.ba2_Sel(bai) / 1000.0
                Dim bames As Double = db.ba2_Mel(bai) / 1000.0
                ' Values follow the column order: id, description, code, active, height, ib, sel,
                ' mel.
                shprgenBA.AggiungiPolyLineZ(polyline, nometracciato, _
                                                desc, cod, att, hi, ib, bamel, bames)

            Next bai
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} barriers out of {1}.", db.ba2_nro, db.ba2_nro), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} barriere su {1}.", db.ba2_nro, db.ba2_nro), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shprgenBA.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            ' Same release-and-collect step as for the detachment zones.
            shprgenBA = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If

        '     RILEVATI (RP)
        If db.es2_shp_geril AndAlso db.rp2_nro > 0 Then
            ' Embankments are exported only when their flag is set and rp2_nro is positive.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING EMBANKMENTS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO RILEVATI", Pmsh.Info)
            End If
            Application.DoEvents()

            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfril & ext

            'preparo i file
            shprgenRP = New ScriviShp()
            ' Embankment columns: id, description, a boolean direction flag, ten doubles, and two
            ' 32-character text columns. There is no code column, unlike zones and barriers.
            shprgenRP.AggiungiCampoString("id", 10)
            shprgenRP.AggiungiCampoString(db.im2_shp_rp_desc, 32)
            shprgenRP.AggiungiCampoBoolean(db.im2_shp_rp_inv)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_rht, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_rls, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_ri0, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_ri1, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_rda, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_fht, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_flb, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_fi0, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_fi1, 14, 6)
            shprgenRP.AggiungiCampoDouble(db.im2_shp_rp_fda, 14, 6)
            ' The two text columns are filled with descriptions looked up through te2_desc and cut
            ' to fit these 32-character widths.
            shprgenRP.AggiungiCampoString(db.im2_shp_rp_rnt, 32)
            shprgenRP.AggiungiCampoString(db.im2_shp_rp_fnt, 32)


            ' Loop index over the embankments, from 0 to rp2_nro - 1.
            Dim rpi As Integer

            Dim nometracciato As String
            Dim desc As String
            Dim polyline As G3dPolilinea
            Dim xi As Double
            Dim yi As Double
            Dim zi As Double

            Dim invertidirezione As Boolean
            Dim rht, rls, ri0, ri1, rda, fht, flb, fi0, fi1, fda As Double
            Dim rnt As String
            Dim fnt As String

            ' One polyline feature per embankment, with ids "em1", "em2", … .
            For rpi = 0 To db.rp2_nro - 1
                If rpi Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing embankment {0} of {1}", rpi + 1, db.rp2_nro), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro rilevato {0} di {1}", rpi + 1, db.rp2_nro), Pmsh.Info)
                    End If

                    Application.DoEvents()
                End If

                ' Sized to rp2_npt for this embankment; every slot is filled below.
                polyline = New G3dPolilinea(db.rp2_npt(rpi))
                For ii As Integer = 0 To db.rp2_npt(rpi) - 1
                    xi = db.rp2_xi(rpi, ii)
                    yi = db.rp2_yi(rpi, ii)
                    ' Unlike barriers, embankment vertices carry their own stored z, so no
                    ' triangle lookup is needed.
                    zi = db.rp2_zi(rpi, ii)
                    polyline.Vertice(ii) = EsportaShpPunto(db, xi, yi, zi)
                Next

                ' Feature id prefix "em", one-based.
                nometracciato = String.Format("em{0}", rpi + 1)
                desc = db.rp2_desc(rpi)

                ' The direction flag is written as False for every embankment.
                invertidirezione = False
                ' Heights and distances (rht, rls, rda, fht, flb, fda) are divided by 100, e.g.
                ' 250 becomes 2.5. The two angle-like pairs ri0/ri1 and fi0/fi1 are written as
                ' stored.
                rht = db.rp2_rht(rpi) / 100.0
                rls = db.rp2_rls(rpi) / 100.0
                ri0 = db.rp2_ri0(rpi)
                ri1 = db.rp2_ri1(rpi)
                rda = db.rp2_rda(rpi) / 100.0

                fht = db.rp2_fht(rpi) / 100.0
                flb = db.rp2_flb(rpi) / 100.0
                fi0 = db.rp2_fi0(rpi)
                fi1 = db.rp2_fi1(rpi)
                fda = db.rp2_fda(rpi) / 100.0

                ' The index rp2_rtts selects a te2_desc entry. A negative index means no entry,
                ' and the column gets an empty string.
                rnt = String.Empty
                If db.rp2_rtts(rpi) >= 0 Then
                    rnt = db.te2_desc(db.rp2_rtts(rpi))
                End If
                ' Descriptions longer than the 32-character column are cut to their first 32
                ' characters; shorter ones pass unchanged.
                If rnt.Length > 32 Then rnt = rnt.Substring(0, 32)

                ' Same lookup and truncation for the second text column, through rp2_fttb.
                fnt = String.Empty
                If db.rp2_fttb(rpi) >= 0 Then
                    fnt = db.te2_desc(db.rp2_fttb(rpi))
                End If
                If fnt.Length > 32 Then fnt = fnt.Substring(0, 32)

                ' Arguments follow the fifteen declared columns in order, from id through the two
                ' text columns.
                shprgenRP.AggiungiPolyLineZ(polyline, nometracciato, _
                                                            desc, invertidirezione, _
                                                            rht, rls, ri0, ri1, rda, _
                                                            fht, flb, fi0, fi1, fda, _
                                                            rnt, fnt)
            Next rpi
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} embankments out of {1}.", db.rp2_nro, db.rp2_nro), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processati {0} rilevati su {1}.", db.rp2_nro, db.rp2_nro), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shprgenRP.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shprgenRP = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '     TRAIETTORIE
        If db.es2_shp_getra AndAlso dr.cm2_da.DatiTraiettorie IsNot Nothing Then
            ' Paths need both the flag and loaded trajectory data in dr.cm2_da. Unlike the input
            ' blocks, no count is checked, so zero trajectories still produce a saved file with
            ' columns but no features.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING PATHS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO TRAIETTORIE", Pmsh.Info)
            End If
            Application.DoEvents()

            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pftra & ext

            'creo shp
            shpgen = New ScriviShp()

            ' Column titles come from a shared helper. The stopping-point block calls the same
            ' helper, so both files have identical attribute tables.
            EsportaDatiShpMultiTitoloCampiTraiettoria(db, shpgen)

            Dim ntr As Integer
            Dim tra As G3dPolilinea
            ' Attribute values for one feature, built by the matching value helper in the same
            ' order as its title helper's columns.
            Dim ai As Object()

            ' Walks every trajectory index, but only some produce features; see the skips below.
            For ntr = 0 To dr.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                ' Progress is reported every 100 paths rather than every 10, since trajectory
                ' counts can be much larger.
                If ntr Mod 100 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing path {0} of {1}", ntr + 1, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro traiettoria {0} di {1}", ntr + 1, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' Trajectories with no events are skipped without any message.
                If dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).NumeroEventi > 0 Then
                    ' Disabled trajectories are skipped as well, so the file may hold fewer
                    ' features than NumeroTraiettorie.
                    If dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).Disattiva Then
                        Continue For
                    End If
                    ' The polyline is produced by dr.cm2_da.LineaTraiettoria for this trajectory,
                    ' with the fixed arguments 0.1 and 10.
                    tra = dr.cm2_da.LineaTraiettoria(ntr, 0.1, 10)

                    ' Converts each vertex in place on the returned polyline before it is stored.
                    For ii As Integer = 0 To tra.NumVertici - 1
                        tra.Vertice(ii) = EsportaShpPunto(db, tra.Vertice(ii).x, tra.Vertice(ii).y, tra.Vertice(ii).z)
                    Next ii

                    ' Built per trajectory from both db and dr, against the same writer so the
                    ' values line up with its columns.
                    ai = EsportaDatiShpMultiValoreCampiTraiettoria(db, dr, ntr, shpgen)

                    ' The value array is passed whole, matching the column layout set up by the
                    ' title helper.
                    shpgen.AggiungiPolyLineZ(tra, ai)

                End If
            Next ntr
            ' Both numbers in the summary are NumeroTraiettorie, so they count skipped
            ' trajectories too.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} paths out of {1}.", dr.cm2_da.DatiTraiettorie.NumeroTraiettorie, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} traiettorie su {1}.", dr.cm2_da.DatiTraiettorie.NumeroTraiettorie, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
            End If
            'salvo tutto
            Application.DoEvents()
            ' Saved even when every trajectory was skipped.
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            ' Same release-and-collect step as the other blocks.
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '     PUNTI DI ARRESTO 
        If db.es2_shp_gepar AndAlso dr.cm2_da.DatiTraiettorie IsNot Nothing Then
            ' Stopping points use the same trajectory data and the same skip rules as paths, but
            ' export one point per trajectory.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING STOPPING POINTS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO PUNTI ARRESTO", Pmsh.Info)
            End If
            Application.DoEvents()


            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfpar & ext

            shpgen = New ScriviShp()
            ' Same columns as the path file, so each point's attributes match those of its path.
            EsportaDatiShpMultiTitoloCampiTraiettoria(db, shpgen)

            Dim ntr As Integer
            Dim ai As Object()

            Dim punto As G3dPunto

            For ntr = 0 To dr.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1

                If ntr Mod 100 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing point {0} of {1}", ntr + 1, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro punto {0} di {1}", ntr + 1, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' A trajectory with no events has no last event to read, so this check must stay
                ' ahead of the Evento lookup.
                If dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).NumeroEventi > 0 Then
                    If dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).Disattiva Then
                        Continue For
                    End If

                    ' The stopping point is the Punto of the trajectory's last event, at index
                    ' NumeroEventi - 1.
                    punto = dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).Evento(dr.cm2_da.DatiTraiettorie.Traiettoria(ntr).NumeroEventi - 1).Punto
                    ' Replaces the raw point with its converted form before it is written.
                    punto = EsportaShpPunto(db, punto.x, punto.y, punto.z)

                    ai = EsportaDatiShpMultiValoreCampiTraiettoria(db, dr, ntr, shpgen)

                    ' Stored as a 3D point feature with the same value array layout as the paths.
                    shpgen.AggiungiPointZ(punto, ai)

                End If
            Next ntr

            ' As with paths, the totals count all trajectories, including skipped ones.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} points out of {1}.", dr.cm2_da.DatiTraiettorie.NumeroTraiettorie, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processati {0} punti su {1}.", dr.cm2_da.DatiTraiettorie.NumeroTraiettorie, dr.cm2_da.DatiTraiettorie.NumeroTraiettorie), Pmsh.Info)
            End If
            'salvo tutto
            Application.DoEvents()
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If

        '     TRIANGOLI
        If db.es2_shp_getrp AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Triangle geometry is read from db's index list ve2_ind and points ve3_punto_. The
            ' gate only checks that dr holds triangle results, which supply the attribute values.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING TRIANGLES", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO TRIANGOLI", Pmsh.Info)
            End If
            Application.DoEvents()

            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pftrp & ext

            'creo shp
            shpgen = New ScriviShp()

            ' Triangle columns come from a shared helper, also used for the triangle-centre file,
            ' so both files share one attribute layout.
            EsportaDatiShpMultiTitoloCampiTriangolo(db, shpgen)

            Dim ntrg As Integer
            Dim tra As G3dPolilinea
            Dim ai As Object()

            Dim pintriangolo1 As G3dPunto
            Dim pintriangolo2 As G3dPunto
            Dim pintriangolo3 As G3dPunto

            ' ve2_ind holds three point indices per triangle, so the loop steps by 3 and ntrg \ 3
            ' is the triangle number. With ve2_nind = 9 it visits 0, 3 and 6, i.e. triangles 0, 1
            ' and 2.
            For ntrg = 0 To db.ve2_nind - 1 Step 3
                ' In VB, \ binds tighter than Mod, so this is (ntrg \ 3) Mod 1000, which reports
                ' on triangles 0, 1000, 2000, and so on.
                If ntrg \ 3 Mod 1000 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing triangle {0} of {1}", ntrg \ 3 + 1, db.ve2_nind \ 3), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro triangolo {0} di {1}", ntrg \ 3 + 1, db.ve2_nind \ 3), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If


                ' Each corner is looked up through the index list and converted separately, three
                ' lookups per triangle.
                pintriangolo1 = db.ve3_punto_(db.ve2_ind(ntrg))
                pintriangolo1 = EsportaShpPunto(db, pintriangolo1.x, pintriangolo1.y, pintriangolo1.z)

                pintriangolo2 = db.ve3_punto_(db.ve2_ind(ntrg + 1))
                pintriangolo2 = EsportaShpPunto(db, pintriangolo2.x, pintriangolo2.y, pintriangolo2.z)

                pintriangolo3 = db.ve3_punto_(db.ve2_ind(ntrg + 2))
                pintriangolo3 = EsportaShpPunto(db, pintriangolo3.x, pintriangolo3.y, pintriangolo3.z)

                ' Four vertices, with the first repeated at the end, so the ring is explicitly
                ' closed before it is stored as a polygon.
                tra = New G3dPolilinea(4)

                tra.Vertice(0) = pintriangolo1
                tra.Vertice(1) = pintriangolo2
                tra.Vertice(2) = pintriangolo3
                tra.Vertice(3) = pintriangolo1

                ' Values are keyed by the triangle number ntrg \ 3, not by the raw index position.
                ai = EsportaDatiShpMultiValoreCampiTriangolo(db, dr, ntrg \ 3, shpgen)
                ' Stored as a polygon feature rather than a polyline, using the closed ring built
                ' above.
                shpgen.AggiungiPolygonZ(tra, ai)

            Next ntrg

            ' Totals are ve2_nind \ 3; any leftover index entries beyond a multiple of three would
            ' be dropped by the integer division.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} triangles out of {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processati {0} triangoli su {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), Pmsh.Info)
            End If

            'salvo tutto
            Application.DoEvents()
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If

        '     CENTRI TRIANGOLI
        If db.es2_shp_getrc AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Exports one point per triangle at its centroid, with the same triangle attributes as
            ' the polygon file.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING CENTERS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO CENTRI", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pftrc & ext

            'creo shp
            shpgen = New ScriviShp()

            ' Same title helper as the triangle polygons, so row i in both files describes the
            ' same triangle.
            EsportaDatiShpMultiTitoloCampiTriangolo(db, shpgen)

            Dim ntrg As Integer
            Dim pintriangolo As G3dPunto
            Dim ai As Object()

            Dim pintriangolo1 As G3dPunto
            Dim pintriangolo2 As G3dPunto
            Dim pintriangolo3 As G3dPunto

            ' Same stepping by 3 over ve2_ind as the polygon block, with triangle number ntrg \ 3.
            For ntrg = 0 To db.ve2_nind - 1 Step 3
                If ntrg \ 3 Mod 1000 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing triangle {0} of {1}", ntrg \ 3 + 1, db.ve2_nind \ 3), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro triangolo {0} di {1}", ntrg \ 3 + 1, db.ve2_nind \ 3), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' The corners are read unconverted; only the averaged point is passed through
                ' EsportaShpPunto.
                pintriangolo1 = db.ve3_punto_(db.ve2_ind(ntrg))
                pintriangolo2 = db.ve3_punto_(db.ve2_ind(ntrg + 1))
                pintriangolo3 = db.ve3_punto_(db.ve2_ind(ntrg + 2))

                ' Centroid is the plain mean of the three raw corners, e.g. (0,0,0), (3,0,0) and
                ' (0,3,3) give (1,1,1), and that single point is then converted.
                pintriangolo = EsportaShpPunto(db, (pintriangolo1.x + pintriangolo2.x + pintriangolo3.x) / 3.0, _
                                                (pintriangolo1.y + pintriangolo2.y + pintriangolo3.y) / 3.0, _
                                                (pintriangolo1.z + pintriangolo2.z + pintriangolo3.z) / 3.0)

                ' Same triangle-number key as the polygon file.
                ai = EsportaDatiShpMultiValoreCampiTriangolo(db, dr, ntrg \ 3, shpgen)

                ' Stored as a 3D point carrying the triangle's attribute values.
                shpgen.AggiungiPointZ(pintriangolo, ai)
            Next ntrg

            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} triangles out of {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processati {0} triangoli su {1}.", db.ve2_nind \ 3, db.ve2_nind \ 3), Pmsh.Info)
            End If

            'salvo tutto
            Application.DoEvents()
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()

        End If

        '    ISOLINEE ENERGIA CINETICA  ********************************************
        If db.es2_shp_geien AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Energy isolines: one feature per line of each level, with the level value as the
            ' only attribute besides the id.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - ENERGY", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - ENERGIA", Pmsh.Info)
            End If


            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfien & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The column title is the configured name with "[kJ]" appended, e.g. "E" becomes
            ' "E[kJ]". This matches the division by 1000 applied to the level below.
            shpgen.AggiungiCampoDouble(String.Concat(db.es2_shp_ncene, "[kJ]"), 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            ' Outer loop over levels; each level may hold several separate lines.
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' Inner loop over the lines of one level. Every line of a level gets the same id
                ' "iso" + level number, so ids repeat within the file.
                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloEcin(isli).NumeroLinee - 1
                    ' Lines with fewer than three vertices are skipped, so every exported feature
                    ' can also be closed into a ring.
                    If dr.cm2_da.DatiTriangoli.IsoProfiloEcin(isli).Linea(isle).NumVertici < 3 Then Continue For
                    ' Vertex conversion and any closing vertex are applied to the Clone result
                    ' rather than to the line returned by Linea.
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    ' Id is the one-based level index, e.g. level 0 gives "iso1" on each of its
                    ' lines.
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' The stored level is divided by 1000 to match the [kJ] column; 2500 is
                    ' written as 2.5.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(isli).Livello / 1000.0
                    ' When es2_shp_chiso is set, each line is written as a polygon, closed first
                    ' if needed. Otherwise it is written as an open polyline.
                    If db.es2_shp_chiso Then
                        ' The ends are compared after conversion. A gap over 1e-6 appends a copy
                        ' of the first vertex, so a 10-vertex line becomes 11; ends that already
                        ' meet are left as they are.
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        ' Polygon output with the id and level value as the two attributes,
                        ' matching the two declared columns.
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        ' Open polyline output with the same two attributes.
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE VELOCITA'    ********************************************
        If db.es2_shp_geive AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Speed isolines: same structure as the energy block, reading the Vtr profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - SPEED", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - VELOCITA'", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfive & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The title gets "[m/s]" appended, and the level is divided by 100 to match.
            shpgen.AggiungiCampoDouble(String.Concat(db.es2_shp_ncvel, "[m/s]"), 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                ' Inner loop over the lines of one speed level, with the same skip, clone and
                ' conversion steps as the energy block.
                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloVtr(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloVtr(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloVtr(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' Divided by 100, not 1000 as for energy; a stored 350 is written as 3.5.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloVtr(isli).Livello / 100.0
                    ' Same optional closing into polygons as the energy block, with the same 1e-6
                    ' end gap test.
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE ALTEZZA    ********************************************
        If db.es2_shp_geiap AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Height isolines: same structure, reading the Hpr profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - HEIGHT", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - ALTEZZA", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfiap & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The title gets "[m]" appended, and the level is divided by 100 to match.
            shpgen.AggiungiCampoDouble(String.Concat(db.es2_shp_ncasp, "[m]"), 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloHpr(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloHpr(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloHpr(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' A stored level of 150 is written as 1.5.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloHpr(isli).Livello / 100.0
                    ' Same optional closing, controlled by the shared es2_shp_chiso setting.
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE TRANSITI    ********************************************
        If db.es2_shp_geint AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Transit isolines: same structure, reading the NumTr profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - TRANSITS", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - TRANSITI", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfint & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The title is the configured name as it is, with no unit suffix, since the level is
            ' written unscaled.
            shpgen.AggiungiCampoDouble(db.es2_shp_ncnmt, 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' The level goes out as stored, with no division.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(isli).Livello
                    ' Same optional closing as the other isoline blocks.
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE ARRESTI    ********************************************
        If db.es2_shp_geinf AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Stop isolines: same structure, reading the NumFe profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - STOP", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - ARRESTI", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfinf & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The title is the configured name without a unit suffix, matching the unscaled level
            ' below.
            shpgen.AggiungiCampoDouble(db.es2_shp_ncnmf, 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' The level goes out as stored, with no division.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(isli).Livello
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE PERCENTUALI ARRESTO (BASE RAGGIO)    **********************
        If db.es2_shp_geizr AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Percent-stop isolines on a radius basis: same structure, reading the ZlR profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - % STOP (RADIUS)", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - % ARRESTI (RAGGIO)", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfizr & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' The title is the shared es2_shp_ncpmf name plus "_r[%]". The distance-based block
            ' uses the same name with "_d[%]", so the two files' columns stay distinguishable.
            shpgen.AggiungiCampoDouble(String.Concat(db.es2_shp_ncpmf, "_r[%]"), 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloZlR(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloZlR(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloZlR(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' The level goes out as stored, already a percentage per the column title.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloZlR(isli).Livello
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlR), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If

        '    ISOLINEE PERCENTUALI ARRESTO (BASE DISTANZA)    **********************
        If db.es2_shp_geizd AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Percent-stop isolines on a distance basis: same structure, reading the ZlD profiles.
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(" - EXPORTING ISOLINES - % STOP (DISTANCE)", Pmsh.Info)
            Else
                ies.Messaggio(" - ESPORTO ISOLINEE - % ARRESTI (DISTANZA)", Pmsh.Info)
            End If
            Application.DoEvents()
            'preparo i file
            ee = nf
            If ext.Length > 0 Then
                ee = nf.Substring(0, nf.Length - ext.Length)
            End If
            ee = ee & "_" & db.es2_shp_pfizd & ext

            'creo shp 
            shpgen = New ScriviShp()
            shpgen.AggiungiCampoString("id", 10)
            ' Same base name as the radius-based block, but with the "_d[%]" suffix.
            shpgen.AggiungiCampoDouble(String.Concat(db.es2_shp_ncpmf, "_d[%]"), 14, 6)

            Dim isli As Integer
            Dim isle As Integer
            Dim polyline As G3dPolilinea
            Dim isolatmp As String
            Dim isoliv As Double
            For isli = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD - 1
                If isli Mod 10 = 0 Then
                    If g_dp.CodiceLingua = "en" Then
                        ies.Messaggio(String.Format(" - processing isoline {0} of {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD), Pmsh.Info)
                    Else
                        ies.Messaggio(String.Format(" - elaboro isolinea {0} di {1}", isli + 1, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD), Pmsh.Info)
                    End If
                    Application.DoEvents()
                End If

                For isle = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloZlD(isli).NumeroLinee - 1
                    If dr.cm2_da.DatiTriangoli.IsoProfiloZlD(isli).Linea(isle).NumVertici < 3 Then Continue For
                    polyline = dr.cm2_da.DatiTriangoli.IsoProfiloZlD(isli).Linea(isle).Clone()
                    For ii As Integer = 0 To polyline.NumVertici - 1
                        Dim pp As G3dPunto = polyline.Vertice(ii)
                        polyline.Vertice(ii) = EsportaShpPunto(db, pp.x, pp.y, pp.z)
                    Next ii
                    isolatmp = String.Format("iso{0}", isli + 1)
                    ' The level goes out as stored, with no division.
                    isoliv = dr.cm2_da.DatiTriangoli.IsoProfiloZlD(isli).Livello
                    ' Same optional closing as every other isoline block.
                    If db.es2_shp_chiso Then
                        If G3d.DistanzaPuntoPunto(polyline.Vertice(0), polyline.Vertice(polyline.NumVertici - 1)) > 0.000001 Then
                            polyline.Aggiungi(polyline.Vertice(0))
                        End If
                        shpgen.AggiungiPolygonZ(polyline, isolatmp, isoliv)

                    Else
                        shpgen.AggiungiPolyLineZ(polyline, isolatmp, isoliv)
                    End If
                Next isle
            Next isli
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format("   Processed {0} isolines out of {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD), Pmsh.Info)
            Else
                ies.Messaggio(String.Format("   Processate {0} isolinee su {1}.", dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD, dr.cm2_da.DatiTriangoli.NumeroIsoProfiloZlD), Pmsh.Info)
            End If
            Application.DoEvents()
            'salvo tutto
            shpgen.Salva(ee)
            If g_dp.CodiceLingua = "en" Then
                ies.Messaggio(String.Format(" - SAVED IN {0}", ee), Pmsh.Fine)
            Else
                ies.Messaggio(String.Format(" - SALVATO IN {0}", ee), Pmsh.Fine)
            End If
            Application.DoEvents()
            shpgen = Nothing
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End If


        ' Sent once all enabled blocks have finished. It is reached only if no Salva or data
        ' access above threw, since there is no error handling in this method.
        If g_dp.CodiceLingua = "en" Then
            ies.Messaggio("*** OPERATION COMPLETED ***", Pmsh.Info)
        Else
            ies.Messaggio("*** OPERAZIONE CONCLUSA ***", Pmsh.Info)
        End If
        Application.DoEvents()

    End Sub


End Module
