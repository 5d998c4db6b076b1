' Adds outlines, symbols and optional text labels to a MideVan.ICadDisegno for several parts of a
' section. Sizes and positions come from module-level arrays and scalars, not from parameters.
' Each routine builds points from coordinate tables such as cp2_cx/cp2_cz, or from CalcolaXprfV
' evaluated at a height. It then hands closed polygons, segments or circles to the drawing. Labels
' are English when lc equals "en" (ignoring case) and Italian otherwise, and opz_etich_stringate
' shortens them to a brief code.
Partial Module Disegni

    ''' <summary>
    ''' Draws the key as a four-sided outline hanging below the line through cp2 points 2 and 3,
    ''' with a label under it when etichette is set. ESG1_dent_fmonte chooses where the key goes:
    ''' ESG1_dent_dist right of point 3, or with its right edge at point 2's x.
    ''' </summary>
    Public Sub DisegnaDente(ByVal dis As MideVan.ICadDisegno, ByVal etichette As Boolean, ByVal arm As Boolean, ByVal lc As String)

        Dim np_txt As String = ""

        '------------------ fissiamo gli stili -----------------
        Dim stttxt_r05 As MideVan.CadStileTesto

        Dim P0 As New MideVan.G2dPunto


        stttxt_r05 = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stttxt_r05.UsaSfondo = True
        stttxt_r05.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
        stttxt_r05.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        Dim all_cc As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Centro)

        '---- stile tratto ----
        Dim stt_01 As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        Dim stt_r01 As New MideVan.CadStileRetino
        stt_r01 = dis.Stili.AggiungiStileRetino(True)
        stt_r01.UsaRiempimento = True
        Dim alfa_p As Integer = 255
        ' With arm set, alpha drops from 255 (opaque) to 120, about 47% opacity, for both gradient
        ' colours.
        If (arm) Then alfa_p = 120
        ' The fill is a linear gradient from grey 235 to a darker 210 at an angle of -45.
        stt_r01.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        stt_r01.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(alfa_p, 235, 235, 235)
        stt_r01.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(alfa_p, 210, 210, 210)
        stt_r01.Riempimento.GradLinAngolo = -45

        '----------------  costruzione del disegno ---------------
        Dim P1 As New MideVan.G2dPunto
        Dim P2 As New MideVan.G2dPunto
        ' Points 2 and 3 of cp2 (column 0) define the sloping line the key hangs from; P1 only
        ' supplies that line's direction.
        P1 = New MideVan.G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        P2 = New MideVan.G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

        Dim P3b As New MideVan.G2dPunto(0, 0)
        ' By default the key's left side is ESG1_dent_dist right of point 3: cx(3) = -50 and dist
        ' = 30 give x = -20. With fmonte it is B left of point 2: cx(2) = 200 and B = 40 give x =
        ' 160, so the right side lands on 200.
        P3b.x = cp2_cx(3, 0) + ESG1_dent_dist
        If (ESG1_dent_fmonte = True) Then P3b.x = cp2_cx(2, 0) - ESG1_dent_bas

        '-- determino il punto 3b
        MideVan.G2d.IntersecaRette(P3b, New MideVan.G2dVettore(0, 1), P2, New MideVan.G2dVettore(P2, P1), P3b)

        '-- determino il punto 3a
        Dim P3a As New MideVan.G2dPunto(0, 0)
        ' P3a is B to the right of P3b. Each point is then moved vertically onto the line through
        ' P2 with direction P2→P1, by intersecting that line with the vertical through its x and
        ' writing the result back into the same point.
        P3a.x = P3b.x + ESG1_dent_bas
        MideVan.G2d.IntersecaRette(P3a, New MideVan.G2dVettore(0, 1), P2, New MideVan.G2dVettore(P2, P1), P3a)

        '-- traccio il poligono
        Dim Polig1 As New MideVan.G2dPoligono(5)

        ' Vertices run top-left, then ESG1_dent_alt lower in y, then across to P3a.x at that same
        ' level, then top-right. The bottom edge is horizontal while the top follows the slope,
        ' and vertex 4 repeats vertex 0 to close the outline.
        Polig1.Vertice(0) = P3b
        Polig1.Vertice(1) = P3b.Traslato(0, -ESG1_dent_alt)
        Polig1.Vertice(2) = New MideVan.G2dPunto(P3a.x, Polig1.Vertice(1).y)
        Polig1.Vertice(3) = P3a
        Polig1.Vertice(4) = Polig1.Vertice(0)
        dis.AggiungiPoligono(Polig1, "", Drawing.Color.Black)

        '----------------  codice degli etichette -------------
        If (etichette = True) Then
            Dim all_tl As MideVan.G2d.Allineamento
            Dim sttxt_r05b As MideVan.CadStileTesto
            Dim descr As String
            sttxt_r05b = New MideVan.CadStileTesto
            ' Label text height comes from opz_h_txt_str; this style has a black 0.01 border and a
            ' WhiteSmoke background.
            sttxt_r05b = dis.Stili.AggiungiStileTesto(opz_h_txt_str, "Arial", True)
            sttxt_r05b.UsaSfondo = True
            sttxt_r05b.UsaBordo = True
            sttxt_r05b.TrattoBordo.Spessore = 0.01
            sttxt_r05b.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoBordo.Colore = System.Drawing.Color.Black
            sttxt_r05b.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

            '-- costruisco la descrizione
            descr = ""
            If (ESG1_dent_fmonte = True) Then


                ' The compare ignores case, so "EN" also selects English; any other value,
                ' including Nothing, gives the Italian text.
                If (String.Compare(lc, "en", True) = 0) Then
                    ' Here the distance is cx(2) - B - cx(3), the key's left edge minus point 3's
                    ' x. For example, cx(3) = -50, cx(2) = 200 and B = 40 give 210 cm.
                    descr = "- Key -" + vbCrLf + "  dist.= " + (cp2_cx(2, 0) - ESG1_dent_bas - cp2_cx(3, 0)).ToString + " cm" + vbCrLf + "  H= " + ESG1_dent_alt.ToString + " cm; B= " + ESG1_dent_bas.ToString + " cm"
                Else
                    ' Same figures as the English branch with Italian wording; dist here equals
                    ' P3b.x - cx(3), the quantity the other branch takes directly from
                    ' ESG1_dent_dist.
                    descr = "- Dente -" + vbCrLf + "  dist.= " + (cp2_cx(2, 0) - ESG1_dent_bas - cp2_cx(3, 0)).ToString + " cm" + vbCrLf + "  H= " + ESG1_dent_alt.ToString + " cm; B= " + ESG1_dent_bas.ToString + " cm"
                End If


                ' The short-code option discards the full description and labels the key just
                ' "D.".
                If (opz_etich_stringate = True) Then
                    descr = "D."
                End If
            Else
                If (String.Compare(lc, "en", True) = 0) Then
                    ' Without fmonte the stored ESG1_dent_dist is printed as is, followed by the
                    ' key's height H and base B.
                    descr = "- Key -" + vbCrLf + "  dist.= " + ESG1_dent_dist.ToString + " cm" + vbCrLf + "  H= " + ESG1_dent_alt.ToString + " cm; B= " + ESG1_dent_bas.ToString + " cm"
                Else
                    descr = "- Dente -" + vbCrLf + "  dist.= " + ESG1_dent_dist.ToString + " cm" + vbCrLf + "  H= " + ESG1_dent_alt.ToString + " cm; B= " + ESG1_dent_bas.ToString + " cm"
                End If

                If (opz_etich_stringate = True) Then descr = "D."
            End If

            ' The label is anchored 5 below the bottom-left vertex, centred horizontally with
            ' vertical alignment Sopra.
            dis.AggiungiTesto(Polig1.Vertice(1).Traslato(0, -5), descr, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Sopra), "", Drawing.Color.Black)

        End If
        '---------------

    End Sub

    ''' <summary>
    ''' Draws the facing polygon returned by Module1.CalcolaPolRiv; arm changes only the opacity of
    ''' the fill set up below, as in DisegnaDente.
    ''' </summary>
    Public Sub DisegnaRivestimento(ByVal dis As MideVan.ICadDisegno, ByVal etichette As Boolean, ByVal arm As Boolean)

        Dim np_txt As String = ""

        '------------------ fissiamo gli stili -----------------
        Dim stttxt_r05 As MideVan.CadStileTesto


        Dim P0 As New MideVan.G2dPunto


        stttxt_r05 = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stttxt_r05.UsaSfondo = True
        stttxt_r05.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
        stttxt_r05.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        Dim all_cc As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Centro)

        '---- stile tratto ----
        Dim stt_01 As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        Dim stt_r01 As New MideVan.CadStileRetino
        stt_r01 = dis.Stili.AggiungiStileRetino(True)
        stt_r01.UsaRiempimento = True
        Dim alfa_p As Integer = 255
        If (arm) Then alfa_p = 120
        stt_r01.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        stt_r01.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(alfa_p, 235, 235, 235)
        stt_r01.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(alfa_p, 210, 210, 210)
        stt_r01.Riempimento.GradLinAngolo = -45

        '----------------  costruzione del disegno ---------------
        Dim Polig1 As MideVan.G2dPoligono = Module1.CalcolaPolRiv()
        ' The outline is drawn in DarkGray, unlike the black used for the key.
        dis.AggiungiPoligono(Polig1, "", Drawing.Color.DarkGray)


    End Sub

    ''' <summary>
    ''' Draws row itir (a zero-based index into the ESG1_tirt_* arrays) as a bar from its head on
    ''' the profile, with a wider block over the last ESG1_tirt_Lsig of its length, plus an optional
    ''' label.
    ''' </summary>
    Public Sub DisegnaTirante(ByVal dis As MideVan.ICadDisegno, ByVal itir As Integer, ByVal etichette As Boolean, ByVal lc As String)

        Dim np_txt As String = ""

        Dim P0 As New MideVan.G2dPunto

        '------------------ fissiamo gli stili -----------------
        Dim stttxt_r05 As MideVan.CadStileTesto
        stttxt_r05 = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stttxt_r05.UsaSfondo = True
        stttxt_r05.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
        stttxt_r05.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        Dim all_cc As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Centro)

        '---- stile tratto ----
        Dim stt_01 As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        Dim stt_r01 As New MideVan.CadStileRetino
        stt_r01 = dis.Stili.AggiungiStileRetino(True)
        stt_r01.UsaRiempimento = True
        ' With no arm parameter here, alpha stays at 255.
        Dim alfa_p As Integer = 255

        stt_r01.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        stt_r01.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(alfa_p, 235, 235, 235)
        stt_r01.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(alfa_p, 210, 210, 210)
        stt_r01.Riempimento.GradLinAngolo = -45

        '--- diametro equivalente
        Dim dia_eq As Double = Math.Round(2.0 * Math.Sqrt(ESG1_tirt_Area(itir) / Math.PI), 2)

        '--- diametro della piastra di ancoraggio
        Dim dia_pia As Double = ESG1_bulb_dpesva(ESG1_tirt_indB(itir))

        Dim P8 As New MideVan.G2dPunto(0, 0)
        ' The head P8 sits at height ESG1_tirt_z, at the x that CalcolaXprfV returns for that
        ' height.
        P8.y = ESG1_tirt_z(itir)
        P8.x = CalcolaXprfV(P8.y)

        '-- asse tirante ---
        Dim P2 As New MideVan.G2dPunto
        Dim P4 As New MideVan.G2dPunto
        ' P2 and P4 are first laid out horizontally from P8, at Llib and at Llib + Lsig; Llib =
        ' 500 and Lsig = 300 give offsets 500 and 800.
        P4 = P8.Traslato(ESG1_tirt_Llib(itir) + ESG1_tirt_Lsig(itir), 0.0)
        P2 = P8.Traslato(ESG1_tirt_Llib(itir), 0.0)

        Dim temp_Vc As New MideVan.G2dVettore(P8, P4)
        ' The offsets are rotated about P8 by minus the inclination in radians (15° gives
        ' -0.2618); since only the direction changes, both points keep their distances from P8.
        temp_Vc.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180.0)
        P4 = P8.Traslato(temp_Vc)

        Dim temp_Vc2 As New MideVan.G2dVettore(P8, P2)
        temp_Vc2.Ruota(-ESG1_tirt_incl(itir) * Math.PI / 180.0)
        P2 = P8.Traslato(temp_Vc2)

        '-- spostamento verso l'alto e verso il basso
        Dim temp_V As New MideVan.G2dVettore

        ' Takes the axis vector, turns it with Ruota90a and sets its length to dia_eq/2; P4 and P8
        ' moved by plus and minus this vector give the bar's four corners.
        temp_V = temp_Vc
        temp_V.Ruota90a()
        temp_V.Modulo = dia_eq * 0.5

        Dim P31 As New MideVan.G2dPunto
        Dim P32 As New MideVan.G2dPunto

        P31 = P4.Traslato(temp_V)
        P32 = P4.Traslato(temp_V * (-1))


        Dim P5 As New MideVan.G2dPunto
        Dim P6 As New MideVan.G2dPunto

        P5 = P8.Traslato(temp_V)
        P6 = P8.Traslato(temp_V * (-1))

        ' The outline runs P8, P5, P31, P4, P32, P6 and back to P8, so the axis end points sit
        ' midway along the two short sides.
        Dim poly_tir As New MideVan.G2dPoligono(7)
        poly_tir.Vertice(0) = P8
        poly_tir.Vertice(1) = P5
        poly_tir.Vertice(2) = P31
        poly_tir.Vertice(3) = P4
        poly_tir.Vertice(4) = P32
        poly_tir.Vertice(5) = P6
        poly_tir.Vertice(6) = poly_tir.Vertice(0)

        Dim temp_V3 As New MideVan.G2dVettore

        ' Same construction with half of dia_pia; it is applied at P4 and P2 to outline the block
        ' over the Lsig stretch.
        temp_V3 = temp_Vc
        temp_V3.Ruota90a()
        temp_V3.Modulo = dia_pia * 0.5

        Dim P51 As New MideVan.G2dPunto
        Dim P61 As New MideVan.G2dPunto

        P51 = P4.Traslato(temp_V3)
        P61 = P4.Traslato(temp_V3 * (-1))


        Dim P52 As New MideVan.G2dPunto
        Dim P62 As New MideVan.G2dPunto

        P52 = P2.Traslato(temp_V3)
        P62 = P2.Traslato(temp_V3 * (-1))

        Dim poly_pia As New MideVan.G2dPoligono(7)
        ' Indices are assigned out of order, but read by index the outline is P4, P51, P52, P2,
        ' P62, P61, P4, with P51–P52 on one side and P62–P61 on the other.
        poly_pia.Vertice(0) = P4
        poly_pia.Vertice(2) = P52
        poly_pia.Vertice(1) = P51
        poly_pia.Vertice(3) = P2
        poly_pia.Vertice(5) = P61
        poly_pia.Vertice(4) = P62
        poly_pia.Vertice(6) = poly_pia.Vertice(0)

        '-- codice grafico
        dis.AggiungiPoligono(poly_tir, "", System.Drawing.Color.Cyan)
        ' The bar is added in cyan before the black block, so the block outline is added last.
        dis.AggiungiPoligono(poly_pia, "", System.Drawing.Color.Black)


        '----------------  codice degli etichette -------------
        If (etichette = True) Then
            Dim sttxt_r05b As New MideVan.CadStileTesto
            sttxt_r05b = dis.Stili.AggiungiStileTesto(opz_h_txt_str, "Arial", True)
            sttxt_r05b.UsaSfondo = True
            sttxt_r05b.UsaBordo = True
            sttxt_r05b.TrattoBordo.Spessore = 0.01
            sttxt_r05b.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoBordo.Colore = System.Drawing.Color.Black
            sttxt_r05b.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

            Dim P10 As New MideVan.G2dPunto
            ' The label anchor uses factor 0.5 between the head P8 and P2, halfway along the Llib
            ' stretch.
            P10 = MideVan.G2d.PuntoMedio(P8, P2, 0.5)
            Dim descr As String = String.Empty

            If (String.Compare(lc, "en", True) = 0) Then
                ' Rows are numbered from one (itir 0 prints "Row 1"). The label lists area,
                ' dia_eq, dia_pia, both lengths, ESG1_tirt_dst_T and the inclination.
                descr = "- Row " + (itir + 1).ToString + " -" + vbCrLf + "  Aste= " + ESG1_tirt_Area(itir).ToString + "cmq [Øacc= " + dia_eq.ToString + " cm]; Øb= " + dia_pia.ToString + " cm" + vbCrLf + "  Lfre.= " + ESG1_tirt_Llib(itir).ToString + " cm; Lfix.= " + ESG1_tirt_Lsig(itir).ToString + " cm" + vbCrLf + "  spc.= " + ESG1_tirt_dst_T(itir).ToString + " cm; inc.= " + ESG1_tirt_incl(itir).ToString + " °"
            Else
                descr = "- Fila " + (itir + 1).ToString + " -" + vbCrLf + "  Aacc= " + ESG1_tirt_Area(itir).ToString + "cmq [Øacc= " + dia_eq.ToString + " cm]; Øb= " + dia_pia.ToString + " cm" + vbCrLf + "  Llib.= " + ESG1_tirt_Llib(itir).ToString + " cm; Lsig.= " + ESG1_tirt_Lsig(itir).ToString + " cm" + vbCrLf + "  int.= " + ESG1_tirt_dst_T(itir).ToString + " cm; inc.= " + ESG1_tirt_incl(itir).ToString + " °"
            End If


            ' The short code is "T." plus the one-based row number, so itir = 2 gives "T.3".
            If (opz_etich_stringate = True) Then descr = "T." + (itir + 1).ToString
            dis.AggiungiTesto(P10, descr, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Sopra), "", Drawing.Color.Black)


        End If
        '---------------

    End Sub

    ''' <summary>
    ''' Draws the symbol for constraint ivin at the profile point at height VINC1_quota, chosen by
    ''' VINC1_tp_Rotaz and VINC1_tp_Trasl, then an optional label to its left.
    ''' </summary>
    Public Sub DisegnaVincolo(ByVal dis As MideVan.ICadDisegno, ByVal ivin As Integer, ByVal etichette As Boolean, ByVal lc As String)

        Dim np_txt As String = ""


        Dim P0 As New MideVan.G2dPunto

        '------------------ fissiamo gli stili -----------------
        Dim stttxt_r05 As MideVan.CadStileTesto
        stttxt_r05 = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stttxt_r05.UsaSfondo = True
        stttxt_r05.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
        stttxt_r05.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke
        Dim all_cc As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Centro)

        '---- stile tratto ----
        Dim stt_01 As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        Dim stt_r01 As New MideVan.CadStileRetino
        stt_r01 = dis.Stili.AggiungiStileRetino(True)
        stt_r01.UsaRiempimento = True
        Dim alfa_p As Integer = 255

        stt_r01.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        stt_r01.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(alfa_p, 235, 235, 235)
        stt_r01.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(alfa_p, 210, 210, 210)
        stt_r01.Riempimento.GradLinAngolo = -45


        Dim P8 As New MideVan.G2dPunto(0, 0)
        P8.y = VINC1_quota(ivin)
        P8.x = CalcolaXprfV(P8.y)

        Dim P10 As New MideVan.G2dPunto
        ' P10 anchors every symbol below; all x offsets are negative, so the symbols sit left of
        ' the profile point.
        P10 = P8

        ' Branch order matters: both conditions draw the rotation bars plus the triangle with
        ' circles; Trasl 0 or 2 alone draws the triangle; Rotaz 0 alone draws bars near the point.
        ' Nonzero Rotaz with Trasl other than 0 or 2 draws nothing.
        If ((VINC1_tp_Rotaz(ivin) = 0) And ((VINC1_tp_Trasl(ivin) = 0) Or (VINC1_tp_Trasl(ivin) = 2))) Then

            ' In the combined case the bars start at x - 35, left of the circles, which are
            ' centred at x - 26 with radius 6 and so reach x - 32.
            dis.AggiungiSegmento(P10.Traslato(-35, 0), P10.Traslato(-60, 0), "", Drawing.Color.Red)
            dis.AggiungiSegmento(P10.Traslato(-40, 5), P10.Traslato(-55, 5), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-40, -5), P10.Traslato(-55, -5), "", Drawing.Color.Black)
            ' Triangle with its tip 6 left of the point and a vertical base at x - 22 spanning
            ' ±12, with two radius-6 circles behind it.
            dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, 12), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, -12), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-22, 12), P10.Traslato(-22, -12), "", Drawing.Color.Black)
            dis.AggiungiCerchio(P10.Traslato(-26, 7), 6, "", Drawing.Color.Red)
            dis.AggiungiCerchio(P10.Traslato(-26, -7), 6, "", Drawing.Color.Red)

        ElseIf (((VINC1_tp_Trasl(ivin) = 0) Or (VINC1_tp_Trasl(ivin) = 2))) Then

            '-- traslazione
            dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, 12), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, -12), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-22, 12), P10.Traslato(-22, -12), "", Drawing.Color.Black)
            dis.AggiungiCerchio(P10.Traslato(-26, 7), 6, "", Drawing.Color.Red)
            dis.AggiungiCerchio(P10.Traslato(-26, -7), 6, "", Drawing.Color.Red)

        ElseIf (VINC1_tp_Rotaz(ivin) = 0) Then

            '-- rotazione
            dis.AggiungiSegmento(P10.Traslato(-5, 0), P10.Traslato(-30, 0), "", Drawing.Color.Red)

            dis.AggiungiSegmento(P10.Traslato(-10, 5), P10.Traslato(-25, 5), "", Drawing.Color.Black)
            dis.AggiungiSegmento(P10.Traslato(-10, -5), P10.Traslato(-25, -5), "", Drawing.Color.Black)


        End If

        '----------------  codice degli etichette -------------
        If (etichette = True) Then
            Dim sttxt_r05b As New MideVan.CadStileTesto
            sttxt_r05b = dis.Stili.AggiungiStileTesto(opz_h_txt_str, "Arial", True)
            sttxt_r05b.UsaSfondo = True
            sttxt_r05b.UsaBordo = True
            sttxt_r05b.TrattoBordo.Spessore = 0.01
            sttxt_r05b.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoBordo.Colore = System.Drawing.Color.Black
            sttxt_r05b.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.Nessuno
            sttxt_r05b.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

            Dim descr As String = String.Empty

            If (String.Compare(lc, "en", True) = 0) Then

                ' Lines are joined with vbCrLf: a heading, the VINC1_desc text, then one rotation
                ' line and one translation line.
                descr = "- Constraint -" + vbCrLf
                descr = descr + VINC1_desc(ivin) + vbCrLf
                If (VINC1_tp_Rotaz(ivin) = 0) Then
                    descr = descr + "constrained rotation" + vbCrLf
                Else
                    descr = descr + "free rotation;" + vbCrLf
                End If
                If (VINC1_tp_Trasl(ivin) = 0) Then
                    descr = descr + "constrained translation" + vbCrLf
                ElseIf VINC1_tp_Trasl(ivin) = 2 Then
                    ' Trasl = 2 prints the stiffness from VINC1_tp_Trasl_rig in daN/cm; any value
                    ' other than 0 or 2 reads as free translation.
                    descr = descr + "spring (stf = " + VINC1_tp_Trasl_rig(ivin).ToString + " daN/cm);" + vbCrLf
                Else
                    descr = descr + "free translation;" + vbCrLf
                End If
            Else


                descr = "- Vincolo -" + vbCrLf
                descr = descr + VINC1_desc(ivin) + vbCrLf
                If (VINC1_tp_Rotaz(ivin) = 0) Then
                    descr = descr + "rotazione impedita" + vbCrLf
                Else
                    descr = descr + "rotazione libera;" + vbCrLf
                End If
                If (VINC1_tp_Trasl(ivin) = 0) Then
                    descr = descr + "traslazione impedita" + vbCrLf
                ElseIf VINC1_tp_Trasl(ivin) = 2 Then
                    descr = descr + "molla (rig = " + VINC1_tp_Trasl_rig(ivin).ToString + " daN/cm);" + vbCrLf
                Else
                    descr = descr + "traslazione libera;" + vbCrLf
                End If
            End If


            ' The short code "V." is placed 25 left and 25 up from the point; the full text is
            ' centred 125 left and 10 up.
            If (opz_etich_stringate = True) Then
                descr = "V."
                dis.AggiungiTesto(P10.Traslato(-25, 25), descr, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Sopra), "", Drawing.Color.Black)
            Else
                dis.AggiungiTesto(P10.Traslato(-125, 10), descr, 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Sopra), "", Drawing.Color.Black)
            End If


        End If
        '---------------

    End Sub

    ''' <summary>
    ''' Draws the translation-style symbol at the profile point halfway between the heights of cp2
    ''' points 3 and 4.
    ''' </summary>
    Public Sub DisegnaVincoloBase(ByVal dis As MideVan.ICadDisegno, ByVal etichette As Boolean)

        Dim np_txt As String = ""


        Dim P0 As New MideVan.G2dPunto


        Dim all_cc As New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.Centro)

        '---- stile tratto ----
        Dim stt_01 As MideVan.CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        Dim stt_r01 As New MideVan.CadStileRetino
        stt_r01 = dis.Stili.AggiungiStileRetino(True)
        stt_r01.UsaRiempimento = True
        Dim alfa_p As Integer = 255

        stt_r01.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.GradienteLineare
        ' The fill gradient here runs from Orange to OrangeRed at full opacity instead of grey.
        stt_r01.Riempimento.GradLinColore0 = System.Drawing.Color.Orange
        stt_r01.Riempimento.GradLinColore1 = System.Drawing.Color.OrangeRed
        stt_r01.Riempimento.GradLinAngolo = -45


        Dim P8 As New MideVan.G2dPunto(0, 0)
        ' The midpoint of the two heights: cz(3) = 0 and cz(4) = -300 give y = -150.
        P8.y = cp2_cz(3, 0) + (cp2_cz(4, 0) - cp2_cz(3, 0)) * 0.5
        P8.x = CalcolaXprfV(P8.y)

        Dim P10 As New MideVan.G2dPunto
        P10 = P8


        ' Same triangle and circles as DisegnaVincolo's translation symbol, with lime circles
        ' instead of red.
        dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, 12), "", Drawing.Color.Black)
        dis.AggiungiSegmento(P10.Traslato(-6, 0), P10.Traslato(-22, -12), "", Drawing.Color.Black)
        dis.AggiungiSegmento(P10.Traslato(-22, 12), P10.Traslato(-22, -12), "", Drawing.Color.Black)
        dis.AggiungiCerchio(P10.Traslato(-26, 7), 6, "", Drawing.Color.Lime)
        dis.AggiungiCerchio(P10.Traslato(-26, -7), 6, "", Drawing.Color.Lime)


    End Sub

End Module
