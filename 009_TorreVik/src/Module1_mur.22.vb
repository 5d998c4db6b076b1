' Fills the data block of a pile capacity object (pp.Dati) for one pile of the wall and one load
' case, reading everything from module-level arrays. The method first sets the pile type, size and
' head position. It then finds the pile tip by rotating a vertical segment and uses the tip to
' bound the water table and the deepest soil layer. Next it rebuilds the layer list from the
' stratigraphy and writes a single verification case whose partial factors depend on NOR_nor, the
' EC approach and the case type. It then adds the axial load and the SPT series and asks pp to
' propose calculation methods, with per-entry checking off until the very end.
Imports MideVan
Imports MideVan.ProGeo
Imports MideVan.Geo
Imports MideVan.XNA
Imports Microsoft.Xna.Framework
Imports MideVan.XTR
Imports MideVan.Util
Imports MideVan.EXT

Partial Module Module1_mur
    ''' <summary>
    ''' Builds the data for pile ipal under case icas into pp and returns True whenever it reaches
    ''' its end.
    ''' </summary>
    Public Function ImpostaPortaPalo(ByVal pp As ModPortaPal,
                                     ByVal ipal As Integer,
                                     ByVal icas As Integer,
                                     ByRef l_tot As Double) As Boolean

        Dim p0 As G2dPunto
        Dim p_tmp As G2dPunto
        Dim v_tmp As G2dVettore
        Dim v_est As G2dVettore
        Dim cx As Double
        Dim i As Integer
        Dim ts As Integer
        Dim ind_trov As Integer
        Dim z0 As Double
        Dim z1 As Double


        ' Checking of each entered value is switched off while the many fields below are written
        ' one at a time, so incomplete intermediate states are not checked; it is switched back on
        ' just before returning.
        pp.Dati.ControllaOgniDatoInserito = False

        ' Maps the wall's pile type onto the library's execution type. Micropiles take their
        ' diameter from ESG1_pali_micro_dB, and the other three types take it from
        ' ESG1_pali_cls_diam. A type not listed leaves the type and diameter as they already were
        ' in pp.
        Select Case ESG1_pali_tipo(ipal)
            Case Tipo_Palo.elica_continua
                pp.Dati.PalTipologia = ModEsecPalo.elica_continua
                pp.Dati.PalDiametro = ESG1_pali_cls_diam(ipal)
            Case Tipo_Palo.infisso
                pp.Dati.PalTipologia = ModEsecPalo.infisso
                pp.Dati.PalDiametro = ESG1_pali_cls_diam(ipal)
            Case Tipo_Palo.micropalo
                pp.Dati.PalTipologia = ModEsecPalo.micropalo
                pp.Dati.PalDiametro = ESG1_pali_micro_dB(ipal)
            Case Tipo_Palo.trivellato
                pp.Dati.PalTipologia = ModEsecPalo.trivellato
                pp.Dati.PalDiametro = ESG1_pali_cls_diam(ipal)
        End Select

        pp.Dati.PalLunghezza = ESG1_pali_lung(ipal)
        ' The inclination is stored with the opposite sign of ESG1_pali_incl, and the same negated
        ' angle is used below to rotate the pile axis.
        pp.Dati.PalInclinazione = -ESG1_pali_incl(ipal)

        p0 = New G2dPunto(0, 0)
        ' The head x is the x of section point 3 shifted by ESG1_pali_dst_F; the head y is found
        ' on the next lines.
        p0.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)

        v_est = New G2dVettore(New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)))
        ' Intersects the vertical through p0 with the line through section points 3 and 2 and
        ' writes the hit back into p0, so the head lies on that edge. Example: point 3 at (100,
        ' 50), point 2 at (300, 70) and an offset of 50 give x 150, slope 0.1 and head y 55.
        G2d.IntersecaRette(p0, New G2dVettore(0, 1), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), v_est, p0)
        ' The head is stored only after the intersection has set its y.
        pp.Dati.PalP0 = p0

        ' cx is the x midway between section points 5 and 0; for example, 0 and 400 give 200. It
        ' decides which water level applies below.
        cx = cp2_cx(5, 0) + (cp2_cx(0, 0) - cp2_cx(5, 0)) / 2

        p_tmp = New G2dPunto()
        ' The tip is found by taking a vertical segment of the pile length downward from the head,
        ' rotating it by the negated inclination converted to radians, and translating the head by
        ' the rotated vector. With length 1000 and zero inclination, the tip is 1000 below the
        ' head; any tilt moves it sideways and shortens its drop to 1000 times the cosine of the
        ' angle.
        p_tmp = p0.Traslato(0, -ESG1_pali_lung(ipal))
        v_tmp = New G2dVettore(p0, p_tmp)
        v_tmp.Ruota(-ESG1_pali_incl(ipal) * Math.PI / 180)
        ' p_tmp now holds the tip, and its y drives both the water table bottom and the last layer
        ' bottom.
        p_tmp = p0.Traslato(v_tmp)

        pp.Dati.FalNumero = 1
        pp.Dati.FalAttiva(0) = TRF1_fld_si
        ' There is only one water table, and its top depends on which side of cx the head sits: at
        ' or right of cx it uses TRF1_fld_h_M, and left of cx it uses TRF1_fld_h_V.
        If (p0.x >= cx) Then
            pp.Dati.FalZ0(0) = TRF1_fld_h_M
        Else
            pp.Dati.FalZ0(0) = TRF1_fld_h_V
        End If
        ' The water table bottom, like the last layer's bottom, is placed 300 below the pile tip,
        ' so both extend past the tip.
        pp.Dati.FalZ1(0) = p_tmp.y - 300

        ' Existing layers are cleared so that repeated calls on the same pp rebuild the list
        ' instead of appending to it.
        pp.Dati.StrSvuota()

        ' Each stratigraphy layer i spans from TRF1_str_h(i) down to the next layer's top. Only
        ' spans with positive thickness are added, so the layer index in pp can lag behind i.
        For i = 0 To TRF1_str_num - 1
            z0 = 0
            If i = 0 Then
                z0 = TRF1_str_h(i)
                ' For the first layer, the top is raised to the highest of its own top and the
                ' first vertices of the two profiles. The clipping below therefore starts from the
                ' upper of these lines.
                z0 = Math.Max(z0, poldb_prfV.Vertice(0).y)
                z0 = Math.Max(z0, poldb_prfM.Vertice(0).y)
            Else
                z0 = TRF1_str_h(i)
            End If
            ' Until a layer has been added, the top is clipped down to the first vertex of profile
            ' V when FEM_temp_pali_qst is 1, and of profile M otherwise. Example: with tops 0,
            ' -200 and -500 and a profile vertex at -300, layer 0 spans -300 to -200 and is
            ' skipped. Layer 1 is still clipped, spanning -300 to -500, and becomes the first
            ' layer.
            If pp.Dati.StrNumero = 0 Then
                If FEM_temp_pali_qst = 1 Then
                    z0 = Math.Min(z0, poldb_prfV.Vertice(0).y)
                Else
                    z0 = Math.Min(z0, poldb_prfM.Vertice(0).y)
                End If
            End If


            z1 = z0

            If i < TRF1_str_num - 1 Then
                z1 = TRF1_str_h(i + 1)
            Else
                ' Intermediate layers keep the next layer's top as their bottom even when they lie
                ' below the tip; only the last one is tied to the tip. If the tip minus 300 is at
                ' or above the last layer's top, that layer is skipped.
                z1 = p_tmp.y - 300
            End If
            ' Heights decrease downward (the tip is found by subtracting the length), so z0 > z1
            ' means positive thickness; zero-thickness or inverted spans are dropped.
            If z0 > z1 Then
                pp.Dati.StrAggiungi()
                ' After StrAggiungi the new layer is the last one, so its index is StrNumero - 1.
                ind_trov = pp.Dati.StrNumero - 1
                ' strato trravato dal palo
                pp.Dati.StrZ0(ind_trov) = z0
                pp.Dati.StrZ1(ind_trov) = z1


                ' TRF1_str_punter(i) links the layer to its soil record; the name, class and every
                ' parameter below are read through it.
                pp.Dati.StrNome(ind_trov) = TRF1_ter_desc(TRF1_str_punter(i))
                ' The soil type picks the library type and class. Cohesive and non-cohesive soils
                ' become Terreno, and rock becomes Roccia unless it has no qu but has cohesion. A
                ' soil type not listed gets no type or class here but still receives the numeric
                ' parameters.
                Select Case TRF1_ter_tipo(TRF1_str_punter(i))
                    Case Tipo_Ter.coesivo
                        ' A cohesive soil with the cohesion flag gets a newly built pressiometric
                        ' medium-clay class. Without that flag, the ClasseArgillaMedia preset is
                        ' assigned whether or not su is flagged.
                        If TRF1_ter_coe_si(TRF1_str_punter(i)) Then
                            pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Terreno
                            pp.Dati.StrClasseTerreno(ind_trov) = New GeoClasseTerreno(GeoClasseTerreno.SUSottoGruppo.SUArgillaMediaPressiometrica)
                        Else
                            ' verifico la su
                            If TRF1_ter_su_si(TRF1_str_punter(i)) Then
                                pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Terreno
                                pp.Dati.StrClasseTerreno(ind_trov) = GeoClasseTerreno.ClasseArgillaMedia
                            Else
                                pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Terreno
                                pp.Dati.StrClasseTerreno(ind_trov) = GeoClasseTerreno.ClasseArgillaMedia
                            End If
                        End If
                    Case Tipo_Ter.non_coesivo
                        pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Terreno
                        ' Non-cohesive soils always get the medium-sand preset.
                        pp.Dati.StrClasseTerreno(ind_trov) = GeoClasseTerreno.ClasseSabbiaMedia
                    Case Tipo_Ter.roccia
                        ' Rock with a qu value gets a rock class whose strength class is derived
                        ' from qu and whose continuity is fixed at C3_Molto_fratturata.
                        If TRF1_ter_qu_si(TRF1_str_punter(i)) Then
                            pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Roccia
                            pp.Dati.StrClasseRoccia(ind_trov) = New GeoClasseRoccia(GeoClasseRoccia.ClasseResistenzaDaQum(TRF1_ter_qu(TRF1_str_punter(i))), GeoClasseRoccia.CRClasseContinuita.C3_Molto_fratturata)
                        Else
                            ' Rock without qu is entered as Terreno with ClasseGhiaiaMedia when it
                            ' has cohesion, and otherwise as the medium-strength rock preset.
                            If TRF1_ter_coe_si(TRF1_str_punter(i)) Then
                                ' è un terreno coesivo, immetto
                                pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Terreno
                                pp.Dati.StrClasseTerreno(ind_trov) = GeoClasseTerreno.ClasseGhiaiaMedia
                            Else
                                ' immetto una roccia media
                                pp.Dati.StrTipo(ind_trov) = MideVan.Geo.TipoTerreno.Roccia
                                pp.Dati.StrClasseRoccia(ind_trov) = GeoClasseRoccia.ClasseRocciaMediaResistenza
                            End If
                        End If
                End Select
                ' Both unit weights, cohesion, friction angle, qu and su are copied for every
                ' added layer, whatever class was chosen above.
                pp.Dati.StrGd(ind_trov) = TRF1_ter_g_d(TRF1_str_punter(i))
                pp.Dati.StrGt(ind_trov) = TRF1_ter_g_s(TRF1_str_punter(i))
                pp.Dati.StrCoe(ind_trov) = TRF1_ter_coe(TRF1_str_punter(i))
                pp.Dati.StrFi(ind_trov) = TRF1_ter_phi(TRF1_str_punter(i))
                pp.Dati.StrQu(ind_trov) = TRF1_ter_qu(TRF1_str_punter(i))
                pp.Dati.StrSu(ind_trov) = TRF1_ter_su(TRF1_str_punter(i))
            End If
        Next

        ' Exactly one verification case, at index 0 and of kind tip_2Analisi, is written in both
        ' the EC and the NTC branch.
        If NOR_nor = NormativaUsata.EC Then
            pp.Dati.CasNome(0) = CAS1_nome(icas)
            pp.Dati.CasTipoVerifica(0) = ModPortaPal.ModTipoVerifica.tip_2Analisi
            pp.Dati.CasNumero = 1
            ' In this branch, partial factors are written only for SLU and SLU_GEO. For other case
            ' types, the factor flags and values keep whatever pp already held.
            If CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU Or CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU_GEO Then
                ' se è uno SLU e quindi stiamo agli EC faccio caso che l'azione sia la 1 e la 2

                ' approccio 1: combinazione 1 e combinazione 2
                Select Case NOR_EC_appro
                    ' Under approach 1, SLU uses A1 action, M1 soil and R1 pile factors, while
                    ' SLU_GEO uses A2, M1 and R4.
                    Case Module1_mur.ApprocciEC.approccio1
                        If CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU Then
                            pp.Dati.CasUsaFsAzi(0) = True
                            ' When CAS1_Ssm_SI is set, every action factor is 1 instead of the
                            ' normative set; the same switch is repeated in each branch below.
                            If CAS1_Ssm_SI(icas) Then
                                pp.Dati.CasFsAziGammaG1Fav(0) = 1
                                pp.Dati.CasFsAziGammaG1Sfa(0) = 1
                                pp.Dati.CasFsAziGammaG2Fav(0) = 1
                                pp.Dati.CasFsAziGammaG2Sfa(0) = 1
                                pp.Dati.CasFsAziGammaQiFav(0) = 1
                                pp.Dati.CasFsAziGammaQiSfa(0) = 1
                            Else
                                pp.Dati.CasFsAziGammaG1Fav(0) = NOR_EC_A1_g1f
                                pp.Dati.CasFsAziGammaG1Sfa(0) = NOR_EC_A1_g1s
                                pp.Dati.CasFsAziGammaG2Fav(0) = NOR_EC_A1_g2f
                                pp.Dati.CasFsAziGammaG2Sfa(0) = NOR_EC_A1_g2s
                                pp.Dati.CasFsAziGammaQiFav(0) = NOR_EC_A1_qf
                                pp.Dati.CasFsAziGammaQiSfa(0) = NOR_EC_A1_qs
                            End If
                            pp.Dati.CasUsaFsTer(0) = True
                            pp.Dati.CasFsTerGammaCoe(0) = NOR_EC_M1_c
                            pp.Dati.CasFsTerGammaFi(0) = NOR_EC_M1_phi
                            pp.Dati.CasFsTerGammaSu(0) = NOR_EC_M1_su
                            ' Under M1, the factors on qu and on unit weight are fixed at 1.
                            pp.Dati.CasFsTerGammaQu(0) = 1
                            pp.Dati.CasFsTerGammaGt(0) = 1
                            pp.Dati.CasUsaFsPal(0) = True
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = NOR_EC_R1_pain_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = NOR_EC_R1_patr_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = NOR_EC_R1_paec_b
                            ' Micropiles have no factors of their own: their base, shaft, St and
                            ' Tr factors are copied from the trivellato entry, so that entry must
                            ' be written first.
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = NOR_EC_R1_pain_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = NOR_EC_R1_patr_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = NOR_EC_R1_paec_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.infisso) = NOR_EC_R1_pain_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato) = NOR_EC_R1_patr_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.elica_continua) = NOR_EC_R1_paec_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato)
                            ' A single Tr factor applies to every pile type.
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.infisso) = NOR_EC_R1_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato) = NOR_EC_R1_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.elica_continua) = NOR_EC_R1_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato)
                            pp.Dati.CasUsaFsPro(0) = True

                        ElseIf CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU_GEO Then
                            pp.Dati.CasUsaFsAzi(0) = True
                            If CAS1_Ssm_SI(icas) Then
                                pp.Dati.CasFsAziGammaG1Fav(0) = 1
                                pp.Dati.CasFsAziGammaG1Sfa(0) = 1
                                pp.Dati.CasFsAziGammaG2Fav(0) = 1
                                pp.Dati.CasFsAziGammaG2Sfa(0) = 1
                                pp.Dati.CasFsAziGammaQiFav(0) = 1
                                pp.Dati.CasFsAziGammaQiSfa(0) = 1
                            Else
                                pp.Dati.CasFsAziGammaG1Fav(0) = NOR_EC_A2_g1f
                                pp.Dati.CasFsAziGammaG1Sfa(0) = NOR_EC_A2_g1s
                                pp.Dati.CasFsAziGammaG2Fav(0) = NOR_EC_A2_g2f
                                pp.Dati.CasFsAziGammaG2Sfa(0) = NOR_EC_A2_g2s
                                pp.Dati.CasFsAziGammaQiFav(0) = NOR_EC_A2_qf
                                pp.Dati.CasFsAziGammaQiSfa(0) = NOR_EC_A2_qs
                            End If
                            pp.Dati.CasUsaFsTer(0) = True
                            pp.Dati.CasFsTerGammaCoe(0) = NOR_EC_M1_c
                            pp.Dati.CasFsTerGammaFi(0) = NOR_EC_M1_phi
                            pp.Dati.CasFsTerGammaSu(0) = NOR_EC_M1_su
                            pp.Dati.CasFsTerGammaQu(0) = 1
                            pp.Dati.CasFsTerGammaGt(0) = 1
                            pp.Dati.CasUsaFsPal(0) = True
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = NOR_EC_R4_pain_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = NOR_EC_R4_patr_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = NOR_EC_R4_paec_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = NOR_EC_R4_pain_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = NOR_EC_R4_patr_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = NOR_EC_R4_paec_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.infisso) = NOR_EC_R4_pain_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato) = NOR_EC_R4_patr_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.elica_continua) = NOR_EC_R4_paec_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.infisso) = NOR_EC_R4_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato) = NOR_EC_R4_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.elica_continua) = NOR_EC_R4_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato)
                            pp.Dati.CasUsaFsPro(0) = True
                        End If
                    ' Approach 2 sets factors only for SLU (A1, M1, R2). An SLU_GEO case reaches
                    ' the common part below without any factors written here.
                    Case Module1_mur.ApprocciEC.approccio2
                        ' l'approccio 2 verificare solo se stiamo giocando con uno slu
                        If CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU Then
                            pp.Dati.CasUsaFsAzi(0) = True
                            If CAS1_Ssm_SI(icas) Then
                                pp.Dati.CasFsAziGammaG1Fav(0) = 1
                                pp.Dati.CasFsAziGammaG1Sfa(0) = 1
                                pp.Dati.CasFsAziGammaG2Fav(0) = 1
                                pp.Dati.CasFsAziGammaG2Sfa(0) = 1
                                pp.Dati.CasFsAziGammaQiFav(0) = 1
                                pp.Dati.CasFsAziGammaQiSfa(0) = 1
                            Else
                                pp.Dati.CasFsAziGammaG1Fav(0) = NOR_EC_A1_g1f
                                pp.Dati.CasFsAziGammaG1Sfa(0) = NOR_EC_A1_g1s
                                pp.Dati.CasFsAziGammaG2Fav(0) = NOR_EC_A1_g2f
                                pp.Dati.CasFsAziGammaG2Sfa(0) = NOR_EC_A1_g2s
                                pp.Dati.CasFsAziGammaQiFav(0) = NOR_EC_A1_qf
                                pp.Dati.CasFsAziGammaQiSfa(0) = NOR_EC_A1_qs
                            End If
                            pp.Dati.CasUsaFsTer(0) = True
                            pp.Dati.CasFsTerGammaCoe(0) = NOR_EC_M1_c
                            pp.Dati.CasFsTerGammaFi(0) = NOR_EC_M1_phi
                            pp.Dati.CasFsTerGammaSu(0) = NOR_EC_M1_su
                            pp.Dati.CasFsTerGammaQu(0) = 1
                            pp.Dati.CasFsTerGammaGt(0) = 1
                            pp.Dati.CasUsaFsPal(0) = True
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = NOR_EC_R2_pain_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = NOR_EC_R2_patr_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = NOR_EC_R2_paec_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = NOR_EC_R2_pain_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = NOR_EC_R2_patr_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = NOR_EC_R2_paec_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.infisso) = NOR_EC_R2_pain_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato) = NOR_EC_R2_patr_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.elica_continua) = NOR_EC_R2_paec_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.infisso) = NOR_EC_R2_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato) = NOR_EC_R2_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.elica_continua) = NOR_EC_R2_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato)
                            pp.Dati.CasUsaFsPro(0) = True
                        End If
                    ' Approach 3 also sets factors only for SLU, using A1 action, M2 soil and R3
                    ' pile factors.
                    Case Module1_mur.ApprocciEC.approccio3
                        ' l'approccio 3 verificare solo se stiamo giocando con uno slu
                        If CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU Then
                            pp.Dati.CasUsaFsAzi(0) = True
                            If CAS1_Ssm_SI(icas) Then
                                pp.Dati.CasFsAziGammaG1Fav(0) = 1
                                pp.Dati.CasFsAziGammaG1Sfa(0) = 1
                                pp.Dati.CasFsAziGammaG2Fav(0) = 1
                                pp.Dati.CasFsAziGammaG2Sfa(0) = 1
                                pp.Dati.CasFsAziGammaQiFav(0) = 1
                                pp.Dati.CasFsAziGammaQiSfa(0) = 1
                            Else
                                pp.Dati.CasFsAziGammaG1Fav(0) = NOR_EC_A1_g1f
                                pp.Dati.CasFsAziGammaG1Sfa(0) = NOR_EC_A1_g1s
                                pp.Dati.CasFsAziGammaG2Fav(0) = NOR_EC_A1_g2f
                                pp.Dati.CasFsAziGammaG2Sfa(0) = NOR_EC_A1_g2s
                                pp.Dati.CasFsAziGammaQiFav(0) = NOR_EC_A1_qf
                                pp.Dati.CasFsAziGammaQiSfa(0) = NOR_EC_A1_qs
                            End If
                            pp.Dati.CasUsaFsTer(0) = True
                            pp.Dati.CasFsTerGammaCoe(0) = NOR_EC_M2_c
                            pp.Dati.CasFsTerGammaFi(0) = NOR_EC_M2_phi
                            pp.Dati.CasFsTerGammaSu(0) = NOR_EC_M2_su
                            ' Unlike the M1 cases, M2 applies a fixed factor of 1.4 to qu.
                            pp.Dati.CasFsTerGammaQu(0) = 1.4
                            pp.Dati.CasFsTerGammaGt(0) = 1
                            pp.Dati.CasUsaFsPal(0) = True
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = NOR_EC_R3_pain_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = NOR_EC_R3_patr_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = NOR_EC_R3_paec_b
                            pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = NOR_EC_R3_pain_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = NOR_EC_R3_patr_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = NOR_EC_R3_paec_sc
                            pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.infisso) = NOR_EC_R3_pain_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato) = NOR_EC_R3_patr_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.elica_continua) = NOR_EC_R3_paec_st
                            pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato)
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.infisso) = NOR_EC_R3_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato) = NOR_EC_R3_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.elica_continua) = NOR_EC_R3_pa_tr
                            pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato)
                            pp.Dati.CasUsaFsPro(0) = True
                        End If
                End Select
            End If
            ' The list is emptied and one entry is added, with N equal to 1, the minimum csi from
            ' NOR_EC_csi4_pa and the mean csi from NOR_EC_csi3_pa. This part runs for every case
            ' type in the EC branch.
            pp.Dati.CasFsProSvuota(0)
            pp.Dati.CasFsProAggiungi(0)
            pp.Dati.CasFsProN(0, 0) = 1
            pp.Dati.CasFsProCsiMin(0, 0) = NOR_EC_csi4_pa
            pp.Dati.CasFsProCsiMed(0, 0) = NOR_EC_csi3_pa
            ' The pile's own weight is included in the case for every case type.
            pp.Dati.CasAggiungiPesoProprio(0) = True
        Else
            ' caso NTC

            pp.Dati.CasNome(0) = CAS1_nome(icas)
            pp.Dati.CasTipoVerifica(0) = ModPortaPal.ModTipoVerifica.tip_2Analisi
            pp.Dati.CasNumero = 1
            ' SLU, SLV and SLD all take the library's NTC18 approach-2 preset, with the Ssm flag
            ' passed through. The pile factors from the preset are then overwritten below.
            If CAS1_tipo(icas) = Module1_mur.tipo_cas.SLU Or CAS1_tipo(icas) = Module1_mur.tipo_cas.SLV Or CAS1_tipo(icas) = Module1_mur.tipo_cas.SLD Then
                ' è un cas SLU quindi imposta il APPROCCIO 2
                pp.Dati.CasImpostaNTC18Approccio2(0, CAS1_Ssm_SI(icas))
                ' verific se mi devo sganciare dal approccio 2 
                ' e estrungere la ic ekstin
                If g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                    ' This runs when ParIndiceStringa(3) of the first global parameter set equals
                    ' 1: the base factor is then fixed at 2.3 for all pile types, with the
                    ' micropile copying trivellato as elsewhere. The shaft factors below follow
                    ' the same switch.
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = 2.3
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = 2.3
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = 2.3
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                Else
                    ' Otherwise, base factors come from the NTC R3 set.
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.infisso) = NOR_NTC_R3_pain_b
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato) = NOR_NTC_R3_patr_b
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua) = NOR_NTC_R3_paec_b
                    pp.Dati.CasFsPalGammaB(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaB(0, ModEsecPalo.trivellato)
                End If
                If g_dp.ParGlo(0).ParIndiceStringa(3) = 1 Then
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = 2.3
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = 2.3
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = 2.3
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                Else
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.infisso) = NOR_NTC_R3_pain_sc
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato) = NOR_NTC_R3_patr_sc
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.elica_continua) = NOR_NTC_R3_paec_sc
                    pp.Dati.CasFsPalGammaS(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaS(0, ModEsecPalo.trivellato)
                End If
                ' St and Tr factors come from NTC R3 whatever the switch above selected.
                pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.infisso) = NOR_NTC_R3_pain_st
                pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato) = NOR_NTC_R3_patr_st
                pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.elica_continua) = NOR_NTC_R3_paec_st
                pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaSt(0, ModEsecPalo.trivellato)
                pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.infisso) = NOR_NTC_R3_pa_tr
                pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato) = NOR_NTC_R3_pa_tr
                pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.elica_continua) = NOR_NTC_R3_pa_tr
                pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.micropalo) = pp.Dati.CasFsPalGammaTr(0, ModEsecPalo.trivellato)
            Else
                ' Any other case type gets the NTC18 SLE preset with its flag set to False.
                pp.Dati.CasImpostaNTC18Sle(0, False)
            End If
            ' The same single csi entry as in the EC branch is built, here from the NTC csi
            ' values.
            pp.Dati.CasFsProSvuota(0)
            pp.Dati.CasFsProAggiungi(0)
            pp.Dati.CasFsProN(0, 0) = 1
            pp.Dati.CasFsProCsiMin(0, 0) = NOR_NTC_csi4_pa
            pp.Dati.CasFsProCsiMed(0, 0) = NOR_NTC_csi3_pa
            pp.Dati.CasAggiungiPesoProprio(0) = True

        End If

        pp.Dati.CasSolAggiungi(0)
        ' One load is added to case 0. Its axial force is RIS_Pal_N for this pile and case with
        ' the sign reversed, multiplied by ESG1_pali_dst_P and divided by ESG1_intmod_val.
        ' Example: N 500, dst_P 2 and intmod 4 give -250.
        pp.Dati.CasSolNor(0, 0) = -RIS_Pal_N(ipal, icas) * ESG1_pali_dst_P(ipal) / ESG1_intmod_val
        ' There is one SPT series with ESG1_spt_num points, each holding a depth and a blow count.
        pp.Dati.SptNumero = 1
        pp.Dati.SptNumeroDati(0) = ESG1_spt_num

        For ts = 0 To ESG1_spt_num - 1
            pp.Dati.SptZ(0, ts) = ESG1_spt_quota(ts)
            ' CInt rounds half to even, so 12.5 becomes 12 and 13.5 becomes 14; a value beyond the
            ' Integer range throws an OverflowException.
            pp.Dati.SptN(0, ts) = CInt(ESG1_spt_val(ts))
        Next

        ' Asks pp to propose calculation methods with Scala5Valori.media and True, once geometry,
        ' layers, water table, case, load and SPT are all in place.
        pp.ProponiMetodiCalcolo(Scala5Valori.media, True)
        ' Checking is restored only here, so the caller receives pp with checking on.
        pp.Dati.ControllaOgniDatoInserito = True
        Return True
    End Function

End Module
