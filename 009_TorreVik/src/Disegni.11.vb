' Draws foundation result diagrams for one load case into a CAD drawing. The first routine plots
' contact pressures and adds the horizontal and vertical resultant arrows with a dimension to
' their point of application. The second plots uplift pressures in the same layout, but only when
' FEM_temp_coefFilt is nonzero. Both read the station positions RIS_quo_fnd and RIS_num_fnd,
' per-case result arrays, and the module settings opz_larg_grafici, opz_dist_grafici and
' tmp_dis_grad, so these must be filled before either is called. Each routine registers its own
' styles on dis.Stili before drawing, because every drawn item refers to a style by its Indice.
Imports MideVan

Partial Module Disegni





    ''' <summary>
    ''' Plots the pressures of case ccas at each station, shifted horizontally by Dxp, with the zero
    ''' baseline at Yp; rel selects ParDouble(18) instead of ParDouble(17) as the label and
    ''' dimension text height.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_Pre(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim Ym As Double
        Dim cz, cg, cbloc As Color
        Dim x, Mmax, Mmin As Double
        Dim limg1, limg2 As G2dPunto
        Dim Mact, Mpre As Double
        Dim P1, P2 As G2dPunto
        Dim t1 As MideVan.CadStileTesto
        Dim t2 As MideVan.CadStileTesto

        Dim rf As MideVan.CadStileRetino
        Dim t As MideVan.CadStileTratto
        Dim f As Single
        Dim pmp1 As G2dPunto

        pmp1 = Nothing

        ' cg fills the diagram and the title background, while cz colours the outlines and the
        ' title border.
        cg = g_dp.ParGlo(0).ParColor(19)
        cz = g_dp.ParGlo(0).ParColor(20)

        Dim scala As Double

        Dim st As MideVan.CadStileQuota


        ' Fill for the pressure area: flat at half alpha, or, when tmp_dis_grad is set, a linear
        ' gradient at angle 0 fading from full alpha to 0.1.
        rf = dis.Stili.AggiungiStileRetino(False)
        rf.UsaRiempimento = True
        If tmp_dis_grad = False Then
            rf.Riempimento.Tipo = 0
            rf.Riempimento.Colore = Col.MoltiplicaAlpha(cg, 0.5)
        Else
            rf.Riempimento.Tipo = 2
            rf.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(cg, 1.0)
            rf.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(cg, 0.1)
            rf.Riempimento.GradLinAngolo = 0
        End If



        Dim rs As MideVan.CadStileRetino

        Dim ts As MideVan.CadStileTratto


        'SCRITTE
        'di solito scritta un po piu grande
        If rel = True Then
            ' t1 styles the value label at each ordinate: black border and WhiteSmoke background
            ' so the number stays readable over the fill.
            t1 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            t1 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        t1.UsaSfondo = True
        t1.UsaBordo = True
        t1.TrattoBordo.Spessore = 0.01
        t1.RiempimentoBordo.Tipo = 0
        t1.RiempimentoBordo.Colore = Color.Black
        t1.RiempimentoSfondo.Tipo = 0
        t1.RiempimentoSfondo.Colore = Color.WhiteSmoke

        'SCRITTE 2
        t2 = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        ' t2 styles the rotated title box; its background follows the same flat or gradient choice
        ' as the fill, but the gradient ends in white.
        t2.UsaSfondo = True
        t2.UsaBordo = True
        t2.TrattoBordo.Spessore = 0.01
        t2.RiempimentoBordo.Colore = cz
        If tmp_dis_grad = False Then
            t2.RiempimentoSfondo.Tipo = 0
            t2.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(cg, 0.5)
        Else
            t2.RiempimentoSfondo.Tipo = 2
            t2.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(cg, 1.0)
            t2.RiempimentoSfondo.GradLinColore1 = Color.White
            t2.RiempimentoSfondo.GradLinAngolo = 0
        End If

        'TRATTO
        ts = dis.Stili.AggiungiStileTratto(0.01, True)
        ' ts is the thin stroke used to outline both the background box and the pressure area.
        ts.Riempimento.Tipo = 0
        ts.Riempimento.Colore = cz
        ts.UsaRiempimento = True



        ' Mmax is the largest pressure over all stations and alone fixes the vertical scale.
        Mmax = RIS_sol_fnd_Pre(0, ccas)
        For i = 1 To RIS_num_fnd - 1
            Mmax = Math.Max(Mmax, RIS_sol_fnd_Pre(i, ccas))
        Next
        Mmin = RIS_sol_fnd_Pre(0, ccas)
        ' Mmin is forced to 0, so the diagram is always measured from zero: scala =
        ' opz_larg_grafici / Mmax when Mmax > 0, otherwise 1. For example, larg 40 and Mmax 200
        ' give scala 0.2, and a value of 100 is drawn 20 units below Yp.
        Mmin = 0

        scala = 1.0
        If Mmax - Mmin > 0 Then scala = opz_larg_grafici / (Mmax - Mmin)


        ' Ym = Yp - opz_larg_grafici is the level reached by Mmax.
        Ym = Yp - opz_larg_grafici
        Dim polyc As New G2dPoligono()
        x = 0.0
        ' With Mmin fixed at 0 neither test passes, so x stays 0 and every baseline point P1 lies
        ' at Yp.
        If Mmax > 0 And Mmin > 0 Then x = Mmin
        If Mmax < 0 And Mmin < 0 Then x = Mmax




        'DISEGNO SFONDO
        rs = dis.Stili.AggiungiStileRetino(False)
        rs.UsaRiempimento = True
        rs.Riempimento.Tipo = 0
        rs.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        ' Only the style from this second call is used for the box fill.
        rs = dis.Stili.AggiungiStileRetino(False)
        rs.UsaRiempimento = True
        rs.Riempimento.Tipo = 0
        rs.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        ' The box extends 10 units beyond the first and last station and half of opz_dist_grafici
        ' above and below the band from Ym to Yp; it needs at least one station, since both index
        ' 0 and the last index are read.
        limg1 = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, Ym - opz_dist_grafici * 0.5)
        limg2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, Ym + opz_larg_grafici + opz_dist_grafici * 0.5)
        Dim tmpp As New G2dPoligono(5)
        tmpp.Vertice(0) = limg1
        tmpp.Vertice(1) = New G2dPunto(limg2.x, limg1.y)
        tmpp.Vertice(2) = limg2
        tmpp.Vertice(3) = New G2dPunto(limg1.x, limg2.y)
        ' Repeating vertex 0 closes the rectangle.
        tmpp.Vertice(4) = tmpp.Vertice(0)
        dis.AggiungiPoligono(tmpp, "", Color.Red, ts.Indice, rs.Indice)



        ' Each station gets a vertical ordinate from its baseline point P1 to P2, which is offset
        ' by -value*scala.
        For i = 0 To RIS_num_fnd - 1
            P1 = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yp - (x - Mmin) * scala)
            P2 = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yp - (RIS_sol_fnd_Pre(i, ccas) - Mmin) * scala)
            ' The outline runs from the first baseline point through every tip to the last
            ' baseline point, giving a closed region for the fill; a single station yields P1, P2,
            ' P1.
            If i = 0 Then polyc.Aggiungi(P1)
            polyc.Aggiungi(P2)
            If i = RIS_num_fnd - 1 Then polyc.Aggiungi(P1)
            dis.AggiungiSegmento(P1, P2, "", Color.FromArgb(255, 255, 180, 20))
            ' The label is placed 5 units beyond the tip on the side away from the baseline and
            ' aligned to grow outward; a zero value takes the positive branch.
            If RIS_sol_fnd_Pre(i, ccas) >= 0 Then
                Dim ss As String
                ss = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Pre(i, ccas), UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(P2.Traslato(0, -5), ss, 0, New G2d.Allineamento(0, -1), "", Color.Black, t1.Indice)

            Else
                Dim ss As String
                ss = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_Pre(i, ccas), UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(P2.Traslato(0, 5), ss, 0, New G2d.Allineamento(0, 1), "", Color.Black, t1.Indice)
            End If
        Next

        dis.AggiungiPoligono(polyc, "", Color.FromArgb(255, 255, 180, 20), ts.Indice, rf.Indice)

        Dim prec1, prec2, prec3 As G2dPunto
        prec1 = Nothing
        prec2 = Nothing


        prec3 = New G2dPunto(RIS_quo_fnd(0) + Dxp, Ym + (0.5 * (Mmax + Mmin) - Mmin) * scala)

        ' The title box starts at limg1, is as tall as the background box, and is rotated by π/2
        ' so it reads along the left edge; lin_txt_ picks one of the three captions according to
        ' lc, and the pressure unit symbol follows on a new line.
        dis.AggiungiCasellaTesto(limg1, limg2.y - limg1.y, 30, lin_txt_("- Pressioni -", "- Pressures -", "- Pression -", lc) & vbNewLine & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniSimbolo), Math.PI / 2, New G2d.Allineamento(0, 0), 1, G2d.MarginiRett.Uguali(2), "", Color.Black, t2.Indice)


        'FRECCIA
        f = 4
        ' The initial 4 is always overwritten; f sets the dimension text height and, multiplied by
        ' 10, the vector text height.
        If rel = True Then
            f = g_dp.ParGlo(0).ParDouble(18)
        Else
            f = g_dp.ParGlo(0).ParDouble(17)
        End If

        ' P is the resultant application point: the first station plus
        ' RIS_sol_fnd_daSupFnd_dist(ccas), placed on the baseline.
        Dim P As G2dPunto = New G2dPunto(RIS_quo_fnd(0) + RIS_sol_fnd_daSupFnd_dist(ccas) + Dxp, Yp - (x - Mmin) * scala)
        Dim stv As MideVan.CadStileVettore = dis.Stili.AggiungiStileVettore(f * 10, "Arial", True)
        stv.DistanzaTestoLinea = 0.8
        stv.DimensioniStile = MideVan.Cad.DimensioniStile.Npagina
        ' Minimum and maximum shaft length are both 30 with page-based sizing, so every arrow has
        ' the same length whatever the force magnitude.
        stv.UsaLunghezzaMinAsta = True
        stv.LunghezzaMinAsta = 30
        stv.UsaLunghezzaMaxAsta = True
        stv.LunghezzaMaxAsta = 30
        stv.Asta.Spessore = 0.5
        stv.DimensioniPuntaFreccia = 4
        stv.UsaSfondoTesto = True
        stv.RiempimentoSfondoTesto.Colore = Color.White

        st = dis.Stili.AggiungiStileQuota(f, "Arial", True)
        st.StilePuntaFreccia = 3
        st.Linea.Spessore = 0.01
        st.Estensione.Spessore = 0.01
        st.DistanzaEstensione = 1
        st.LunghezzaMaxEstensione = 1
        st.DistanzaTestoLinea = -0.1
        st.DimensioniPuntaFreccia = 0.5
        st.UsaSfondoTesto = False
        st.AdattaTesto = False
        st.NumeroDecimali = 1
        ' A linear dimension from the first station's x to P, with its line at P shifted 5 units
        ' in y, shows that distance with one decimal.
        dis.AggiungiQuota(P.Traslato(-RIS_sol_fnd_daSupFnd_dist(ccas), 0), P, P.Traslato(0, 5), Cad.TipoQuota.Lineare, New G2d.Allineamento(0, 1), "", Color.Black)

        cbloc = Color.Red
        If FEM_temp_fndbloc Then cbloc = System.Drawing.Color.Gray
        ' The arrow direction carries the sign and the label shows the magnitude: H < 0 draws
        ' toward +x labelled -H, otherwise toward -x labelled H. For example, H = -12 gives a +x
        ' arrow reading 12.
        If RIS_sol_fnd_daSupFnd_H(ccas) < 0 Then
            dis.AggiungiVettore(P, G2dVettore.VersoreIx, True,
                                g_dp.UnitaMisura.TestoMisura(-RIS_sol_fnd_daSupFnd_H(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito),
                                New G2d.Allineamento(0, -1), "", Color.Gray, stv.Indice)
        Else
            dis.AggiungiVettore(P, -G2dVettore.VersoreIx, True,
                               g_dp.UnitaMisura.TestoMisura(RIS_sol_fnd_daSupFnd_H(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito),
                               New G2d.Allineamento(0, -1), "", Color.Gray, stv.Indice)
        End If

        ' N follows the same rule along the y axis, drawn in orange.
        If RIS_sol_fnd_daSupFnd_N(ccas) < 0 Then
            dis.AggiungiVettore(P, G2dVettore.VersoreJy, True,
                               g_dp.UnitaMisura.TestoMisura(-RIS_sol_fnd_daSupFnd_N(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito),
                               New G2d.Allineamento(0, -1), "", Color.Orange, stv.Indice)
        Else
            dis.AggiungiVettore(P, -G2dVettore.VersoreJy, True,
                              g_dp.UnitaMisura.TestoMisura(RIS_sol_fnd_daSupFnd_N(ccas), UMisConvenzioni.Tipologia.Forza, UMis.OpzTesto.Predefinito),
                              New G2d.Allineamento(0, -1), "", Color.Orange, stv.Indice)
        End If

        'ORIGINE

        dis.AggiungiCerchio(P, 1, "", Color.Green, 0, 0)


    End Sub

    ''' <summary>
    ''' Draws the uplift pressures RIS_sol_fnd_SottPre in the same layout as the pressure diagram,
    ''' without resultant arrows or dimension.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_SottoPre(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Dxp As Double, ByVal Yp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        ' Nothing at all is drawn when FEM_temp_coefFilt is 0.
        If FEM_temp_coefFilt = 0 Then Exit Sub
        Dim Ym As Double
        Dim cz As Color
        Dim cg As Color
        Dim x, Mmax, Mmin As Double
        Dim limg1, limg2 As G2dPunto
        Dim Mact, Mpre As Double
        Dim P1, P2 As G2dPunto
        Dim t1 As MideVan.CadStileTesto
        Dim t2 As MideVan.CadStileTesto
        Dim rf As MideVan.CadStileRetino
        Dim t As MideVan.CadStileTratto
        Dim pmp1 As G2dPunto

        pmp1 = Nothing

        ' Colours 21 and 22 swap roles compared with the pressure diagram: cz fills the area and
        ' title background, cg strokes and borders.
        cz = g_dp.ParGlo(0).ParColor(21)
        cg = g_dp.ParGlo(0).ParColor(22)

        Dim scala As Double


        rf = dis.Stili.AggiungiStileRetino(False)
        rf.UsaRiempimento = True
        If tmp_dis_grad = False Then
            rf.Riempimento.Tipo = 0
            rf.Riempimento.Colore = Col.MoltiplicaAlpha(cz, 0.5)
        Else
            rf.Riempimento.Tipo = 2
            rf.Riempimento.GradLinColore0 = Col.MoltiplicaAlpha(cz, 1.0)
            rf.Riempimento.GradLinColore1 = Col.MoltiplicaAlpha(cz, 0.1)
            rf.Riempimento.GradLinAngolo = 0
        End If




        Dim rs As MideVan.CadStileRetino

        Dim ts As MideVan.CadStileTratto

        'SCRITTE
        'giusto un po maggiore
        If rel = True Then
            t1 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            t1 = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        t1.UsaSfondo = True
        t1.UsaBordo = True
        t1.TrattoBordo.Spessore = 0.01
        t1.RiempimentoBordo.Tipo = 0
        t1.RiempimentoBordo.Colore = Color.Black
        t1.RiempimentoSfondo.Tipo = 0
        t1.RiempimentoSfondo.Colore = Color.WhiteSmoke

        'SCRITTE 2
        t2 = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        t2.UsaSfondo = True
        t2.UsaBordo = True
        t2.TrattoBordo.Spessore = 0.01
        t2.RiempimentoBordo.Colore = cg
        If tmp_dis_grad = False Then
            t2.RiempimentoSfondo.Tipo = 0
            t2.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(cz, 0.5)
        Else
            t2.RiempimentoSfondo.Tipo = 2
            t2.RiempimentoSfondo.GradLinColore0 = Col.MoltiplicaAlpha(cz, 1.0)
            t2.RiempimentoSfondo.GradLinColore1 = Color.White
            t2.RiempimentoSfondo.GradLinAngolo = 0
        End If

        'TRATTO
        ts = dis.Stili.AggiungiStileTratto(0.01, True)
        ts.Riempimento.Tipo = 0
        ts.Riempimento.Colore = cg
        ts.UsaRiempimento = True

        ' The scale follows the same zero-based rule, so if every uplift value is zero or
        ' negative, scala stays 1 and the ordinates are drawn at unit scale.
        Mmax = RIS_sol_fnd_SottPre(0, ccas)
        For i = 1 To RIS_num_fnd - 1
            Mmax = Math.Max(Mmax, RIS_sol_fnd_SottPre(i, ccas))
        Next
        Mmin = RIS_sol_fnd_SottPre(0, ccas)
        Mmin = 0

        scala = 1.0
        If Mmax - Mmin > 0 Then scala = opz_larg_grafici / (Mmax - Mmin)


        Ym = Yp - opz_larg_grafici
        Dim polyc As New G2dPoligono()
        x = 0.0
        If Mmax > 0 And Mmin > 0 Then x = Mmin
        If Mmax < 0 And Mmin < 0 Then x = Mmax




        'DISEGNO SFONDO
        rs = dis.Stili.AggiungiStileRetino(False)
        rs.UsaRiempimento = True
        rs.Riempimento.Tipo = 0
        rs.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        rs = dis.Stili.AggiungiStileRetino(False)
        rs.UsaRiempimento = True
        rs.Riempimento.Tipo = 0
        rs.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)

        ' The background box spans the same band as in the pressure diagram, from Ym -
        ' opz_dist_grafici/2 to Yp + opz_dist_grafici/2.
        limg1 = New G2dPunto(RIS_quo_fnd(0) - 10 + Dxp, Ym - opz_dist_grafici * 0.5)
        limg2 = New G2dPunto(RIS_quo_fnd(RIS_num_fnd - 1) + 10 + Dxp, Ym + opz_larg_grafici + opz_dist_grafici * 0.5)
        Dim tmpp As New G2dPoligono(5)
        tmpp.Vertice(0) = limg1
        tmpp.Vertice(1) = New G2dPunto(limg2.x, limg1.y)
        tmpp.Vertice(2) = limg2
        tmpp.Vertice(3) = New G2dPunto(limg1.x, limg2.y)
        tmpp.Vertice(4) = tmpp.Vertice(0)
        dis.AggiungiPoligono(tmpp, "", Color.Red, ts.Indice, rs.Indice)



        ' The ordinates, outline and labels are built exactly as in the pressure diagram, from
        ' baseline Yp to -value*scala.
        For i = 0 To RIS_num_fnd - 1
            P1 = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yp - (x - Mmin) * scala)
            P2 = New G2dPunto(RIS_quo_fnd(i) + Dxp, Yp - (RIS_sol_fnd_SottPre(i, ccas) - Mmin) * scala)
            If i = 0 Then polyc.Aggiungi(P1)
            polyc.Aggiungi(P2)
            If i = RIS_num_fnd - 1 Then polyc.Aggiungi(P1)
            dis.AggiungiSegmento(P1, P2, "", Color.FromArgb(255, 255, 180, 20))
            ' Non-negative values are labelled below the tip and negative ones above, each 5 units
            ' away.
            If RIS_sol_fnd_SottPre(i, ccas) >= 0 Then
                Dim ss As String
                ss = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_SottPre(i, ccas), UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(P2.Traslato(0, -5), ss, 0, New G2d.Allineamento(0, -1), "", Color.Black, t1.Indice)
            Else
                Dim ss As String
                ss = g_dp.UnitaMisura.TestoNumero(RIS_sol_fnd_SottPre(i, ccas), UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(P2.Traslato(0, 5), ss, 0, New G2d.Allineamento(0, 1), "", Color.Black, t1.Indice)
            End If
        Next

        dis.AggiungiPoligono(polyc, "", Color.FromArgb(255, 255, 180, 20), ts.Indice, rf.Indice)


        Dim prec1, prec2, prec3 As G2dPunto
        prec1 = Nothing
        prec2 = Nothing


        prec3 = New G2dPunto(RIS_quo_fnd(0), Ym + (0.5 * (Mmax + Mmin) - Mmin) * scala)

        ' The rotated title box shows the localized uplift caption and the pressure unit symbol
        ' along the left edge.
        dis.AggiungiCasellaTesto(limg1, limg2.y - limg1.y, 30,
                                 lin_txt_("- Sottopressioni idrauliche -", "- Hydraulic upward seepage pressure -", "- sous pression interstitielle -", lc) _
                                 & vbNewLine & g_dp.UnitaMisura.TestoSimbolo(UMisConvenzioni.Tipologia.Pressione, UMis.OpzTesto.Predefinito.OpzioniSimbolo), Math.PI / 2, New G2d.Allineamento(0, 0), 1, G2d.MarginiRett.Uguali(2), "", Color.Black, t2.Indice)

    End Sub


End Module
