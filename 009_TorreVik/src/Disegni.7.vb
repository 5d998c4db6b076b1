' Draws a foundation in two views, a plan and an elevation, into the passed ICadDisegno. Both
' views start from the contour that dis_contorno_fondazione_ returns, shifted by dx and dy. Both
' procedures read the same ESG1_ settings and derive one size from ESG1_intmod_nv and
' ESG1_intmod_val: the plan uses it as a vertical height and the elevation as a horizontal width.
' The lean-concrete shapes are added only when ESG1_magr_si is True. The plan view adds a height
' dimension only for Tipo_Disegno.TecnicoQuotato.
Imports MideVan.C3d
Imports MideVan.Cad
Imports MideVan.G2d
Imports MideVan

Partial Module Disegni

#Region "FONDAZIONE"


    '****************************************************************************
    '*   Disegna Fondazione - Pianta
    '****************************************************************************
    Public Sub DisegnaFondazione_Pianta(ByVal dis As ICadDisegno, _
                                        ByVal td As Tipo_Disegno, _
                                        ByVal dx As Double, ByVal dy As Double)

        Dim stileTestoQuote As CadStileTesto
        Dim stileTestoQuoteComuni As CadStileQuota
        'Stile Retino calcestruzzo
        Dim rtcls As CadStileRetino
        Dim p() As G2dPunto
        'Polilinea contorno fondazione
        Dim polyFond As G2dPoligono

        Dim testoQ As String
        Dim al As G2d.Allineamento

        'dichiarazione stili testo 
        stileTestoQuote = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileTestoQuote.UsaSfondo = True
        stileTestoQuote.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileTestoQuote.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stile_tratto As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        ' The code below reads contour vertices up to index 5, so the contour needs at least six
        ' points.
        p = dis_contorno_fondazione_()

        'Creazione 
        polyFond = New G2dPoligono(p)

        Dim altFondDis As Double
        Dim num_str As Integer
        Dim zmax As Double
        Dim zmin As Double
        Dim stratoMurcal_pt2 As G2dPunto

        Dim ptMurcal1 As G2dPunto = polyFond.vertice(2)
        ' The band's top edge sits at the x of contour vertex 2 and at the lower of the y values
        ' of vertices 2 and 3; for example, y values 4.0 and 3.5 give 3.5.
        If ptMurcal1.y < polyFond.vertice(3).y Then
            stratoMurcal_pt2 = New G2dPunto(polyFond.vertice(2).x, polyFond.vertice(2).y)
        Else
            stratoMurcal_pt2 = New G2dPunto(polyFond.vertice(2).x, polyFond.vertice(3).y)
        End If
        'ricavo il numero degli strati spesso per ottenere l'effetto ok stringenzi
        num_str = ESG1_intmod_nv
        ' Only the absolute difference of the two values is used below, so their order does not
        ' affect the result.
        co3_estremi_z_tot(zmin, zmax)

        'Altezza = num. strati * spessore strati
        altFondDis = Math.Abs(zmax - zmin)
        ' With h the z range, n the layer count and v the layer value, this is h*n + (v-h)*n,
        ' which reduces to n*v whatever h is; for example, h = 0.3, n = 4, v = 0.5 gives 1.2 + 0.6
        ' + 0.2 = 2.0 = 4 * 0.5.
        altFondDis = altFondDis * num_str + (ESG1_intmod_val - altFondDis) * (num_str - 1) + (ESG1_intmod_val - altFondDis)


        'Retino meteriale di magrone
        Dim rtMagrone_fond As CadStileRetino

        'Creazione Polilinea per il disegno della destinazione
        'polilinea in alto
        Dim polyDestSup As G2dPoligono = New G2dPoligono(4)

        ' Vertices 0 and 1 form the edge at the x of contour vertex 2, and vertices 3 and 2 form
        ' the edge at the x of contour vertex 3; both edges start at the same top y and drop by
        ' altFondDis, so the polygon is a rectangle.
        polyDestSup.vertice(0) = stratoMurcal_pt2.Traslato(dx, dy)
        polyDestSup.vertice(1) = polyDestSup.vertice(0).Traslato(0, -altFondDis)
        polyDestSup.vertice(3) = New G2dPunto(polyFond.vertice(3).x + dx, stratoMurcal_pt2.y + dy)
        polyDestSup.vertice(2) = polyDestSup.vertice(3).Traslato(0, -altFondDis)

        If ESG1_magr_si = True Then
            rtMagrone_fond = New CadStileRetino
            rtMagrone_fond = dis.Stili.AggiungiStileRetino(True)
            rtMagrone_fond.UsaRiempimento = True
            rtMagrone_fond.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            rtMagrone_fond.Riempimento.Colore = Color.FromArgb(255, 240, 240, 240)
            Dim polyMagrone As G2dPoligono = New G2dPoligono(4)
            ' Vertices 0 and 1 move by +ESG1_magr_fuor along x and vertices 2 and 3 by
            ' -ESG1_magr_fuor, keeping the rectangle's top and bottom; this outline is added to
            ' the drawing before the rectangle.
            polyMagrone.vertice(0) = polyDestSup.vertice(0).Traslato(ESG1_magr_fuor, 0)
            polyMagrone.vertice(1) = polyDestSup.vertice(1).Traslato(ESG1_magr_fuor, 0)
            polyMagrone.vertice(2) = polyDestSup.vertice(2).Traslato(-ESG1_magr_fuor, 0)
            polyMagrone.vertice(3) = polyDestSup.vertice(3).Traslato(-ESG1_magr_fuor, 0)
            dis.AggiungiPoligono(polyMagrone, "", Color.Black)
        End If

        'dichiarazione stili retino 
        rtcls = New CadStileRetino
        rtcls = dis.Stili.AggiungiStileRetino(True)
        rtcls.UsaRiempimento = True

        stile_tratto = dis.Stili.AggiungiStileTratto(0.1, True)

        rtcls = New CadStileRetino
        rtcls = dis.Stili.AggiungiStileRetino(True)
        rtcls.UsaRiempimento = True

        ' The grey 180 to grey 120 gradient at 90 degrees is set only for Standard and
        ' TecnicoQuotato; for other drawing types this procedure gives the hatch style only
        ' UsaRiempimento.
        Select Case td
            'TEMPLATE STANDARD
            Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
                rtcls.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradLin
                rtcls.Riempimento.GradLinColore0 = Color.FromArgb(255, 180, 180, 180)
                rtcls.Riempimento.GradLinColore1 = Color.FromArgb(255, 120, 120, 120)
                rtcls.Riempimento.GradLinAngolo = 90

        End Select
        dis.AggiungiPoligono(polyDestSup, , Color.Black)


        Dim strato1_pt0 As G2dPunto
        Dim ptFondo1 As G2dPunto = polyFond.vertice(0)

        ' These two vertical lines sit at the x of contour vertices 0 and 5, start from the
        ' rectangle's top edge and span its full height.
        strato1_pt0 = New G2dPunto(ptFondo1.x + dx, polyDestSup.vertice(0).y)
        Dim strato2_pt0 As G2dPunto = New G2dPunto(polyFond.vertice(5).x + dx, polyDestSup.vertice(0).y)


        dis.AggiungiSegmento(strato1_pt0, strato1_pt0.Traslato(0, -altFondDis), , Color.Black)
        dis.AggiungiSegmento(strato2_pt0, strato2_pt0.Traslato(0, -altFondDis), , Color.Black)

        Select Case td
            Case Tipo_Disegno.TecnicoQuotato

                ' Impostazione dello stile della quota secondo quelle comuni
                stileTestoQuoteComuni = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                ' Sizes are written as hundredths; for example, 100 * 0.01 gives 1 and -25 * 0.01
                ' gives a text offset of -0.25.
                stileTestoQuoteComuni.StilePuntaFreccia = Cad.TipoPuntaFreccia.Punto
                stileTestoQuoteComuni.Linea.Spessore = 0.01
                stileTestoQuoteComuni.Estensione.Spessore = 0.01
                stileTestoQuoteComuni.DistanzaEstensione = 100 * 0.01
                stileTestoQuoteComuni.LunghezzaMaxEstensione = 100 * 0.01
                stileTestoQuoteComuni.DistanzaTestoLinea = -25 * 0.01
                stileTestoQuoteComuni.DimensioniPuntaFreccia = 50 * 0.01
                stileTestoQuoteComuni.UsaSfondoTesto = True
                stileTestoQuoteComuni.RiempimentoSfondoTesto.Colore = Color.AliceBlue
                stileTestoQuoteComuni.AdattaTesto = False
                stileTestoQuoteComuni.NumeroDecimali = 1

                'Creazione posizionamento della quota
                al = New G2d.Allineamento(G2d.AllinOriz.Left, G2d.AllinVert.Down)

                ''DIMENSIONI MI ASSEX
                Dim vettore_x As G2dVettore
                vettore_x = New G2dVettore(polyDestSup.vertice(0), polyDestSup.vertice(1))
                ' The vector starts along the rectangle's left edge, from top vertex 0 down to
                ' vertex 1, and is turned by 90 degrees and set to length 15. When the
                ' lean-concrete outline is drawn, it is lengthened by ESG1_magr_fuor so the
                ' dimension line lies further out.
                vettore_x.Ruota90a()
                vettore_x.Modulo = 15
                If ESG1_magr_si Then vettore_x.Modulo += ESG1_magr_fuor

                Dim pt_quote As G2dPunto = polyDestSup.vertice(0).Traslato(vettore_x)
                Dim punto_medio As G2dPunto = G2d.PuntoMedio(pt_quote, polyDestSup.vertice(1).Traslato(vettore_x), 0.5)
                ' The label anchor is the midpoint of the offset edge, moved 5 units toward
                ' negative x.
                punto_medio.x -= 5
                ' The label packs position and value between "|" separators, and val is the
                ' rectangle's height, equal to altFondDis; ToString follows the current culture,
                ' so the decimal separator follows it too.
                testoQ = "|info=|xp=" & punto_medio.x.ToString & "|yp=" & punto_medio.y.ToString & "|val=" & Math.Abs(polyDestSup.vertice(0).y - polyDestSup.vertice(1).y).ToString & "|"
                ' Measures from bottom vertex 1 to top vertex 0, with the dimension line placed
                ' through vertex 1 shifted by vettore_x.
                dis.AggiungiQuota(polyDestSup.vertice(1), polyDestSup.vertice(0), polyDestSup.vertice(1).Traslato(vettore_x), Cad.TipoQuota.Lineare, al, testoQ, Color.Blue)
        End Select
    End Sub

    '****************************************************************************
    '*   Disegna Fondazione - Prospetto
    '****************************************************************************
    Public Sub DisegnaFondazione_Prospetto(ByVal dis As ICadDisegno, _
                                           ByVal td As Tipo_Disegno, _
                                           ByVal dx As Double, ByVal dy As Double)


    
        Dim stileTestoQuote As CadStileTesto
    


       
        'dichiarazione stili testo 
        stileTestoQuote = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        stileTestoQuote.UsaSfondo = True
        stileTestoQuote.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stileTestoQuote.RiempimentoSfondo.Colore = Color.WhiteSmoke

        Dim stile_tratto As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        'costruzione della parte sotto
        Dim quota_suolo As Double
        Dim z_min As Double
        Dim z_max As Double
        Dim strati As Integer
        Dim spessore_magrone As Double
        Dim pt_t() As G2dPunto = Nothing
        Dim polyFond As G2dPoligono
        Dim pt_mdr_s_1 As G2dPunto

        ' As in the plan view, vertices up to index 5 are read, so the contour needs at least six
        ' points.
        pt_t = dis_contorno_fondazione_()

        polyFond = New G2dPoligono(pt_t)


        ' The band's x is the larger of contour vertex 1's x and dis_punto_mur_0_.x, taken at the
        ' y of contour vertex 0.
        If polyFond.vertice(1).x < dis_punto_mur_0_.x Then
            pt_mdr_s_1 = New G2dPunto(dis_punto_mur_0_.x, polyFond.vertice(0).y)
        Else
            pt_mdr_s_1 = New G2dPunto(polyFond.vertice(1).x, polyFond.vertice(0).y)
        End If

        strati = ESG1_intmod_nv
        ' The arguments are in the reverse order of the plan view; only the absolute difference is
        ' used, so the result is the same.
        co3_estremi_z_tot(z_max, z_min)

        quota_suolo = Math.Abs(z_max - z_min)
        ' This is the same formula as in the plan view, so it equals strati * ESG1_intmod_val;
        ' here it serves as a horizontal width.
        spessore_magrone = quota_suolo * strati + (ESG1_intmod_val - quota_suolo) * (strati - 1) + (ESG1_intmod_val - quota_suolo)
      
        Dim polyDestSup As G2dPoligono = New G2dPoligono(6)
        Dim stratoDestinazione2 As G2dPoligono

        ' Vertices 0, 1 and 2 form one column at the band's x, at the y values of contour vertices
        ' 0, 1 and 2. Vertices 3 to 5 repeat these points shifted right by spessore_magrone, in
        ' reverse order, so 1 and 4 mark an intermediate level.
        polyDestSup.vertice(0) = pt_mdr_s_1.Traslato(dx, dy)
        polyDestSup.vertice(1) = New G2dPunto(polyDestSup.vertice(0).x, polyFond.vertice(1).y + dy)
        polyDestSup.vertice(2) = New G2dPunto(polyDestSup.vertice(0).x, polyFond.vertice(2).y + dy)
        polyDestSup.vertice(3) = polyDestSup.vertice(2).Traslato(spessore_magrone, 0)
        polyDestSup.vertice(4) = polyDestSup.vertice(1).Traslato(spessore_magrone, 0)
        polyDestSup.vertice(5) = polyDestSup.vertice(0).Traslato(spessore_magrone, 0)

        'Definizione del contorno del magrone 
        stratoDestinazione2 = New G2dPoligono(6)
        ' The second band has the same x and width; its top and middle lie at the larger and
        ' smaller y of contour vertices 4 and 5, and its bottom at vertex 3's y.
        stratoDestinazione2.vertice(0) = New G2dPunto(polyDestSup.vertice(0).x, Math.Max(polyFond.vertice(5).y, polyFond.vertice(4).y) + dy)
        stratoDestinazione2.vertice(1) = New G2dPunto(polyDestSup.vertice(0).x, Math.Min(polyFond.vertice(5).y, polyFond.vertice(4).y) + dy)
        stratoDestinazione2.vertice(2) = New G2dPunto(polyDestSup.vertice(0).x, polyFond.vertice(3).y + dy)
        stratoDestinazione2.vertice(3) = stratoDestinazione2.vertice(2).Traslato(spessore_magrone, 0)
        stratoDestinazione2.vertice(4) = stratoDestinazione2.vertice(1).Traslato(spessore_magrone, 0)
        stratoDestinazione2.vertice(5) = stratoDestinazione2.vertice(0).Traslato(spessore_magrone, 0)


        'dichiarazione stili retino 
        Dim rtcls As CadStileRetino
        rtcls = New CadStileRetino
        rtcls = dis.Stili.AggiungiStileRetino(True)
        rtcls.UsaRiempimento = True

        stile_tratto = dis.Stili.AggiungiStileTratto(0.1, True)

        rtcls = New CadStileRetino
        rtcls = dis.Stili.AggiungiStileRetino(True)
        rtcls.UsaRiempimento = True

        Select Case td
            'TEMPLATE STANDARD
            Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato
                rtcls.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradLin
                rtcls.Riempimento.GradLinColore0 = Color.FromArgb(255, 180, 180, 180)
                rtcls.Riempimento.GradLinColore1 = Color.FromArgb(255, 120, 120, 120)
                rtcls.Riempimento.GradLinAngolo = 90

        End Select
        'disegno del muro in destinazione 
        dis.AggiungiPoligono(polyDestSup, , Color.Black)
        ' This draws the intermediate level line across the first band, between vertices 1 and 4.
        dis.AggiungiSegmento(polyDestSup.vertice(1), polyDestSup.vertice(4), , Color.Black)
        'disegno del muro di magrone in pianta 
        dis.AggiungiPoligono(stratoDestinazione2, , Color.Black)
        ' This draws the same kind of level line across the second band.
        dis.AggiungiSegmento(stratoDestinazione2.vertice(1), stratoDestinazione2.vertice(4), , Color.Black)


        If ESG1_magr_si = True Then
            Dim rtMagrone_fond As CadStileRetino
            rtMagrone_fond = New CadStileRetino
            rtMagrone_fond = dis.Stili.AggiungiStileRetino(True)
            rtMagrone_fond.UsaRiempimento = True
            rtMagrone_fond.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            rtMagrone_fond.Riempimento.Colore = Color.FromArgb(255, 240, 240, 240)
            Dim polyMagrone As G2dPoligono = New G2dPoligono(4)
            ' A strip of thickness ESG1_magr_spes hangs below the second band's bottom edge, which
            ' lies at the level of contour vertex 3.
            polyMagrone.vertice(0) = stratoDestinazione2.vertice(2)
            polyMagrone.vertice(1) = stratoDestinazione2.vertice(3)
            polyMagrone.vertice(2) = stratoDestinazione2.vertice(3).Traslato(0, -ESG1_magr_spes)
            polyMagrone.vertice(3) = stratoDestinazione2.vertice(2).Traslato(0, -ESG1_magr_spes)
            dis.AggiungiPoligono(polyMagrone, "", Color.Black)
            ' When contour vertex 2 lies below vertex 3, a quadrilateral fills the gap between the
            ' strip's bottom and the first band's bottom edge lowered by ESG1_magr_spes. For
            ' example, vertex 2 at y 0, vertex 3 at y 1 and a thickness of 0.2 give a patch from y
            ' 0.8 down to -0.2, before dy.
            If polyFond.vertice(2).y < polyFond.vertice(3).y Then
                Dim polyMagrone1 As G2dPoligono = New G2dPoligono(4)
                polyMagrone1.vertice(0) = polyMagrone.vertice(2)
                polyMagrone1.vertice(1) = polyDestSup.vertice(3).Traslato(0, -ESG1_magr_spes)
                polyMagrone1.vertice(2) = polyDestSup.vertice(2).Traslato(0, -ESG1_magr_spes)
                polyMagrone1.vertice(3) = polyMagrone.vertice(3)
                dis.AggiungiPoligono(polyMagrone1, "", Color.Black)
            End If
        End If


    End Sub


#End Region
End Module
