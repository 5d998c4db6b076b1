' Builds the project report by running chapter routines that boolean flags switch on, then applies
' the default paragraph, table and image styles held in the global parameters. A language code is
' chosen once and handed to every chapter, each of which picks its wording with lin_txt_. The
' header image is made in two steps: SalvaDisegnoIntestazione creates a white 4:1 bitmap, has
' DisegnaIntestazione draw the framed boxes on it in millimetres, and saves it as a JPEG.
' Cap_Titolo embeds that file along with the main title, the optional cover drawings and a
' verification summary whose pass or fail label comes from Cap_RissVer.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports MideVan
Partial Module Relazione

    ''' <summary>
    ''' Compone la relazione e ritorna l'oggetto MideVan.RelRelazione
    ''' </summary>
    Public Function CreaRelazione() As MideVan.RelRelazione
        ' Read once and passed as the third argument to every chapter routine below.
        Dim uc As MideVan.UMisConvenzioni = g_dp.UnitaMisura
        Dim om As MideVan.UMis.OpzTesto = MideVan.UMis.OpzTesto.Predefinito
        Dim rl As New MideVan.RelRelazione
        Dim lc As String
        ' --------------------------------
        ' Identifica la lingua selezionata
        ' --------------------------------
        lc = g_dp.CodiceLingua
        ' Index 0 keeps the code from g_dp.CodiceLingua, and 1, 2 and 3 force Italian, English and
        ' French. Any other value matches no branch, so it also keeps the default.
        If g_dp.ParGlo(1).ParIndiceStringa(0) = 0 Then
        ElseIf g_dp.ParGlo(1).ParIndiceStringa(0) = 1 Then : lc = "it"
        ElseIf g_dp.ParGlo(1).ParIndiceStringa(0) = 2 Then : lc = "en"
        ElseIf g_dp.ParGlo(1).ParIndiceStringa(0) = 3 Then : lc = "fr"
        End If
        ' -------------------------------------------------------
        ' Componi i diversi capitoli della relazione di progetto
        ' -------------------------------------------------------
        If rel_cb_1 Then Cap_Titolo(rl, lc, uc)
        If rel_cb_4 Then Cap_Parti(rl, lc, uc)
        If rel_cb_11 Then Cap_Terreno(rl, lc, uc)
        ' One flag drives three chapters, so normative, materials and calculation method always
        ' appear or disappear together.
        If rel_cb_17 Then Cap_Normativa(rl, lc, uc)
        If rel_cb_17 Then Cap_Materiali(rl, lc, uc)
        If rel_cb_17 Then Cap_MetodoCalcolo(rl, lc, uc)
        If rel_cb_14 Then Cap_Carichi(rl, lc, uc)
        If rel_cb_23 Then Cap_CasiCarico(rl, lc, uc)
        ' The reinforcement chapter is added only for wall types a_ca and a_fusmur_fonca, and then
        ' only when rel_cb_18 is set as well.
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            If rel_cb_18 Then Cap_Armatura(rl, lc, uc)
        End If
        ' rel_cb_20 gates both verification chapters. Each has its own Try with an empty Catch, so
        ' an exception in the geotechnical chapter does not prevent the structural one. Whatever
        ' either one throws, styling still runs and the report is still returned.
        If rel_cb_20 Then
            Try
                If rel_cb_21 Then Cap_VerGeo(rl, lc, uc)
            Catch ex As Exception
            End Try
            Try
                If rel_cb_22 Then Cap_VerStr(rl, lc, uc)
            Catch ex As Exception
            End Try
        End If
        ' ----------------------------------------------------------
        ' Assegna gli stili di default stabiliti dall'utente
        ' ----------------------------------------------------------
        Rel.AssegnaStileParagrafoStandard(rl, g_dp.ParGlo(1).ParInteger(0), g_dp.ParGlo(1).ParString(0), RelStilePar.RelAllTesto.Predefinito, "MideVan Paragrafo")
        ' Styles are assigned only after every chapter has been composed. The paragraph, table and
        ' image calls each take their own integer parameter (indices 0, 1 and 2), and all three
        ' share string parameter 0.
        Rel.AssegnaStileTabellaStandard(rl, g_dp.ParGlo(1).ParInteger(1), g_dp.ParGlo(1).ParString(0), RelStileTab.RelAllTabella.Centrato, "MideVan Tabella")
        Rel.AssegnaStileImmagineStandard(rl, g_dp.ParGlo(1).ParInteger(2), g_dp.ParGlo(1).ParString(0), RelStileImg.RelAllImmagine.Centrato, "MideVan Immagine")
        Return rl
    End Function

    ''' <summary>
    ''' Salva su file il logo dello studio e la finestra 'Descrizione progetto'
    ''' </summary>
    ''' <param name="nf">Nome file da salvare (jpg)</param>
    ''' <param name="lar">Dimensione orizzontale dell'immagine in pixel</param>
    Sub SalvaDisegnoIntestazione(ByVal nf As String, ByVal lar As Integer)
        ' With Option Strict Off, the Double result of lar / 4 is rounded into the Integer using
        ' round-half-to-even. For example, 650 gives 162.5, which becomes 162, so the image is
        ' about 4:1.
        Dim alt As Integer = lar / 4
        Dim bm As New Bitmap(lar, alt)
        Try
            Using g As Graphics = Graphics.FromImage(bm)
                g.Clear(Color.White)
                ' Converts the pixel width into millimetres at the bitmap's resolution, so the
                ' millimetre drawing spans the whole bitmap. For example, 650 px at 96 dpi gives
                ' 25.4 × 650 / 96 ≈ 172 mm. The height of 162 px is about 42.9 mm, which holds the
                ' 30 mm top boxes, the 2 mm gap and the 10 mm bottom boxes.
                DisegnaIntestazione(g, 25.4F * lar / g.DpiX)
            End Using
            ' Saving happens after the Using block has released the Graphics, so all drawing is
            ' complete. The Finally releases the bitmap even if Save throws.
            bm.Save(nf, System.Drawing.Imaging.ImageFormat.Jpeg)
        Finally
            bm.Dispose()
        End Try
    End Sub

    '''' <summary>
    '''' Disegna la finestra 'Descrizione progetto' sul disegno g
    '''' </summary>
    '''' <param name="g">Oggetto Graphics</param>
    Sub DisegnaIntestazione(ByVal g As Graphics, Optional ByVal pag_lar As Single = 171)
        ' From here on every coordinate, size, pen width and font height is in millimetres at
        ' scale 1.
        g.PageUnit = GraphicsUnit.Millimeter
        g.PageScale = 1
        '
        ' Dimensioni carattere standard
        '
        Dim font As System.Drawing.Font
        '
        ' Crea le 4 diverse finestre
        ' 1) Box in alto a sinistra. Contiene il logo dello studio.
        ' 2) Box in alto a destra. Contiene le informazioni principali del progetto
        ' 3) Box in basso a sinistra. Contiene il logo della software house.
        ' 4) Box in basso a destra. Contiene informazioni ridondanti
        '
        Dim r1 As New System.Drawing.RectangleF(0, 0, 30, 30)
        ' r2 starts 2 mm to the right of the 30 mm logo box and ends 2 mm short of pag_lar. With
        ' the default of 171 it spans x = 32 to 169, a width of 137.
        Dim r2 As New System.Drawing.RectangleF(r1.Right + 2, r1.Top, pag_lar - r1.Width - 4, r1.Height)
        ' The lower boxes sit 2 mm below the upper ones, have the same widths and are a third as
        ' tall, which is 10 mm.
        Dim r3 As New System.Drawing.RectangleF(r1.Left, r1.Bottom + 2, r1.Width, r1.Height / 3)
        Dim r4 As New System.Drawing.RectangleF(r2.Left, r2.Bottom + 2, r2.Width, r2.Height / 3)
        '
        ' Colora lo sfondo teporaneo di bianco e disegna il logo
        '
        g.FillRectangle(Brushes.White, r1)
        Dim img As System.Drawing.Image
        ' The logo named in DG1_filogo is used when that file exists and loads and draws without
        ' error. If either step throws, or if the file is absent, App.LogoCalrara is drawn
        ' instead.
        If System.IO.File.Exists(DG1_filogo) Then
            Try
                img = System.Drawing.Bitmap.FromFile(DG1_filogo)
                DisegnaImmagineCentrata(g, img, r1)
                img.Dispose()
            Catch ex As Exception
                img = App.LogoCalrara
                DisegnaImmagineCentrata(g, img, r1)
                img.Dispose()
            End Try
        Else
            img = App.LogoCalrara
            DisegnaImmagineCentrata(g, img, r1)
            img.Dispose()
        End If
        '
        ' Disegna i bordi delle 4 finestre
        '
        Dim pn As System.Drawing.Pen
        ' A pen width of 0.2 means 0.2 mm. Only r1 and r2 are framed here; r3 and r4 are framed
        ' after the small logo has been drawn.
        pn = New System.Drawing.Pen(Color.Black, 0.2)
        g.DrawRectangle(pn, r1.Left, r1.Top, r1.Width, r1.Height)
        pn.Dispose()
        pn = New System.Drawing.Pen(Color.Black, 0.2)
        g.DrawRectangle(pn, r2.Left, r2.Top, r2.Width, r2.Height)
        pn.Dispose()
        '
        ' Riempi gli spazi prestampati del box in alto a destra
        '
        font = New System.Drawing.Font("Arial", r2.Height / 8, FontStyle.Regular, GraphicsUnit.Millimeter)
        pn = New System.Drawing.Pen(Color.Black, 0.1)
        pn.DashPattern = New Single() {0.1, 0.2}
        pn.DashStyle = Drawing2D.DashStyle.Custom
        Dim str As New StringFormat
        str.Alignment = StringAlignment.Near
        str.LineAlignment = StringAlignment.Near
        str.FormatFlags = StringFormatFlags.LineLimit
        str.Trimming = StringTrimming.EllipsisCharacter

        Dim ri As System.Drawing.RectangleF

        ' The six rows are stacked at r2.Top + k × r2.Height / 6 for k = 0 to 5, each one sixth of
        ' the box high. Each label is joined to its project field value.
        ri = New System.Drawing.RectangleF(r2.Left, r2.Top, r2.Width, r2.Height / 6)
        g.DrawString("Descrizione :    " + DG1_descprg, font, Brushes.Black, ri, str)

        ri = New System.Drawing.RectangleF(r2.Left, r2.Top + r2.Height / 6, r2.Width, r2.Height / 6)
        g.DrawString(" Committente :  " + DG1_commit, font, Brushes.Black, ri, str)

        ri = New System.Drawing.RectangleF(r2.Left, r2.Top + r2.Height * 2 / 6, r2.Width, r2.Height / 6)
        g.DrawString(" Località :          " + DG1_locsito, font, Brushes.Black, ri, str)

        ri = New System.Drawing.RectangleF(r2.Left, r2.Top + r2.Height * 3 / 6, r2.Width, r2.Height / 6)
        g.DrawString(" Progettista :     " + DG1_proget, font, Brushes.Black, ri, str)

        ri = New System.Drawing.RectangleF(r2.Left, r2.Top + r2.Height * 4 / 6, r2.Width, r2.Height / 6)
        g.DrawString(" Direttl Lavori :  " + DG1_dirlav, font, Brushes.Black, ri, str)

        ri = New System.Drawing.RectangleF(r2.Left, r2.Top + r2.Height * 5 / 6, r2.Width, r2.Height / 6)
        g.DrawString(" Impresa :          " + DG1_impresa, font, Brushes.Black, ri, str)

        ' The font is released here, but str is kept because the bottom-right text below reuses it
        ' and releases it at the end.
        font.Dispose()
        pn.Dispose()
        '
        ' Riempi il box in basso a sinistra con il logo del programmatore
        '
        pn = New System.Drawing.Pen(Color.Black, 0.2)
        ' LogoCalraraPiccolo returns an independent bitmap, so disposing it right after drawing is
        ' safe.
        img = LogoCalraraPiccolo()
        DisegnaImmagineCentrata(g, img, r3)
        img.Dispose()
        pn.Dispose()
        '
        ' Disegna i bordi delle altre due restanti finestre
        '
        pn = New System.Drawing.Pen(Color.Black, 0.2)
        g.DrawRectangle(pn, r3.Left, r3.Top, r3.Width, r3.Height)
        pn.Dispose()
        pn = New System.Drawing.Pen(Color.Black, 0.2)
        g.DrawRectangle(pn, r4.Left, r4.Top, r4.Width, r4.Height)
        pn.Dispose()
        '
        ' Scrivi all'interno dell'ultima casella lo slogan
        '
        font = New System.Drawing.Font("Times new roman", r4.Height / 3, FontStyle.Regular, GraphicsUnit.Millimeter)
        g.DrawString(" Software: IS Muri" & vbCrLf & _
                               " di Software House Esempio srl, Via Esempio 1, 00100 Città - 000 0000000 - www.softwarehouse.example", _
                               font, Brushes.DarkGreen, _
                               r4, str)
        font.Dispose()
        str.Dispose()

    End Sub

    ''' <summary>
    ''' Importa il logo nelle dimensioni piccole
    ''' </summary>
    Function LogoCalraraPiccolo() As System.Drawing.Image
        ' Loads the small logo from an embedded JPEG resource found by its manifest name. The
        ' caller owns the returned image and must dispose it, as DisegnaIntestazione does.
        Dim asm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim strName As String = "TorreVik.LogoMideVan3.jpg"
        Dim s As System.IO.Stream = asm.GetManifestResourceStream(strName)
        Dim b As System.Drawing.Image

        ' GDI+ needs the source stream to stay open for as long as the image built from it is in
        ' use, so a copy is returned and the stream is closed here.
        Dim src As System.Drawing.Image = Bitmap.FromStream(s, True)
        b = New Bitmap(src)
        src.Dispose()
        s.Close()
        Return b
    End Function

    ' ------------------------------------------------------------------
    ' CAPITOLO 1: Titolo del progetto
    ' ------------------------------------------------------------------

    ''' <summary>
    ''' Titolo del progetto
    ''' </summary>
    ''' <param name="rl">Oggetto relazione</param>
    ''' <param name="lc">Lingua</param>
    Sub Cap_Titolo(ByVal rl As MideVan.RelRelazione, ByVal lc As String, ByVal con As MideVan.UMisConvenzioni)
        Dim om As MideVan.UMis.OpzTesto = MideVan.UMis.OpzTesto.Predefinito
        Dim nf As String

        ' --------------------------------------------------------------------------------------------
        ' Inserisci la descrizione del progetto (equivalente alla finestra reale di descrizione progetto)
        ' --------------------------------------------------------------------------------------------
        If rel_cb_2 Then
            ' GetTempFileName creates an empty file with a unique name. SalvaDisegnoIntestazione
            ' then overwrites it with the 650 px wide header JPEG, which is about 172 mm at 96
            ' dpi.
            nf = System.IO.Path.GetTempFileName
            SalvaDisegnoIntestazione(nf, 650)
            Dim ri As MideVan.RelEImmagine = New MideVan.RelEImmagine( _
                        nf, _
                        RelImmagine.RelImgFormato.Jpg, _
                        RelStileImm.RelDimImmagine.Predefinito, _
                        g_dp.ParGlo(1).ParDouble(0), _
                        g_dp.ParGlo(1).ParDouble(1), _
                        rl)
        End If

        ' --------------------------------------------------------------------------------------------
        ' Titolo principale
        ' --------------------------------------------------------------------------------------------
        Dim rt As MideVan.RelETitolo = New MideVan.RelETitolo(lin_txt_("- VERIFICA MURO CONTRO TERRA -", _
                                                                       "- RETAINING WALL DESIGN - ", _
                                                                       "- NOTE DE CALCUL - JUSTIFICATION DE LA STABILITÉ D'UN MUR DE SOUTENEMENT -", _
                                                                       lc), _
                                                                  1, rl)
        ' A paragraph containing a single space puts a blank line between the main title and what
        ' follows.
        Dim rp As MideVan.RelEParagrafo = New MideVan.RelEParagrafo(rl)
        rp.Inserisci(" ")
        ' --------------------------------------------------------------------------------------------
        ' Inserisce il disegno generale del muro e del terreno
        ' --------------------------------------------------------------------------------------------
        If rel_cb_3 Then
            ' The cover view takes its settings from ImpostaDefault_Copertina rather than from the
            ' options used elsewhere, and is written to its own temporary file.
            nf = System.IO.Path.GetTempFileName
            ' La geometria va disegnata come copertina
            Dim op As OpzioniDisegno
            op = New OpzioniDisegno
            op.ImpostaDefault_Copertina()
            Img_Geometria(nf, op, lc)
            Dim fi As MideVan.RelEImmagine = New MideVan.RelEImmagine( _
                        nf, _
                        RelImmagine.RelImgFormato.Jpg, _
                        RelStileImm.RelDimImmagine.Predefinito, _
                        g_dp.ParGlo(1).ParDouble(0), _
                        g_dp.ParGlo(1).ParDouble(1), _
                        rl)
            ' ----------------------------------------------------------
            ' Inserisce affiancate pianta e prospetto
            ' ----------------------------------------------------------
            Dim rigen As MideVan.RelETabella
            Dim righi As MideVan.RelTabRiga
            Dim celle As MideVan.RelTabCella
            ' The table puts captions in its first row and drawings in a row added later. Plan and
            ' elevation are controlled separately by rel_cb_3_1 and rel_cb_3_2, and a disabled
            ' view gets an empty light-gray caption cell instead.
            rigen = New MideVan.RelETabella(rl)
            righi = New MideVan.RelTabRiga(rigen)
            If rel_cb_3_1 Then
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci(lin_txt_("pianta", "top view", "planimétrie", lc))
                ' Every cell here calls StileCrea before its Stile properties are set. Caption
                ' cells lose all four borders, are centred and get a light-gray background.
                celle.StileCrea()
                celle.Stile.Allineamento = RelStileCel.RelAllCella.Centrato
                celle.Stile.RigaInf = False
                celle.Stile.RigaDes = False
                celle.Stile.RigaSin = False
                celle.Stile.RigaSup = False
                celle.Stile.SfoColore = System.Drawing.Color.LightGray
            Else
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci("")
                celle.StileCrea()
                celle.Stile.SfoColore = System.Drawing.Color.LightGray
            End If
            If rel_cb_3_2 Then
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci(lin_txt_("prospetto", "front view", "élévation avant", lc))
                celle.StileCrea()
                celle.Stile.Allineamento = RelStileCel.RelAllCella.Centrato
                celle.Stile.RigaInf = False
                celle.Stile.RigaDes = False
                celle.Stile.RigaSin = False
                celle.Stile.RigaSup = False
                celle.Stile.SfoColore = System.Drawing.Color.LightGray
            Else
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci("")
                celle.StileCrea()
                celle.Stile.SfoColore = System.Drawing.Color.LightGray
            End If
            If rel_cb_3_1 Then
                righi = New MideVan.RelTabRiga(rigen)
                celle = New MideVan.RelTabCella(righi)
                celle.StileCrea()
                celle.Stile.RigaInf = False
                celle.Stile.RigaDes = False
                celle.Stile.RigaSin = False
                celle.Stile.RigaSup = False
                celle.Stile.Allineamento = RelStileCel.RelAllCella.Centrato
                ' Each drawing goes to a fresh temporary file, and nf is reused for the file name.
                nf = System.IO.Path.GetTempFileName
                Img_Geometria_Pianta(nf)
                ' The image is attached to the cell itself instead of being added as a standalone
                ' report element.
                celle.Immagine(nf, RelImmagine.RelImgFormato.Jpg, RelStileImm.RelDimImmagine.Predefinito, 8, 6)
            Else
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci("")
            End If
            If rel_cb_3_2 Then
                celle = New MideVan.RelTabCella(righi)
                celle.StileCrea()
                celle.Stile.RigaInf = False
                celle.Stile.RigaDes = False
                celle.Stile.RigaSin = False
                celle.Stile.RigaSup = False
                celle.Stile.Allineamento = RelStileCel.RelAllCella.Centrato
                nf = System.IO.Path.GetTempFileName
                Img_Geometria_Prospetto(nf)
                celle.Immagine(nf, RelImmagine.RelImgFormato.Jpg, RelStileImm.RelDimImmagine.Predefinito, 8, 6)
            Else
                celle = New MideVan.RelTabCella(righi)
                celle.Inserisci("")
            End If
        End If

        ' ------------------------------------------------------------------
        ' 1.1 Riassunto
        ' ------------------------------------------------------------------
        Dim cri1 As String = "", verok As Boolean
        ' There are three bold styles: plain for the criterion text, green for the pass label and
        ' red for the fail label.
        Dim st0 As RelStileTes, stok As RelStileTes, stno As RelStileTes
        st0 = New RelStileTes
        st0.Grassetto = True
        stok = New RelStileTes
        stok.Grassetto = True
        stok.CarColore = Color.Green
        stno = New RelStileTes
        stno.Grassetto = True
        stno.CarColore = Color.Red

        rt = New MideVan.RelETitolo(lin_txt_("- Riassunto verifiche", "- Design Summary", "- Résumé des verifications", lc), 2, rl)
        rp = New MideVan.RelEParagrafo(rl)
        ' The ratio is assembled piece by piece so that each "d" can be set as a subscript, giving
        ' R_d/E_d or C_d/E_d in the chosen language.
        rp.Inserisci(lin_txt_("Di seguito viene riportata la tabella riassuntiva con i fattori di sicurezza minimi (= rapporto ", "The following table contains the minimum safety factors (= ", "Ci-dessous, le tableau récapitulatif avec les facteurs de sécurité minimum (= ", lc))
        rp.Inserisci("R")
        rp.Inserisci("d", RelStileTes.RelPosTesto.Pedice)
        rp.Inserisci("/")
        rp.Inserisci("E")
        rp.Inserisci("d", RelStileTes.RelPosTesto.Pedice)
        rp.Inserisci(lin_txt_(" o C", " or C", " ou C", lc))
        rp.Inserisci("d", RelStileTes.RelPosTesto.Pedice)
        rp.Inserisci("/")
        rp.Inserisci("E")
        rp.Inserisci("d", RelStileTes.RelPosTesto.Pedice)
        rp.Inserisci(lin_txt_(") calcolati per tutte le verifiche.", ") obtained from the structural and geotechnical analysis.", ") calculé pour toutes les vérifications.", lc))
        rp.ACapo()
        rp.Inserisci(lin_txt_("La verifica si intende superata se il valore del rapporto è maggiore o uguale a 1.0.", "The factor of safety must be greater than 1.0 to prevent failure.", "La vérification est considérée comme réussie si la valeur du ratio est supérieure ou égale à 1.", lc))
        rp.ACapo()
        rp.Inserisci(lin_txt_("Le caselle con i trattini indicano che la verifica corrispondente non va svolta per il relativo Caso di Carico.", "Cells with dashes indicate that the verification can not be performed for the corresponding Load Case.", "Les cases avec les tirets indiquent que la vérification correspondante ne doit pas être effectuée pour la combinaison d'actions correspondante.", lc))

        ' cri1 starts empty and verok starts False, and both are read right after this call to
        ' build the verdict line.
        Cap_RissVer(rl, cri1, True, lc, con, -2, verok)
        rp = New MideVan.RelEParagrafo(rl)
        rp.Inserisci(cri1, st0)
        ' A tab separates the criterion text from the verdict, which uses the green style when
        ' verok is True and the red style otherwise.
        If verok Then : rp.Inserisci(vbTab + lin_txt_("   [Verifiche Superate]", "   [Safety]", "   [Vérifié]", lc), stok)
        Else : rp.Inserisci(vbTab + lin_txt_("   [Verifiche NON Superate]", "   [Failure]", "   [PAS Vérifié]", lc), stno)
        End If

        ' A final empty paragraph closes the chapter with spacing before whatever comes next.
        rp = New MideVan.RelEParagrafo(rl)
        rp.Inserisci("")

    End Sub

End Module
