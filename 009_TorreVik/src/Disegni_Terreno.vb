' Draws the terrain cross-section into a CAD drawing from module-level profile, stratum and zone
' data, and also measures the X and Z extents held in the fe1_ arrays. DisegnaTerreno works
' through named layers in a fixed order. It draws the upstream and downstream profiles first, then
' dashed boundaries and labels, then the filled stratum and zone polygons, then the optional
' water-table area and slope line, and finally the vertex markers. Each fill style is added and
' configured immediately before the polygons that follow it. The three helper functions only scan
' the fe1_ arrays and change no state.
Imports System.Math
Imports MideVan
Imports MideVan.G2d
Imports MideVan.Omnia
Imports MideVan.OTransactionType
Imports MideVan.FiniElem
Imports MideVan.Risorse
Partial Module Disegni

    ''' <summary>
    ''' Each Boolean selects one feature: ret uses tile fills instead of flat colour, val adds
    ''' boundaries, centroid markers and area labels, etic adds text labels, falda adds the water
    ''' table, and zone fills zones 1 and 2. lc picks the label language. i_strC = -1 draws every
    ''' stratum normally; any other index colours only that stratum and fills the rest white.
    ''' </summary>
    Public Sub DisegnaTerreno(dis As ICadDisegno, ret As Boolean, vert As Boolean, val As Boolean, etic As Boolean,
                           falda As Boolean, zone As Boolean, lc As String, Optional i_strC As Integer = -1)

        Dim col_ter_s As Color
        Dim col_prfm, col_prfv As Color

        ' Profile colours are read once from the first global parameter set, and the joining
        ' segments below use them.
        col_prfm = g_dp.ParGlo(0).ParColor(SpParColore.ProfiloS)
        col_prfv = g_dp.ParGlo(0).ParColor(SpParColore.ProfiloL)

        dis.Livelli.Attiva("ProfiliTerreno")

        dis.AggiungiElemento(New PrxProfiloMonte(val, vert))
        ' Joins the first upstream profile point to the structure outline when it lies outside the
        ' outline's vertical range. Above the point returned by dis_punto_mur_0_, it connects to
        ' that point; below cp2 point (2,0), it connects there instead. For example, a profile
        ' start at z = 5 with the wall point at z = 3 gives a segment from (x0, 5) to the wall
        ' point. If neither condition holds, no segment is drawn.
        If (TRF1_prf_M_z(0) > dis_punto_mur_0_.y) Then
            Dim pt1m, pt2m As G2dPunto
            pt1m = New G2dPunto(TRF1_prf_M_x(0), TRF1_prf_M_z(0))
            pt2m = dis_punto_mur_0_()
            dis.AggiungiSegmento(pt1m, pt2m, , col_prfm)
        ElseIf (TRF1_prf_M_z(0) < cp2_cz(2, 0)) Then
            Dim pt1m, pt2m As G2dPunto
            pt1m = New G2dPunto(TRF1_prf_M_x(0), TRF1_prf_M_z(0))
            pt2m = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
            dis.AggiungiSegmento(pt1m, pt2m, , col_prfm)
        End If

        dis.AggiungiElemento(New PrxProfiloValle(val, vert))
        ' Same rule for the downstream side, using dis_punto_mur_3_ and cp2 point (3,0).
        If (TRF1_prf_V_z(0) > dis_punto_mur_3_.y) Then
            Dim pt1v, pt2v As G2dPunto
            pt1v = New G2dPunto(TRF1_prf_V_x(0), TRF1_prf_V_z(0))
            pt2v = dis_punto_mur_3_()
            dis.AggiungiSegmento(pt1v, pt2v, , col_prfv)
        ElseIf (TRF1_prf_V_z(0) < cp2_cz(3, 0)) Then
            Dim pt1v, pt2v As G2dPunto
            pt1v = New G2dPunto(TRF1_prf_V_x(0), TRF1_prf_V_z(0))
            pt2v = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
            dis.AggiungiSegmento(pt1v, pt2v, , col_prfv)
        End If

        dis.Livelli.Attiva("Terreno")

        Dim gstile_testo As CadStileTesto
        ' The text style is boxed: a black border over a WhiteSmoke background, so area labels
        ' stay readable on top of tiled fills.
        gstile_testo = dis.Stili.AggiungiStileTesto(opz_h_txt_str, "Arial", True)
        gstile_testo.UsaSfondo = True : gstile_testo.UsaBordo = True
        gstile_testo.TrattoBordo.Spessore = 0.01
        gstile_testo.RiempimentoBordo.Tipo = CadDatiTinta.TipoRetino.Colore : gstile_testo.RiempimentoBordo.Colore = Color.Black
        gstile_testo.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Colore : gstile_testo.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim gstile_tratto As CadStileTratto
        ' Dashed stroke pattern of 0.2 on and 0.1 off. It is reused for stratum boundaries, zone
        ' boundaries and the slope line.
        gstile_tratto = dis.Stili.AggiungiStileTratto(0.1)
        gstile_tratto.Tratto.Spessore = 0.1 : gstile_tratto.Tratto.Tratteggio = {0.2, 0.1}
        gstile_tratto.UsaRiempimento = True
        gstile_tratto.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore : gstile_tratto.Riempimento.Colore = Color.Gray

        Dim pt1, pt2, pt3, pt4, pt5, pt6 As G2dPunto
        pt5 = New G2dPunto : pt2 = New G2dPunto : pt3 = New G2dPunto : pt4 = New G2dPunto : pt6 = New G2dPunto

        Dim xm, xv, zt As Double, i, j As Integer
        xm = TRF1_prf_M_x(0) + poldb_prfM.Limiti.Base
        xv = TRF1_prf_V_x(0) - poldb_prfV.Limiti.Base

        ' zt is the lowest level of interest. The bottom edge at zt and the two vertical edges up
        ' to the last vertex of each profile close the section into a frame.
        zt = mu3_z_minima_interesse_()
        pt1 = New G2dPunto(poldb_prfV.Vertice(TRF1_prf_V_num - 1).x, zt)
        pt6 = New G2dPunto(poldb_prfM.Vertice(TRF1_prf_M_num - 1).x, zt)
        dis.AggiungiSegmento(pt1, pt6, , Color.Black)
        dis.AggiungiSegmento(pt1, poldb_prfV.Vertice(TRF1_prf_V_num - 1), , Color.Black)
        dis.AggiungiSegmento(pt6, poldb_prfM.Vertice(TRF1_prf_M_num - 1), , Color.Black)

        If (val) Then 'label mu3
            ' Starts at 1, so stratum 0 never gets a boundary line. A dashed segment is drawn only
            ' when both intersection points of a side were found, meaning neither is marked
            ' Niente.
            For i = 1 To TRF1_str_num - 1
                If (strdb_p1vi(i).Cosa <> InfoPuntoIntersezione.CheCosa.Niente AndAlso strdb_p2ve(i).Cosa <> InfoPuntoIntersezione.CheCosa.Niente) Then
                    pt2 = New G2dPunto(strdb_p2ve(i).Punto.x, strdb_p2ve(i).Punto.y)
                    pt3 = New G2dPunto(strdb_p1vi(i).Punto.x, strdb_p1vi(i).Punto.y)
                    dis.AggiungiSegmento(pt2, pt3, , Color.Black, gstile_tratto.Indice)
                End If
                If (strdb_p1mi(i).Cosa <> InfoPuntoIntersezione.CheCosa.Niente AndAlso strdb_p2me(i).Cosa <> InfoPuntoIntersezione.CheCosa.Niente) Then
                    pt1 = New G2dPunto(strdb_p2me(i).Punto.x, strdb_p2me(i).Punto.y)
                    pt6 = New G2dPunto(strdb_p1mi(i).Punto.x, strdb_p1mi(i).Punto.y)
                    dis.AggiungiSegmento(pt1, pt6, , Color.Black, gstile_tratto.Indice)
                End If
            Next
        End If

        If (etic) Then
            Dim ptm As New G2dPunto
            ' The label of stratum 0 is offset by (10, -10) from the first upstream vertex, or
            ' from zone 1's end point when zone 1 exists.
            If (Not TRF1_zona1_si) Then
                ptm = poldb_prfM.Vertice(0).Traslato(10, -10)
            Else
                ptm = TRF1_zona1_p2.Traslato(10, -10)
            End If
            Dim contpt As Integer
            dis.AggiungiTesto(ptm, TestoStrato(0, lc), 0.0, Allineamento.SottoDestra)

            ' Each stratum label goes on the first polygon whose centroid lies right of the first
            ' upstream vertex. If none does, it falls back to the last polygon. Example: centroids
            ' at x = -5, 2, 8 with the vertex at x = 0 give contpt = 1. Strata with no polygons
            ' get no label.
            For i = 1 To TRF1_str_num - 1
                If (poldb_str_n(i) > 0) Then
                    contpt = poldb_str_n(i) - 1
                    For j = 0 To poldb_str_n(i) - 1
                        If (poldb_str(j, i).Baricentro.x > poldb_prfM.Vertice(0).x) Then
                            contpt = j
                            Exit For
                        End If
                    Next
                    pt6 = poldb_str(contpt, i).Baricentro()
                    dis.AggiungiTesto(pt6, TestoStrato(i, lc), 0.0, Allineamento.SopraCentro)
                End If
            Next

            ' The Winkler label is shown when there are no piles, or when there are piles and the
            ' foundation option index equals 1.
            If (Not ESG1_pali_si OrElse (ESG1_pali_si AndAlso (g_dp.ParGlo(0).ParIndiceStringa(SpParIStringa.Fondazioni) = 1))) Then
                Dim pt As New G2dPunto, str1 = String.Empty
                pt = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)) '«Winkler = 3kg/cm³, 300kPa/m, 30kN/m², 30T/m³

                ' The language comparison ignores case, so "EN" also selects the English wording.
                ' Any other code falls back to the other wording.
                If String.Compare(lc, "en", True) = 0 Then
                    str1 = "^^^^^^^^^^^^^^^^" & vbNewLine &
                        "modul. Winkler :" & vbNewLine &
                        g_dp.UnitaMisura.TestoMisura(FEM_temp_Winkler, UMisConvenzioni.Tipologia.ForceLength3, UMis.OpzTesto.Predefinito)
                Else
                    str1 = "^^^^^^^^^^^^^^^^" & vbNewLine &
                        "coeff. Winkler :" & vbNewLine &
                        g_dp.UnitaMisura.TestoMisura(FEM_temp_Winkler, UMisConvenzioni.Tipologia.ForceLength3, UMis.OpzTesto.Predefinito)
                End If

                ' The compact "W=" form replaces whichever multi-line text was built above.
                If (opz_etich_stringate = True) Then
                    str1 = "W=" & g_dp.UnitaMisura.TestoMisura(FEM_temp_Winkler, UMisConvenzioni.Tipologia.ForceLength3, UMis.OpzTesto.Predefinito)
                End If
                dis.AggiungiTesto(pt.Traslato(5, -5), str1, 0.0, Allineamento.SottoDestra)
            End If
        End If
        ' A zone is drawn only if both of its legs, p0 to p1 and p1 to p2, are longer than 0.01.
        ' This skips degenerate zones.
        If (TRF1_zona1_si AndAlso DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 AndAlso DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01) Then
            If (val) Then
                dis.AggiungiSegmento(TRF1_zona1_p1, TRF1_zona1_p2, , Color.Black, gstile_tratto.Indice)
            End If
            If (etic) Then
                Dim ptz1 As New G2dPunto
                ptz1 = TRF1_zona1_p2.Traslato(-50, -30)
                dis.AggiungiTesto(ptz1, TestoStrato(-1, lc), 0.0, Allineamento.SottoDestra)
            End If
        End If
        If (TRF1_zona2_si AndAlso DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 AndAlso DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01) Then
            If (val) Then
                dis.AggiungiSegmento(TRF1_zona2_p1, TRF1_zona2_p2, , Color.Black, gstile_tratto.Indice)
            End If
            If (etic) Then
                Dim ptz1 As New G2dPunto
                ptz1 = TRF1_zona2_p2.Traslato(50, -30)
                ' Zone 2's label is offset to the right (+50), mirroring zone 1's offset to the
                ' left (-50).
                dis.AggiungiTesto(ptz1, TestoStrato(-2, lc), 0.0)
            End If
        End If

        dis.Stili.AttivaStileRetino(0)
        dis.Livelli.Attiva("Terreno_pol")

        Dim gstile_retino As CadStileRetino
        Dim areab As Double

        ' One fill style is created per stratum, before that stratum's polygons are added. In tile
        ' mode the image and scale come from the soil type, which is looked up through
        ' TRF1_str_punter. Rock uses a finer scale of 0.08; the other two types use 0.1.
        For i = 0 To TRF1_str_num - 1

            gstile_retino = New CadStileRetino
            gstile_retino = New CadStileRetino
            gstile_retino = dis.Stili.AggiungiStileRetino(True)
            gstile_retino.UsaRiempimento = True

            If (i_strC = -1) Then
                If (ret) Then
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Piastrella
                    Select Case TRF1_ter_tipo(TRF1_str_punter(i))
                        Case Tipo_Ter.coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_argilla_sabbiosa_marrone)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.non_coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_sabbia_ghiaiosa)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.roccia
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_pietra_aggregata)
                            gstile_retino.Riempimento.PiastrellaScala = 0.08
                    End Select
                Else
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
                End If

                ' The soil colour is set in tile mode as well as in flat-colour mode.
                col_ter_s = TRF1_ter_col(TRF1_str_punter(i))
                gstile_retino.Riempimento.Colore = col_ter_s
            Else
                gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore

                ' Highlight mode: only the stratum at index i_strC keeps its soil colour in the
                ' fill, and every other stratum is filled white.
                If (i = i_strC) Then
                    col_ter_s = TRF1_ter_col(TRF1_str_punter(i))
                    gstile_retino.Riempimento.Colore = col_ter_s
                Else
                    gstile_retino.Riempimento.Colore = Color.White
                End If
            End If

            For j = 0 To poldb_str_n(i) - 1
                dis.AggiungiPoligono(poldb_str(j, i), , col_ter_s)

                If val Then
                    ' Two concentric circles (radius 15 and 1) mark each polygon's reference
                    ' point.
                    dis.AggiungiCerchio((poldb_str_pt(j, i)), 15, , Color.Black)
                    dis.AggiungiCerchio((poldb_str_pt(j, i)), 1, , Color.Black)

                    areab = poldb_str(j, i).Area
                    ' The label shows the position and area. For example, polygon 2 of 5 with area
                    ' 12.34 reads "2di5" on one line and "Area=12.3" on the next, because N1 keeps
                    ' one decimal place.
                    dis.AggiungiTesto((poldb_str_pt(j, i)), String.Format("{0}di{1}{2}Area={3:N1}", j + 1, poldb_str_n(i), vbNewLine, areab), 0.0, Allineamento.SopraCentro, String.Empty, Color.Black, gstile_testo.Indice)
                End If
            Next
        Next

        ' The zones repeat the stratum fill logic using the soil record pointed to by
        ' TRF1_zona1_punter or TRF1_zona2_punter. Here the marker and label go at each polygon's
        ' centroid, not at a stored point.
        If zone Then
            If (TRF1_zona1_si AndAlso DistanzaPuntoPunto(TRF1_zona1_p0, TRF1_zona1_p1) > 0.01 AndAlso DistanzaPuntoPunto(TRF1_zona1_p1, TRF1_zona1_p2) > 0.01) Then
                dis.Stili.AttivaStileRetino(0)
                dis.Livelli.Attiva("Terreno_pol")

                gstile_retino = New CadStileRetino
                gstile_retino = New CadStileRetino
                gstile_retino = dis.Stili.AggiungiStileRetino(True)
                gstile_retino.UsaRiempimento = True

                If (ret) Then
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Piastrella
                    Select Case TRF1_ter_tipo(TRF1_zona1_punter)
                        Case Tipo_Ter.coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_argilla_sabbiosa_marrone)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.non_coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_sabbia_ghiaiosa)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.roccia
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_pietra_aggregata)
                            gstile_retino.Riempimento.PiastrellaScala = 0.08
                    End Select
                Else
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore

                End If
                col_ter_s = TRF1_ter_col(TRF1_zona1_punter)
                gstile_retino.Riempimento.Colore = col_ter_s

                Dim i2 As Integer
                For i2 = 0 To poldb_zona1_n - 1
                    dis.AggiungiPoligono(poldb_zona1(i2), , col_ter_s)
                    If val Then
                        Dim ptb As G2dPunto = poldb_zona1(i2).Baricentro
                        Dim areabs As Double = poldb_zona1(i2).Area
                        dis.AggiungiCerchio(ptb, 15, , Color.Black)
                        dis.AggiungiCerchio(ptb, 1, , Color.Black)
                        dis.AggiungiTesto(ptb, String.Format("{0}di{1}{2}Area={3:N1}", i2 + 1, poldb_zona1_n, vbNewLine, areabs), 0.0, Allineamento.SopraCentro, String.Empty, Color.Black, gstile_testo.Indice)
                    End If
                Next
            End If

            If (TRF1_zona2_si AndAlso DistanzaPuntoPunto(TRF1_zona2_p0, TRF1_zona2_p1) > 0.01 AndAlso DistanzaPuntoPunto(TRF1_zona2_p1, TRF1_zona2_p2) > 0.01) Then
                dis.Stili.AttivaStileRetino(0)
                dis.Livelli.Attiva("Terreno_pol")

                gstile_retino = New CadStileRetino
                gstile_retino = New CadStileRetino
                gstile_retino = dis.Stili.AggiungiStileRetino(True)
                gstile_retino.UsaRiempimento = True

                If (ret) Then
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Piastrella
                    Select Case TRF1_ter_tipo(TRF1_zona2_punter)
                        Case Tipo_Ter.coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_argilla_sabbiosa_marrone)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.non_coesivo
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_sabbia_ghiaiosa)
                            gstile_retino.Riempimento.PiastrellaScala = 0.1
                        Case Tipo_Ter.roccia
                            gstile_retino.Riempimento.Piastrella = Risorse.CaricaImmagine(NomeImmagine.Piastrella_pietra_aggregata)
                            gstile_retino.Riempimento.PiastrellaScala = 0.08
                    End Select
                Else
                    gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
                End If

                col_ter_s = TRF1_ter_col(TRF1_zona2_punter)
                gstile_retino.Riempimento.Colore = col_ter_s

                Dim i2 As Integer
                For i2 = 0 To poldb_zona2_n - 1
                    dis.AggiungiPoligono(poldb_zona2(i2), , col_ter_s)
                    If val Then
                        Dim ptb As G2dPunto = poldb_zona2(i2).Baricentro
                        Dim areabs As Double = poldb_zona2(i2).Area
                        dis.AggiungiCerchio(ptb, 15, , Color.Black)
                        dis.AggiungiCerchio(ptb, 1, , Color.Black)
                        dis.AggiungiTesto(ptb, String.Format("{0}di{1}{2}Area={3:N1}", i2 + 1, poldb_zona2_n, vbNewLine, areabs), 0.0, Allineamento.SopraCentro, String.Empty, Color.Black, gstile_testo.Indice)
                    End If
                Next

            End If
        End If

        ' With falda set, both profile polylines are redrawn on top, red for upstream and lime for
        ' downstream, even when no water table exists.
        If (falda) Then 'FALDA
            If TRF1_fld_si Then
                gstile_retino = New CadStileRetino
                gstile_retino = New CadStileRetino
                gstile_retino = dis.Stili.AggiungiStileRetino(True)
                gstile_retino.UsaRiempimento = True
                gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
                gstile_retino.Riempimento.Colore = Color.FromArgb(200, 140, 198, 255)
                ' The final fill is a linear gradient at 270 between two translucent blues (alpha
                ' 100), so the soil under the water stays visible.
                gstile_retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
                gstile_retino.Riempimento.GradLinColore0 = Color.FromArgb(100, 141, 254, 249) 'Azzurrino chiarissimo
                gstile_retino.Riempimento.GradLinColore1 = Color.FromArgb(100, 1, 53, 226) 'Azzurro scuro 
                gstile_retino.Riempimento.GradLinAngolo = 270
                dis.AggiungiPoligono(poldb_falda, , Color.Blue)
            End If
            dis.AggiungiPolilinea(poldb_prfM, , Color.Red)
            dis.AggiungiPolilinea(poldb_prfV, , Color.Lime)

        End If

        ' The slope line is drawn only when ka is not already computed, the ka-calculation option
        ' index is 1, and the upstream profile has at least two vertices. m and q are used as the
        ' slope and intercept of y = m·x + q.
        If (Not FEM_temp_ka AndAlso g_dp.ParGlo(0).ParIndiceStringa(SpParIStringa.KaEseguiCalcolo) = 1 AndAlso poldb_prfM.NumVertici > 1) Then 'ANGOLO
            Dim m, q As Double
            CalcolaPen(m, q)
            ' The angle is Atan(m) converted to degrees. For example, m = 0.5 gives about 26.6°.
            Dim a As Double = Math.Atan(m)
            Dim ptA, ptB As G2dPunto
            ' The fitted line spans from the first to the last upstream vertex x, evaluated on the
            ' line rather than on the profile.
            ptA = New G2dPunto(poldb_prfM.Vertice(0).x, poldb_prfM.Vertice(0).x * m + q)
            ptB = New G2dPunto(poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x * m + q)
            dis.AggiungiSegmento(ptA, ptB, , Color.Red, gstile_tratto.Indice)
            dis.AggiungiTesto(PuntoMedio(ptA, ptB, 0.75), String.Format("{0:N1}°", a * 180 / System.Math.PI), , Allineamento.SopraCentro, String.Empty,
                  Color.Black, gstile_testo.Indice)
        End If

        ' Highlights the selected profile vertex only when its index is in range, so -1 or a stale
        ' index draws nothing.
        If prfM_i_vert >= 0 AndAlso prfM_i_vert < poldb_prfM.NumVertici Then 'applica quota
            dis.AggiungiCerchio(poldb_prfM.Vertice(prfM_i_vert), 10.0F, , Color.Lime)
            dis.AggiungiCerchio(poldb_prfM.Vertice(prfM_i_vert), 5.0F, , Color.Yellow)
        End If
        If prfV_i_vert >= 0 AndAlso prfV_i_vert < poldb_prfV.NumVertici Then 'applica quota
            dis.AggiungiCerchio(poldb_prfV.Vertice(prfV_i_vert), 10.0F, , Color.Lime)
            dis.AggiungiCerchio(poldb_prfV.Vertice(prfV_i_vert), 5.0F, , Color.Yellow)
        End If


    End Sub

    ''' <summary>
    ''' Returns the spread max − min of the X values for entry punfor, over its first
    ''' fe1_nrover(punfor) points. Both bounds start at point 0, so a count of 0 or 1 returns 0.
    ''' Example: X values 3, 7, 1 give 7 − 1 = 6.
    ''' </summary>
    Public Function MassimoIngombroFerroX_(ByVal punfor As Integer) As Double
        Dim i As Integer, xmin, progetto, xmax As Double
        xmin = fe1_Xfor(punfor, 0)
        xmax = fe1_Xfor(punfor, 0)
        For i = 0 To fe1_nrover(punfor) - 1
            xmin = Min(xmin, fe1_Xfor(punfor, i))
            xmax = Max(xmax, fe1_Xfor(punfor, i))
        Next

        progetto = xmax - xmin
        Return (progetto)
    End Function
    ''' <summary>
    ''' Returns the largest X over all fe1_nrofor entries. The running maximum is seeded from entry
    ''' 0's first point, and with no entries the function returns the Double default of 0.
    ''' </summary>
    Public Function MassimoXFerriTot_() As Double
        Dim p As Double
        For punfor As Integer = 0 To fe1_nrofor - 1
            p = fe1_Xfor(punfor, 0)
            If punfor = 0 Then MassimoXFerriTot_ = fe1_Xfor(punfor, 0)
            For i As Integer = 0 To fe1_nrover(punfor) - 1
                p = Min(p, fe1_Xfor(punfor, i))
                MassimoXFerriTot_ = Max(MassimoXFerriTot_, fe1_Xfor(punfor, i))
            Next
        Next
    End Function

    ''' <summary>
    ''' Same spread computation as the X version, applied to the Z values of entry punfor.
    ''' </summary>
    Public Function MassimoIngombroFerroZ_(ByVal punfor As Integer) As Double
        Dim i As Integer, zmin, progetto, zmax As Double
        zmin = fe1_Zfor(punfor, 0)
        zmax = fe1_Zfor(punfor, 0)
        For i = 0 To fe1_nrover(punfor) - 1
            zmin = Min(zmin, fe1_Zfor(punfor, i))
            zmax = Max(zmax, fe1_Zfor(punfor, i))
        Next

        progetto = zmax - zmin
        Return (progetto)
    End Function

End Module
