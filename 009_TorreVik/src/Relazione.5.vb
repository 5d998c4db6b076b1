Imports MideVan

Partial Module Relazione

    ''' <summary>
    ''' Writes the standards chapter into rl in this order: a level-2 title, the list of applied
    ''' codes, the partial factors of the selected design approach, then the seismic parameters. lc
    ''' picks the language for every lin_txt_ call, whose first three arguments are the Italian,
    ''' English and French text in that order. Elements are only ever created with rl and the
    ''' variable is then overwritten, never added afterwards. The sequence of New calls is therefore
    ''' the sequence of the chapter, and moving a block moves it in the report.
    ''' </summary>
    Public Sub Cap_Normativa(ByVal rl As MideVan.RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)

        'stili e varie
        Dim StPar As UMis.OpzTesto = UMis.OpzTesto.Predefinito
        ' Smaller character height for the text inside table cells; paragraph lines use StTesto
        ' with default settings.
        Dim StNormale As New RelStileTes
        ' Height 8 reaches every data cell of every table, because each one passes StNormale.
        ' Header cells use StTestoG and title cells use StGrassetto, so a change here resizes only
        ' the factor lines inside tables and leaves their headings and the paragraph layout as
        ' they are.
        StNormale.CarAltezza = 8
        ' StTesto is shared by the tab-indented factor lines of the paragraph layout and by every
        ' line of the seismic section. Any property set on this one instance would change both
        ' parts of the chapter at once.
        Dim StTesto As New RelStileTes
        ' Bold style for the title cell of the per-combination tables.
        Dim StGrassetto As New RelStileTes
        ' StGrassetto is passed only to the first cell of a title row. Title rows exist in the two
        ' EC approach 1 tables and in the optional NTC combination 2 table, and nowhere else in
        ' the method.
        StGrassetto.Grassetto = True
        ' Italic style for the three column headings of the tables.
        Dim StTestoG As New RelStileTes
        ' Every header cell of every table receives this same StTestoG instance, so any setting
        ' added to it applies to all column headings of the table layout together.
        StTestoG.Corsivo = True
        ' Italic style for the sub-headings above each group of factors in the paragraph layout.
        Dim StTestoCor As New RelStileTes
        ' StTestoCor and StTestoG are separate instances with the same setting. Changing one
        ' restyles either the paragraph sub-headings or the table headers, never both.
        StTestoCor.Corsivo = True

        ' tit, par and tes1 are reassigned for each new element. The previous object stays in rl,
        ' so reassigning a variable never removes or replaces anything already written to the
        ' report.
        Dim tit As RelETitolo
        Dim par As RelEParagrafo
        ' tes1 is used only where a piece of text carries its own bold style: the standards
        ' entries and the seismic heading. Those inserts therefore pass no shared style argument.
        Dim tes1 As MideVan.RelTesto

        ' tabw, row and cel follow the same reuse pattern. A row is built from the table currently
        ' held in tabw and a cell from the row currently held in row. Each new table therefore
        ' needs its New RelETabella before its first New RelTabRiga, and a cell must be fully
        ' filled before the next New RelTabCella moves cel on.
        Dim tabw As MideVan.RelETabella
        Dim row As MideVan.RelTabRiga
        Dim cel As MideVan.RelTabCella

        ' The title is created only for its effect on rl; tit is not read again.
        tit = New MideVan.RelETitolo(lin_txt_("- Normativa, materiali e modello di calcolo", "- Technical standard, materials, analysis and design method", "- Normes techniques et régles de construction, matériaux et hypothèses de calcul", lc), 2, rl)

        'riferimenti normative
        par = New RelEParagrafo(rl)
        ' A paragraph holding a single space is how this file writes an empty line; every gap in
        ' the chapter comes from such a paragraph.
        par.Inserisci(" ")
        ' All standards share one paragraph. ACapo goes between entries and never after the last,
        ' so the list ends without an extra break.
        par = New RelEParagrafo(rl)
        ' Any value of NOR_nor other than EC takes the NTC branch, here and in the approach and
        ' seismic sections below.
        If NOR_nor = NormativaUsata.EC Then
            'eurocodici
            tes1 = New MideVan.RelTesto("- Eurocode 0: EN 1990")
            ' Each entry gets its own style through StileCrea before Grassetto is set, as
            ' everywhere in this file.
            tes1.StileCrea()
            ' Bold is set on the RelTesto itself, so par.Inserisci takes tes1 alone, unlike the
            ' factor lines, which pass one of the shared RelStileTes objects.
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
            par.ACapo()
            tes1 = New MideVan.RelTesto("- Eurocode 1: EN 1991-1-1")
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
            par.ACapo()
            tes1 = New MideVan.RelTesto("- Eurocode 2: EN 1992-1-1")
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
            par.ACapo()
            tes1 = New MideVan.RelTesto("- Eurocode 6: EN 1996-1-1")
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
            par.ACapo()
            tes1 = New MideVan.RelTesto("- Eurocode 7: EN 1997-1")
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
            par.ACapo()
            ' The Eurocode 8 entry names two parts in a single line of text, so it counts as one
            ' entry in the list.
            tes1 = New MideVan.RelTesto("- Eurocode 8: EN 1998-1, EN 1998-5")
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            ' No ACapo follows this insert because this is the last entry. If the entries are
            ' reordered, the ACapo calls must be moved as well, so that only the new last entry
            ' goes without one.
            par.Inserisci(tes1)
        Else
            'ntc
            tes1 = New MideVan.RelTesto("- Norme Tecniche per le Costruzioni 17/01/2018")
            ' The NTC list has a single entry and so needs no ACapo. Its bold is set the same way
            ' as for the Eurocode entries.
            tes1.StileCrea()
            tes1.Stile.Grassetto = True
            par.Inserisci(tes1)
        End If
        'approcci
        par = New RelEParagrafo(rl)
        ' This empty line separates the standards list from the factor section. It is written
        ' before rel_cb_17_1 is tested, so both layouts get it.
        par.Inserisci(" ")
        ' rel_cb_17_1 picks the layout. False writes every factor as its own indented paragraph.
        ' True writes the same factors as three-column tables. Each approach is therefore written
        ' twice, so a change to one layout usually needs the same change in the other.
        If Not rel_cb_17_1 Then
            ' NOR_nor is tested here, again in the table branch and once more in the seismic
            ' section. The code choice is therefore made three separate times, and all three tests
            ' must agree for the chapter to describe one code.
            If NOR_nor = NormativaUsata.EC Then
                ' When NOR_EC_appro matches none of the three approaches, no factor block is
                ' written and the chapter goes on to the seismic heading.
                If NOR_EC_appro = ApprocciEC.approccio1 Then
                    ' The approach heading is inserted with no style argument, so it keeps the
                    ' paragraph's default look, unlike the italic group headings below it.
                    par = New RelEParagrafo(rl)
                    ' The dashes at both ends belong to each translation, so every language shows
                    ' the heading framed in the same way.
                    par.Inserisci(lin_txt_("- Approccio 1; comb. 1 (A1+M1+R1) e comb.2 (A2+M2+R1) -", "- Design Approach 1; comb. 1 (A1+M1+R1) and comb.2 (A2+M2+R1) -", "- Approche de calcul 1; comb. 1 (A1+M1+R1) and comb.2 (A2+M2+R1) -", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    'combinazione 1
                    par = New RelEParagrafo(rl)
                    ' The combination heading names its three sets. The values printed under it
                    ' must come from those sets, here A1 actions, M1 soil factors and R1
                    ' resistances.
                    par.Inserisci(lin_txt_("Combinazione 1 (A1+M1+R1) :", "Combination 1 (A1+M1+R1) :", "Combinaison 1 (A1+M1+R1) :", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    ' Each of the three groups (actions, soil, resistances) starts with an italic
                    ' heading in StTestoCor and ends with an empty paragraph before the next
                    ' heading. The same pattern holds in every approach of this layout.
                    par.Inserisci(lin_txt_("Coefficienti sulle azioni :", "Partial factors on actions :", "Facteurs partiels pour les actions :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' The leading vbTab indents the line in the paragraph layout. The {0}
                    ' placeholder must stay in all three translations because String.Format puts
                    ' the factor there. The number is formatted with the current culture, not with
                    ' lc, so under an Italian culture 1.35 prints as "1,35" even in the English
                    ' text.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A1_g1f), StTesto)
                    par = New RelEParagrafo(rl)
                    ' In each pair the f variable fills the favourable line and the s variable
                    ' fills the unfavourable one, and this pairing holds in every block of the
                    ' method. With NOR_EC_A1_g1s at 1.35, under a culture that uses a decimal
                    ' point, the English line is a tab followed by "- permanent/unfavourable =
                    ' 1.35".
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A1_g1s), StTesto)
                    par = New RelEParagrafo(rl)
                    ' The whole lin_txt_ result serves as the format string. Any literal brace
                    ' added to a translation must therefore be doubled, or String.Format throws
                    ' FormatException when the report is written.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A1_g2f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A1_g2s), StTesto)
                    par = New RelEParagrafo(rl)
                    ' The variable-action pair closes the action group. That gives six action
                    ' lines in all, the same count in every approach and in both layouts.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A1_qf), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A1_qs), StTesto)
                    par = New RelEParagrafo(rl)
                    ' Empty line between the action group and the soil group.
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    ' Soil heading. Its three lines follow with no empty paragraph between them.
                    par.Inserisci(lin_txt_("Coefficienti proprietà terreno :", "Partial factors for soil parameters :", "Facteurs partiels pour les paramètres du sol :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' Soil parameter factors of set M1 for combination 1.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M1_c), StTesto)
                    par = New RelEParagrafo(rl)
                    ' The friction angle reads the phi variable of the same M set as the cohesion
                    ' above it. The three soil lines of a block always come from one set.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M1_phi), StTesto)
                    par = New RelEParagrafo(rl)
                    ' Undrained shear strength closes the soil group. An empty paragraph and then
                    ' the resistance heading follow.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M1_su), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    ' Resistance heading. In approach 1 both combinations read R1 for bearing,
                    ' sliding and earth resistance.
                    par.Inserisci(lin_txt_("Coefficienti resistenze :", "Partial resistance factors :", "Facteurs partiels pour la résistance :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' Bearing, sliding and earth resistance appear in this order in every EC
                    ' approach and in both layouts. A new line added to one block usually belongs
                    ' in the matching place of the others.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R1_cap), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R1_sco), StTesto)
                    par = New RelEParagrafo(rl)
                    ' Earth resistance is the last line this group always writes. The anchorage
                    ' and global stability lines that may follow each bring their own leading
                    ' empty line.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R1_rta), StTesto)

                    ' Anchorage factors are written only when ESG1_tirt_si is True; in combination
                    ' 1 they come from R1.
                    If ESG1_tirt_si = True Then
                        ' The empty line sits inside the If. When ESG1_tirt_si is False no stray
                        ' gap appears, and the group ends directly at earth resistance.
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        ' The temporary factor comes before the permanent one, the same order as
                        ' in every anchorage pair of the method.
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R1_apr), StTesto)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R1_ape), StTesto)
                    End If

                    ' The global stability factor is written only when STB1_Ctr_num is positive.
                    ' The same test adds the slope seismic coefficients and the beta s values
                    ' further down.
                    If STB1_Ctr_num > 0 Then
                        ' Same leading-blank pattern as the anchorage pair: the empty line is
                        ' written only together with the stability line.
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Stabilità globale = {0}", "- Slopes and overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R1_sg), StTesto)
                    End If
                    par = New RelEParagrafo(rl)
                    ' Empty line closing combination 1. Combination 2 starts right after it with
                    ' its own heading.
                    par.Inserisci(" ")
                    'combinazione 2
                    par = New RelEParagrafo(rl)
                    ' Combination 2 repeats the structure of combination 1 line for line. Only the
                    ' action set, the soil set and the anchorage set change.
                    par.Inserisci(lin_txt_("Combinazione 2 (A2+M2+R1) :", "Combination 2 (A2+M2+R1) :", "Combinaison 2 (A2+M2+R1) :", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    ' The three italic group headings are repeated unchanged for combination 2.
                    par.Inserisci(lin_txt_("Coefficienti sulle azioni :", "Partial factors on actions :", "Facteurs partiels pour les actions :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' The action lines now read the A2 variables under the same labels, so only
                    ' the printed numbers differ from combination 1.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A2_g1f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A2_g1s), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A2_g2f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A2_g2s), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A2_qf), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A2_qs), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti proprietà terreno :", "Partial factors for soil parameters :", "Facteurs partiels pour les paramètres du sol :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' The soil lines now read the M2 set.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M2_c), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M2_phi), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M2_su), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti resistenze :", "Partial resistance factors :", "Facteurs partiels pour la résistance :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R1_cap), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R1_sco), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R1_rta), StTesto)


                    ' In combination 2 the anchorage lines take the R4 values, while bearing,
                    ' sliding, earth resistance and global stability stay on R1.
                    If ESG1_tirt_si = True Then
                        par = New RelEParagrafo(rl)
                        ' Leading blank for the anchorage pair, written only together with it.
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R4_apr), StTesto)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R4_ape), StTesto)

                    End If

                    If STB1_Ctr_num > 0 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        ' Combination 2 prints the same R1 global stability value as combination
                        ' 1.
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Stabilità globale = {0}", "- Slopes and overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R1_sg), StTesto)
                    End If
                    ' Closing empty line of approach 1, written after combination 2.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                ElseIf NOR_EC_appro = ApprocciEC.approccio2 Then
                    ' Approach 2 has one combination: A1 actions, M1 soil factors, R2 resistances.
                    par = New RelEParagrafo(rl)
                    ' The approach 2 heading names A1+M1+R2. No combination heading follows,
                    ' because the block holds a single set of factors.
                    par.Inserisci(lin_txt_("- Approccio 2 (A1+M1+R2) -", "- Design Approach 2 (A1+M1+R2) -", "- Approche de calcul 2 (A1+M1+R2) -", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti sulle azioni :", "Partial factors on actions :", "Facteurs partiels pour les actions :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' The action lines match approach 1 combination 1, since both read the A1
                    ' variables.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A1_g1f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A1_g1s), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A1_g2f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A1_g2s), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A1_qf), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A1_qs), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti proprietà terreno :", "Partial factors for soil parameters :", "Facteurs partiels pour les paramètres du sol :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' Soil factors come from M1, as in approach 1 combination 1.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M1_c), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M1_phi), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M1_su), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti resistenze :", "Partial resistance factors :", "Facteurs partiels pour la résistance :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' From here on every value comes from R2: the three resistances, the anchorage
                    ' pair and global stability.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R2_cap), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R2_sco), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R2_rta), StTesto)

                    If ESG1_tirt_si = True Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R2_apr), StTesto)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R2_ape), StTesto)
                    End If

                    If STB1_Ctr_num > 0 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        ' Global stability reads the R2 value here. The same line reads R1 in
                        ' approach 1 and R3 in approach 3.
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Stabilità globale = {0}", "- Slopes and overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R2_sg), StTesto)
                    End If

                    par = New RelEParagrafo(rl)
                    ' Closing empty line of approach 2.
                    par.Inserisci(" ")
                ElseIf NOR_EC_appro = ApprocciEC.approccio3 Then

                    ' Approach 3 prints each action factor as an A1 value and an A2 value on the
                    ' same line. Soil factors come from M2 and resistances from R3.
                    par = New RelEParagrafo(rl)
                    ' The heading reads A1 or A2, and the action lines below carry both sets on
                    ' each line.
                    par.Inserisci(lin_txt_("- Approccio 3 (A1 o A2+M2+R3) -", "- Design Approach 3 (A1 or A2+M2+R3) -", "- Approche de calcul 3 (A1 or A2+M2+R3) -", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti sulle azioni :", "Partial factors on actions :", "Facteurs partiels pour les actions :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' Two placeholders: {0} takes the A1 value and {1} the A2 value. A translation
                    ' that keeps {1} but loses the second argument throws FormatException. One
                    ' that drops {1} silently loses the A2 value. With 1.35 and 1 the English line
                    ' reads "- permanent/unfavourable = 1.35 or 1".
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/favorevole = {0} o {1}", "- permanent/favourable = {0} or {1}", "- permanentes/favorables = {0} ou {1}", lc), NOR_EC_A1_g1f, NOR_EC_A2_g1f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/sfavorevole = {0} o {1}", "- permanent/unfavourable = {0} or {1}", "- permanentes/défavorables = {0} ou {1}", lc), NOR_EC_A1_g1s, NOR_EC_A2_g1s), StTesto)
                    par = New RelEParagrafo(rl)
                    ' The two values are joined by "o" in Italian, "or" in English and "ou" in
                    ' French. The argument order is the same for all three languages.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/favorevole = {0} o {1}", "- permanent (non-structural)/favourable = {0} or {1}", "- permanentes (non structurelles)/favorables = {0} ou {1}", lc), NOR_EC_A1_g2f, NOR_EC_A2_g2f), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/sfavorevole = {0} o {1}", "- permanent (non-structural)/unfavourable = {0} or {1}", "- permanentes (non structurelles)/défavorables = {0} ou {1}", lc), NOR_EC_A1_g2s, NOR_EC_A2_g2s), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/favorevole = {0} o {1}", "- variable/favourable = {0} or {1}", "- variables/favorables = {0} ou {1}", lc), NOR_EC_A1_qf, NOR_EC_A2_qf), StTesto)
                    par = New RelEParagrafo(rl)
                    ' Last action line. The soil group that follows goes back to one value per
                    ' line.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/sfavorevole = {0} o {1}", "- variable/unfavourable = {0} or {1}", "- variables/défavorables = {0} ou {1}", lc), NOR_EC_A1_qs, NOR_EC_A2_qs), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti proprietà terreno :", "Partial factors for soil parameters :", "Facteurs partiels pour les paramètres du sol :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M2_c), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M2_phi), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M2_su), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("Coefficienti resistenze :", "Partial resistance factors :", "Facteurs partiels pour la résistance :", lc), StTestoCor)
                    par = New RelEParagrafo(rl)
                    ' Resistances, anchorages and global stability all come from R3 in this
                    ' approach.
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R3_cap), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R3_sco), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R3_rta), StTesto)

                    If ESG1_tirt_si = True Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R3_apr), StTesto)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R3_ape), StTesto)
                    End If

                    If STB1_Ctr_num > 0 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(" ")
                        par = New RelEParagrafo(rl)
                        par.Inserisci(String.Format("" & vbTab & lin_txt_("- Stabilità globale = {0}", "- Slopes and overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R3_sg), StTesto)
                    End If
                    par = New RelEParagrafo(rl)
                    ' Closing empty line of approach 3.
                    par.Inserisci(" ")
                End If
            Else
                ' The NTC block is always labelled Approach 2. It prints the A1, M1 and R3 sets
                ' and adds overturning plus the seismic (R3s) variants of bearing, sliding, earth
                ' resistance and overturning.
                par = New RelEParagrafo(rl)
                ' The NTC heading names no sets. The sets show only through which variables are
                ' printed below.
                par.Inserisci(lin_txt_("- Approccio 2 -", "- Design Approach 2 -", "- Approche de calcul 2 -", lc))
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("Coefficienti sulle azioni :", "Partial factors on actions :", "Facteurs partiels pour les actions :", lc), StTestoCor)
                par = New RelEParagrafo(rl)
                ' NTC factors come from their own NOR_NTC_ variables, separate from the NOR_EC_
                ' ones, even where the labels are the same.
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_NTC_A1_g1f), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_NTC_A1_g1s), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_NTC_A1_g2f), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_NTC_A1_g2s), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_NTC_A1_qf), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_NTC_A1_qs), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("Coefficienti proprietà terreno :", "Partial factors for soil parameters :", "Facteurs partiels pour les paramètres du sol :", lc), StTestoCor)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_NTC_M1_c), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_NTC_M1_phi), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_NTC_M1_su), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")
                par = New RelEParagrafo(rl)
                ' This sub-heading is a literal string rather than a lin_txt_ call, so lc does not
                ' change it.
                par.Inserisci("Coefficienti resistenze fondazione :", StTestoCor)
                par = New RelEParagrafo(rl)
                ' Static R3 resistances come first: bearing, sliding, earth resistance, then
                ' overturning, which appears only in the NTC blocks.
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_NTC_R3_cap), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_NTC_R3_sco), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_NTC_R3_rta), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ribaltamento = {0}", "- Overturning = {0}", "- Renversement = {0}", lc), NOR_NTC_R3_rib), StTesto)
                par = New RelEParagrafo(rl)
                ' The seismic R3s values follow in the same four-line order as the static ones
                ' above them.
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Capacità portante (sisma) = {0}", "- Bearing resistance (seismic) = {0}", "- Portance (sismique) = {0}", lc), NOR_NTC_R3s_cap), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Scorrimento (sisma) = {0}", "- Sliding resistance (seismic) = {0}", "- Glissement (sismique) = {0}", lc), NOR_NTC_R3s_sco), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Resistenza terreno a valle (sisma) = {0}", "- Earth resistance (seismic) = {0}", "- Butée (sismique) = {0}", lc), NOR_NTC_R3s_rta), StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ribaltamento (sisma) = {0}", "- Overturning (seismic) = {0}", "- Renversement (sismique) = {0}", lc), NOR_NTC_R3s_rib), StTesto)


                ' NTC anchorage factors come from the R3 set, like the other foundation
                ' resistances in this block.
                If ESG1_tirt_si = True Then
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_NTC_R3_apr), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(String.Format("" & vbTab & lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_NTC_R3_ape), StTesto)
                End If
                ' In this layout the NTC block lists no global stability factor. The table layout
                ' adds a separate combination 2 table for it when STB1_Ctr_num is positive.
                par = New RelEParagrafo(rl)
                ' Closing empty line of the NTC paragraph block.
                par.Inserisci(" ")
            End If


        Else
            ' Table layout, with the same choice of code and approach as the paragraph layout
            ' above.
            If NOR_nor = NormativaUsata.EC Then
                If NOR_EC_appro = ApprocciEC.approccio1 Then
                    par = New RelEParagrafo(rl)
                    ' Table-layout headings start with two spaces and spell out "combination" in
                    ' full, where the paragraph headings use "comb.".
                    par.Inserisci(lin_txt_("  - Approccio 1; combinazione 1 (A1+M1+R1) e combinazione 2 (A2+M2+R1) -", "  - Design Approach 1; combination 1 (A1+M1+R1) and combination 2 (A2+M2+R1) -", "  - Approche de calcul 1; combinaison 1 (A1+M1+R1) et combinaison 2 (A2+M2+R1) -", lc))
                    par = New RelEParagrafo(rl)
                    ' Empty line between the heading and the first table.
                    par.Inserisci(" ")

                    ' Title row of combination 1. All three cells are light gray. The first drops
                    ' its right line, the middle drops both and the last keeps only its right one,
                    ' so the row reads as one band across the three columns. The text sits in the
                    ' first cell.
                    tabw = New RelETabella(rl)
                    ' The title row is created first so that it sits above the header row. Rows
                    ' appear in the order they are built.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    ' Title cells call StileCrea before setting any Stile property, so each border
                    ' and colour change stays on that one cell.
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    ' LightGray comes from System.Drawing.Color. Every shaded cell in the method
                    ' uses this same colour.
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Combinazione 1 (A1+M1+R1)", "Combination 1 (A1+M1+R1)", "Combinaison (A1+M1+R1)", lc), StGrassetto)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    ' The middle cell gets a single space as its content, the same placeholder the
                    ' method uses for empty paragraphs.
                    cel.Inserisci(" ")
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = True
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(" ")

                    ' Header row with one column each for actions, soil parameters and
                    ' resistances; the data row below must fill its cells in the same order.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    ' The Italian header uses the short form "Coeff.", while the English and
                    ' French headers give the full wording.
                    cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                    cel.StileCrea()
                    ' Header cells are shaded like the title row but keep all their border lines,
                    ' because only SfoColore is changed on them.
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                    ' One data row. Each cell stacks its values with ACapo between entries and
                    ' none before the first, so a cell has no leading blank line.
                    row = New RelTabRiga(tabw)
                    ' Table data cells take no vbTab, unlike the paragraph layout, because the
                    ' column itself sets the text apart.
                    cel = New RelTabCella(row)
                    ' With NOR_EC_A1_g1f at 0.9 and a decimal-point culture, the first line of
                    ' this cell reads "- permanent/favourable = 0.9".
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A1_g1f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A1_g1s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A1_g2f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A1_g2s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A1_qf), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A1_qs), StNormale)
                    ' Second column: the three M1 soil factors.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M1_c), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M1_phi), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M1_su), StNormale)
                    ' cel still points at the resistance cell, so the optional anchorage and
                    ' global stability lines below land in this third column. They must stay after
                    ' this cell, and each one starts with ACapo so it begins on a new line inside
                    ' the cell.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R1_cap), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R1_sco), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R1_rta), StNormale)

                    If ESG1_tirt_si = True Then
                        cel.ACapo()
                        ' In combination 1 the table's anchorage lines read R1, matching the
                        ' paragraph layout.
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R1_apr), StNormale)
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R1_ape), StNormale)
                    End If

                    If STB1_Ctr_num > 0 Then
                        cel.ACapo()
                        ' The English label here is "Overall stability", while the paragraph
                        ' layout uses "Slopes and overall stability" for the same value.
                        cel.Inserisci(String.Format(lin_txt_("- Stabilità globale = {0}", "- Overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R1_sg), StNormale)
                    End If

                    ' Combination 2 is a second table, created straight after the first with no
                    ' spacing paragraph between them. Its title and header rows repeat the layout
                    ' of combination 1.
                    tabw = New RelETabella(rl)
                    ' The title row comes first again. Combination 2 uses the same three-cell
                    ' band, with its label in the first cell.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Combinazione 2 (A2+M2+R1)", "Combination 2 (A2+M2+R1)", "Combinaison 2 (A2+M2+R1)", lc), StGrassetto)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(" ")
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = True
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(" ")

                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                    ' Data row of combination 2, with the A2 action factors in the first cell.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A2_g1f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A2_g1s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A2_g2f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A2_g2s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A2_qf), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A2_qs), StNormale)
                    ' M2 soil factors in the second cell.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M2_c), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M2_phi), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M2_su), StNormale)
                    ' The resistance column of combination 2 reuses R1 as in the paragraph layout;
                    ' its anchorage lines below use R4.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R1_cap), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R1_sco), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R1_rta), StNormale)

                    If ESG1_tirt_si = True Then
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R4_apr), StNormale)
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R4_ape), StNormale)
                    End If

                    ' This line reads the same NOR_EC_R1_sg as combination 1's table, so both
                    ' tables show the same stability value.
                    If STB1_Ctr_num > 0 Then
                        cel.ACapo()
                        ' The table layout adds no closing empty paragraph after any approach. The
                        ' seismic section's own leading empty line supplies the gap after the last
                        ' table.
                        cel.Inserisci(String.Format(lin_txt_("- Stabilità globale = {0}", "- Overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R1_sg), StNormale)
                    End If

                ElseIf NOR_EC_appro = ApprocciEC.approccio2 Then

                    ' Approach 2 heading, indented with two spaces like the other table headings.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("  - Approccio 2 (A1+M1+R2)", "  - Design Approach 2 (A1+M1+R2)", "  - Approche de calcul 2 (A1+M1+R2)", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")

                    ' Approaches 2 and 3 have a single combination, so their table starts with the
                    ' header row and has no title row.
                    tabw = New RelETabella(rl)
                    ' This table's first row is the header row, so none of its cells clears a
                    ' border line.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                    ' Data row: A1 actions, M1 soil factors and R2 resistances, the same sets as
                    ' approach 2 in the paragraph layout.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_EC_A1_g1f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_EC_A1_g1s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_EC_A1_g2f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_EC_A1_g2s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_EC_A1_qf), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_EC_A1_qs), StNormale)
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M1_c), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M1_phi), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M1_su), StNormale)
                    cel = New RelTabCella(row)
                    ' R2 supplies bearing, sliding and earth resistance here, and also the
                    ' optional anchorage and stability lines below.
                    cel.Inserisci(String.Format(lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R2_cap), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R2_sco), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R2_rta), StNormale)

                    If ESG1_tirt_si = True Then
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R2_apr), StNormale)
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R2_ape), StNormale)
                    End If

                    If STB1_Ctr_num > 0 Then
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Stabilità globale = {0}", "- Overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R2_sg), StNormale)
                    End If

                ElseIf NOR_EC_appro = ApprocciEC.approccio3 Then

                    ' Approach 3 heading, followed by an empty line and a single table.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("  - Approccio 3 (A1 o A2+M2+R3)", "  - Design Approach 3 (A1 or A2+M2+R3)", "  - Approche de calcul 3 (A1 ou A2+M2+R3)", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")

                    tabw = New RelETabella(rl)
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                    row = New RelTabRiga(tabw)
                    ' Data row of approach 3. Its first cell holds two values per line.
                    cel = New RelTabCella(row)
                    ' {0} takes the A1 value and {1} the A2 value, as in the paragraph layout.
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0} o {1}", "- permanent/favourable = {0} or {1}", "- permanentes/favorables = {0} ou {1}", lc), NOR_EC_A1_g1f, NOR_EC_A2_g1f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0} o {1}", "- permanent/unfavourable = {0} or {1}", "- permanentes/défavorables = {0} ou {1}", lc), NOR_EC_A1_g1s, NOR_EC_A2_g1s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0} o {1}", "- permanent (non-structural)/favourable = {0} or {1}", "- permanentes (non structurelles)/favorables = {0} ou {1}", lc), NOR_EC_A1_g2f, NOR_EC_A2_g2f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0} o {1}", "- permanent (non-structural)/unfavourable = {0} or {1}", "- permanentes (non structurelles)/défavorables = {0} ou {1}", lc), NOR_EC_A1_g2s, NOR_EC_A2_g2s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0} o {1}", "- variable/favourable = {0} or {1}", "- variables/favorables = {0} ou {1}", lc), NOR_EC_A1_qf, NOR_EC_A2_qf), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0} o {1}", "- variable/unfavourable = {0} or {1}", "- variables/défavorables = {0} ou {1}", lc), NOR_EC_A1_qs, NOR_EC_A2_qs), StNormale)
                    ' M2 soil factors.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_EC_M2_c), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_EC_M2_phi), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_EC_M2_su), StNormale)
                    ' R3 supplies resistances, anchorages and stability, as in the paragraph
                    ' layout.
                    cel = New RelTabCella(row)
                    cel.Inserisci(String.Format(lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_EC_R3_cap), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_EC_R3_sco), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_EC_R3_rta), StNormale)

                    If ESG1_tirt_si = True Then
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_EC_R3_apr), StNormale)
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_EC_R3_ape), StNormale)
                    End If

                    If STB1_Ctr_num > 0 Then
                        cel.ACapo()
                        cel.Inserisci(String.Format(lin_txt_("- Stabilità globale = {0}", "- Overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_EC_R3_sg), StNormale)
                    End If

                End If

            Else
                ' NTC table heading. Like its paragraph counterpart, it names no sets.
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("  - Approccio 2", "  - Design Approach 2", "  - Approche de calcul 2", lc))
                par = New RelEParagrafo(rl)
                par.Inserisci(" ")

                ' NTC table. Actions from A1, soil from M1, resistances from R3. The third column
                ' also carries overturning and the four seismic resistance values, so it is the
                ' tallest cell of the row.
                tabw = New RelETabella(rl)
                ' The first NTC table starts with the header row. Only the optional combination 2
                ' table below gets a title row.
                row = New RelTabRiga(tabw)
                cel = New RelTabCella(row)
                cel.StileCrea()
                cel.Stile.SfoColore = System.Drawing.Color.LightGray
                cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                cel = New RelTabCella(row)
                cel.StileCrea()
                cel.Stile.SfoColore = System.Drawing.Color.LightGray
                cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                cel = New RelTabCella(row)
                cel.StileCrea()
                cel.Stile.SfoColore = System.Drawing.Color.LightGray
                cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                row = New RelTabRiga(tabw)
                cel = New RelTabCella(row)
                ' A1 action factors, read from the NTC variables.
                cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_NTC_A1_g1f), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_NTC_A1_g1s), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_NTC_A1_g2f), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_NTC_A1_g2s), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_NTC_A1_qf), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_NTC_A1_qs), StNormale)
                cel = New RelTabCella(row)
                ' M1 soil factors, read from the NTC variables.
                cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_NTC_M1_c), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_NTC_M1_phi), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_NTC_M1_su), StNormale)
                cel = New RelTabCella(row)
                cel.Inserisci(String.Format(lin_txt_("- Capacità portante = {0}", "- Bearing resistance = {0}", "- Portance = {0}", lc), NOR_NTC_R3_cap), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Scorrimento = {0}", "- Sliding resistance = {0}", "- Glissement = {0}", lc), NOR_NTC_R3_sco), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle = {0}", "- Earth resistance = {0}", "- Butée = {0}", lc), NOR_NTC_R3_rta), StNormale)
                ' Overturning is added after the three resistances shared with the EC tables, with
                ' ACapo before it like the others.
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Ribaltamento = {0}", "- Overturning = {0}", "- Renversement = {0}", lc), NOR_NTC_R3_rib), StNormale)
                ' The four seismic R3s lines follow, each preceded by ACapo.
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Capacità portante (sisma) = {0}", "- Bearing resistance (seismic) = {0}", "- Portance (sismique) = {0}", lc), NOR_NTC_R3s_cap), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Scorrimento (sisma) = {0}", "- Sliding resistance (seismic) = {0}", "- Glissement (sismique) = {0}", lc), NOR_NTC_R3s_sco), StNormale)
                cel.ACapo()
                cel.Inserisci(String.Format(lin_txt_("- Resistenza terreno a valle (sisma) = {0}", "- Earth resistance (seismic) = {0}", "- Butée (sismique) = {0}", lc), NOR_NTC_R3s_rta), StNormale)
                cel.ACapo()
                ' Seismic overturning is the last line this cell always holds. The anchorage pair
                ' may follow it.
                cel.Inserisci(String.Format(lin_txt_("- Ribaltamento (sisma) = {0}", "- Overturning (seismic) = {0}", "- Renversement (sismique) = {0}", lc), NOR_NTC_R3s_rib), StNormale)

                ' The anchorage pair reads R3, as in the NTC paragraph layout.
                If ESG1_tirt_si = True Then
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Ancoraggi temporanei = {0}", "- Anchorages, temporary = {0}", "- Ancrage, provisoire = {0}", lc), NOR_NTC_R3_apr), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Ancoraggi permanenti = {0}", "- Anchorages, permanent = {0}", "- Ancrage, permanent = {0}", lc), NOR_NTC_R3_ape), StNormale)
                End If

                ' When STB1_Ctr_num is positive a second NTC table follows, titled combination 2,
                ' with A2 actions, M2 soil factors and the R2 global stability values.
                If STB1_Ctr_num > 0 Then
                    ' This empty line is written only with the second table and separates the two
                    ' NTC tables.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")

                    par = New RelEParagrafo(rl)
                    ' The heading names the optional table as combination 2 for global stability.
                    par.Inserisci(lin_txt_("  -  combinazione 2 per stabilità globale -", "  - combination 2 for slope stability -", "  - combinaison 2 pour la stabilité générale -", lc))
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ")

                    ' Title row with the same three-cell gray band as the EC combination tables,
                    ' labelled "Combination 2" with no set names.
                    tabw = New RelETabella(rl)
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Combinazione 2", "Combination 2", "Combinaison 2", lc), StGrassetto)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = False
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(" ")
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.RigaDes = True
                    cel.Stile.RigaSin = False
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(" ")

                    ' Header row, with the same three columns as every table in the method.
                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. sulle azioni", "Partial factors on actions", "Facteurs partiels pour les actions :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. proprietà terreno", "Partial factors for soil parameters", "Facteurs partiels pour les paramètres du sol :", lc), StTestoG)
                    cel = New RelTabCella(row)
                    cel.StileCrea()
                    cel.Stile.SfoColore = System.Drawing.Color.LightGray
                    cel.Inserisci(lin_txt_("Coeff. resistenze", "Partial resistance factors", "Facteurs partiels pour la résistance :", lc), StTestoG)

                    row = New RelTabRiga(tabw)
                    cel = New RelTabCella(row)
                    ' A2 action factors from the NTC variables, where the first NTC table used A1.
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/favorevole = {0}", "- permanent/favourable = {0}", "- permanentes/favorables = {0}", lc), NOR_NTC_A2_g1f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti/sfavorevole = {0}", "- permanent/unfavourable = {0}", "- permanentes/défavorables = {0}", lc), NOR_NTC_A2_g1s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/favorevole = {0}", "- permanent (non-structural)/favourable = {0}", "- permanentes (non structurelles)/favorables = {0}", lc), NOR_NTC_A2_g2f), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- permanenti non strutturali/sfavorevole = {0}", "- permanent (non-structural)/unfavourable = {0}", "- permanentes (non structurelles)/défavorables = {0}", lc), NOR_NTC_A2_g2s), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/favorevole = {0}", "- variable/favourable = {0}", "- variables/favorables = {0}", lc), NOR_NTC_A2_qf), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- variabili/sfavorevole = {0}", "- variable/unfavourable = {0}", "- variables/défavorables = {0}", lc), NOR_NTC_A2_qs), StNormale)
                    cel = New RelTabCella(row)
                    ' M2 soil factors.
                    cel.Inserisci(String.Format(lin_txt_("- Coesione = {0}", "- Effective cohesion = {0}", "- Cohesion du sol = {0}", lc), NOR_NTC_M2_c), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Angolo di attrito = {0}", "- Angle of shearing resistance = {0}", "- Angle de frottement interne = {0}", lc), NOR_NTC_M2_phi), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Resistenza al taglio non drenata = {0}", "- Undrained shear strength = {0}", "- Cohesion non drainée = {0}", lc), NOR_NTC_M2_su), StNormale)
                    ' The third column of this table holds only the static and seismic global
                    ' stability factors.
                    cel = New RelTabCella(row)
                    ' R2_sg is the static value and R2s_sg the seismic one. ACapo puts them on
                    ' separate lines within the cell.
                    cel.Inserisci(String.Format(lin_txt_("- Stabilità globale = {0}", "- Overall stability = {0}", "- Stabilité générale = {0}", lc), NOR_NTC_R2_sg), StNormale)
                    cel.ACapo()
                    cel.Inserisci(String.Format(lin_txt_("- Stabilità globale (sisma) = {0}", "- Overall stability (seismic) = {0}", "- Stabilité générale (sismique) = {0}", lc), NOR_NTC_R2s_sg), StNormale)


                End If
            End If
        End If


        ' The seismic heading is written for every code and layout, after the factor section.
        par = New RelEParagrafo(rl)
        ' Gap before the seismic heading. In the table layout it is the only separation between
        ' the last table and this heading.
        par.Inserisci(" ")
        par = New RelEParagrafo(rl)
        ' The heading is its own RelTesto so that it can be bold without a shared style, the same
        ' way as the standards entries.
        tes1 = New MideVan.RelTesto(lin_txt_("- Dati di progetto dell'azione sismica:", "- Design seismic action:", "- Représentation de l'action sismique:", lc))
        tes1.StileCrea()
        tes1.Stile.Grassetto = True
        par.Inserisci(tes1)
        par = New RelEParagrafo(rl)
        ' Empty line between the heading and the first seismic sentence.
        par.Inserisci(" ")

        ' The code choice is tested here regardless of rel_cb_17_1, because the seismic section
        ' has one layout only.
        If NOR_nor = NormativaUsata.EC Then
            ' EC and NTC use separate switches, SSM1_Si_ec here and SSM1_Si in the NTC branch.
            ' When the one for the chosen code is off, only a one-line note is written and no
            ' coefficients follow.
            If Not SSM1_Si_ec Then
                ' When the switch is off, this note is the only seismic line, and the method goes
                ' straight on to the closing empty line.
                par = New RelEParagrafo(rl)
                par.Inserisci(vbTab & lin_txt_("L'analisi in condizioni sismiche non è stata eseguita.", "The seismic analysis was not performed.", "L'analyse sismique n'as pas été effectuée.", lc))
            Else
                par = New RelEParagrafo(rl)
                ' Everything written inside this Else appears only when SSM1_Si_ec is True,
                ' including the kh and kv lines further down.
                par.Inserisci(vbTab & lin_txt_("L'analisi è stata eseguita in condizioni sismiche; parametri scelti : ", "The seismic analysis was performed with the following parameters : ", "L'analyse sismique a été effectuée avec les données suivantes.", lc))
                ' SSm1_k_manI_ec equal to 3 is the case the report describes as kv and kh entered
                ' manually. Any other value lists the site data first.
                If SSm1_k_manI_ec <> 3 Then
                    ' An empty line separates the opening sentence from the site data list.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ", StTesto)


                    ' The location line is written only when SSM1_desloc_ec is neither Nothing nor
                    ' empty.
                    If Not String.IsNullOrEmpty(SSM1_desloc_ec) Then
                        par = New RelEParagrafo(rl)
                        ' The location text is appended as stored, with no translation, after the
                        ' translated label.
                        par.Inserisci(vbTab & lin_txt_("- località = ", "- seismic zone = ", "- zone de sismicité = ", lc) & SSM1_desloc_ec, StTesto)
                    End If
                    par = New RelEParagrafo(rl)
                    ' Underscores in the text form of the ground type print as spaces. The
                    ' topographic value on the next line is printed without that replacement.
                    par.Inserisci(vbTab & lin_txt_("- categoria di sottosuolo = ", "- ground type = ", "- classe de sol = ", lc) & SSM1_coe_ter_ec.ToString.Replace("_", " "), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("- amplificazione topografica = ", "- topographic amplification = ", "- coefficient d'amplification topographique = ", lc) & SSM1_coe_top_ec.ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    ' The unit is split in two pieces: "m/s" goes in with StTesto, then "2" goes
                    ' in the ApiceSub position to complete m/s². Both inserts must stay in the
                    ' same paragraph.
                    par.Inserisci(vbTab & "- ag = " & SSM1_ag_ec.ToString & " m/s", StTesto)
                    par.Inserisci("2", RelStileTes.RelPosTesto.ApiceSub)
                    par = New RelEParagrafo(rl)
                    ' With SSM1_avg_ec at 1.5 this line reads a tab, then "- avg = 1.5 m/s", and
                    ' then the raised 2 added by the next insert.
                    par.Inserisci(vbTab & "- avg = " & SSM1_avg_ec.ToString & " m/s", StTesto)
                    par.Inserisci("2", RelStileTes.RelPosTesto.ApiceSub)
                    par = New RelEParagrafo(rl)
                    ' The r value is printed after its label with no unit.
                    par.Inserisci(vbTab & "- r " & SSM1_r_ec.ToString, StTesto)
                Else
                    ' The manual case also writes an empty line first, so the spacing before its
                    ' note matches the site-data case.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ", StTesto)
                    par = New RelEParagrafo(rl)
                    ' This note has no vbTab and takes the place of the whole site data list. kh
                    ' and kv still follow below.
                    par.Inserisci(lin_txt_("- valori di kv e kh inseriti manualmente - ", "- kv and kh values were entered manually - ", "- les valeurs des coefficients sismiques (kh, kv) ont été definies directement - ", lc), StTesto)
                End If

                ' kh and kv are written whether they were computed or entered. With STB1_Ctr_num
                ' positive, the wall pair and a separate slope pair are written with labels that
                ' tell them apart.
                If STB1_Ctr_num <= 0 Then
                    ' A zero or negative STB1_Ctr_num gives the unlabelled pair. A positive value
                    ' takes the Else, with wall and slope labels.
                    par = New RelEParagrafo(rl)
                    ' Rounding to four decimals affects the printed text only; 0.087315 shows as
                    ' 0.0873. ToString follows the current culture for the decimal separator, not
                    ' lc.
                    par.Inserisci(vbTab & "--> kh = " & Math.Round(SSm1_kh_ec, 4).ToString, StTesto)
                    ' ToString drops trailing zeros, so a value of 0.2 rounded to four decimals
                    ' prints as "0.2", not "0.2000".
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & "--> kv = " & Math.Round(SSm1_kv_ec, 4).ToString, StTesto)
                Else
                    par = New RelEParagrafo(rl)
                    ' The wall pair prints the same SSm1_kh_ec and SSm1_kv_ec as the unlabelled
                    ' branch. Only the label is added.
                    par.Inserisci(vbTab & lin_txt_("--> kh (muro) = ", "--> kh (wall) = ", "--> kh (mur) = ", lc) & Math.Round(SSm1_kh_ec, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kv (muro) = ", "--> kv (wall) = ", "--> kv (mur) = ", lc) & Math.Round(SSm1_kv_ec, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    ' The slope pair reads the separate _sg_ variables and is rounded to four
                    ' decimals like the wall pair.
                    par.Inserisci(vbTab & lin_txt_("--> kh (pendio) = ", "--> kh (slope) = ", "--> kh (pente) = ", lc) & Math.Round(SSm1_kh_sg_ec, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kv (pendio) = ", "--> kv (slope) = ", "--> kv (pente) = ", lc) & Math.Round(SSm1_kv_sg_ec, 4).ToString, StTesto)
                End If

            End If
        Else
            ' When SSM1_Si is False, this note is the only NTC seismic line, and the closing empty
            ' line follows it directly.
            If Not SSM1_Si Then
                par = New RelEParagrafo(rl)
                par.Inserisci(vbTab & lin_txt_("L'analisi in condizioni sismiche non è stata eseguita.", "The seismic analysis was not performed.", "L'analyse sismique n'as pas été effectuée.", lc))
            Else
                par = New RelEParagrafo(rl)
                ' Same opening sentence as the EC branch. The NTC list that follows it is longer.
                par.Inserisci(vbTab & lin_txt_("L'analisi è stata eseguita in condizioni sismiche; parametri scelti : ", "The seismic analysis was performed with the following parameters : ", "L'analyse sismique a été effectuée avec les données suivantes.", lc))
                ' In the NTC site data, location, service life, importance class, SLU and SLE
                ' lines each appear only when their text is neither Nothing nor empty. Ground
                ' type, topographic category, ag, Fo and the beta values are always written.
                If SSm1_k_manI <> 3 Then
                    ' Site data are listed only when SSm1_k_manI is not 3, the same test the EC
                    ' branch makes on SSm1_k_manI_ec.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ", StTesto)
                    If Not String.IsNullOrEmpty(SSM1_desloc) Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- località = ", "- seismic zone = ", "- zone de sismicité = ", lc) & SSM1_desloc, StTesto)
                    End If
                    ' The service life text is printed as stored, after the translated label.
                    If Not String.IsNullOrEmpty(SSM1_desvno) Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- vita nominale = ", "- service life = ", "- durée de vie nominale = ", lc) & SSM1_desvno, StTesto)
                    End If
                    If Not String.IsNullOrEmpty(SSM1_descus) Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- classe d'uso = ", "- importance class = ", "- catégorie d'importance = ", lc) & SSM1_descus, StTesto)
                    End If
                    ' With lc, the labels switch between SLU/SLE, ULS/SLS and ELU/ELS. The values
                    ' after them are not translated.
                    If Not String.IsNullOrEmpty(SSM1_desslu) Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- SLU = ", "- ULS = ", "- ELU = ", lc) & SSM1_desslu, StTesto)
                    End If
                    If Not String.IsNullOrEmpty(SSM1_dessle) Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & lin_txt_("- SLE = ", "- SLS = ", "- ELS = ", lc) & SSM1_dessle, StTesto)
                    End If
                    par = New RelEParagrafo(rl)
                    ' Underscores in the text forms of both categories print as spaces.
                    par.Inserisci(vbTab & lin_txt_("- categoria di sottosuolo = ", "- ground type = ", "- classe de sol = ", lc) & SSM1_CatSott.ToString.Replace("_", " "), StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("- categoria topografica = ", "- topographic amplification = ", "- coefficient d'amplification topographique = ", lc) & SSM1_CatTopo.ToString.Replace("_", " "), StTesto)
                    par = New RelEParagrafo(rl)
                    ' ag and Fo are listed for SLV, then for SLD; each ag carries the split m/s²
                    ' unit.
                    par.Inserisci(vbTab & "- ag (SLV) = " & SSM1_agv.ToString & " m/s", StTesto)
                    par.Inserisci("2", RelStileTes.RelPosTesto.ApiceSub)
                    par = New RelEParagrafo(rl)
                    ' Fo is printed with no unit.
                    par.Inserisci(vbTab & "- Fo (SLV) = " & SSM1_Fov.ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    ' The SLD values follow the SLV ones, in the same ag-then-Fo order.
                    par.Inserisci(vbTab & "- ag (SLD) = " & SSM1_agd.ToString & " m/s", StTesto)
                    par.Inserisci("2", RelStileTes.RelPosTesto.ApiceSub)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & "- Fo (SLD) = " & SSM1_Fod.ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    ' The beta lines use no lin_txt_ call, so their labels are the same in every
                    ' language.
                    par.Inserisci(vbTab & "- beta m (SLV)= " & SSm1_bmv.ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & "- beta m (SLD)= " & SSm1_bmd.ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    ' beta r is listed for SLV only, with no SLD line.
                    par.Inserisci(vbTab & "- beta r (SLV)= " & SSm1_brv.ToString, StTesto)
                    ' The beta s values appear only when STB1_Ctr_num is positive, the same test
                    ' that adds the slope coefficients below.
                    If STB1_Ctr_num > 0 Then
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & "- beta s (SLV)= " & SSm1_bsv.ToString, StTesto)
                        par = New RelEParagrafo(rl)
                        par.Inserisci(vbTab & "- beta s (SLD)= " & SSm1_bsd.ToString, StTesto)
                    End If
                Else
                    ' The manual NTC case writes the empty line and the note, then continues to
                    ' the kh and kv lines below, like the site-data case.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(" ", StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- valori di kv e kh inseriti manualmente - ", "- kv and kh values were entered manually - ", "- les valeurs des coefficients sismiques (kh, kv) ont été definies directement - ", lc), StTesto)

                End If
                ' NTC always writes the wall coefficients for SLV and SLD and the overturning SLV
                ' pair, whether they were computed or entered manually. Each is rounded to four
                ' decimals for display.
                par = New RelEParagrafo(rl)
                ' With SSm1_khv at 0.12346, the line shows 0.1235 after Math.Round to four
                ' decimals.
                par.Inserisci(vbTab & lin_txt_("--> kh (muro,SLV) = ", "--> kh (wall,SLV) = ", "--> kh (mur,SLV) = ", lc) & Math.Round(SSm1_khv, 4).ToString, StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(vbTab & lin_txt_("--> kv (muro,SLV) = ", "--> kv (wall,SLV) = ", "--> kv (mur,SLV) = ", lc) & Math.Round(SSm1_kvv, 4).ToString, StTesto)
                par = New RelEParagrafo(rl)
                ' The SLD wall pair uses the same format as the SLV pair.
                par.Inserisci(vbTab & lin_txt_("--> kh (muro,SLD) = ", "--> kh (wall,SLD) = ", "--> kh (mur,SLD) = ", lc) & Math.Round(SSm1_khd, 4).ToString, StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(vbTab & lin_txt_("--> kv (muro,SLD) = ", "--> kv (wall,SLD) = ", "--> kv (mur,SLD) = ", lc) & Math.Round(SSm1_kvd, 4).ToString, StTesto)
                par = New RelEParagrafo(rl)
                ' The overturning pair reads the _ri variables, and only an SLV pair exists for
                ' it.
                par.Inserisci(vbTab & lin_txt_("--> kh (ribaltamento,SLV) = ", "--> kh (overturning,SLV) = ", "--> kh (renversement,SLV) = ", lc) & Math.Round(SSm1_khv_ri, 4).ToString, StTesto)
                par = New RelEParagrafo(rl)
                par.Inserisci(vbTab & lin_txt_("--> kv (ribaltamento,SLV) = ", "--> kv (overturning,SLV) = ", "--> kv (renversement,SLV) = ", lc) & Math.Round(SSm1_kvv_ri, 4).ToString, StTesto)

                ' Slope coefficients for SLV and SLD appear only when STB1_Ctr_num is positive.
                If STB1_Ctr_num > 0 Then
                    ' The slope pairs read the _sg variables, SLV before SLD, in the same order as
                    ' the wall pairs.
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kh (pendio,SLV) = ", "--> kh (slope,SLV) = ", "--> kh (pente,SLV) = ", lc) & Math.Round(SSm1_khv_sg, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kv (pendio,SLV) = ", "--> kv (slope,SLV) = ", "--> kv (pente,SLV) = ", lc) & Math.Round(SSm1_kvv_sg, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kh (pendio,SLD) = ", "--> kh (slope,SLD) = ", "--> kh (pente,SLD) = ", lc) & Math.Round(SSm1_khd_sg, 4).ToString, StTesto)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(vbTab & lin_txt_("--> kv (pendio,SLD) = ", "--> kv (slope,SLD) = ", "--> kv (pente,SLD) = ", lc) & Math.Round(SSm1_kvd_sg, 4).ToString, StTesto)
                End If
            End If
        End If

        ' Closing empty line after the seismic block.
        par = New RelEParagrafo(rl)
        par.Inserisci(" ")

    End Sub


End Module
