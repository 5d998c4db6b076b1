' Draws annotation layers onto the CAD drawing passed in as dis. These are a vertical ruler beside
' the elevation, a horizontal ruler under the foundation, numbered rotation centres, dashed rings
' of trial radii around those centres, and a bending-moment diagram along the elevation for one
' load case. Each routine creates its own text, stroke and fill styles in dis.Stili before it adds
' entities, and the rel flag picks the text height from global parameter 18 instead of 17. All
' geometry comes from module-level arrays (RIS_*, STB1_Ctr_*, ESG1_*, cp2_cx), which must be
' filled before any routine is called.
Partial Module Disegni

#Region "DISEGNO SOLLECITAZIONI DISEGNO ELEVAZIONE ASSE X"
    ''' <summary>
    ''' Draws a vertical ruler 30 to 40 units left of Xp, anchored at height ris_Z(0). It has red
    ''' minor ticks every 10 units down to the deepest element height, and black labelled ticks at
    ''' each elevation section.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_assi(ByVal dis As MideVan.ICadDisegno, ByVal Xp As Double, Optional ByVal rel As Boolean = False)
        '-----------------------------------------------------
        Dim stilT As MideVan.CadStileTesto
        If rel Then
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        ' Labels get a WhiteSmoke background and a thin black border so they stay readable where
        ' they cross other lines.
        stilT.UsaSfondo = True
        stilT.UsaBordo = True
        stilT.TrattoBordo.Spessore = 0.01
        stilT.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoBordo.Colore = Color.Black
        stilT.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        Dim stilTr, stilTrSpess As MideVan.CadStileTratto
        ' The two stroke styles differ only in colour: red for the minor ticks, black for the
        ' section ticks and the ruler spine.
        stilTr = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTr.Riempimento.Colore = Color.Red
        stilTr.UsaRiempimento = True
        stilTrSpess = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTrSpess.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTrSpess.Riempimento.Colore = Color.Black
        stilTrSpess.UsaRiempimento = True
        Dim p1 As New MideVan.G2dPunto
        Dim p2 As New MideVan.G2dPunto
        ' p1 is the ruler origin, and every tick is placed as an offset from it, so the whole
        ' ruler moves with ris_Z(0).
        p1 = New MideVan.G2dPunto(Xp, ris_Z(0))
        p2 = New MideVan.G2dPunto(Xp, p1.y)
        Dim Z As Double
        Dim nmZ As Integer
        'disegna scala verticale
        nmZ = ESG1_elev_conc_h(ESG1_elev_conc_num - 1) / 10
        For i = 1 To nmZ
            ' Negative offsets put the minor ticks below the origin, one every 10 units.
            Z = (-i) * 10
            dis.AggiungiSegmento(p1.Traslato(-30, Z), p1.Traslato(-35, Z), , System.Drawing.Color.Red, stilTr.indice)
        Next
        ' The loop stops at RIS_num_elv - 2, so the last entry of RIS_quo_elv gets no tick. The
        ' moment diagram below uses the same bound, so both show the same sections.
        For i = 0 To RIS_num_elv - 2
            ' RIS_quo_elv(i) is used as a vertical offset from p1, not as an absolute y. The
            ' left-aligned label starts at -28, just right of the spine at -30, and shows the
            ' height rounded to one decimal.
            dis.AggiungiTesto(p1.Traslato(-28, RIS_quo_elv(i)), Math.Round(RIS_quo_elv(i), 1).ToString, 0, New MideVan.G2D.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.VMezzo), , Color.Black, stilT.indice)
            dis.AggiungiSegmento(p1.Traslato(-30, RIS_quo_elv(i)), p1.Traslato(-40, RIS_quo_elv(i)), , System.Drawing.Color.Black, stilTrSpess.indice)
        Next

        ' The spine reaches 10 above the origin and 10 below the deepest element height, so it
        ' always overshoots the outermost ticks.
        dis.AggiungiSegmento(p1.Traslato(-30, 10), p1.Traslato(-30, -ESG1_elev_conc_h(ESG1_elev_conc_num - 1) - 10), , System.Drawing.Color.Black, stilTrSpess.indice)


    End Sub
#End Region

