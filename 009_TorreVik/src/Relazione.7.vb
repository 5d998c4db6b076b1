' Writes the calculation-options chapter of a wall report. A single method appends paragraphs and
' tables to the report object rl, passes the language code lc to each lin_txt_ call, and formats
' values that carry units through con. All content comes from module-level state (FEM_temp_*,
' ESG1_*, STB1_*, TRF1_*, CAS1_desc, g_dp, FemLocale), which must already hold the current wall's
' data and analysis settings when the method runs. Sections follow a fixed order: earth pressure,
' sliding-wedge pictures, bearing capacity, global stability, FEM model, section checks by wall
' type and stem section pictures, each gated by its own flags. The Img_ routines render each
' picture into a temporary file whose path is then handed to a table cell.
Imports MideVan
Imports MideVan.UMis
Imports MideVan.UMisConvenzioni

Partial Module Relazione

    ''' <summary>
    ''' lc goes to every lin_txt_ call and to Img_SpintaTerreno. con and op go only to the Inserisci
    ''' overloads that take a Tipologia, so numbers written with ToString or String.Format are not
    ''' formatted through con.
    ''' </summary>
    Public Sub Cap_MetodoCalcolo(ByVal rl As MideVan.RelRelazione, ByVal lc As String, ByVal con As MideVan.UMisConvenzioni)

        ' Bold style for the lead phrase of each section. Passing it as the second argument of
        ' Inserisci makes only that run bold, while the rest of the paragraph keeps the default
        ' style.
        Dim stilep_grass As New RelStileTes()
        stilep_grass.Grassetto = True

        ' Default text options, used with con for every value inserted together with a Tipologia:
        ' beam lengths, the Winkler modulus, sliding stiffness and anchorage length.
        Dim op As OpzTesto = OpzTesto.Predefinito

        Dim ep As RelEParagrafo
        Dim et As RelETabella
        Dim tc As RelTabCella
        Dim tr As RelTabRiga
        Dim txt As MideVan.RelTesto
        ' Caption style with character height 8, shared by all wedge and stem captions and by the
        ' stem legends.
        Dim stile_tab As New RelStileTes()
        stile_tab.CarAltezza = 8
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        ep = New RelEParagrafo(rl)
        ' An empty paragraph, then the bold heading, then a one-space paragraph put spacing around
        ' the heading. The heading is a RelTesto whose style is created with StileCrea before
        ' Grassetto is set on it.
        ep.Inserisci("")
        ep = New RelEParagrafo(rl)
        txt = New MideVan.RelTesto(lin_txt_("- Opzioni di calcolo", "- Calculation options", "- Données Générales de calcul", lc))
        txt.StileCrea()
        txt.Stile.Grassetto = True
        ep.Inserisci(txt)
        ep = New RelEParagrafo(rl)
        ep.Inserisci(" ")

        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------

        ep = New RelEParagrafo(rl)
        ' FEM_temp_ka selects the pressure model described. True gives the active-coefficient text
        ' with the trial-wedge explanation and, further down, the wedge pictures. False gives the
        ' at-rest k0 text with the Wood seismic note and no pictures.
        If FEM_temp_ka Then
            ep.Inserisci(lin_txt_("Spinte calcolate con coefficiente di spinta attiva ""ka""", "The earth pressure acting on the wall was calculated using the active pressure ratio ""ka""", "La pousée des terres sur le mur a été as calculé avec le coefficient de pousée ""ka""", lc), stilep_grass)
            ' FemLocale.MuroBloccatoKa changes only the parenthetical remark on wall movement; the
            ' bold lead sentence is the same in both branches.
            If Not FemLocale.MuroBloccatoKa Then
                ep.Inserisci(lin_txt_(" (si considera il muro libero di traslare/ruotare al piede)", " (the wall is free to move outward)", " (le mur est libre de se déplacer en avant)", lc))
            Else
                ep.Inserisci(lin_txt_(" (si considera che il muro non sia in grado di subire spostamenti)", " (the wall can not move a sufficient amount to mobilize the full active pressure)", " (le mur ne peut pas se déplacer suffisamment pour mobiliser toute la pression active)", lc))
            End If
            ep.Inserisci(lin_txt_(". Il calcolo della spinta è svolto secondo il metodo del cuneo di tentativo generalizzato (Rif.: Renato LANCELLOTTA ""Geotecnica"" (2004) - NAVFAC Design Manual 7.02 (1986)). Il metodo è iterativo e prevede la suddivisione del terreno a monte dell'opera in poligoni semplici definiti dal paramento, dalla successione stratigrafica e dalla superficie di scivolamento di tentativo. La procedura automatica vaglia numerose superfici di scivolamento ad ogni quota di calcolo lungo il paramento, determinando la configurazione che comporta la spinta massima sull'opera.", ". The calculation of the earth pressures was based on the generalized Culmann’s method (Ref.: Renato LANCELLOTTA ""Geotecnica"" (2004) - NAVFAC Design Manual 7.02 (1986)). The active earth pressure is calculated according to the force balance principle, after subdividing the back fill volume into homogeneous polygons. The influences of the frictional force, cohesive force, the back fill surface form, the surcharges, were considered in this method.", ". Le calcul des pressions du sol a été basé sur la méthode généralisée de Culmann (référence: Renato LANCELLOTTA "" Geotecnica "" (2004) - NAVFAC Design Manual 7.02 (1986)). La pression active sur le mur est calculée selon le principe de l'équilibre statique du coin de glissement, après subdivision du volume de remblayage en polygones homogènes. Les influences de la force de frottement, de la force de cohésion, de la forme de la surface de remplissage, des surcharges, ont été prises en compte dans cette méthode.", lc))
        Else
            ep.Inserisci(lin_txt_("Spinte calcolate con coefficiente di spinta a riposo ""k0""", "The earth pressure acting on the wall was calculated using the pressure ratio at rest ""k0""", "La pression du sol agissant sur le mur a été calculée en utilisant le coefficient de pression au repos ""k0""", lc), stilep_grass)
            ' FEM_temp_k0_puro chooses between the plain k0 remark and the k0 amplified by the Ø
            ' factor remark.
            If FEM_temp_k0_puro Then
                ep.Inserisci(lin_txt_(" (utilizzato il K0 ""puro"")", " (neat K0 was used)", " (valeur ""pure"" de K0)", lc))
            Else
                ep.Inserisci(lin_txt_(" (utilizzato il K0 amplificato del coeff. per ""Ø"")", " (k0 was modified with the factor for ""Ø"")", " (K0 modifié avec le facteur partiel pour ""Ø"")", lc))
            End If
            ep.Inserisci(lin_txt_(". La spinta è calcolata tramite il coefficiente di spinta a riposo k0 definito dall'utente, la sovraspinta sismica del terreno viene calcolata con la teoria delle spinte su muro rigido di Wood (1973).", ". The earth pressure acting on the wall was calculated using the pressure ratio at rest ""k0"" defined by the user, seismic pressures (earth pressures under seismic loading) are evaluated according to Wood theory (1973).", " .La pression est calculée en utilisant le coefficient de pression au repos ""k0"" défini par l'utilisateur. La pression du sol dynamique est calculée avec la théorie de la poussée sur le mur rigide de Wood (1973).", lc))
        End If
        ' The four interface parameters are appended with ToString, so they appear in the current
        ' culture's default number format and are not passed through con.
        ep.ACapo()
        ep.Inserisci(lin_txt_("- Attrito muro terreno / Ø' = ", "- wall-soil friction / Ø' = ", "- angle de frottement mur-sol / Ø' = ", lc) & FEM_temp_AttrMT.ToString)
        ep.ACapo()
        ep.Inserisci(lin_txt_("- Aderenza muro terreno / c' = ", "- wall-soil adhesion / c' = ", "- adhérence mur-sol / c' = ", lc) & FEM_temp_AdeMT.ToString)
        ep.ACapo()
        ep.Inserisci(lin_txt_("- Attrito terreno terreno / Ø' = ", "- soil-soil friction / Ø' = ", "- angle de frottement sol-sol / Ø' = ", lc) & FEM_temp_AttrTT.ToString)
        ep.ACapo()
        ep.Inserisci(lin_txt_("- Aderenza terreno terreno / c' = ", "- soil-soil adhesion / c' = ", "- adhérence sol-sol / c' = ", lc) & FEM_temp_AdeTT.ToString)
        ' When FEM_temp_scivPegg is False, a warning line says the worst sliding surface was not
        ' searched for; when it is True, nothing is added.
        If Not FEM_temp_scivPegg Then
            ep.ACapo()
            ep.Inserisci(lin_txt_("- N.B. = per il calcolo della spinta NON è stata ricercata la superficie peggiore.", "- Pay attention = the earth pressure calculation was performed without looking for the worst sliding plane.", " -N.B. = la pire surface potentielle de glissement n'a PAS été recherchée pour le calcul de la poussée", lc))
        End If

        ' The wedge table is built only in the ka case, matching the text above, which describes
        ' trial wedges only in that branch.
        If FEM_temp_ka Then
            Dim scr As String

            ' Dz is the span the four wedge depths are taken from: 25, 50, 75 and 100 percent of
            ' Dz, negated. Example: ESG1_elev_conc_z_pf = 0 and cp2_cz(2, 0) = -400 give Dz = 400,
            ' so the depths are -100, -200, -300 and -400 cm.
            Dim Dz As Double = ESG1_elev_conc_z_pf - cp2_cz(2, 0)
            '----------------------------------------------------------
            '----------------------------------------------------------
            et = New RelETabella(rl)
            ' The table is a 2 by 2 grid. Each caption row of two gray cells is followed by a row
            ' holding the two matching pictures, so the caption and picture for one depth share a
            ' column.
            tr = New RelTabRiga(et)
            tc = New RelTabCella(tr)
            ' {1:N0} rounds the depth to a whole number with group separators. CAS1_desc(0) names
            ' load case 1, in line with the case index 0 passed to Img_SpintaTerreno below.
            tc.Inserisci(String.Format(lin_txt_("Cuneo di Spinta, Caso 1 - {0}, z = {1:N0}[cm]", "Sliding wedge, Case 1 - {0}, z = {1:N0}[cm]", "Prisme de glissement, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -0.25 * Dz), stile_tab)
            tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray
            tc = New RelTabCella(tr)
            tc.Inserisci(String.Format(lin_txt_("Cuneo di Spinta, Caso 1 - {0}, z = {1:N0}[cm]", "Sliding wedge, Case 1 - {0}, z = {1:N0}[cm]", "Prisme de glissement, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -0.5 * Dz), stile_tab)
            tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray
            tr = New RelTabRiga(et)
            tc = New RelTabCella(tr)
            tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
            ' GetTempFileName creates a new empty file and returns its path; scr is given a fresh
            ' file before every render instead of reusing the previous one.
            scr = System.IO.Path.GetTempFileName()
            ' Img_SpintaTerreno receives the target file, case index 0, True, this column's depth
            ' and lc. If it returns False, the cell shows an error word instead of a picture, and
            ' the report goes on. The 8, 6 size values suit these half-width cells.
            If Img_SpintaTerreno(scr, 0, True, -0.25 * Dz, lc) Then
                tc.Immagine(scr, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 8, 6)
            Else
                tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
            End If
            tc = New RelTabCella(tr)
            tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
            scr = System.IO.Path.GetTempFileName()
            If Img_SpintaTerreno(scr, 0, True, -0.5 * Dz, lc) Then
                tc.Immagine(scr, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 8, 6)
            Else
                tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
            End If
            '----------------------------------------------------------
            '----------------------------------------------------------
            tr = New RelTabRiga(et)
            ' The second pair of depths, 75 and 100 percent of Dz, uses the same caption-row and
            ' picture-row layout as the first pair.
            tc = New RelTabCella(tr)
            tc.Inserisci(String.Format(lin_txt_("Cuneo di Spinta, Caso 1 - {0}, z = {1:N0}[cm]", "Sliding wedge, Case 1 - {0}, z = {1:N0}[cm]", "Prisme de glissement, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -0.75 * Dz), stile_tab)
            tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray
            tc = New RelTabCella(tr)
            tc.Inserisci(String.Format(lin_txt_("Cuneo di Spinta, Caso 1 - {0}, z = {1:N0}[cm]", "Sliding wedge, Case 1 - {0}, z = {1:N0}[cm]", "Prisme de glissement, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -1.0 * Dz), stile_tab)
            tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray
            tr = New RelTabRiga(et)
            tc = New RelTabCella(tr)
            tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
            scr = System.IO.Path.GetTempFileName()
            If Img_SpintaTerreno(scr, 0, True, -0.75 * Dz, lc) Then
                tc.Immagine(scr, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 8, 6)
            Else
                tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
            End If
            tc = New RelTabCella(tr)
            tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
            scr = System.IO.Path.GetTempFileName()
            If Img_SpintaTerreno(scr, 0, True, -1.0 * Dz, lc) Then
                tc.Immagine(scr, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 8, 6)
            Else
                tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
            End If
            '----------------------------------------------------------
            '----------------------------------------------------------
        End If
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        If ESG1_pali_si = False Then
            ' The bearing-capacity and sliding paragraph is written only when ESG1_pali_si is
            ' False. Otherwise the whole block is omitted, including the footing-soil friction
            ' line and the soil reference.
            ep = New RelEParagrafo(rl)
            ep.Inserisci("")
            ep.ACapo()
            ep.Inserisci(lin_txt_("La capacità portante della fondazione", "The bearing resistance of the foundation", "La portance de la semelle", lc), stilep_grass)
            ep.Inserisci(lin_txt_(" nastriforme, su suolo omogeneo, viene calcolata con la formula di Brinch-Hansen (1970) considerando separatamente i contributi dovuti alla coesione, al sovraccarico laterale ed al peso del terreno, utilizzando i coefficienti di capacità portante suggeriti da vari Autori ed i coefficienti correttivi dovuti alla forma della fondazione (s), all'approfondimento (d), alla presenza di un'azione orizzontale (i), all'inclinazione del piano di posa (b) e del piano campagna (g). La resistenza a slittamento è valutata considerando l'attrito sviluppato lungo la base della fondazione, e trascurando il contributo del terreno a lato.", " was calculated unsing the Brinch-Hansen method (1970) taking into account  the effects of the soil cohesion, the surcharges and the soil weight, by using bearing capacity factors obtained by several Authors, for the shape of the foundation (s), the foundation's depth (d), the inclination of the load (i), the inclination of the foundation base (b) and the ground inclination (g). The sliding resistance is calculated using design adhesion and/or friction angle on the foundation's base, neglecting the resisting force caused by earth pressure on the side of the foundation.", " filante, sur un sol homogène, est calculée à l'aide de la formule de Brinch-Hansen (1970) en considérant séparément les contributions dues à la cohésion, à la surcharge latérale et au poids du sol, en utilisant les facteurs de portance suggérés par différents Auteurs, et les coefficients de correction dus à la forme de la fondation (s), à la profondeur d'encastrement de la fondation dans le sol (d), à l'inclinaison de la charge par rapport à la fondation (i),à l'inclinaison de la base de la fondation (b) et de la proximité d'une pente (g). La résistance au glissement est évaluée en tenant compte du frottement développé le long de la base de la fondation et en négligeant la contribution du terrain sur le côté.", lc))
            ep.ACapo()
            ep.Inserisci(lin_txt_("- Attrito fond. terreno / Ø' o Cu = ", "- Footing-soil friction / Ø' or Footing-soil adhesion / Cu = ", "- Angle de frottement semelle-sol / ou adhérence semelle-sol / Cu = ", lc) & FEM_temp_AttrFT.ToString)
            ' The seepage uplift factor line appears only when TRF1_fld_si is True.
            If TRF1_fld_si Then
                ep.ACapo()
                ep.Inserisci(lin_txt_("- coeff. per calcolo della sottospinta idraulica = ", "- hydraulic upward seepage forces factor = ", "- facteur pour le calcul de la sous-pression hydrostatique = ", lc) & FEM_temp_coefFilt.ToString)
            End If
            ' The soil reference line appears only when ESG1_terCap_att is True.
            If ESG1_terCap_att Then
                ep.ACapo()
                ep.Inserisci(lin_txt_("- Verifiche riguardanti la fondazione superficiale svolte con riferimento al ", "- Verifications concerning the shallow foundation are carried out with reference to the ", "- Vérifications concernant la semelle superficielle effectuées en référence à le", lc))
                ' ESG1_terCap_ind is zero-based, so index 0 is printed as soil 1. The same index
                ' picks the TRF1_ter_tipo entry, which goes to the two-argument lin_txt_ overload
                ' with lc.
                ep.Inserisci(lin_txt_("Terreno ", "Soil ", "Sol ", lc) & (ESG1_terCap_ind + 1).ToString & " (" & lin_txt_(TRF1_ter_tipo(ESG1_terCap_ind), lc) & ")")
            End If
        End If

        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        If STB1_Ctr_num > 0 Then
            ' Global stability is described only when STB1_Ctr_num is greater than zero; the two
            ' method flags then choose the wording.
            ep = New RelEParagrafo(rl)
            ep.Inserisci("")
            ep.ACapo()
            ' If both flags are nonzero, both methods are named and the lower safety factor is
            ' said to be kept. If only one is nonzero, that method alone is named. If both are
            ' zero, no method sentence is written, but the friction line below still appears.
            If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then
                ep.Inserisci(lin_txt_("La verifica di stabilità globale", "Overall stability is checked with", "Le calcul de stabilité de la pente est effectuée en utilisant", lc), stilep_grass)
                ep.Inserisci(lin_txt_(" viene eseguita con i metodi di Fellenius e Bishop semplificato, utilizzando il coefficiente di sicurezza minore.", " with the Fellenius and Bishop modified methods, keeping the worst safety factor.", " les méthodes de Fellenius et de Bishop simplifiée, tenant la valeur infériere du coefficient de sécurité.", lc))
            ElseIf STB1_Ctr_met_fel <> 0 Then
                ep.Inserisci(lin_txt_("La verifica di stabilità globale viene eseguita con il metodo di Fellenius.", "A Fellenius slip-circle analysis is used to check the overall stability.", " le méthode de Fellenius (des tranches).", lc))
            ElseIf STB1_Ctr_met_bis <> 0 Then
                ep.Inserisci(lin_txt_("La verifica di stabilità globale viene eseguita con i metodi di Bishop semplificato.", "A Bishop modified slip-circle analysis is used to check the overall stability.", " le méthode Bishop simplifiée (des tranches).", lc))
            End If
            ep.ACapo()
            ep.Inserisci(lin_txt_("- Attrito stab. globale / Ø' o Cu = ", "- Friction / Ø' or adhesion / Cu for (overall stability) = ", "- Angle de frottement stabilité générale / Ø' ou Cu = ", lc) & FEM_temp_AttrSG.ToString)
        End If

        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        ep = New RelEParagrafo(rl)
        ' The FEM model paragraph is written in every case, whatever the wall type or flags.
        ep.Inserisci("")
        ep.ACapo()
        ep.Inserisci(lin_txt_("Il calcolo delle sollecitazioni e degli spostamenti", "Forces and displacements on the structure", "Le calcul des forces et des déplacements", lc), stilep_grass)
        ep.Inserisci(lin_txt_(" dell'opera viene svolto con il metodo degli elementi finiti (FEM). ", " are determined by using the finite element method (FEM). ", " est réalisés avec la Méthode des éléments finis (MEF). ", lc))
        ep.Inserisci(lin_txt_("Gli elementi schematizzanti il muro hanno peso e caratteristiche meccaniche proprie dei materiali di cui è costituito. ", "Wall's elements properties are derived from the materials it was built from. ", "Les caractéristiques des éléments sont dérivées des matériaux utilisé pour le mur.", lc))
        ep.Inserisci(lin_txt_("Il terreno spingente (a monte) è rappresentato per mezzo di azioni distribuite applicate sugli elementi. ", "The backfill pressures are schematized with loads applied to the wall's elements.", "Les poussées du sol sur le mur sont représentées par des charges réparties.", lc))
        ep.Inserisci(lin_txt_("Il terreno di fondazione è rappresentato per mezzo di elementi finiti non-lineari (con parzializzazione), con opportuno coefficiente di reazione alla Winkler in compressione.", "Foundation's soil is schematized with non-linear elements (without tensile strength), with appropriate Winkler modulus of subgrade reaction.", "Le sol sous la semelle est est schématisé avec des éléments non linéaires (non résistants à la traction), avec des coefficients de réaction appropriés.", lc))

        ep.ACapo()
        ep.Inserisci(lin_txt_("- lunghezze aste elevazione = ", "- length of fem beams for the stem = ", "- longuer des barres MEF pour le rideau = ", lc))
        ' The stem and footing beam lengths are entries 20 and 21 of g_dp.ParGlo(0). They are
        ' inserted as Lunghezza, so they are formatted through con as lengths.
        ep.Inserisci(g_dp.ParGlo(0).ParDouble(20), Tipologia.Lunghezza, con, op)
        ep.ACapo()
        ep.Inserisci(lin_txt_("- lunghezze aste fondazione = ", "- length of fem beams for the footing = ", "- longuer des barres MEF pour la semelle = ", lc))
        ep.Inserisci(g_dp.ParGlo(0).ParDouble(21), Tipologia.Lunghezza, con, op)
        ep.ACapo()
        ep.Inserisci(lin_txt_("- coefficiente di reazione del terreno (Winkler) = ", "- Winkler modulus of subgrade reaction = ", "- Coefficient de réaction (modèle de Winkler)", lc))
        ep.Inserisci(FEM_temp_Winkler, Tipologia.ReaDestinataPerTerreno, con, op)
        ' The sliding stiffness line is added only when FEM_TEMP_scorfon equals exactly 1, and it
        ' is tab-indented under the Winkler line.
        If FEM_TEMP_scorfon = 1 Then
            ep.ACapo()
            ep.Inserisci(vbTab & lin_txt_("- rigidezza a scorrimento fondazione (a modulo) = ", "- footing's sliding stiffness (per module) = ", "- raideur au glissement horizontale de la semelle (pour chaque bloc) = ", lc))
            ep.Inserisci(FEM_TEMP_scorfon_rig, Tipologia.Forza, con, op)
        End If
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------


        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            ' This block is written for a_ca and a_fusmur_fonca walls. With the masonry block
            ' below, a_fusmur_fonca walls get both descriptions and a_muratura walls only the
            ' masonry one.
            ep = New RelEParagrafo(rl)
            ep.Inserisci("")
            ep.ACapo()
            ep.Inserisci(lin_txt_("La verifica delle sezioni in cemento armato", "The sectional analysis of reinforced concrete members", "La vérification des armatures définies pour les éléments en BA", lc), stilep_grass)
            ep.Inserisci(lin_txt_(" viene eseguita a SLU e SLE. La pressoflessione è verificata a SLU con i diagrammi costitutivi parabola-rettangolo (cls) e bilatero (acciaio) [NTC18 4.1.2.1.2].", " was performed for ULS and SLS. Biaxial bending resistance in tension/compression is checked at ULS using parabolic-rectangular stress-strain diagram for concrete and idealised stress-strain diagram for reinforcing steel [NTC18 4.1.2.1.2].", " est effectuée à l'ELU et à l'ELS. La résistance à la flexion biaxiale en traction / compression est verifiée à l'aide du diagramme de contraintes-déformations parabole-rectangle pour le béton et du diagramme bilinéaireé pour l'acier [NTC18 4.1.2.1.2].", lc))
            ep.Inserisci(lin_txt_(" La resistenza nei confronti di sollecitazioni taglianti è verificata a SLU [NTC18 4.1.2.3.5].", " The shear resistance is checked at ULS [NTC18 4.1.2.3.5].", " La vérification à l'effort tranchant est effectuée à l'ELU [NTC18 4.1.2.3.5].", lc))
            ep.Inserisci(lin_txt_(" A SLE si verifica lo stato limite di apertura delle fessure [NTC18 4.1.2.2.4], e la tensione massima nei materiali [NTC18 4.1.2.2.5].", " Maximum crack openings [NTC18 4.1.2.2.4] and stress limitations [NTC18 4.1.2.2.5] are checked at SLS.", " L'ouverture des fissures [NTC18 4.1.2.2.4] et la contrainte de compression dans le béton [NTC18 4.1.2.2.5] sont calculées à l'ELS.", lc))

            ep.ACapo()
            ep.Inserisci(lin_txt_("- apertura delle fessure: ", "- crack openings: ", "- ouverture des fissures: ", lc))
            ' The five crack-width factors are printed with two decimals through String.Format,
            ' not through con.
            ep.Inserisci(String.Format("kt={0:N2}, k1={1:N2}, k2={2:N2}, k3={3:N2}, k4={4:N2}.",
                FEM_temp_verfes_fkt, FEM_temp_verfes_fk1, FEM_temp_verfes_fk2, FEM_temp_verfes_fk3, FEM_temp_verfes_fk4))
            ' FEM_temp_verfes_dfe values 0 and 1 each add a bar-spacing remark; any other value
            ' leaves the factor line with no remark.
            If FEM_temp_verfes_dfe = 0 Then
                ep.Inserisci(lin_txt_(" interasse barre non limitato.", " high bar spacing.", " espacement des armatures elevée.", lc))
            ElseIf FEM_temp_verfes_dfe = 1 Then
                ep.Inserisci(lin_txt_(" interasse barre limitato.", " limited bar spacing.", " armatures avec entraxe suffisamment faible.", lc))
            End If

            ep.ACapo()
            ' The anchorage diameter count is plain ToString, while the minimum anchorage length
            ' goes through con as Lunghezza.
            ep.Inserisci(lin_txt_("- lunghezza di ancoraggio, numero di diametri = ", "- rebar anchorage length , num. of diameters = ", "- longueur d'ancrage des armatures, num. de diamètres = ", lc) & FEM_temp_lunganc_nd.ToString)
            ep.ACapo()
            ep.Inserisci(lin_txt_("- lunghezza di ancoraggio, lunghezza minima = ", "- rebar anchorage length, min length = ", "- longueur d'ancrage des armatures, longueur min. = ", lc))
            ep.Inserisci(FEM_temp_lunganc_lm, Tipologia.Lunghezza, con, op)
        End If
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            ' The masonry description covers ULS checks only, with no crack or stress check at
            ' SLS, unlike the reinforced concrete block.
            ep = New RelEParagrafo(rl)
            ep.Inserisci("")
            ep.ACapo()
            ep.Inserisci(lin_txt_("La verifica delle sezioni in muratura", "The sectional analysis of masonry members", "La vérification des sections en maçonnerie", lc), stilep_grass)
            ep.Inserisci(lin_txt_(" viene eseguita a SLU. La pressoflessione è verificata a SLU con diagramma costitutivo lineare con parzializzazione [NTC18 4.5.6.1].", " was performed at ULS. Biaxial bending resistance at SLU is checked at ULS using linear stress-strain diagram with negligible tensile strength [NTC18 4.5.6.1].", " est effectuée à l'ELU. La résistance à la flexion biaxiale est verifiée à l'aide du diagramme de contraintes-déformations bilinéaireé ayant négligé la résistance à la traction [NTC18 4.5.6.1].", lc))
            ep.Inserisci(lin_txt_(" La resistenza nei confronti di sollecitazioni taglianti è verificata a SLU [NTC18 4.5.6.1].", " The shear resistance is checked at ULS [NTC18 4.5.6.1].", " La vérification à l'effort tranchant est effectuée à l'ELU [NTC18 4.5.6.1].", lc))
        End If
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        '------------------------------------------------------------------
        Dim Htot As Double = co3_h_tot_()

        '----------------------------------------------------------
        '----------------------------------------------------------
        et = New RelETabella(rl)
        ' Stem section pictures are produced for every wall type, at half and full height: z =
        ' -0.5 and -1.0 times Htot from co3_h_tot_. With Htot = 300, the captions read z = -150
        ' and z = -300 cm.
        tr = New RelTabRiga(et)
        tc = New RelTabCella(tr)
        tc.Inserisci(String.Format(lin_txt_("Verifica a pressoflessione, sezione del fusto, Caso 1 - {0}, z = {1:N0}[cm]", "Bending resistance check, stem's cross section, Case 1 - {0}, z = {1:N0}[cm]", "Vérification du moment fléchissant, section du rideau, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -0.5 * Htot), stile_tab)
        tc.ACapo()
        tc.Inserisci(lin_txt_("Diagramma verde = deformazione [%]", "Green graph = strain [%]", "Graphique vert = déformation [%]", lc), stile_tab)
        ' Only a_ca gets the legend with rebar stress; every other type, including a_fusmur_fonca,
        ' gets the masonry legend.
        If ESG1_tipo = Tipo_Muro.a_ca Then
            tc.Inserisci(lin_txt_(", arancio = tensioni cls [daN/cm2], blu = tensioni armature [daN/cm2].", ", orange = conc stress [daN/cm2], blue = rebar stress [daN/cm2].", ", orange = contrainte béton [daN/cm2], bleu = contrainte acier [daN/cm2].", lc), stile_tab)
        Else
            tc.Inserisci(lin_txt_(", arancio = tensioni muratura [daN/cm2].", ", orange = masonry stress [daN/cm2].", ", orange = contrainte maçonnerie [daN/cm2].", lc), stile_tab)
        End If
        tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray

        tr = New RelTabRiga(et)
        tc = New RelTabCella(tr)
        tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        ' Each stem picture has a row of its own and is given the size values 16, 8, against 8, 6
        ' for the wedge cells. Img_SezioneFusto gets case index 0 and the depth, but no lc.
        Dim sPath As String = System.IO.Path.GetTempFileName()
        ' On a False return the cell holds an error word instead of the picture, and the rest of
        ' the chapter is still written.
        If Img_SezioneFusto(sPath, 0, -0.5 * Htot) Then

            tc.Immagine(sPath, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 16, 8)
        Else
            tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
        End If

        ' The full-height caption and picture repeat the half-height pair with -1.0 * Htot; the
        ' two captions differ only in the depth.
        tr = New RelTabRiga(et)
        tc = New RelTabCella(tr)
        tc.Inserisci(String.Format(lin_txt_("Verifica a pressoflessione, sezione del fusto, Caso 1 - {0}, z = {1:N0}[cm]", "Bending resistance check, stem's cross section, Case 1 - {0}, z = {1:N0}[cm]", "Vérification du moment fléchissant, section du rideau, Cas 1 - {0}, z = {1:N0}[cm]", lc), CAS1_desc(0), -1.0 * Htot), stile_tab)
        tc.ACapo()
        tc.Inserisci(lin_txt_("Diagramma verde = deformazione [%]", "Green graph = strain [%]", "Graphique vert = déformation [%]", lc), stile_tab)
        If ESG1_tipo = Tipo_Muro.a_ca Then
            tc.Inserisci(lin_txt_(", arancio = tensioni cls [daN/cm2], blu = tensioni armature [daN/cm2].", ", orange = conc stress [daN/cm2], blue = rebar stress [daN/cm2].", ", orange = contrainte béton [daN/cm2], bleu = contrainte acier [daN/cm2].", lc), stile_tab)
        Else
            tc.Inserisci(lin_txt_(", arancio = tensioni muratura [daN/cm2].", ", orange = masonry stress [daN/cm2].", ", orange = contrainte maçonnerie [daN/cm2].", lc), stile_tab)
        End If
        tc.StileCrea() : tc.Stile.SfoColore = Color.LightGray

        tr = New RelTabRiga(et)
        tc = New RelTabCella(tr)
        tc.StileCrea() : tc.Stile.Allineamento = RelStileCel.RelAllCella.Sinistra
        sPath = System.IO.Path.GetTempFileName()
        If Img_SezioneFusto(sPath, 0, -1.0 * Htot) Then
            tc.Immagine(sPath, RelImmagine.RelImgFormato.fmBmp, RelStileImm.RelDimImmagine.dmMedia, 16, 8)
        Else
            tc.Inserisci(lin_txt_("ERRORE", "ERROR", "ERREUR", lc))
        End If
        '----------------------------------------------------------
        '----------------------------------------------------------
    End Sub


End Module
