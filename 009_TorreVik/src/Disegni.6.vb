' Draws a foundation cross-section into an ICadDisegno. It adds the outline polygon from
' dis_contorno_fondazione_, an optional extra polygon along side 3-2 when ESG1_magr_si is set, and
' blue dimension annotations only for Tipo_Disegno.TecnicoQuotato. Fill colours depend on td, arm,
' evid, ESG1_elev_conc_num and ESG1_tipo. The dimension layout depends on ESG1_mensF_tipo: 0 has
' its own layout, while 1 and 2 share another. Every dimension carries a suffix string of the form
' |info=tag|xp=..|yp=..|val=..| that holds a text position and the edge length rounded to one
' decimal, and the ESG1_ globals and opz_h_txt_quote are read directly, so they must hold the
' current section's data before the call.
Imports MideVan.G2d
Imports MideVan.Cad
Imports MideVan
Imports IS_Norme

Partial Friend Module Disegni

    ''' <summary>
    ''' Adds styles, polygons and dimensions to dis and returns nothing. td selects the fill branch
    ''' and whether dimensions are drawn, arm lowers fill opacity, and evid switches to a light-blue
    ''' highlight fill.
    ''' </summary>
    Public Sub DisegnaFondazione(ByVal dis As ICadDisegno, ByVal td As Tipo_Disegno, ByVal arm As Boolean, _
                                 Optional ByVal vert As Boolean = False, Optional ByVal evid As Boolean = False, Optional ByVal nome As String = "")

        ' Reused as the text anchor of every dimension. Each block overwrites it with the
        ' PuntoMedio of the two offset dimension ends, then moves it 5 units up or 5 left before
        ' it is written into xp and yp.
        Dim PuntoMezzeria As New G2dPunto

        'Stile testo.
        Dim stile As CadStileTesto = dis.Stili.AggiungiStileTesto(0.5, "Arial", True)
        ' The text style is registered with size argument 0.5 and a solid WhiteSmoke background
        ' drawn behind the text.
        stile.UsaSfondo = True
        stile.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Solido
        stile.RiempimentoSfondo.Colore = System.Drawing.Color.WhiteSmoke

        Dim alliDX_SU As New Allineamento(AllinOriz.Destra, AllinVert.Sopra)
        Dim alliDX_SG As New Allineamento(AllinOriz.Destra, AllinVert.Sotto)
        Dim alliSX_SG As New Allineamento(AllinOriz.Sinistra, AllinVert.Sotto)
        Dim alliSX_SU As New Allineamento(AllinOriz.Sinistra, AllinVert.Sopra)

        ' Declared here but assigned only inside the TecnicoQuotato branch.
        Dim QuotaVerticeFSinistro As CadStileQuota
        Dim QuotaVerticeFDestro As CadStileQuota

        'Stile Tratto.
        Dim TrattoMur As CadStileTratto = dis.Stili.AggiungiStileTratto(0.1, True)

        'Stile retino.
        Dim retino As New CadStileRetino

        ' The instance made by New is replaced by the style that AggiungiStileRetino registers in
        ' dis.Stili, so the fill settings below go to the registered style.
        retino = dis.Stili.AggiungiStileRetino(True)
        retino.UsaRiempimento = True

        ' Alpha channel for the fills. 255 is opaque, and when arm is set it drops to 100, giving
        ' for example Color.FromArgb(100, 210, 210, 210), a partly transparent grey.
        Dim trasparenza As Integer = 255
        If arm Then trasparenza = 100

        ' Only Standard, TecnicoQuotato and Bianco set a fill. Any other td leaves Riempimento as
        ' AggiungiStileRetino returned it, apart from UsaRiempimento.
        Select Case td

            Case Tipo_Disegno.Standard, Tipo_Disegno.TecnicoQuotato

                ' When ESG1_elev_conc_num equals 1, the highlight request is dropped and the
                ' normal fill is used, whatever the caller passed.
                If ESG1_elev_conc_num = 1 Then evid = False
                If Not evid Then
                    ' Masonry gets a tiled image fill tinted grey 210 at scale 0.08 and angle 0.
                    ' Every other ESG1_tipo value gets a linear gradient from grey 180 to grey 120
                    ' at angle 90.
                    If ESG1_tipo = Tipo_Muro.a_muratura Then
                        retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Piastrella
                        retino.Riempimento.Colore = Color.FromArgb(trasparenza, 210, 210, 210)
                        retino.Riempimento.Piastrella = Risorse.CaricaImmagine(Risorse.NomeImmagine.CadRetinoMuratura)
                        retino.Riempimento.PiastrellaAngolo = 0.0
                        retino.Riempimento.PiastrellaScala = 0.08

                    Else
                        retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.GradienteLineare
                        retino.Riempimento.GradLinColore0 = Color.FromArgb(trasparenza, 180, 180, 180)
                        retino.Riempimento.GradLinColore1 = Color.FromArgb(trasparenza, 120, 120, 120)
                        retino.Riempimento.GradLinAngolo = 90

                    End If
                Else
                    ' The highlighted fill uses light blue 174,215,255, tiled for masonry and
                    ' solid otherwise. The alpha from arm still applies.
                    If ESG1_tipo = Tipo_Muro.a_muratura Then
                        retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Piastrella
                        retino.Riempimento.Colore = Color.FromArgb(trasparenza, 174, 215, 255)
                        retino.Riempimento.Piastrella = Risorse.CaricaImmagine(Risorse.NomeImmagine.CadRetinoMuratura)
                        retino.Riempimento.PiastrellaAngolo = 0.0
                        retino.Riempimento.PiastrellaScala = 0.08
                    Else
                        retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
                        retino.Riempimento.Colore = Color.FromArgb(trasparenza, 174, 215, 255)
                    End If
                End If
            ' Bianco gives an opaque white fill and ignores both arm and evid.
            Case Tipo_Disegno.Bianco
                retino.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
                retino.Riempimento.Colore = Color.White

        End Select

        'Contorno della fondazione.
        Dim verticiFondazione As G2dPunto() = dis_contorno_fondazione_()
        ' Vertices 0 to 5 are read by index below in both dimension layouts, so the contour needs
        ' at least six points when dimensions are drawn. The extra polygon reads only vertices 1,
        ' 2 and 3.
        Dim poligonoFondazione As New G2dPoligono(verticiFondazione)

        ' The outline is added in black with an empty label.
        dis.AggiungiPoligono(poligonoFondazione, "", Color.Black)

        'Magrone
        If ESG1_magr_si Then

            ' The extra polygon hangs off side 3-2. It extends ESG1_magr_fuor past each end of
            ' that side, along the side's own direction, and is ESG1_magr_spes thick in the
            ' direction running from vertex 1 to vertex 2.
            Dim verticeMagrone As G2dPoligono
            Dim vDirezioneLato As G2dVettore
            ' vDirezioneBase runs from vertex 3 to vertex 2. Adding it moves a point past vertex
            ' 2, and subtracting it moves a point past vertex 3.
            Dim vDirezioneBase As New G2dVettore(poligonoFondazione.Vertice(3), poligonoFondazione.Vertice(2))
            vDirezioneLato = New G2dVettore(poligonoFondazione.Vertice(1), poligonoFondazione.Vertice(2))

            Dim vTraslazioneFianco As G2dVettore
            ' Both vectors are built from a direction and 1.0, then given their length by setting
            ' Modulo: the thickness for the side direction and the overhang for the base
            ' direction.
            Dim vTraslazioneSpessoreMagrone As New G2dVettore(vDirezioneLato, 1.0)

            vTraslazioneSpessoreMagrone.Modulo = ESG1_magr_spes
            vTraslazioneFianco = New G2dVettore(vDirezioneBase, 1.0)
            vTraslazioneFianco.Modulo = ESG1_magr_fuor

            Dim retinoMagrone As New CadStileRetino

            retinoMagrone = dis.Stili.AggiungiStileRetino(True)
            retinoMagrone.UsaRiempimento = True

            ' The extra polygon's style is a solid, opaque fill of grey 240.
            retinoMagrone.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
            retinoMagrone.Riempimento.Colore = System.Drawing.Color.FromArgb(255, 240, 240, 240)

            ' Six vertices, with the last one equal to the first so the ring closes. Example: with
            ' base (0,0) to (200,0), side direction (0,-1), overhang 10 and thickness 5, the
            ' points are (200,0), (210,0), (210,-5), (-10,-5), (-10,0), (200,0).
            verticeMagrone = New G2dPoligono(6)
            verticeMagrone.Vertice(0) = poligonoFondazione.Vertice(2)
            verticeMagrone.Vertice(1) = verticeMagrone.Vertice(0).Traslato(vTraslazioneFianco)
            verticeMagrone.Vertice(2) = verticeMagrone.Vertice(1).Traslato(vTraslazioneSpessoreMagrone)

            ' Vertex 4 must be computed before vertex 3, because vertex 3 is vertex 4 shifted by
            ' the thickness.
            verticeMagrone.Vertice(4) = poligonoFondazione.Vertice(3).Traslato(-1 * vTraslazioneFianco)
            verticeMagrone.Vertice(3) = verticeMagrone.Vertice(4).Traslato(vTraslazioneSpessoreMagrone)

            verticeMagrone.Vertice(5) = verticeMagrone.Vertice(0)
            dis.AggiungiPoligono(verticeMagrone, "", Color.Black)

        End If
        ' Dimensions are added only for TecnicoQuotato. Standard and Bianco end after the outline
        ' and the optional extra polygon.
        Select Case td

            Case Tipo_Disegno.TecnicoQuotato

                'Stile quota verticale sinistro arretrato
                QuotaVerticeFSinistro = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                ' Registers a dimension style with text height opz_h_txt_quote, 0.01 line and
                ' extension thickness, 0.5 arrowheads, one decimal and an AliceBlue text
                ' background.
                QuotaVerticeFSinistro.StilePuntaFreccia = TipoPuntaFreccia.FrecciaLSU
                QuotaVerticeFSinistro.Linea.Spessore = 0.01
                QuotaVerticeFSinistro.Estensione.Spessore = 0.01

                QuotaVerticeFSinistro.DistanzaEstensione = 1.0
                QuotaVerticeFSinistro.LunghezzaMaxEstensione = 1.0
                ' The text distance from the line is negative here. The second right-side style in
                ' the 1 and 2 layout uses +0.25 instead.
                QuotaVerticeFSinistro.DistanzaTestoLinea = -0.25
                QuotaVerticeFSinistro.DimensioniPuntaFreccia = 0.5
                QuotaVerticeFSinistro.UsaSfondoTesto = True
                QuotaVerticeFSinistro.RiempimentoSfondoTesto.Colore = Color.AliceBlue
                QuotaVerticeFSinistro.AdattaTesto = False
                QuotaVerticeFSinistro.NumeroDecimali = 1

                ' alli1 (centre, above) is the alignment passed to every AggiungiQuota call below.
                Dim alli1 As New Allineamento(AllinOriz.Centro, AllinVert.Sopra)
                Dim alliCentroSotto As New Allineamento(AllinOriz.Centro, AllinVert.Sotto)

                Dim suffisso As String

                'stiamo ipotizzando che il disegno sia sempre rappresentato con differenze positive sia x che y; ovvero che
                'gli angoli siano messi in senso antiorario e che il primo angolo sia in alto a sx.

                Select Case ESG1_mensF_tipo

                    ' In layout 0, each offset comes from turning that edge's own vector and
                    ' setting its length to 15, so every dimension line is offset from its edge
                    ' along the turned vector.
                    Case 0 'sbalzo senza mensole.

                        Dim vetto As G2dVettore
                        Dim pTmp As G2dPunto
                        Dim pr34 As G2dPunto

                        'Vertici della fondazione
                        'vert(3)-->vert(0)-->vert(1)-->vert(2)

                        'Quota misura sinistra estensione verso sinistra in alto
                        'Posizionamento punto 0-1
                        vetto = New G2dVettore(poligonoFondazione.Vertice(0), poligonoFondazione.Vertice(1))
                        ' Ruota90a turns the 0-1 edge vector, and Modulo then fixes the offset of
                        ' the top dimension line at 15 units.
                        vetto.Ruota90a()
                        vetto.Modulo = 15.0

                        pr34 = poligonoFondazione.Vertice(0).Traslato(vetto) 'scende

                        pTmp = poligonoFondazione.Vertice(1)

                        ' The anchor is PuntoMedio at 0.5 of both offset ends, raised by 5. If the
                        ' ends are (0,115) and (150,115), then xp is 75 and yp is 120.
                        PuntoMezzeria = G2d.PuntoMedio(pr34, pTmp.Traslato(vetto), 0.5)
                        PuntoMezzeria.y = PuntoMezzeria.y + 5
                        ' val is |x1 - x0| rounded to one decimal, so 149.96 becomes 150. xp and
                        ' yp use Double.ToString, which follows the current culture's decimal
                        ' separator.
                        suffisso = "|info=lm|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(-poligonoFondazione.Vertice(0).x + poligonoFondazione.Vertice(1).x), 1).ToString & "|"
                        ' Measures vertex 0 to vertex 1, with the dimension line passing through
                        ' vertex 0 plus the offset, drawn as DirettaSopra.
                        dis.AggiungiQuota(poligonoFondazione.Vertice(0), poligonoFondazione.Vertice(1), (poligonoFondazione.Vertice(0).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)

                        ' Side 1-2 is measured on y, tagged sm, with its text moved 5 units left.
                        ' It is drawn DirettaDestra, with the points given as vertex 2 and then
                        ' vertex 1.
                        vetto = New G2dVettore(poligonoFondazione.Vertice(1), poligonoFondazione.Vertice(2))
                        vetto.Ruota90a()
                        vetto.Modulo = 15.0


                        pTmp = poligonoFondazione.Vertice(1)

                        PuntoMezzeria = G2d.PuntoMedio(pTmp.Traslato(vetto), poligonoFondazione.Vertice(2).Traslato(vetto), 0.5)
                        PuntoMezzeria.x = PuntoMezzeria.x - 5
                        suffisso = "|info=sm|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(-poligonoFondazione.Vertice(1).y + poligonoFondazione.Vertice(2).y), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(2), poligonoFondazione.Vertice(1), (pTmp.Traslato(vetto)), TipoQuota.DirettaDestra, alli1, suffisso, Color.Blue)

                        ' Side 3-2 is offset with Ruota270a rather than Ruota90a, and it is tagged
                        ' ls with its value taken from the x difference.
                        vetto = New G2dVettore(poligonoFondazione.Vertice(3), poligonoFondazione.Vertice(2))
                        vetto.Ruota270a()
                        vetto.Modulo = 15.0
                        ' When the extra polygon exists, the offset grows by its thickness (for
                        ' example 15 + 5 = 20), which places the dimension line beyond it.
                        If ESG1_magr_si Then
                            vetto.Modulo += ESG1_magr_spes
                        End If
                        pTmp = poligonoFondazione.Vertice(2)
                        PuntoMezzeria = G2d.PuntoMedio(pTmp.Traslato(vetto), poligonoFondazione.Vertice(3).Traslato(vetto), 0.5)
                        PuntoMezzeria.y = PuntoMezzeria.y + 5.0
                        suffisso = "|info=ls|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(-poligonoFondazione.Vertice(3).x + poligonoFondazione.Vertice(2).x), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(2), poligonoFondazione.Vertice(3), (poligonoFondazione.Vertice(3).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)


                        ' A further style is registered in dis.Stili with a LightGray text
                        ' background. The 1 and 2 layout registers the same settings again.
                        QuotaVerticeFDestro = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                        QuotaVerticeFDestro.StilePuntaFreccia = TipoPuntaFreccia.FrecciaLSU
                        QuotaVerticeFDestro.Linea.Spessore = 0.01
                        QuotaVerticeFDestro.Estensione.Spessore = 0.01

                        QuotaVerticeFDestro.DistanzaEstensione = 1.0
                        QuotaVerticeFDestro.LunghezzaMaxEstensione = 1.0
                        QuotaVerticeFDestro.DistanzaTestoLinea = -0.25
                        QuotaVerticeFDestro.DimensioniPuntaFreccia = 0.5
                        QuotaVerticeFDestro.UsaSfondoTesto = True
                        QuotaVerticeFDestro.RiempimentoSfondoTesto.Colore = Drawing.Color.LightGray
                        QuotaVerticeFDestro.AdattaTesto = False
                        QuotaVerticeFDestro.NumeroDecimali = 1


                        'Quote talloni
                        vetto = New G2dVettore(poligonoFondazione.Vertice(4), poligonoFondazione.Vertice(5))
                        ' Edge 4-5 is measured on x and tagged lv, using the same 15-unit turned
                        ' offset and 5-unit raise as edge 0-1.
                        vetto.Ruota90a()
                        vetto.Modulo = 15.0
                        pTmp = poligonoFondazione.Vertice(4)
                        PuntoMezzeria = G2d.PuntoMedio(pTmp.Traslato(vetto), poligonoFondazione.Vertice(5).Traslato(vetto), 0.5)
                        PuntoMezzeria.y += 5.0
                        suffisso = "|info=lv|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(-poligonoFondazione.Vertice(4).x + poligonoFondazione.Vertice(5).x), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(4), poligonoFondazione.Vertice(5), (pTmp.Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)


                    ' Layouts 1 and 2 offset horizontal dimensions by the fixed vectors (0,15) or
                    ' (0,-15) instead of turned edge vectors. The height dimensions tagged dsm and
                    ' dsv appear only when their values are positive.
                    Case 1, 2 'mensole, sbalzo simile.


                        Dim vetto As G2dVettore
                        Dim pTmp As G2dPunto
                        Dim pr54 As G2dPunto

                        'Vertici della fondazione
                        'vert(3)-->vert(0)-->vert(1)-->vert(2)

                        'Quota misura sinistra estensione verso sinistra in alto
                        'Posizionamento punto 0-1
                        vetto = New G2dVettore(0, 15.0)
                        ' pr54 is vertex 0 raised by 15, and the other end is that point moved
                        ' right by |x0 - x1|. With (0,100) and (150,100), the ends are (0,115) and
                        ' (150,115), giving xp=75, yp=120 and val=150.
                        pr54 = poligonoFondazione.Vertice(0).Traslato(vetto)

                        PuntoMezzeria = G2d.PuntoMedio(pr54, poligonoFondazione.Vertice(0).Traslato(vetto).Traslato(Math.Abs(poligonoFondazione.Vertice(0).x - poligonoFondazione.Vertice(1).x), 0), 0.5)
                        PuntoMezzeria.y = PuntoMezzeria.y + 5

                        suffisso = "|info=lm|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(0).x - poligonoFondazione.Vertice(1).x), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(0), poligonoFondazione.Vertice(1), (poligonoFondazione.Vertice(0).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)

                        'fa vedere la quota di altezza di sbalzo
                        If (ESG1_mensF_tipo = 1 And ESG1_mensF_1_d > 0) Or (ESG1_mensF_tipo = 2 And ESG1_mensF_2_im > 0) Then
                            ' Drawn when ESG1_mensF_tipo is 1 with ESG1_mensF_1_d above zero, or 2
                            ' with ESG1_mensF_2_im above zero. VB And and Or evaluate both sides,
                            ' and here they only compare values.
                            vetto = New G2dVettore(poligonoFondazione.Vertice(1), poligonoFondazione.Vertice(2))
                            vetto.Ruota90a()
                            vetto.Modulo = 15.0

                            pTmp = poligonoFondazione.Vertice(1)
                            pr54 = pTmp.Traslato(vetto)
                            ' The anchor is the midpoint between the offset point at vertex 1 and
                            ' that same point raised by |y1 - y0|, then moved 5 left. For y0=100
                            ' and y1=80, val is 20.
                            PuntoMezzeria = G2d.PuntoMedio(pr54.Traslato(0, Math.Abs(poligonoFondazione.Vertice(1).y - poligonoFondazione.Vertice(0).y)), poligonoFondazione.Vertice(1).Traslato(vetto), 0.5)
                            PuntoMezzeria.x = PuntoMezzeria.x - 5
                            suffisso = "|info=dsm|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(0).y - poligonoFondazione.Vertice(1).y), 1).ToString & "|"
                            dis.AggiungiQuota(poligonoFondazione.Vertice(1), poligonoFondazione.Vertice(0), (pTmp.Traslato(vetto)), TipoQuota.DirettaDestra, alli1, suffisso, Color.Blue)
                        End If


                        ' Side 1-2 height, tagged sm, is placed exactly as in layout 0.
                        vetto = New G2dVettore(poligonoFondazione.Vertice(1), poligonoFondazione.Vertice(2))
                        vetto.Ruota90a()
                        vetto.Modulo = 15.0

                        pTmp = poligonoFondazione.Vertice(1)

                        PuntoMezzeria = G2d.PuntoMedio(pTmp.Traslato(vetto), poligonoFondazione.Vertice(2).Traslato(vetto), 0.5)

                        PuntoMezzeria.x = PuntoMezzeria.x - 5

                        suffisso = "|info=sm|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(1).y - poligonoFondazione.Vertice(2).y), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(2), poligonoFondazione.Vertice(1), (pTmp.Traslato(vetto)), TipoQuota.DirettaDestra, alli1, suffisso, Color.Blue)

                        'lato 2-3
                        If ESG1_magr_si Then
                            ' The downward offset for side 2-3 is enlarged by ESG1_magr_spes, so
                            ' the line clears the extra polygon attached along that side.
                            vetto = New G2dVettore(0, -15.0 - ESG1_magr_spes)
                        Else
                            vetto = New G2dVettore(0, -15.0)
                        End If
                        ' The anchor vertex depends on which end of side 2-3 has the greater y.
                        ' Vertex 3 is used when y2 >= y3, equal heights included, and vertex 2
                        ' otherwise; val is |x3 - x2| in both cases.
                        If (poligonoFondazione.Vertice(2).y >= poligonoFondazione.Vertice(3).y) Then

                            ' From vertex 3, the second end lies |x3 - x2| to the right. With
                            ' x3=0, x2=200, y=0 and offset (0,-15), the ends are (0,-15) and
                            ' (200,-15), giving xp=100 and yp=-10.
                            pr54 = poligonoFondazione.Vertice(3).Traslato(vetto)
                            pTmp = poligonoFondazione.Vertice(3).Traslato(vetto)
                            PuntoMezzeria = G2d.PuntoMedio(pr54, pTmp.Traslato(Math.Abs(poligonoFondazione.Vertice(3).x - poligonoFondazione.Vertice(2).x), 0), 0.5)
                            PuntoMezzeria.y = PuntoMezzeria.y + 5

                            suffisso = "|info=ls|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(3).x - poligonoFondazione.Vertice(2).x), 1).ToString & "|"
                            dis.AggiungiQuota(poligonoFondazione.Vertice(2), poligonoFondazione.Vertice(3), (poligonoFondazione.Vertice(3).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)

                        Else

                            ' From vertex 2, the second end is shifted left by |x3 - |x2||, with
                            ' the absolute value of x2 taken inside the difference. The dimension
                            ' line passes through vertex 2 plus the offset.
                            pr54 = poligonoFondazione.Vertice(2).Traslato(vetto)
                            pTmp = poligonoFondazione.Vertice(2).Traslato(vetto)
                            PuntoMezzeria = G2d.PuntoMedio(pr54, pTmp.Traslato(-1 * Math.Abs(poligonoFondazione.Vertice(3).x - Math.Abs(poligonoFondazione.Vertice(2).x)), 0), 0.5)
                            PuntoMezzeria.y = PuntoMezzeria.y + 5

                            suffisso = "|info=ls|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(3).x - poligonoFondazione.Vertice(2).x), 1).ToString & "|"
                            dis.AggiungiQuota(poligonoFondazione.Vertice(2), poligonoFondazione.Vertice(3), (poligonoFondazione.Vertice(2).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)


                        End If

                        ' Registers a style with a positive 0.25 text distance and an AliceBlue
                        ' background, in contrast to the LightGray styles registered around it.
                        QuotaVerticeFDestro = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                        QuotaVerticeFDestro.StilePuntaFreccia = TipoPuntaFreccia.FrecciaLSU
                        QuotaVerticeFDestro.Linea.Spessore = 0.01
                        QuotaVerticeFDestro.Estensione.Spessore = 0.01

                        QuotaVerticeFDestro.DistanzaEstensione = 1.0
                        QuotaVerticeFDestro.LunghezzaMaxEstensione = 1.0
                        QuotaVerticeFDestro.DistanzaTestoLinea = 0.25
                        QuotaVerticeFDestro.DimensioniPuntaFreccia = 0.5
                        QuotaVerticeFDestro.UsaSfondoTesto = True
                        QuotaVerticeFDestro.RiempimentoSfondoTesto.Colore = System.Drawing.Color.AliceBlue
                        QuotaVerticeFDestro.AdattaTesto = False
                        QuotaVerticeFDestro.NumeroDecimali = 1

                        ' The second optional height, tagged dsv, is shown when ESG1_mensF_tipo is
                        ' 1 with ESG1_mensF_1_f above zero, or 2 with ESG1_mensF_2_iv above zero.
                        ' It measures |y5 - y4| beside vertex 4.
                        If (ESG1_mensF_tipo = 1 And ESG1_mensF_1_f > 0) Or (ESG1_mensF_tipo = 2 And ESG1_mensF_2_iv > 0) Then
                            vetto = New G2dVettore(poligonoFondazione.Vertice(3), poligonoFondazione.Vertice(4))
                            vetto.Ruota90a()
                            vetto.Modulo = 15.0

                            pTmp = poligonoFondazione.Vertice(4)
                            pr54 = pTmp.Traslato(vetto)

                            ' The anchor uses the offset point at vertex 4 and that point raised
                            ' by |y5 - y4|, then moved 5 left.
                            PuntoMezzeria = G2d.PuntoMedio(pr54.Traslato(0, Math.Abs(poligonoFondazione.Vertice(5).y - poligonoFondazione.Vertice(4).y)), poligonoFondazione.Vertice(4).Traslato(vetto), 0.5)
                            PuntoMezzeria.x = PuntoMezzeria.x - 5

                            suffisso = "|info=dsv|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(5).y - poligonoFondazione.Vertice(4).y), 1).ToString & "|"
                            dis.AggiungiQuota(poligonoFondazione.Vertice(4), poligonoFondazione.Vertice(5), (pTmp.Traslato(vetto)), TipoQuota.DirettaDestra, alli1, suffisso, Color.Blue)
                        End If


                        'Quota misura destra estensione verso destra basso
                        vetto = New G2dVettore(poligonoFondazione.Vertice(3), poligonoFondazione.Vertice(4))
                        ' Side 3-4 height, tagged sv: the 3-4 vector is turned with Ruota90a and
                        ' set to length 15, the text is moved 5 left, and val is |y4 - y3|.
                        vetto.Ruota90a()
                        vetto.Modulo = 15.0
                        pTmp = poligonoFondazione.Vertice(3)
                        PuntoMezzeria = G2d.PuntoMedio(pTmp.Traslato(vetto), poligonoFondazione.Vertice(4).Traslato(vetto), 0.5)

                        PuntoMezzeria.x = PuntoMezzeria.x - 5
                        suffisso = "|info=sv|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(4).y - poligonoFondazione.Vertice(3).y), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(4), poligonoFondazione.Vertice(3), (poligonoFondazione.Vertice(4).Traslato(vetto)), TipoQuota.DirettaDestra, alli1, suffisso, Color.Blue)

                        ' The third right-side style in this layout, with a LightGray background
                        ' and a text distance of -0.25.
                        QuotaVerticeFDestro = dis.Stili.AggiungiStileQuota(opz_h_txt_quote, "Arial", True)
                        QuotaVerticeFDestro.StilePuntaFreccia = TipoPuntaFreccia.FrecciaLSU
                        QuotaVerticeFDestro.Linea.Spessore = 0.01
                        QuotaVerticeFDestro.Estensione.Spessore = 0.01

                        QuotaVerticeFDestro.DistanzaEstensione = 1.0
                        QuotaVerticeFDestro.LunghezzaMaxEstensione = 1.0
                        QuotaVerticeFDestro.DistanzaTestoLinea = -0.25
                        QuotaVerticeFDestro.DimensioniPuntaFreccia = 0.5
                        QuotaVerticeFDestro.UsaSfondoTesto = True
                        QuotaVerticeFDestro.RiempimentoSfondoTesto.Colore = System.Drawing.Color.LightGray
                        QuotaVerticeFDestro.AdattaTesto = False
                        QuotaVerticeFDestro.NumeroDecimali = 1


                        'testo con punte di freccia rivoltate
                        'disegno della quota verticale
                        vetto = New G2dVettore(0, 15.0)
                        ' The top dimension of edge 4-5, tagged lv, has its line through vertex 5
                        ' raised by 15. Its anchor uses that point and the same point moved left
                        ' by |x4| - |x5|, then raised by 5.
                        pr54 = poligonoFondazione.Vertice(5).Traslato(vetto)
                        PuntoMezzeria = G2d.PuntoMedio(pr54.Traslato(-1 * (Math.Abs(poligonoFondazione.Vertice(4).x) - Math.Abs(poligonoFondazione.Vertice(5).x)), 0), poligonoFondazione.Vertice(5).Traslato(vetto), 0.5)
                        PuntoMezzeria.y = PuntoMezzeria.y + 5

                        ' val is |x4 - x5| rounded to one decimal. AggiungiQuota receives vertex 4
                        ' and vertex 5 as the measured ends, drawn DirettaSopra in blue.
                        suffisso = "|info=lv|xp=" & PuntoMezzeria.x.ToString & "|yp=" & PuntoMezzeria.y.ToString & "|val=" & Math.Round(Math.Abs(poligonoFondazione.Vertice(4).x - poligonoFondazione.Vertice(5).x), 1).ToString & "|"
                        dis.AggiungiQuota(poligonoFondazione.Vertice(4), poligonoFondazione.Vertice(5), (poligonoFondazione.Vertice(5).Traslato(vetto)), TipoQuota.DirettaSopra, alli1, suffisso, Color.Blue)

                End Select


        End Select

    End Sub

End Module
