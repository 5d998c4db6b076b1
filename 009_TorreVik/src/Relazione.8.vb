' Builds the soil section of the report: a level-2 heading, then up to three optional blocks
' chosen by module-level flags. When rel_cb_12 is set, a seven-column table lists the vertices of
' the upstream (MONTE) and downstream (VALLE) ground profiles side by side. When rel_cb_13 is set,
' a four-column stratigraphy table gets one row per stratum, with soil parameters, thickness and
' slope, a generated drawing and polygon vertex coordinates, plus optional rows for fill zone 1,
' fill zone 2 and groundwater. A closing sentence names the soil used for the shallow-foundation
' checks. All data is read from shared TRF1_*, poldb_* and ESG1_* state, text variants are chosen
' through lin_txt_ with lc, and values are formatted through the unit conventions in con.
Imports MideVan

Partial Module Relazione

    '-------------------------
    '---sezione 3.2 Terreni---
    '-------------------------
    '§MOD_BEG §1.2§: DEFINISCO LA FUNZIONE
    Public Sub Cap_Terreno(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)
        '§MOD_END §1.2§
        '§DES_BEG§
        'Cap_Terreno(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni): prepara le tabelle e le immagini contenenti i dati fisico-meccanici dei terreni presenti sul muro
        '§DES_END§

        '§VAR_LOC_BEG§
        Dim il_txt As String
        ' Starts from the default text options; header cells take its OpzioniSimbolo member to
        ' print only a unit symbol, numeric cells take OpzioniNumero, and some parameter and zone
        ' cells pass the whole option set.
        Dim uni_mis_num As UMis.OpzTesto = UMis.OpzTesto.Predefinito

        ' Every report element is created by passing its container (rl, the table or the row) to
        ' its constructor, and nothing else attaches it, so the order of the New calls below is
        ' the order the content is built in.
        Dim par1 As RelEParagrafo
        Dim tab1 As RelETabella
        Dim cel1 As RelTabCella
        Dim tit1 As RelETitolo
        Dim riga1 As RelTabRiga
        Dim sty1, sty2 As RelStileTes
        ' The counters are reused. t1 first holds the profile row count and later the terrain
        ' index of the current stratum. t2 is the loop counter for profile rows, for strata and
        ' for groundwater vertices. t3 and t4 walk the stratum polygons and their vertices.
        Dim t1, t2, t3, t4 As Integer
        ' There is one options object per kind of drawing: strata, fill zones, and groundwater.
        ' The groundwater row builds a fresh instance into opz2 rather than reusing the zone-1
        ' object.
        Dim opz1, opz2, opz3 As OpzioniDisegno
        '§VAR_LOC_END§

        'gestione della scritta precedente le tabelle 13 e 12
        '--------------------------------------------------------------
        '********        gestisce stili carattere di tab1        *******
        sty1 = New RelStileTes
        ' sty1, with character height 8, is the style for data values, captions and the closing
        ' sentence; text inserted without a style argument does not get it.
        sty1.CarAltezza = 8
        '********      gestisce stili carattere del titolo       *******
        sty2 = New RelStileTes
        ' sty2 is bold and is used only for column headings and the MONTE/VALLE group labels.
        sty2.Grassetto = True
        '********   inserisce intestazione terreno e paragrafo   *******
        tit1 = New RelETitolo(lin_txt_("- Terreno", "- Soil horizons", "- Description du terrain", lc), 2, rl)

        'interlinea
        par1 = New RelEParagrafo(rl)
        ' A paragraph holding a single space acts as a blank line; the same pattern separates each
        ' heading from the table that follows it.
        par1.Inserisci(" ")
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '********         gestisce tabella con profili           *******
        '*****(se non presenti l'intestazione non sta lì a vuoto)*******
        If rel_cb_12 Then
            'intestazione terreno 
            tit1 = New RelETitolo(lin_txt_("- Profili di Monte e Valle", "- Geometry of the backfill zone and of the soil in front of the wall", "- Géométrie de la zone de remblayage et du sol devant le mur", lc), 3, rl)

            'interlinea
            par1 = New RelEParagrafo(rl)
            ' Everything from the level-3 heading down to the caption is emitted only when
            ' rel_cb_12 is set, so turning the flag off leaves no empty heading. The table has
            ' seven columns: three for upstream (point, x, z), one "-" separator, and three for
            ' downstream.
            par1.Inserisci(" ")

            'tabella n° 12
            '********** intestazione nome della tabella **********
            tab1 = New RelETabella(rl)

            '********** gestisce righe prima colonna dx **********
            riga1 = New RelTabRiga(tab1)
            ' In the group-label row, MONTE drops its right border and the next two cells drop
            ' both side borders, so the three grey cells read as one band under a single label.
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.RigaDes = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(lin_txt_("MONTE", "BACK", "ARRIERE", lc), sty2)

            ' This blank cell and the next are only there to fill out the three-column upstream
            ' band; they must stay so that the row has seven cells.
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" ")

            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" ")

            '********** gestisce righe prima colonna centrale **********
            cel1 = New RelTabCella(riga1)
            ' The separator column keeps both side borders in the label row, so it stands out as
            ' the divider between the upstream and downstream bands.
            cel1.StileCrea()
            cel1.Stile.RigaDes = True
            cel1.Stile.RigaSin = True
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci("-")

            '********** gestisce righe prima colonna sx **********
            cel1 = New RelTabCella(riga1)
            ' The downstream band mirrors the upstream one: VALLE plus two borderless blank cells.
            cel1.StileCrea()
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(lin_txt_("VALLE", "FRONT", "AVANT", lc), sty2)

            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" ")

            ' The last cell turns its right border back on to close the outer edge of the grey
            ' band.
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.RigaDes = True
            cel1.Stile.RigaSin = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" ")

            '********* gestisce tabella profili invertiti **********
            '*******        caso perde situazione intera       *******
            '*****e ne ricava due distinte per monte e per valle*******
            'riga n° 1
            riga1 = New RelTabRiga(tab1)

            'cella 1
            cel1 = New RelTabCella(riga1)
            ' Column-heading row. Cells 2, 3, 6 and 7 append the length unit symbol from con after
            ' the axis name, so the unit appears once in the header while the data cells below
            ' carry numbers only.
            cel1.Inserisci(lin_txt_(" punto ", " point ", " point ", lc))
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray

            'cella 2
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(" x ")
            ' The two-argument form of Inserisci with OpzioniSimbolo writes the unit symbol for
            ' LUNGHEZZA under the convention con, not a value.
            cel1.Inserisci(UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniSimbolo)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray

            'cella 3
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" z ")
            cel1.Inserisci(UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniSimbolo)

            'cella 4
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            ' The heading of the separator column is just "-", matching the "-" written in every
            ' data row.
            cel1.Inserisci("-")

            'cella 5
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            ' Cells 5 to 7 repeat the point, x and z headings for the downstream profile.
            cel1.Inserisci(lin_txt_(" punto ", " point ", " point ", lc))

            'cella 6
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" x ")
            cel1.Inserisci(UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniSimbolo)

            'cella 7
            cel1 = New RelTabCella(riga1)
            cel1.StileCrea()
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            cel1.Inserisci(" z ")
            cel1.Inserisci(UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniSimbolo)

            'righe n° 2
            t1 = Math.Max(TRF1_prf_M_num, TRF1_prf_V_num)
            ' The loop runs for as many rows as the longer profile has points. For example, with 3
            ' upstream and 5 downstream points, t1 = 5: rows 4 and 5 fill the upstream side with
            ' blanks. If both counts are 0, no data rows are made, and the header and caption
            ' still appear.
            For t2 = 0 To t1 - 1

                'riga n° 2
                riga1 = New RelTabRiga(tab1)

                'colonna n° 1 per monte
                If t2 <= (TRF1_prf_M_num - 1) Then
                    'cella 1
                    cel1 = New RelTabCella(riga1)
                    ' Point numbers are shown 1-based, so array index t2 = 0 is printed as point
                    ' 1.
                    cel1.Inserisci("" & (t2 + 1).ToString, sty1)

                    'cella 2
                    cel1 = New RelTabCella(riga1)
                    ' The x and z values go through the LUNGHEZZA convention with OpzioniNumero,
                    ' so they are converted and formatted without repeating the unit shown in the
                    ' header.
                    cel1.Inserisci(TRF1_prf_M_x(t2), UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)

                    'cella 3
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(TRF1_prf_M_z(t2), UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)
                Else
                    ' The padding keeps every data row at seven cells; without it, the separator
                    ' and the downstream values would shift left into the upstream columns.
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                End If

                'colonna centrale per delimitare
                cel1 = New RelTabCella(riga1)
                ' The separator cell is added in every data row, whichever side is padded.
                cel1.Inserisci("-")

                'colonna n° 3 per valle
                If t2 <= (TRF1_prf_V_num - 1) Then
                    'cella 4
                    cel1 = New RelTabCella(riga1)
                    ' The downstream point is numbered on its own, with the same row index, so
                    ' both sides count from 1 in the same row.
                    cel1.Inserisci("" & (t2 + 1).ToString, sty1)

                    'cella 5
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(TRF1_prf_V_x(t2), UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)

                    'cella 6
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(TRF1_prf_V_z(t2), UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)
                Else
                    ' Padding for a downstream profile shorter than the upstream one, for the same
                    ' alignment reason as above.
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                    cel1 = New RelTabCella(riga1)
                    cel1.Inserisci(" ", sty1)
                End If
            Next t2

            'riga n° 3
            riga1 = New RelTabRiga(tab1)

            'colonna n° 1 per monte
            cel1 = New RelTabCella(riga1)
            ' This spacer row has a single cell spanning all seven columns, with bottom, left and
            ' right borders off, so only a rule under the data remains.
            cel1.IntervalloColonne = 7
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False

            'riga n° 4
            riga1 = New RelTabRiga(tab1)

            'colonna n° 1 
            cel1 = New RelTabCella(riga1)
            ' The caption row also spans seven columns and hides the same borders, so the caption
            ' text sits under the table without a frame.
            cel1.IntervalloColonne = 7
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Inserisci(lin_txt_("Coordinate vertici profilo di monte e di valle.", "Coordinates of the front wall and back wall ground level geometry.", "Profil de pente.", lc), sty1)
        End If
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '********       gestisce tabella delle stratigrafie      *******
        If rel_cb_13 Then
            '********         titolo e interlinea                    *******
            '*******dell'intestazione e/o delle tabelle lì sopra*******
            'interlinea
            par1 = New RelEParagrafo(rl)
            ' The stratigraphy block depends only on rel_cb_13, independent of the profile table;
            ' it opens with its own blank line, heading and blank line.
            par1.Inserisci(" ")

            'intestazione terreno 
            tit1 = New RelETitolo(lin_txt_("- Strati", "- Soil horizons", "- Couches de sol", lc), 3, rl)

            'interlinea
            par1 = New RelEParagrafo(rl)
            par1.Inserisci(" ")

            'tabella n° 13
            '********* intestazione nome della tabella **********
            tab1 = New RelETabella(rl)

            '********** gestisce riga di intestazione*************
            riga1 = New RelTabRiga(tab1)
            'cella 1
            cel1 = New RelTabCella(riga1)
            ' The header is split across two rows: this first row hides its bottom borders and the
            ' next hides its top borders, so each column heading reads as one two-line grey cell
            ' (for example "strato e" over "terreno"). Both rows have four cells, matching every
            ' body row.
            cel1.Inserisci(lin_txt_("strato e", "horizon and", "couche et", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 2
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(lin_txt_("dati", "input", "données", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 3
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(lin_txt_("disegno", "drawing", "image", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 4
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(lin_txt_("coord.", "coord.", "coord.", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray

            '********** gestisce riga di intestazione*************
            riga1 = New RelTabRiga(tab1)
            'cella 1
            cel1 = New RelTabCella(riga1)
            ' Second line of the two-row header; its cells line up one-to-one with the four cells
            ' above.
            cel1.Inserisci(lin_txt_("terreno", "soil type", "type de sol", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaSup = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 2
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(lin_txt_("inseriti", "input", "entrées", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaSup = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 3
            cel1 = New RelTabCella(riga1)
            cel1.Inserisci(lin_txt_("strato", "horizon", "couche de sol", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaSup = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray
            'cella 4
            cel1 = New RelTabCella(riga1)
            ' The coordinate heading is the same literal "(x;z)" in every language.
            cel1.Inserisci(lin_txt_("(x;z)", "(x;z)", "(x;z)", lc), sty2)
            cel1.StileCrea()
            cel1.Stile.RigaSup = False
            cel1.Stile.SfoColore = Drawing.Color.LightGray

            '********* riempimento tabella stratificazioni  ******
            'prima cella  con indicazione strato (x di n)
            'seconda cella con indicazione terreno (x di n)
            'terza cella  con indicazione parametri fisici
            For t2 = 0 To TRF1_str_num - 1
                ' One table row per stratum, for indices 0 to TRF1_str_num - 1; a count of 0
                ' leaves only the header, the optional zone and groundwater rows, and the footer.
                riga1 = New RelTabRiga(tab1)

                'colonna n° 1 con indicazione strato
                cel1 = New RelTabCella(riga1)
                ' All the text blocks labelled as separate cells in the notes below are written
                ' into this one centred cell, separated by ACapo line breaks: stratum number,
                ' stratum name, terrain, then the parameters.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci("- " & (t2 + 1).ToString & " -", sty1)
                cel1.ACapo()

                '--seconda colonna con indicazione terreno--
                'indica il terreno corrispondente al puntatore
                t1 = TRF1_str_punter(t2)
                'prima cella
                cel1.Inserisci(lin_txt_("Strato ", "Horizon ", "Couche de sol ", lc) & (t2 + 1).ToString & " (" & TRF1_str_des(t2) & ")", sty1)
                ' t1 has just been taken from TRF1_str_punter(t2), so several strata can point to
                ' the same terrain; every TRF1_ter_* array below is indexed by t1, not t2. For
                ' example, stratum index 0 pointing to terrain index 2 prints "Strato 1 (…)" and
                ' "Terreno 3 (…)".
                cel1.ACapo()
                'seconda cella
                cel1.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (t1 + 1).ToString _
                               & " (" & lin_txt_(TRF1_ter_tipo(t1), lc) & ")", sty1)
                ' The terrain type is passed to the lin_txt_ overload taking a TRF1_ter_tipo value
                ' and lc, to get its label in brackets.
                cel1.ACapo()
                cel1.Inserisci("(" & TRF1_ter_desc(t1) & ")", sty1)
                cel1.ACapo()
                'terza cella
                cel1.Inserisci("c' = ")
                ' The effective cohesion is written through the TENSIONE convention, and the unit
                ' weight below through PESO_SPECIFICO, both with the full uni_mis_num option set.
                cel1.Inserisci(TRF1_ter_coe(t1), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                cel1.ACapo()
                ' The letters "g" and "j" are inserted with the GreciaFlex character type and
                ' without sty1, so their appearance depends on that character type; the zone rows
                ' spell out "gamma" and "Ø" instead.
                cel1.Inserisci("g", RelStileTes.RelCarTipo.GreciaFlex)
                cel1.Inserisci(" = ")
                cel1.Inserisci(TRF1_ter_g_d(t1), UMisConvenzioni.Tipologia.PESO_SPECIFICO, con, uni_mis_num, sty1)
                cel1.ACapo()
                cel1.Inserisci("j", RelStileTes.RelCarTipo.GreciaFlex)
                ' The friction angle is not passed through con; it is printed with ToString
                ' followed by a degree sign.
                cel1.Inserisci(" = " & TRF1_ter_phi(t1).ToString & " °", sty1)
                'se di tipo coesivo o rocciso indica altri valori
                If TRF1_ter_tipo(t1) = Tipo_Ter.coesivo Then
                    ' Only cohesive and rock terrains get an extra line: cu from TRF1_ter_su for
                    ' coesivo, qu from TRF1_ter_qu for roccia. Because the line break sits inside
                    ' each branch, other terrain types end on the friction-angle line with no
                    ' trailing blank line.
                    cel1.ACapo()
                    cel1.Inserisci("c")
                    ' The "u" is placed with RelPosTesto.InSopra relative to the preceding letter.
                    cel1.Inserisci("u", RelStileTes.RelPosTesto.InSopra)
                    cel1.Inserisci(" =")
                    cel1.Inserisci(TRF1_ter_su(t1), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                ElseIf TRF1_ter_tipo(t1) = Tipo_Ter.roccia Then
                    cel1.ACapo()
                    cel1.Inserisci("q")
                    cel1.Inserisci("u", RelStileTes.RelPosTesto.InSopra)
                    cel1.Inserisci(" = ")
                    cel1.Inserisci(TRF1_ter_qu(t1), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                End If

                '--terza colonna con indicazione altezza dello strato potenza dello strato--
                'prima cella
                cel1 = New RelTabCella(riga1)
                ' The second column holds the stratum thickness h, printed with ToString, with no
                ' unit conversion.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci("h = " & TRF1_str_h(t2).ToString, sty1)
                cel1.ACapo()
                'quarta cella
                If TRF1_str_im(t2) = TRF1_str_iv(t2) Then
                    ' Equal upstream and downstream inclinations collapse into one line. For
                    ' example, im = 10 and iv = 10 give "i = 10°", while im = 10 and iv = 15 give
                    ' two lines labelled with the localized back and front words.
                    cel1.Inserisci("i = " & TRF1_str_im(t2).ToString & "°", sty1)
                Else
                    cel1.Inserisci("i " & lin_txt_("(monte)", "(back)", "(arrière)", lc) & " = " & TRF1_str_im(t2).ToString & "°", sty1)
                    cel1.ACapo()
                    cel1.Inserisci("i " & lin_txt_("(valle)", "(front)", "(avant)", lc) & " = " & TRF1_str_iv(t2).ToString & "°", sty1)
                End If

                '--quarta colonna con immagine schematizzaione grafica dello strato dello strato--
                '********** GESTICE COLONNA CON IMMAGINI *********
                cel1 = New RelTabCella(riga1)
                ' The third column holds the stratum drawing, aligned left-centre.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.SinistraCentro
                'crea immagine fantoccio per creare link e determinare dimensioni della cella
                il_txt = IO.Path.GetTempFileName()
                'crea immagine opzionale
                opz1 = New OpzioniDisegno
                ' ImpostaDefault_Strato is called first, so the three assignments that follow
                ' override its defaults. dis_ter_ind = t2 selects this stratum, and zone and
                ' groundwater are both 0.
                opz1.ImpostaDefault_Strato()
                opz1.dis_ter_ind = t2
                opz1.dis_ter_zon = 0
                opz1.dis_ter_fld = 0
                ' Each GetTempFileName call creates a new empty file with a unique name, so every
                ' row gets its own path. Img_Geometria is called with that path before
                ' cel1.Immagine receives the same path with a fixed-height layout and the numbers
                ' 4.5 and 8.
                Img_Geometria(il_txt, opz1, lc)
                'crea immagine reale per mettere in relazione
                cel1.Immagine(il_txt, RelImmagine.RelImgFormato.MAX, RelStileImm.RelDimImmagine.AltezzaFissata, 4.5, 8)

                '--quinta colonna con indicazione delle coordinate delle intersezioni degli strati--
                'quinta colonna
                cel1 = New RelTabCella(riga1)
                ' The fourth column lists, for stratum t2, the vertices of each of its
                ' poldb_str_n(t2) polygons, stored at poldb_str(t3, t2). Each vertex is written as
                ' "k (x;y)" followed by the length unit symbol, with y shown in the z position of
                ' the heading.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro

                For t3 = 0 To (poldb_str_n(t2) - 1)
                    For t4 = 0 To (poldb_str(t3, t2).NumVertici - 1)
                        cel1.Inserisci((t4 + 1).ToString & " (", sty1)
                        cel1.Inserisci(poldb_str(t3, t2).Vertice(t4).x, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)
                        cel1.Inserisci(";", sty1)
                        cel1.Inserisci(poldb_str(t3, t2).Vertice(t4).y, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniNumero, sty1)
                        cel1.Inserisci(")", sty1)
                        cel1.Inserisci(UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num.OpzioniSimbolo, sty1)
                        ' A line break goes only between vertices of the same polygon. With 3
                        ' vertices, breaks follow vertices 1 and 2, and the numbering restarts at
                        ' 1 for the next polygon.
                        If t4 < (poldb_str(t3, t2).NumVertici - 1) Then cel1.ACapo()
                    Next
                Next
            Next


            '-------------------------------------------------------------
            '***************creazione riga zona 1**********************
            '-------------------------------------------------------------
            If TRF1_zona1_si Then
                'crea riga apposita
                riga1 = New RelTabRiga(tab1)
                '*************colonna indicazione zona***************
                'prima cella
                cel1 = New RelTabCella(riga1)
                ' The zone-1 row appears only when TRF1_zona1_si is set. It reuses the stratum
                ' layout for its first cell, with TRF1_zona1_punter as the terrain index (printed
                ' +1), and plain-text labels in place of the Greek-letter inserts.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci(lin_txt_("Riempimento", "Fill", "Motif de hachures", lc), sty1)
                cel1.ACapo()
                cel1.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (TRF1_zona1_punter + 1).ToString _
                               & " (" & lin_txt_(TRF1_ter_tipo(TRF1_zona1_punter), lc) & ")", sty1)
                cel1.ACapo()
                cel1.Inserisci("(" & TRF1_ter_desc(TRF1_zona1_punter) & ")", sty1)
                cel1.ACapo()
                'seconda cella
                cel1.Inserisci("c' = ")
                cel1.Inserisci(TRF1_ter_coe(TRF1_zona1_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                cel1.ACapo()
                cel1.Inserisci("gamma = ")
                cel1.Inserisci(TRF1_ter_g_d(TRF1_zona1_punter), UMisConvenzioni.Tipologia.PESO_SPECIFICO, con, uni_mis_num, sty1)
                cel1.ACapo()
                cel1.Inserisci("Ø = " & TRF1_ter_phi(TRF1_zona1_punter).ToString & " °", sty1)
                ' The same type switch as for strata: only coesivo adds cu and only roccia adds
                ' qu.
                If TRF1_ter_tipo(TRF1_zona1_punter) = Tipo_Ter.coesivo Then
                    cel1.ACapo()
                    cel1.Inserisci("cu = ")
                    cel1.Inserisci(TRF1_ter_su(TRF1_zona1_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                ElseIf TRF1_ter_tipo(TRF1_zona1_punter) = Tipo_Ter.roccia Then
                    cel1.ACapo()
                    cel1.Inserisci("qu = ")
                    cel1.Inserisci(TRF1_ter_qu(TRF1_zona1_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                End If

                '******colonna indicazione spessore e lunghezza di ancoraggio del muro in terra armata******
                'colonna n° 3 vuota
                cel1 = New RelTabCella(riga1)
                ' This empty, centred cell stands in for the thickness/slope column, keeping the
                ' row at four cells.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro

                'mette la colonna n° 4 con immagine e coordinate
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.SinistraCentro
                'crea immagine fantoccio per creare link e determinare dimensioni della cella
                il_txt = IO.Path.GetTempFileName()
                'crea immagine opzionale
                opz2 = New OpzioniDisegno
                ' Zone drawings pass -2 as the terrain index and select the zone through
                ' dis_ter_zon; here zone 1, with no groundwater. The image call below uses 5 and
                ' 21, not the 4.5 and 8 of the stratum rows.
                opz2.ImpostaDefault_Strato()
                opz2.dis_ter_ind = -2
                opz2.dis_ter_zon = 1
                opz2.dis_ter_fld = 0
                Img_Geometria(il_txt, opz2, lc)
                'crea immagine reale per mettere in relazione
                cel1.Immagine(il_txt, RelImmagine.RelImgFormato.MAX, RelStileImm.RelDimImmagine.AltezzaFissata, 5, 21)

                'mette la colonna n° 5 con immagine e coordinate
                cel1 = New RelTabCella(riga1)
                ' The zone is described by two points, p1 and p2. They are formatted with the full
                ' uni_mis_num set rather than OpzioniNumero, and a line break follows each point,
                ' including the last.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci("1 (", sty1)
                cel1.Inserisci(TRF1_zona1_p1.x, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(";", sty1)
                cel1.Inserisci(TRF1_zona1_p1.y, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(")", sty1)
                cel1.ACapo()
                cel1.Inserisci("2 (", sty1)
                cel1.Inserisci(TRF1_zona1_p2.x, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(";", sty1)
                cel1.Inserisci(TRF1_zona1_p2.y, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(")", sty1)
                cel1.ACapo()
            End If
            '-------------------------------------------------------------
            '***************creazione riga zona 2**********************
            '-------------------------------------------------------------
            If TRF1_zona2_si Then
                'crea riga apposita
                riga1 = New RelTabRiga(tab1)
                '*************colonna indicazione zona***************
                'prima cella
                cel1 = New RelTabCella(riga1)
                ' The zone-2 row mirrors zone 1, using TRF1_zona2_* fields and dis_ter_zon = 2.
                ' Its coordinate cell ends after point 2 without a final line break.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci(lin_txt_("Riempimento", "Fill", "Motif de hachures", lc), sty1)
                cel1.ACapo()
                cel1.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (TRF1_zona2_punter + 1).ToString _
                               & " (" & lin_txt_(TRF1_ter_tipo(TRF1_zona2_punter), lc) & ")", sty1)
                cel1.ACapo()
                cel1.Inserisci("(" & TRF1_ter_desc(TRF1_zona2_punter) & ")", sty1)
                cel1.ACapo()
                'seconda cella
                cel1.Inserisci("c' = ")
                cel1.Inserisci(TRF1_ter_coe(TRF1_zona2_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                cel1.ACapo()
                cel1.Inserisci("gamma = ")
                cel1.Inserisci(TRF1_ter_g_d(TRF1_zona2_punter), UMisConvenzioni.Tipologia.PESO_SPECIFICO, con, uni_mis_num, sty1)
                cel1.ACapo()
                cel1.Inserisci("Ø = " & TRF1_ter_phi(TRF1_zona2_punter).ToString & " °", sty1)
                If TRF1_ter_tipo(TRF1_zona2_punter) = Tipo_Ter.coesivo Then
                    cel1.ACapo()
                    cel1.Inserisci("cu = ")
                    cel1.Inserisci(TRF1_ter_su(TRF1_zona2_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                ElseIf TRF1_ter_tipo(TRF1_zona2_punter) = Tipo_Ter.roccia Then
                    cel1.ACapo()
                    cel1.Inserisci("qu = ")
                    cel1.Inserisci(TRF1_ter_qu(TRF1_zona2_punter), UMisConvenzioni.Tipologia.TENSIONE, con, uni_mis_num, sty1)
                End If

                '******colonna indicazione spessore e lunghezza di ancoraggio del muro in terra armata******
                'colonna n° 3 vuota
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro

                'mette la colonna n° 4 con immagine e coordinate
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.SinistraCentro
                'crea immagine fantoccio per creare link e determinare dimensioni della cella
                il_txt = IO.Path.GetTempFileName()
                'crea immagine opzionale
                opz3 = New OpzioniDisegno
                opz3.ImpostaDefault_Strato()
                ' -2 again takes the place of a stratum index; dis_ter_zon = 2 selects the second
                ' zone.
                opz3.dis_ter_ind = -2
                opz3.dis_ter_zon = 2
                opz3.dis_ter_fld = 0
                Img_Geometria(il_txt, opz3, lc)
                'crea immagine reale per mettere in relazione
                cel1.Immagine(il_txt, RelImmagine.RelImgFormato.MAX, RelStileImm.RelDimImmagine.AltezzaFissata, 5, 21)

                'mette la colonna n° 5 con immagine e coordinate
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci("1 (", sty1)
                cel1.Inserisci(TRF1_zona2_p1.x, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(";", sty1)
                cel1.Inserisci(TRF1_zona2_p1.y, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(")", sty1)
                cel1.ACapo()
                cel1.Inserisci("2 (", sty1)
                cel1.Inserisci(TRF1_zona2_p2.x, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(";", sty1)
                cel1.Inserisci(TRF1_zona2_p2.y, UMisConvenzioni.Tipologia.LUNGHEZZA, con, uni_mis_num, sty1)
                cel1.Inserisci(")", sty1)
            End If

            '-------------------------------------------------------------
            '***************creazione riga zona falda**********************
            '-------------------------------------------------------------
            If TRF1_fld_si Then
                'crea riga apposita
                riga1 = New RelTabRiga(tab1)
                '*************colonna indicazione zona***************
                'prima cella
                cel1 = New RelTabCella(riga1)
                ' The groundwater row appears only when TRF1_fld_si is set. Its first cell holds
                ' just the label, and the second holds the three heights instead of soil
                ' parameters.
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                cel1.Inserisci(lin_txt_("- falda -", "- ground water -", "- nappe aquifère -", lc), sty1)
                cel1.ACapo()
                'seconda cella
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                ' hV, hM and hI are printed with ToString and no unit conversion, each on its own
                ' line.
                cel1.Inserisci("hV = " & TRF1_fld_h_V.ToString, sty1)
                cel1.ACapo()
                cel1.Inserisci("hM = " & TRF1_fld_h_M.ToString, sty1)
                cel1.ACapo()
                cel1.Inserisci("hI = " & TRF1_fld_h_I.ToString, sty1)

                'mette la colonna n° 4 con immagine e coordinate
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.SinistraCentro
                'crea immagine fantoccio per creare link e determinare dimensioni della cella
                il_txt = IO.Path.GetTempFileName()
                'crea immagine opzionale
                opz2 = New OpzioniDisegno
                ' A new options object goes into opz2, so the zone-1 settings cannot carry over.
                ' The terrain index is -2, the zone is 0, and dis_ter_fld = 1 selects the
                ' groundwater drawing.
                opz2.ImpostaDefault_Strato()
                opz2.dis_ter_ind = -2
                opz2.dis_ter_zon = 0
                opz2.dis_ter_fld = 1
                Img_Geometria(il_txt, opz2, lc)
                'crea immagine reale per mettere in relazione
                cel1.Immagine(il_txt, RelImmagine.RelImgFormato.MAX, RelStileImm.RelDimImmagine.AltezzaFissata, 5, 21)

                'mette la colonna n° 5 con stipate della falda
                cel1 = New RelTabCella(riga1)
                cel1.StileCrea()
                cel1.Stile.Allineamento = RelStileCel.RelAllCella.CentroCentro
                ' Groundwater vertices are rounded to whole numbers with Math.Round(…, 0), which
                ' rounds midpoints to even, and are printed without a unit. For example, vertex
                ' (1234.6; 87.2) at index 0 becomes "1 (1235;87)".
                For t2 = 0 To poldb_falda.NumVertici - 1
                    cel1.Inserisci("" & (t2 + 1).ToString & " (" & Math.Round(poldb_falda.Vertice(t2).x, 0).ToString & ";" _
                                   & Math.Round(poldb_falda.Vertice(t2).y, 0).ToString & ")", sty1)
                    ' As with the stratum polygons, a line break separates vertices, and none
                    ' follows the last one.
                    If t2 < (poldb_falda.NumVertici - 1) Then cel1.ACapo()
                Next t2
            End If

            '-------------------------------------------------------------
            '*********ultima riga: nome tabella con struttura************
            '-------------------------------------------------------------
            '*************inserisce riga di separazione**************
            'e nome tabella
            riga1 = New RelTabRiga(tab1)

            'cella 1
            cel1 = New RelTabCella(riga1)
            ' The footer spacer spans the four columns and keeps only its top border, closing the
            ' table under the last row, whichever optional rows were added.
            cel1.IntervalloColonne = 4
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False

            '*************inserisce riga di separazione**************
            'e nome tabella
            riga1 = New RelTabRiga(tab1)

            'cella 1
            cel1 = New RelTabCella(riga1)
            ' The caption row spans four columns with the same hidden borders and carries the
            ' table name in sty1.
            cel1.IntervalloColonne = 4
            cel1.StileCrea()
            cel1.Stile.RigaInf = False
            cel1.Stile.RigaDes = False
            cel1.Stile.RigaSin = False
            cel1.Inserisci(lin_txt_("Stratigrafia.", "Soil horizons.", "Couches de sol.", lc), sty1)
        End If
        '--------------------------------------------------------------

        '--------------------------------------------------------------
        '********       sono stati analizzati i terreno           *******
        '********       che agiscono nel calcolo secndo N.T.C.    *******
        '********       ed è stato scelto di non inserire pali    *******
        If ESG1_terCap_att AndAlso Not ESG1_pali_si Then
            'interlinea
            par1 = New RelEParagrafo(rl)
            ' The closing sentence is written only when ESG1_terCap_att is set and ESG1_pali_si is
            ' not; AndAlso skips reading the second flag when the first is False.
            par1.Inserisci(" ")

            'testo
            par1 = New RelEParagrafo(rl)
            ' The sentence is built from two inserts into the same paragraph. The second names the
            ' terrain at ESG1_terCap_ind, printed +1, with its localized type in brackets, so that
            ' index must be valid for the TRF1_ter_* arrays.
            par1.Inserisci(lin_txt_("Le verifiche riguardanti la fondazione superficiale sono svolte con riferimento al ", "Verifications concerning the shallow foundation are carried out with reference to ", "Les vérifications concernant la semelle superficielle effectuées en référence à le ", lc), sty1)
            par1.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (ESG1_terCap_ind + 1).ToString _
                           & " (" & lin_txt_(TRF1_ter_tipo(ESG1_terCap_ind), lc) & ")", sty1)
        End If
        '--------------------------------------------------------------

    End Sub

End Module
