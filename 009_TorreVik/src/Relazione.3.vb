' Builds the reinforcement chapter of a multilingual report by appending titles, paragraphs, SVG
' drawings and tables to the report object `rl`. Every label is passed as Italian, English and
' French variants to `lin_txt_` together with `lc`, and every measured value goes through
' `Inserisci` with a `UMisConvenzioni.Tipologia` and `con`, so units follow the report's
' conventions. The rebar data lives in module-level arrays and flags from the imported modules
' rather than in parameters. Drawings are made by configuring one shared `OpzioniDisegno`, letting
' `Img_Geometria` write an SVG to a temporary file, then embedding that file. Each optional
' section is emitted only when its flag is True, in a fixed order that ends with `Cap_Computo`.
Imports MideVan

Imports System.Math
Imports TorreVik.Module1
Imports TorreVik.Module1_mur

Partial Module Relazione
    ''' <summary>
    ''' Writes the whole reinforcement section into `rl`; elements are built against `rl`, a table
    ''' or a row, so their order in the report follows the order of these statements.
    ''' </summary>
    Public Sub Cap_Armatura(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)
        Dim fn_tmp As String
        Dim opz_txt As UMis.OpzTesto
        Dim cmd As OpzioniDisegno = New OpzioniDisegno
        Dim imm As RelEImmagine
        Dim par As RelEParagrafo
        Dim tab As RelETabella
        Dim cel As RelTabCella
        Dim tit As RelETitolo
        Dim rig As RelTabRiga
        Dim sfa_tit As New RelStileTes
        ' Character height 8 is used below for the per-vertex coordinate text and the closing
        ' caption of the bar table.
        sfa_tit.CarAltezza = 8
        Dim normale As New RelStileTes
        Dim sfa_end As New RelStileTes
        ' This bold style heads the footing-key paragraph; `grassetto` is the bold style used for
        ' the table headers.
        sfa_end.Grassetto = True
        Dim grassetto As New RelStileTes
        grassetto.Grassetto = True
        Dim corsivo As New RelStileTes
        corsivo.Corsivo = True
        '
        opz_txt = UMis.OpzTesto.Predefinito
        '
        '
        tit = New RelETitolo(lin_txt_("- Armatura", "- Reinforcing bars", "- Ferraillage", lc), 2, rl)
        ' A paragraph holding a single space serves as vertical spacing after each title.
        par = New RelEParagrafo(rl)
        par.Inserisci(" ")
        '
        tit = New RelETitolo(lin_txt_("- Muro e fondazione con esplosi", "- Wall and footing, with rebar detail", "- Voile et semelle, avec schéma du ferraillage", lc), 3, rl)
        par = New RelEParagrafo(rl)
        par.Inserisci(" ")
        '
        fn_tmp = IO.Path.GetTempFileName
        '
        cmd.ImpostaDefault_Armatura()
        ' Sets -1 just after the defaults so the overall wall-and-footing drawing is produced, not
        ' the view of one bar; the loop below sets a bar index instead.
        cmd.dis_mur_arm_punf = -1
        ' `Img_Geometria` must fill `fn_tmp` before the image element is created from it on the
        ' next line.
        Img_Geometria(fn_tmp, cmd, lc)
        ' The two size arguments come from the first two `ParDouble` values of `g_dp.ParGlo(1)`.
        imm = New RelEImmagine(fn_tmp, RelImmagine.RelImgFormato.Svg, RelStileImm.RelDimImmagine.Adattabile, g_dp.ParGlo(1).ParDouble(0), g_dp.ParGlo(1).ParDouble(1), rl)
        '
        '
        '
        If rel_cb_19 = True Then
            tit = New RelETitolo(lin_txt_("- Ferri", "- Rebar list.", "- Ferraillage", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
            '
            tab = New RelETabella(rl)
            ' The header spans two rows; the first row hides its bottom border and the second
            ' hides its top border, so each column reads as one two-line label such as "Bar /
            ' (scheme)".
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("Ferro", "Bar", "Barre", lc), grassetto)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("dati", "data", "données", lc), grassetto)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("coordinate", "coordinates", "coordonnées", lc), grassetto)
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            ' Second header row, completing the labels started in the row above: "(scheme)",
            ' "bar", "(x;z)".
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("(schema)", "(scheme)", "(schéma)", lc), grassetto)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci(lin_txt_("ferro", "bar", "barre", lc), grassetto)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            cel = New RelTabCella(rig)
            cel.Inserisci("(x;z)", grassetto)
            cel.StileCrea()
            cel.Stile.RigaSup = False
            cel.Stile.SfoColore = Drawing.Color.LightGray
            '
            For fe = 0 To fe1_nrofor - 1
                ' One table row per bar, indices 0 to `fe1_nrofor - 1`; with a count of 0 the
                ' table holds only the header and closing rows.
                rig = New RelTabRiga(tab)
                '
                cel = New RelTabCella(rig)
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.MezzoCentro
                ' A fresh temporary file is requested for each bar, so each cell image gets its
                ' own SVG and the earlier drawing is not overwritten.
                fn_tmp = IO.Path.GetTempFileName
                cmd.dis_mur_arm_punf = fe
                cmd.ImpostaDefault_Armatura_tab()
                ' `dis_ter_ind` is assigned after `ImpostaDefault_Armatura_tab`, so that call
                ' cannot replace the bar index for this drawing.
                cmd.dis_ter_ind = fe
                Img_Geometria(fn_tmp, cmd, lc)
                ' Embeds the bar's sketch in the first cell with size arguments 5 and 7 and
                ' adaptable sizing.
                cel.Immagine(fn_tmp, RelImmagine.RelImgFormato.Svg, RelStileImm.RelDimImmagine.Adattabile, 5, 7)
                '
                cel = New RelTabCella(rig)
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro
                ' Bars are shown 1-based, so index 0 prints as "- 1 -".
                cel.Inserisci("- " & (fe + 1).ToString & " -", normale)
                cel.ACapo()
                cel.Inserisci(lin_txt_("gruppo = ", "group = ", "groupe = ", lc) & fe1_gruppo(fe).ToString, normale)
                cel.ACapo()
                cel.Inserisci(lin_txt_("num. ferri = ", "num. of bars = ", "nombre de barres = ", lc) & fe1_nrofer(fe).ToString, normale)
                cel.ACapo()
                cel.Inserisci("Ø = ")
                ' Diameters use the millimetre type, while lengths and coordinates use
                ' `Lineare_Media`, so each is formatted under its own convention in `con`.
                cel.Inserisci(fe1_diamet(fe), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt, normale)
                cel.ACapo()
                cel.Inserisci(lin_txt_("lunghezza = ", "length = ", "longueur = ", lc), normale)
                ' The length shown is computed by `LunghezzaFormaFerro_` from the bar's shape, not
                ' read from a stored array.
                cel.Inserisci(LunghezzaFormaFerro_(fe), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt, normale)
                cel.ACapo()
                cel.Inserisci(lin_txt_("descrizione = ", "description = ", "description = ", lc) & fe1_etiche(fe), normale)
                cel.ACapo()
                cel.Inserisci(lin_txt_("tipo = ", "type = ", "type = ", lc) & fe1_tipfer(fe), normale)
                '
                cel = New RelTabCella(rig)
                cel.StileCrea()
                cel.Stile.Allineamento = RelStileCel.RelAllCella.Centro

                ' Lists the bar's vertices, `fe1_nrover(fe)` of them, each as "n (x;z) unit" with
                ' n starting at 1; with zero vertices the cell stays empty.
                For ve = 0 To fe1_nrover(fe) - 1
                    cel.Inserisci((ve + 1).ToString & " (", sfa_tit)
                    ' Only the number part of the options is passed here, so the unit is left out
                    ' inside the parentheses; `OpzioniSimbolo` then adds it once after the closing
                    ' parenthesis.
                    cel.Inserisci(fe1_Xfor(fe, ve), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt.OpzioniNumero, sfa_tit)
                    cel.Inserisci(";", sfa_tit)
                    cel.Inserisci(fe1_Zfor(fe, ve), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt.OpzioniNumero, sfa_tit)
                    cel.Inserisci(")", sfa_tit)
                    cel.Inserisci(UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt.OpzioniSimbolo, sfa_tit)
                    '
                    If ve < fe1_nrover(fe) - 1 Then
                        cel.ACapo()
                    End If
                Next
            Next
            '
            rig = New RelTabRiga(tab)
            ' Two closing rows span all 3 columns with their bottom, left and right borders
            ' removed; the first stays empty as a gap and the second carries the caption.
            cel = New RelTabCella(rig)
            cel.IntervalloColonne = 3
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            rig = New RelTabRiga(tab)
            cel = New RelTabCella(rig)
            cel.IntervalloColonne = 3
            cel.StileCrea()
            cel.Stile.RigaInf = False
            cel.Stile.RigaDes = False
            cel.Stile.RigaSin = False
            cel.Inserisci(lin_txt_("- Ferri", "- Rebar list.", "- Barres", lc), sfa_tit)
            '
            '
            If ESG1_dent_si = True Then
                ' The footing-key block sits inside the bar-list condition, so it appears only
                ' when `rel_cb_19` is also True.
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- Armatura Dente di fondazione : ", "- Rebars for the footing key : ", "- Schéma des barre pour la bêche : ", lc), sfa_end)
                Dim poliD As G2dPolilinea
                ' Five vertices with the last equal to the first make a closed outline through the
                ' four `cpD_fx`/`cpD_fz` points, so `Lunghezza` gives their full perimeter.
                poliD = New G2dPolilinea(5)
                poliD.Vertice(0) = New G2dPunto(cpD_fx(0), cpD_fz(0))
                poliD.Vertice(1) = New G2dPunto(cpD_fx(1), cpD_fz(1))
                poliD.Vertice(2) = New G2dPunto(cpD_fx(2), cpD_fz(2))
                poliD.Vertice(3) = New G2dPunto(cpD_fx(3), cpD_fz(3))
                poliD.Vertice(4) = poliD.Vertice(0)
                '
                Dim xD As Double
                Dim zD As Double
                ' `xD` is half of the interval divided by the bar count, and `zD` doubles it back,
                ' so the printed spacing equals `ESG1_intmod_val / feD_num`; for example 100 and 4
                ' give `xD` = 12.5 and `zD` = 25.
                xD = ESG1_intmod_val / feD_num * 0.5
                zD = xD * 2
                par = New RelEParagrafo(rl)
                par.Inserisci(" Ø = ")
                par.Inserisci(feD_diam, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                par = New RelEParagrafo(rl)
                ' Prints the count and then the interval it applies to, for example "num. = 4 per"
                ' followed by the formatted interval.
                par.Inserisci(lin_txt_(" n° = ", " num. = ", " nombre = ", lc) & feD_num.ToString & lin_txt_(" ogni ", " per ", " chaque ", lc))
                par.Inserisci(ESG1_intmod_val, UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_(" passo = ", " spacing = ", " espacement = ", lc))
                par.Inserisci(zD, UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_(" lunghezza = ", " length = ", " longueur = ", lc))
                ' The printed key-bar length is the closed outline's perimeter plus 20, formatted
                ' as a linear length.
                par.Inserisci(poliD.Lunghezza + 20, UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
            End If
        End If
        '
        '
        '
        If fe_stf_si = True Then
            ' Stirrup section, printed when `fe_stf_si` is set; the data is split into vertical
            ' segments described one after another.
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
            tit = New RelETitolo(lin_txt_("- Armatura a Taglio (staffe)", "- Shear reinforcements (ties - stirrups)", "- Armatures d'âmes (cadres - epingles)", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")

            par = New RelEParagrafo(rl)
            par.Inserisci(lin_txt_("Per la verifica a Taglio degli elementi del contrafforte sono state inserite delle staffe per campi verticali con le seguenti caratteristiche:", "The following shear reinforcements (ties) are embedded in the wall counterforts:", "Le ferraillage suivant est contenu dans le contrefort du mur", lc))
            '
            For r = 0 To fe_stf_numTratti - 1
                ' Each segment prints a 1-based number, then its height, leg count, spacing and
                ' diameter as separate paragraphs; with `fe_stf_numTratti` = 0 only the
                ' introductory sentence appears.
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- tratto n° = ", "- piece n° = ", "- tronçon n° = ", lc) & (r + 1).ToString)
                '
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- altezza = ", "- height = ", "- hauteur = ", lc))
                par.Inserisci(fe_stf_altTratti(r), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- numero bracci = ", "- num. of legs = ", "- nombre de brins = ", lc) & fe_stf_numB_T(r).ToString)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- passo staffe = ", "- stirrup spacing = ", "- espacement cadres = ", lc))
                par.Inserisci(fe_stf_pasS_T(r), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- diametro staffe = ", "- stirrup Ø = ", "- Ø cadres = ", lc))
                par.Inserisci(fe_stf_diam_T(r), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
            Next
            ' Trailing spacer paragraph, added after the segment list.
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
        End If
        '
        '
        If fe_armT_si = True Then
            ' Longitudinal reinforcement section, printed when `fe_armT_si` is set, with
            ' per-segment bar data for the front and back sides.
            tit = New RelETitolo(lin_txt_("- Armatura Longitudinale", "- Longitudinal reinforcements", "- Ferraillage longitudinal", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
            par = New RelEParagrafo(rl)
            par.Inserisci(lin_txt_("Per la verifica flessionale delle ali laterali sono stati impostati i seguenti campi:", "The following shear reinforcements are embedded in the wall counterforts flange for bending resistance:", "Le ferraillage suivant est contenu dans la semelle du contrefort:", lc))
            ' For each segment, front-side (valle) spacing and diameter come before back-side
            ' (monte) values, read from the `_V_` and `_M_` arrays respectively.
            For r = 0 To fe_armT_numTratti - 1
                par = New RelEParagrafo(rl)
                '
                par.Inserisci(lin_txt_("- tratto n° = ", "- piece n° = ", "- tronçon n° = ", lc) & (r + 1).ToString)
                '
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- altezza = ", "- height = ", "- hauteur = ", lc))
                par.Inserisci(fe_armT_altTratti(r), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                '
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- passo ferri lato valle = ", "- spacing, front side = ", "- espacement, face avant = ", lc))
                par.Inserisci(fe_armT_V_passoT(r), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- diametro ferri lato valle = ", "- diameter, front side = ", "- Ø, face avant = ", lc))
                par.Inserisci(fe_armT_V_diamT(r), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- passo ferri lato monte = ", "- spacing, back side = ", "- espacement, face arrière = ", lc))
                par.Inserisci(fe_armT_M_passoT(r), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- diametro ferri lato monte = ", "- diameter, back side = ", "- Ø, face arrière = ", lc))
                par.Inserisci(fe_armT_M_diamT(r), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
            Next
            ' The concrete cover is printed once after the loop because it is a single value for
            ' all segments.
            par = New RelEParagrafo(rl)
            par.Inserisci(lin_txt_("- copriferro = ", "- concrete cover = ", "- enrobage des armatures = ", lc))
            par.Inserisci(fe_armT_cprf, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
        End If
        '
        '
        If fe_armF_anccos_si = True Then
            ' Anchorage section with two independent parts: longitudinal bars (flag `_a_si`) and
            ' stirrups (flag `_b_si`); either, both or neither may print.
            tit = New RelETitolo(lin_txt_("- Armatura di fissaggio (costole)", "- Anchor reinforcements (counterforts)", "- Ferraillage pour l'ancrage (conterforts)", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
            If fe_armF_anccos_arm_a_si = True Then
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("Per la verifica ad ancoraggio delle costole sono stati inserite le seguenti barre longitudinali in fondazione:", "The following reinforcement bars are embedded in the footing as counterfort's anchorage:", "Le ferraillage suivant est contenu dans la semelle pour l'ancrage du contrefort:", lc))
                ' In this section, suffix 0 is the back (monte) side and suffix 1 the front
                ' (valle) side. A side is listed only when both count and diameter are positive,
                ' so the introductory sentence can stand with nothing under it.
                If fe_armF_anccos_arm_a_nb0 > 0 AndAlso fe_armF_anccos_arm_a_db0 > 0 Then
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- numero ferri lato monte = ", "- num. of rebars, back side = ", "- nombre de barres, face arrière = ", lc) & fe_armF_anccos_arm_a_nb0.ToString)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- diametro ferri lato monte = ", "- diameter, back side = ", "- Ø, face arrière = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_a_db0, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                End If
                ' Front-side bars, shown under the same rule: both count and diameter must be
                ' positive.
                If fe_armF_anccos_arm_a_nb1 > 0 AndAlso fe_armF_anccos_arm_a_db1 > 0 Then
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- numero ferri lato valle = ", "- num. of rebars, front side = ", "- nombre de barres, face avant = ", lc) & fe_armF_anccos_arm_a_nb1.ToString)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- diametro ferri lato valle = ", "- diameter, front side = ", "- Ø, face avant = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_a_db1, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                End If
            End If
            If fe_armF_anccos_arm_b_si = True Then
                ' Stirrup part of the anchorage, using the same 0 = back, 1 = front convention.
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("Per la verifica ad ancoraggio delle costole sono stati inserite le seguenti staffe in fondazione:", "The following shear reinforcements are embedded in the footing as counterfort's anchorage:", "Le ferraillage transversel suivant est contenu dans la semelle pour l'ancrage du contrefort:", lc))
                ' A stirrup side is printed only when legs, spacing and diameter are all above
                ' zero; a single zero among the three hides that side completely.
                If fe_armF_anccos_arm_b_nb0 > 0 AndAlso fe_armF_anccos_arm_b_ps0 > 0 AndAlso fe_armF_anccos_arm_b_ds0 > 0 Then
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- numero bracci lato monte = ", "- num. of legs, back side = ", "- nombre de bris, face arrière = ", lc) & fe_armF_anccos_arm_b_nb0.ToString)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- passo staffe lato monte = ", "- stirrup spacing, back side = ", "- espacement, face arrière = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_b_ps0, UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- diametro staffe lato monte = ", "- stirrup Ø, back side = ", "- Ø, face arrière = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_b_ds0, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                End If
                If fe_armF_anccos_arm_b_nb1 > 0 AndAlso fe_armF_anccos_arm_b_ps1 > 0 AndAlso fe_armF_anccos_arm_b_ds1 > 0 Then
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- numero bracci lato valle = ", "- num. of legs, front side = ", "- nombre de bris, face avant = ", lc) & fe_armF_anccos_arm_b_nb1.ToString)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- passo staffe lato valle = ", "- stirrup spacing, front side = ", "- espacement, face avant = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_b_ps1, UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                    par = New RelEParagrafo(rl)
                    par.Inserisci(lin_txt_("- diametro staffe lato valle = ", "- stirrup Ø, front side = ", "- Ø, face avant = ", lc))
                    par.Inserisci(fe_armF_anccos_arm_b_ds1, UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
                End If
            End If
        End If
        '
        '
        '
        If fe_atf_si = True Then
            ' Footing shear-reinforcement section, printed when `fe_atf_si` is set.
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")
            tit = New RelETitolo(lin_txt_("- Armatura a Taglio in fondazione", "- Shear reinforcements in the footing", "- Ferraillage transversal dans la dalle", lc), 3, rl)
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")

            par = New RelEParagrafo(rl)
            par.Inserisci(lin_txt_("Per la verifica a Taglio della fondazione sono state inserite delle armature con le seguenti caratteristiche:", "The following shear reinforcements are embedded in the wall footing for shear resistance:", "Le suivant ferraillage transversal è contenu dans la semelle du mur pour l'effort tranchant:", lc))
            '
            If fe_atf_numB(0) > 0 AndAlso fe_atf_pasS(0) > 0 AndAlso fe_atf_diam(0) > 0 Then
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- Mensola di VALLE", "- Toe", "- Patin (face avant)", lc))
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- numero bracci = ", "- num. of legs = ", "- nombre de brins = ", lc) & fe_atf_numB(0).ToString)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- passo staffe = ", "- stirrup spacing = ", "- espacement = ", lc))
                par.Inserisci(fe_atf_pasS(0), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- diametro staffe = ", "- stirrup diameter = ", "- Ø épingles = ", lc))
                par.Inserisci(fe_atf_diam(0), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
            End If
            ' Heel values, index 1, shown under the same all-positive rule as the toe.
            If fe_atf_numB(1) > 0 AndAlso fe_atf_pasS(1) > 0 AndAlso fe_atf_diam(1) > 0 Then
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- Mensola di MONTE", "- Heel", "- Semelle (face arriére)", lc))
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- numero bracci = ", "- num. of legs = ", "- nombre de brins = ", lc) & fe_atf_numB(1).ToString)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- passo staffe = ", "- stirrup spacing = ", "- espacement = ", lc))
                par.Inserisci(fe_atf_pasS(1), UMisConvenzioni.Tipologia.Lineare_Media, con, opz_txt)
                par = New RelEParagrafo(rl)
                par.Inserisci(lin_txt_("- diametro staffe = ", "- stirrup diameter = ", "- Ø épingles = ", lc))
                par.Inserisci(fe_atf_diam(1), UMisConvenzioni.Tipologia.Millimetro, con, opz_txt)
            End If
            par = New RelEParagrafo(rl)
            par.Inserisci(" ")

        End If
        '
        '
        If rel_cb_25 = True Then
            ' The quantity chapter is appended last, so `Cap_Computo`'s content follows all the
            ' reinforcement sections in the report.
            Cap_Computo(rl, lc, con)
        End If
        '
        '
    End Sub
End Module
