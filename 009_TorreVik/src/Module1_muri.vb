' Computes the geometry of a wall built from stacked segments standing on a foundation, and keeps
' it all in shared module arrays. AggiornaGeometriaMuro places each segment's top and bottom
' section vertices in global coordinates, then builds the foundation from PoligonoFond on two
' faces. It also builds the lean-concrete footprint, an outline inset by cp1_Cprf, the key, and
' one extra segment slot that carries the last segment down to the foundation base plane.
' AggiornaTerrenoProfili reads base vertices 2 and 3 that AggiornaGeometriaMuro writes, so it must
' run after it to see current values. indice_ciclo_ wraps an index that has stepped just past
' either end of a range of nmax.
Partial Module Module1

    ''' <summary>
    ''' Wraps an index that is at most one step outside 0..nmax-1; for example, with nmax=5, index
    ''' -1 gives 4.
    ''' </summary>
    Public Function indice_ciclo_(nmax As Integer, indice As Integer) As Integer

        If indice < 0 Then
            Return indice + nmax
        End If
        If indice > nmax - 1 Then
            ' With nmax=5, index 5 gives 0.
            Return nmax - indice
        End If
        Return indice

    End Function

    ''' <summary>
    ''' Fills cp1 with the segment sections, cp2 with the foundation outline, footprint and inset
    ''' outline, and cpD with the key, in that order. The key and the extra segment read the inset
    ''' vertices, so the order matters.
    ''' </summary>
    Public Sub AggiornaGeometriaMuro()

        'Montante
        Dim i_ver As Integer
        Dim quo_min, quo_max As Double
        Dim cpL_inf, cpL_sup, cpL_infi, cpL_supi As Double

        'CONCI 3D
        Dim i_c3, i_con3 As Integer

        For i_c3 = 0 To ESG1_elev_conc_num - 1

            ' quo_max is the height given to every vertex of the upper section, and quo_min to
            ' every vertex of the lower one.
            co3_estremi_z(i_c3, quo_max, quo_min)

            co3_estremi_x(i_c3, 0, 0, cpL_inf, cpL_sup)
            co3_estremi_x(i_c3, 1, 0, cpL_infi, cpL_supi)

            'COORDINATE NBP IN RIFERIMENTO GENERALE
            '**************************************
            'Calcolo e memorizza le coordinate globali dei vertici delle sezioni estreme in riferimento generale
            'Le coordinate locali sono nel riferimento sezione
            For i_con3 = 0 To se2_ncon(ESG1_elev_punSez_sup(i_c3)) - 1
                ' A section's y becomes the negated global x, shifted by that end's offset, and
                ' its z becomes global y; for example, yver=0.2 and offset 1 give x=0.8.
                For i_ver = 0 To se2_nver(ESG1_elev_punSez_sup(i_c3), i_con3) - 1
                    cp1_cx(i_c3, 0, i_con3, i_ver) = -se2_yver(ESG1_elev_punSez_sup(i_c3), i_con3, i_ver) + co3_delta_x_(i_c3, 0)
                    cp1_cy(i_c3, 0, i_con3, i_ver) = se2_zver(ESG1_elev_punSez_sup(i_c3), i_con3, i_ver)
                    cp1_cz(i_c3, 0, i_con3, i_ver) = quo_max
                Next
                'Sezione inferiore
                For i_ver = 0 To se2_nver(ESG1_elev_punSez_inf(i_c3), i_con3) - 1
                    cp1_cx(i_c3, 1, i_con3, i_ver) = -se2_yver(ESG1_elev_punSez_inf(i_c3), i_con3, i_ver) + co3_delta_x_(i_c3, 1)
                    cp1_cy(i_c3, 1, i_con3, i_ver) = se2_zver(ESG1_elev_punSez_inf(i_c3), i_con3, i_ver)
                    cp1_cz(i_c3, 1, i_con3, i_ver) = quo_min
                Next
                'N.b.: cn2_nv e cn2_nnv si aggiornano nella procedura di calcolo dei coriferri
                cp1_nv(i_c3, i_con3) = se2_nver(ESG1_elev_punSez_sup(i_c3), i_con3)
                ' The vertex count comes from the upper section, and cover is computed only after
                ' both faces of the segment are filled.
                For i_ver = 0 To cp1_nv(i_c3, i_con3) - 1
                    Call CalcolaCopriferri(i_c3, i_con3, i_ver)
                Next

            Next

            'VERTICI TERRENO
            '***************
            VerticiTerMuro(i_c3)


        Next

        Dim pf2() As MideVan.G2dPunto

        Dim poldb_prf As MideVan.G3dPolilinea
        Dim poldb_prfi As MideVan.G3dPolilinea
        Dim polb_prf_faldaP As MideVan.G3dPolilinea

        ' PELLICOLA 3D
        '************

        'FONDAZIONE: 2 PUNTI PER CONIO STAMPATO IN TESTA
        '-----------------------------------------------
        'Disegno della fondazione
        pf2 = PoligonoFond()

        ' The seven outline vertices are copied onto two faces at y = -half and +half of
        ' ESG1_intmod_val, so the foundation is that wide along y.
        For i_con = 0 To 6
            cp2_cx(i_con, 0) = pf2(i_con).x
            cp2_cy(i_con, 0) = -ESG1_intmod_val * 0.5
            cp2_cz(i_con, 0) = pf2(i_con).y
            'Seconda faccia di disegno
            cp2_cx(i_con, 1) = pf2(i_con).x
            cp2_cy(i_con, 1) = ESG1_intmod_val * 0.5
            cp2_cz(i_con, 1) = pf2(i_con).y

        Next

        'COORDINATE IMPRONTA MAGRONE DI FONDAZIONE
        '*****************************************************************************
        cp2_mgr_cx(0) = cp2_cx(2, 0)
        ' The footprint runs from base vertex 2 out by ESG1_magr_fuor, down by ESG1_magr_spes,
        ' across to the same overhang past vertex 3, then back up to vertex 3. For example, x2=3,
        ' x3=0, fuor=0.1, spes=0.15 and z=-1 give (3,-1), (3.1,-1), (3.1,-1.15), (-0.1,-1.15),
        ' (-0.1,-1), (0,-1).
        cp2_mgr_cz(0) = cp2_cz(2, 0)

        cp2_mgr_cx(1) = cp2_cx(2, 0) + ESG1_magr_fuor
        cp2_mgr_cz(1) = cp2_cz(2, 0)

        cp2_mgr_cx(2) = cp2_mgr_cx(1)
        cp2_mgr_cz(2) = cp2_cz(2, 0) - ESG1_magr_spes

        cp2_mgr_cx(3) = cp2_cx(3, 0) - ESG1_magr_fuor
        cp2_mgr_cz(3) = cp2_cz(3, 0) - ESG1_magr_spes

        cp2_mgr_cx(4) = cp2_mgr_cx(3)
        cp2_mgr_cz(4) = cp2_cz(3, 0)

        cp2_mgr_cx(5) = cp2_cx(3, 0)
        cp2_mgr_cz(5) = cp2_cz(3, 0)

        ''COORDINATE IMPRONTA TAGLIO PER FALDA DI FONDAZIONE
        ''*****************************************************************************

        ''Poligoni impronta fondazione
        Dim pol As New MideVan.G2dPoligono(7)
        Dim poli As New MideVan.G2dPoligono(7)
        Dim pol_intP As MideVan.G2dPoligono
        Dim pol_intPi As MideVan.G2dPoligono

        ' pol takes face 0 and poli takes face 1; each is passed through Trasportato with cp1_Cprf
        ' to give the cp2_f outline.
        For i_con = 0 To pol.NumVertici - 1
            pol.Vertice(i_con) = New MideVan.G2dPunto(cp2_cx(i_con, 0), cp2_cz(i_con, 0))
        Next

        For i_con = 0 To poli.NumVertici - 1
            poli.Vertice(i_con) = New MideVan.G2dPunto(cp2_cx(i_con, 1), cp2_cz(i_con, 1))
        Next

        'GEOMETRIA FONDAZIONE
        'Faldapiano
        pol_intP = pol.Trasportato(cp1_Cprf, True)
        pol_intPi = poli.Trasportato(cp1_Cprf, True)

        For i_con = 0 To pol_intP.NumVertici - 1
            cp2_fx(i_con, 0) = pol_intP.Vertice(i_con).x
            ' The y of both faces moves toward y=0 by cp1_Cprf.
            cp2_fy(i_con, 0) = cp2_cy(i_con, 0) + cp1_Cprf
            cp2_fz(i_con, 0) = pol_intP.Vertice(i_con).y

            'Disegni_SinX
            cp2_fx(i_con, 1) = pol_intPi.Vertice(i_con).x
            cp2_fy(i_con, 1) = cp2_cy(i_con, 1) - cp1_Cprf
            cp2_fz(i_con, 1) = pol_intPi.Vertice(i_con).y


        Next

        ' On face 0 only, vertices 1 to 4 are forced to lie cp1_Cprf inside the outline. Vertices
        ' 1 and 2 must have smaller x, and vertices 3 and 4 larger x. Vertices 1 and 4 must have
        ' lower z, and vertices 2 and 3 higher z.
        If cp2_fx(1, 0) >= cp2_cx(1, 0) Then
            cp2_fx(1, 0) = cp2_cx(1, 0) - cp1_Cprf
        End If
        If cp2_fz(1, 0) >= cp2_cz(1, 0) Then
            cp2_fz(1, 0) = cp2_cz(1, 0) - cp1_Cprf
        End If

        If cp2_fx(2, 0) >= cp2_cx(2, 0) Then
            cp2_fx(2, 0) = cp2_cx(2, 0) - cp1_Cprf
        End If
        If cp2_fz(2, 0) <= cp2_cz(2, 0) Then
            cp2_fz(2, 0) = cp2_cz(2, 0) + cp1_Cprf
        End If

        If cp2_fx(3, 0) <= cp2_cx(3, 0) Then
            cp2_fx(3, 0) = cp2_cx(3, 0) + cp1_Cprf
        End If
        If cp2_fz(3, 0) <= cp2_cz(3, 0) Then
            cp2_fz(3, 0) = cp2_cz(3, 0) + cp1_Cprf
        End If

        If cp2_fx(4, 0) <= cp2_cx(4, 0) Then
            cp2_fx(4, 0) = cp2_cx(4, 0) + cp1_Cprf
        End If
        If cp2_fz(4, 0) >= cp2_cz(4, 0) Then
            cp2_fz(4, 0) = cp2_cz(4, 0) - cp1_Cprf
        End If

        'COORDINATE DENTELLO
        '#####################################################################################################################################################################################################################################################################################################################################################################################################################################
        cpD_fx(0) = cp2_fx(1, 0)
        ' The key starts at inset vertex 1 but keeps the unshifted y of outline face 0.
        cpD_fy(0) = cp2_cy(1, 0)
        cpD_fz(0) = cp2_fz(1, 0)

        cpD_fx(1) = cpD_fx(0)
        cpD_fy(1) = cpD_fy(0)

        Dim punt_max_fx, punt_min_fx, punt_max_faz, punt_min_faz As Double

        punt_max_fx = cp2_fx(3, 0)
        punt_min_fx = cp2_fx(2, 0)

        punt_max_faz = cp2_fz(3, 0)
        punt_min_faz = cp2_fz(2, 0)

        ' Depth is measured from the inset bottom (cz(2)+Cprf), down by ESG1_dent_alt plus
        ' ESG1_dent_bas times the slope of the inset base from vertex 2 to 3. The base therefore
        ' needs a nonzero x width. For example, with a flat base, cz2=-1, Cprf=0.05 and alt=0.3, z
        ' = -1.25.
        cpD_fz(1) = cp2_cz(2, 0) + cp1_Cprf - (ESG1_dent_alt + ESG1_dent_bas * ((punt_min_faz - punt_max_faz) / (punt_min_fx - punt_max_fx)))

        ' The key width is ESG1_dent_bas less twice the cover; for example, bas=0.4 and Cprf=0.05
        ' put point 2 at x1-0.3.
        cpD_fx(2) = cpD_fx(1) - ESG1_dent_bas + cp1_Cprf + cp1_Cprf
        cpD_fy(2) = cpD_fy(0)
        cpD_fz(2) = cpD_fz(1)

        cpD_fx(3) = cpD_fx(2)
        cpD_fy(3) = cpD_fy(0)
        cpD_fz(3) = cpD_fz(0)


        ' Works on each contour of the last segment, with the contour count taken from its upper
        ' section.
        For i_con3 = 0 To se2_ncon(ESG1_elev_punSez_sup(ESG1_elev_conc_num - 1)) - 1
            poldb_prf = New MideVan.G3dPolilinea(se2_nver(ESG1_elev_punSez_sup(ESG1_elev_conc_num - 1), i_con3))
            For i_ver = 0 To poldb_prf.NumVertici - 1
                poldb_prf.Vertice(i_ver) = New MideVan.G3dPunto(cp1_cx(ESG1_elev_conc_num - 1, 0, i_con3, i_ver), cp1_cy(ESG1_elev_conc_num - 1, 0, i_con3, i_ver), cp1_cz(ESG1_elev_conc_num - 1, 0, i_con3, i_ver))
            Next

            poldb_prfi = New MideVan.G3dPolilinea(se2_nver(ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1), i_con3))
            For i_ver = 0 To poldb_prfi.NumVertici - 1
                poldb_prfi.Vertice(i_ver) = New MideVan.G3dPunto(cp1_cx(ESG1_elev_conc_num - 1, 1, i_con3, i_ver), cp1_cy(ESG1_elev_conc_num - 1, 1, i_con3, i_ver), cp1_cz(ESG1_elev_conc_num - 1, 1, i_con3, i_ver))
            Next

            'VERTICI TAGLIO 1F
            '-----------------
            Dim vn As MideVan.G3dVettore
            Dim ver, perno As MideVan.G3dPunto
            Dim vx, vy As MideVan.G3dVettore

            ' vx runs along the base from vertex 2 to vertex 3, and crossing it with the y axis
            ' gives a normal in the x-z plane. The plane therefore holds the base line and is
            ' parallel to y.
            vn = New MideVan.G3dVettore(0, 1, 0)
            polb_prf_faldaP = New MideVan.G3dPolilinea(poldb_prfi.NumVertici)

            For j = 0 To polb_prf_faldaP.NumVertici - 1
                perno = New MideVan.G3dPunto(cp2_cx(2, 0), 0, cp2_cz(2, 0))
                ver = New MideVan.G3dPunto(cp2_cx(3, 0), 0, cp2_cz(3, 0))
                Dim vppn As MideVan.G3dVettore = Nothing
                ' The direction runs from each lower vertex to the matching upper vertex; if
                ' building it throws, the vertical (0,0,1) is used instead.
                Try
                    vppn = New MideVan.G3dVettore(poldb_prfi.Vertice(j), poldb_prf.Vertice(j))
                Catch ex As Exception
                    vppn = New MideVan.G3dVettore(0, 0, 1)
                End Try

                vx = New MideVan.G3dVettore(perno, ver)
                vy = vx.ProdVett(vn)

                MideVan.G3d.IntersecaRettaPiano(poldb_prfi.Vertice(j), vppn, perno, vy, polb_prf_faldaP.Vertice(j))

                ' The results go into slot ESG1_elev_conc_num, one past the last real segment, so
                ' the cp1 arrays must have room for it. Face 1 holds the points projected onto the
                ' base plane, and face 0 copies the last segment's lower section.
                cp1_cx(ESG1_elev_conc_num, 1, i_con3, j) = polb_prf_faldaP.Vertice(j).x
                cp1_cy(ESG1_elev_conc_num, 1, i_con3, j) = polb_prf_faldaP.Vertice(j).y
                cp1_cz(ESG1_elev_conc_num, 1, i_con3, j) = polb_prf_faldaP.Vertice(j).z

                cp1_cx(ESG1_elev_conc_num, 0, i_con3, j) = cp1_cx(ESG1_elev_conc_num - 1, 1, i_con3, j)
                cp1_cy(ESG1_elev_conc_num, 0, i_con3, j) = cp1_cy(ESG1_elev_conc_num - 1, 1, i_con3, j)
                cp1_cz(ESG1_elev_conc_num, 0, i_con3, j) = cp1_cz(ESG1_elev_conc_num - 1, 1, i_con3, j)

            Next


            ' The vertex count of the extra slot comes from the lower section, which is the one
            ' projected.
            cp1_nv(ESG1_elev_conc_num, i_con3) = poldb_prfi.NumVertici
            For i_ver = 0 To cp1_nv(ESG1_elev_conc_num, i_con3) - 1
                Call CalcolaCopriferri(ESG1_elev_conc_num, i_con3, i_ver)
            Next

        Next


    End Sub

    'Calcola e Aggiorna poldb_prf_M_muro, poldb_prf_V_muro e poldb_prf_baseF (questi ultimi non includono i dentelli valle)
    Public Sub AggiornaTerrenoProfili()

        ' The False calls build profiles read by other code, and the True calls build the profiles
        ' that make up poldb_muro.
        poldb_prfM_muro = CalcolaPolilineaMuroFondMonte_(False, 0)
        poldb_prfV_muro = CalcolaPolilineaValle_(False)
        poldb_prf_baseF = New MideVan.G2dSegmento(New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)), New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)))

        poldb_prfMi_muro = CalcolaPolilineaMuroFondMonte_(True, 0)
        poldb_prfVi_muro = CalcolaPolilineaValle_(True)

        poldb_muro = New MideVan.G2dPoligono

        ' When there is a key, three corners are hung below the last uphill vertex, ESG1_dent_bas
        ' wide and ESG1_dent_alt deep. For example, (2,-1), bas 0.4 and alt 0.3 give (1.6,-1),
        ' (1.6,-1.3), (2,-1.3). The reversed uphill profile then starts at (2,-1) and closes the
        ' key.
        If ESG1_dent_si = True Then
            poldb_muro.Aggiungi(poldb_prfMi_muro.Vertice(poldb_prfMi_muro.NumVertici - 1).Traslato(-ESG1_dent_bas, 0))
            poldb_muro.Aggiungi(poldb_prfMi_muro.Vertice(poldb_prfMi_muro.NumVertici - 1).Traslato(-ESG1_dent_bas, -ESG1_dent_alt))
            poldb_muro.Aggiungi(poldb_prfMi_muro.Vertice(poldb_prfMi_muro.NumVertici - 1).Traslato(0, -ESG1_dent_alt))
        End If

        Dim i As Integer
        ' The uphill profile is added backwards so that its end meets the start of the downhill
        ' profile and the polygon stays one closed loop.
        For i = poldb_prfMi_muro.NumVertici - 1 To 0 Step -1
            poldb_muro.Aggiungi(poldb_prfMi_muro.Vertice(i))
        Next

        For i = 0 To poldb_prfVi_muro.NumVertici - 1
            poldb_muro.Aggiungi(poldb_prfVi_muro.Vertice(i))
        Next
        ' Joined profiles repeat their shared end points; points within 0.01 of the one before are
        ' dropped before the orientation is set.
        poldb_muro.EliminaVerticiConsecutiviUguali(0.01)
        poldb_muro.Antiorario = True

        SalvaPtAnc_V_n()
        SalvaPtAnc_M_n()

        ' Only the height of the first terrain point is kept from the stored data; its x is
        ' recomputed from that height.
        TRF1_prf_M_x(0) = CalcolaXprfM(TRF1_prf_M_z(0), 0)
        TRF1_prf_V_x(0) = CalcolaXprfV(TRF1_prf_V_z(0))

        poldb_prfM = New MideVan.G2dPolilinea(TRF1_prf_M_num)
        Dim i_v As Integer
        For i_v = 0 To poldb_prfM.NumVertici - 1
            poldb_prfM.Vertice(i_v) = New MideVan.G2dPunto(TRF1_prf_M_x(i_v), TRF1_prf_M_z(i_v))
        Next

        poldb_prfV = New MideVan.G2dPolilinea(TRF1_prf_V_num)
        For i_v = 0 To poldb_prfV.NumVertici - 1
            poldb_prfV.Vertice(i_v) = New MideVan.G2dPunto(TRF1_prf_V_x(i_v), TRF1_prf_V_z(i_v))
        Next

        ' Runs after every profile and poldb_muro have been rebuilt.
        AggiornaTerrenoFaldaPoligoni()

    End Sub


End Module

Partial Module Module1

    ''' <summary>
    ''' Contorno della fondazione in 7 vertici: 0 piede del fusto a monte, 1 estremo della
    ''' mensola di monte in testa, 2 e 3 estremi della base (monte e valle), 4 estremo della
    ''' mensola di valle in testa, 5 testa della mensola di valle al fusto, 6 piede del fusto a
    ''' valle. Mensola di monte g, spessore c, larghezza totale ls del tipo di fondazione in uso.
    ''' </summary>
    Public Function PoligonoFond() As G2dPunto()
        Dim p(6) As G2dPunto
        ' With no segments, the seven slots are returned unset.
        If ESG1_elev_conc_num < 1 Then Return p
        Dim icon As Integer = ESG1_elev_conc_num - 1
        Dim xmon, xval, zsup, zinf As Double
        ' The extremes come from the lower section (index 1) of the last segment, which stands on
        ' the foundation.
        co3_estremi_x(icon, 1, 0, xmon, xval)
        co3_estremi_z(icon, zsup, zinf)
        Dim ls, g, c As Double
        ' Types 1 and 2 choose their own parameter sets; every other value falls back to set 0.
        Select Case ESG1_mensF_tipo
            Case 1
                ls = ESG1_mensF_1_ls : g = ESG1_mensF_1_g : c = ESG1_mensF_1_c
            Case 2
                ls = ESG1_mensF_2_ls : g = ESG1_mensF_2_g : c = ESG1_mensF_2_c
            Case Else
                ls = ESG1_mensF_0_ls : g = ESG1_mensF_0_g : c = ESG1_mensF_0_c
        End Select
        ' For example, xmon=2, g=1.5 and ls=4 give xm=3.5 and xv=-0.5, and with zinf=0 and c=0.6
        ' the base runs from (3.5,-0.6) to (-0.5,-0.6).
        Dim xm As Double = xmon + g
        Dim xv As Double = xm - ls
        p(0) = New G2dPunto(xmon, zinf)
        p(1) = New G2dPunto(xm, zinf)
        p(2) = New G2dPunto(xm, zinf - c)
        p(3) = New G2dPunto(xv, zinf - c)
        p(4) = New G2dPunto(xv, zinf)
        p(5) = New G2dPunto(xval, zinf)
        ' Vertices 5 and 6 get the same point, so callers that read seven vertices still find
        ' them.
        p(6) = New G2dPunto(xval, zinf)
        Return p
    End Function

End Module
