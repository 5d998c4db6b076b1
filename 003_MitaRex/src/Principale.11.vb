' Builds and updates the 3D scene of the form's drawing control. A full rebuild clears the scene,
' sets the text scale and lights, makes sure the needed 3D models and the legend and chart
' textures are registered, and then adds one element list per layer that an OpzDisegno3D enables.
' It ends by sorting the scene and recomputing its extents. Smaller methods redraw a single layer:
' they delete the elements whose tag matches a layer marker and add them again from the current
' options. Temporary highlight elements all carry the marker |vid=temporaneo|, so one call removes
' them together. All drawing goes through c_dirx_3d and the Disegni helpers, which read from g_db,
' g_ri and g_dp.
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Cad"

    ''' <summary>
    ''' Full rebuild. When ott is True the camera is reset to the assonometric standard view after
    ''' the scene is measured; otherwise the current view is kept. The order matters: clearing comes
    ''' first so that nothing from the previous drawing survives beyond what the note below lists,
    ''' and sorting and measuring come last so they cover every group added in between.
    ''' </summary>
    Friend Sub CtrDisegnaCad3D(ott As Boolean, od As OpzDisegno3D)

        'dopo aver chiamato lo svuotamento della scena, il modello stone e  l'immagine no_image sono ancora utilizzabili, tutti gli altri modelli e immagini no
        ' gli elementi grafici che hanno immagini (sole/luna, rosa dei venti, legende traiettorie/versante/piano/spezzata)
        ' non sono cancellati dallo svuotamento della scena perchè necessitano delle immagini

        c_dirx_3d.XnaScenaSvuota()
        c_dirx_3d.XnaOpzioniDisegno.ScalaTesti = od.ScalaTesti
        ' Lights depend only on od and the g_dp colours, so they can be set before any element
        ' exists.
        CtrDisegnaCad3DImpostaLuci(od)

        Dim stmp As String

        ' Each model is taken from resources only when its key is missing. SalvaModello writes it
        ' under DirCustom\is_m3d and returns the file path, which XnaModFileObj then loads under
        ' that key. The existence check avoids writing and loading the same model twice.
        If Not c_dirx_3d.XnaModelloEsiste("stone") Then
            stmp = Risorse.SalvaModello(Risorse.NomeModello.un_missile, g_dp.DirCustom & "\is_m3d")
            c_dirx_3d.XnaModelloAggiungi("stone", New XnaModFileObj(stmp))
        End If

        If Not c_dirx_3d.XnaModelloEsiste("stone1") Then
            stmp = Risorse.SalvaModello(Risorse.NomeModello.un_missile_1, g_dp.DirCustom & "\is_m3d")
            c_dirx_3d.XnaModelloAggiungi("stone1", New XnaModFileObj(stmp))
        End If

        If Not c_dirx_3d.XnaModelloEsiste("stone2") Then
            stmp = Risorse.SalvaModello(Risorse.NomeModello.un_missile_2, g_dp.DirCustom & "\is_m3d")
            c_dirx_3d.XnaModelloAggiungi("stone2", New XnaModFileObj(stmp))
        End If

        If Not c_dirx_3d.XnaModelloEsiste("stone3") Then
            stmp = Risorse.SalvaModello(Risorse.NomeModello.un_missile_3, g_dp.DirCustom & "\is_m3d")
            c_dirx_3d.XnaModelloAggiungi("stone3", New XnaModFileObj(stmp))
        End If

        If Not c_dirx_3d.XnaModelloEsiste("flag") Then
            stmp = Risorse.SalvaModello(Risorse.NomeModello.un_flag, g_dp.DirCustom & "\is_m3d")
            c_dirx_3d.XnaModelloAggiungi("flag", New XnaModFileObj(stmp))
        End If

        ' Extra models are added only when the local weekday is Saturday. On one specific day and
        ' month the two keys trex and trix are added, and on every other Saturday the single key
        ' dado. On other weekdays this method adds none of the three.
        Dim dtn As DateTime = DateTime.Now
        If dtn.DayOfWeek = DayOfWeek.Saturday Then

            ' se la data è l'1 aprile

            If dtn.Month = 4 AndAlso dtn.Day = 1 Then
                If Not c_dirx_3d.XnaModelloEsiste("trex") Then
                    stmp = Risorse.SalvaModello(Risorse.NomeModello.un_dinosaurus, g_dp.DirCustom & "\is_m3d")
                    c_dirx_3d.XnaModelloAggiungi("trex", New XnaModFileObj(stmp))
                End If
                If Not c_dirx_3d.XnaModelloEsiste("trix") Then
                    stmp = Risorse.SalvaModello(Risorse.NomeModello.un_dinosaurus2, g_dp.DirCustom & "\is_m3d")
                    c_dirx_3d.XnaModelloAggiungi("trix", New XnaModFileObj(stmp))
                End If
            Else

                If Not c_dirx_3d.XnaModelloEsiste("dado") Then
                    stmp = Risorse.SalvaModello(Risorse.NomeModello.un_dado, g_dp.DirCustom & "\is_m3d")
                    c_dirx_3d.XnaModelloAggiungi("dado", New XnaModFileObj(stmp))
                End If
            End If
        End If

        ' Textures are cleared and registered again on every rebuild, so the stored set follows
        ' the current results. Each texture is added only when its esiste check is True, and its
        ' key comes from the paired nome function.
        c_dirx_3d.XnaTexture2dSvuota()

        Dim nome As String
        ' When cm2_da is Nothing this whole block is skipped, and the texture store stays empty
        ' after the clear above. Each sub-block is likewise skipped when its own data object is
        ' Nothing.
        If g_ri.cm2_da IsNot Nothing Then

            If g_ri.cm2_da.DatiTriangoli IsNot Nothing Then

                If (g_ri.ve3_esiste_immagine_legenda_(ColoreTriangoli.Energia)) Then
                    nome = g_ri.ve3_nome_immagine_legenda_(ColoreTriangoli.Energia)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ve2_img_nf_letr)
                End If
                If (g_ri.ve3_esiste_immagine_legenda_(ColoreTriangoli.Velocita)) Then
                    nome = g_ri.ve3_nome_immagine_legenda_(ColoreTriangoli.Velocita)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ve2_img_nf_lvel)
                End If
                If (g_ri.ve3_esiste_immagine_legenda_(ColoreTriangoli.Altezza)) Then
                    nome = g_ri.ve3_nome_immagine_legenda_(ColoreTriangoli.Altezza)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ve2_img_nf_lhpr)
                End If
                If (g_ri.ve3_esiste_immagine_legenda_(ColoreTriangoli.MassiTransitati)) Then
                    nome = g_ri.ve3_nome_immagine_legenda_(ColoreTriangoli.MassiTransitati)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ve2_img_nf_lmim)
                End If
                If (g_ri.ve3_esiste_immagine_legenda_(ColoreTriangoli.MassiFermi)) Then
                    nome = g_ri.ve3_nome_immagine_legenda_(ColoreTriangoli.MassiFermi)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ve2_img_nf_lmfe)
                End If

                ' These are the same five legend kinds as the ve3/ve2 group above, read from the
                ' il3/il2 members instead.
                If (g_ri.il3_esiste_immagine_legenda_(ColoreTriangoli.Energia)) Then
                    nome = g_ri.il3_nome_immagine_legenda_(ColoreTriangoli.Energia)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.il2_img_nf_letr)
                End If
                If (g_ri.il3_esiste_immagine_legenda_(ColoreTriangoli.Velocita)) Then
                    nome = g_ri.il3_nome_immagine_legenda_(ColoreTriangoli.Velocita)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.il2_img_nf_lvel)
                End If
                If (g_ri.il3_esiste_immagine_legenda_(ColoreTriangoli.Altezza)) Then
                    nome = g_ri.il3_nome_immagine_legenda_(ColoreTriangoli.Altezza)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.il2_img_nf_lhpr)
                End If
                If (g_ri.il3_esiste_immagine_legenda_(ColoreTriangoli.MassiTransitati)) Then
                    nome = g_ri.il3_nome_immagine_legenda_(ColoreTriangoli.MassiTransitati)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.il2_img_nf_lmim)
                End If
                If (g_ri.il3_esiste_immagine_legenda_(ColoreTriangoli.MassiFermi)) Then
                    nome = g_ri.il3_nome_immagine_legenda_(ColoreTriangoli.MassiFermi)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.il2_img_nf_lmfe)
                End If

            End If

            If g_ri.cm2_da.DatiTraiettorie IsNot Nothing Then

                ' The Boolean argument selects one of two legend variants. False maps to index 0
                ' and True to index 1 of each tr2 image array. TipoMoto is registered only for
                ' False and uses a single image, not an array.
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.Energia, False)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.Energia, False)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_letr(0))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.Velocita, False)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.Velocita, False)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_lvel(0))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.DistanzaOrigine, False)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.DistanzaOrigine, False)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_ldor(0))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.Energia, True)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.Energia, True)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_letr(1))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.Velocita, True)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.Velocita, True)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_lvel(1))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.DistanzaOrigine, True)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.DistanzaOrigine, True)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_ldor(1))
                End If
                If (g_ri.tr3_esiste_immagine_legenda_(ColoreTraiettorie.TipoMoto, False)) Then
                    nome = g_ri.tr3_nome_immagine_legenda_(ColoreTraiettorie.TipoMoto, False)
                    c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.tr2_img_nf_tmot)
                End If

            End If

            If g_ri.cm2_da.DatiBarriere IsNot Nothing Then
                ' One texture is added per barrier and per quantity (energy, velocity, height).
                ' With NumeroBarriere = 0 the loop body never runs. The index i is shared by the
                ' ba3 checks and the ba2 image arrays, so those arrays need at least
                ' NumeroBarriere entries or indexing fails.
                For i As Integer = 0 To g_ri.cm2_da.DatiBarriere.NumeroBarriere - 1
                    If (g_ri.ba3_esiste_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Energia)) Then
                        nome = g_ri.ba3_nome_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Energia)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ba2_img_nf_etr(i))
                    End If
                    If (g_ri.ba3_esiste_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Velocita)) Then
                        nome = g_ri.ba3_nome_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Velocita)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ba2_img_nf_vtr(i))
                    End If
                    If (g_ri.ba3_esiste_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Altezza)) Then
                        nome = g_ri.ba3_nome_immagine_modulo_(i, GeoCadutaMassi3D.DatiMoto.Altezza)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.ba2_img_nf_him(i))
                    End If
                Next
            End If

            If g_ri.cm2_da.DatiSezioni IsNot Nothing Then
                ' This follows the same pattern per section: NumeroSezioni bounds the loop, and
                ' the sc2 arrays are indexed with the same i as the sc3 checks.
                For i As Integer = 0 To g_ri.cm2_da.DatiSezioni.NumeroSezioni - 1
                    If (g_ri.sc3_esiste_immagine_(i, GeoCadutaMassi3D.DatiMoto.Energia)) Then
                        nome = g_ri.sc3_nome_immagine_(i, GeoCadutaMassi3D.DatiMoto.Energia)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.sc2_img_nf_etr(i))
                    End If
                    If (g_ri.sc3_esiste_immagine_(i, GeoCadutaMassi3D.DatiMoto.Velocita)) Then
                        nome = g_ri.sc3_nome_immagine_(i, GeoCadutaMassi3D.DatiMoto.Velocita)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.sc2_img_nf_vtr(i))
                    End If
                    If (g_ri.sc3_esiste_immagine_(i, GeoCadutaMassi3D.DatiMoto.Altezza)) Then
                        nome = g_ri.sc3_nome_immagine_(i, GeoCadutaMassi3D.DatiMoto.Altezza)
                        c_dirx_3d.XnaTexture2dAggiungi(nome, g_ri.sc2_img_nf_him(i))
                    End If
                Next

            End If
        End If

        Dim imn, imx As Double
        imn = 0
        imx = 0

        ' imn and imx start at 0, so if the call leaves them unchanged the range is 0 and eleval
        ' falls back to its floor of 100.
        g_db.ve3_z_minmax(imn, imx)
        ' eleval is 20% of the elevation range with a floor of 100. A range of 300 gives max(60,
        ' 100) = 100, and a range of 1000 gives 200.
        Dim eleval As Double = Math.Max(0.2 * (imx - imn), 100)


        ' Each layer gets its own list, which is pushed with XnaScenaAggiungi before the next list
        ' is created. Groups enter the scene in this fixed order: slope, quotes, isoipse, distacco
        ' zones, barriere, rilevati, boe, sezioni, traiettorie, and then the selection plane,
        ' polyline and cylinder.
        Dim ecs As New List(Of XnaElemento)

        ' The result mode takes priority over the plain slope style. od.Versante and the sfumato,
        ' bordi and light options for the slope apply only when no results are drawn.
        Select Case od.RisultatiVersante

            Case DisegnoRisultatiVersante.RisultatiTri
                ' Result triangles are raised by eleval only when od.ElevazioneTriangoli is True;
                ' otherwise 0 is passed.
                Disegni.d3D_versante_risultati_tri(g_db, g_ri, ecs, od.ColoreTriangoli, od.VersanteTrasparente, If(od.ElevazioneTriangoli, eleval, 0))

            ' In iso mode the slope base uses colour ParColor(28) with fixed flags instead of the
            ' user's slope options. The isoipse call always receives eleval, unlike the triangle
            ' mode.
            Case DisegnoRisultatiVersante.RisultatiIso

                ' disegno il versante
                Disegni.d3D_versante_dati_monocromatico(g_db, ecs, g_dp.ParGlo(0).ParColor(28), True, False, False, False)
                ' disegno le isoipse
                Disegni.d3D_versante_risultati_iso(g_db, g_ri, ecs, od.ColoreTriangoli, od.VersanteTrasparente, eleval)

            ' Any other value, including SenzaRisultati, draws the input slope in one of three
            ' styles. The final Else also catches any Versante value besides the two tested.
            Case Else ' DisegnoRisultatiVersante.SenzaRisultati

                If od.Versante = DisegnoVersante.TipoTerreno Then

                    Disegni.d3D_versante_dati_tipoterreno(g_db, ecs, od.VersanteSfumato, od.VersanteBordi, od.VersanteTrasparente, od.LuciPerVersante)

                ElseIf od.Versante = DisegnoVersante.PerQuota Then

                    Disegni.d3D_versante_dati_perquota(g_db, ecs, od.VersanteSfumato, od.VersanteBordi, od.VersanteTrasparente, od.LuciPerVersante)

                Else ' DisegnoVersante.ModuloPrincipale

                    Disegni.d3D_versante_dati_monocromatico(g_db, ecs, g_dp.ParGlo(0).ParColor(0), od.VersanteSfumato, od.VersanteBordi, od.VersanteTrasparente, od.LuciPerVersante)

                End If

        End Select

        c_dirx_3d.XnaScenaAggiungi(ecs)


        ecs = New List(Of XnaElemento)
        ' Quotes and axes are added on every rebuild. Whether profile ends, profile quotes and
        ' global axes appear is left to the flags passed to the helper.
        Disegni.d3D_quote_versante(g_db, ecs, od.EstremiProfilo, od.QuoteProfilo, od.AssiGlobali)

        c_dirx_3d.XnaScenaAggiungi(ecs)


        If (od.Isoipse) Then

            ecs = New List(Of XnaElemento)
            Disegni.d3D_isoipse(g_db, ecs, od.IsoipseTesto)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' zone di distacco
        If (od.Distacco) Then
            ecs = New List(Of XnaElemento)

            ' Inactive elements are passed through as od.EleDisattivi, so the helper decides
            ' whether disabled zones are shown.
            Disegni.d3D_zone(g_db, ecs, od.EleDisattivi, od.VelocitaIniziale, od.DistaccoTesto)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' barriere
        If (od.Barriere) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_barriere(g_db, g_ri, ecs, od.EleDisattivi, od.BarriereTrasparenti, od.LuciPerBarriere, od.BarriereTesto, od.BarriereGrafico)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' rilevati
        If (od.Rilevati) Then
            ecs = New List(Of XnaElemento)

            ' The last argument is fixed to False here and in the single-layer redraw below, so
            ' both paths draw rilevati the same way.
            Disegni.d3D_rilevati(g_db, g_ri, ecs, od.RilevatiTrasparenti, od.LuciPerRilevati, False)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' boe (massi che si trovano sul versante al tempo zero)
        If (od.Ometti) Then
            ' massi dichiarati
            ecs = New List(Of XnaElemento)

            Disegni.d3D_boe(g_db, ecs)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' sezioni
        If (od.Sezioni) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_sezioni(g_db, g_ri, ecs, od.SezioniTrasparenti, od.LuciPerSezioni, od.SezioniTesto, od.SezioniGrafico)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' traiettorie
        If (od.Traiettorie) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_traiettorie(g_db, g_ri, ecs, od.ColoreTraiettorie, od.ScalaTraiettorieMaxTot)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' The three selection shapes are independent, so more than one can be drawn at once. All
        ' of them share od.LuciPerSelezioni.
        If (od.PianoSelezione) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_piano2d(g_db, ecs, od.LuciPerSelezioni)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        If (od.SpezzataSelezione) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_spezzata2d(g_db, ecs, od.LuciPerSelezioni)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        If (od.CilindroSelezione) Then
            ecs = New List(Of XnaElemento)

            Disegni.d3D_cilindro2d(g_db, ecs, od.LuciPerSelezioni)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If

        ' Sorting and measuring run once, after all groups. Methods that add elements later, such
        ' as the single-layer redraws, the animated masses and the Temp highlights, do not call
        ' them again.
        c_dirx_3d.XnaScenaOrdinaElementi()
        c_dirx_3d.XnaScenaCalcolaDimensioni()
        ' m_DisattivaEvento is True only while CtrAggiornaOpzDis runs, after the view has been
        ' optimized, and it is reset to False right after.
        If ott Then
            c_dirx_3d.XnaVistaOttimizza(XnaBase.VistaStandard.Assonometrica)
            m_DisattivaEvento = True
            CtrAggiornaOpzDis()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Sets the ambient light and three directional lights from the coefficients in od and the
    ''' colours ParColor(8) to ParColor(11). Default lights are switched off so these settings take
    ''' their place. A coefficient of 0 or less turns a directional light off, or makes the ambient
    ''' light black.
    ''' </summary>
    Private Sub CtrDisegnaCad3DImpostaLuci(od As OpzDisegno3D)
        c_dirx_3d.XnaLuci.AttivaLuci = True
        c_dirx_3d.XnaLuci.UsaLuciPredefinite = False

        If od.CoefLuceAmbientale > 0.0 Then
            Dim vamb As New Microsoft.Xna.Framework.Vector3(g_dp.ParGlo(0).ParColor(8).R, g_dp.ParGlo(0).ParColor(8).G, g_dp.ParGlo(0).ParColor(8).B)
            ' The colour bytes are scaled to 0..1 and then multiplied by the coefficient. With R =
            ' 200 and a coefficient of 0.5, red becomes 200 / 255 × 0.5 ≈ 0.39.
            vamb = vamb / 255.0F
            vamb = vamb * od.CoefLuceAmbientale
            c_dirx_3d.XnaLuci.LuceAmbiente = New Microsoft.Xna.Framework.Color(vamb)
        Else
            c_dirx_3d.XnaLuci.LuceAmbiente = Microsoft.Xna.Framework.Color.Black
        End If

        If od.CoefLuceFrontale > 0.0 Then
            ' fronte e retro uniti
            Dim vfro As New Microsoft.Xna.Framework.Vector3(g_dp.ParGlo(0).ParColor(9).R, g_dp.ParGlo(0).ParColor(9).G, g_dp.ParGlo(0).ParColor(9).B)
            vfro = vfro / 255.0F
            vfro = vfro * od.CoefLuceFrontale
            c_dirx_3d.XnaLuci.LuceDirezionale0.Attiva = True
            c_dirx_3d.XnaLuci.LuceDirezionale0.Diffusa = New XnaBase.ColoreCangiante(New Microsoft.Xna.Framework.Color(vfro))
            ' The three directional lights follow the camera on distinct axes: light 0 on X, light
            ' 1 on Y and light 2 on Z. Each is set bidirectional, matching the "uniti" notes.
            c_dirx_3d.XnaLuci.LuceDirezionale0.SeguiCamera = XnaBase.AsseCamera.BidirezioneX
        Else
            c_dirx_3d.XnaLuci.LuceDirezionale0.Attiva = False
        End If

        If od.CoefLuceVerticale > 0.0 Then
            ' alto e basso uniti
            Dim vver As New Microsoft.Xna.Framework.Vector3(g_dp.ParGlo(0).ParColor(10).R, g_dp.ParGlo(0).ParColor(10).G, g_dp.ParGlo(0).ParColor(10).B)
            vver = vver / 255.0F
            vver = vver * od.CoefLuceVerticale
            c_dirx_3d.XnaLuci.LuceDirezionale1.Attiva = True
            c_dirx_3d.XnaLuci.LuceDirezionale1.Diffusa = New XnaBase.ColoreCangiante(New Microsoft.Xna.Framework.Color(vver))
            c_dirx_3d.XnaLuci.LuceDirezionale1.SeguiCamera = XnaBase.AsseCamera.BidirezioneY
        Else
            c_dirx_3d.XnaLuci.LuceDirezionale1.Attiva = False
        End If

        If (od.CoefLuceLaterale > 0.0) Then
            ' sinistra e destra uniti
            Dim vlat As New Microsoft.Xna.Framework.Vector3(g_dp.ParGlo(0).ParColor(11).R, g_dp.ParGlo(0).ParColor(11).G, g_dp.ParGlo(0).ParColor(11).B)
            vlat = vlat / 255.0F
            vlat = vlat * od.CoefLuceLaterale
            c_dirx_3d.XnaLuci.LuceDirezionale2.Attiva = True
            c_dirx_3d.XnaLuci.LuceDirezionale2.Diffusa = New XnaBase.ColoreCangiante(New Microsoft.Xna.Framework.Color(vlat))
            c_dirx_3d.XnaLuci.LuceDirezionale2.SeguiCamera = XnaBase.AsseCamera.BidirezioneZ
        Else
            c_dirx_3d.XnaLuci.LuceDirezionale2.Attiva = False
        End If

        ' Fog is applied whatever the light coefficients are, including when every light is off.
        c_dirx_3d.XnaLuci.AttivaNebbia = od.NebbiaAttiva
        c_dirx_3d.XnaLuci.DistanzaNebbia = od.NebbiaCoefficiente

    End Sub

    ''' <summary>
    ''' Adds the animated trajectory elements, passing AddressOf tempo to the helper as a callback.
    ''' Like the other late additions, it does not sort the scene or recompute its extents.
    ''' </summary>
    Private Sub CtrDisegnaCad3DAggiungiMassiAnimati(od As OpzDisegno3D)
        Dim elea As New List(Of XnaElemento)

        Disegni.d3D_traiettorie_ani(g_db, g_ri, elea, od.ColoreTraiettorie, od.TraiettorieTesto, AddressOf tempo)

        c_dirx_3d.XnaScenaAggiungi(elea)

    End Sub

    ''' <summary>
    ''' Removes the scene elements for which FiltroElementiPerStringa returns True. The lambda
    ''' captures s, so the same marker is tested against each element.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DCancella(s As String)
        Dim filtro = Function(el As XnaElemento) FiltroElementiPerStringa(el, s)
        c_dirx_3d.XnaScenaElimina(filtro)
    End Sub

    ''' <summary>
    ''' This is the redraw pattern shared with the next three methods. Options are read fresh from
    ''' CtrOpzDisegno3d, the layer's elements are deleted by marker, and they are drawn again only
    ''' if the layer is still enabled. Turning a layer off therefore leaves it removed.
    ''' </summary>
    Private Sub CtrDisegnaCad3DRidisegnaZoneDistacco()
        Dim od As OpzDisegno3D = CtrOpzDisegno3d()

        ' Only elements whose tag matches this marker are removed. Elements tagged differently
        ' would stay in the scene beside the new ones.
        CtrDisegnaCad3DCancella("|pid=distacco|")

        ' zone di distacco
        If (od.Distacco) Then

            Dim ecs As New List(Of XnaElemento) ' devo ridisegnarmele tutte perchè alcune si sono fuse

            Disegni.d3D_zone(g_db, ecs, od.EleDisattivi, od.VelocitaIniziale, od.DistaccoTesto)

            c_dirx_3d.XnaScenaAggiungi(ecs)
        End If
    End Sub

    Private Sub CtrDisegnaCad3DRidisegnaBarriere()

        Dim od As OpzDisegno3D = CtrOpzDisegno3d()

        ' This marker matches the pid=barriera part that CtrDisegnaCad3DTempBarriera also writes
        ' into its tags. Barrier highlights can therefore be removed here as well.
        CtrDisegnaCad3DCancella("|pid=barriera|")

        ' barriere
        If (od.Barriere) Then
            Dim ecs As New List(Of XnaElemento)

            Disegni.d3D_barriere(g_db, g_ri, ecs, od.EleDisattivi, od.BarriereTrasparenti, od.LuciPerBarriere, od.BarriereTesto, od.BarriereGrafico)

            c_dirx_3d.XnaScenaAggiungi(ecs)

        End If

    End Sub

    Private Sub CtrDisegnaCad3DRidisegnaRilevati()

        Dim od As OpzDisegno3D = CtrOpzDisegno3d()

        CtrDisegnaCad3DCancella("|pid=rilevato|")

        ' rilevati
        If (od.Rilevati) Then
            Dim ecs As New List(Of XnaElemento)

            Disegni.d3D_rilevati(g_db, g_ri, ecs, od.RilevatiTrasparenti, od.LuciPerRilevati, False)

            c_dirx_3d.XnaScenaAggiungi(ecs)

        End If

    End Sub

    Private Sub CtrDisegnaCad3DRidisegnaSezioni()

        Dim od As OpzDisegno3D = CtrOpzDisegno3d()

        ' As with barriere, the pid=sezione part also appears in the tags of
        ' CtrDisegnaCad3DTempSezione.
        CtrDisegnaCad3DCancella("|pid=sezione|")

        ' sezioni
        If (od.Sezioni) Then
            Dim ecs As New List(Of XnaElemento)

            Disegni.d3D_sezioni(g_db, g_ri, ecs, od.SezioniTrasparenti, od.LuciPerSezioni, od.SezioniTesto, od.SezioniGrafico)

            c_dirx_3d.XnaScenaAggiungi(ecs)

        End If

    End Sub

    ''' <summary>
    ''' Every tag built by the Temp methods below starts with |vid=temporaneo|, so this one call
    ''' removes all highlights at once.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempCancella()
        CtrDisegnaCad3DCancella("|vid=temporaneo|")
    End Sub

    ''' <summary>
    ''' Highlights trajectory itr. Its index is written into the tag as sn, and the geometry comes
    ''' from g_ri rather than g_db.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempTraiettoria(itr As Integer)
        Dim eci As New List(Of XnaElemento)

        Disegni.d3D_traiettoria_evi(itr, String.Format("|vid=temporaneo|pid=traiettoria|sn={0}|", itr), g_ri, eci)

        c_dirx_3d.XnaScenaAggiungi(eci)
    End Sub

    ''' <summary>
    ''' Highlights point ipt of barrier ibr. The tag carries both indices, as sn and pn.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempBarriera(ibr As Integer, ipt As Integer)
        Dim eci As New List(Of XnaElemento)

        Disegni.d3D_barriera_evi(ibr, ipt, String.Format("|vid=temporaneo|pid=barriera|sn={0}|pn={1}|", ibr, ipt), g_db, eci)

        c_dirx_3d.XnaScenaAggiungi(eci)
    End Sub

    ''' <summary>
    ''' Highlights section isz, with its index written into the tag as sn.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempSezione(isz As Integer)
        Dim eci As New List(Of XnaElemento)

        Disegni.d3D_sezione_evi(isz, String.Format("|vid=temporaneo|pid=sezione|sn={0}|", isz), g_db, eci)

        c_dirx_3d.XnaScenaAggiungi(eci)
    End Sub

    ''' <summary>
    ''' Draws the point being edited in m_of_pu3 and, if ptmp has a value, a second point. Nothing
    ''' is drawn when the form object is missing or has an empty FunzioneForm. Both points carry the
    ''' same tag, so they are removed together.
    ''' </summary>
    Friend Sub CtrDisegnaCad3DTempPu3(ptmp As G3dPunto?)
        If m_of_pu3 Is Nothing Then Return
        If String.IsNullOrEmpty(m_of_pu3.FunzioneForm) Then Return

        Dim eci As New List(Of XnaElemento)

        Dim ptx As New G3dPunto(m_of_pu3.PuntoX, m_of_pu3.PuntoY, m_of_pu3.PuntoZ)
        ' m_of_pu3.PuntoZ è già comprensivo dello shift di q
        ' ora aggiungo lo shift di delta z
        If m_of_pu3.DeltaZAttivo Then ptx.z += m_of_pu3.DeltaZ

        ' The drawn z includes DeltaZ only when it is active. For example, PuntoZ 120 with DeltaZ
        ' 5 gives 125, while with DeltaZ inactive z stays 120.
        Disegni.d3d_punto_evi(ptx, "|vid=temporaneo|pid=punto|sn=0|", eci)
        If ptmp.HasValue Then Disegni.d3d_punto_evi(ptmp.Value, "|vid=temporaneo|pid=punto|sn=0|", eci)

        c_dirx_3d.XnaScenaAggiungi(eci)
    End Sub

#End Region

End Class
