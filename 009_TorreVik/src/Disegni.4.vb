' Adds the foundation elements named pali, dente and tiranti to an ICadDisegno as outlines and
' circles, in an elevation view (Prospetto) and, for pali and dente, in a plan view (Pianta). Each
' routine reads module-level ESG1_* settings and section points 2 and 3 from cp2_cx/cp2_cz. It
' then finds a reference corner from dis_contorno_fondazione_ and shifts the result by the
' caller's dx, plus dy in plan. Pali and tiranti repeat at a fixed spacing until their offset
' reaches ESG1_intmod_val * ESG1_intmod_nv, and the dente is drawn with that same overall length,
' so all views cover one span.
Imports System.Math
Imports MideVan

Partial Module Disegni

    ''' <summary>
    ''' Draws pile ipal in elevation as a rectangle of width dia, from the height where its head
    ''' meets the section edge down to the height of its inclined tip, repeated sideways at
    ''' ESG1_pali_dst_P.
    ''' </summary>
    Sub DisegnaPalo_Prospetto(ByVal dis As ICadDisegno, ByVal ipal As Integer, ByVal dx As Double)

        Dim pc As G2dPunto()
        Dim str As String = ""

        Dim al As G2d.Allineamento
        Dim ptxt As New G2dPunto
        Dim stileT As CadStileTesto
        Dim stileTr As CadStileTratto
        Dim stileR As New CadStileRetino

        stileT = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileT.UsaSfondo = True
        stileT.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        al = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)

        stileTr = dis.Stili.AggiungiStileTratto(0.1, True)
        stileR = New CadStileRetino
        stileR = dis.Stili.AggiungiStileRetino(True)
        stileR.UsaRiempimento = True
        stileR.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare

        ' Micropiles get a lighter gradient than the other pile types; the same Tipo_Palo test
        ' picks the width below.
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            stileR.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(255, 235, 235, 235)
            stileR.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(255, 210, 210, 210)
        Else
            stileR.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(255, 210, 210, 210)
            stileR.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(255, 180, 180, 180)
        End If
        stileR.Riempimento.GradLinAngolo = -45

        Dim dia As Double
        ' Micropiles use ESG1_pali_micro_dB as their drawn width, every other type uses
        ' ESG1_pali_cls_diam.
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            dia = ESG1_pali_micro_dB(ipal)
        Else
            dia = ESG1_pali_cls_diam(ipal)
        End If

        Dim pAttacco As New G2dPunto(0, 0)
        ' The head x is measured from section point 3 by ESG1_pali_dst_F; y stays 0 until the
        ' intersection below sets it.
        pAttacco.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)

        Dim vr, vp As G2dVettore
        Dim pint As New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

        vr = New G2dVettore(pint, New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)))
        ' Projects the head vertically onto the line through section points 3 and 2, so pAttacco
        ' ends on that edge whatever its slope; the result is written back into pAttacco itself.
        G2d.IntersecaRette(pAttacco, New G2dVettore(0, 1), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), vr, pAttacco)

        Dim pPunta As New G2dPunto
        ' The tip starts straight below the head by the pile length, then the head-to-tip vector
        ' is turned by ESG1_pali_incl degrees; only its y is used in this view, so the visible
        ' height is length*cos(incl), e.g. 10 at 30° gives about 8.66.
        pPunta = pAttacco.Traslato(0, -ESG1_pali_lung(ipal))
        vr = New G2dVettore(pAttacco, pPunta)
        vr.Ruota(ESG1_pali_incl(ipal) * PI / 180)
        pPunta = pAttacco.Traslato(vr)

        Dim pMesso As G2dPunto
        pc = dis_contorno_fondazione_()
        Dim plg As New G2dPoligono(pc)

        ' pMesso takes the larger x of contour vertex 1 and dis_punto_mur_0_, at the height of
        ' vertex 0; e.g. 2.0 against 2.4 gives 2.4.
        If plg.Vertice(1).x < dis_punto_mur_0_().x Then
            pMesso = New G2dPunto(dis_punto_mur_0_().x, plg.Vertice(0).y)
        Else
            pMesso = New G2dPunto(plg.Vertice(1).x, plg.Vertice(0).y)
        End If

        ' The first pile axis is offset from pMesso by ESG1_pali_scos plus the caller's dx; pc2
        ' and pc3 are that axis at head and tip height.
        Dim pc2 As New G2dPunto(pMesso.x + ESG1_pali_scos(ipal) + dx, pAttacco.y)
        Dim pc3 As New G2dPunto(pc2.x, pPunta.y)

        ' Seven vertices: head axis, right, down to the tip, tip axis, left, back up, then the
        ' head axis again to close the outline.
        Dim plg_p As New G2dPoligono(7)
        plg_p.Vertice(0) = pc2
        plg_p.Vertice(1) = plg_p.Vertice(0).Traslato(dia * 0.5, 0)
        plg_p.Vertice(2) = pc3.Traslato(dia * 0.5, 0)
        plg_p.Vertice(3) = pc3
        plg_p.Vertice(4) = pc3.Traslato(dia * -0.5, 0)
        plg_p.Vertice(5) = plg_p.Vertice(0).Traslato(dia * -0.5, 0)
        plg_p.Vertice(6) = plg_p.Vertice(0)

        ' Copies step right by ESG1_pali_dst_P until offset+scos reaches intmod_val*intmod_nv;
        ' e.g. spacing 1.5, scos 0.5, limit 2*3=6 gives offsets 0, 1.5, 3, 4.5 (four piles), since
        ' 6.0+0.5 stops. The counter caps the loop at 51 copies.
        For i As Integer = 0 To 50
            If i * ESG1_pali_dst_P(ipal) + ESG1_pali_scos(ipal) >= ESG1_intmod_val * ESG1_intmod_nv Then Exit For
            Dim v As New G2dVettore(i * ESG1_pali_dst_P(ipal), 0)
            Dim plgc As G2dPoligono
            plgc = plg_p.Clone
            plgc.Trasla(v)

            dis.AggiungiPoligono(plgc, "", Color.Black)
        Next

    End Sub

    ''' <summary>
    ''' Draws the dente in elevation as a band of height ESG1_dent_alt that starts at pMesso and
    ''' runs salto to the right.
    ''' </summary>
    Sub DisegnaDente_Prospetto(ByVal dis As ICadDisegno, ByVal dx As Double)

        Dim pc As G2dPunto()
        Dim str As String = ""

        Dim al As G2d.Allineamento
        Dim ptxt As New G2dPunto
        Dim stileT As CadStileTesto
        Dim stileTr As CadStileTratto
        Dim stileR As New CadStileRetino

        stileT = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileT.UsaSfondo = True
        stileT.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        al = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)

        stileTr = dis.Stili.AggiungiStileTratto(0.1, True)
        stileR = New CadStileRetino
        stileR = dis.Stili.AggiungiStileRetino(True)
        stileR.UsaRiempimento = True
        stileR.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
        stileR.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(255, 235, 235, 235)
        stileR.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(255, 210, 210, 210)
        stileR.Riempimento.GradLinAngolo = -45

        Dim pcoppo_ang_1 As New G2dPunto
        Dim pcoppo_ang_2 As New G2dPunto

        pc = dis_contorno_fondazione_()
        Dim plg As New G2dPoligono(pc)

        Dim pPunta As New G2dPunto
        Dim pMesso As New G2dPunto

        ' Same reference corner as the pile view: the larger x of contour vertex 1 and
        ' dis_punto_mur_0_.
        If plg.Vertice(1).x < dis_punto_mur_0_().x Then
            pMesso = New G2dPunto(dis_punto_mur_0_().x, plg.Vertice(0).y)
        Else
            pMesso = New G2dPunto(plg.Vertice(1).x, plg.Vertice(0).y)
        End If

        Dim nd As Integer = ESG1_intmod_nv
        Dim H_dente, H_fondaz As Double
        co3_estremi_z_tot(H_fondaz, H_dente)
        ' H_fondaz becomes the absolute gap between the two values obtained from
        ' co3_estremi_z_tot.
        H_fondaz = Abs(H_fondaz - H_dente)

        ' The H_fondaz terms cancel: H*nd + (val-H)*(nd-1) + (val-H) = val*nd; e.g. val 2, nd 3, H
        ' 0.8 gives 2.4+2.4+1.2 = 6, the same span that bounds the pile and tie-rod loops.
        Dim salto As Double = H_fondaz * nd + (ESG1_intmod_val - H_fondaz) * (nd - 1) + (ESG1_intmod_val - H_fondaz)

        ' pi names a point here; VB names ignore case, so inside this routine it hides
        ' System.Math.PI and any angle conversion added here would need Math.PI.
        Dim pi As New G2dPunto
        Dim ps As New G2dPunto

        pi = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        ps = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

        Dim pc_up As G2dPunto
        pc_up = New G2dPunto(0, 0)
        ' Left edge of the dente: ESG1_dent_dist past point 3, or, when ESG1_dent_fmonte is set,
        ' ESG1_dent_bas before point 2 so that its right edge lands on point 2's x.
        pc_up.x = cp2_cx(3, 0) + ESG1_dent_dist
        If ESG1_dent_fmonte Then
            pc_up.x = cp2_cx(2, 0) - ESG1_dent_bas
        End If

        Dim vr, vp As G2dVettore

        vr = New G2dVettore(0, 1)
        vp = New G2dVettore(ps, pi)
        ' Drops pc_up vertically onto the line through points 3 and 2 to get its y, which sets the
        ' top of the drawn band.
        G2d.IntersecaRette(pc_up, vr, ps, vp, pc_up)

        Dim pc_dw As G2dPunto
        pc_dw = New G2dPunto(0, 0)
        pc_dw.x = pc_up.x + ESG1_dent_bas
        vr = New G2dVettore(0, 1)
        G2d.IntersecaRette(pc_dw, vr, ps, vp, pc_dw)

        ' Horizontally the band starts at pMesso, not at pc_up.x; only pc_up's height carries over
        ' into the outline.
        Dim pc3 As New G2dPunto(pMesso.x, pc_up.y)
        Dim pc4 As G2dPunto
        pc4 = pc3.Traslato(salto, 0)

        Dim plgc_p As G2dPoligono
        plgc_p = New G2dPoligono(4)
        plgc_p.Vertice(0) = pc3.Traslato(dx, 0)
        ' Vertex order is top-left, bottom-left, bottom-right, top-right, with every vertex
        ' shifted by dx.
        plgc_p.Vertice(1) = plgc_p.Vertice(0).Traslato(0, -ESG1_dent_alt)
        plgc_p.Vertice(2) = New G2dPunto(pc4.Traslato(dx, 0).x, plgc_p.Vertice(1).y)
        plgc_p.Vertice(3) = pc4.Traslato(dx, 0)

        dis.AggiungiPoligono(plgc_p, "", Color.Black)

    End Sub

    ''' <summary>
    ''' Draws tie-rod itir in elevation as a row of rings at height ESG1_tirt_z, one per
    ''' ESG1_tirt_dst_T step along the span.
    ''' </summary>
    Sub DisegnaTirante_Prospetto(ByVal dis As ICadDisegno, ByVal itir As Integer, ByVal dx As Double)

        Dim pc As G2dPunto()
        Dim str As String = ""

        Dim al As G2d.Allineamento
        Dim ptxt As New G2dPunto
        Dim stileT As CadStileTesto
        Dim stileTr As CadStileTratto
        Dim stileR As New CadStileRetino

        stileT = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileT.UsaSfondo = True
        stileT.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        al = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)

        stileTr = dis.Stili.AggiungiStileTratto(0.1, True)
        stileR = New CadStileRetino
        stileR = dis.Stili.AggiungiStileRetino(True)
        stileR.UsaRiempimento = True
        stileR.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
        stileR.Riempimento.GradLinColore0 = System.Drawing.Color.FromArgb(255, 235, 235, 235)
        stileR.Riempimento.GradLinColore1 = System.Drawing.Color.FromArgb(255, 210, 210, 210)
        stileR.Riempimento.GradLinAngolo = -45

        ' Fixed ring size: 6 for the inner circle and 6+3 for the outer one.
        Dim dia As Double = 6

        Dim pAttacco As New G2dPunto(0, 0)
        pAttacco.x = cp2_cx(3, 0) + ESG1_tirt_dst_T(itir)
        pAttacco.y = ESG1_tirt_z(itir)

        Dim pMesso As G2dPunto
        pc = dis_contorno_fondazione_()
        Dim plg As New G2dPoligono(pc)

        If plg.Vertice(1).x < dis_punto_mur_0_().x Then
            pMesso = New G2dPunto(dis_punto_mur_0_().x, plg.Vertice(0).y)
        Else
            pMesso = New G2dPunto(plg.Vertice(1).x, plg.Vertice(0).y)
        End If

        ' The row starts at pMesso.x plus ESG1_tirt_scos and dx, at the anchor height.
        Dim pc2 As New G2dPunto(pMesso.x + ESG1_tirt_scos(itir) + dx, pAttacco.y)

        For i As Integer = 0 To 50
            ' ESG1_tirt_dst_T is the step here, the same value that set pAttacco.x; the stop rule
            ' matches the piles, offset+scos reaching intmod_val*intmod_nv.
            If i * ESG1_tirt_dst_T(itir) + ESG1_tirt_scos(itir) >= ESG1_intmod_val * ESG1_intmod_nv Then Exit For
            Dim v As New G2dVettore(i * ESG1_tirt_dst_T(itir), 0)

            ' A black circle 3 larger, drawn first, sits behind the cyan one and gives each
            ' tie-rod an outlined dot.
            dis.AggiungiCerchio(pc2.Traslato(v), dia + 3, "", Color.Black)
            dis.AggiungiCerchio(pc2.Traslato(v), dia, "", Color.Cyan)
        Next

    End Sub

    ''' <summary>
    ''' Draws pile ipal in plan: circles at its head and at the plan position of its tip, joined by
    ''' a band of width dia, repeated downward at ESG1_pali_dst_P.
    ''' </summary>
    Sub DisegnaPalo_Pianta(ByVal dis As ICadDisegno, ByVal ipal As Integer, ByVal dx As Double, ByVal dy As Double)

        Dim pc As G2dPunto()
        Dim str As String = ""

        Dim al As G2d.Allineamento
        Dim ptxt As New G2dPunto
        Dim stileT As CadStileTesto
        Dim stileTr As CadStileTratto
        Dim stileR As New CadStileRetino

        stileT = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileT.UsaSfondo = True
        stileT.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        al = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)

        stileTr = dis.Stili.AggiungiStileTratto(0.1, True)

        With stileTr.Tratto
            ' Dash pattern: 0.1 drawn, 0.1 gap.
            .Tratteggio = {0.1F, 0.1F}
        End With

        stileR = dis.Stili.AggiungiStileRetino(True)
        stileR.UsaRiempimento = True
        stileR.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tratteggio
        stileR.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Mattoni_1
        stileR.Riempimento.MotivoColore = Color.Gray

        Dim dia As Double
        If ESG1_pali_tipo(ipal) = Tipo_Palo.micropalo Then
            dia = ESG1_pali_micro_dB(ipal)
        Else
            dia = ESG1_pali_cls_diam(ipal)
        End If

        Dim pA, pB As New G2dPunto
        pA.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)

        Dim pc1, vr, vp As G2dVettore
        Dim pint As New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

        vr = New G2dVettore(pint, New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0)))
        Dim pTesta As New G2dPunto(0, 0)
        pTesta.x = cp2_cx(3, 0) + ESG1_pali_dst_F(ipal)
        ' Same projection as the elevation: the head is dropped onto the line through section
        ' points 3 and 2.
        G2d.IntersecaRette(pTesta, New G2dVettore(0, 1), New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0)), vr, pTesta)

        Dim pc2 As G2dPunto
        pc2 = pTesta.Traslato(0, -ESG1_pali_lung(ipal))
        vr = New G2dVettore(pTesta, pc2)
        ' Here the rotation uses -incl, opposite in sign to the elevation routine, and only the
        ' tip's x is kept as pB.x; e.g. length 10 at 20° puts pB about 3.42 to one side of pA.
        vr.Ruota(-ESG1_pali_incl(ipal) * PI / 180)
        pc2 = pTesta.Traslato(vr)
        pB.x = pc2.x

        Dim pMesso As G2dPunto
        pc = dis_contorno_fondazione_()
        Dim plg As New G2dPoligono(pc)

        ' pMesso sits at contour vertex 2's x and the lower y of vertices 2 and 3.
        If plg.Vertice(2).y < plg.Vertice(3).y Then
            pMesso = New G2dPunto(plg.Vertice(2).x, plg.Vertice(2).y)
        Else
            pMesso = New G2dPunto(plg.Vertice(2).x, plg.Vertice(3).y)
        End If

        Dim nd As Integer = ESG1_intmod_nv
        Dim H_dente, H_fondaz As Double
        co3_estremi_z_tot(H_fondaz, H_dente)
        H_fondaz = Abs(H_fondaz - H_dente)

        Dim salto As Double = H_fondaz * nd + (ESG1_intmod_val - H_fondaz) * (nd - 1) + (ESG1_intmod_val - H_fondaz)

        ' The first pile row sits ESG1_pali_scos below pMesso shifted by dy; head and tip share
        ' this y, so the band is horizontal.
        pA.y = pMesso.Traslato(dx, dy).y - ESG1_pali_scos(ipal)
        pB.y = pA.y

        ' The tip circle is drawn gray and the head circle black, so the two ends can be told
        ' apart.
        dis.AggiungiCerchio(pB, dia, "", Color.Gray)
        dis.AggiungiCerchio(pA, dia, "", Color.Black)

        Dim plg_p As New G2dPoligono(5)

        plg_p.Vertice(0) = pA.Traslato(0, 0.5 * dia)
        plg_p.Vertice(1) = pB.Traslato(0, 0.5 * dia)
        plg_p.Vertice(2) = pB.Traslato(0, -0.5 * dia)
        plg_p.Vertice(3) = pA.Traslato(0, -0.5 * dia)
        plg_p.Vertice(4) = plg_p.Vertice(0)

        dis.AggiungiPoligono(plg_p, "", Color.LightGray)

        ' The i = 0 copy lands on the pile drawn just above; later copies step down by
        ' ESG1_pali_dst_P, with the same stop test as the elevation.
        For i As Integer = 0 To 50
            If i * ESG1_pali_dst_P(ipal) + ESG1_pali_scos(ipal) >= ESG1_intmod_val * ESG1_intmod_nv Then Exit For
            Dim v As New G2dVettore(0, -i * ESG1_pali_dst_P(ipal))
            Dim plgc As New G2dPoligono
            plgc = plg_p.Clone
            plgc.Trasla(v)

            dis.AggiungiCerchio(pB.Traslato(v), dia, "", Color.LightGray)
            dis.AggiungiCerchio(pA.Traslato(v), dia, "", Color.Black)
            dis.AggiungiPoligono(plgc, "", Color.LightGray)

        Next

    End Sub

    ''' <summary>
    ''' Draws the dente in plan as a rectangle ESG1_dent_bas wide and salto long, hanging down from
    ''' its upper-left corner.
    ''' </summary>
    Sub DisegnaDente_Pianta(ByVal dis As ICadDisegno, ByVal dx As Double, ByVal dy As Double)

        Dim str As String = ""

        Dim al As G2d.Allineamento
        Dim ptxt As New G2dPunto
        Dim stileT As CadStileTesto
        Dim stileTr As CadStileTratto
        Dim stileR As New CadStileRetino

        stileT = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileT.UsaSfondo = True
        stileT.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileT.RiempimentoSfondo.Colore = Color.WhiteSmoke
        al = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)

        stileTr = dis.Stili.AggiungiStileTratto(0.1, True)

        With stileTr.Tratto
            .Tratteggio = {0.1F, 0.1F}
        End With

        stileR = dis.Stili.AggiungiStileRetino(True)
        stileR.UsaRiempimento = True
        stileR.Riempimento.Tipo = CadDatiTinta.TipoRetino.Tratteggio
        stileR.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.Tratteggio_1
        stileR.Riempimento.MotivoColore = Color.LightGray

        Dim pcoppo_ang_1 As New G2dPunto
        Dim pcoppo_ang_2 As New G2dPunto

        pcoppo_ang_1 = New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        pcoppo_ang_2 = New G2dPunto(cp2_cx(3, 0), cp2_cz(3, 0))

        Dim pc_up As G2dPunto
        pc_up = New G2dPunto(0, 0)
        ' Same x rule as the elevation: ESG1_dent_dist past point 3, or ending at point 2 when
        ' ESG1_dent_fmonte is set.
        pc_up.x = cp2_cx(3, 0) + ESG1_dent_dist
        If ESG1_dent_fmonte Then
            pc_up.x = cp2_cx(2, 0) - ESG1_dent_bas
        End If

        Dim vr, vp As G2dVettore

        vr = New G2dVettore(0, 1)
        vp = New G2dVettore(pcoppo_ang_2, pcoppo_ang_1)
        G2d.IntersecaRette(pc_up, vr, pcoppo_ang_2, vp, pc_up)

        Dim pc_dw As G2dPunto
        pc_dw = New G2dPunto(0, 0)
        pc_dw.x = pc_up.x + ESG1_dent_bas
        vr = New G2dVettore(0, 1)
        G2d.IntersecaRette(pc_dw, vr, pcoppo_ang_2, vp, pc_dw)

        ' The y from the intersections is replaced by the lower of points 2 and 3, so the band
        ' starts at that level; e.g. y 0.0 and -0.3 give -0.3.
        If pcoppo_ang_1.y < pcoppo_ang_2.y Then
            pc_up.y = pcoppo_ang_1.y
        Else
            pc_up.y = pcoppo_ang_2.y
        End If
        pc_dw.y = pc_up.y

        Dim nd As Integer = ESG1_intmod_nv
        Dim H_dente, H_fondaz As Double
        co3_estremi_z_tot(H_fondaz, H_dente)
        H_fondaz = Abs(H_fondaz - H_dente)

        ' salto equals ESG1_intmod_val*nd as in the elevation, so this band matches the span
        ' covered by the pile rows.
        Dim salto As Double = H_fondaz * nd + (ESG1_intmod_val - H_fondaz) * (nd - 1) + (ESG1_intmod_val - H_fondaz)

        Dim plgc_p As G2dPoligono
        plgc_p = New G2dPoligono(4)
        plgc_p.Vertice(0) = pc_up.Traslato(dx, dy)
        plgc_p.Vertice(1) = plgc_p.Vertice(0).Traslato(0, -salto)
        ' Vertex 3 is set before vertex 2 because vertex 2 is derived from it.
        plgc_p.Vertice(3) = plgc_p.Vertice(0).Traslato(ESG1_dent_bas, 0)
        plgc_p.Vertice(2) = plgc_p.Vertice(3).Traslato(0, -salto)

        dis.AggiungiPoligono(plgc_p, "", Color.Black)

    End Sub

End Module
