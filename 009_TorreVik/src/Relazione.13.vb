' Builds parts of a calculation report for a wall model. One routine adds a table of required
' steel area per level, with bar counts for several diameters. The other routines draw the model,
' its plan and elevation views, sections, pressures, internal forces, slope stability and soil
' thrust, and save each drawing as a JPEG file. Each image routine creates a new CadDisegno, sets
' its scale, usually prepares the layers, then activates a layer before each group of elements and
' finally rasterizes the drawing and saves it to nf. All routines read module-level model state
' (ESG1_*, RIS_*, CAS1_*, opz_*), and the plan and elevation routines temporarily change
' ESG1_intmod_nv.
Imports MideVan.IS_STR5_Strutture
Imports MideVan.Geo
Imports TorreVik.Module1_mur

Partial Module Relazione
    ''' <summary>
    ''' Appends a table to rl. The first row holds headings in the language lc, with lin_txt_
    ''' choosing among three texts. The second row holds unit symbols taken from con, and each later
    ''' row holds one level's data. The columns are level, required area, a spacer, and bar counts
    ''' for diameters 14 to 26. Every cell of the first two rows gets its own style, with a light
    ''' gray background and no bottom line.
    ''' </summary>
    Sub Cap_AreaRichiesta(ByVal rl As MideVan.RelRelazione, ByVal lc As String, ByVal con As MideVan.UMisConvenzioni)
        Dim opt_u As MideVan.UMis.OpzTesto


        Dim rt As MideVan.RelRiga

        Dim rc As MideVan.RelTabCella

        Dim opz_dis As New OpzioniDisegno

        Dim sm_tab_txt As MideVan.RelStileTes
        Dim sm_tab_dif As MideVan.RelStileTes

        sm_tab_txt = New MideVan.RelStileTes : sm_tab_txt.CarAltezza = 8
        sm_tab_txt = New MideVan.RelStileTes

        Dim sdesc1 As New MideVan.RelStileTes : sdesc1.Corsivo = True
        sm_tab_dif = New MideVan.RelStileTes

        Dim sdesc2 As New MideVan.RelStileTes : sdesc2.Corsivo = True
        Dim resa As New MideVan.RelStileTes
        resa.CarColore = System.Drawing.Color.Green
        Dim resna As New MideVan.RelStileTes
        resna.CarColore = System.Drawing.Color.Red

        Dim resa2 As New MideVan.RelStileTes
        resa2.CarColore = System.Drawing.Color.Green
        Dim resna2 As New MideVan.RelStileTes
        resna2.CarColore = System.Drawing.Color.Red

        ' The default text options supply OpzioniSimbolo for the unit row and OpzioniNumero for
        ' the data rows, so the same quantity types show a symbol in the second row and a
        ' formatted value below it.
        opt_u = MideVan.UMis.OpzTesto.Predefinito

        Dim tb As New MideVan.RelETabella(rl)
        rt = New MideVan.RelTabRiga(tb)
        rc = New MideVan.RelTabCella(rt)
        ' Each heading cell must call StileCrea before its Stile can be changed, which is why
        ' every cell repeats the same three style lines.
        rc.Inserisci(lin_txt_("quota", "level", "niveau", lc), sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(lin_txt_("area", "area", "aire", lc), sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci("-", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 14", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 16", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 18", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 20", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 22", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 24", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" Ø 26", sm_tab_dif)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray

        rt = New MideVan.RelTabRiga(tb)
        rc = New MideVan.RelTabCella(rt)
        ' These cells are filled with the unit symbol of the quantity type under the active
        ' conventions rather than with a value, so the column units follow con.
        rc.Inserisci(MideVan.UMisConvenzioni.Tipologia.Quota, con, opt_u.OpzioniSimbolo, sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(MideVan.UMisConvenzioni.Tipologia.AreaFerro, con, opt_u.OpzioniSimbolo, sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci("-", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        ' Each diameter column shows a count symbol in the unit row, because the data rows below
        ' it hold numbers of bars.
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray
        rc = New MideVan.RelTabCella(rt)
        rc.Inserisci(" n°", sm_tab_txt)
        rc.StileCrea()
        rc.Stile.RigaInf = False
        rc.Stile.SfoColore = System.Drawing.Color.LightGray

        ' Data rows cover indices 1 to RIS_num_elv - 2, so the first and last entries of the RIS_
        ' arrays are skipped. For example, RIS_num_elv = 5 gives rows for 1, 2 and 3, and a value
        ' of 2 or less gives no data rows.
        For i As Integer = 1 To RIS_num_elv - 2
            rt = New MideVan.RelTabRiga(tb)
            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(RIS_quo_elv(i), MideVan.UMisConvenzioni.Tipologia.Quota, con, opt_u.OpzioniNumero, sm_tab_txt)
            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(RIS_AreaRic(i), MideVan.UMisConvenzioni.Tipologia.AreaFerro, con, opt_u.OpzioniNumero, sm_tab_txt)
            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci("-", sm_tab_txt)

            rc = New MideVan.RelTabCella(rt)
            ' The bar count is the required area divided by the area of one bar, rounded up to a
            ' whole bar, and the diameter used is the heading value divided by 10. For example, an
            ' area of 10 with the 1.4 bar gives 10 / (π·0.7²) ≈ 6.50, shown as 7. With the 2.0 bar
            ' it gives 10 / π ≈ 3.18, shown as 4. An area of zero gives 0.
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (1.4 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (1.6 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (1.8 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (2.0 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (2.2 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (2.4 / 2) ^ 2))).ToString, sdesc1)

            rc = New MideVan.RelTabCella(rt)
            rc.Inserisci(Math.Round(Math.Ceiling(RIS_AreaRic(i) / (Math.PI * (2.6 / 2) ^ 2))).ToString, sdesc1)
        Next
    End Sub
    ''' <summary>
    ''' Draws the full section of the model into nf. The opz_dis flags decide which elements are
    ''' drawn and how much detail each one gets, and optional elements also need their model flag to
    ''' be set.
    ''' </summary>
    Sub Img_Geometria(ByVal nf As String, ByVal opz_dis As OpzioniDisegno, ByVal lc As String)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(opz_dis.scala_dis, 0, 0)
        PreparaTuttiILayerDelMinicad(gr)

        gr.Livelli.Attiva("Muro")
        Dim tpdis_muro As Disegni.Tipo_Disegno
        ' For the wall blocks, the white style wins over the dimensioned technical style, and the
        ' standard style is used only when neither flag is set.
        If opz_dis.dis_mur Then
            gr.Livelli.Attiva("Conci")

            If opz_dis.dis_mur_bianco Then
                tpdis_muro = Disegni.Tipo_Disegno.Bianco
            Else
                If opz_dis.info_mur Then
                    tpdis_muro = Disegni.Tipo_Disegno.TecnicoQuotato
                Else
                    tpdis_muro = Disegni.Tipo_Disegno.Standard
                End If
            End If

            For j = 0 To ESG1_elev_conc_num - 1
                Disegni.DisegnaConcio(gr, j, tpdis_muro, opz_dis.dis_mur_arm, False, False)
            Next
        End If
        ' Reinforcement is drawn whenever dis_mur_arm is set, even when the wall blocks themselves
        ' are off. The last argument turns off the bars of the key when the key reinforcement
        ' option is on.
        If opz_dis.dis_mur_arm Then
            Disegni.DisegnaFerri(gr, True, True, False, 0, False, opz_dis.dis_mur_arm_punf, Not (opz_dis.dis_dnt_arm))
        End If
        If opz_dis.dis_fnd Then
            gr.Livelli.Attiva("Fondazione")
            Dim tpdis_fnd As Disegni.Tipo_Disegno
            ' The foundation reads the wall's dis_mur_bianco flag, so the white style switches for
            ' the wall and the foundation together. Only the dimensioned choice has its own flag,
            ' info_fnd.
            If opz_dis.dis_mur_bianco Then
                tpdis_fnd = Disegni.Tipo_Disegno.Bianco
            Else
                If opz_dis.info_fnd Then
                    tpdis_fnd = Disegni.Tipo_Disegno.TecnicoQuotato
                Else
                    tpdis_fnd = Disegni.Tipo_Disegno.Standard
                End If
            End If
            Disegni.DisegnaFondazione(gr, tpdis_fnd, opz_dis.dis_mur_arm, False, False, "")
        End If
        ' Piles, key and anchors are drawn only when the model contains them and the matching
        ' drawing option is set.
        If ESG1_pali_si AndAlso opz_dis.dis_pal Then
            gr.Livelli.Attiva("Pali")
            For j = 0 To ESG1_pali_num - 1
                Disegni.DisegnaPalo(gr, j, opz_dis.info_pal, lc)
            Next
        End If
        If ESG1_dent_si AndAlso opz_dis.dis_dnt Then
            gr.Livelli.Attiva("Dente")
            Disegni.DisegnaDente(gr, opz_dis.info_dnt, opz_dis.dis_dnt_arm, lc)
        End If
        If ESG1_tirt_si AndAlso opz_dis.dis_tir Then
            gr.Livelli.Attiva("Tiranti")
            For j = 0 To ESG1_tirt_num - 1
                Disegni.DisegnaTirante(gr, j, opz_dis.info_tir, lc)
            Next
        End If
        ' Constraints go on the anchors layer and are gated by the anchors option dis_tir, with
        ' info_tir setting their detail level.
        If VINC1_Si AndAlso opz_dis.dis_tir Then
            gr.Livelli.Attiva("Tiranti")
            For j = 0 To VINC1_num - 1
                Disegni.DisegnaVincolo(gr, j, opz_dis.info_tir, lc)
            Next
        End If
        If opz_dis.dis_mns Then
        End If
        If opz_dis.dis_ter Then
            Disegni.DisegnaTerreno(gr, True, True, False, opz_dis.info_ter, opz_dis.dis_ter_fld, opz_dis.dis_ter_zon, lc, opz_dis.dis_ter_ind)
        End If
        If opz_dis.dis_car Then
            gr.Livelli.Attiva("Carichi")
            Disegni.DisegnaCarichi(gr, opz_dis.info_car, lc)
        End If
        ' If rendering or saving fails, the exception is swallowed and no image may exist at nf,
        ' so callers that embed the file have to handle its absence.
        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws the plan view at a fixed scale of 0.1. It sets ESG1_intmod_nv to 5 for the drawing and
    ''' restores the previous value after the save attempt.
    ''' </summary>
    Sub Img_Geometria_Pianta(ByVal nf As String)
        Dim saving_ESG1_intmod_nv = ESG1_intmod_nv
        ESG1_intmod_nv = 5
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)
        PreparaTuttiILayerDelMinicad(gr)

        gr.Livelli.Attiva("Muro")

        If ESG1_tirt_si Then
            gr.Livelli.Attiva("Tiranti")
            For j = 0 To ESG1_tirt_num - 1
                ' Every plan element is cut at the same height: mu3_z_minima_interesse_() plus the
                ' height of the last block, ESG1_elev_conc_h(ESG1_elev_conc_num - 1). At least one
                ' block must exist for this index to be valid.
                Disegni.DisegnaTirante_Pianta(gr, j, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
            Next
        End If
        If ESG1_pali_si Then
            gr.Livelli.Attiva("Pali_p")
            For j = 0 To ESG1_pali_num - 1
                Disegni.DisegnaPalo_Pianta(gr, j, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
            Next
        End If
        gr.Livelli.Attiva("Fondazione")
        Disegni.DisegnaFondazione_Pianta(gr, Disegni.Tipo_Disegno.Standard, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
        If ESG1_dent_si Then
            gr.Livelli.Attiva("Dente_p")
            Disegni.DisegnaDente_Pianta(gr, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
        End If
        gr.Livelli.Attiva("Conci_pianta")
        ' Blocks are drawn in reverse index order, so block 0 is added to the drawing last.
        For j = ESG1_elev_conc_num - 1 To 0 Step -1
            Disegni.DisegnaConcio_Pianta(gr, j, Disegni.Tipo_Disegno.Standard, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1), False)
        Next

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
        ESG1_intmod_nv = saving_ESG1_intmod_nv
    End Sub
    ''' <summary>
    ''' Draws the elevation view at a fixed scale of 0.1, using the x of the last vertex of
    ''' poldb_prfM as the common reference for every element. It changes and restores ESG1_intmod_nv
    ''' in the same way as the plan view.
    ''' </summary>
    Sub Img_Geometria_Prospetto(ByVal nf As String)
        Dim saving_ESG1_intmod_nv = ESG1_intmod_nv
        ESG1_intmod_nv = 5
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)
        PreparaTuttiILayerDelMinicad(gr)

        gr.Livelli.Attiva("Muro")

        If ESG1_tirt_si Then
            gr.Livelli.Attiva("Tiranti")
            For j = 0 To ESG1_tirt_num - 1
                Disegni.DisegnaTirante_Prospetto(gr, j, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
            Next
        End If
        If ESG1_pali_si Then
            gr.Livelli.Attiva("Pali")
            ' Pairs each pile index with its ESG1_pali_dst_F distance and sorts the pairs by
            ' decreasing distance. For example, distances 1.0, 3.0 and 2.0 give the drawing order
            ' 1, 2, 0, so the farthest pile is drawn first.
            Dim lst_pali_ne As New MideVan.SDaTVector(Of MideVan.GenCoppiaStr(Of Integer, Double))(ESG1_pali_num)
            For i = 0 To ESG1_pali_num - 1
                lst_pali_ne(i) = New MideVan.GenCoppiaStr(Of Integer, Double)(i, ESG1_pali_dst_F(i))
            Next
            lst_pali_ne.Ordina(New MideVan.GenCoppiaStr(Of Integer, Double).ConfrontaPerEle2Decr)
            For j = 0 To ESG1_pali_num - 1
                Disegni.DisegnaPalo_Prospetto(gr, lst_pali_ne(j).Ele1, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
            Next
        End If
        If ESG1_dent_si Then
            gr.Livelli.Attiva("Dente_p")
            Disegni.DisegnaDente_Prospetto(gr, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
        End If
        gr.Livelli.Attiva("Fondazione")
        Disegni.DisegnaFondazione_Prospetto(gr, Disegni.Tipo_Disegno.Standard, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x, 0)
        gr.Livelli.Attiva("Conci")
        For j = ESG1_elev_conc_num - 1 To 0 Step -1
            Disegni.DisegnaConcio_Prospetto(gr, j, Disegni.Tipo_Disegno.Standard, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x, 0)
        Next

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
        ESG1_intmod_nv = saving_ESG1_intmod_nv
    End Sub
    ''' <summary>
    ''' Draws section psez at scale 0.5 with no layer setup and renders it with size argument 800
    ''' instead of the 1000 used by most other routines.
    ''' </summary>
    Sub Img_Sezioni(ByVal nf As String, ByVal psez As Integer)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.5, 0, 0)
        Disegni.dis_prop_sezione(psez, gr, True, True)

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 800)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Before drawing, the seismic coefficients and the forces and pressures for case ic are
    ''' recalculated. This means the graphs reflect case ic even if another case was computed
    ''' earlier.
    ''' </summary>
    Sub Img_Pressioni(ByVal nf As String, ByVal ic As Integer, ByVal elv As Boolean, ByVal assi As Boolean, ByVal lc As String)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)

        FemLocale.CalcolaBetamBetas()

        FemLocale.CalcolaKhKv()
        SpinTer.CalcolaForzePressioni(ic)
        If elv Then
            ' Elevation graphs sit side by side, each shifted by a further -(opz_dist_grafici +
            ' opz_larg_grafici). For example, a distance of 0.5 and a width of 2 put them at 0,
            ' -2.5 and -5.
            Disegni.DisegnaSollecitazioni_elv_Pre(gr, ic, 0, lc, True)
            Disegni.DisegnaSollecitazioni_elv_For(gr, ic, -opz_dist_grafici - opz_larg_grafici, lc, True)
            Disegni.DisegnaSollecitazioni_elv_assi(gr, (-opz_dist_grafici - opz_larg_grafici) * 2, True)
        Else
            ' Foundation graphs are offset through the next argument instead of the first, so the
            ' axes are placed one step away in that direction and are drawn only when assi is set.
            Disegni.DisegnaSollecitazioni_fnd_Pre(gr, ic, 0, 0, lc, True)
            If assi Then
                Disegni.DisegnaSollecitazioni_fnd_assi(gr, 0, -opz_dist_grafici - opz_larg_grafici, True)
            End If
        End If

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Draws the foundation uplift graph and its axes for case ic. Unlike Img_Pressioni, this
    ''' routine recalculates no coefficients or forces first.
    ''' </summary>
    Sub Img_SottoPressioni(ByVal nf As String, ByVal ic As Integer, ByVal lc As String)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)

        Disegni.DisegnaSollecitazioni_fnd_SottoPre(gr, ic, 0, 0, lc, True)
        Disegni.DisegnaSollecitazioni_fnd_assi(gr, 0, -opz_dist_grafici - opz_larg_grafici, True)

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Elevation mode stacks moment, shear, normal force and axes at offsets of 0, 1, 2 and 3 steps
    ''' of -(opz_dist_grafici + opz_larg_grafici). Foundation mode stacks shear, moment and axes in
    ''' the other offset argument.
    ''' </summary>
    Sub Img_Sollecitazioni(ByVal nf As String, ByVal ic As Integer, ByVal elv As Boolean, ByVal lc As String)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)
        If elv Then
            Disegni.DisegnaSollecitazioni_elv_Mom(gr, ic, 0, lc, True)
            Disegni.DisegnaSollecitazioni_elv_Tag(gr, ic, -opz_dist_grafici - opz_larg_grafici, lc, True)
            Disegni.DisegnaSollecitazioni_elv_Nor(gr, ic, (-opz_dist_grafici - opz_larg_grafici) * 2, lc, True)
            Disegni.DisegnaSollecitazioni_elv_assi(gr, (-opz_dist_grafici - opz_larg_grafici) * 3, True)
        Else
            Disegni.DisegnaSollecitazioni_fnd_Tag(gr, ic, 0, 0, True, lc, True)
            Disegni.DisegnaSollecitazioni_fnd_Mom(gr, ic, 0, -opz_dist_grafici - opz_larg_grafici, lc, True)
            Disegni.DisegnaSollecitazioni_fnd_assi(gr, 0, (-opz_dist_grafici - opz_larg_grafici) * 2, True)
        End If
        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws the moment, shear and normal-force graphs of pile ipal for case ic. After each graph,
    ''' x moves left by one graph width plus one gap.
    ''' </summary>
    Sub Img_Sollecitazioni_pal(ByVal nf As String, ByVal ic As Integer, ByVal ipal As Integer, ByVal lc As String)
        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)

        Dim x As Double = 0

        Disegni.DisegnaSollecitazioni_pal_Mom(gr, ipal, ic, x, lc, False)


        x -= (opz_larg_grafici + opz_dist_grafici)

        Disegni.DisegnaSollecitazioni_pal_Tag(gr, ipal, ic, x, lc, False)

        x -= (opz_larg_grafici + opz_dist_grafici)

        Disegni.DisegnaSollecitazioni_pal_Nor(gr, ipal, ic, x, lc, False)


        x -= (opz_larg_grafici + opz_dist_grafici)
        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 1000)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when there are no STB1_Ctr entries, when the safety-factor analysis returns
    ''' Nothing, or when saving fails. It returns True only after the image has been saved.
    ''' </summary>
    Function Img_StabilitaPendio(ByVal nf As String, ByVal ic As Integer, ByVal mcp As MCalPendioEquLimite, ByVal lc As String) As Boolean
        If STB1_Ctr_num <= 0 Then Return False

        Dim gr As New MideVan.CadDisegno
        gr.ImpostaScala(0.1, 0, 0)

        ' The slope model is built for case ic with that case's seismic flag, and the analysis
        ' method comes from mcp.
        Dim sp As MideVan.GeoStabilitaPendioStrisce = StabPen.ImpostaDatiPendio(ic, CAS1_Ssm_SI(ic))

        Dim dsp As MideVan.GeoStabilitaPendioStrisce.DatiAnalisi
        dsp = sp.CalcolaFattoriSicurezza(mcp)
        If dsp Is Nothing Then Return False

        Module1_mur.PreparaTuttiILayerDelMinicad(gr)

        ' Soil is drawn before the structure, without data labels and with the two display options
        ' enabled.
        Disegni.DisegnaTerreno(gr, False, False, False, False, True, True, lc, -1)

        gr.Livelli.Attiva("Muro")

        For j = 0 To ESG1_elev_conc_num - 1
            Disegni.DisegnaConcio(gr, j, Disegni.Tipo_Disegno.Standard, False, False, False)
        Next
        gr.Livelli.Attiva("Fondazione")
        Disegni.DisegnaFondazione(gr, Disegni.Tipo_Disegno.Standard, False, False, False, "")
        If ESG1_dent_si Then
            gr.Livelli.Attiva("Dente")
            Disegni.DisegnaDente(gr, False, False, lc)
        End If
        If ESG1_pali_si Then
            gr.Livelli.Attiva("Pali")
            For j = 0 To ESG1_pali_num - 1
                Disegni.DisegnaPalo(gr, j, False, lc)
            Next
        End If
        If ESG1_tirt_si Then
            gr.Livelli.Attiva("Tiranti")
            For j = 0 To ESG1_tirt_num - 1
                Disegni.DisegnaTirante(gr, j, False, lc)
            Next
        End If
        gr.Livelli.Attiva("Carichi")
        Disegni.DisegnaCarichi(gr, False, lc)

        ' The slope result overlay goes on its own layer and is drawn after all structural
        ' elements.
        gr.Livelli.Attiva("StabPendio")

        Disegni.DisegnaStabilitaPendio(gr, ic, sp, dsp, False, False, True, False, mcp, lc)

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 800)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            Return False
        End Try
        ' True means the analysis produced results and the drawing was built and saved.
        Return True
    End Function
    ''' <summary>
    ''' Draws the soil thrust for case ic and returns False when the thrust model or the
    ''' active-thrust result is Nothing, or when saving fails. The seismic coefficients are
    ''' recalculated first, as in Img_Pressioni.
    ''' </summary>
    Function Img_SpintaTerreno(ByVal nf As String, ByVal ic As Integer, ByVal ka As Boolean, ByVal zc As Double, ByVal lc As String) As Boolean
        Dim gr As New MideVan.CadDisegno
        FemLocale.CalcolaBetamBetas()
        FemLocale.CalcolaKhKv()
        ' The thrust uses load case ic, and its seismic flag is passed as 1 when set and 0
        ' otherwise.
        Dim sp As MideVan.GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(ic, If(CAS1_Ssm_SI(ic), 1, 0))
        If sp Is Nothing Then Return False

        Dim dsp As MideVan.GeoMuroSpintaCuneo.DatiSpinta
        ' zc is passed straight to the active-thrust calculation, and its result dsp is the only
        ' thrust data the drawing uses.
        dsp = SpinTer.CalcolaSpintaAttiva(sp, zc)
        If dsp Is Nothing Then Return False


        Module1_mur.PreparaTuttiILayerDelMinicad(gr)

        Disegni.DisegnaTerreno(gr, False, False, False, False, True, True, lc, -1)

        For j = 0 To ESG1_elev_conc_num - 1
            Disegni.DisegnaConcio(gr, j, Disegni.Tipo_Disegno.Standard, False, False, False)
        Next
        Disegni.DisegnaFondazione(gr, Disegni.Tipo_Disegno.Standard, False, False, False, "")

        ' The ka flag is passed on to the thrust drawing, which is drawn over the soil, the blocks
        ' and the foundation.
        Disegni.DisegnaSpintaMonte(gr, dsp, ka, False, True)

        Try
            Dim im As System.Drawing.Image
            im = MideVan.Cad.ImmagineBitmap(gr, 800)
            im.Save(nf, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Module
