' Draws construction views as CAD drawings: DisegnaConcio draws one wall segment (concio) with its
' fill, outline, optional vertex labels, dimension annotations and reference axes, and DisegnaPalo
' draws one pile row as a polygon with an optional description label. Both read geometry and
' settings from module-level arrays and options (ESG1_*, cp2_cx/cp2_cz, opz_*) and add styles to
' the drawing before adding the entities they apply to. For one elevation, DisegnaConcio is called
' once per concio index, and the last index also adds the total-height dimension. Dimension text
' carries pipe-delimited key=value strings (info, xp, yp, val) that hold the text position and the
' measured value.
Partial Module Disegni
    'CONCI
    Public Sub DisegnaConcio(ByVal dis As MideVan.ICadDisegno, ByVal icon As Integer, ByVal td As Tipo_Disegno, ByVal arm As Boolean, Optional ByVal vert As Boolean = False, Optional ByVal evid As Boolean = False)

        Dim trat As MideVan.CadStileTratto
        Dim retB As MideVan.CadStileRetino
        Dim ta As MideVan.CadStileTesto
        Dim qta As MideVan.CadStileQuota
        Dim qtaf As MideVan.CadStileQuota

        Dim xp1 As Double
        Dim yp As Double

        Dim str As String = ""

        Dim aI As MideVan.G2d.Allineamento
        Dim aE As MideVan.G2d.Allineamento
        Dim aALLFO As MideVan.G2d.Allineamento
        Dim aAllSA As MideVan.G2d.Allineamento
        Dim atD() As MideVan.G2dPunto
        Dim atS() As MideVan.G2dPunto
        Dim pcon As MideVan.G2dPoligono
        Dim pfon As MideVan.G2dPoligono
        Dim vet As MideVan.G2dVettore
        Dim pm As New MideVan.G2dPunto
        Dim trasp As Integer

        ' Labels added later are drawn over a WhiteSmoke background box so they stay readable on
        ' top of the fills.
        ta = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        ta.UsaSfondo = True
        ta.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        ta.RiempimentoSfondo.Colore = Color.WhiteSmoke
        '
        aI = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Praticamentecetrato)
        aE = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Sotto)
        aALLFO = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Sotto)
        aAllSA = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.Praticamentecetrato)
        'tratti e retini
        trat = dis.Stili.AggiungiStileTratto(0.1, True)

        retB = New MideVan.CadStileRetino
        retB = dis.Stili.AggiungiStileRetino(True)
        retB.UsaRiempimento = True
        ' Alpha of the fill colours: opaque (255) by default, or 100 when arm is set so the fill
        ' becomes see-through.
        trasp = 255
        If arm = True Then trasp = 100
        Select Case td
            Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
                'retino base
                If ESG1_elev_conc_num = 1 Then evid = False
                ' Masonry wall types get a tiled masonry image, and other types get a grey
                ' diagonal gradient. When highlighted, the tint switches to light blue, and the
                ' non-masonry types get a flat colour instead of the gradient.
                If evid = False Then
                    If ESG1_tipo = Tipo_Muro.a_muratura Or ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        retB.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Piastrella
                        retB.Riempimento.Colore = Color.FromArgb(trasp, 230, 230, 230)
                        retB.Riempimento.Piastrella = Risorse.CaricaImmagine(MideVan.Risorse.NomeImmagine.MuraturaEstesa) 'Muratura
                        retB.Riempimento.PiastrellaAngolo = 0.0
                        retB.Riempimento.PiastrellaScala = 0.075
                    Else
                        retB.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
                        retB.Riempimento.GradLinColore0 = Color.FromArgb(trasp, 210, 210, 210)
                        retB.Riempimento.GradLinColore1 = Color.FromArgb(trasp, 180, 180, 180)
                        retB.Riempimento.GradLinAngolo = -45
                    End If
                Else
                    If ESG1_tipo = Tipo_Muro.a_muratura Or ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        retB.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Piastrella
                        retB.Riempimento.Colore = Color.FromArgb(trasp, 174, 215, 255) 'Blu
                        retB.Riempimento.Piastrella = Risorse.CaricaImmagine(MideVan.Risorse.NomeImmagine.MuraturaEstesa) 'Muratura
                        retB.Riempimento.PiastrellaAngolo = 0.0
                        retB.Riempimento.PiastrellaScala = 0.075
                    Else
                        retB.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
                        retB.Riempimento.Colore = Color.FromArgb(trasp, 174, 215, 255) 'Blu
                    End If
                End If

            ' The Bianco drawing type ignores evid and the wall type and fills with plain white.
            ' Any other type falls through, so retB keeps no explicit fill kind.
            Case Tipo_Disegno.Bianco
                retB.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
                retB.Riempimento.Colore = Color.White
        End Select

        ' The concio outline and the foundation outline are both built as polygons. The foundation
        ' polygon is used only later, as a lower bound for where the height dimensions are placed.
        atD = dis_contorno_concio_(icon)
        pcon = New MideVan.G2dPoligono(atD)
        atS = dis_contorno_fondazione_()
        pfon = New MideVan.G2dPoligono(atS)

        ' When the lower and upper sections of this concio pass the compatibility check, the
        ' outline is drawn in black. Otherwise it is drawn in red as a visual warning, and no
        ' inner lines are added.
        If se3_sezioni_compatibili_(ESG1_elev_punSez_inf(icon), ESG1_elev_punSez_sup(icon)) = True Then
            dis.AggiungiPoligono(pcon, "", Color.Black)
            Dim pIH As Integer = ESG1_elev_punSez_sup(icon)
            Dim pIL As Integer = ESG1_elev_punSez_inf(icon)
            ' Inner lines are drawn only when both sections have the same shape. Each line joins
            ' the same vertex index (7 and 6, or 15 and 14) of section 0 and section 1, and
            ' rectangular sections get none.
            If se2_tipo(pIH) = se2_tipo(pIL) Then
                Select Case se2_tipo(pIH)
                    Case FormaSezione.Rettangolare
                    Case FormaSezione.T_Rovescia_Simmetrica, FormaSezione.T_Simmetrica
                        Dim p1cont As MideVan.G2dPunto = dis_vertice_sezione(icon, 0, 0, 7)
                        Dim p2cont As MideVan.G2dPunto = dis_vertice_sezione(icon, 1, 0, 7)
                        dis.AggiungiSegmento(p1cont, p2cont, "", Color.Black)
                        p1cont = dis_vertice_sezione(icon, 0, 0, 6)
                        p2cont = dis_vertice_sezione(icon, 1, 0, 6)
                        dis.AggiungiSegmento(p1cont, p2cont, "", Color.Black)
                    Case FormaSezione.T_Doppia_Simmetrica
                        Dim p1cont As MideVan.G2dPunto = dis_vertice_sezione(icon, 0, 0, 15)
                        Dim p2cont As MideVan.G2dPunto = dis_vertice_sezione(icon, 1, 0, 15)
                        dis.AggiungiSegmento(p1cont, p2cont, "", Color.Black)
                        p1cont = dis_vertice_sezione(icon, 0, 0, 14)
                        p2cont = dis_vertice_sezione(icon, 1, 0, 14)
                        dis.AggiungiSegmento(p1cont, p2cont, "", Color.Black)
                End Select
            End If
        Else
            dis.AggiungiPoligono(pcon, "", Color.Red)
        End If

        'punti
        If vert = True Then
            If evid = True Then

                ' Vertices 0–3 are marked with a circle and a label "vertex(concio)", where the
                ' concio number is 1-based. For example, icon = 2 gives "0(3)" at vertex 0. Each
                ' label uses its own alignment so the four labels fall on different sides of their
                ' corners. This needs pcon to have at least four vertices.
                dis.AggiungiCerchio(pcon.Vertice(0), 3, "", Color.Red)
                dis.AggiungiTesto(pcon.Vertice(0), "0" + "(" + (icon + 1).ToString + ")", 0, aI, "", Color.Orange)
                dis.AggiungiCerchio(pcon.Vertice(1), 3, "", Color.Red)
                dis.AggiungiTesto(pcon.Vertice(1), "1" + "(" + (icon + 1).ToString + ")", 0, aE, "", Color.Orange)
                dis.AggiungiCerchio(pcon.Vertice(2), 3, "", Color.Red)
                dis.AggiungiTesto(pcon.Vertice(2), "2" + "(" + (icon + 1).ToString + ")", 0, aALLFO, "", Color.Orange)
                dis.AggiungiCerchio(pcon.Vertice(3), 3, "", Color.Red)
                dis.AggiungiTesto(pcon.Vertice(3), "3" + "(" + (icon + 1).ToString + ")", 0, aAllSA, "", Color.Orange)

            End If
        End If

        'quote tutto il progetto
        Dim pb As MideVan.G2dPunto
        Dim patf As MideVan.G2d.Allineamento
        Dim alla As MideVan.G2d.Allineamento
        Select Case td

            Case Tipo_Disegno.TecnicoQuotato
                ' Text-only dimension style with no arrowheads, used for the edge-length
                ' annotations on the top and bottom edges.
                qta = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                qta.DisegnaSoloTesto = True
                qta.StilePuntaFreccia = MideVan.Cad.TipoPuntaFreccia.Nulla
                qta.UsaSfondoTesto = True
                qta.RiempimentoSfondoTesto.Colore = Color.AliceBlue
                qta.AdattaTesto = False
                qta.NumeroDecimali = 1
                patf = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Praticamentecetrato)
                alla = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Sotto)
                ' The offset for the dimension on edge 0–3 is that edge's direction turned with
                ' Ruota90a and scaled to length 2. The text point is the midpoint of the offset
                ' edge, moved down 2.5.
                vet = New MideVan.G2dVettore(pcon.Vertice(0), pcon.Vertice(3))
                vet.Ruota90a()
                vet.Modulo = 2
                '-----
                pm = MideVan.G2d.PuntoMedio(pcon.Vertice(0).Traslato(vet), pcon.Vertice(3).Traslato(vet), 0.5)
                pm.y = pm.y - 2.5
                xp1 = pm.x
                yp = pm.y
                ' val is the true edge length, taken as the square root of the squared distance.
                ' For vertices (0,300) and (40,300) it is 40, and xp is 20 plus the x part of the
                ' offset.
                str = "|info=sup|xp=" & xp1.ToString & "|yp=" & yp.ToString & "|val=" & Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(pcon.Vertice(0), pcon.Vertice(3))).ToString & "|"

                dis.AggiungiQuota(pcon.Vertice(3), pcon.Vertice(0), pcon.Vertice(0).Traslato(vet), MideVan.Cad.TipoQuota.Orizzontale, alla, str, Color.Blue)

                ' The edge 1–2 is handled the same way, but turned the other way with Ruota270a
                ' and with the text moved up 2.5 instead of down.
                vet = New MideVan.G2dVettore(pcon.Vertice(1), pcon.Vertice(2))
                vet.Ruota270a()
                vet.Modulo = 2
                pm = MideVan.G2d.PuntoMedio(pcon.Vertice(2).Traslato(vet), pcon.Vertice(1).Traslato(vet), 0.5)
                pm.y = pm.y + 2.5
                xp1 = pm.x
                yp = pm.y
                str = "|info=inf|xp=" & xp1.ToString & "|yp=" & yp.ToString & "|val=" & Math.Sqrt(MideVan.G2d.DistanzaPuntoPunto2(pcon.Vertice(1), pcon.Vertice(2))).ToString & "|"

                dis.AggiungiQuota(pcon.Vertice(2), pcon.Vertice(1), pcon.Vertice(1).Traslato(vet), MideVan.Cad.TipoQuota.Orizzontale, patf, str, Color.Blue)

                ' Second dimension style for the height dimensions: round dot ends, thin lines,
                ' short extension lines, and text placed slightly into the line (negative
                ' distance).
                qtaf = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                qtaf.StilePuntaFreccia = MideVan.Cad.TipoPuntaFreccia.Pallino
                qtaf.Linea.Spessore = 0.01F
                qtaf.Estensione.Spessore = 0.01F
                qtaf.LunghezzaMaxEstensione = 1
                qtaf.DistanzaEstensione = 1
                qtaf.DistanzaTestoLinea = -0.25

                qtaf.DimensioniPuntaFreccia = 0.5
                qtaf.UsaSfondoTesto = True
                qtaf.RiempimentoSfondoTesto.Colore = Color.AliceBlue
                qtaf.AdattaTesto = False
                qtaf.NumeroDecimali = 1

                ' The base point for the height dimensions is whichever of the two wall points
                ' lies further right.
                If dis_punto_mur_0_.x >= dis_punto_mur_1_.x Then
                    pb = dis_punto_mur_0_()
                Else
                    pb = dis_punto_mur_1_()
                End If

                'se le piastre sono troppo piccole, la quota viene posizionata sotto le piastre
                If pb.x < pfon.Vertice(1).x Then
                    pb = pfon.Vertice(1)
                End If

                ' Per-concio heights are shown only when there are several conci. They go 15 units
                ' right of pb. Text y is midway between vertices 1 and 0. For example, with y = 0
                ' and y = 300, val is 300 and yp is 150. The text x is moved 5 units left, and the
                ' 0-based concio index is added to the string.
                If ESG1_elev_conc_num > 1 Then
                    vet = New MideVan.G2dVettore(1, 0, 15)
                    xp1 = pb.Traslato(vet).x
                    yp = pcon.Vertice(1).y + 0.5 * Math.Abs(pcon.Vertice(1).y - pcon.Vertice(0).y)

                    pm = New MideVan.G2dPunto(xp1, yp)
                    pm.x = pm.x - 5

                    str = "|info=hc|xp=" & pm.x.ToString & "|yp=" & pm.y.ToString & "|val=" & (Math.Abs(pcon.Vertice(1).y - pcon.Vertice(0).y)).ToString & "|concio=" & icon.ToString & "|"

                    dis.AggiungiQuota(pcon.Vertice(1), pcon.Vertice(0), pb.Traslato(vet), MideVan.Cad.TipoQuota.Allineata, patf, str, Color.Blue)
                End If
                'disegno l'ultimo concio la qt. allineata dell'altezza totale
                'disegno quota h max
                If icon = ESG1_elev_conc_num - 1 Then
                    vet = New MideVan.G2dVettore(dis_punto_mur_0_(), dis_punto_mur_1_())
                    vet.Ruota90a()
                    If ESG1_elev_conc_num = 1 Then
                        vet.Modulo = 15
                    Else
                        vet.Modulo = 30
                    End If
                    pm = pb.Traslato(vet)
                    ' The text point keeps the offset x, and y is set midway between the two wall
                    ' points. val is their vertical distance.
                    pm = New MideVan.G2dPunto(pm.x, 0.5 * (dis_punto_mur_1_.y + dis_punto_mur_0_.y))
                    pm.x = pm.x - 5
                    str = "|info=hctot|xp=" & pm.x.ToString & "|yp=" & pm.y.ToString & "|val=" & (Math.Abs(dis_punto_mur_1_.y - dis_punto_mur_0_.y)).ToString & "|"

                    dis.AggiungiQuota(dis_punto_mur_1_, dis_punto_mur_0_, pb.Traslato(vet), MideVan.Cad.TipoQuota.Allineata, patf, str, Color.Blue)
                End If
            Case Else
        End Select

        'Disegno assi 
        If tmp_dis_assi Then

            Dim pa1 As MideVan.G2dPunto
            Dim yminz As Double
            Dim ymaxz As Double
            co3_estremi_z(0, yminz, ymaxz)
            pa1 = New MideVan.G2dPunto(0, yminz)

            dis.AggiungiCerchio(pa1, 1.5, "", Color.Red)
            dis.AggiungiCerchio(pa1.Traslato(15, 0), 1.2, "", Color.Red)
            dis.AggiungiCerchio(pa1.Traslato(0, 15), 1.2, "", Color.Red)
            dis.AggiungiSegmento(pa1, pa1.Traslato(15, 0), "", Color.Red)
            dis.AggiungiSegmento(pa1, pa1.Traslato(0, 15), "", Color.Red)
            dis.AggiungiTesto(pa1.Traslato(15, 0), "X", 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Praticamentecetrato), "", Color.Red)
            dis.AggiungiTesto(pa1.Traslato(0, 15), "Z", 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Praticamentecetrato), "", Color.Red)

        End If
    End Sub

    'PALI
    Public Sub DisegnaPalo(ByVal dis As MideVan.ICadDisegno, ByVal ipal As Integer, ByVal etichette As Boolean, ByVal lc As String)

        Dim trat As MideVan.CadStileTratto
        Dim ret As MideVan.CadStileRetino
        Dim ta As MideVan.CadStileTesto

        Dim alp As MideVan.G2dPunto
        Dim alp_s As MideVan.G2dPunto
        Dim alp_d As MideVan.G2dPunto
        Dim alp_e As MideVan.G2dPunto
        Dim pp As MideVan.G2dPoligono
        Dim D As Double 'diam. palo (cm)

        Dim str As String = ""

        Dim aI As MideVan.G2d.Allineamento
        Dim vet90a As MideVan.G2dVettore

        Dim pb As New MideVan.G2dPunto
        'puntI
        Dim pm4 As MideVan.G2dPunto, pm5 As MideVan.G2dPunto

        'Set stile etichette
        ta = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        ta.UsaSfondo = True
        ta.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
        ta.RiempimentoSfondo.Colore = Color.WhiteSmoke
        '
        aI = New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Praticamentecetrato)
        'tratti e retini
        trat = dis.Stili.AggiungiStileTratto(0.1, True)
        ret = New MideVan.CadStileRetino
        ret = dis.Stili.AggiungiStileRetino(True)
        ret.UsaRiempimento = True
        Dim trasp As Integer = 255

        ' Micropiles get a lighter grey gradient than the other pile types. The diameter D is also
        ' read from a different array depending on the type.
        ret.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            ret.Riempimento.GradLinColore0 = Color.FromArgb(trasp, 235, 235, 235)
            ret.Riempimento.GradLinColore1 = Color.FromArgb(trasp, 210, 210, 210)
        Else
            ret.Riempimento.GradLinColore0 = Color.FromArgb(trasp, 210, 210, 210)
            ret.Riempimento.GradLinColore1 = Color.FromArgb(trasp, 180, 180, 180)
        End If

        ret.Riempimento.GradLinAngolo = -45
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            D = ESG1_pali_micro_dB(ipal)
        Else
            D = ESG1_pali_cls_diam(ipal)
        End If

        ' The pile head starts at x = cp2_cx(3,0) plus the row distance. A vertical line through
        ' it is intersected with the line through cp2 points 3 and 2, so alp lands on that line.
        alp = New MideVan.G2dPunto(0, 0)
        alp.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)
        Dim p1 As New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
        Dim ptemp As MideVan.G2dPunto
        Dim v1 As New MideVan.G2dVettore(p1, New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)))
        ptemp = alp
        Dim v2 As New MideVan.G2dVettore(0, 1)
        MideVan.G2d.IntersecaRette(ptemp, v2, New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), v1, alp)

        alp_s = Nothing
        ' The tip is first placed straight below the head at the pile length. The head-to-tip
        ' vector is then rotated by the inclination converted from degrees to radians (for
        ' example, 10° gives −0.1745 rad), which keeps the length and tilts the axis.
        alp_s = alp.Traslato(0, -ESG1_pali_lung(ipal))
        Dim vett_inclin As New MideVan.G2dVettore(alp, alp_s)
        vett_inclin.Ruota(-ESG1_pali_incl(ipal) * Math.PI / 180)
        alp_s = alp.Traslato(vett_inclin)
        'diametro
        vet90a = Nothing
        vet90a = vett_inclin
        ' A perpendicular of half the diameter gives the two side points at the tip, alp_d and
        ' alp_e.
        vet90a.Ruota90a()
        vet90a.Modulo = D * 0.5
        alp_d = Nothing
        alp_e = Nothing
        alp_d = alp_s.Traslato(vet90a)
        alp_e = alp_s.Traslato(vet90a * (-1))

        pm4 = Nothing
        pm5 = Nothing
        ' Each side is extended along the pile axis until it meets the line through cp2 points 3
        ' and 2, so the top of the pile follows that line.
        MideVan.G2d.IntersecaRette(alp_d, vett_inclin, New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), v1, pm4)
        MideVan.G2d.IntersecaRette(alp_e, vett_inclin, New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), v1, pm5)
        ' Seven vertices: head, side top, side tip, tip, other side tip, other side top, and the
        ' head repeated to close the outline.
        pp = New MideVan.G2dPoligono(7)
        pp.Vertice(0) = alp
        pp.Vertice(1) = pm4
        pp.Vertice(2) = alp_d
        pp.Vertice(3) = alp_s
        pp.Vertice(4) = alp_e
        pp.Vertice(5) = pm5
        pp.Vertice(6) = pp.Vertice(0)
        dis.AggiungiPoligono(pp, "", Color.Black)

        'ETICHETTE
        If etichette = True Then
            Dim taA As MideVan.CadStileTesto
            taA = New MideVan.CadStileTesto
            taA = dis.Stili.AggiungiStileTesto(opz_h_txt_str, "Arial", True)
            taA.UsaSfondo = True
            taA.UsaBordo = True
            taA.TrattoBordo.Spessore = 0.01
            taA.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            taA.RiempimentoBordo.Colore = Color.Black
            taA.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Colore
            taA.RiempimentoSfondo.Colore = Color.WhiteSmoke
            Dim pA As MideVan.G2dPunto
            Dim pL As MideVan.G2dPunto
            Dim txt1 As String

            'posiz. etichette
            pA = Nothing
            'asse palo
            pL = Nothing
            ' The label is anchored to whichever of cp2 points 2 and 3 has the lower z. A point
            ' 100 units below it is then moved along a horizontal line onto the pile axis.
            If cp2_cz(2, 0) > cp2_cz(3, 0) Then
                pL = New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))
            Else
                pL = New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
            End If
            pA = pL.Traslato(0, -100)
            v2 = New MideVan.G2dVettore(1, 0)
            'intersez. retta con verticale
            MideVan.G2d.IntersecaRette(pA, v2, alp, vett_inclin, pA)

            txt1 = String.Empty
            ' The language check is case-insensitive. "en" gives English wording, and any other
            ' value gives Italian. Both versions show the 1-based row number, the type text, the
            ' diameter, length, spacing and inclination, over three lines.
            If String.Compare(lc, "en", True) = 0 Then
                txt1 = "- Row " + (ipal + 1).ToString + " - [" + lin_txt_(ESG1_pali_tipo(ipal), lc) + "];" + vbNewLine + "  Ø= " + D.ToString + " cm; len.= " + ESG1_pali_lung(ipal).ToString + " cm;" + vbNewLine + "  spc.= " + ESG1_pali_dst_P(ipal).ToString + " cm; inc.= " + ESG1_pali_incl(ipal).ToString + " °"
            Else
                txt1 = "- Fila " + (ipal + 1).ToString + " - [" + lin_txt_(ESG1_pali_tipo(ipal), lc) + "];" + vbNewLine + "  Ø= " + D.ToString + " cm; lung.= " + ESG1_pali_lung(ipal).ToString + " cm;" + vbNewLine + "  int.= " + ESG1_pali_dst_P(ipal).ToString + " cm; inc.= " + ESG1_pali_incl(ipal).ToString + " °"
            End If
            ' When opz_etich_stringate is set, the long description is replaced by the short tag
            ' "P.n", for example "P.1" for ipal = 0.
            If opz_etich_stringate Then txt1 = "P." + (ipal + 1).ToString
            ' The label is right-aligned and placed one diameter to the left of the axis point, so
            ' it stays clear of the pile outline.
            dis.AggiungiTesto(pA.Traslato(-D, 0), txt1, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.Sotto), "", Color.Black)
        End If

    End Sub

End Module