#Region "DISEGNO CENTRI MAGLIA" ' vedi RicercaLibera
    ''' <summary>
    ''' Draws every centre (STB1_Ctr_x, STB1_Ctr_z) as a gray-filled circle of size 2 with its
    ''' 1-based number beside it. Circle and number carry the same "|info=ctr|" string. Nothing is
    ''' drawn when STB1_Ctr_num is 0.
    ''' </summary>
    Public Sub Disegna_magliaCentri(ByVal dis As MideVan.ICadDisegno, Optional ByVal rel As Boolean = False)


        '--------------------------------------------------------------------------------
        'STILE CENTRI DI ROTAZIONE-------------------------------------------------------
        Dim stilT As MideVan.CadStileTesto
        If rel Then
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)

        End If
        stilT.UsaSfondo = True
        stilT.UsaBordo = True
        stilT.TrattoBordo.Spessore = 0.01
        stilT.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoBordo.Colore = Color.Black
        stilT.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stilTr As MideVan.CadStileTratto
        stilTr = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTr.Riempimento.Colore = Color.Black
        stilTr.UsaRiempimento = True

        Dim stilR As MideVan.CadStileRetino
        stilR = dis.Stili.AggiungiStileRetino
        stilR.UsaRiempimento = True
        stilR.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilR.Riempimento.Colore = Color.Gray


        '--------------------------------------------------------------------------------
        ' DISEGNO CENTRI
        Dim c As MideVan.G2dPunto
        For i = 0 To STB1_Ctr_num - 1

            c = New MideVan.G2dPunto(STB1_Ctr_x(i), STB1_Ctr_z(i))

            dis.AggiungiCerchio(c, 2, "|info=ctr|", Color.Black, stilTr.indice, stilR.indice)

            ' The number sits 3 units left of the centre and is right-aligned, so the text ends on
            ' the circle's side and grows leftwards as numbers get longer.
            dis.AggiungiTesto(c.Traslato(-3, 0), (i + 1).ToString, 0, New MideVan.G2D.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.VMezzo), "|info=ctr|", Color.Black, stilT.indice)

        Next


    End Sub


    ''' <summary>
    ''' Draws a translucent light-gray disc and a set of dashed concentric rings around one centre,
    ''' or around every centre when indC is -1.
    ''' </summary>
    Public Sub Disegna_raggiCentri(ByVal dis As MideVan.ICadDisegno, ByVal indC As Integer, Optional ByVal rel As Boolean = False)


        '--------------------------------------------------------------------------------
        'STILE CENTRI DI ROTAZIONE-------------------------------------------------------
        Dim stilT As MideVan.CadStileTesto
        If rel Then
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If
        stilT.UsaSfondo = True
        stilT.UsaBordo = True
        stilT.TrattoBordo.Spessore = 0.01
        stilT.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoBordo.Colore = Color.Black
        stilT.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stilTr As MideVan.CadStileTratto
        ' The ring stroke is dashed with equal 0.2 dash and gap lengths and has no fill.
        stilTr = dis.Stili.AggiungiStileTratto(0.01, False)
        stilTr.Tratto.Tratteggio = {0.2F, 0.2F}
        stilTr.UsaRiempimento = False

        '--------------------------------------------------------------------------------
        'DISEGNO RAGGI
        Dim c As MideVan.G2dPunto
        Dim r As Double
        Dim i_ini, i_fin As Integer
        i_ini = 0
        i_fin = STB1_Ctr_num - 1
        ' Any value other than -1 is used directly as the array index, so it must lie between 0
        ' and STB1_Ctr_num - 1.
        If indC <> -1 Then
            i_ini = indC
            i_fin = indC
        End If
        For i = i_ini To i_fin
            c = New MideVan.G2dPunto(STB1_Ctr_x(i), STB1_Ctr_z(i))
            ' The background disc uses alpha 100 so rings and centres behind it stay visible. It
            ' passes style indices 1 and 0 directly instead of the styles created above.
            dis.AggiungiCerchio(c, 20, "", Color.FromArgb(100, 220, 220, 220), 1, 0) ' sfondo
            ' The loop includes STB1_Ctr_rg_num, so it draws rg_num + 1 rings. With ini 5, pas 2.5
            ' and num 2, r takes the values 10, 15 and 20, twice each radius step value.
            For j = 0 To STB1_Ctr_rg_num
                r = 2 * (STB1_Ctr_rg_ini + j * STB1_Ctr_rg_pas)
                dis.AggiungiCerchio(c, r, "", Color.LightGray, stilTr.indice, 1)
            Next
        Next

    End Sub
#End Region

#Region "DISEGNO SOLLECITAZIONI DISEGNO FONDAZIONE ASSE X"
    ''' <summary>
    ''' Draws a horizontal ruler below the foundation with its origin at (RIS_quo_fnd(0) + Dxp, Yp).
    ''' It has red ticks every 10 units over length Lfnd, black labelled ticks at each foundation
    ''' section, and a spine 30 units below Yp.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_fnd_assi(ByVal dis As MideVan.ICadDisegno, ByVal Dxp As Double, ByVal Yp As Double, Optional ByVal rel As Boolean = False)
        '-----------------------------------------------------
        Dim stilT As MideVan.CadStileTesto
        If rel Then
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        stilT.UsaSfondo = True
        stilT.UsaBordo = True
        stilT.TrattoBordo.Spessore = 0.01
        stilT.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoBordo.Colore = Color.Black
        stilT.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        Dim stilTr, stilTrSpess As MideVan.CadStileTratto
        stilTr = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTr.Riempimento.Colore = Color.Red
        stilTr.UsaRiempimento = True
        stilTrSpess = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTrSpess.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTrSpess.Riempimento.Colore = Color.Black
        stilTrSpess.UsaRiempimento = True
        Dim p1 As New MideVan.G2dPunto
        Dim p2 As New MideVan.G2dPunto
        p1 = New MideVan.G2dPunto(RIS_quo_fnd(0) + Dxp, Yp)
        p2 = New MideVan.G2dPunto(p1.x + Dxp, Yp)
        Dim X As Double
        Dim nmx As Integer
        Dim Lfnd As Double
        'disegna scala orizzontale
        Lfnd = cp2_cx(2, 0) - cp2_cx(3, 0)
        nmx = Lfnd / 10
        For i = 1 To nmx
            X = i * 10
            dis.AggiungiSegmento(p1.Traslato(X, -30), p1.Traslato(X, -35), , System.Drawing.Color.Red, stilTr.indice)
        Next
        ' Unlike the elevation ruler, this loop reaches RIS_num_fnd - 1, so every foundation
        ' section gets a tick.
        For i = 0 To RIS_num_fnd - 1
            ' Labels are rotated by π/2 to read vertically. They show the shifted position
            ' RIS_quo_fnd(i) + Dxp rather than the raw abscissa.
            dis.AggiungiTesto(New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, p1.y - 28), Math.Round(RIS_quo_fnd(i) + Dxp, 1).ToString, Math.PI / 2, New MideVan.G2D.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.VMezzo), , Color.Black, stilT.indice)
            dis.AggiungiSegmento(New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, p1.y - 30), New MideVan.G2dPunto(RIS_quo_fnd(i) + Dxp, p1.y - 40), , System.Drawing.Color.Black, stilTrSpess.indice)
        Next
        ' The spine extends 10 units beyond both ends of the minor tick range.
        dis.AggiungiSegmento(p1.Traslato(-10, -30), p1.Traslato(Lfnd + 10, -30), , System.Drawing.Color.Black, stilTrSpess.indice)

    End Sub
#End Region

#Region "DISEGNO SOLLECITAZIONI MOMENTO DISEGNO ELEVAZIONE"
    ''' <summary>
    ''' Draws the bending-moment diagram for load case ccas. RIS_sol_elv_Mom(i, ccas) is plotted
    ''' horizontally against height RIS_quo_elv(i) and scaled into a band of width opz_larg_grafici
    ''' that ends at Xp. The result has a filled outline, value labels, a framed background and a
    ''' caption whose language is chosen by lc.
    ''' </summary>
    Public Sub DisegnaSollecitazioni_elv_Mom(ByVal dis As MideVan.ICadDisegno, ByVal ccas As Integer, ByVal Xp As Double, ByVal lc As String, Optional ByVal rel As Boolean = False)
        Dim ins As Double
        Dim inf As Double
        Dim scal As Double
        Dim poli As MideVan.G2dPoligono
        Dim polio As MideVan.G2dPoligono
        Dim p1, p2 As MideVan.G2dPunto
        p2 = New MideVan.G2dPunto()
        Dim Coldx = g_dp.ParGlo(0).ParColor(11)
        Dim Colsx = g_dp.ParGlo(0).ParColor(12)
        Dim stilP = dis.Stili.AggiungiStileRetino
        stilP.UsaRiempimento = True
        ' tmp_dis_grad switches between a flat fill at half alpha and a left-to-right gradient
        ' fading from full to 10% alpha.
        If tmp_dis_grad = False Then
            stilP.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
            stilP.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Coldx, 0.5)
        Else
            stilP.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trGradienteLineare
            stilP.Riempimento.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Coldx, 1)
            stilP.Riempimento.GradLinColore1 = MideVan.Col.MoltiplicaAlpha(Coldx, 0.1)
            stilP.Riempimento.GradLinAngolo = 0
        End If
        Dim stilTr As MideVan.CadStileTratto
        Dim stilT As MideVan.CadStileTesto
        If rel Then
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(18), "Arial", True)
        Else
            stilT = dis.Stili.AggiungiStileTesto(g_dp.ParGlo(0).ParDouble(17), "Arial", True)
        End If

        stilT.UsaSfondo = True
        stilT.UsaBordo = True
        stilT.TrattoBordo.Spessore = 0.01
        stilT.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoBordo.Colore = Color.Black
        stilT.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        Dim stilTL As MideVan.CadStileTesto
        stilTL = dis.Stili.AggiungiStileTesto(1, "Arial", True)
        stilTL.UsaSfondo = True
        stilTL.UsaBordo = True
        stilTL.TrattoBordo.Spessore = 0.01
        stilTL.RiempimentoBordo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTL.RiempimentoBordo.Colore = Color.Black
        stilTL.RiempimentoBordo.Colore = Colsx
        If tmp_dis_grad = False Then
            stilTL.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
            stilTL.RiempimentoSfondo.Colore = MideVan.Col.MoltiplicaAlpha(Coldx, 0.5)
        Else
            ' When gradients are on, the caption background fades vertically from the diagram
            ' colour to white.
            stilTL.RiempimentoSfondo.Tipo = MideVan.CadDatiTinta.TipoRetino.trGradienteLineare
            stilTL.RiempimentoSfondo.GradLinColore0 = MideVan.Col.MoltiplicaAlpha(Coldx, 1)
            stilTL.RiempimentoSfondo.GradLinColore1 = Color.White
            stilTL.RiempimentoSfondo.GradLinAngolo = 90
        End If
        stilTr = dis.Stili.AggiungiStileTratto(0.01, True)
        stilTr.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilTr.Riempimento.Colore = Color.Fuchsia
        stilTr.UsaRiempimento = True

        ' inviluppo elevazione
        inf = RIS_sol_elv_Mom(0, ccas)
        For i = 1 To RIS_num_elv - 2
            inf = Math.Max(inf, RIS_sol_elv_Mom(i, ccas))
        Next
        ' inviluppo elevazione
        ins = RIS_sol_elv_Mom(0, ccas)
        For i = 1 To RIS_num_elv - 2
            ins = Math.Min(ins, RIS_sol_elv_Mom(i, ccas))
        Next

        scal = 1
        ' The range (max - min) is mapped onto opz_larg_grafici. When all moments are equal the
        ' range is 0, and scal stays 1 so there is no division by zero. Moments from -20 to 60
        ' with width 40 give scal = 0.5.
        If (inf - ins) > 0 Then
            scal = opz_larg_grafici / (inf - ins)
        End If

        Dim Xpos As Double
        Dim p1o, p2o As MideVan.G2dPunto

        ' The band runs from Xpos to Xp. The smallest moment maps to Xpos and the largest to Xp.
        Xpos = Xp - opz_larg_grafici

        poli = New MideVan.G2dPoligono
        Dim ox As Double = 0
        ' ox is the baseline value. It is zero when the moments change sign, otherwise the moment
        ' nearest zero: ins when all are positive, inf when all are negative. This keeps the
        ' baseline inside the band. A zero moment leaves ox at 0, which then equals ins or inf.
        If (inf > 0 And ins > 0) Then
            ox = ins
        ElseIf (inf < 0 And ins < 0) Then
            ox = inf
        End If

        Dim stilPolSfo As MideVan.CadStileRetino
        stilPolSfo = dis.Stili.AggiungiStileRetino
        stilPolSfo.UsaRiempimento = True
        stilPolSfo.Riempimento.Tipo = MideVan.CadDatiTinta.TipoRetino.trNessuno
        stilPolSfo.Riempimento.Colore = MideVan.Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.8)


        ' The caption frame starts half of opz_dist_grafici left of the diagram and is
        ' opz_larg_grafici + opz_dist_grafici wide. It reaches 10 above the first section and 10
        ' below the last one drawn.
        p1o = New MideVan.G2dPunto(Xpos - opz_dist_grafici * 0.5, RIS_quo_elv(0) + 10)
        p2o = New MideVan.G2dPunto(p1o.x + opz_larg_grafici + opz_dist_grafici, RIS_quo_elv(RIS_num_elv - 2) - 10)
        polio = New MideVan.G2dPoligono(5)
        polio.Vertice(0) = p1o
        polio.Vertice(1) = New MideVan.G2dPunto(p2o.x, p1o.y)
        polio.Vertice(2) = p2o
        polio.Vertice(3) = New MideVan.G2dPunto(p1o.x, p2o.y)
        polio.Vertice(4) = polio.Vertice(0)
        ' The frame is added before the diagram so it lies behind it. Repeating vertex 0 closes
        ' the rectangle.
        dis.AggiungiPoligono(polio, "", Color.Red, stilTr.indice, stilPolSfo.indice)

        For i = 0 To RIS_num_elv - 2
            ' p1 lies on the baseline and p2 at the moment value. With scal 0.5, ins -20 and ox 0,
            ' the baseline sits at Xpos + 10, and a moment of 60 lands at Xpos + 40, which is Xp.
            p1 = New MideVan.G2dPunto(Xpos + (ox - ins) * scal, RIS_quo_elv(i))
            p2 = New MideVan.G2dPunto(Xpos + (RIS_sol_elv_Mom(i, ccas) - ins) * scal, RIS_quo_elv(i))
            ' The outline starts with a baseline point at the first section, follows every moment
            ' point, and ends with a baseline point at the last section. The filled shape
            ' therefore closes along the baseline.
            If i = 0 Then poli.Aggiungi(p1)
            poli.Aggiungi(p2)
            If i = RIS_num_elv - 2 Then poli.Aggiungi(p1)
            dis.AggiungiSegmento(p1, p2, , Color.FromArgb(255, 255, 180, 20), stilTr.indice)
            ' Positive values are labelled 5 units to the right and left-aligned. Zero and
            ' negative values are labelled 5 units to the left and right-aligned.
            If RIS_sol_elv_Mom(i, ccas) > 0 Then
                Dim Stg As String
                Stg = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Mom(i, ccas), MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(p2.Traslato(5, 0), Stg, 0, New MideVan.G2D.Allineamento(MideVan.G2d.AllinOriz.Sinistra, MideVan.G2d.AllinVert.VMezzo), , Color.Black, stilT.indice)
            Else
                Dim Stg As String
                Stg = g_dp.UnitaMisura.TestoNumero(RIS_sol_elv_Mom(i, ccas), MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniNumero)
                dis.AggiungiTesto(p2.Traslato(-5, 0), Stg, 0, New MideVan.G2D.Allineamento(MideVan.G2d.AllinOriz.Destra, MideVan.G2d.AllinVert.VMezzo), , Color.Black, stilT.indice)
            End If
        Next

        ' The filled outline is added only after the loop, because it needs all the points.
        dis.AggiungiPoligono(poli, "", Color.FromArgb(255, 255, 180, 20), stilTr.indice, stilP.indice)
        ' The caption box is anchored at the frame's top-left corner, spans the full frame width
        ' and is 30 units high. It shows the title in the language picked by lc, with the moment
        ' unit symbol on a second line.
        dis.AggiungiCasellaTesto(p1o, p2o.x - p1o.x, 30, lin_txt_("- Momento -", "- Bending M. -", "- Moment fléchissant -", lc) & vbNewLine & g_dp.UnitaMisura.TestoSimbolo(MideVan.UMisConvenzioni.Tipologia.Momento, MideVan.UMis.OpzTesto.Predefinito.OpzioniSimbolo), 0, New MideVan.G2d.Allineamento(MideVan.G2d.AllinOriz.Centro, MideVan.G2d.AllinVert.VMezzo), MideVan.Cad.MCAdattamento.TestoMigliore, MideVan.G2d.MarginiRett.Uguali(2), , Color.Black, stilTL.indice)

    End Sub
#End Region

End Module
