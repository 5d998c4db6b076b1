Imports MideVan

Partial Module Relazione


    ''' <summary>
    ''' Writes the structural-verification chapter into rl in the language lc, with every unit
    ''' symbol and number formatted through con. Sections come in a fixed order: earth pressures per
    ''' case (optional), internal-force and stress tables per case, displacements (optional),
    ''' tiebacks, then piles. One instability test in the first section can end the whole Sub early.
    ''' </summary>
    Public Sub Cap_VerStr(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)

        Dim OpDis As New OpzioniDisegno

        ' PercorsoImm holds the path of the chart being built at that moment. Every
        ' GetTempFileName call overwrites it, so each chart routine and its RelEImmagine must both
        ' run before the next chart asks for a new path. Otherwise the image object would read the
        ' file meant for a different chart.
        Dim PercorsoImm As String
        ' Img is reused for every chart in the chapter. Its two DidInserisci calls must come right
        ' after their own constructor. After the next New RelEImmagine, the same calls would
        ' caption the next chart instead.
        Dim Img As RelEImmagine
        ' Par always refers to the paragraph of rl created most recently. Each Inserisci on it
        ' adds one more run of text to that paragraph. A New RelEParagrafo(rl) is therefore what
        ' starts a new line in the report, and several Inserisci calls in a row build a single
        ' line out of mixed styles and formatted values.
        Dim Par As RelEParagrafo

        ' Every table is built in three layers: a RelETabella on rl, one RelTabRiga per row on
        ' tabe, and one RelTabCella per cell on trig. A cell takes its column from the order in
        ' which it is created in its row. Every row therefore has to create its cells in the same
        ' order as the header rows, or values slide under the wrong labels.
        Dim tabe As RelETabella
        ' cell is reassigned for every new cell. IntervalloColonne and the Stile settings act on
        ' whichever cell was created last. Each property change must therefore sit between its own
        ' New RelTabCella and the next one.
        Dim cell As RelTabCella
        ' ttit receives every heading of the chapter: level 2 for the chapter title, 3 for each
        ' section title and 4 for each per-case title. It is only ever assigned in this Sub and
        ' never read. The heading reaches the report through the rl passed to the constructor.
        Dim ttit As RelETitolo
        ' trig points at the current row. New cells go into whichever row was last assigned to
        ' trig, so the order of the New RelTabRiga calls is the row order of the table.
        Dim trig As RelTabRiga

        ' StileN is the small 8-point text used for units, captions and verdicts. StileGCadFs is
        ' the same size in red and marks failure verdicts.
        Dim StileN As New RelStileTes
        StileN.CarAltezza = 8

        Dim StileGCadFs As New RelStileTes
        StileGCadFs.CarAltezza = 8
        StileGCadFs.CarColore = System.Drawing.Color.Red
        ' StileG has no settings of its own and is used for plain data cells.
        Dim StileG As New RelStileTes
        ' Bold style for table titles and for the pile-head header cells. A single instance is
        ' shared by every table in the chapter.
        Dim StileGrassetto As New RelStileTes
        StileGrassetto.Grassetto = True
        ' Green and red mark factors of 1 and above versus below 1 inside table cells.
        Dim StileVerde As New RelStileTes
        StileVerde.CarColore = System.Drawing.Color.Green
        Dim StileRosso As New RelStileTes
        StileRosso.CarColore = System.Drawing.Color.Red

        ' Separate instances with the same settings, used in paragraph text rather than table
        ' cells.
        Dim StileVerdeB0 As New RelStileTes
        StileVerdeB0.CarColore = System.Drawing.Color.Green
        Dim StileRossoB0 As New RelStileTes
        StileRossoB0.CarColore = System.Drawing.Color.Red
        Dim StileGrassettoB0 As New RelStileTes
        StileGrassettoB0.Grassetto = True

        Dim up As UMis.OpzTesto

        ' One text-options value, up, is shared by the whole chapter. Its OpzioniSimbolo part
        ' formats header units and its OpzioniNumero part formats data cells.
        up = UMis.OpzTesto.Predefinito


        'titolo
        ttit = New RelETitolo(lin_txt_("- Verifiche Strutturali", "- Wall structural analysis", "- Justification de la Résistance structurelle", lc), 2, rl)

        ' A paragraph holding a single space is how vertical spacing is made throughout this
        ' chapter.
        Par = New RelEParagrafo(rl)
        Par.Inserisci(" ")

        ' CAS_cz is the 0-based load-case index. Every per-case loop in the chapter reuses it,
        ' from the earth pressures to the piles, and it is always the last index of the per-case
        ' result arrays. Headings and captions show it as CAS_cz + 1, so index 2 appears as case
        ' 3.
        Dim CAS_cz As Integer

        ' The earth-pressure section is optional. It is also the only place where the instability
        ' test can end the Sub.
        If rel_cb_22_1 Then

            ' Level-3 section heading. Each load case below gets a level-4 heading under it.
            ttit = New RelETitolo(lin_txt_("- Diagrammi delle Spinte e Pressioni", "- Charts of backfill forces and pressures", "- Graphiques des poussées des terres", lc), 3, rl)

            ' Every per-case loop in this chapter runs from 0 to CAS1_num - 1. With CAS1_num equal
            ' to 0 the body never runs and only the section heading is written, so the instability
            ' test further down can never fire.
            For CAS_cz = 0 To CAS1_num - 1

                ' Case headings use a 1-based number followed by name, type and description.
                ' Example: index 0 gives "- Case 1 ( name [ type ] - desc )". The same string is
                ' rebuilt in every caption.
                ttit = New RelETitolo(lin_txt_("- Caso ", "- Case ", "- Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", 4, rl)

                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                ' A negative RIS_ER_fs marks the case as unstable. The case heading and its spacer
                ' are already written when this fires, so the warning appears under that heading
                ' and nothing else follows it.
                If RIS_ER_fs(CAS_cz) < 0 Then

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci("Muro Instabile!!!")

                    ' Leaving here ends the whole chapter, not just this case. Later load cases,
                    ' the internal-force tables, displacements, tiebacks and piles are all skipped
                    ' once any case has a negative RIS_ER_fs. The test runs only inside the
                    ' rel_cb_22_1 section, so with that option off an unstable case does not stop
                    ' the chapter.
                    Exit Sub

                End If

                '1ª linea
                tabe = New RelETabella(rl)
                ' Title row. Its spans must add up to the column count of the data rows: 3 for the
                ' stem, plus 1 bullet and 2 footing columns without piles, plus 1 more with
                ' seepage. Example: no piles and seepage on gives 3 + 1 + 2 + 1 = 7 cells' worth
                ' of width, matching the spacer span of 7 set further down.
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Elevazione", "Stem", "Voile", lc), StileGrassetto)
                ' Spans the three stem columns (level, pressure, force) that every data row starts
                ' with.
                cell.IntervalloColonne = 3
                ' StileCrea is called before any cell.Stile property is set. Every styled cell in
                ' this chapter keeps that order: the border, fill and alignment settings are made
                ' only after the cell's style exists.
                cell.StileCrea()
                cell.Stile.RigaInf = False
                ' The LightGray fill marks every title, label and unit cell. Data cells never set
                ' SfoColore, which is what sets the header block apart from the values.
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Without piles the footing block adds the bullet separator, level and pressure,
                ' plus seepage pressure when TRF1_fld_si is set. Every row of this table tests the
                ' same two flags in the same order, which keeps the grid rectangular.
                If ESG1_pali_si = False Then
                    ' The bullet cell separates the stem block from the footing block and carries
                    ' no data. Every row of the table has one in the same place, so the footing
                    ' columns stay aligned under their title.
                    cell = New RelTabCella(trig)
                    cell.Inserisci("•")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Fondazione", "Footing", "Semelle", lc), StileGrassetto)
                    ' Spans footing level and pressure. The seepage column, when present, gets its
                    ' own blank title cell right after, so the title row has as many columns as
                    ' the data rows.
                    cell.IntervalloColonne = 2
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    ' Blank cell over the seepage column. Leaving it out would make the title row
                    ' one column short when TRF1_fld_si is set.
                    If TRF1_fld_si Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci("")
                        cell.StileCrea()
                        cell.Stile.RigaInf = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If
                End If

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' Second header row, holding the column labels. It repeats the first row's nesting
                ' of ESG1_pali_si and TRF1_fld_si, with one label per data column.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Pressioni", "Pressure", "Pression", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Forze", "Force", "Effort", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' The footing labels sit under the 'Footing' span of the title row: bullet, level,
                ' pressure and, with seepage, the seepage label. That is one cell each for the
                ' bullet, the span of 2 and the blank seepage title cell.
                If ESG1_pali_si = False Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci("•")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Pressioni", "Pressure", "Pression", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    If TRF1_fld_si Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Sottopressioni", "water seep. press.", "sous-pression hydrostatique", lc))
                        cell.StileCrea()
                        cell.Stile.RigaInf = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If
                End If

                '3ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                ' Header units come from con with OpzioniSimbolo, and the data cells below use the
                ' same Tipologia with OpzioniNumero. That keeps each column's unit and its numbers
                ' on one convention. Changing the Tipologia of a data cell needs the matching
                ' change in its header cell.
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Unit row for the footing block: a bullet, then the level and pressure units,
                ' plus a second pressure unit for seepage. The seepage unit uses Pressione, the
                ' same type the seepage values in the data rows pass to con.
                If ESG1_pali_si = False Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    If TRF1_fld_si Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                        cell.StileCrea()
                        cell.Stile.RigaSup = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If

                End If

                '4+ linee
                Dim Nrighe As Integer

                ' Stem and footing columns sit side by side in one table, so the row count is the
                ' larger of the two station counts, and the shorter side is padded with empty
                ' cells. Example: 12 stem levels and 7 footing stations give 12 rows, with the
                ' footing cells of the last 5 left blank.
                Nrighe = Math.Max(ris_Z_num, RIS_num_fnd)

                ' With piles no footing columns are created at all, so only the stem levels set
                ' the row count.
                If ESG1_pali_si Then
                    'pali
                    Nrighe = ris_Z_num
                End If

                ' Rows run from station 0 to Nrighe - 1 and include both ends. The verification
                ' tables further down skip the first and last station. Example: ris_Z_num 12 and
                ' RIS_num_fnd 7 without piles give rg_cz 0 to 11. Rows 0 to 6 fill both blocks,
                ' and rows 7 to 11 fill only the stem.
                For rg_cz = 0 To Nrighe - 1

                    ' Each pass creates one row. The stem block always adds three cells. Without
                    ' piles the footing block adds the bullet plus two or three cells, so every
                    ' row has the header's width.
                    trig = New RelTabRiga(tabe)

                    ' ris_Z_num - 1 is the last valid stem index. Rows past it get blank stem
                    ' cells, which happens only when the footing has more stations.
                    If rg_cz <= ris_Z_num - 1 Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(ris_Z(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' ris_P_H and ris_FT_H are indexed by station and case, while ris_Z is
                        ' indexed by station only. The levels are therefore the same for every
                        ' case, and only the pressures and forces change from one case table to
                        ' the next.
                        cell.Inserisci(ris_P_H(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(ris_FT_H(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)
                    Else
                        ' Three empty cells stand in for level, pressure and force, so the footing
                        ' values that follow stay under their own headers.
                        cell = New RelTabCella(trig)
                        cell.Inserisci("", StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci("", StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci("", StileG)

                    End If

                    ' The footing cells are appended to the same row as the stem cells. A stem
                    ' value and a footing value in one row share only the row index, not a level.
                    ' Each block carries its own level column for that reason.
                    If ESG1_pali_si = False Then

                        cell = New RelTabCella(trig)
                        cell.Inserisci("•", StileG)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                        ' Footing data exist only for indices up to RIS_num_fnd - 1. Past that the
                        ' same number of empty cells is added, so every row has the same cell
                        ' count.
                        If rg_cz <= RIS_num_fnd - 1 Then
                            cell = New RelTabCella(trig)
                            ' Footing stations have their own coordinates in RIS_quo_fnd. They are
                            ' written with the same Quote convention as the stem level column, so
                            ' both level columns use one unit.
                            cell.Inserisci(RIS_quo_fnd(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                            cell = New RelTabCella(trig)
                            ' RIS_sol_fnd_Pre holds the contact pressure per footing station and
                            ' case. It appears under the footing 'Pressure' label and uses the
                            ' Pressione unit of the header.
                            cell.Inserisci(RIS_sol_fnd_Pre(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                            ' The seepage cell is created before the zero test. Whichever branch
                            ' runs, the row gains exactly one seepage cell, as the header expects.
                            If TRF1_fld_si Then
                                cell = New RelTabCella(trig)
                                ' With a zero FEM_temp_coefFilt the seepage cell shows the literal
                                ' text "0", and RIS_sol_fnd_SottPre is not read for this row.
                                If FEM_temp_coefFilt = 0 Then
                                    cell.Inserisci("0", StileG)
                                Else
                                    cell.Inserisci(RIS_sol_fnd_SottPre(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)
                                End If
                            End If
                        Else
                            cell = New RelTabCella(trig)
                            cell.Inserisci("", StileG)

                            cell = New RelTabCella(trig)
                            cell.Inserisci("", StileG)

                            ' Both branches add an empty cell. What matters is that one cell
                            ' exists whenever the seepage column is shown, so the padded rows
                            ' match the header.
                            If TRF1_fld_si Then
                                cell = New RelTabCella(trig)
                                If FEM_temp_coefFilt = 0 Then
                                    cell.Inserisci("", StileG)
                                Else
                                    cell.Inserisci("", StileG)
                                End If
                            End If
                        End If

                    End If

                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                ' The span equals the full column count: 3 stem columns, plus the bullet and 2
                ' footing columns, plus 1 for seepage, giving 6 or 7. With piles it is 3. The
                ' caption row below repeats the same choice, and both must match the data rows.
                cell = New RelTabCella(trig)
                If ESG1_pali_si = False Then
                    If TRF1_fld_si Then
                        cell.IntervalloColonne = 7
                    Else
                        cell.IntervalloColonne = 6
                    End If
                Else
                    cell.IntervalloColonne = 3
                End If

                cell.StileCrea()
                ' The spacer keeps only its top border, which closes the table under the last data
                ' row. With the other three lines removed it prints as blank space before the
                ' caption.
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                ' Caption row. It uses the same span as the spacer above, and only the top border
                ' is drawn.
                cell = New RelTabCella(trig)
                If ESG1_pali_si = False Then
                    If TRF1_fld_si Then
                        cell.IntervalloColonne = 7
                    Else
                        cell.IntervalloColonne = 6
                    End If
                Else
                    cell.IntervalloColonne = 3
                End If

                ' The caption cell gets the same border settings as the spacer. Its text therefore
                ' sits below the closed table without a frame of its own.
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                ' Without piles the caption names both stem and footing, because both column
                ' groups are in the table. With piles only the stem part exists.
                If ESG1_pali_si = False Then
                    cell.Inserisci(lin_txt_("Forze e Pressioni lungo il paramento verticale e fondazione, ", _
                                            "Force and pressure along the wall stem and footing, ", _
                                            "Efforts et pressions le long du voile et de la semelle, ", lc), StileN)
                    cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)
                Else
                    cell.Inserisci(lin_txt_("Forze e Pressioni lungo il paramento verticale, ", _
                                            "Force and pressure along the wall stem, ", _
                                            "Efforts et pressions le long du voile, ", lc), StileN)
                    cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)
                End If


                ' rel_cb_22_d switches the charts on. In this chapter it controls every chart
                ' except the per-pile charts in the pile section, which depend only on CAS_pr.
                If rel_cb_22_d Then
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    ' GetTempFileName creates an empty file with a unique name and returns its
                    ' path. The chart routine writes the metafile into that path before
                    ' RelEImmagine reads it. Each chart in this chapter gets its own new file.
                    PercorsoImm = System.IO.Path.GetTempFileName()
                    ' The chart for this case is drawn into PercorsoImm before RelEImmagine reads
                    ' it, which is why the file path is created first and passed to both. The
                    ' Boolean pair passed here is True, True.
                    Img_Pressioni(PercorsoImm, CAS_cz, True, True, lc)
                    ' Every chart in this chapter is sized from the same two global parameters,
                    ' g_dp.ParGlo(1).ParDouble(0) and ParDouble(1), converted to Single.
                    Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                           RelStileImm.RelDimImmagine.Schema, _
                                           CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                    ' Captions are added in two runs: the description in the default style, then
                    ' the case identification in StileN. That matches the layout of the table
                    ' captions.
                    Img.DidInserisci(lin_txt_("Forze (totali) e Pressioni lungo il fusto, ", "Overall force and pressure along the wall stem, ", "Efforts (totaux) et pressions le long du voile, ", lc))
                    Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                End If

                ' With seepage the branch can add two charts, the contact-pressure chart and the
                ' seepage chart. Without seepage only the contact-pressure chart can be added.
                If TRF1_fld_si Then

                    ' In the seepage branch the contact-pressure chart still needs a footing
                    ' without piles. The seepage chart below is drawn with or without piles.
                    If rel_cb_22_d And ESG1_pali_si = False Then

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(" ")

                        PercorsoImm = System.IO.Path.GetTempFileName()
                        ' The flag pair passed here is False, False. The branch without seepage
                        ' passes False, True for the same contact-pressure chart, and the stem
                        ' chart above uses True, True.
                        Img_Pressioni(PercorsoImm, CAS_cz, False, False, lc)
                        Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                               RelStileImm.RelDimImmagine.Schema, _
                                               CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                        Img.DidInserisci(lin_txt_("Pressioni sul terreno, ", "Contact pressure between the foundation and the soil, ", "Pressions sur le sol sous la semelle, ", lc))
                        Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                    End If

                    ' Seepage pressure chart. It needs only rel_cb_22_d and TRF1_fld_si.
                    If rel_cb_22_d Then

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(" ")

                        PercorsoImm = System.IO.Path.GetTempFileName()
                        ' Img_SottoPressioni takes only the path, the case and lc. It has no
                        ' Boolean flags, unlike Img_Pressioni.
                        Img_SottoPressioni(PercorsoImm, CAS_cz, lc)
                        Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                               RelStileImm.RelDimImmagine.Schema, _
                                               CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                        Img.DidInserisci(lin_txt_("Sottopressioni idrauliche, ", "Hydraulic upward seepage pressure, ", "Sous-pression hydrostatique, ", lc))
                        Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                    End If
                Else

                    ' Without seepage only the contact-pressure chart is added, again only for
                    ' footings without piles.
                    If rel_cb_22_d And ESG1_pali_si = False Then
                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(" ")

                        PercorsoImm = System.IO.Path.GetTempFileName()
                        Img_Pressioni(PercorsoImm, CAS_cz, False, True, lc)
                        Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                               RelStileImm.RelDimImmagine.Schema, _
                                               CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                        Img.DidInserisci(lin_txt_("Pressioni sul terreno, ", "Contact pressure between the foundation and the soil, ", "Pressions sur le sol sous la semelle, ", lc))
                        Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)
                    End If

                End If


                ' Blank spacer paragraph, followed by the heading of the wall resultants for this
                ' case.
                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                Par = New RelEParagrafo(rl)
                ' ESG1_intmod_val is printed as a length. The resultants that follow are totals
                ' over one calculation module of that width.
                Par.Inserisci(lin_txt_(" Risultante delle spinte sul muro (valori da intendersi a modulo di calcolo (", _
                                       " Overall force acting on the wall (per module (", _
                                       " Overall force acting on the wall (pour chaque module (", lc))
                ' This Inserisci receives the whole up, with both its symbol part and its number
                ' part. Table cells pass only up.OpzioniNumero and leave the unit to the header
                ' cell.
                Par.Inserisci(ESG1_intmod_val, UMisConvenzioni.Tipologia.Quote, con, up)
                Par.Inserisci(")):")

                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - attacco fusto - fondazione, forza orizzontale = ", _
                                       " - stem-footing connection level, horizontal force = ", _
                                       " - niveau de connexion voile-semelle, effort horizontale = ", lc), StileG)
                ' Resultant at the stem-footing connection. The next pair repeats the horizontal
                ' and vertical values over the total wall height.
                Par.Inserisci(RIS_FT_att_H(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)

                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - attacco fusto - fondazione, forza verticale = ", _
                                       " - stem-footing connection level, vertical force = ", _
                                       " - stem-footing connection level, vertical force = ", lc), StileG)
                ' The vertical resultant at the connection comes from RIS_FT_att_V, with the same
                ' case index as the horizontal one above.
                Par.Inserisci(RIS_FT_att_V(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)

                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - altezza totale, forza orizzontale = ", _
                                       " - total height, horizontal force = ", _
                                       " - hauteur totale, effort horizontale = ", lc), StileG)
                ' The horizontal resultant over the total height comes from RIS_FT_ppb_H. The
                ' vertical one follows from RIS_FT_ppb_V.
                Par.Inserisci(RIS_FT_ppb_H(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)

                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - altezza totale, forza verticale = ", _
                                       " - total height, vertical force = ", _
                                       " - hauteur totale, force verticale = ", lc), StileG)
                Par.Inserisci(RIS_FT_ppb_V(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)


                ' The footing resultant exists only without piles, matching the footing columns of
                ' the table above.
                If ESG1_pali_si = False Then

                    ' Blank paragraph between the wall resultants and the footing resultants.
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" Risultante delle pressioni sulla fondazione (valori da intendersi a modulo di calcolo (", _
                                           " Overall force between the footing and ground (per module (", _
                                           " Force totale entre la semelle et le sol (pour chaque module (", lc))
                    ' The module width is printed with the same convention and options as in the
                    ' wall-resultant heading above, so both headings state the same width.
                    Par.Inserisci(ESG1_intmod_val, UMisConvenzioni.Tipologia.Quote, con, up)
                    Par.Inserisci(")):")

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" - distanza dal bordo fondazione lato valle = ", _
                                           " - distance from footing's toe = ", _
                                           " - distance du bord du patin = ", lc), StileG)
                    ' Distance of the footing resultant, measured from the toe edge of the
                    ' footing, in length units.
                    Par.Inserisci(RIS_sol_fnd_daSupFnd_dist(CAS_cz), UMisConvenzioni.Tipologia.Quote, con, up, StileG)
                    ' The horizontal component of the footing resultant is listed only when
                    ' FEM_temp_fndbloc is False. The vertical component is always listed.
                    If FEM_temp_fndbloc = False Then
                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_(" - forza orizzontale = ", _
                                               " - horizontal force = ", _
                                               " - effort horizontale = ", lc), StileG)
                        Par.Inserisci(RIS_sol_fnd_daSupFnd_H(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)
                    End If
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" - forza verticale = ", _
                                           " - vertical force = ", _
                                           " - effort verticale = ", lc), StileG)
                    ' RIS_sol_fnd_daSupFnd_N, the vertical component, uses the Forza convention
                    ' with its unit taken from up.
                    Par.Inserisci(RIS_sol_fnd_daSupFnd_N(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up, StileG)

                End If

            Next

        End If

        ' This section is not controlled by any option flag. Each case still gets a heading even
        ' when it has no tables.
        ttit = New RelETitolo(lin_txt_("- Diagrammi di Sforzo Normale / Taglio / Momento", _
                                       "- Charts: Axial Force / Shear Force / Bending Moment", _
                                       "- Charts: Effort Normal / Effort Tranchant / Moment Fléchissant", lc), 3, rl)

        Par = New RelEParagrafo(rl)
        Par.Inserisci(" ")

        ' CAS_pr records whether any stem or panel table was written for the current case. It
        ' decides whether the stem chart is drawn and, together with CAS_pr_FND, whether the "no
        ' verifications" note appears. It is reset at the top of every case.
        Dim CAS_pr As Boolean

        ' Each case runs through a fixed order: stem bending, stem shear, stem stresses, panel
        ' bending, panel shear, panel stresses, stem chart, anchor paragraphs, footing bending,
        ' footing shear, footing stresses, key check, footing chart, and last the no-verification
        ' note. The three GoTo labels only jump forward inside this order and never leave the
        ' case.
        For CAS_cz = 0 To CAS1_num - 1

            CAS_pr = False

            ' The heading text is built exactly as in the earth-pressure section, so a case
            ' carries the same name in every section of the chapter.
            ttit = New RelETitolo(lin_txt_("- Caso ", "- Case ", "- Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", 4, rl)

            Par = New RelEParagrafo(rl)
            Par.Inserisci(" ")

            '------------------------------------------------------------------------------------------------------------------------
            If RisultatiPerCaso(TipoVerificaMuro.FustoPressoFlessione, CAS_cz) Then

                ' The table is written only when this check exists for the case. Setting CAS_pr
                ' here is what later allows the stem chart.
                CAS_pr = True

                ' Spacer before the table. Each table and chart in this chapter is preceded by a
                ' one-space paragraph.
                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                ' Every check and every case gets a new RelETabella. tabe is overwritten each
                ' time, so a table must be finished, spacer and caption included, before the next
                ' New RelETabella.
                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                ' Title row: one bold, shaded cell spanning all nine columns.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Elevazione, presso-flessione", _
                                        "Stem, bending+compression", _
                                        "Voile, moment fléchissant+effort normal", lc), StileGrassetto)
                ' Nine columns: level, N, V, M, bullet, two resistance columns, FS and the
                ' verdict. The spacer and caption rows at the end use 9 as well.
                cell.IntervalloColonne = 9
                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' Label row. Each label cell drops its bottom border and is shaded like the title.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Normale", "Axial force", "Effort normal", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' The bullet column separates the acting values (level, N, V, M) from the
                ' resisting values, the factor and the verdict.
                cell = New RelTabCella(trig)
                cell.Inserisci("•")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cell = New RelTabCella(trig)
                ' For the two masonry-type walls the two resistance columns show stresses in
                ' Pressione units instead of positive and negative resisting moments. The header
                ' text, the unit row and the data cells in the loop all switch on the same
                ' ESG1_tipo test.
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    cell.Inserisci(lin_txt_("Tens. Min•Max", "Min•Max stress", "Contrainte Min•Max", lc))
                    cell.Inserisci(" (")
                    ' The subscript is added as a separate run after the translated text, so it
                    ' stays the same in every language.
                    cell.Inserisci("s", RelStileTes.RelCarTipo.Pedice)
                    cell.Inserisci(")")
                Else
                    ' Other wall types show the positive resisting moment in this column and the
                    ' negative one in the next. The masonry branch puts two stresses in one cell
                    ' instead.
                    cell.Inserisci(lin_txt_("Mom.Res.POS", "Ben.Res.POS", "Mom.Flé.POS", lc))
                End If
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    cell.Inserisci(lin_txt_("Tens.Res.(fd)", "Allow.Str.(fd)", "Contrainte admissible (fd)", lc))
                Else
                    cell.Inserisci(lin_txt_("Mom.Res.NEG", "Ben.Res.NEG", "Mom.Flé.NÉG", lc))
                End If
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' FS column for the safety factor. The next column holds the verdict text.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Verdict column. Its label is just ' - '. The data rows put a 'Verificato' or
                ' 'Non Verificato' text here, in the language chosen by lc.
                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '3ª linea
                trig = New RelTabRiga(tabe)
                ' Unit row. Every unit comes from con through up.OpzioniSimbolo, one cell per
                ' column, in the same order as the labels above.
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                ' Both resistance unit cells switch between Pressione and Momento on the same
                ' ESG1_tipo test as their labels above and their data below. Changing one of the
                ' three places alone would mislabel the column.
                cell = New RelTabCella(trig)
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                Else
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                End If
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                    cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                Else
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                End If
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' The factor has no physical unit, so its unit cell shows the pass threshold
                ' instead.
                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Only interior stations, from index 1 to RIS_num_elv - 2, are listed. With fewer
                ' than three stations the loop never runs, and the table holds only its header
                ' rows and caption.
                For rg_cz = 1 To RIS_num_elv - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    trig = New RelTabRiga(tabe)

                    ' Verification tables read the stem levels from RIS_quo_elv over RIS_num_elv
                    ' stations. They do not use the ris_Z and ris_Z_num pair of the earth-pressure
                    ' table.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' RIS_sol_elv_Nor, RIS_sol_elv_Tag and RIS_sol_elv_Mom hold axial force, shear
                    ' and moment per station and case. The same three arrays fill the first
                    ' columns of the stem shear table below, so both tables show identical
                    ' actions.
                    cell.Inserisci(RIS_sol_elv_Nor(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_elv_Tag(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_elv_Mom(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    ' Data-row bullet under the header bullet. It is left-aligned like the bullets
                    ' in the header rows.
                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileG)
                    cell.StileCrea()
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    ' For masonry walls this one cell holds two values joined by a bullet,
                    ' TensAccMax and then TensClsMax, which fits the 'Min•Max' label. Only the
                    ' first of the two can turn red.
                    If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        ' For masonry walls a first stress value at or below zero is printed in
                        ' red. The same test, over the same interior stations, decides the note
                        ' under the caption.
                        If RIS_sol_elv_TensAccMax(rg_cz, CAS_cz) <= 0 Then
                            cell.Inserisci(RIS_sol_elv_TensAccMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileRosso)
                        Else
                            cell.Inserisci(RIS_sol_elv_TensAccMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)
                        End If
                        cell.Inserisci(" • ")
                        cell.Inserisci(RIS_sol_elv_TensClsMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)
                    Else
                        ' For other wall types each cell holds one value: the positive resisting
                        ' moment here and the negative one in the next cell.
                        cell.Inserisci(RIS_sol_elv_SMomResPos(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)
                    End If

                    cell = New RelTabCella(trig)
                    If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                        ' For masonry walls the second resistance column reads
                        ' RIS_sol_elv_SMomResPos and formats it as Pressione. This matches the
                        ' 'Tens.Res.(fd)' label and its Pressione unit cell. Other wall types show
                        ' RIS_sol_elv_SMomResNeg as a moment.
                        cell.Inserisci(RIS_sol_elv_SMomResPos(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)
                    Else
                        cell.Inserisci(RIS_sol_elv_SMomResNeg(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)
                    End If

                    ' The factor cell is created before the branch and filled inside it. Each
                    ' branch then creates the verdict cell itself, so no branch may skip that
                    ' second New RelTabCella.
                    cell = New RelTabCella(trig)
                    ' Each of the four branches adds exactly two cells, the factor and the
                    ' verdict, so every data row keeps the nine columns of the header. Factors
                    ' above 100 or below -100 are written as text rather than as a number. Any new
                    ' branch must also add two cells.
                    If RIS_sol_elv_S_Mom_fs(rg_cz, CAS_cz) > 100 Then
                        cell.Inserisci("> 100", StileVerde)

                        cell = New RelTabCella(trig)
                        ' Pass verdicts use StileN, the small text in the default colour. Only
                        ' failure verdicts use the red StileGCadFs, so a failing row stands out in
                        ' both its factor and its verdict.
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    ElseIf RIS_sol_elv_S_Mom_fs(rg_cz, CAS_cz) < -100 Then
                        cell.Inserisci("< 100", StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    ElseIf RIS_sol_elv_S_Mom_fs(rg_cz, CAS_cz) >= 1 Then

                        ' The test above uses the unrounded factor, while the cell shows it
                        ' rounded to two decimals. So 0.996 prints as "1" in red with a failure
                        ' verdict, and 1.004 prints as "1" in green. ToString without a format
                        ' follows the machine's culture, so the decimal separator does not follow
                        ' lc.
                        cell.Inserisci(Math.Round(RIS_sol_elv_S_Mom_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    Else
                        ' Every factor from -100 up to just below 1 ends up here, zero and
                        ' negative factors included, and is printed in red with a failure verdict.
                        ' Example: -3.2 shows as -3.2 in red. -100 itself also falls here, because
                        ' the branch above needs a value strictly below -100.
                        cell.Inserisci(Math.Round(RIS_sol_elv_S_Mom_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    End If
                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                ' The spacer spans the same nine columns as the title row.
                cell.IntervalloColonne = 9
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 9
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' The caption holds the description and then the case identification in one cell,
                ' both in StileN.
                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il paramento verticale, ", _
                                        "Axial force, Shear force and Bending moment along the wall stem, ", _
                                        "Effort normal, effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                ' The compression note is added only for the two masonry types. For other types
                ' the caption ends with the case text.
                If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then

                    ' CAP_par becomes True at the first interior station whose TensAccMax is zero
                    ' or below. One such station is enough to print the partialised-section note,
                    ' so the scan stops there.
                    Dim CAP_par As Boolean = False

                    ' Same interior range as the table loop above, so the note reflects exactly
                    ' the stations that were listed.
                    For rg_cz = 1 To RIS_num_elv - 2

                        'escludo i 2 estremi perchè è identico a piani diversi
                        If RIS_sol_elv_TensAccMax(rg_cz, CAS_cz) <= 0 Then

                            CAP_par = True

                            Exit For

                        End If
                    Next

                    ' ACapo starts a new line inside the caption cell, so the section note sits
                    ' under the caption text.
                    cell.ACapo()
                    ' With part of the section in tension the note is printed in red. A fully
                    ' compressed section gets the note in the small default style.
                    If CAP_par Then
                        cell.Inserisci(lin_txt_("La sezione del muro è parzializzata in pressoflessione.", _
                                                "Some part of the cross section is put in tension.", _
                                                "L'axe neutre est dans la section.", lc), StileGCadFs)
                    Else
                        cell.Inserisci(lin_txt_("La sezione del muro è ovunque interamente compressa.", _
                                                "The cross section is completely compressed.", _
                                                "La section est complètement comprimée.", lc), StileN)
                    End If
                End If

            End If


            '------------------------------------------------------------------------------------------------------------------------
            If RisultatiPerCaso(TipoVerificaMuro.FustoTaglio, CAS_cz) Then

                ' The shear table also enables the stem chart. No skip test comes before it, so
                ' CAS_pr is set whenever the shear check exists for the case.
                CAS_pr = True

                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                ' Title row. Its span depends on the stirrup flags tested just below. The label
                ' row, unit row, data rows, spacer and caption all follow the same flags.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Elevazione, taglio", _
                                        "Stem, shear", _
                                        "Voile, tranchant", lc), StileGrassetto)
                ' The column count depends on two flags: 8 base columns, plus the two stirrup
                ' resistances with fe_stf_si, plus Vrdi with fe_stf_intcls_si. That gives 8, 10 or
                ' 11. fe_stf_intcls_si has no effect unless fe_stf_si is set. The spacer and
                ' caption rows repeat the same nesting.
                If fe_stf_si Then
                    If fe_stf_intcls_si Then
                        cell.IntervalloColonne = 11
                    Else
                        cell.IntervalloColonne = 10
                    End If
                Else
                    cell.IntervalloColonne = 8
                End If
                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Normale", "Axial force", "Effort normal", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Bullet column, as in the bending table, between the acting values and the
                ' resistances.
                cell = New RelTabCella(trig)
                cell.Inserisci("•")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                ' Stirrup resistance labels: two columns with fe_stf_si, plus Vrdi when
                ' fe_stf_intcls_si is also set. The unit row and the data rows repeat this test.
                If fe_stf_si Then

                    cell = New RelTabCella(trig)
                    ' With NormativaUsata.EC the column labels use Eurocode names. Any other
                    ' standard gets Vrcd and Vrsd. Only the label changes, and the data come from
                    ' the same arrays.
                    If NOR_nor = NormativaUsata.EC Then
                        cell.Inserisci("Vrd,max")
                    Else
                        cell.Inserisci("Vrcd")
                    End If
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    If NOR_nor = NormativaUsata.EC Then
                        cell.Inserisci("Vrd,s")
                    Else
                        cell.Inserisci("Vrsd")
                    End If
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    ' The Vrdi column exists only with both flags. The unit row and the data rows
                    ' test the same pair.
                    If fe_stf_intcls_si Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci("Vrdi")
                        cell.StileCrea()
                        cell.Stile.RigaInf = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If

                End If

                ' 'Tag.Res.' column. With both stirrup flags the value shown here is the smaller
                ' of two resistances, as described at the data rows.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tag.Res.", "She.Res.", "Tra.Rés.", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                '3ª linea
                trig = New RelTabRiga(tabe)
                ' The unit row keeps the label order: level, the three action units, bullet, the
                ' optional stirrup units, resistance, threshold and verdict.
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                ' One Forza unit per stirrup column, under the same flags as the labels.
                If fe_stf_si Then

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    If fe_stf_intcls_si Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                        cell.StileCrea()
                        cell.Stile.RigaSup = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray

                    End If

                End If

                ' Unit of the 'Tag.Res.' column, always present whatever the stirrup flags.
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                For rg_cz = 1 To RIS_num_elv - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    trig = New RelTabRiga(tabe)
                    ' Level, N, V and M come from the same arrays as in the bending table, so the
                    ' two tables agree row by row.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_elv_Nor(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_elv_Tag(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_elv_Mom(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileG)
                    cell.StileCrea()
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    ' Stirrup values are written only where their header cells exist.
                    ' RIS_sol_elv_STagVrcd and RIS_sol_elv_STagVrsd fill the columns labelled
                    ' Vrcd/Vrd,max and Vrsd/Vrd,s, and RIS_sol_elv_STagInVrdi fills Vrdi.
                    If fe_stf_si Then

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_elv_STagVrcd(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_elv_STagVrsd(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        If fe_stf_intcls_si Then
                            cell = New RelTabCella(trig)
                            cell.Inserisci(RIS_sol_elv_STagInVrdi(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)
                        End If

                    End If

                    cell = New RelTabCella(trig)
                    ' sttr_val is assigned and read only in the interface branch. The other branch
                    ' prints RIS_sol_elv_STagRes directly.
                    Dim sttr_val As Double
                    ' With the interface check active, the shown resistance is the smaller of the
                    ' section resistance and Vrdi. Example: STagRes 140 and Vrdi 95 show 95.
                    If fe_stf_si AndAlso fe_stf_intcls_si Then
                        sttr_val = Math.Min(RIS_sol_elv_STagRes(rg_cz, CAS_cz), RIS_sol_elv_STagInVrdi(rg_cz, CAS_cz))
                        cell.Inserisci(sttr_val, UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)
                    Else
                        cell.Inserisci(RIS_sol_elv_STagRes(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)
                    End If

                    ' Declared inside the row loop and assigned before any use. No value carries
                    ' over from one station to the next.
                    Dim s_tag_fs_val As Double

                    cell = New RelTabCella(trig)
                    s_tag_fs_val = RIS_sol_elv_S_Tag_fs(rg_cz, CAS_cz)

                    ' The factor follows the same rule and the smaller one governs. Example: 1.6
                    ' for the section and 0.8 for the interface give 0.8, shown in red with a
                    ' failure verdict.
                    If fe_stf_si AndAlso fe_stf_intcls_si Then
                        s_tag_fs_val = Math.Min(s_tag_fs_val, RIS_sol_elv_S_TagIn_fs(rg_cz, CAS_cz))
                    End If

                    ' Same four-way display as the bending table: beyond ±100 a text marker is
                    ' shown, from 1 upward green, below 1 red. Each branch adds the factor cell
                    ' and the verdict cell.
                    If s_tag_fs_val > 100 Then
                        cell.Inserisci("> 100", StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    ElseIf s_tag_fs_val < -100 Then
                        cell.Inserisci("< 100", StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    ElseIf s_tag_fs_val >= 1 Then

                        cell.Inserisci(Math.Round(s_tag_fs_val, 2).ToString, StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    Else
                        cell.Inserisci(Math.Round(s_tag_fs_val, 2).ToString, StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    End If
                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                ' The spacer span follows the same stirrup nesting as the title row: 11, 10 or 8.
                cell = New RelTabCella(trig)
                If fe_stf_si Then
                    If fe_stf_intcls_si Then
                        cell.IntervalloColonne = 11
                    Else
                        cell.IntervalloColonne = 10
                    End If
                Else
                    cell.IntervalloColonne = 8
                End If
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                If fe_stf_si Then
                    If fe_stf_intcls_si Then
                        cell.IntervalloColonne = 11
                    Else
                        cell.IntervalloColonne = 10
                    End If
                Else
                    cell.IntervalloColonne = 8
                End If
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' The shear table reuses the caption text of the bending table, including the case
                ' identification.
                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il paramento verticale, ", _
                                        "Axial force, Shear force and Bending moment along the wall stem, ", _
                                        "Effort normal, effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If


            '------------------------------------------------------------------------------------------------------------------------
            If ESG1_tipo = Tipo_Muro.a_ca AndAlso rel_cb_22_2 Then

                ' The Then branch is empty and only the Else acts. The table is written only for
                ' reinforced-concrete walls with rel_cb_22_2 set and at least one of the steel,
                ' concrete or crack checks present for the case. Otherwise the GoTo skips to
                ' Fine_fusto. The label is inside the case loop, so the jump stays within the same
                ' case.
                If RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimAcciaio, CAS_cz) OrElse _
                   RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimCls, CAS_cz) OrElse _
                   RisultatiPerCaso(TipoVerificaMuro.FustoFessure, CAS_cz) Then
                Else
                    GoTo Fine_fusto
                End If

                ' Setting CAS_pr only after the GoTo test means a skipped table does not trigger
                ' the stem chart.
                CAS_pr = True

                ' Reached only for reinforced-concrete walls with rel_cb_22_2 set and at least one
                ' of the three stem stress checks present for the case.
                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                ' The wording of this title cell and its span both depend on FEM_temp_verfes_fu.
                cell = New RelTabCella(trig)

                ' The crack columns, and the wording of the title, both depend on
                ' FEM_temp_verfes_fu. The header, unit and data rows all test it in the same
                ' places.
                If FEM_temp_verfes_fu Then
                    cell.Inserisci(lin_txt_("Elevazione, tensioni di esercizio cls, tensioni di esercizio acciaio, apertura fessure", _
                                            "Stem, concrete service stress, rebar steel service stress, crack opening", _
                                            "Voile, contrainte dans le béton, contrainte dans l'acier, ouverture des fissures", lc), StileGrassetto)
                Else
                    cell.Inserisci(lin_txt_("Elevazione, tensioni di esercizio cls, tensioni di esercizio acciaio", _
                                            "Stem, concrete service stress, rebar steel service stress", _
                                            "Voile, contrainte dans le béton, contrainte dans l'acier", lc), StileGrassetto)

                End If
                ' Title span for the stem stress table.
                If FEM_temp_verfes_fu Then
                    ' 8 columns: level, concrete stress and its FS, steel stress and its FS, crack
                    ' value and its FS, then the verdict. Without the crack pair the count drops
                    ' to 6.
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If
                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' Label row. Each measured value is followed by its own FS column, and the verdict
                ' comes last.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tensione Cls", "Conc stress", "Contrainte béton", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tensione Acc", "Steel stress", "Contrainte acier", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' The crack label and its FS column exist only with FEM_temp_verfes_fu, in the
                ' same position as in the unit row and the data rows.
                If FEM_temp_verfes_fu Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" Fessure ", " Cracks ", " Fissures ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                End If

                ' The verdict column is always present, with or without the crack columns.
                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '3ª linea
                trig = New RelTabRiga(tabe)

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' In place of a unit, each FS column shows the pass threshold.
                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                If FEM_temp_verfes_fu Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                End If

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                ' Same interior stations as the other stem tables, index 1 to RIS_num_elv - 2.
                For rg_cz = 1 To RIS_num_elv - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' The concrete stress is printed whatever checks exist for the case. Its
                    ' factor follows in the next cell.
                    cell.Inserisci(RIS_sol_elv_TensClsMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' When the concrete-stress check was not requested for the case, the factor
                    ' cell shows "-". The stress value to its left is printed either way.
                    If RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimCls, CAS_cz) Then

                        ' These factor cells carry no verdict of their own. The single verdict at
                        ' the end of the row combines the factors.
                        If RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                        ElseIf RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                        ElseIf RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz) >= 1 Then
                            cell.Inserisci(Math.Round(RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                        End If

                    Else
                        cell.Inserisci("-", StileG)
                    End If

                    cell = New RelTabCella(trig)
                    ' The steel stress is printed like the concrete stress, even when the steel
                    ' check is absent for the case.
                    cell.Inserisci(RIS_sol_elv_TensAccMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' Same pattern for steel: the stress is always printed, and its factor only
                    ' when TiranteAcciaio-style stem steel checks exist for the case
                    ' (FustoTensioneLimAcciaio).
                    If RisultatiPerCaso(TipoVerificaMuro.FustoTensioneLimAcciaio, CAS_cz) Then
                        If RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                        ElseIf RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                        ElseIf RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz) >= 1 Then
                            cell.Inserisci(Math.Round(RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                        End If

                    Else
                        cell.Inserisci("-", StileG)
                    End If

                    ' The crack opening uses the Tensione convention, not Pressione. Its header
                    ' unit cell uses the same type.
                    If FEM_temp_verfes_fu Then
                        cell = New RelTabCella(trig)
                        ' The crack value for the station is printed even when the crack check is
                        ' absent for the case. In that case only its factor cell shows '-'.
                        cell.Inserisci(RIS_sol_elv_Tens_AF_val(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' The crack factor is shown only when the crack check exists for the case.
                        ' Otherwise '-' fills the cell so the row keeps its width.
                        If RisultatiPerCaso(TipoVerificaMuro.FustoFessure, CAS_cz) Then
                            If RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz) > 100 Then
                                cell.Inserisci("> 100", StileVerde)

                            ElseIf RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz) < -100 Then
                                cell.Inserisci("< 100", StileRosso)

                            ElseIf RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz) >= 1 Then
                                cell.Inserisci(Math.Round(RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            Else
                                cell.Inserisci(Math.Round(RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                            End If

                        Else
                            cell.Inserisci("-", StileG)
                        End If
                    End If

                    ' The initializer resets RES_buo on every pass. A Dim without one inside a
                    ' loop would keep the previous row's value.
                    Dim RES_buo As Boolean = False

                    ' The row verdict reads the factor arrays directly. This includes any check
                    ' that is absent for the case, whose factor cell shows '-'.
                    If FEM_temp_verfes_fu Then

                        ' The row passes only when every factor is strictly greater than 1. The
                        ' crack factor joins the test only when FEM_temp_verfes_fu adds the crack
                        ' columns. Non-short-circuit And is harmless here because all operands are
                        ' plain array reads.
                        RES_buo = (RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz) > 1 And RIS_sol_elv_Tens_AF_fs(rg_cz, CAS_cz) > 1)
                    Else

                        ' Without crack columns only the concrete and steel factors count.
                        ' Example: 1.4 and 0.9 give False and a red failure verdict, while 1.4 and
                        ' 1.2 give True.
                        RES_buo = (RIS_sol_elv_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_elv_TensAcc_fs(rg_cz, CAS_cz) > 1)
                    End If


                    ' One verdict cell per row, after all factor columns, under the trailing ' - '
                    ' header.
                    If RES_buo Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)
                    Else

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)
                    End If

                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                ' The spacer span follows FEM_temp_verfes_fu, like the title row.
                If FEM_temp_verfes_fu Then
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If

                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)

                If FEM_temp_verfes_fu Then
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' Stress-table caption in two runs, description then case, like the other
                ' captions.
                cell.Inserisci(lin_txt_("Tensione nei materiali lungo il paramento verticale, ", _
                                        "Stress in the structural materials along the wall stem, ", _
                                        "Contrainte dans les materiaux structurels le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If
' Fine_fusto is where the code lands when the stem stress table is skipped. The panel-flange
' tables come after it, so they are not affected by that skip.
Fine_fusto:

            'armature 2215
            If fe_armT_si Then

                ' Panel-flange tables appear only with fe_armT_si. Each of the three panel tables
                ' has its own check type, so any of them can appear without the others.
                If RisultatiPerCaso(TipoVerificaMuro.AliCAPPressoFlessione, CAS_cz) Then

                    ' Any of the three panel tables sets CAS_pr on its own, and each one is enough
                    ' to enable the stem chart.
                    CAS_pr = True

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    ' The panel-flange bending table comes after the stem tables of the same case.
                    tabe = New RelETabella(rl)

                    '1ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Elevazione, flessione ali pannello", _
                                            "Stem, panel flange bending", _
                                            "Voile, moment semelle du panneau", lc), StileGrassetto)
                    ' Eight columns: level, inner and outer acting moments, bullet, inner and
                    ' outer resisting moments, FS and the verdict.
                    cell.IntervalloColonne = 8
                    cell.StileCrea()
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    '2ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    ' Inner and outer acting moments come first. After the bullet, the matching
                    ' inner and outer resisting moments follow in the same order.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Mom.Ag.int", "Ben.Mom.int", "Mom.Flé.int", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Mom.Ag.ext", "Ben.Mom.ext", "Mom.Flé.ext", lc))

                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Mom.Res.int", "Res.Mom.int", "Res.Mom.int", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Mom.Res.ext", "Res.Mom.ext", "Res.Mom.ext", lc))

                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    '3ª linea
                    trig = New RelTabRiga(tabe)
                    ' Unit row. Every value column except the level, bullet, threshold and verdict
                    ' is a moment.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    ' Panel-flange values are indexed by the stem stations, so the same interior
                    ' range is used as in the stem tables.
                    For rg_cz = 1 To RIS_num_elv - 2

                        'escludo i 2 estremi perchè è identico a piani diversi

                        trig = New RelTabRiga(tabe)
                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' RIS_sol_Ali_Ma_int and RIS_sol_Ali_Ma_est hold the inner and outer
                        ' acting moments per station and case. RIS_sol_Ali_Mr_int and
                        ' RIS_sol_Ali_Mr_est, written after the bullet, hold the resisting ones.
                        cell.Inserisci(RIS_sol_Ali_Ma_int(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_Ali_Ma_est(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci("•", StileG)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_Ali_Mr_int(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_Ali_Mr_est(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                        ' The factor cell is filled by the four-way branch below, which also
                        ' creates the verdict cell.
                        cell = New RelTabCella(trig)
                        ' Same four-way display as the stem tables, with each branch adding the
                        ' factor cell and the verdict cell.
                        If RIS_sol_Ali_Mom_FS(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                        ElseIf RIS_sol_Ali_Mom_FS(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                        ElseIf RIS_sol_Ali_Mom_FS(rg_cz, CAS_cz) >= 1 Then

                            cell.Inserisci(Math.Round(RIS_sol_Ali_Mom_FS(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_Ali_Mom_FS(rg_cz, CAS_cz), 2).ToString, StileRosso)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)
                        End If

                    Next

                    '5ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    ' The spacer spans the eight panel columns.
                    cell.IntervalloColonne = 8
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False

                    '6ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.IntervalloColonne = 8
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False
                End If

                ' The panel-flange shear table is tested separately from the bending one, so
                ' either can be written alone.
                If RisultatiPerCaso(TipoVerificaMuro.AliCAPTaglio, CAS_cz) Then

                    ' The panel shear table sets CAS_pr as well, so the stem chart appears even
                    ' when this is the only table written for the case.
                    CAS_pr = True

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    tabe = New RelETabella(rl)

                    '1ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Elevazione, taglio ali pannello", _
                                            "Stem, panel flange shear", _
                                            "Voile, tranchant semelle du panneau", lc), StileGrassetto)
                    ' Six columns: level, acting shear, bullet, resisting shear, FS and the
                    ' verdict.
                    cell.IntervalloColonne = 6
                    cell.StileCrea()
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    '2ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    ' Label of the acting shear. The resisting shear follows after the bullet.
                    cell.Inserisci(lin_txt_("Tag.Agente", "She.Force", "Eff.Tranchant", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Tag.Res.", "She.Res.", "Tra.Res.", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    '3ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    For rg_cz = 1 To RIS_num_elv - 2

                        'escludo i 2 estremi perchè è identico a piani diversi

                        trig = New RelTabRiga(tabe)
                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' RIS_sol_Ali_Tag_ag and RIS_sol_Ali_Tag_res are the acting and resisting
                        ' shear per station and case.
                        cell.Inserisci(RIS_sol_Ali_Tag_ag(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.Inserisci("•", StileG)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_sol_Ali_Tag_res(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' Same four-way factor display as the other tables, applied to
                        ' RIS_sol_Ali_Tag_FS.
                        If RIS_sol_Ali_Tag_FS(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                        ElseIf RIS_sol_Ali_Tag_FS(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                        ElseIf RIS_sol_Ali_Tag_FS(rg_cz, CAS_cz) >= 1 Then

                            cell.Inserisci(Math.Round(RIS_sol_Ali_Tag_FS(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_Ali_Tag_FS(rg_cz, CAS_cz), 2).ToString, StileRosso)

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                        End If

                    Next

                    '5ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.IntervalloColonne = 6
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False

                    '6ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.IntervalloColonne = 6
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False
                    ' Reuses the stem internal-force caption text.
                    cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il paramento verticale, ", _
                                            "Axial force, Shear force and Bending moment along the wall stem, ", _
                                            "Effort normal, effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                    cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)
                End If
            End If


            'Armature
            If fe_armT_si And rel_cb_22_2 Then

                ' Same empty-Then pattern as the stem stress table. With none of the three
                ' panel-flange checks present, the jump goes to Fine_armature. That is where the
                ' stem chart starts, so the chart is still produced when earlier tables exist.
                If RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimAcciaio, CAS_cz) OrElse _
                   RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimCls, CAS_cz) OrElse _
                   RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, CAS_cz) Then
                Else
                    GoTo Fine_armature
                End If


                ' Same as the stem stress table: the flag is set only once the table is actually
                ' going to be written.
                CAS_pr = True

                ' Reached only with fe_armT_si and rel_cb_22_2 set and at least one of the three
                ' panel stress checks present for the case.
                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)

                ' The title wording follows FEM_temp_verfes_ap, the panel counterpart of
                ' FEM_temp_verfes_fu.
                If FEM_temp_verfes_ap Then

                    cell.Inserisci(lin_txt_("Elevazione, tensioni di esercizio cls, tensioni di esercizio acciaio, apertura fessure - ali pannello", _
                                            "Stem, concrete service stress, rebar steel service stress, crack opening - panel flange", _
                                            "Voile, contrainte dans le béton, contrainte dans l'acier, ouverture des fissures - semelle du panneau", lc), StileGrassetto)
                Else

                    cell.Inserisci(lin_txt_("Elevazione, tensioni di esercizio cls, tensioni di esercizio acciaio - ali pannello", _
                                            "Stem, concrete service stress, rebar steel service stress - panel flange", _
                                            "Voile, contrainte dans le béton, contrainte dans l'acier - semelle du panneau", lc), StileGrassetto)
                End If

                ' The column count follows FEM_temp_verfes_ap: 8 with the crack columns, 6
                ' without. The spacer and caption rows below repeat the same choice.
                If FEM_temp_verfes_ap Then
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If

                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' Label row with the same layout as the stem stress table: each value followed by
                ' its FS column, and the verdict last.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tensione Cls", "Conc stress", "Contrainte béton", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tensione Acc", "Steel stress", "Contrainte acier", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' The crack label and its FS column appear only with FEM_temp_verfes_ap.
                If FEM_temp_verfes_ap Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" Fessure ", " Cracks ", " Fissures ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                End If

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                '3ª linea
                trig = New RelTabRiga(tabe)

                ' Unit row, built on the same flag as the label row.
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                If FEM_temp_verfes_ap Then
                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray
                End If

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                ' Trailing column for the row verdict. It is always present, whether or not the
                ' crack columns are shown.
                cell.Stile.SfoColore = Drawing.Color.LightGray

                ' Same interior stem stations as the other tables. The panel arrays share the stem
                ' station index.
                For rg_cz = 1 To RIS_num_elv - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_quo_elv(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' Panel concrete stress per station and case, always printed.
                    cell.Inserisci(RIS_sol_Ali_TensClsMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' When the check is absent the factor cell shows " - " with spaces. The stem
                    ' table uses "-" without them.
                    If RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimCls, CAS_cz) Then
                        If RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                        ElseIf RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                        ElseIf RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz) >= 1 Then
                            cell.Inserisci(Math.Round(RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                        End If
                    Else
                        cell.Inserisci(" - ", StileG)
                    End If

                    cell = New RelTabCella(trig)
                    ' Panel steel stress, printed even when the steel check is absent for the
                    ' case.
                    cell.Inserisci(RIS_sol_Ali_TensAccMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    If RisultatiPerCaso(TipoVerificaMuro.AliCAPTensioneLimAcciaio, CAS_cz) Then
                        If RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz) > 100 Then
                            cell.Inserisci("> 100", StileVerde)

                        ElseIf RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz) < -100 Then
                            cell.Inserisci("< 100", StileRosso)

                        ElseIf RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz) >= 1 Then
                            cell.Inserisci(Math.Round(RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        Else
                            cell.Inserisci(Math.Round(RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                        End If

                    Else
                        cell.Inserisci(" - ", StileG)
                    End If

                    If FEM_temp_verfes_ap Then
                        cell = New RelTabCella(trig)
                        ' Panel crack value, using the Tensione convention like the stem crack
                        ' column.
                        cell.Inserisci(RIS_sol_Ali_Tens_AF_val(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        If RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, CAS_cz) Then
                            If RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz) > 100 Then
                                cell.Inserisci("> 100", StileVerde)

                            ElseIf RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz) < -100 Then
                                cell.Inserisci("< 100", StileRosso)

                            ElseIf RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz) >= 1 Then
                                cell.Inserisci(Math.Round(RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            Else
                                cell.Inserisci(Math.Round(RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                            End If

                        Else
                            cell.Inserisci(" - ", StileG)
                        End If
                    End If

                    Dim RES_buo As Boolean = False

                    If FEM_temp_verfes_ap Then

                        ' Same row rule as the stem stress table: every factor must be strictly
                        ' above 1, and the crack factor counts only when FEM_temp_verfes_ap shows
                        ' the crack columns.
                        RES_buo = (RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz) > 1 And RIS_sol_Ali_Tens_AF_fs(rg_cz, CAS_cz) > 1)
                    Else

                        ' Two-factor case. Example: concrete 2.1 and steel 1.0 give False, because
                        ' 1.0 is not above 1, even though 1.0 is shown in green in its own factor
                        ' cell.
                        RES_buo = (RIS_sol_Ali_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_Ali_TensAcc_fs(rg_cz, CAS_cz) > 1)
                    End If


                    ' The verdict cell comes after all factor columns.
                    If RES_buo Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)
                    Else

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    End If

                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)

                ' The spacer span follows FEM_temp_verfes_ap: 8 or 6.
                If FEM_temp_verfes_ap Then
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If

                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)

                If FEM_temp_verfes_ap Then
                    cell.IntervalloColonne = 8
                Else
                    cell.IntervalloColonne = 6
                End If

                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' Reuses the stem internal-force caption text, followed by the case
                ' identification.
                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il paramento verticale, ", _
                                        "Axial force, Shear force and Bending moment along the wall stem, ", _
                                        "Effort normal, effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If

' Fine_armature is the jump target when the panel stress table is skipped. The stem chart below
' still runs.
Fine_armature:
            'img
            If CAS_pr AndAlso rel_cb_22_d Then

                ' One stem chart per case, placed after all stem and panel tables. It is drawn
                ' only when at least one of them was written and rel_cb_22_d is set.
                Par = New RelEParagrafo(rl)
                ' Spacer before the stem chart of this case.
                Par.Inserisci(" ")

                PercorsoImm = System.IO.Path.GetTempFileName()
                ' The Boolean is True here. The footing chart further down calls the same routine
                ' with False, and its caption names the footing instead of the stem.
                Img_Sollecitazioni(PercorsoImm, CAS_cz, True, lc)
                Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                       RelStileImm.RelDimImmagine.Schema, _
                                       CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                ' The caption is built in two parts, description then case, just like the table
                ' captions.
                Img.DidInserisci(lin_txt_("Sollecitazioni lungo il fusto, ", "Forces along the stem, ", "Efforts le long du voile, ", lc))
                Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If

            'armatura 3100
            If fe_armF_anccos_si Then
                ' Anchor reinforcement paragraphs appear only with fe_armF_anccos_si. They are
                ' plain paragraphs, not tables, and do not set CAS_pr.
                Par = New RelEParagrafo(rl)
                ' This blank paragraph is written whenever fe_armF_anccos_si is set, even if
                ' neither anchor block below follows.
                Par.Inserisci(" ")

                ' The tension paragraph needs the check for this case, fe_armF_anccos_arm_a_si,
                ' and at least one of the alfa or beta mechanisms. Each resistance line then
                ' appears only for its own enabled mechanism.
                If RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTiro, CAS_cz) AndAlso fe_armF_anccos_arm_a_si Then

                    ' Without the alfa or the beta mechanism nothing is written for the tension
                    ' check, not even its heading.
                    If fe_armF_anccos_arm_a_alfa_si OrElse fe_armF_anccos_arm_a_beta_si Then

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("Verifiche armatura fissaggio, tiro", "Anchor reinforcements verifications: tension", "Justification des armatures d'ancrage: traction", lc), StileGrassetto)

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_(" - Tiro agente, per piano di taglio : ", _
                                               " - Design tension, per shear plane : ", _
                                               " - Traction de calcul, pour chaque plan de cisaillement : ", lc))
                        ' RIS_AFis_tspt is the acting tension per shear plane for the case,
                        ' formatted through con.
                        Par.Inserisci(RIS_AFis_tspt(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                        If fe_armF_anccos_arm_a_alfa_si Then

                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_(" - Resistenza, spinotto-rifollamento cls : ", _
                                                   " - Design resistance, dowel bar+concrete splitting : ", _
                                                   " - Resistance de calcul, cisaillement de la barre+pression latérale du béton : ", lc))
                            ' The resistance of the alfa mechanism comes from RIS_AFis_arm_a_r1.
                            ' The beta resistance follows from RIS_AFis_arm_a_r2.
                            Par.Inserisci(RIS_AFis_arm_a_r1(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                        End If
                        If fe_armF_anccos_arm_a_beta_si Then

                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_(" - Resistenza, tranciamento barre : ", _
                                                   " - Design resistance, rebar shear failure : ", _
                                                   " - Resistance de calcul, cisaillement des barres : ", lc))
                            Par.Inserisci(RIS_AFis_arm_a_r2(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                        End If

                        ' Verdict paragraph. The factor is read from RIS_AFis_arm_a_Fstr and is
                        ' not computed here from the resistances printed above.
                        Par = New RelEParagrafo(rl)
                        ' A factor of exactly 1 counts as satisfactory here. It is shown rounded
                        ' to two decimals.
                        If RIS_AFis_arm_a_Fstr(CAS_cz) >= 1 Then
                            ' The verdict text and the factor share one run and one colour: green
                            ' from 1 upward, red below. Example: 0.987 prints as 0.99 in red with
                            ' 'Non Verificato'.
                            Par.Inserisci(lin_txt_(" - Verificato: fs = ", " - Satisfactory: sf = ", " - Vérifié: cs = ", lc) & Math.Round(RIS_AFis_arm_a_Fstr(CAS_cz), 2).ToString, StileVerdeB0)
                        Else
                            Par.Inserisci(lin_txt_(" - Non Verificato: fs = ", " - Failure: sf = ", " - PAS Vérifié: cs = ", lc) & Math.Round(RIS_AFis_arm_a_Fstr(CAS_cz), 2).ToString, StileRossoB0)
                        End If

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(" ")

                    End If
                End If
                ' The shear paragraph depends only on its own check and fe_armF_anccos_arm_b_si,
                ' not on the tension block above.
                If RisultatiPerCaso(TipoVerificaMuro.ArmaturaFissaggioTaglio, CAS_cz) AndAlso fe_armF_anccos_arm_b_si Then


                    ' Bold shear heading, followed by four value lines and the verdict.
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_("Verifiche armatura fissaggio, taglio", "Anchor reinforcements verifications: shear", "Justification des armatures d'ancrage: effort tranchant", lc), StileGrassetto)


                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" - Taglio agente : ", _
                                           " - Design shear force : ", _
                                           " - Effort tranchant de calcul : ", lc))
                    ' The acting shear RIS_AFis_ttag is formatted through con with its unit.
                    Par.Inserisci(RIS_AFis_ttag(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" - Taglio resistente : ", _
                                           " - Shear strength : ", _
                                           " - Resistance au tranchant : ", lc))
                    ' The resisting shear RIS_AFis_arm_b_rt is formatted the same way.
                    Par.Inserisci(RIS_AFis_arm_b_rt(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(lin_txt_(" - Trazione aggiuntiva barre : ", _
                                           " - Rebar's additional tensile force : ", _
                                           " - Effort de traction supplémentaire de la barre : ", lc))
                    ' The additional bar tension RIS_AFis_arm_b_dft is formatted the same way.
                    Par.Inserisci(RIS_AFis_arm_b_dft(CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                    Par = New RelEParagrafo(rl)
                    ' This value bypasses con. It is rounded to one decimal with Math.Round and
                    ' joined to the literal text ' daN', so it does not follow the unit convention
                    ' used by the lines above.
                    Par.Inserisci(lin_txt_(" - Resistenza a trazione : ", _
                                           " - Rebar's tensile strength : ", _
                                           " - Resistance a traction de la barre : ", lc) & Math.Round(RIS_AFis_arm_b_rft(CAS_cz), 1).ToString & " daN")

                    ' The same threshold of 1 and the same two-decimal display as the tension
                    ' block.
                    Par = New RelEParagrafo(rl)
                    ' Same threshold as the tension block: 1 or more passes.
                    If RIS_AFis_arm_b_Fstr(CAS_cz) >= 1 Then
                        Par.Inserisci(lin_txt_(" - Verificato: fs = ", " - Satisfactory: sf = ", " - Vérifié: cs = ", lc) & Math.Round(RIS_AFis_arm_b_Fstr(CAS_cz), 2).ToString, StileVerdeB0)
                    Else
                        Par.Inserisci(lin_txt_(" - Non Verificato: fs = ", " - Failure: sf = ", " - PAS Vérifié: cs = ", lc) & Math.Round(RIS_AFis_arm_b_Fstr(CAS_cz), 2).ToString, StileRossoB0)
                    End If

                    ' Spacer after the shear block.
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                End If

            End If

            '------------------------------------------------------------------------------------------------------------------------
            Dim CAS_pr_FND As Boolean = False

            ' CAS_pr_FND tracks footing tables apart from CAS_pr, so the footing chart appears
            ' only when a footing table was actually written.
            If RisultatiPerCaso(TipoVerificaMuro.FondPressoFlessione, CAS_cz) Then

                CAS_pr_FND = True

                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                ' Footing bending table, eight columns.
                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                ' Bold title row spanning all eight columns.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Fondazione, flessione", _
                                        "Footing, bending", _
                                        "Semelle, moment fléchissant", lc), StileGrassetto)
                ' Eight columns: level, V, M, bullet, positive and negative resisting moments, FS
                ' and the verdict.
                cell.IntervalloColonne = 8
                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' Label row: level, shear, moment, bullet, two resisting moments, FS and the
                ' verdict. There is no axial-force column, unlike the stem tables.
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Taglio", "Shear", "Effort tranchant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Mom.Res.POS", "Ben.Res.POS", "Mom.Flé.POS", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Mom.Res.NEG", "Ben.Res.NEG", "Mom.Flé.NÉG", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '3ª linea
                trig = New RelTabRiga(tabe)
                ' Unit row in the same order as the labels.
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                ' Only interior footing stations are listed, from 1 to RIS_num_fnd - 2. The filter
                ' inside then drops those lying between the two nodes. Example: with those nodes
                ' at X 1.2 and 1.6, a station at 1.4 is dropped while stations at 1.2 and 1.0 are
                ' kept.
                For rg_cz = 1 To RIS_num_fnd - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    If RIS_quo_fnd(rg_cz) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(rg_cz) < f2d.fem_nod(FEM_pFdx0, 0) Then
                        ' Stations whose coordinate lies strictly between the first coordinates of
                        ' nodes FEM_pFsx0 and FEM_pFdx0 are left out. A station exactly on either
                        ' node is kept. The same filter is used in all three footing tables, so
                        ' they list the same stations.
                        Continue For
                    End If

                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    ' Level, shear and moment come from the footing arrays, indexed by station and
                    ' case.
                    cell.Inserisci(RIS_quo_fnd(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_fnd_Tag(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_fnd_Mom(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileG)
                    cell.StileCrea()
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    ' Positive and negative resisting moments, laid out like the stem bending
                    ' table for non-masonry walls.
                    cell.Inserisci(RIS_sol_fnd_SMomResPos(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_fnd_SMomResNeg(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' Same four-way factor display, applied to RIS_sol_fnd_S_Mom_fs.
                    If RIS_sol_fnd_S_Mom_fs(rg_cz, CAS_cz) > 100 Then
                        cell.Inserisci("> 100", StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    ElseIf RIS_sol_fnd_S_Mom_fs(rg_cz, CAS_cz) < -100 Then
                        cell.Inserisci("< 100", StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    ElseIf RIS_sol_fnd_S_Mom_fs(rg_cz, CAS_cz) >= 1 Then

                        cell.Inserisci(Math.Round(RIS_sol_fnd_S_Mom_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    Else
                        cell.Inserisci(Math.Round(RIS_sol_fnd_S_Mom_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    End If
                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 8
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 8
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' Caption for the footing bending table. The footing shear table reuses the same
                ' text.
                cell.Inserisci(lin_txt_("Taglio e Momento lungo la mensola di fondazione, ", _
                                        "Shear force and Bending moment along the wall footing, ", _
                                        "Effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If

            '------------------------------------------------------------------------------------------------------------------------
            If RisultatiPerCaso(TipoVerificaMuro.FondTaglio, CAS_cz) Then

                ' The footing shear table also enables the footing chart.
                CAS_pr_FND = True

                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                tabe = New RelETabella(rl)

                '1ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                ' Seven columns, one fewer than the bending table, because a single resisting
                ' shear replaces the two resisting moments.
                cell.Inserisci(lin_txt_("Fondazione, taglio", _
                                        "Footing, shear", _
                                        "Semelle, effort tranchant", lc), StileGrassetto)
                ' Seven columns: level, V, M, bullet, resisting shear, FS and the verdict.
                cell.IntervalloColonne = 7
                cell.StileCrea()
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("Tag.Res.", "She.Res.", "Tra.Res.", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ")
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '3ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci("•", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray
                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(">1/<1", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(" - ", StileN)
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray


                ' Same interior range and node filter as the footing bending table, so both tables
                ' list the same stations.
                For rg_cz = 1 To RIS_num_fnd - 2

                    'escludo i 2 estremi perchè è identico a piani diversi

                    If RIS_quo_fnd(rg_cz) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(rg_cz) < f2d.fem_nod(FEM_pFdx0, 0) Then
                        ' Same station filter as the footing bending table. Keep the two in step
                        ' so both tables list identical stations.
                        Continue For
                    End If

                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_quo_fnd(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_fnd_Tag(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci(RIS_sol_fnd_Mom(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    cell.Inserisci("•", StileG)
                    cell.StileCrea()
                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                    cell = New RelTabCella(trig)
                    ' RIS_sol_fnd_STagRes is the resisting shear. It is printed as is, with no
                    ' minimum taken against another value as in the stem shear table.
                    cell.Inserisci(RIS_sol_fnd_STagRes(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)

                    ' Four-way display applied to RIS_sol_fnd_S_Tag_fs.
                    If RIS_sol_fnd_S_Tag_fs(rg_cz, CAS_cz) > 100 Then
                        cell.Inserisci("> 100", StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    ElseIf RIS_sol_fnd_S_Tag_fs(rg_cz, CAS_cz) < -100 Then
                        cell.Inserisci("< 100", StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    ElseIf RIS_sol_fnd_S_Tag_fs(rg_cz, CAS_cz) >= 1 Then

                        cell.Inserisci(Math.Round(RIS_sol_fnd_S_Tag_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                    Else
                        cell.Inserisci(Math.Round(RIS_sol_fnd_S_Tag_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                    End If
                Next

                '5ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 7
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                '6ª linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 7
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                cell.Inserisci(lin_txt_("Taglio e Momento lungo la mensola di fondazione, ", _
                                        "Shear force and Bending moment along the wall footing, ", _
                                        "Effort tranchant et moment fléchissant le long du voile, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

            End If


            ' The footing stress table covers both Tipo_Muro.a_ca and a_fusmur_fonca. The stem
            ' stress table covers a_ca only.
            If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then

                'armature
                If rel_cb_22_2 Then

                    ' Same empty-Then pattern. Without any footing steel, concrete or crack check,
                    ' the jump goes to Fine_fondazione, and the key check after it still runs.
                    If RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimAcciaio, CAS_cz) OrElse _
                       RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimCls, CAS_cz) OrElse _
                       RisultatiPerCaso(TipoVerificaMuro.FondFessure, CAS_cz) Then
                    Else
                        GoTo Fine_fondazione
                    End If

                    ' The flag is set after the skip test, so a skipped footing stress table does
                    ' not trigger the footing chart.
                    CAS_pr_FND = True

                    ' Reached only for a_ca or a_fusmur_fonca walls with rel_cb_22_2 set and at
                    ' least one of the three footing stress checks present for the case.
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    tabe = New RelETabella(rl)

                    '1ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)

                    ' The title wording follows FEM_temp_verfes_fo, the footing counterpart of the
                    ' stem and panel crack flags.
                    If FEM_temp_verfes_fo Then
                        cell.Inserisci(lin_txt_("Fondazione, tensioni di esercizio cls, tensioni di esercizio acciaio, apertura fessure", _
                                                "Footing, concrete service stress, rebar steel service stress, crack opening", _
                                                "Semelle, contrainte dans le béton, contrainte dans l'acier, ouverture des fissures", lc), StileGrassetto)
                    Else
                        cell.Inserisci(lin_txt_("Fondazione, tensioni di esercizio cls, tensioni di esercizio acciaio", _
                                                "Footing, concrete service stress, rebar steel service stress", _
                                                "Semelle, contrainte dans le béton, contrainte dans l'acier", lc), StileGrassetto)
                    End If
                    ' The column count follows FEM_temp_verfes_fo: 8 with the crack columns, 6
                    ' without.
                    If FEM_temp_verfes_fo Then
                        cell.IntervalloColonne = 8
                    Else
                        cell.IntervalloColonne = 6
                    End If

                    cell.StileCrea()
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    '2ª linea
                    trig = New RelTabRiga(tabe)
                    ' Label row with the same layout as the stem and panel stress tables.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Tensione Cls", "Conc stress", "Contrainte béton", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_("Tensione Acc", "Steel stress", "Contrainte acier", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    If FEM_temp_verfes_fo Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_(" Fessure ", " Cracks ", " Fissures ", lc))
                        cell.StileCrea()
                        cell.Stile.RigaInf = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray

                        cell = New RelTabCella(trig)
                        cell.Inserisci(lin_txt_(" FS ", " SF ", " CS ", lc))
                        cell.StileCrea()
                        cell.Stile.RigaInf = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ")
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray


                    '3ª linea
                    trig = New RelTabRiga(tabe)

                    ' Unit row in the same order as the labels.
                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci(">1/<1", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    If FEM_temp_verfes_fo Then
                        cell = New RelTabCella(trig)
                        cell.Inserisci(UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniSimbolo, StileN)
                        cell.StileCrea()
                        cell.Stile.RigaSup = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray

                        cell = New RelTabCella(trig)
                        cell.Inserisci(">1/<1", StileN)
                        cell.StileCrea()
                        cell.Stile.RigaSup = False
                        cell.Stile.SfoColore = Drawing.Color.LightGray
                    End If

                    cell = New RelTabCella(trig)
                    cell.Inserisci(" - ", StileN)
                    cell.StileCrea()
                    cell.Stile.RigaSup = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray


                    ' Interior footing stations, with the same node filter as the other footing
                    ' tables.
                    For rg_cz = 1 To RIS_num_fnd - 2

                        'escludo i 2 estremi perchè è identico a piani diversi

                        If RIS_quo_fnd(rg_cz) > f2d.fem_nod(FEM_pFsx0, 0) And RIS_quo_fnd(rg_cz) < f2d.fem_nod(FEM_pFdx0, 0) Then
                            ' Same footing station filter as the two tables above.
                            Continue For
                        End If

                        trig = New RelTabRiga(tabe)
                        cell = New RelTabCella(trig)
                        cell.Inserisci(RIS_quo_fnd(rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' Footing concrete stress per station and case, always printed.
                        cell.Inserisci(RIS_sol_fnd_TensClsMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        ' The concrete factor is shown only when the concrete check exists for the
                        ' case. Otherwise the cell shows '-'.
                        If RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimCls, CAS_cz) Then
                            If RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz) > 100 Then
                                cell.Inserisci("> 100", StileVerde)

                            ElseIf RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz) < -100 Then
                                cell.Inserisci("< 100", StileRosso)

                            ElseIf RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz) >= 1 Then
                                cell.Inserisci(Math.Round(RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            Else
                                cell.Inserisci(Math.Round(RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                            End If
                        Else
                            cell.Inserisci("-", StileG)
                        End If

                        cell = New RelTabCella(trig)
                        ' Footing steel stress, printed whatever checks exist.
                        cell.Inserisci(RIS_sol_fnd_TensAccMax(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        If RisultatiPerCaso(TipoVerificaMuro.FondTensioneLimAcciaio, CAS_cz) Then
                            If RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz) > 100 Then
                                cell.Inserisci("> 100", StileVerde)

                            ElseIf RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz) < -100 Then
                                cell.Inserisci("< 100", StileRosso)

                            ElseIf RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz) >= 1 Then
                                cell.Inserisci(Math.Round(RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                            Else
                                cell.Inserisci(Math.Round(RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                            End If

                        Else
                            cell.Inserisci("-", StileG)
                        End If

                        If FEM_temp_verfes_fo Then
                            cell = New RelTabCella(trig)
                            ' Footing crack value, using the Tensione convention.
                            cell.Inserisci(RIS_sol_fnd_Tens_AF_val(rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Tensione, con, up.OpzioniNumero, StileG)

                            cell = New RelTabCella(trig)
                            If RisultatiPerCaso(TipoVerificaMuro.FondFessure, CAS_cz) Then
                                If RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz) > 100 Then
                                    cell.Inserisci("> 100", StileVerde)

                                ElseIf RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz) < -100 Then
                                    cell.Inserisci("< 100", StileRosso)

                                ElseIf RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz) >= 1 Then
                                    cell.Inserisci(Math.Round(RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileVerde)

                                Else
                                    cell.Inserisci(Math.Round(RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz), 2).ToString, StileRosso)
                                End If
                            Else
                                cell.Inserisci("-", StileG)
                            End If

                        End If

                        Dim RES_buo As Boolean = False

                        If FEM_temp_verfes_fo Then

                            ' Same row rule for the footing: every factor must be strictly above
                            ' 1, with the crack factor included only when FEM_temp_verfes_fo is
                            ' set.
                            RES_buo = (RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz) > 1 And RIS_sol_fnd_Tens_AF_fs(rg_cz, CAS_cz) > 1)
                        Else

                            ' Example: concrete 1.3 and steel 1.1 give True and a 'Verificato'
                            ' verdict in StileN.
                            RES_buo = (RIS_sol_fnd_TensCls_fs(rg_cz, CAS_cz) > 1 And RIS_sol_fnd_TensAcc_fs(rg_cz, CAS_cz) > 1)
                        End If

                        If RES_buo Then
                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)
                        Else

                            cell = New RelTabCella(trig)
                            cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)
                        End If
                    Next

                    '5ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)

                    ' The spacer span follows FEM_temp_verfes_fo: 8 or 6.
                    If FEM_temp_verfes_fo Then
                        cell.IntervalloColonne = 8
                    Else
                        cell.IntervalloColonne = 6
                    End If

                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False

                    '6ª linea
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    If FEM_temp_verfes_fo Then
                        cell.IntervalloColonne = 8
                    Else
                        cell.IntervalloColonne = 6
                    End If

                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.RigaDes = False
                    cell.Stile.RigaSin = False
                    ' Footing stress caption, description then case.
                    cell.Inserisci(lin_txt_("Tensione nei materiali lungo la fondazione, ", _
                                            "Stress in the structural materials along the footing, ", _
                                            "Contrainte dans les materiaux structurels le long de la semelle, ", lc), StileN)
                    cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)


                End If
            End If

' Fine_fondazione is the jump target when the footing stress table is skipped.
Fine_fondazione:

            'Dente
            If ESG1_dent_si AndAlso RisultatiPerCaso(TipoVerificaMuro.Dente, CAS_cz) Then

                ' The key check is written as paragraphs, and only when the wall has a key and a
                ' Dente result exists for the case. It does not count as a footing table for the
                ' chart or the note.
                Par = New RelEParagrafo(rl)
                ' Bracketed heading for the key check. The values follow as separate paragraphs,
                ' not in a table.
                Par.Inserisci(lin_txt_(" [Verifica dente]", _
                                       " [Wall key check]", _
                                       " [Vérification de la bêche]", lc))

                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - Momento agente : ", _
                                       " - Bending moment : ", _
                                       " - Moment fléchissant de calcul : ", lc))
                ' The acting moment RIS_D_Ma and, below it, the resisting moment RIS_D_Mr are both
                ' formatted through con.
                Par.Inserisci(RIS_D_Ma(CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up)


                Par = New RelEParagrafo(rl)
                Par.Inserisci(lin_txt_(" - Momento resistente : ", _
                                       " - Bending resistance : ", _
                                       " - Résistance : ", lc))
                Par.Inserisci(RIS_D_Mr(CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up)

                Par = New RelEParagrafo(rl)
                ' A factor of exactly 1 passes, as for the anchor factors.
                If RIS_D_FS(CAS_cz) >= 1 Then
                    ' RIS_D_FS is printed with plain ToString, without the two-decimal rounding
                    ' used for the anchor factors.
                    Par.Inserisci(lin_txt_(" - Verificato: fs = ", " - Satisfactory: sf = ", " - Vérifié: cs = ", lc) & RIS_D_FS(CAS_cz).ToString, StileVerdeB0)
                Else
                    Par.Inserisci(lin_txt_(" - Non Verificato: fs = ", " - Failure: sf = ", " - PAS Vérifié: cs = ", lc) & RIS_D_FS(CAS_cz).ToString, StileRossoB0)
                End If

                ' Spacer after the key block.
                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

            End If

            'fondazione
            If rel_cb_22_d Then

                ' The footing chart needs rel_cb_22_d and at least one footing table for this
                ' case.
                If CAS_pr_FND Then
                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    PercorsoImm = System.IO.Path.GetTempFileName()
                    ' False picks the footing variant of the same routine the stem chart calls
                    ' with True.
                    Img_Sollecitazioni(PercorsoImm, CAS_cz, False, lc)
                    Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                           RelStileImm.RelDimImmagine.Schema, _
                                           CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                    ' Footing chart caption in two runs, like the other chart captions.
                    Img.DidInserisci(lin_txt_("Sollecitazioni in fondazione, ", "Forces along the footing, ", "Efforts le long de la semelle, ", lc))
                    Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                End If
            End If

            ' The note appears only when no stem, panel or footing table was written for this
            ' case. Key and anchor paragraphs do not count, so the note can appear below them.
            If Not CAS_pr AndAlso Not CAS_pr_FND Then

                ' The note is a plain paragraph without a style, so it prints in the default text.
                Par = New RelEParagrafo(rl)
                ' The note is printed in the default text and is the last item of the case.
                Par.Inserisci(lin_txt_("Nessuna verifica per questo Caso di Carico.", _
                                       "There are no verifications in this Load Case.", _
                                       "Il n'y a pas de vérifications à effectuer pour ce Cas.", lc))
            End If

        Next

        ' Displacements are optional. They list every model node for every case, with no
        ' verification test.
        If rel_cb_24 Then

            ' Heading of the displacement section.
            ttit = New RelETitolo(lin_txt_("- Spostamenti / Deformazioni", "- Displacements / Deformations", "- Déplacements / Déformations", lc), 3, rl)

            Par = New RelEParagrafo(rl)
            Par.Inserisci(" ")

            ' One table per case, and every case gets one. There is no per-case check test here.
            For CAS_cz = 0 To CAS1_num - 1

                ttit = New RelETitolo(lin_txt_("- Caso ", "- Case ", "- Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", 4, rl)

                Par = New RelEParagrafo(rl)
                Par.Inserisci(" ")

                '1ª linea
                tabe = New RelETabella(rl)
                trig = New RelTabRiga(tabe)
                ' Header cells use RigaInf = False and the unit row below uses RigaSup = False, so
                ' each pair reads as one two-line header cell.
                cell = New RelTabCella(trig)
                ' Label cells: node, level, horizontal and vertical displacement.
                cell.Inserisci(lin_txt_("nodo", "node", "noeud", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("orizzontale", "horizontal", "horizontal", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(lin_txt_("verticale", "vertical", "vertical", lc))
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '2ª linea
                trig = New RelTabRiga(tabe)
                ' The node column has no unit, so its unit cell is empty but shaded and bordered
                ' like the others.
                cell = New RelTabCella(trig)
                cell.Inserisci("")
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                ' The level column and both displacement columns all take the Quote unit.
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                cell = New RelTabCella(trig)
                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                cell.StileCrea()
                cell.Stile.RigaSup = False
                cell.Stile.SfoColore = Drawing.Color.LightGray

                '3+ linee

                Dim nd_cz As Integer
                ' ORI_val and VER_val hold the node's horizontal and vertical displacement for the
                ' current case.
                Dim ORI_val As Double
                Dim VER_val As Double
                ' qt_val is the node coordinate shown in the level column, or -1 for a node that
                ' matches neither keyword.
                Dim qt_val As Double
                Dim qt_stri As String
                ' Axis prefix printed in front of the level value.
                Dim qt_dir_stri As String
                ' Part suffix appended to the node number in the first column.
                Dim qt_dir_val As String

                ' Nodes run from 1 to fem_nnod inclusive, the same indexing that fem_InfoNod,
                ' fem_nod and RIS_def_Ori use below.
                For nd_cz = 1 To f2d.fem_nnod

                    ' Displacements are read before the node is classified, so unclassified nodes
                    ' still show their values.
                    ORI_val = RIS_def_Ori(nd_cz, CAS_cz)
                    VER_val = RIS_def_Ver(nd_cz, CAS_cz)

                    qt_stri = ""
                    qt_dir_stri = ""
                    qt_dir_val = ""

                    ' A node counts as a stem node when its info text contains the key "concio" and
                    ' as a footing node when it contains "fondaz", the keys the model writes in any
                    ' report language. The stem test comes first, so a text containing both
                    ' keywords is treated as stem.
                    If MideVan03.FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoNod(nd_cz), "concio", "", "=") Then
                        ' Stem nodes show their column-1 coordinate as Z, and footing nodes show
                        ' their column-0 coordinate as X.
                        qt_val = f2d.fem_nod(nd_cz, 1)
                        qt_dir_stri = " Z = "
                        qt_dir_val = lin_txt_(" (fusto)", " (stem)", " (voile)", lc)
                    Else
                        If MideVan03.FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoNod(nd_cz), "fondaz", "", "=") Then
                            ' Footing nodes use column 0.
                            qt_val = f2d.fem_nod(nd_cz, 0)
                            qt_dir_stri = " X = "
                            qt_dir_val = lin_txt_(" (fondaz)", " (footing)", " (semelle)", lc)
                        Else
                            ' Nodes matching neither keyword stay in the table with level -1 and
                            ' *** markers instead of being dropped.
                            qt_val = -1
                            qt_dir_stri = " ***"
                            qt_dir_val = " ***"
                        End If

                    End If

                    ' One row per node, with four cells.
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    ' The part suffix from the keyword test is appended to the node number, so
                    ' stem and footing nodes can be told apart in the first column.
                    cell.Inserisci(nd_cz.ToString & qt_dir_val, StileG)

                    cell = New RelTabCella(trig)
                    ' The axis prefix and the value share one cell, so the level column reads like
                    ' "Z = 2.50".
                    cell.Inserisci(qt_dir_stri)
                    ' The value follows the prefix in the same cell. For a node that matches
                    ' neither keyword this prints -1 after ' ***'.
                    cell.Inserisci(qt_val, UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' Horizontal and vertical displacements use the Quote convention, the same
                    ' length units as the levels. All three header unit cells use Quote as well.
                    cell.Inserisci(ORI_val, UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                    cell = New RelTabCella(trig)
                    ' Vertical displacement, in the same convention as the horizontal one.
                    cell.Inserisci(VER_val, UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)
                Next

                '4+1 linea
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                ' Four columns: node, level, horizontal, vertical. The spacer and caption rows use
                ' 4.
                cell.IntervalloColonne = 4
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False

                ' Caption row, spanning the four columns.
                trig = New RelTabRiga(tabe)
                cell = New RelTabCella(trig)
                cell.IntervalloColonne = 4
                cell.StileCrea()
                cell.Stile.RigaInf = False
                cell.Stile.RigaDes = False
                cell.Stile.RigaSin = False
                ' The caption names both stem and footing because the table lists the nodes of
                ' both parts.
                cell.Inserisci(lin_txt_("Spostamenti e deformazioni lungo il paramento verticale e la mensola di fondazione, ", _
                                        "Displacements and deformations along the wall stem and footing, ", _
                                        "Déplacements et déformations le long du voile et de la semelle, ", lc), StileN)
                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)
            Next

        End If

        ' The tieback section appears only when the wall has tiebacks. Each tieback is listed as
        ' paragraphs, not as a table.
        If ESG1_tirt_si Then

            ' Heading of the tieback section.
            ttit = New RelETitolo(lin_txt_("- Verifica Tiranti", "- Tiebacks design", "- Justification des tirants", lc), 3, rl)

            Par = New RelEParagrafo(rl)
            Par.Inserisci(" ")

            ' CAS_tira decides whether a case appears in this section at all.
            Dim CAS_tira As Boolean
            ' These receive the last two arguments of the five-argument RisultatiPerCaso calls
            ' below. Only TIR_c_u and TIR_c_s are read afterwards, to build resa.
            Dim TIR_c_u As Double, TIR_v_u As Double, TIR_c_s As Double, TIR_v_s As Double

            ' TIR_a and TIR_am receive the two correlation factors from
            ' coeff_correlazione_tiranti. resa is the factor printed next to the status.
            Dim TIR_a As Double, TIR_am As Double, resa As Double

            ' chk_tir_AC and chk_tir_BU hold the steel and bond results for one tieback. chk_sol
            ' holds their combination.
            Dim chk_sol As RisultatoVerificaMuro
            Dim chk_tir_AC As RisultatoVerificaMuro
            Dim chk_tir_BU As RisultatoVerificaMuro

            ' ncascm is compared directly with each tieback node's horizontal displacement, in
            ' whatever units RIS_def_Ori holds. It does not pass through con.
            Dim ncascm As Double = 0.2

            ' Runs over every case. Cases without a tieback check are skipped entirely.
            For CAS_cz = 0 To CAS1_num - 1

                ' A case gets a tieback heading only when the steel or the bond check ran. Cases
                ' without either are skipped entirely, heading included.
                CAS_tira = RisultatiPerCaso(TipoVerificaMuro.TiranteAcciaio, CAS_cz) OrElse RisultatiPerCaso(TipoVerificaMuro.TiranteBulbo, CAS_cz)

                If CAS_tira Then

                    ' Level-4 case heading, with the same text as in the other sections.
                    ttit = New RelETitolo(lin_txt_("- Caso ", "- Case ", "- Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", 4, rl)

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    ' Tiebacks are indexed from 0 and shown as 1-based in the text.
                    For TIR_cz = 0 To ESG1_tirt_num - 1

                        ' This paragraph will hold the tieback name and status. The warnings and
                        ' data lines go into new paragraphs after it.
                        Par = New RelEParagrafo(rl)

                        ' This overload returns a RisultatoVerificaMuro for one tieback, and its
                        ' last two arguments are read afterwards. TIR_c_u and TIR_c_s are used
                        ' below only after these calls.
                        chk_tir_AC = RisultatiPerCaso(TipoVerificaMuro.TiranteAcciaio, CAS_cz, TIR_cz, TIR_c_u, TIR_v_u)
                        ' The bond call fills TIR_c_s and TIR_v_s in the same way.
                        chk_tir_BU = RisultatiPerCaso(TipoVerificaMuro.TiranteBulbo, CAS_cz, TIR_cz, TIR_c_s, TIR_v_s)

                        ' The shown factor is the smaller one when both checks ran, the single one
                        ' when only one ran, and 1 when neither ran. Example: steel 1.85 and bond
                        ' 1.32 give 1.32.
                        resa = 1

                        ' Nessuno marks a check that did not run for this tieback. The four
                        ' branches cover every combination of the two results.
                        If chk_tir_BU <> RisultatoVerificaMuro.Nessuno Then
                            If chk_tir_AC <> RisultatoVerificaMuro.Nessuno Then
                                resa = Math.Min(TIR_c_s, TIR_c_u)
                            Else
                                resa = TIR_c_s
                            End If
                        Else
                            If chk_tir_AC <> RisultatoVerificaMuro.Nessuno Then
                                resa = TIR_c_u
                            Else
                                resa = 1
                            End If
                        End If

                        ' Rounding happens before printing only. The pass or fail status comes
                        ' from CombinaTipoRisultati, not from resa.
                        resa = Math.Round(resa, 2)

                        ' CombinaTipoRisultati merges the steel and bond results into one status
                        ' for the line.
                        chk_sol = CombinaTipoRisultati(chk_tir_AC, chk_tir_BU)

                        ' The tieback name is printed in bold and numbered from 1. The status is
                        ' appended to the same paragraph.
                        Par.Inserisci(lin_txt_("Tirante ", "Tieback ", "Tirant ", lc) & (TIR_cz + 1).ToString, StileGrassettoB0)

                        ' Only Superata and NonSuperata add a status after the tieback name. Any
                        ' other combined result leaves the name alone.
                        If chk_sol = RisultatoVerificaMuro.Superata Then
                            ' Status and factor are printed in green, for example ' (Verificato:
                            ' fs=1.32)' in Italian.
                            Par.Inserisci(lin_txt_(" (Verificato: fs=", " (Acceptable: sf=", " (Vérifié: cs=", lc) & resa.ToString & ")", StileVerdeB0)
                        ElseIf chk_sol = RisultatoVerificaMuro.NonSuperata Then
                            Par.Inserisci(lin_txt_(" (Non Verificato: fs=", " (Failure: sf=", " (PAS Vérifié: cf=", lc) & resa.ToString & ")", StileRossoB0)
                        End If

                        ' The node index comes from FEM_pTir, so this reads the displacement of
                        ' the node where this tieback is attached.
                        If RIS_def_Ori(FEM_pTir(TIR_cz), CAS_cz) > ncascm Then
                            ' The oversize warning gets its own paragraph, after the name line.
                            Par = New RelEParagrafo(rl)
                            ' A purple style is built inline for each warning rather than kept in
                            ' a variable.
                            Par.Inserisci(lin_txt_("--> Tirante SOVRADIMENSIONATO!", "--> Tieback OVERSIZED!", "--> Tirant SURDIMENSIONNÉ!", lc), New RelStileTes(System.Drawing.Color.Purple))
                        End If

                        ' A negative axial force means the tieback is in compression. The warning
                        ' is added as its own paragraph, independent of the verdict.
                        If RIS_Tir_nor(TIR_cz, CAS_cz) < 0 Then
                            ' The warning is printed in purple so it stands apart from the green
                            ' and red status text.
                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_("--> Tirante COMPRESSO!", "--> Tieback IN COMPRESSION!", "--> Tirant COMPRIMÉ!", lc), New RelStileTes(System.Drawing.Color.Purple))
                        End If

                        Par = New RelEParagrafo(rl)
                        ' The prestress comes from input data, not from a per-case result array,
                        ' so it is the same in every case.
                        Par.Inserisci(lin_txt_("- pretensione = ", "- prestress level = ", "- force de précontrainte = ", lc))
                        Par.Inserisci(ESG1_tirt_PreT(TIR_cz), UMisConvenzioni.Tipologia.Forza, con, up)

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- lung. effettiva (bulbo) = ", "- effective length (grout bond) = ", "- longueur effective (scellée) = ", lc))
                        ' Effective bond length for this tieback and case, printed as a length.
                        Par.Inserisci(RIS_Tir_lef(TIR_cz, CAS_cz), UMisConvenzioni.Tipologia.Quote, con, up)

                        ' The bond pull-out limit is listed only when the bond check exists for
                        ' the case. The steel limit further down follows the steel check in the
                        ' same way.
                        If RisultatiPerCaso(TipoVerificaMuro.TiranteBulbo, CAS_cz) Then
                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_("- tiro limite (bulbo) = ", "- pullout resistance (grout bond) = ", "- résistance a l'arrachement (longueur scellée) = ", lc))
                            ' Pull-out resistance of the bond, read from RIS_Tir_tma.
                            Par.Inserisci(RIS_Tir_tma(TIR_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up)
                        End If

                        Par = New RelEParagrafo(rl)
                        ' The ratio is printed as plain text, rounded to two decimals, with no
                        ' unit.
                        Par.Inserisci(lin_txt_("- alfa (diam.Bulbo/diam.Perf) = ", "- alpha  (grout bond/borehole) = ", "- alpha  (diamètre bulbe/perforation) = ", lc) & Math.Round(RIS_Tir_alfa(TIR_cz, CAS_cz), 2).ToString)

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- Ds (bulbo) = ", "- Ds (grout bond) = ", "- Ds (bulbe) = ", lc))
                        ' Ds is printed as a length, and qs below it as a pressure, both through
                        ' con.
                        Par.Inserisci(RIS_Tir_ds(TIR_cz, CAS_cz), UMisConvenzioni.Tipologia.Quote, con, up)

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- qs (bulbo) = ", "- qs (grout bond) = ", "- qs (bulbe) = ", lc))
                        Par.Inserisci(RIS_Tir_Qs(TIR_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up)

                        If RisultatiPerCaso(TipoVerificaMuro.TiranteAcciaio, CAS_cz) Then
                            Par = New RelEParagrafo(rl)
                            ' The label text is the same in both branches. Only the stress
                            ' constant multiplied by the bar area differs.
                            If NOR_nor = NormativaUsata.EC Then
                                Par.Inserisci(lin_txt_("- tiro limite (acciaio) = ", "- allowable tension (steel) = ", "- tension admissible (acier) = ", lc))
                                ' The steel limit is the bar area times the maximum stress of the
                                ' chosen standard: MAT1_EC_tirt_Tmax_usato for EC,
                                ' MAT1_NTC_tirt_Tmax_usato otherwise.
                                Par.Inserisci(ESG1_tirt_Area(TIR_cz) * MAT1_EC_tirt_Tmax_usato, UMisConvenzioni.Tipologia.Forza, con, up)
                            Else
                                Par.Inserisci(lin_txt_("- tiro limite (acciaio) = ", "- allowable tension (steel) = ", "- tension admissible (acier) = ", lc))
                                ' Non-EC branch: the bar area times MAT1_NTC_tirt_Tmax_usato.
                                Par.Inserisci(ESG1_tirt_Area(TIR_cz) * MAT1_NTC_tirt_Tmax_usato, UMisConvenzioni.Tipologia.Forza, con, up)
                            End If
                        End If

                        Par = New RelEParagrafo(rl)
                        ' Applied tension on one tieback, scaled from the per-module value as
                        ' explained below.
                        Par.Inserisci(lin_txt_("- tiro applicato (tirante) = ", "- applied tension (tieback) = ", "- effort de traction (tirante = ", lc))
                        ' Converts the per-module axial force into the force on one tieback: value
                        ' × spacing / module width. Example: 30 per module of 1.0 with spacing 2.4
                        ' gives 72. A zero module width divides a Double by zero, which gives
                        ' infinity or NaN, not an exception.
                        Par.Inserisci(RIS_Tir_nor(TIR_cz, CAS_cz) * ESG1_tirt_dst_T(TIR_cz) / ESG1_intmod_val, UMisConvenzioni.Tipologia.Forza, con, up)

                        Par = New RelEParagrafo(rl)
                        ' Heading of the safety-factor block, followed by three factor lines.
                        Par.Inserisci(lin_txt_("Coeff. di sicurezza adottati:", "Applied safety factors:", "Coefficients de sécurité:", lc))

                        Par = New RelEParagrafo(rl)
                        ' The label is built from three runs: the translated prefix, a
                        ' subscript-type 'g', then ' R = '.
                        Par.Inserisci(lin_txt_("- coeff. ", "- factor ", "- coeff. ", lc))
                        Par.Inserisci("g", RelStileTes.RelCarTipo.Pedice)
                        Par.Inserisci(lin_txt_(" R = ", " R = ", " R = ", lc))
                        ' The durability class of the tieback's bulb, looked up through
                        ' ESG1_tirt_indB, picks the temporary or the permanent factor.
                        If ESG1_bulb_dutsva(ESG1_tirt_indB(TIR_cz)) = Geo.BustDoixDurata.Provvisoria Then
                            ' The translated text carries a {0} placeholder, which String.Format
                            ' fills with NOR_NTC_R3_apr.
                            Par.Inserisci(String.Format(lin_txt_("{0} (Provvisorio) ", "{0} (Temporary) ", "{0} (Provisoire) ", lc), NOR_NTC_R3_apr))
                        Else
                            ' Permanent bulbs use NOR_NTC_R3_ape in the same way.
                            Par.Inserisci(String.Format(lin_txt_("{0} (Permanente) ", "{0} (Permanent) ", "{0} (Permanent) ", lc), NOR_NTC_R3_ape))
                        End If

                        '---coeff correlazione
                        If ESG1_bulb_tsusva(ESG1_tirt_indB(TIR_cz)) = Geo.BustDoixTipoSuolo.PressioneLimite Then
                            ' The correlation factors take a count of soil measurements. A type of
                            ' 0 means a single value, so 1 is passed; otherwise the stored count
                            ' is used. The limit-pressure soil kind reads pl data, and every other
                            ' kind reads Nspt data.
                            If ESG1_bulb_plTipo(ESG1_tirt_indB(TIR_cz)) = 0 Then
                                ' A single measurement passes a count of 1.
                                coeff_correlazione_tiranti(1, TIR_a, TIR_am)
                            Else
                                ' Otherwise the stored count of pl values is passed.
                                coeff_correlazione_tiranti(ESG1_bulb_plNum(ESG1_tirt_indB(TIR_cz)), TIR_a, TIR_am)
                            End If
                        ElseIf ESG1_bulb_sptTipo(ESG1_tirt_indB(TIR_cz)) = 0 Then
                            ' Nspt side: a type of 0 also passes a count of 1.
                            coeff_correlazione_tiranti(1, TIR_a, TIR_am)
                        Else
                            coeff_correlazione_tiranti(ESG1_bulb_sptNum(ESG1_tirt_indB(TIR_cz)), TIR_a, TIR_am)
                        End If

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- coeff. ", "- factor ", "- coeff. ", lc))
                        ' A subscript-type 'z', then 'a3 = ' and the first correlation factor.
                        Par.Inserisci("z", RelStileTes.RelCarTipo.Pedice)
                        ' TIR_a and TIR_am come from coeff_correlazione_tiranti just above and are
                        ' printed unrounded.
                        Par.Inserisci("a3 = " & TIR_a.ToString)

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- coeff. ", "- factor ", "- coeff. ", lc))
                        Par.Inserisci("z", RelStileTes.RelCarTipo.Pedice)
                        ' The second correlation factor, TIR_am, is also printed unrounded.
                        Par.Inserisci("a4 = " & TIR_am.ToString)

                        '-------------------------------------------------------------------------------------------dati Bustamante-Doix
                        Par = New RelEParagrafo(rl)
                        ' Heading of the bulb data block. Every line below reads the bulb that
                        ' ESG1_tirt_indB assigns to this tieback.
                        Par.Inserisci(lin_txt_("Dati per Bustamante-Doix:", "Data for the Bustamante and Doix method:", "Données pour la méthode de Bustamante-Doix:", lc))

                        Par = New RelEParagrafo(rl)
                        ' These lin_txt_ calls take an enumerated bulb setting and lc, a different
                        ' overload from the three-string form used elsewhere.
                        Par.Inserisci(lin_txt_("- tipo di terreno = ", "- soil type = ", "- sol = ", lc) & lin_txt_(ESG1_bulb_tsusva(ESG1_tirt_indB(TIR_cz)), lc))

                        Par = New RelEParagrafo(rl)
                        ' Grouting process, anchor type and duration are all enumerated settings
                        ' turned into text by lin_txt_.
                        Par.Inserisci(lin_txt_("- tipo di iniezione = ", "- grouting process = ", "- mode d'injection = ", lc) & lin_txt_(ESG1_bulb_tivsva(ESG1_tirt_indB(TIR_cz)), lc))

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- tipo di ancoraggio = ", "- anchor type = ", "- type d'ancrage = ", lc) & lin_txt_(ESG1_bulb_tstsva(ESG1_tirt_indB(TIR_cz)), lc))

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- durata = ", "- duration (service life) = ", "- durée d'utilisation = ", lc) & lin_txt_(ESG1_bulb_dutsva(ESG1_tirt_indB(TIR_cz)), lc))

                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(lin_txt_("- diametro di perforazione = ", "- drilled borehole diameter = ", "- diamètre de perforation = ", lc))
                        ' Borehole diameter, printed as a length through con.
                        Par.Inserisci(ESG1_bulb_dpesva(ESG1_tirt_indB(TIR_cz)), UMisConvenzioni.Tipologia.Quote, con, up)

                        Par = New RelEParagrafo(rl)
                        ' Printed with plain ToString and no unit.
                        Par.Inserisci(lin_txt_("- % alfa min-max = ", "- % alpha min-max = ", "- % alpha min-max = ", lc) & ESG1_bulb_alfsva(ESG1_tirt_indB(TIR_cz)).ToString)

                        ' The printed soil data branch in the same way as the correlation factors
                        ' above: a single value when the type is 0, minimum, mean and count
                        ' otherwise. The lines listed therefore match the count that was used.
                        If ESG1_bulb_tsusva(ESG1_tirt_indB(TIR_cz)) = Geo.BustDoixTipoSuolo.PressioneLimite Then
                            If ESG1_bulb_plTipo(ESG1_tirt_indB(TIR_cz)) = 0 Then
                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(lin_txt_("- resistenza del terreno (pl) = ", "- soil strength (pl) = ", "- pression limite du sol (pl) = ", lc))
                                ' A single pl value, printed as a pressure.
                                Par.Inserisci(ESG1_bulb_plsva(ESG1_tirt_indB(TIR_cz)), UMisConvenzioni.Tipologia.Pressione, con, up)
                            Else
                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(lin_txt_("- resistenza del terreno (pl Minimo) = ", "- soil strength (pl Min) = ", "- pression limite du sol (pl Min) = ", lc))
                                ' Minimum, mean and count of pl. The count is a plain number.
                                Par.Inserisci(ESG1_bulb_plMin(ESG1_tirt_indB(TIR_cz)), UMisConvenzioni.Tipologia.Pressione, con, up)

                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(lin_txt_("- resistenza del terreno (pl Medio) = ", "- soil strength (pl Avg) = ", "- pression limite du sol (pl Moyen) = ", lc))
                                Par.Inserisci(ESG1_bulb_plMed(ESG1_tirt_indB(TIR_cz)), UMisConvenzioni.Tipologia.Pressione, con, up)

                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(lin_txt_("- resistenza del terreno (numero di pl) = ", "- soil strength (num. of pl) = ", "- pression limite du sol (num. de pl) = ", lc) & ESG1_bulb_plNum(ESG1_tirt_indB(TIR_cz)).ToString)
                            End If
                        ElseIf ESG1_bulb_sptTipo(ESG1_tirt_indB(TIR_cz)) = 0 Then
                            Par = New RelEParagrafo(rl)
                            ' Nspt values are counts, so they are printed with ToString and no
                            ' unit, while the pl pressures go through con.
                            Par.Inserisci(lin_txt_("- resistenza del terreno (Nspt) = ", "- soil strength (Nspt) = ", "- pression limite du sol (Nspt) = ", lc) & ESG1_bulb_sptsva(ESG1_tirt_indB(TIR_cz)).ToString)
                        Else
                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_("- resistenza del terreno (Nspt Minimo) = ", "- soil strength (Nspt Min) = ", "- ression limite du sol (Nspt Min) = ", lc) & ESG1_bulb_sptMin(ESG1_tirt_indB(TIR_cz)).ToString)
                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_("- resistenza del terreno (Nspt Medio) = ", "- soil strength (Nspt Avg) = ", "- ression limite du sol (Nspt Moyen) = ", lc) & ESG1_bulb_sptMed(ESG1_tirt_indB(TIR_cz)).ToString)
                            Par = New RelEParagrafo(rl)
                            Par.Inserisci(lin_txt_("- resistenza del terreno (numero di Nspt) = ", "- soil strength (num. of Nspt) = ", "- ression limite du sol (num. de Nspt) = ", lc) & ESG1_bulb_sptNum(ESG1_tirt_indB(TIR_cz)).ToString)
                        End If

                        ' Blank paragraph between tiebacks.
                        Par = New RelEParagrafo(rl)
                        Par.Inserisci(" ")

                    Next
                End If
            Next

        End If

        ' The pile sections appear only when the wall has piles. The pile-head table and the
        ' detailed pile tables have separate conditions.
        If ESG1_pali_si Then

            ' Heading of the pile section.
            ttit = New RelETitolo(lin_txt_("- Azioni in testa ai pali", _
                                           "- Actions on pile's head", _
                                           "- Efforts en tête de chaque pieu", lc), 3, rl)

            Par = New RelEParagrafo(rl)
            Par.Inserisci(" ")

            ' nPA_cz indexes piles in the pile-head table. The detailed tables use Pa_cz.
            Dim nPA_cz As Integer
            ' True when any of the three pile resistance checks exists for the case.
            Dim CAS_palo As Boolean

            For CAS_cz = 0 To CAS1_num - 1

                ' A case gets the pile-head table only when one of the three pile resistance
                ' checks exists for it.
                CAS_palo = RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaCompressione, CAS_cz) OrElse _
                           RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaTrazione, CAS_cz) OrElse _
                           RisultatiPerCaso(TipoVerificaMuro.PaloResistenzaLaterale, CAS_cz)

                If CAS_palo Then

                    ttit = New RelETitolo(lin_txt_("- Caso ", "- Case ", "- Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", 4, rl)

                    Par = New RelEParagrafo(rl)
                    Par.Inserisci(" ")

                    ' Pile-head table: one header row and one row per pile, with no unit row,
                    ' spacer or caption.
                    tabe = New RelETabella(rl)
                    trig = New RelTabRiga(tabe)
                    cell = New RelTabCella(trig)
                    ' Four columns: pile number, N, T and M. The force and moment units are
                    ' appended in the header cells themselves, with no separate unit row.
                    cell.Inserisci(lin_txt_("palo", "pile", "pieu", lc), StileGrassetto)
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("N", StileGrassetto)
                    ' The unit follows the symbol in the same bold header cell.
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileGrassetto)
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("T ", StileGrassetto)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileGrassetto)
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    cell = New RelTabCella(trig)
                    cell.Inserisci("M ", StileGrassetto)
                    cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileGrassetto)
                    cell.StileCrea()
                    cell.Stile.RigaInf = False
                    cell.Stile.SfoColore = Drawing.Color.LightGray

                    ' One row per pile, numbered from 1 in the report while indexed from 0 here.
                    For nPA_cz = 0 To ESG1_pali_num - 1
                        trig = New RelTabRiga(tabe)
                        cell = New RelTabCella(trig)
                        ' These body cells are centred. The verification tables set no alignment
                        ' on their value cells.
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Centro
                        ' Pile number, counted from 1 in the report.
                        cell.Inserisci((nPA_cz + 1).ToString, StileG)

                        cell = New RelTabCella(trig)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Centro
                        ' Same scaling as the tieback force: per-module value × pile spacing /
                        ' module width gives the force or moment on one pile.
                        cell.Inserisci(RIS_Pal_N(nPA_cz, CAS_cz) * ESG1_pali_dst_P(nPA_cz) / ESG1_intmod_val, UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Centro
                        ' The shear on one pile is scaled like N.
                        cell.Inserisci(RIS_Pal_T(nPA_cz, CAS_cz) * ESG1_pali_dst_P(nPA_cz) / ESG1_intmod_val, UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                        cell = New RelTabCella(trig)
                        cell.StileCrea()
                        cell.Stile.Allineamento = RelStileCel.RelAllCella.Centro
                        ' The moment on one pile is scaled the same way.
                        cell.Inserisci(RIS_Pal_M(nPA_cz, CAS_cz) * ESG1_pali_dst_P(nPA_cz) / ESG1_intmod_val, UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                    Next

                End If

                ' The detailed tables do not depend on CAS_palo. They run for every case that has
                ' one of these three checks, whenever FEM_temp_pali_mod is 2.
                If FEM_temp_pali_mod = 2 Then    'modello elasto-plastico
                    ' At least one of the three detailed pile checks must exist for the case.
                    If RisultatiPerCaso(TipoVerificaMuro.PaloPressoFlessione, CAS_cz) OrElse _
                       RisultatiPerCaso(TipoVerificaMuro.PaloTaglio, CAS_cz) OrElse _
                       RisultatiPerCaso(TipoVerificaMuro.PaloTensioneIdeale, CAS_cz) Then

                        ' CAS_pr is reused here per pile. The stem section is finished by now, and
                        ' the flag is reset for each pile before deciding on that pile's chart.
                        For Pa_cz = 0 To ESG1_pali_num - 1
                            ' Reset for each pile. Both branches below set CAS_pr to True, so
                            ' every pile handled in this loop gets its chart.
                            CAS_pr = False

                            ' Piles other than micropiles get two tables, bending and shear. A
                            ' micropile gets one table that checks ideal stress against yield
                            ' stress.
                            If ESG1_pali_tipo(Pa_cz) <> Tipo_Palo.micropalo Then
                                ' Branch for every pile type other than the micropile.
                                CAS_pr = True

                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(" ")

                                tabe = New RelETabella(rl)

                                '1ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                ' The pile number, Pa_cz + 1, is inserted into the translated
                                ' title through {0}.
                                cell.Inserisci(String.Format(lin_txt_("Palo {0}, presso-flessione", "Pile {0}, bending+compression", "Pieu {0}, moment+axial", lc), Pa_cz + 1), StileGrassetto)
                                ' Nine columns: level, N, V, M, bullet, positive and negative
                                ' resisting moments, FS and the verdict.
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '2ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Normale", "Axial force", "Effort normal", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Mom.Res.POS", "Ben.Res.POS", "Mom.Flé.POS", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Mom.Res.NEG", "Ben.Res.NEG", "Mom.Flé.NÉG", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '3ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(">1/<1", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray


                                ' Pile stations run from 0 to RIS_num_pal - 1 and include both
                                ' ends, unlike the stem and footing tables, which drop the first
                                ' and last station.
                                For rg_cz = 0 To RIS_num_pal(Pa_cz) - 1

                                    trig = New RelTabRiga(tabe)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_quo_pal(Pa_cz, rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    ' Pile arrays are indexed by pile, station and case.
                                    cell.Inserisci(RIS_sol_pal_Nor(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Tag(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Mom(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci("•", StileG)
                                    cell.StileCrea()
                                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                    cell = New RelTabCella(trig)
                                    ' Positive and negative resisting moments of the pile section.
                                    cell.Inserisci(RIS_sol_pal_SMomResPos(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_SMomResNeg(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    ' Four-way display applied to RIS_sol_pal_S_Mom_fs.
                                    If RIS_sol_pal_S_Mom_fs(Pa_cz, rg_cz, CAS_cz) > 100 Then
                                        cell.Inserisci("> 100", StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    ElseIf RIS_sol_pal_S_Mom_fs(Pa_cz, rg_cz, CAS_cz) < -100 Then
                                        cell.Inserisci("< 100", StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    ElseIf RIS_sol_pal_S_Mom_fs(Pa_cz, rg_cz, CAS_cz) >= 1 Then

                                        cell.Inserisci(Math.Round(RIS_sol_pal_S_Mom_fs(Pa_cz, rg_cz, CAS_cz), 2).ToString, StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    Else
                                        cell.Inserisci(Math.Round(RIS_sol_pal_S_Mom_fs(Pa_cz, rg_cz, CAS_cz), 2).ToString, StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    End If
                                Next

                                '5ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False

                                '6ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False
                                ' Caption of the pile bending table. The pile shear table reuses
                                ' it.
                                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il palo, ", _
                                                        "Axial force, Shear force and Bending moment along the pile, ", _
                                                        "Effort normal, effort tranchant et moment fléchissant le long du pieu, ", lc), StileN)
                                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                                'pali
                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(" ")

                                ' Second table for the same pile, for shear.
                                tabe = New RelETabella(rl)

                                '1ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                ' Title of the pile shear table. The pile number comes in through
                                ' {0}.
                                cell.Inserisci(String.Format(lin_txt_("Palo {0}, taglio", "Pile {0}, shear", "Pieu {0}, effort tranchent", lc), Pa_cz + 1), StileGrassetto)
                                ' Ten columns: level, N, V, M, bullet, Vrcd or Vrd,max, Vrsd or
                                ' Vrd,s, resisting shear, FS and the verdict.
                                cell.IntervalloColonne = 10
                                cell.StileCrea()
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '2ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Normale", "Axial force", "Effort normal", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                ' The labels follow the chosen standard in the same way as the
                                ' stem shear table.
                                If NOR_nor = NormativaUsata.EC Then
                                    cell.Inserisci("Vrd,max")
                                Else
                                    cell.Inserisci("Vrcd")
                                End If
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                If NOR_nor = NormativaUsata.EC Then
                                    cell.Inserisci("Vrd,s")
                                Else
                                    cell.Inserisci("Vrsd")
                                End If
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Tag.Res.", "She.Res.", "Tra.Rés.", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '3ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(">1/<1", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray


                                ' Same station range as the pile bending table, both ends
                                ' included.
                                For rg_cz = 0 To RIS_num_pal(Pa_cz) - 1

                                    trig = New RelTabRiga(tabe)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_quo_pal(Pa_cz, rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Nor(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Tag(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Mom(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci("•", StileG)
                                    cell.StileCrea()
                                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                    cell = New RelTabCella(trig)
                                    ' The stirrup-type resistances of the pile section are always
                                    ' shown here. In the stem shear table fe_stf_si controls them.
                                    cell.Inserisci(RIS_sol_pal_STagVrcd(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_STagVrsd(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    ' Resisting shear of the pile section.
                                    cell.Inserisci(RIS_sol_pal_STagRes(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)


                                    cell = New RelTabCella(trig)

                                    ' The factor is read once into s_tag_val, and the same
                                    ' four-way display as the other tables follows.
                                    Dim s_tag_val As Double = RIS_sol_pal_S_Tag_fs(Pa_cz, rg_cz, CAS_cz)

                                    If s_tag_val > 100 Then
                                        cell.Inserisci("> 100", StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    ElseIf s_tag_val < -100 Then
                                        cell.Inserisci("< 100", StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    ElseIf s_tag_val >= 1 Then

                                        cell.Inserisci(Math.Round(s_tag_val, 2).ToString, StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    Else
                                        cell.Inserisci(Math.Round(s_tag_val, 2).ToString, StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    End If
                                Next

                                '5ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 10
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False

                                '6ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 10
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False
                                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il palo, ", _
                                                        "Axial force, Shear force and Bending moment along the pile, ", _
                                                        "Effort normal, effort tranchant et moment fléchissant le long du pieu, ", lc), StileN)
                                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                            Else
                                ' Micropile branch: a single table that checks ideal stress.
                                CAS_pr = True

                                Par = New RelEParagrafo(rl)
                                Par.Inserisci(" ")

                                tabe = New RelETabella(rl)

                                '1ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                ' A single micropile title covers bending, compression and shear.
                                cell.Inserisci(String.Format(lin_txt_("Palo {0}, presso-flessione e taglio", "Pile {0}, bending+compression+shear", "Pieu {0}, moment+axial+tranchant", lc), Pa_cz + 1), StileGrassetto)
                                ' Nine columns: level, N, V, M, bullet, σid, fyd, FS and the
                                ' verdict.
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '2ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("quota", "level", "niveau", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Normale", "Axial force", "Effort normal", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Taglio", "Shear force", "Effort tranchant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("Momento", "Bending moment", "Moment fléchissant", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                ' The header is built from two runs: 's' with the Pedice character
                                ' type and 'id' placed with Intermedio.
                                cell.Inserisci("s", RelStileTes.RelCarTipo.Pedice)
                                cell.Inserisci("id", RelStileTes.RelPosTesto.Intermedio)
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                ' Same two-run pattern for the yield label: 'f' and then 'yd' with
                                ' Intermedio.
                                cell.Inserisci("f")
                                cell.Inserisci("yd", RelStileTes.RelPosTesto.Intermedio)
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(lin_txt_("FS", "SF", "CS", lc))
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ")
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                '3ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Quote, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Forza, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Momento, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci("•", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray
                                cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                cell = New RelTabCella(trig)
                                ' Both stress columns take the Pressione unit.
                                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniSimbolo, StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(">1/<1", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray

                                cell = New RelTabCella(trig)
                                cell.Inserisci(" - ", StileN)
                                cell.StileCrea()
                                cell.Stile.RigaSup = False
                                cell.Stile.SfoColore = Drawing.Color.LightGray


                                ' Full station range, both ends included.
                                For rg_cz = 0 To RIS_num_pal(Pa_cz) - 1

                                    trig = New RelTabRiga(tabe)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_quo_pal(Pa_cz, rg_cz), UMisConvenzioni.Tipologia.Quote, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Nor(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Tag(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Forza, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci(RIS_sol_pal_Mom(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Momento, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    cell.Inserisci("•", StileG)
                                    cell.StileCrea()
                                    cell.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra

                                    cell = New RelTabCella(trig)
                                    ' Ideal stress per pile, station and case.
                                    cell.Inserisci(RIS_sol_pal_SSigId(Pa_cz, rg_cz, CAS_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    ' The yield stress is a single value per pile, so this column
                                    ' repeats it on every row.
                                    cell.Inserisci(tensione_snervamento_pal(Pa_cz), UMisConvenzioni.Tipologia.Pressione, con, up.OpzioniNumero, StileG)

                                    cell = New RelTabCella(trig)
                                    ' Same four-way display, applied to the ideal-stress factor.
                                    If RIS_sol_pal_S_SigId_fs(Pa_cz, rg_cz, CAS_cz) > 100 Then
                                        cell.Inserisci("> 100", StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    ElseIf RIS_sol_pal_S_SigId_fs(Pa_cz, rg_cz, CAS_cz) < -100 Then
                                        cell.Inserisci("< 100", StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    ElseIf RIS_sol_pal_S_SigId_fs(Pa_cz, rg_cz, CAS_cz) >= 1 Then

                                        cell.Inserisci(Math.Round(RIS_sol_pal_S_SigId_fs(Pa_cz, rg_cz, CAS_cz), 2).ToString, StileVerde)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Verificato", "Satisfactory", "Vérifié", lc), StileN)

                                    Else
                                        cell.Inserisci(Math.Round(RIS_sol_pal_S_SigId_fs(Pa_cz, rg_cz, CAS_cz), 2).ToString, StileRosso)

                                        cell = New RelTabCella(trig)
                                        cell.Inserisci(lin_txt_("Non Verificato", "Failure", "PAS Vérifié", lc), StileGCadFs)

                                    End If
                                Next

                                '5ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False

                                '6ª linea
                                trig = New RelTabRiga(tabe)
                                cell = New RelTabCella(trig)
                                cell.IntervalloColonne = 9
                                cell.StileCrea()
                                cell.Stile.RigaInf = False
                                cell.Stile.RigaDes = False
                                cell.Stile.RigaSin = False
                                cell.Inserisci(lin_txt_("Sforzo Normale, Taglio e Momento lungo il palo, ", _
                                                        "Axial force, Shear force and Bending moment along the pile, ", _
                                                        "Effort normal, effort tranchant et moment fléchissant le long du pieu, ", lc), StileN)
                                cell.Inserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                            End If

                            'img
                            If CAS_pr Then

                                ' Each pile gets its own chart file from GetTempFileName. Pa_cz
                                ' tells the chart routine which pile to draw.
                                Par = New RelEParagrafo(rl)
                                ' Spacer before each pile chart.
                                Par.Inserisci(" ")

                                PercorsoImm = System.IO.Path.GetTempFileName()
                                Img_Sollecitazioni_pal(PercorsoImm, CAS_cz, Pa_cz, lc)
                                Img = New RelEImmagine(PercorsoImm, RelImmagine.RelImgFormato.Metafile, _
                                                       RelStileImm.RelDimImmagine.Schema, _
                                                       CSng(g_dp.ParGlo(1).ParDouble(0)), CSng(g_dp.ParGlo(1).ParDouble(1)), rl)
                                ' Caption with the pile number inserted through {0}, then the case
                                ' identification.
                                Img.DidInserisci(String.Format(lin_txt_("Sollecitazioninel palo {0}, ", "Forces along the pile {0}, ", "Efforts le long du pieu {0}, ", lc), Pa_cz + 1))
                                Img.DidInserisci(lin_txt_("per il Caso ", "for the Load Case ", "pour le Cas ", lc) & (CAS_cz + 1).ToString & " ( " & CAS1_nome(CAS_cz).ToString & " [ " & CAS1_tipo(CAS_cz).ToString & " ] - " & CAS1_desc(CAS_cz) & " )", StileN)

                            End If
                        Next

                    End If
                End If
            Next

        End If

    End Sub

End Module
