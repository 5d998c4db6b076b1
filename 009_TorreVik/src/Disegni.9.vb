' Draws the results of two structural and geotechnical analyses onto an ICadDisegno, using only
' the drawing's style table and its entity methods. DisegnaStabilitaPendio draws a slope stability
' model from a GeoStabilitaPendioStrisce and its DatiAnalisi: layer and water-table polygons, the
' grid of circle centres, the strip subdivision, and, for one chosen limit-equilibrium method,
' every analysed slip surface coloured against the minimum safety factor, with a legend.
' DisegnaSollecitazioni_elv_Nor draws the normal force of one load case as a filled diagram
' against elevation, read from the global RIS_ arrays. Neither routine keeps state between calls.
' They share only global parameters such as g_dp, the normative settings and the language code
' passed to lin_txt_.
Option Strict Off
Option Explicit On

Imports System
Imports System.Math
Imports MideVan
Imports MideVan.Geo

Partial Module Disegni

    ''' <summary>
    ''' Each Boolean switch adds one independent group of entities: dpolor the layer polygons,
    ''' dfalor the water tables, dsupor the centre grid and dsud the strip subdivision. A
    ''' non-Nessuno mcp adds the slip surfaces and the legend for that method. icas selects the load
    ''' case whose type decides which factor divides the safety factors. lc selects the language of
    ''' the fallback legend text.
    ''' </summary>
    Public Sub DisegnaStabilitaPendio(ByVal dis As ICadDisegno, ByVal icas As Integer, ByVal dsp As GeoStabilitaPendioStrisce, ByVal dap As GeoStabilitaPendioStrisce.DatiAnalisi, ByVal dpolor As Boolean, ByVal dfalor As Boolean, ByVal dsupor As Boolean, ByVal dsud As Boolean, ByVal mcp As MCalPendioEquLimite, ByVal lc As String)
        Dim i As Integer
        Dim j As Integer
        Dim pp As G2dPunto
        Dim k As Integer
        Dim l As Integer
        Dim pc As G2dPunto
        Dim i_mia As Integer
        Dim i_max As Integer
        Dim fsmin As Double
        Dim fsmax As Double

        Dim stt_var As CadStile
        Dim stt_sol_cal As CadStile
        Dim stt_fal As CadStile
        Dim stt_dat As CadStileTesto

        Dim stt_roz As CadStileTratto


        ' This unnamed, boxed text style takes its size from a global parameter. It is added again
        ' on every call, unlike the named styles below.
        Dim stt_txt As CadStileTesto = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        stt_txt.UsaSfondo = True
        stt_txt.UsaBordo = True
        stt_txt.TrattoBordo.Spessore = 0.01
        stt_txt.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        stt_txt.RiempimentoBordo.Colore = Color.Black
        stt_txt.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stt_txt.RiempimentoSfondo.Colore = Color.WhiteSmoke

        ' Each named style is looked up first and only created when missing. Repeated calls on the
        ' same drawing therefore reuse one style per name instead of piling up duplicates, and a
        ' style that already exists keeps its stored settings.
        stt_roz = Nothing
        If dis.Stili.ContieneStileTratto("PendioTrattoBase") = True Then
            stt_roz = dis.Stili.StileTratto("PendioTrattoBase")
        Else
            stt_roz = dis.Stili.AggiungiStileTratto("PendioTrattoBase", 0.1, False)
            stt_roz.DimensioniStile = Cad.DimensioniStile.PercentualeVista
            stt_roz.UsaRiempimento = False
        End If

        stt_var = Nothing
        If dis.Stili.ContieneStileRetino("PendioRetinoPolPari") = True Then
            stt_var = dis.Stili.StileRetino("PendioRetinoPolPari")
        Else
            stt_var = dis.Stili.AggiungiStileRetino("PendioRetinoPolPari", False)
            stt_var.DimensioniStile = Cad.DimensioniStile.PercentualeVista
            DirectCast(stt_var, CadStileRetino).UsaRiempimento = True
            DirectCast(stt_var, CadStileRetino).Riempimento.Tipo = CadDatiTinta.TipoRetino.StileMotivoColore
            DirectCast(stt_var, CadStileRetino).Riempimento.MotivoStile = CadDatiTinta.StileMotivo.OrizzontaleLinea
            DirectCast(stt_var, CadStileRetino).Riempimento.MotivoColore = Color.LightSeaGreen
        End If

        stt_sol_cal = Nothing
        If dis.Stili.ContieneStileRetino("PendioRetinoPolDispari") = True Then
            stt_sol_cal = dis.Stili.StileRetino("PendioRetinoPolDispari")
        Else
            stt_sol_cal = dis.Stili.AggiungiStileRetino("PendioRetinoPolDispari", False)
            stt_sol_cal.DimensioniStile = Cad.DimensioniStile.PercentualeVista
            DirectCast(stt_sol_cal, CadStileRetino).UsaRiempimento = True
            DirectCast(stt_sol_cal, CadStileRetino).Riempimento.Tipo = CadDatiTinta.TipoRetino.StileMotivoColore
            DirectCast(stt_sol_cal, CadStileRetino).Riempimento.MotivoStile = CadDatiTinta.StileMotivo.OrizzontaleTreLinee
            DirectCast(stt_sol_cal, CadStileRetino).Riempimento.MotivoColore = Color.LightPink
        End If

        stt_fal = Nothing
        If dis.Stili.ContieneStileRetino("PendioRetinoPolFalda") = True Then
            stt_fal = dis.Stili.StileRetino("PendioRetinoPolFalda")
        Else
            stt_fal = dis.Stili.AggiungiStileRetino("PendioRetinoPolFalda", False)
            stt_fal.DimensioniStile = Cad.DimensioniStile.PercentualeVista
            DirectCast(stt_fal, CadStileRetino).UsaRiempimento = True
            DirectCast(stt_fal, CadStileRetino).Riempimento.Tipo = CadDatiTinta.TipoRetino.StileMotivoColore
            DirectCast(stt_fal, CadStileRetino).Riempimento.MotivoStile = CadDatiTinta.StileMotivo.OrizzontaleATratti
            DirectCast(stt_fal, CadStileRetino).Riempimento.MotivoColore = Color.Lavender
        End If

        stt_dat = Nothing
        If dis.Stili.ContieneStileTesto("PendioTestoPolDati") = True Then
            stt_dat = dis.Stili.StileTesto("PendioTestoPolDati")
        Else
            stt_dat = dis.Stili.AggiungiStileTesto("PendioTestoPolDati", 5.0R, "Arial", False)
            stt_dat.DimensioniStile = Cad.DimensioniStile.PercentualeVista
            stt_dat.UsaBordo = True
            stt_dat.TrattoBordo.Spessore = 0.1
            stt_dat.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
            stt_dat.RiempimentoBordo.Colore = Color.Black
            stt_dat.UsaSfondo = True
            stt_dat.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            stt_dat.RiempimentoSfondo.Colore = Color.WhiteSmoke
        End If

        'poligoni
        If dpolor = True Then
            ' Layer polygons alternate between the two hatch styles by layer index. Each polygon's
            ' outline colour is the matching hatch colour, so neighbouring layers stay
            ' distinguishable.
            dis.Stili.AttivaStileTratto(stt_roz.Indice)
            dis.Stili.AttivaStileTesto(stt_txt.Indice)

            For i = 0 To dsp.NumeroStrati - 1

                Dim col_int As Color = Color.Black
                If i Mod 2 = 0 Then
                    dis.Stili.AttivaStileRetino(stt_var.Indice)
                    col_int = DirectCast(stt_var, CadStileRetino).Riempimento.MotivoColore
                Else
                    dis.Stili.AttivaStileRetino(stt_sol_cal.Indice)
                    col_int = DirectCast(stt_sol_cal, CadStileRetino).Riempimento.MotivoColore
                End If

                dis.AggiungiPoligono(dsp.Strato(i).PoligonoStrato, "", col_int)

                ' Vertex numbers are written 10 units below the vertex for even layers and 10
                ' above for odd ones. Labels of shared vertices between adjacent layers then do
                ' not overlap.
                For j = 0 To dsp.Strato(i).PoligonoStrato.NumVertici - 1
                    pp = dsp.Strato(i).PoligonoStrato.Vertice(j)
                    If i Mod 2 = 0 Then
                        pp.Sottrai(0.0, 10.0)
                    Else
                        pp.Somma(0.0, 10.0)
                    End If
                    dis.AggiungiTesto(pp, j.ToString, 0.0, G2d.Allineamento.Centrato, "", col_int)
                Next

            Next

        End If

        If dfalor = True Then
            dis.Stili.AttivaStileTratto(stt_roz.Indice)
            dis.Stili.AttivaStileRetino(stt_fal.Indice)

            ' Every water-table polygon uses the same dashed lavender hatch and a blue outline.
            For i = 0 To dsp.NumeroFalde - 1
                dis.AggiungiPoligono(dsp.Falda(i).PoligonoFalda, "", Color.Blue)
            Next
        End If

        If dsupor = True Then
            dis.Stili.AttivaStileTratto(stt_roz.Indice)

            ' Each circle centre of the search grid is marked with a cross whose arms are 5 units
            ' long, 2.5 each way.
            For i = 0 To dsp.SuperficiScivolamento.MagliaCentri.NumeroCentri - 1
                pc = dsp.SuperficiScivolamento.MagliaCentri.Centro(i)
                dis.AggiungiSegmento(pc.Traslato(-2.5, 0.0), pc.Traslato(2.5, 0.0), "", Color.Black)
                dis.AggiungiSegmento(pc.Traslato(0.0, -2.5), pc.Traslato(0.0, 2.5), "", Color.Black)
            Next
        End If

        If dsud = True Then
            dis.Stili.AttivaStileTratto(stt_roz.Indice)
            dis.Stili.AttivaStileTesto(stt_dat.Indice)

            ' Strips are walked outer and their polygons inner. The hatch alternates by polygon
            ' index l within a strip, while the vertex-label offset alternates by strip index k.
            For k = 0 To dap.DatiPendio.SuddivisioneTerreno.NumeroStrisce - 1
                For l = 0 To dap.DatiPendio.SuddivisioneTerreno.Striscia(k).NumeroPoligoni - 1
                    Dim col_int As Color = Color.Black
                    If l Mod 2 = 0 Then
                        dis.Stili.AttivaStileRetino(stt_var.Indice)
                        col_int = DirectCast(stt_var, CadStileRetino).Riempimento.MotivoColore
                    Else
                        dis.Stili.AttivaStileRetino(stt_sol_cal.Indice)
                        col_int = DirectCast(stt_sol_cal, CadStileRetino).Riempimento.MotivoColore
                    End If
                    dis.AggiungiPoligono(dap.DatiPendio.SuddivisioneTerreno.Striscia(k).Poligono(l).Poligono, "", col_int)

                    ' Text style index 1 is activated before the polygon's label is placed at its
                    ' centroid.
                    dis.Stili.AttivaStileRetino(1)
                    Dim str_var As String = String.Format("{0}", l)
                    ' The label is the polygon index, with a second line for the material: "t" for
                    ' main soil, "t+a" for added soil, "a" for an anchorage. Any other material
                    ' leaves the index alone. For example, polygon 2 of added soil reads "2" then
                    ' "t+a".
                    Select Case dap.DatiPendio.SuddivisioneTerreno.Striscia(k).Poligono(l).Materiale
                        Case GeoStabilitaPendioStrisce.MaterialePoligono.TerrenoPrincipale
                            str_var = String.Format("{0}{1}t", l, Environment.NewLine)
                        Case GeoStabilitaPendioStrisce.MaterialePoligono.TerrenoAggiunto
                            str_var = String.Format("{0}{1}t+a", l, Environment.NewLine)
                        Case GeoStabilitaPendioStrisce.MaterialePoligono.Ancoraggio
                            str_var = String.Format("{0}{1}a", l, Environment.NewLine)
                    End Select
                    dis.AggiungiTesto(dap.DatiPendio.SuddivisioneTerreno.Striscia(k).Poligono(l).Baricentro, str_var, 0.0, G2d.Allineamento.Centrato, "", Color.Black)

                    ' As with the layers, vertex numbers move 5 units down on even strips and up
                    ' on odd ones.
                    For i = 0 To dap.DatiPendio.SuddivisioneTerreno.Striscia(k).Poligono(l).Poligono.NumVertici - 1
                        pp = dap.DatiPendio.SuddivisioneTerreno.Striscia(k).Poligono(l).Poligono.Vertice(i)
                        If k Mod 2 = 0 Then
                            pp.Sottrai(0.0, 5.0)
                        Else
                            pp.Somma(0.0, 5.0)
                        End If
                        dis.AggiungiTesto(pp, i.ToString, 0.0, G2d.Allineamento.Centrato, "", col_int)
                    Next
                Next
            Next

        End If

        ' Results are drawn only for a real method. FsMinMax must succeed, or neither surfaces nor
        ' legend appear.
        If mcp <> MCalPendioEquLimite.Nessuno Then
            dis.Stili.AttivaStileTratto(stt_roz.Indice)
            dis.Stili.AttivaStileTesto(stt_txt.Indice)
            dis.Stili.AttivaStileRetino(0)

            ' FsMinMax fills the lowest and highest safety factors for this method, with the
            ' indices of their surfaces, through ByRef arguments.
            If dap.FsMinMax(mcp, i_mia, fsmin, i_max, fsmax) = True Then

                ' For design cases the extremes are divided by the partial factor chosen by
                ' normative, EC approach and case type, so the legend reports design values. For
                ' example, a raw minimum of 1.32 with a divisor of 1.1 becomes 1.2.
                If NOR_nor = NormativaUsata.EC Then
                    Select Case NOR_EC_appro
                        Case ApprocciEC.approccio1
                            If CAS1_tipo(icas) = tipo_cas.SLU Then
                                fsmin /= NOR_EC_R1_sg
                                fsmax /= NOR_EC_R1_sg
                            ElseIf CAS1_tipo(icas) = tipo_cas.SLU_GEO Then
                                fsmin /= NOR_EC_R1_sg
                                fsmax /= NOR_EC_R1_sg
                            End If
                        Case ApprocciEC.approccio2
                            If CAS1_tipo(icas) = tipo_cas.SLU Then
                                fsmin /= NOR_EC_R2_sg
                                fsmax /= NOR_EC_R2_sg
                            End If
                        Case ApprocciEC.approccio3
                            If CAS1_tipo(icas) = tipo_cas.SLU Then
                                fsmin /= NOR_EC_R3_sg
                                fsmax /= NOR_EC_R3_sg
                            End If
                    End Select

                Else
                    If CasoSismicoSlu(icas) = True Then
                        fsmin /= NOR_NTC_R2s_sg
                        fsmax /= NOR_NTC_R2s_sg
                    ElseIf CAS1_tipo(icas) = tipo_cas.SLU_GEO Then
                        fsmin /= NOR_NTC_R2_sg
                        fsmax /= NOR_NTC_R2_sg
                    End If
                End If

                Dim dsf As GeoStabilitaPendioStrisce.ForzeIncogniteSuperficie
                ' Surfaces with no result for this method, or whose analysis did not end Ok, are
                ' skipped entirely.
                For k = 0 To dap.NumeroSuperfici - 1
                    dsf = dap.DatiSuperficie(k).ForzeIncognite(mcp)
                    If dsf IsNot Nothing Then
                        If dsf.EsitoAnalisi = GeoStabilitaPendioStrisce.EsitoAnalisiSuperficie.Ok Then
                            Dim fttsic As Double = dsf.FattoreDiSicurezza

                            ' Each surface factor goes through exactly the same divisions as
                            ' fsmin. Without this, the comparison with fsmin below would mix raw
                            ' and divided values and no surface would match the minimum.
                            If NOR_nor = NormativaUsata.EC Then
                                Select Case NOR_EC_appro
                                    Case ApprocciEC.approccio1
                                        If CAS1_tipo(icas) = tipo_cas.SLU Then
                                            fttsic /= NOR_EC_R1_sg
                                        ElseIf CAS1_tipo(icas) = tipo_cas.SLU_GEO Then
                                            fttsic /= NOR_EC_R1_sg
                                        End If
                                    Case ApprocciEC.approccio2
                                        If CAS1_tipo(icas) = tipo_cas.SLU Then
                                            fttsic /= NOR_EC_R2_sg
                                        End If
                                    Case ApprocciEC.approccio3
                                        If CAS1_tipo(icas) = tipo_cas.SLU Then
                                            fttsic /= NOR_EC_R3_sg
                                        End If
                                End Select
                            Else
                                If CasoSismicoSlu(icas) = True Then
                                    fttsic /= NOR_NTC_R2s_sg
                                ElseIf CAS1_tipo(icas) = tipo_cas.SLU_GEO Then
                                    fttsic /= NOR_NTC_R2_sg
                                End If
                            End If

                            Dim col_int As Color = Color.LightGray
                            ' Only surfaces at the minimum stand out: green if the factor still
                            ' exceeds 1, red otherwise. The rest are light grey. The 1e-6
                            ' tolerance lets the surface that produced fsmin match despite
                            ' rounding from the division.
                            If fttsic <= fsmin + 0.000001 Then
                                If fttsic > 1 Then
                                    col_int = Color.Green
                                Else
                                    col_int = Color.Red
                                End If
                            End If
                            ' The surface line has one vertex per strip plus one: the lower-left
                            ' point of every strip, then the lower-right point of the last strip.
                            ' For 3 strips that gives Inf0 of strips 0, 1 and 2, then Inf1 of
                            ' strip 2.
                            Dim pll As New G2dPolilinea(dap.DatiPendio.SuperficieNumeroStrisce(k) + 1)
                            For i = 0 To dap.DatiPendio.SuperficieNumeroStrisce(k) - 1
                                pll.Vertice(i) = dap.DatiPendio.SuperficiePuntoInf0(k, i)
                            Next
                            pll.Vertice(dap.DatiPendio.SuperficieNumeroStrisce(k)) = dap.DatiPendio.SuperficiePuntoInf1(k, dap.DatiPendio.SuperficieNumeroStrisce(k) - 1)
                            dis.AggiungiPolilinea(pll, "", col_int)

                            ' A critical surface generated from a circle centre also gets a
                            ' 20-unit circle around that grid centre. The index is checked first
                            ' because a negative OrigineInd1 has no centre to look up.
                            If fttsic <= fsmin + 0.000001 AndAlso dap.DatiPendio.Superficie(k).Origine = GeoStabilitaPendioStrisce.OrigineSuperficie.CentroCirconferenza AndAlso dap.DatiPendio.Superficie(k).OrigineInd1 >= 0 Then
                                pc = dsp.SuperficiScivolamento.MagliaCentri.Centro(dap.DatiPendio.Superficie(k).OrigineInd1)
                                dis.AggiungiCerchio(pc, 20.0, "", col_int)

                            End If

                        End If
                    End If
                Next

                Dim scp As String

                ' Legend boxes are sized from the width of the surfaces' bounding rectangle. A
                ' width of 300 gives boxes 30 wide and 10 high.
                Dim brm As G2dRett = dap.DatiPendio.SuperficiLimiti()
                Dim pdx As Double = brm.Base / 10.0
                Dim pdy As Double = brm.Base / 30.0

                ' Only Fellenius and Bishop have a display name. Every other method keeps the
                ' localized fallback text.
                scp = lin_txt_("Nessun Metodo!!!", "No Method!!!", "Aucune méthode!!!", lc)
                Select Case mcp
                    Case MCalPendioEquLimite.Fellenius
                        scp = "Fellenius"
                    Case MCalPendioEquLimite.bishop
                        scp = "Bishop sempl."
                End Select

                ' The three boxes are stacked below each other, anchored one box-width left of the
                ' rectangle's top-right corner and raised by 3, 2 and 1 box heights: method name
                ' on top, then fs min, then fs max.
                dis.AggiungiCasellaTesto(brm.PMax.Traslato(-pdx, 3.0 * pdy), pdx, pdy, scp, 0.0, G2d.Allineamento.Centrato, Cad.MCAdattamento.Rimpicciolisci, G2d.MarginiRett.Zero, "", Color.Black)

                scp = String.Format("fs min: {0:N2}", fsmin)
                ' A value above 1 is printed in green, and 1 or less in red, matching the colour
                ' rule for the critical surfaces.
                If fsmin > 1 Then
                    dis.AggiungiCasellaTesto(brm.PMax.Traslato(-pdx, 2.0 * pdy), pdx, pdy, scp, 0.0, G2d.Allineamento.Centrato, Cad.MCAdattamento.Rimpicciolisci, G2d.MarginiRett.Zero, "", Color.Green)
                Else
                    dis.AggiungiCasellaTesto(brm.PMax.Traslato(-pdx, 2.0 * pdy), pdx, pdy, scp, 0.0, G2d.Allineamento.Centrato, Cad.MCAdattamento.Rimpicciolisci, G2d.MarginiRett.Zero, "", Color.Red)
                End If

                scp = String.Format("fs max: {0:N2}", fsmax)
                If fsmax > 1 Then
                    dis.AggiungiCasellaTesto(brm.PMax.Traslato(-pdx, 1.0 * pdy), pdx, pdy, scp, 0.0, G2d.Allineamento.Centrato, Cad.MCAdattamento.Rimpicciolisci, G2d.MarginiRett.Zero, "", Color.Green)
                Else
                    dis.AggiungiCasellaTesto(brm.PMax.Traslato(-pdx, 1.0 * pdy), pdx, pdy, scp, 0.0, G2d.Allineamento.Centrato, Cad.MCAdattamento.Rimpicciolisci, G2d.MarginiRett.Zero, "", Color.Red)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Xp is the right edge of the diagram, which extends opz_larg_grafici to the left. ccas is the
    ''' load case column of RIS_sol_elv_Nor. rel switches the value labels to the text size held in
    ''' a different global parameter.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_Nor(ByVal dis As ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)

        'GLOBALI:
        'PARAMETRI
        'RIS_num_elv
        'RIS_quo_elv()
        'RIS_sol_elv_Nor(,)
        'opz_larg_grafici
        'tmp_dis_grad


        'locali
        Dim col0 As Color
        Dim col1 As Color
        Dim sl_mx0 As Double
        Dim sl_mx1 As Double
        Dim sl_mm0 As Double

        Dim gx As Double = 0.0#

        Dim i As Integer
        Dim l_scr As String

        Dim pp0 As G2dPunto
        Dim pp1 As G2dPunto
        Dim pp3 As G2dPunto
        Dim pq1 As G2dPunto
        Dim pms As G2dPunto
        Dim ppg As G2dPoligono
        Dim pl0 As G2dPunto
        Dim pl1 As G2dPunto

        Dim rap_pix As Double

        ' Both diagram colours come from the global parameters: col1 fills the diagram and col0
        ' outlines it.
        col1 = g_dp.ParGlo(0).ParColor(15)
        col0 = g_dp.ParGlo(0).ParColor(16)

        Dim rtp As CadStileRetino
        ' The fill is col1 at half opacity, or with tmp_dis_grad a horizontal gradient fading from
        ' full to 10 percent opacity.
        rtp = dis.Stili.AggiungiStileRetino(False)
        rtp.UsaRiempimento = True
        If tmp_dis_grad = False Then
            rtp.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            rtp.Riempimento.Colore = Col.MoltiplicaAlpha(col1, 0.5)
        Else
            rtp.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            rtp.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(col1, 1.0)
            rtp.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(col1, 0.1)
            rtp.Riempimento.GradLinAngolo = 0.0
        End If

        Dim stt_scrm As CadStileTesto
        If rel = True Then
            stt_scrm = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(18)), "Arial", True)
        Else
            stt_scrm = dis.Stili.AggiungiStileTesto(CSng(g_dp.ParGlo(0).ParDouble(17)), "Arial", True)
        End If
        stt_scrm.UsaSfondo = True
        stt_scrm.UsaBordo = True
        stt_scrm.TrattoBordo.Spessore = 0.01
        stt_scrm.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Solido
        stt_scrm.RiempimentoBordo.Colore = Color.Black
        stt_scrm.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stt_scrm.RiempimentoSfondo.Colore = Color.WhiteSmoke

        ' The title box style uses the same fill choice, but its gradient runs at 90 degrees and
        ' fades to white.
        Dim sds As CadStileTesto = dis.Stili.AggiungiStileTesto(1.0, "Arial", True)
        sds.UsaSfondo = True
        sds.UsaBordo = True
        sds.TrattoBordo.Spessore = 0.01
        sds.RiempimentoBordo.Colore = col0
        If tmp_dis_grad = False Then
            sds.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
            sds.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(col1, 0.5)
        Else
            sds.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
            sds.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(col1, 1.0)
            sds.RiempimentoSfondo.GradLinColore1 = Color.White
            sds.RiempimentoSfondo.GradLinAngolo = 90.0
        End If

        Dim stlg_met As CadStileTratto
        stlg_met = dis.Stili.AggiungiStileTratto(0.01, True)
        stlg_met.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        stlg_met.Riempimento.Colore = Col.MoltiplicaAlpha(col0, 1.0)
        stlg_met.UsaRiempimento = True


        'massimo minimo
        sl_mx0 = RIS_sol_elv_Nor(0, ccas)
        For i = 1 To RIS_num_elv - 2
            sl_mx0 = Math.Max(sl_mx0, RIS_sol_elv_Nor(i, ccas))
        Next
        sl_mm0 = RIS_sol_elv_Nor(0, ccas)
        For i = 1 To RIS_num_elv - 2
            sl_mm0 = Math.Min(sl_mm0, RIS_sol_elv_Nor(i, ccas))
        Next

        ' The scale maps the full value range onto the graph width. With values from 10 to 50 and
        ' a width of 100 it is 2.5. When all values are equal the range is zero and the scale
        ' stays 1, avoiding a division by zero.
        rap_pix = 1.0
        If sl_mx0 - sl_mm0 > 0.0 Then
            rap_pix = opz_larg_grafici / (sl_mx0 - sl_mm0)
        End If

        ' gx is the left edge of the graph area. The frame and title are positioned from it.
        gx = Xp - opz_larg_grafici

        Dim pol_met = New G2dPoligono()

        ' The baseline is the zero axis when values change sign. When all values share one sign it
        ' is the extreme nearest zero, so the diagram starts from its own edge. Because x = Xp -
        ' (v - min) * scale, the minimum lies at Xp and the maximum at gx. With min -20, max 30
        ' and width 100, the scale is 2 and the zero baseline sits at Xp - 40.
        If sl_mx0 > 0.0 AndAlso sl_mm0 > 0.0 Then
            sl_mx1 = sl_mm0
        ElseIf sl_mx0 < 0.0 AndAlso sl_mm0 < 0.0 Then
            sl_mx1 = sl_mx0
        Else
            sl_mx1 = 0.0
        End If

        ' This translucent near-white fill is used for the background frame.
        Dim rt1 As CadStileRetino = dis.Stili.AggiungiStileRetino(False)
        rt1.UsaRiempimento = True
        rt1.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        rt1.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' The background frame starts half the graph spacing left of gx and is
        ' opz_larg_grafici + opz_dist_grafici wide. It extends 10 units beyond the elevations of
        ' the first and last used stations.
        pp0 = New G2dPunto(gx - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10.0)
        pp1 = New G2dPunto(pp0.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10.0)
        ' The frame is stored as five vertices, with the last repeating the first so the rectangle
        ' is closed.
        ppg = New G2dPoligono(5)
        ppg.Vertice(0) = pp0
        ppg.Vertice(1) = New G2dPunto(pp1.x, pp0.y)
        ppg.Vertice(2) = pp1
        ppg.Vertice(3) = New G2dPunto(pp0.x, pp1.y)
        ppg.Vertice(4) = ppg.Vertice(0)
        dis.AggiungiPoligono(ppg, "", Color.Red, stlg_met.Indice, rt1.Indice)

        ' At each station a horizontal segment joins the baseline point pl0 to the value point
        ' pl1, both at that station's elevation.
        For i = 0 To RIS_num_elv - 2
            pl0 = New G2dPunto(Xp - ((sl_mx1 - sl_mm0) * rap_pix), RIS_quo_elv(i))
            pl1 = New G2dPunto(Xp - ((RIS_sol_elv_Nor(i, ccas) - sl_mm0) * rap_pix), RIS_quo_elv(i))
            ' The outline begins with the baseline point at the first station, follows every value
            ' point, and ends with the baseline point at the last station. Filling it therefore
            ' covers the area between diagram and baseline.
            If i = 0 Then
                pol_met.Aggiungi(pl0)
            End If
            pol_met.Aggiungi(pl1)
            If i = RIS_num_elv - 2 Then
                pol_met.Aggiungi(pl0)
            End If

            dis.AggiungiSegmento(pl0, pl1, "", Color.FromArgb(255, 255, 180, 20))

            ' Positive values are labelled 5 units left of their point, left aligned, and zero or
            ' negative values 5 units right, right aligned. The text uses the force unit of the
            ' current unit settings.
            If RIS_sol_elv_Nor(i, ccas) > 0.0 Then
                l_scr = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Nor(i, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)

                dis.AggiungiTesto(pl1.Traslato(-5.0, 0.0), l_scr, 0.0, New G2d.Allineamento(G2d.AllinOriz.Sinistro, G2d.AllinVert.Centrato), "", Color.Black, stt_scrm.Indice)
            Else
                l_scr = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Nor(i, ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniNumero)

                dis.AggiungiTesto(pl1.Traslato(5.0, 0.0), l_scr, 0.0, New G2d.Allineamento(G2d.AllinOriz.Destro, G2d.AllinVert.Centrato), "", Color.Black, stt_scrm.Indice)
            End If
        Next

        ' The filled outline is added after the segments and labels.
        dis.AggiungiPoligono(pol_met, "", Color.FromArgb(255, 255, 180, 20), stlg_met.Indice, rtp.Indice)

        pq1 = New G2dPunto()

        pms = New G2dPunto()

        pp3 = New G2dPunto(gx + (((0.5 * (sl_mx0 + sl_mm0)) - sl_mm0) * rap_pix), RIS_quo_elv(0))

        ' The title box spans the full frame width at its top corner and is 30 units high. It
        ' holds the localized "normal force" title and, on the next line, the force unit symbol.
        ' Its font shrinks rather than resizing the box.
        dis.AggiungiCasellaTesto(pp0, pp1.x - pp0.x, 30.0, lin_txt_("- Normale -", "- Axial F. -", "- Effort Normal -", lc) & ControlChars.NewLine & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito.OpzioniSimbolo), 0.0, New G2d.Allineamento(G2d.AllinOriz.Centrato, G2d.AllinVert.Centrato), Cad.MCAdattamento.NonRidimensionareTestoRimpicciolisciFontSpazioLinea, G2d.MarginiRett.Uguali(2.0), "", Color.Black, sds.Indice)

    End Sub
End Module
