Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the main window French captions, tooltips and list texts, one control at a time. Apart
    ''' from hiding Panel53, it only assigns strings, so a second call gives the same result. It
    ''' does not bring back any other language: switching away needs a method that reassigns the
    ''' same members. Every control named here must already exist, so the designer code has to run
    ''' before this method.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        stb_comando_c.Text = "command"
        stb_azione_c.Text = "action"
        ToolStripStatusLabel5.Text = "emplacement du curseur :" '"cursor location:"
        Label297.Text = "(pour module)" '"(for module)"
        Label285.Text = "redémarrer le calcul..." '"restart computations..."
        Button58.Text = "rfr" '"rfr"
        Label261.Text = "niveau" '"level"
        Button52.Text = "dxf..." '"dxf..."
        Label260.Text = "contrainte" 'Tension
        ToolTip1.SetToolTip(Button40, "valeur W suggéré") 'T_("suggested W values")
        lb_aspetta_i.Text = "En cours d'analyse..." 'T_("analyzing...")
        ToolTip1.SetToolTip(CheckBox3, "options d'affichage") 'T_("view options")
        Label212.Text = "Pour terminer l'opération, faites glisser les blocs suivants sur le dessin principal et exportez le fichier DXF." 'T_("to complete the operation, drag the following blocks on the main drawing and export the .dxf file")
        Label211.Text = "- voitures :" 'T_("- cars:")
        Label210.Text = "- haies :" 'T_("- hedges:")
        Label209.Text = "- arbres :" 'T_("- trees:")
        ToolTip1.SetToolTip(Button22, "effacer ") 'T_("delete")
        ' Each character sits on its own line so the label reads top to bottom in a narrow column.
        ' There are 23 pieces: 7 letters, a space, a dash, a space and 13 letters. They are joined
        ' by 22 vbCrLf, with no break after the last letter. Changing the caption means adding or
        ' removing one piece and one separator per character.
        Label12.Text = "o" & vbCrLf & "p" & vbCrLf & "t" & vbCrLf & "i" & vbCrLf & "o" & vbCrLf & "n" & vbCrLf & "s" & vbCrLf & " " & vbCrLf & "-" & vbCrLf & " " & vbCrLf & "v" & vbCrLf & "i" & vbCrLf & "s" & vbCrLf & "u" & vbCrLf & "a" & vbCrLf & "l" & vbCrLf & "i" & vbCrLf & "z" & vbCrLf & "a" & vbCrLf & "t" & vbCrLf & "i" & vbCrLf & "o" & vbCrLf & "n"
        'T_("options\r\n-\r\nvisualization")
        cb_albero.Nodes.Find("Vertici", True)(0).Text = "Sommets" '"Vertices"
        ' Like the Vertici lookup just above, each line finds a tree node by its Name key and
        ' changes only its Text. The True argument searches every level of the tree. The keys stay
        ' Italian because they are identifiers, not captions, so later lookups still work once the
        ' text is French. If no node has the key, Find returns an empty array and (0) throws
        ' IndexOutOfRangeException, which stops the rest of this method. Any node renamed or
        ' removed in the designer has to be matched here. If two nodes share a key, only the first
        ' one found is renamed.
        cb_albero.Nodes.Find("Quote_conci", True)(0).Text = "Dimensions" '"Dimensions"
        cb_albero.Nodes.Find("Rivestimento", True)(0).Text = "Revêtement" 'facing
        cb_albero.Nodes.Find("Conci", True)(0).Text = "Parties" '"Partitions"
        ' Quote_conci, Quote_fond and Quote_arm all get the text "Dimensions" but stay distinct,
        ' because lookups go by key, not text. The same holds for the four Étiquettes keys, the
        ' two Sommets keys and the two Valeurs keys.
        cb_albero.Nodes.Find("Quote_fond", True)(0).Text = "Dimensions" '"Dimensions"
        cb_albero.Nodes.Find("Etichette_pal", True)(0).Text = "Étiquettes" '"Labels"
        cb_albero.Nodes.Find("Pali", True)(0).Text = "Pieux" '"Piles"
        cb_albero.Nodes.Find("Etichetta", True)(0).Text = "Étiquettes" '"Labels"
        cb_albero.Nodes.Find("Dente", True)(0).Text = "Bêche" '"Tooth"
        cb_albero.Nodes.Find("Fondazione", True)(0).Text = "Semelle" 'foundation
        cb_albero.Nodes.Find("Etichette_tir", True)(0).Text = "Étiquettes" '"Labels"
        cb_albero.Nodes.Find("Tiranti", True)(0).Text = "Tirants" 'ties
        cb_albero.Nodes.Find("Muro", True)(0).Text = "Mur" 'wall
        cb_albero.Nodes.Find("Esplosi", True)(0).Text = "Vue éclatée" '"Exploded view"
        cb_albero.Nodes.Find("Gruppi", True)(0).Text = "Groupes" '"Groups"
        cb_albero.Nodes.Find("Quote_arm", True)(0).Text = "Dimensions" '"Dimension"
        cb_albero.Nodes.Find("Armatura", True)(0).Text = "Armatures" '"Rebars"
        cb_albero.Nodes.Find("Retini", True)(0).Text = "Hachure" '"Hatch"
        cb_albero.Nodes.Find("Valori_prf", True)(0).Text = "Valeurs" '"Values"
        cb_albero.Nodes.Find("Vertici_prf", True)(0).Text = "Sommets" '"Vertices"
        cb_albero.Nodes.Find("Etichette_ter", True)(0).Text = "Étiquettes" '"Labels"
        cb_albero.Nodes.Find("Falda", True)(0).Text = "Niveau de nappe" '"Water table"
        cb_albero.Nodes.Find("Terreno", True)(0).Text = "Sol" 'soil
        cb_albero.Nodes.Find("Valori_car", True)(0).Text = "Valeurs" 'values
        ' This key contains a space and is matched as a whole string, so it must be kept exactly,
        ' space included.
        cb_albero.Nodes.Find("sul Terreno", True)(0).Text = "sur le Sol" 'on soil
        cb_albero.Nodes.Find("Carichi", True)(0).Text = "Charges" 'Loads
        cb_albero.Nodes.Find("Centri", True)(0).Text = "Centres" '"Centers"
        ' Setting a menu item's Text leaves its shortcut keys and Click handler unchanged. None of
        ' these strings contains an ampersand, so no mnemonic underline is added.
        OttimizzaToolStripMenuItem.Text = "Zoom Global" '"Extents"
        ZoomFinestraToolStripMenuItem.Text = "Zoom Fenêtre" '"Zoom Window"
        ZoomInversoToolStripMenuItem.Text = "Zoom Arrière" '"Previous view"
        SpostaToolStripMenuItem.Text = "Panoramique" '"Pan"
        MisuraDistanzaToolStripMenuItem.Text = "Mesurer la distance" '"Measure distance"
        MisuraAreaToolStripMenuItem.Text = "Mesurer l'aire" '"Measure area"
        cm_concioElim.Text = "Supprimer Tranche" '"Delete Partition"
        RidisegnaToolStripMenuItem.Text = "Redessiner" '"Redraw"
        cm_funzAnnulla.Text = "Annuler la fonction  - ESC" '"CANCEL Function - ESC"
        cm_chiudiFunz.Text = "Arrêter la fonction" '"STOP function"
        cm_ultimaF.Text = "répéter..." '"repeat..."
        cm_ultimaZun.Text = "---" '#
        Label208.Text = "(espacement du module)" '" (module spacing)"
        Label217.Text = "I =" 'I =
        Label207.Text = "Résultats" & vbCrLf & "globaux" '"overall" & vbCrLf & "results"
        ' The caption is six spaces, so the button shows no readable text and the tooltip set next
        ' is its only description. Button9, Button19 and Button18 follow the same pattern.
        Button7.Text = "      "
        ToolTip1.SetToolTip(Button7, "Activate overall results view")
        Label114.Text = "Résultats " & vbCrLf & "structurels" '"structural" & vbCrLf & "results"
        Button9.Text = "      "
        ToolTip1.SetToolTip(Button9, "Activer la vue des résultats structurels") 'T_("activate structural result view")
        Label126.Text = "Armatures" 'rebars
        cb_vis_prospetto.Text = "vue de face" 'front view
        ToolTip1.SetToolTip(cb_vis_prospetto, "Activer la vue de face") 'T_("activate front view")
        Button19.Text = "      "
        ToolTip1.SetToolTip(Button19, "Activer la vue par défaut des ""Armatures""") 'T_("activate standard view in ""rebars""")
        cb_vis_pianta.Text = "top view" 'top view
        ToolTip1.SetToolTip(cb_vis_pianta, "Activer la vue de dessus") 'T_("activate top view")
        Button18.Text = "      "
        ToolTip1.SetToolTip(Button18, "Activer la vue standard") 'T_("activate default view")
        Label115.Text = "Défaut" 'default
        cb_vis_sezione.Text = "section" 'section
        ToolTip1.SetToolTip(cb_vis_sezione, "Activate side view")
        TabPage1.Text = "Mur" 'wall
        ' PanTitolo is assigned like a Text property. The leading spaces are part of the title
        ' string.
        CtrTendinaMuro_Elevazione.PanTitolo = "  Géométrie du voile - étapes / Variations de section" 'Elevation - heigth steps / section variations")
        Button24.Text = "sections" 'sections
        ToolTip1.SetToolTip(Button24, "ouvre la fenêtre de la section transversale")
        ToolTip1.SetToolTip(Button11, "accéder à l'aide") '"access to help")
        GroupBox1.Text = "alignement des tranches" 'partitions' alignment
        rb_all_amonte.Text = "arrière" 'uphill
        Label1.Text = "(décalage de la" & vbCrLf & "base du mur)" '"(offset from" & vbcrlf & "the wall base)"
        rb_all_libero.Text = "libre" 'free
        ' Symbol captions like this one read the same in any language but are still assigned, so
        ' the method sets every caption on the panel.
        Label2.Text = "Xb ="
        rb_all_avalle.Text = "avant" 'downhill
        Label7.Text = "D"
        ToolTip1.SetToolTip(bt_conci_elim, "supprimer la tranche sélectionnée") 'T_("delete selected partition")
        Label37.Text = "Sections du mur:" '                                                            "walls sections:"
        Label34.Text = "hc ="
        Label35.Text = "Inférieur" 'bottom
        ToolTip1.SetToolTip(bt_conci_agg, "ajouter une tranche dessous") 'T_("add partition below selected level")
        Label30.Text = "d1 ="
        Label36.Text = "Supérieur" 'top
        Label29.Text = "(décalé de la face arrière de la partie supérieure)" '"(offset from the uphill side of the top part)"
        ToolTip1.SetToolTip(cb_co_sezsup, "sélectionnez la section transversale de la partie supérieure de la tranche") 'T_("select section for top part of partition")
        Label32.Text = "d2 ="
        ToolTip1.SetToolTip(cb_co_sezinf, "sélectionnez la section transversale de la partie inférieure de la tranche") 'T_("select section for bottom part of partition")
        Label33.Text = "(décalé tête du mur-base de la tranche)" '"(offset from walls' head - partition's base)"
        Label31.Text = "(décalé de la face arrière de la section inférieure)" '"(offset from the uphill side of the bottom part)"
        CtrTendinaMuro_Rivestimento.PanTitolo = "  Revêtement" '"  Facing"
        cb_riv_attiva.Text = "activer" 'activate
        ' Setting Text replaces whatever the box holds and raises TextChanged when the value
        ' differs, so any attached handler runs here. Call this method before project data is
        ' loaded into the form, or this default overwrites the loaded value. The same applies to
        ' every description box, TextBox3, TextBox4 and each combo box whose Text is set below.
        txt_muro_riv_descr.Text = "Revêtement en pierre" 'stone facing
        Label159.Text = "- description :" '"- description: "
        Label98.Text = "- épaisseur =" '"- thickness = "
        Label258.Text = "- poids volumique = " '- unit weight = 
        CtrTendinaMuro_Mensola.PanTitolo = "  Géométrie de la semelle" '"  Footing geometry"
        Label308.Text = "(longueur du patin)" '"(toe length)"
        lb13.Text = "dmv ="
        lb14.Text = "(décalage arrière/avant)" '"(uphill/downhill offset)"
        lb1.Text = "dsm ="
        lb7.Text = "(longueur du talon)" '"(heel length)"
        lb3.Text = "dsv ="
        lb9.Text = "(décalage patin)" '"(toe offset)"
        rb_mensF_tipo_2.Text = "semelle complexe (angles donnés)" 'complex footing (angles)
        rb_mensF_tipo_1.Text = "semelle complexe (longueurs données)" 'complex footing (lengths)
        rb_mensF_tipo_0.Text = "semelle simple (rectangulaire, horizontal)" 'simple footing (rectangle/horizontal)
        Label19.Text = "lm ="
        cb_muro_att_magr.Text = "activer béton de propretée" 'activate lean concrete
        lb12.Text = "(inclinaison du talon)" '"(inclination of heel)"
        Label23.Text = "(épaisseur béton de propretée)" '"(lean concrete thickness)"
        Label24.Text = "(projection béton de propretée)" '"(lean concrete projection)"
        Label25.Text = "ms ="
        lb2.Text = "sv ="
        lb6.Text = "im ="
        Label26.Text = "mf ="
        Label16.Text = "(longueur du talon)" '"(heel length)"
        Label22.Text = "ls ="
        lb8.Text = "(épaisseur du patin)" '"(toe thickness)"
        Label21.Text = "(longueur semelle)" '"(footing's length)"
        Label14.Text = "sm ="
        lb11.Text = "(inclinaison du patin)" '"(inclination of toe)"
        Label13.Text = "(épaisseur du talon)" '"(heel thickness)"
        lb10.Text = "(inclinaison de la semelle)" '"(inclination of footing)"
        lb4.Text = "is ="
        lb5.Text = "iv ="
        CtrPanTendina_opz11.PanTitolo = "  Options géométriques pour l'analyse " '"  Geometric options for computations"
        Label42.Text = "(espacement des modules)" '"(module spacing)"
        Label43.Text = "I ="
        ' The caption is three parts joined by vbCrLf, so it shows as three lines. The spaces
        ' before "éléments" indent the middle line.
        lb_attenzione.Text = "AVERTISSEMENT" & vbCrLf & "   éléments qui" & vbCrLf & "se chevauchent!" '"WARNING" & vbCrLf & "   elements" & vbCrLf & "overlapping!"
        Label249.Text = "(Paramètres pour l'évaluation de la capacité portante UNIQUEMENT)" '"(Parameters for WallFoot only)"
        rb_l_inf.Text = "mur de longueur indéfinie" 'indefinite length wall
        rb_l_val.Text = "longueur du mur :" 'wall length:
        rb_opz_mod_pers.Text = "spécifier la longueur du module" '"specify lenght of module"
        rb_opz_mod_tg.Text = "les modules sont adjacents" 'modules are side by side
        Label8.Text = "(nombre de modules affichés)" '"(number of displayed modules)"
        Label9.Text = "n° ="
        ToolTip1.SetToolTip(p_c_meno, "cas de charge précédent") 'T_("previous load case")
        ToolTip1.SetToolTip(p_c_piu, "prochain cas de charge") 'T_("next load case")
        rb_opz_num_uno.Text = "afficher un seul module" '"show one module only"
        rb_opz_num_molti.Text = "montrer plus de modules" 'show several modules
        TabPage2.Text = "Etagères" 'corbels
        CtrTendinaMens_monte.PanTitolo = " Etagères arrière" 'Uphill corbels
        Label206.Text = "(bientôt disponible!)" '"(coming soon!)"
        ToolTip1.SetToolTip(Button1, "supprimer la tranche sélectionnée") 'T_("delete selected partition")
        ToolTip1.SetToolTip(Button2, "ajouter une tranche dessous") 'T_("add partition below selected level")
        ' Setting Text changes only the text shown in the box. It adds no item to the list and
        ' leaves the list contents as they are.
        ComboBox3.Text = "étagère 1" 'corbel 1
        Label68.Text = "(étagères par mètre)" '"(corbels per meter)"
        Label69.Text = "n° ="
        Label48.Text = "(épaisseur de l'étagère)" '"(corbel thickness)"
        Label55.Text = "s ="
        Label44.Text = "(hauteur patin)" '"(toe height)"
        Label45.Text = "h2 ="
        Label46.Text = "(hauteur talon)" '"(heel height)"
        Label47.Text = "h1 ="
        Label49.Text = "(niveau patin)" '"(toe level)"
        Label50.Text = "d2 ="
        Label51.Text = "(niveau talon)" '"(heel level)"
        Label52.Text = "d1 ="
        Label53.Text = "(longueur de l'étagère)" '"(corbel's length)"
        Label54.Text = "lm ="
        cb_mens_att_mensM.Text = "activer les étagères arrière" 'activate uphill corbels
        cb_mens_att_mensV.Text = "activer les étagères avant" 'activate downhill corbels
        CtrTendinaMens_valle.PanTitolo = "  Etagères avant" 'downhill corbels
        Label235.Text = "(bientôt disponible!)" '"(coming soon!)"
        Button3.Text = "E"
        Button4.Text = "A"
        ComboBox2.Text = "corbel 1" 'corbel 1
        Label70.Text = "(étagères par mètre)" '"(corbels per meter)"
        Label71.Text = "n° ="
        Label56.Text = "(épaisseur de l'étagère)" '"(corbel thickness)"
        Label58.Text = "(hauteur patin)" '"(toe height)"
        Label60.Text = "(hauteur talon)" '"(heel height)"
        Label62.Text = "(niveau patin)" '"(toe level)"
        Label64.Text = "(niveau talon)" '"(heel level)"
        Label66.Text = "(longueur de l'étagère)" '"(corbel's length)"
        Label57.Text = "s ="
        Label59.Text = "h2 ="
        Label61.Text = "h1 ="
        Label63.Text = "d2 ="
        Label65.Text = "d1 ="
        Label67.Text = "lm ="
        TabPage3.Text = "Bêc" 'tooth
        CtrTendinaDent_disp.PanTitolo = "  bêche de la semelle" 'footing's toe
        Label281.Text = "(espacement)" '"(spacing)"
        Label280.Text = "Armatures d'âme :" '"Stirrups:"
        Label276.Text = "(cadres par module)  ---> " '"(stirrups per module)"
        Label277.Text = "n ="
        Label278.Text = "(diamètre cadres)" '"(stirrups' diameter)"
        Label279.Text = "Ø ="
        cb_dent_monte.Text = "bêche à l'arrière" 'uphill tooth
        Label123.Text = "(offse from footing's toe)" '"(offset from footing's toe)"
        Label124.Text = "d ="
        Label133.Text = "(largeur bêche)" '"(tooth's width)"
        Label134.Text = "b ="
        Label135.Text = "(hauteur bêche)" '"(tooth's height)"
        Label136.Text = "h ="
        cb_dent_att.Text = "activer bêche" 'activate tooth
        TabPage5.Text = "Pieux" 'piles
        CtrTendinaPali_disp.PanTitolo = " Disposition des pieux" 'piles' disposition
        Label262.Text = "SPT (pour la portance des micropieux dans un matériau pulvérulent):" 'SPT (for micropiles capacity in granular materials):
        ToolTip1.SetToolTip(Button51, "supprime le sommet sélectionné ou le dernier") 'T_("delete selected vertex or the last one")
        ToolTip1.SetToolTip(Button53, "ajoute un sommet au contour") 'T_("add vertex to polyline")
        Label263.Text = "(importations de " & vbCrLf & "DBProve )" '"(imports from" & vbCrLf & " DBProve )"
        ToolTip1.SetToolTip(bt_pali_elim, "supprimer la ligne de pieux") 'T_("delete piles' line")
        ToolTip1.SetToolTip(bt_pali_agg, "ajouter une nouvelle ligne de pieux") 'T_("add new piles' line")
        ' The caption is split over two lines, and the tooltip on the same label repeats it as one
        ' line.
        Label72.Text = "diamètre " & vbCrLf & "de forage =" '"Borehole diam."  & vbcrlf & "=" 
        ToolTip1.SetToolTip(Label72, "diamètre de forage") 'T_("borehole diameter")
        Label39.Text = "f"
        Label40.Text = "intérieur =" '             "Inner ="
        ToolTip1.SetToolTip(Label40, "micropieux diamètre intérieur") 'T_("micropilie inner diameter")
        Label28.Text = "f"
        Label79.Text = "extérieur =" '"f(Outer =" 
        ToolTip1.SetToolTip(Label79, "micropieux diamètre extérieur") 'T_("micropilie outer diameter")
        Label38.Text = "co. ="
        ToolTip1.SetToolTip(Label38, "diamètre bulbe de scellement ") 'T_("unit bulb's diameter")
        Label88.Text = "st. ="
        ToolTip1.SetToolTip(Label88, "diamètre des cadres") 'T_("stirrups' diameter")
        Label160.Text = "c. ="
        ToolTip1.SetToolTip(Label160, "enrobage des armatures") 'T_("cover")
        Label320.Text = "r. ="
        ToolTip1.SetToolTip(Label320, "diamètre des barres") 'T_("rebars' diam.")
        Label318.Text = "st. s. ="
        ToolTip1.SetToolTip(Label318, "espacement des cadres") 'T_("stirrups' spacing")
        Label97.Text = "r. n° ="
        ToolTip1.SetToolTip(Label97, "nombre de barres") 'T_("rebars' number")
        Label77.Text = "type ="
        Label112.Text = "(inclinaison du pieu)" '"(piles' inclination)"
        Label122.Text = "ip ="
        Label104.Text = "(espacement entre pieux de la même ligne)" '"(spacing between piles in the same line)"
        Label105.Text = "i ="
        Label107.Text = "(décalage axial pour chaque ligne)" '"(axial offet for each line's copy"
        Label108.Text = "sc ="
        Label101.Text = "L ="
        Label100.Text = "(longueur du pieu pour la ligne i-ème)" '"(pile's lenght for i-th line's copy)"
        Label102.Text = "(décalage du patin)" '"(offset from toe)"
        Label103.Text = "d ="
        cb_pali_att.Text = "activer les pieux" 'activate piles
        TabPage6.Text = "Ancra.-Tir." 'Anchors-Ties
        CtrTendinaTir_disp.PanTitolo = " Disposition des tirants" 'ties' disposition
        Label185.Text = "TABLE DES SCELLEMENTS:" '"TABLE OF UNIT DEFINITIONS"
        ToolTip1.SetToolTip(bt_bulb_elim, "supprimer le type de scellement") 'T_("remove unit definition")
        ToolTip1.SetToolTip(bt_bulb_agg, "ajouter un type de scellement") 'T_("add unit definition")
        Button55.Text = "?" '?
        ToolTip1.SetToolTip(Button55, "?") '?
        Label287.Text = "="
        Label286.Text = "a"
        Label283.Text = "max="
        Label284.Text = "a"
        Label282.Text = "min="
        Label236.Text = "a"
        Label253.Text = "%"
        Label78.Text = "a ="
        Label270.Text = "Ø b ="
        Label269.Text = "(diamètre de forage)" '"(borehole's diameter)"
        Label186.Text = "- type de sol" '"- soil type"
        Label238.Text = "- mode de scellement" '"- unit mode"
        Label245.Text = "- durée d'utilisation" '"- ancor's life type"
        Label246.Text = "- type d'ancrage" '"- anchor's type"
        Label254.Text = "(num. d'essais)" '"(# tests)"
        Label247.Text = "nspt ="
        Label252.Text = "(Nspt moy.)" '"(Nspt avg.)"
        Label248.Text = "(Nspt)"
        rb_tir_nspt1.Text = "n valeurs Nspt" '"N Nspt values"
        Label237.Text = "(Nspt Min)" '                  "(Nspt min)"
        rb_tir_nspt0.Text = "un valeur Nspt" '"a Nspt value"
        Label268.Text = "(pression limite (Menard))" '"(limit pressure (Menard))"
        Label271.Text = "(num. d'essais)" '"(# tests)"
        Label272.Text = "pl ="
        Label273.Text = "(daN/cm2 moy.)" '"(daN/cm2 avg.)"
        Label274.Text = "(daN/cm2)" '                                   "(daN/cm2)"
        rb_tir_pl1.Text = "num. valeurs pl" '"# pl values"
        Label275.Text = "(daN/cm2 Min)" '                  "(daN/cm2 min)"
        rb_tir_pl0.Text = "un valeur pl" '"one pl value"
        ToolTip1.SetToolTip(bt_tir_elim, "supprimer la ligne de tirants") 'T_("remove ties' line")
        ToolTip1.SetToolTip(bt_tir_agg, "ajouter une ligne de tirants") 'T_("add ties' line")
        Label184.Text = "(mode de scellement)" '"(unit's mode)"
        txt_tir_desc.Text = "description" '"description"
        Label190.Text = "(aire d'acier en tension)" '"(Area of steel in tension)"
        Label192.Text = "Ast ="
        Label176.Text = "(niveau de précontrainte)" '"(prestress level)"
        Label181.Text = "Pres. ="
        Label15.Text = "(inclination)" 'inclination = "(inclination)"
        Label17.Text = "i t ="
        Label18.Text = "(espacement entre les tirants de la même ligne)" '"(spacing between ties in the same line)"
        Label20.Text = "i ="
        Label27.Text = "(décalage axial pour chaque ligne)" '"(axial offet for each line's copy"
        Label73.Text = "sc ="
        Label116.Text = "(longueur scellée)" '"(grouted length)"
        Label117.Text = "L sce ="
        Label118.Text = "(longueur libre)" '"(free length)"
        Label119.Text = "L lib ="
        Label120.Text = "(décalage de la tête du mur)" '"(offset from walls' head)"
        Label121.Text = "z ="
        cb_tir_att.Text = "activer les tirants" 'activate ties
        CtrPanTendina3.PanTitolo = " Contraintes (voile)" '"  Constraints (wall)"
        cb_vin_att.Text = "activer les contraintes" 'activate constraints
        ' List items are replaced by position, so the list must already hold at least three
        ' entries or the assignment throws ArgumentOutOfRangeException. Indexes 0, 1 and 2 keep
        ' their meaning (allowed, fixed, custom stiffness). Code that works from the selected
        ' index is unaffected, but code that compares item text will see the French strings.
        cb_vin_trs.Items(0) = "Translation permise" '"Translation allowed"
        cb_vin_trs.Items(1) = "Translation bloquée" '"Translation fixed"
        cb_vin_trs.Items(2) = "Rigidité personnalisée" '"Custom stiffness"
        Label215.Text = "(translation" & vbCrLf & " prescrite)" '"(prescribed" & vbcrlf & " translation)
        Label214.Text = "(rotation" & vbCrLf & " prescrite)" '"(prescribed" & vbcrlf & " rotation)
        Label251.Text = "val ="
        Label250.Text = "val ="
        cb_vin_rot.Text = "rotation bloquée" 'rotation fixed
        txt_vin_desc.Text = "description" '"description"
        Label266.Text = "(décalage de la tête du mur)" '"(offset from walls' head)"
        Label267.Text = "z ="
        TabPage8.Text = "Sol" 'soil
        CtrPanTendinaTer_profili.PanTitolo = "   Géométrie de la zone de remblayage et du sol devant le mur" '"   Uphill and downhill soil's profiles geometry"
        ToolTip1.SetToolTip(Button5, "actions sur le profil du sol") 'T_("soil's profiles actions")
        ToolTip1.SetToolTip(Button42, "ajoute un sommet à la polyligne en cliquant sur le profil") 'T_("add vertex to polyline by clicking on the profile")
        Label180.Text = "sommets du profil arrière :" '"uphill profiles' vertices:"
        ToolTip1.SetToolTip(Button46, "ajoute un sommet au profil") 'T_("add vertex to profile")
        Label179.Text = "sommets du profil avant :" '"downhill profiles' vertices:"
        ToolTip1.SetToolTip(Button45, "supprime le sommet sélectionné ou le dernier") 'T_("delete selected vertex or the last one")
        CheckBox2.Text = "translation personnalisée" '"custom translation"
        ToolTip1.SetToolTip(Button43, "supprime le sommet sélectionné ou le dernier") 'T_("delete selected vertex or the last one")
        ToolTip1.SetToolTip(Button44, "ajoute un sommet au profil") 'T_("add vertex to profile")
        CtrPanTendinaTer_strati.PanTitolo = "  Couches de sol" '"  Soil layers"
        txt_str_libero_descr.Text = "description" '"description"
        Label93.Text = "i ="
        Label94.Text = "h =" '               "h ="
        Label95.Text = "(profondeur sous la surface du sol)" '"(depth from the top of the soil)"
        ToolTip1.SetToolTip(Button47, "delete couche de sol") 'T_("delete soil layer")
        ToolTip1.SetToolTip(Button48, "ajouter couche de sol") 'T_("add soil layer")
        Label96.Text = "(inclinaison avant-arrière)" '"(uphill/downhill inclination)"
        Label92.Text = "(type de sol)" '"(soil type)"
        CtrPanTendinaTer_zone.PanTitolo = "  Zones" '"  Zones"
        Label87.Text = "(soil type zone 2)" '"(soil type zone 2)"
        Label86.Text = "(soil type zone 1)" '"(soil type zone 1)"
        cb_str_zona2.Text = "Zone 2" '"Zone 2"
        cb_str_zona1.Text = "Zone 1" '"Zone 1"
        cb_tercap_att.Text = "Imposer le type de sol" '"Force soil type"
        CtrPanTendinaTer_falda.PanTitolo = "  Nappe aquifère" '"  Water table"
        cb_falda_attiva.Text = "active la nappe aquifère" 'activate water table
        rb_falda_hi_fond.Text = "seme." 'fond.
        rb_falda_hi_lib.Text = "libre" 'free
        ' A doubled quote inside a Visual Basic string gives one quote character, so the word
        ' appears in quotes on the check box. The Armatures tooltip, the trapezoidal load caption
        ' and two menu items use the same escape.
        cb_fld_grd.Text = "inversion ""par étapes""" 'inversion "by steps"
        ToolTip1.SetToolTip(cb_fld_grd, "Changer le mode d'affichage du point d'inversion") 'T_("change mode of inversion point")
        Label110.Text = "h i. =" '               "h i.="
        Label111.Text = "(profondeur d'inversion)" '"(inversion depth)"
        Label89.Text = "h f. =" '                  "h f.= "
        Label90.Text = "(profondeur, avant)" '"depth,downhill)"
        Label91.Text = "h b. =" '                  "d b.="
        Label106.Text = "(profondeur, arrière)" '"(depth, uphill)"
        Label312.Text = "p f. =" '                "p f.="
        Label313.Text = "(inclination avant)" '"(downhill inclination)"
        Label314.Text = "p b. =" '                "p b.="
        Label315.Text = "(inclination arrière)" '"(uphill inclination)"
        CtrPanTendinaTer_terreni.PanTitolo = "  Sol" '"  Types of soil"
        ToolTip1.SetToolTip(c_ter_su_sugg, "Corrélations") '"suggestion"
        ToolTip1.SetToolTip(c_ter_phi_sugg, "Corrélations") '"suggestion"
        ToolTip1.SetToolTip(Button57, "évalue k0 avec la formule de jaky") 'T_("evaluates k0 with jaky formula")
        Label168.Text = "(Coeff. de Poisson)" '"(Poisson coeff.)"
        Button50.Text = "<" '"<"
        Label174.Text = "(Mod. de cisaillement)" '"(shear mod.)"
        ' This is the only line in the method that changes layout rather than text. The method
        ' never makes Panel53 visible again, so after this call only other code can show it.
        Panel53.Visible = False
        Label161.Text = "G =" '                                 "G ="
        Label259.Text = "(Poussée avec K0 si la méthode est active)" '"(K0 pressures used if the coefficient is active)"
        Label165.Text = "f" '                                           "f"
        ToolTip1.SetToolTip(Button30, "couleur du type de sol") '"soil type's color"
        Label81.Text = "(résistance à la compression uniaxiale de la roche)" '"(rock's collapse resistance)"
        txt_ter_descr.Text = "description" '"description"
        ToolTip1.SetToolTip(Button26, "supprimer le type de sol") 'T_("delete soil type")
        ToolTip1.SetToolTip(Button29, "ajouter un type de sol") 'T_("add soil type")
        ' Same rule as the constraint list: three existing entries are replaced in place, in the
        ' order cohesive, non-cohesive, rock. Fewer entries would make the assignment throw.
        cmb_ter_tipo.Items(0) = "cohérent" '"cohesive"
        cmb_ter_tipo.Items(1) = "pulvérulent" 'non-cohesive
        cmb_ter_tipo.Items(2) = "roche" 'rock
        Label171.Text = "(poids volumique saturé) " '"(gravitational pore water weight) "
        Label172.Text = "(poids volumique du sol sec) " '"(gravitational dry soil weight) "
        Label170.Text = "(cohésion effective) " '"(effective cohesion) "
        Label173.Text = "(cohésion non drainée)" '"(undrained cohesion)"
        Label169.Text = "(angle de frottement effectif)" '"(effective friction angle)"
        Label175.Text = "type =" '                   "type ="
        Label82.Text = "Rc =" '                                   "Rc ="
        Label167.Text = "c' =" '                                 "c' ="
        Label166.Text = "' =" '                                  "' ="
        Label164.Text = "Cu =" '                                 "Cu ="
        Label162.Text = "gt =" '                                 "gt ="
        Label163.Text = "gd =" '                                 "gd ="
        Label257.Text = "K0 =" '                                 "K0 ="
        TabPage7.Text = "Charges" '"Loads"
        CtrPanTendinaCar_Punt.PanTitolo = "  Charges sur le remblai" '"  On soil loads"
        ToolTip1.SetToolTip(bt_TcarN_elim, "supprimer une charge distribuée linéairement") 'T_("delete linear distributed load")
        ToolTip1.SetToolTip(bt_TcarP_elim, "supprimer une charge") 'T_("delete point load")
        ToolTip1.SetToolTip(bt_TcarN_agg, "ajouter une charge distribuée linéairement") 'rT_("add linear distributed load")
        ToolTip1.SetToolTip(bt_TcarP_agg, "ajouter une charge") 'T_("add point load")
        Label213.Text = "type/répartition de la charge :" '"load type/distribution:"
        Label201.Text = "x i. =" '                             "x i. ="
        l_TcarN_Nm.Text = "N m="
        cb_TcarN_cartrapz.Text = "charge ""trapézoïdal""" '"trapezoidal load"
        Label193.Text = "x f.=" '                            "x f.="
        Label194.Text = "type :" '                                "type:"
        Label195.Text = "z =" '                                  "z ="
        Label196.Text = "emplacement :" '                                   "location:"
        Label198.Text = "projeté :" '                                    "projected:"
        Label199.Text = "valeur :" '                                       "value:"
        txt_TcarN_descr.Text = "description" '"description"
        Label200.Text = "N =" '                                  "N ="
        Label113.Text = "type :" '                                "type:"
        Label125.Text = "type :" '                                "type:"
        Label187.Text = "x =" '                                  "x ="
        Label188.Text = "z =" '                                  "z ="
        Label182.Text = "emplacement :" '                                   "location:"
        Label191.Text = "valeur :" '                                       "value:"
        txt_TcarP_descr.Text = "description" '"description"
        Label189.Text = "N =" '                                  "N ="
        cb_TcarN_attiva.Text = "activer les charges distribuées linéairement" 'activate linear distributed loads
        cb_TcarP_attiva.Text = "activer les charges concentrées" 'activate point loads
        CtrPanTendinaCar_Testa.PanTitolo = "  Charges en tête de mur" '"  Walls head loads"
        cb_tst_attiva.Text = "activer les charges en tête de mur (par module)" 'activate walls head loads (per module)
        cb_tst_attiva_3.Text = "loa3" '"load"
        Label288.Text = "  T" '"  T=" 
        Label295.Text = "  M " '" M=" 
        cb_tst_attiva_1.Text = "loa1" '"load"
        Label290.Text = "  T" '"  T=" 
        Label296.Text = "  N " '" N=" 
        Label291.Text = "  M " '" M=" 
        cb_tst_attiva_2.Text = "loa2" '"load"
        Label292.Text = "  N " '" N=" 
        txt_Tst_descr_2.Text = "description" '"description"
        txt_Tst_descr_1.Text = "description" '"description"
        txt_Tst_descr_3.Text = "description" '"description"
        Label294.Text = "  N " '" N=" 
        Label289.Text = "  T" '"  T=" 
        Label293.Text = "  M " '" M=" 
        CtrPanTendinaCar_StruPun.PanTitolo = "  Charges concentrées" '"  Concentrated loads"
        ToolTip1.SetToolTip(bt_ScarP_elim, "supprimer charge") 'T_("delete load")
        ToolTip1.SetToolTip(bt_ScarP_agg, "ajouter charge") 'T_("add load")
        Label307.Text = "T" '         "T ="
        Label303.Text = "M" '         "M ="
        Label300.Text = "type :" '   "type = "
        Label302.Text = "d =" '    "d = " 'distance between the first and second forces of the couple"
        Label304.Text = "emplacement :" '         "location:"
        Label305.Text = "valeur :" '          "value: "
        txt_ScarP_descr.Text = "description" '   "description"
        Label306.Text = "N" '         "N ="
        cb_ScarP_attiva.Text = "activer les charges concentrées (par module)" 'activate point loads (per module)
        CtrPanTendinaCar_opz.PanTitolo = "  Options" '"  Options"
        ToolTip1.SetToolTip(Button16, "accéder à l'aide") 'T_("access to help")
        TabPage10.Text = "Calcul" '"Computation"
        CheckBox10.Text = "division" '"division"
        CheckBox8.Text = "eau orig." '"orig. water"
        CheckBox7.Text = "pol. orig." '"orig. polygon"
        cb_ris_stab.Text = "    Analyse de stabilité générale" ' general stability analysis
        Label298.Text = "Méthode :" '   Method:
        ToolTip1.SetToolTip(bt_riassverpiu, "ouvrir la liste de contrôle ") 'T_("open control's summary")
        lb_riassver.Text = "Liste de contrôle" & vbCrLf & "...lancer l'analyse..." '"controls summary" & vbcrlf & "...start please computations..."
        Label197.Text = "  Pressions" '  pressures
        CheckBox9.Text = "Efforts" 'loads
        CheckBox6.Text = "info Polygone" '"info polygon"
        ToolTip1.SetToolTip(Button8, "montrer les tranches") 'T_("show partitions")
        Label202.Text = "tête         " 'head         
        Label203.Text = "pied         " 'foot         
        cb_ris_tens.Text = "Contrainte" '"Tension"
        ToolTip1.SetToolTip(cb_ris_tens, "tensions") '"tensions"
        cb_ris_aliCAP.Text = "semelle" 'footing
        ToolTip1.SetToolTip(cb_ris_aliCAP, "contrôles de la semelle du panneau") 'T_("panel's base AIs")
        ToolTip1.SetToolTip(cb_ris_CAP, "contrôles géotechniques") 'T_("geotechnical controls")
        cb_ris_dente.Text = "Bêche" '"Tooth"
        ToolTip1.SetToolTip(cb_ris_dente, "contrôles bêche") 'T_("tooth's controls")
        cb_ris_fnd_mom_fs.Text = "cs" '"cs"
        ToolTip1.SetToolTip(cb_ris_fnd_mom_fs, "facteurs de sécurité semelle (moment)") 'T_("footing's safety factors (moment)")
        cb_ris_pal_mom_fs.Text = "cs" '"cs"
        ToolTip1.SetToolTip(cb_ris_pal_mom_fs, "facteurs de sécurité pieux (moment)") 'T_("piles' safety factors (moment)")
        cb_ris_pal.Text = "Pieux" '"Piles"
        ToolTip1.SetToolTip(cb_ris_pal, "Efforts sur les pieux") 'T_("piles' actions")
        cb_ris_tir_mod.Text = "/ m" '"/ m"
        ToolTip1.SetToolTip(cb_ris_tir_mod, "contrôles des tirants (par module)") 'T_("ties' controls (per module)")
        cb_ris_vin.Text = "Ancr." '"Anch."
        ToolTip1.SetToolTip(cb_ris_vin, "efforts sur les ancrages") 'T_("anchors' actions")
        cb_ris_tir.Text = "Tira." '"Ties"
        ToolTip1.SetToolTip(cb_ris_tir, "contrôles des tirants") 'T_("ties' controls")
        cb_ris_assi.Text = "axes" '"axes"
        cb_RIS.Text = "Montrer" 'show
        Label239.Text = " Voile" '"  Wall
        Label240.Text = " Seme." '  Fond.
        Label223.Text = "Cas :" 'case 
        cb_ris_elv_mom_fs.Text = "ca" 'ca
        ToolTip1.SetToolTip(cb_ris_elv_mom_fs, "facteurs de sécurité voile (moment)") 'T_("wall's safety factors (moment)")
        cb_ris_elv_tag_fs.Text = "ca" 'ca
        ToolTip1.SetToolTip(cb_ris_elv_tag_fs, "facteurs de sécurité voile (tranchant)") 'T_("walls' safety factors (shear)")
        cb_ris_fnd_tag_fs.Text = "ca" 'ca
        ' The trailing vbCrLf leaves an empty line at the bottom of the tooltip. The pile shear
        ' tooltip two lines below ends the same way.
        ToolTip1.SetToolTip(cb_ris_fnd_tag_fs, "facteurs de sécurité semelle (tranchant)" & vbCrLf) 'T_("footing's safety factors (shear)" & vbCrLf)
        cb_ris_pal_tag_fs.Text = "ca" 'ca
        ToolTip1.SetToolTip(cb_ris_pal_tag_fs, "facteurs de sécurité pieux (tranchant)" & vbCrLf) 'T_("piles' safety factors (shear)" & vbcrlf)
        cb_ris_elv_M.Text = "M" '"M"
        ToolTip1.SetToolTip(cb_ris_elv_M, "moment fléchissant voile") 'T_("wall's bending moment")
        cb_ris_fnd_M.Text = "M" '"M"
        ToolTip1.SetToolTip(cb_ris_fnd_M, "moment fléchissant semelle") 'T_("footing's bending moments")
        cb_ris_fnd_T.Text = "T" '"T"
        ToolTip1.SetToolTip(cb_ris_fnd_T, "effort tranchant semelle") 'T_("footing's shear")
        cb_ris_pal_M.Text = "M" '"M"
        ToolTip1.SetToolTip(cb_ris_pal_M, "moment fléchissant pieux") 'T_("piles' bending moment")
        cb_ris_pal_T.Text = "T" '"T"
        ToolTip1.SetToolTip(cb_ris_pal_T, "effort tranchant pieux") 'T_("piles' shear")
        cb_ris_elv_T.Text = "T" '"T"
        ToolTip1.SetToolTip(cb_ris_elv_T, "effort tranchant voile") 'T_("walls' shear")
        cb_ris_fnd_P.Text = "P" '"P"
        ToolTip1.SetToolTip(cb_ris_fnd_P, "réaction du sol") 'T_("reaction of the soil")
        cb_ris_elv_N.Text = "N" '"N"
        ToolTip1.SetToolTip(cb_ris_elv_N, "effort normal voile") 'T_("walls' normal")
        cb_ris_pal_N.Text = "N" '"N"
        ToolTip1.SetToolTip(cb_ris_pal_N, "effort normal pieux") 'T_("piles' normal")
        cb_ris_fnd_S.Text = "S" '"S"
        ToolTip1.SetToolTip(cb_ris_fnd_S, "sous-pression hydrostatique") 'T_("hydrostatic sub-pressure")
        cb_ris_elv_F.Text = "F" '"F"
        ToolTip1.SetToolTip(cb_ris_elv_F, "efforts sur le voile") '"forces")
        cb_ris_elv_P.Text = "P" '"P"
        ToolTip1.SetToolTip(cb_ris_elv_P, "pressions sur le voile") 'T_("pressures on wall"))
        CtrPanTendina_opz1.PanTitolo = "Options de calcul" ' "computation's options"
        ' One ToolTip component serves every control here. SetToolTip replaces any tooltip the
        ' control already had, so a later call for the same control wins. The vbCrLf pieces split
        ' the tooltip into three lines.
        ToolTip1.SetToolTip(c_scorfon_rig, "EVALUATION DES PRESSIONS pour les conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à l'angle de frottement interne" & vbCrLf & "pour obtenir l'angle de frottement entre mur / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's internal friction angle" & vbCrLf & "to obtain wall/soil friction angle.")
        Label309.Text = "- Rigidité de translation (par module):" '"- translation stiffness (per module):"
        Label299.Text = "pente" 'slope
        Label41.Text = "seme." '"fond."
        Label264.Text = "- Facteur" & vbCrLf & "   glissement" 'sliding coeff.
        Label310.Text = "sol" 'soil
        Label311.Text = "mur" 'wall
        Button6.Text = "<" '"<"
        ToolTip1.SetToolTip(Button6, "facteur pour le calcul de la sous-pression hydrostatique") 'T_("factor for hydrostatic sub-pressure computations")
        Label255.Text = "- facteur sous-pression hydrostatique" '"- hydrostatic sub-pressure factor"
        Button25.Text = "?" '?
        ToolTip1.SetToolTip(Button25, "?") '?
        rb_opz_K0.Text = "K0" 'K0
        rb_opz_Ka.Text = "Ka" 'Ka
        Label256.Text = "- Pressions évaluées avec:" '"- Pressures evaluated with:"
        ToolTip1.SetToolTip(Button49, "suggested W values") '"suggested W values")
        ToolTip1.SetToolTip(c_AdeMT, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à la cohésion effective" & vbCrLf & "pour évaluer l'adhérence mur / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective cohesion" & vbCrLf & "to evaluate wall/soil adhesion.")
        ToolTip1.SetToolTip(c_AdeTT, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à la cohésion effective" & vbCrLf & "pour évaluer l'adhérence sol / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective cohesion" & vbCrLf & "to evaluate soil/soil adhesion.")
        Label99.Text = "- Adhérence mur " & vbCrLf & "    soil/cohe " '"- wall/soil cohes." & vbcrlf & "  adhesion"
        ' Label99 gets the same tooltip as c_AdeMT, so hovering over either the caption or the
        ' input shows the same explanation.
        ToolTip1.SetToolTip(Label99, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à la cohésion effective" & vbCrLf & "pour évaluer l'adhérence mur / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective cohesion" & vbCrLf & "to evaluate wall/soil adhesion.")
        ToolTip1.SetToolTip(c_attrMT, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à l'angle de frottementinterne effectif" & vbCrLf & "pour évaluer le frottement mur / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective internal friction angle" & vbCrLf & "to evaluate wall/soil friction.")
        ToolTip1.SetToolTip(c_attrTT, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à l'angle de frottementinterne effectif" & vbCrLf & "pour évaluer le frottement sol / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective internal friction angle" & vbCrLf & "to evaluate soil/soil friction.")
        Label226.Text = "- Frottement mur " & vbCrLf & "   sol/fi " '"- wall/soil fricution" & vbcrlf & "   angle"
        ToolTip1.SetToolTip(Label226, "EVALUATION DES PRESSIONS pour conditions DRAINÉES:" & vbCrLf & "Facteur appliqué à l'angle de frottementinterne effectif" & vbCrLf & "évaluer le frottement mur / sol.") '"PRESSURES Evaluation for DRAINED conditions:" & vbCrLf & "Factor to apply to soil's effective internal friction angle" & vbCrLf & "to evaluate wall/soil friction.")
        Label224.Text = "- Module de Winkler" '"- Winkler's modulus"
        Label231.Text = "Poids" '"Weigth"
        Label229.Text = "Global" '"Global"
        Label227.Text = "Voile" '"Wall"
        Label228.Text = "Semelle" '"Footing"
        Label232.Text = "- poids volumique béton " '"- concrete unit weight"
        Label216.Text = "MEF / Calculer" '"FEM / Compute"
        ToolTip1.SetToolTip(Button23, "lancer le calcul") ' "start computations")
        Label233.Text = "lancer le Calcul" '"start computations"
        ToolTip1.SetToolTip(Button21, "arrêter l'animation") '"stop animation")
        Label222.Text = "    déformations animées    " '"    animated deformations    "
        ToolTip1.SetToolTip(Button17, "commencer l'animation") 'T_("start animation"))
        Label218.Text = "de :" '"from:"
        Label220.Text = "à :" '"to:"
        Label221.Text = "sec :" '"sec:"
        Label234.Text = "RÉSULTATS : Efforts/Pressions - Actions - cs" '"RESULTS: loads/pressures - actions - safety factors"
        TabPage11.Text = "sec" '"sec"
        Label242.Text = "Section" & vbCrLf & "SEMELLE" '"Section" & vbcrlf & "FOOTING"
        Label241.Text = "Section" & vbCrLf & "VOILE" '"Section" & vbcrlf & "WALL"
        Label243.Text = "Avant" 'downhill
        Label244.Text = "Arrière" '"Uphill"
        RidisegnaToolStripMenuItem2.Text = "Redessiner" '"Redraw"
        SalvajpgToolStripMenuItem.Text = "Enregistre .jpg" '"Save .jpg"
        SalvadxfToolStripMenuItem.Text = "Enregistre .dxf" '"Save .dxf"
        ' A tool strip text box serves as the caption for the combo box beside it. Both get the
        ' same tooltip, so hovering either one explains the choice.
        ToolStripTextBox1.Text = "évidence groupes :" '"emphasize groups:"
        ToolStripTextBox1.ToolTipText = "met en évidence les barres d'armature avec la couleur de leur propre groupe" '"highlights rebars with their-group color"
        ' OUI must stay at index 0 and NON at index 1, matching YES and NO. The same pair is set
        ' in the same order for ToolStripComboBox2, ToolStripComboBox3 and ToolStripComboBox4.
        ' Each list must already hold two items.
        ToolStripComboBox1.Items(0) = "OUI" '"YES"
        ToolStripComboBox1.Items(1) = "NON" '"NO"
        ToolStripComboBox1.ToolTipText = "met en évidence les barres d'armature avec la couleur de leur propre groupe" '"highlights rebars with their-group color"
        ToolStripTextBox2.Text = "montrer toutes les barres :" 'show all rebars:"
        ToolStripTextBox2.ToolTipText = "affiche les barres d'armature avec toute leur longueur ou avec la longueur utilisée dans le calcul" '"shows all rebars length or just the length used in computations"
        ToolStripComboBox2.Items(0) = "OUI" '"YES"
        ToolStripComboBox2.Items(1) = "NON" '"NO"
        ToolStripComboBox2.ToolTipText = "affiche les barres d'armature avec toute leur longueur ou avec la longueur utilisée dans le calcul" '"shows all rebars length or just the length used in computations"
        RidisegnaToolStripMenuItem3.Text = "Redessiner" '"Redraw"
        ToolStripMenuItem7.Text = "Enregistre .jpg" '"Save .jpg"
        ToolStripMenuItem8.Text = "Enregistre .dxf" '"Save .dxf"
        ToolStripTextBox3.Text = "évidence groupes :" '"emphasize groups:"
        ToolStripTextBox3.ToolTipText = "met en évidence les barres d'armature avec la couleur de leur propre groupe" '"highlights rebars with their-group color"
        ToolStripComboBox3.Items(0) = "OUI" '"YES"
        ToolStripComboBox3.Items(1) = "NON" '"NO"
        ToolStripComboBox3.ToolTipText = "met en évidence les barres d'armature avec la couleur de leur propre groupe" '"highlights rebars with their-group color"
        ToolStripTextBox4.Text = "montrer toutes les barres :" 'show all rebars:"
        ToolStripTextBox4.ToolTipText = "affiche les barres d'armature avec toute leur longueur ou avec la longueur utilisée dans le calcul" '"shows all rebars length or just the length used in computations"
        ToolStripComboBox4.Items(0) = "OUI" '"YES"
        ToolStripComboBox4.Items(1) = "NON" '"NO"
        ToolStripComboBox4.ToolTipText = "affiche les barres d'armature avec toute leur longueur ou avec la longueur utilisée dans le calcul" '"shows all rebars length or just the length used in computations"
        TabPage12.Text = "Options" '"Options"
        ' The caption is three lines, and the final vbCrLf leaves an empty last line. The two
        ' check boxes that follow also end with vbCrLf.
        CtrPanTendina_opz10.PanTitolo = "autres options pour" & vbCrLf & "le calcul et les contrôles" & vbCrLf
        '"general computation" & vbCrLf & "and control's options" & vbCrLf
        cb_opzcal_scivPegg.Text = "rechercher la surface de glissement la plus sévère" & vbCrLf & "[fortement recommandé]" & vbCrLf
        '"look for the most critical sliding surface" & vbCrLf & "[strongly recommended]" & vbCrLf
        cb_opzcal_fndbloc.Text = "n'effectuez pas de contrôle de défaillance par glissement" & vbCrLf & "et négligez la composante horizontale pour la capacité portante" & vbCrLf & "[pour les murs bloqués par des structures extérieures - dalles, poutres, etc.]" & vbCrLf
        '"do not perform control on failures by sliding" & vbCrLf & " and neglect horizontal component for WallFoot capacity" & vbCrLf & "[use for walls blocked by external structures - slabs, beams, etc.]" & vbCrLf
        cb_opzCal_linTag.Text = "linéariser le diagramme d'effort tranchant" ' "linearize shear diagram"
        cb_opzCal_ruosis.Text = "pivoter le référentiel de l'action" '"rotate action reference system"
        Label75.Text = "options de grille" & vbCrLf & "minicad :" '"minicad grid" & vbcrlf & ":"
        cb_griglia.Text = "montrer la grille" 'shows grid
        cb_assi.Text = "montrer les axes" 'shows axis
        Label6.Text = "delta Z =" '"delta Z="
        Label5.Text = "delta X =" '"delta X="
        Label3.Text = "orig.X =" '"orig.X="
        Label4.Text = "orig.Z =" '"orig.Z="
        FileToolStripMenuItem.Text = "Fichier" '"File"
        NuovoToolStripMenuItem.Text = "Nouveau" '"New"
        ApriToolStripMenuItem.Text = "Ouvrir" '"Open"
        SalvaToolStripMenuItem.Text = "Enregistrer" '"Save"
        SalvaConNomeToolStripMenuItem.Text = "Enregistrer sous" '"Save as"
        EsportaImmagineToolStripMenuItem.Text = "Image" '"Image"
        EsportaToolStripMenuItem.Text = "Enregistrer" '"Export"
        CopiaToolStripMenuItem.Text = "Copier" '"Copy"
        SalvaDXFToolStripMenuItem1.Text = "Enregistrer DXF" '"Save DXF"
        ChiudiFunzioneESCToolStripMenuItem.Text = "Break Function - ESC" '"Break Function - ESC"
        ImportaEsportaToolStripMenuItem.Text = "Importer / Exporter" '"Import / Export"
        StratigrafiaToolStripMenuItem.Text = "Couches de sol" '"Soil layers"
        ImportaStratigrafiaToolStripMenuItem.Text = "Importer Couches de sol" 'Import Soil layers
        EsportaStratigrafiaToolStripMenuItem.Text = "Exporter Couches de sol" '"Export Soil Layers"
        ISPalificateToolStripMenuItem.Text = "IS Palificate" '"IS Palificate"
        EsciToolStripMenuItem.Text = "Quitter" '"Quit"
        DatiToolStripMenuItem.Text = "Données" '"Data"
        DatiGeneraliToolStripMenuItem.Text = "Données générales" 'general data
        NormativaToolStripMenuItem.Text = "Normes techniques" '"Technical norms"
        MaterialiToolStripMenuItem.Text = "Matériaux" '"Materials"
        StabilitàPendioToolStripMenuItem.Text = "Stabilité générale" '"General stability"
        SismaToolStripMenuItem.Text = "Actions sismiques" '"Seismic actions"
        CasiDiCaricoToolStripMenuItem.Text = "Cas de charge" '"Load cases"
        SchemiArmaturaToolStripMenuItem.Text = "Disposition des armatures " '"Rebars arrangement"
        ArmDiFissaggioToolStripMenuItem.Text = "Armatures d'ancrage " '"Bonding rebars"
        StaffexTaglioContraffortiToolStripMenuItem.Text = "Barres d'armature longitudinales et cadres" '"Longitudinal rebars and stirrups"
        SezioniToolStripMenuItem.Text = "Sections" '"Sections"
        AzioniToolStripMenuItem.Text = "Operations" '"Actions"
        GeometriaMuroToolStripMenuItem.Text = "Géométrie du mur" '"Wall Geometry"
        SpaccaConcioAQuotaToolStripMenuItem1.Text = """Couper"" la tranche au niveau..." '"Split selected partition at..."
        AllargaToolStripMenuItem.Text = "Augmenter..." '"Enlarge..."
        InteroConcioToolStripMenuItem.Text = "Tranche" '"Partition"
        InteroMuroToolStripMenuItem.Text = "Mur" '"Wall"
        RidefinisciToolStripMenuItem.Text = "Réinitialiser..." '"Redefine..."
        LarghezzaSezioneToolStripMenuItem.Text = "Largeur de section" '"Section width"
        ArmaturaToolStripMenuItem.Text = "Armatures" '"Rebars"
        AllineamentoEsplosiToolStripMenuItem.Text = "Alignement de la vue éclatée" '"Exploded view alignment"
        TerrenoToolStripMenuItem.Text = "Sol" '"Soil"
        SpostamentiProfiliToolStripMenuItem.Text = "Translation du profil" '"Profiles' translations"
        AggiungiPuntiProfiloToolStripMenuItem.Text = "Ajouter des points au profil" '"Add points to profile"
        FerriToolStripMenuItem.Text = "Armatures" '"Rebars"
        ModificaToolStripMenuItem.Text = "Modifier" '"Edit"
        ToolStripMenuItem3.Text = "Longueur partielle" '"Partial length"
        ToolStripMenuItem4.Text = "Diamètre" '"Diameter"
        TuttiIDiametriToolStripMenuItem.Text = "Tous les diamètres" '"All diameters"
        TuttiINumeriFerriaModuloToolStripMenuItem.Text = "Toutes les barres (peour chaque module)" '"All rebars (for each module)"
        SpostaToolStripMenuItem1.Text = "Déplacer" '"Movement"
        LungoXToolStripMenuItem.Text = "Le long de X" '"Along X"
        LungoYToolStripMenuItem.Text = "Le long de Z" '"Along Y"
        FerroToolStripMenuItem.Text = "Barre" 'Rebar
        DuplicaToolStripMenuItem.Text = "Dupliquer" '"Copy"
        SingoloFerroToolStripMenuItem.Text = "Une seule barre" '"One only rebar"
        SpecchiaToolStripMenuItem.Text = "Refléter" '"Mirror"
        OrizzontalmenteToolStripMenuItem.Text = "Horizontal" '"Horizontally"
        VerticalmenteToolStripMenuItem.Text = "Vertical" '"Vertically"
        CopiaProprietàToolStripMenuItem.Text = "Forme" '"Shape"
        CopiaPropietàToolStripMenuItem.Text = "Copier la forme des barres"  'Copy rebars shape
        EliminaToolStripMenuItem.Text = "Effacer" '"Delete"
        ToolStripMenuItem6.Text = "Pièces d'armature" '"Rebars part"
        ToolStripMenuItem5.Text = "Toute la barre" 'All the rebar
        CalcoloToolStripMenuItem.Text = "Calcul" 'Computation
        AvvioAnalisiToolStripMenuItem.Text = "Lancer le calcul" '"Start computations"
        ToolStripMenuItem2.Text = "Ouvrir la fenêtre pour l'analyse des sections" '"Open window for sections' analysis"
        ToolStripMenuItem10.Text = "Note de calcul (résumé)" '"Summary report"
        RelazioneDiCalcoloToolStripMenuItem.Text = "Note de calcul (complet)" '"Complete report"
        RelazionePersonalizzataToolStripMenuItem.Text = "Note de calcul (autre)" '"Custom report"
        InfoMuroToolStripMenuItem.Text = "Infos sur le mur" '"Wall Info"
        ToolStripMenuItem1.Text = "Note de calcul pour la Cap. portante/Glissement" '"Capacity/sliding summary report"
        RiassuntoVerificheToolStripMenuItem.Text = "Note de calcul pour la Capacité portante des pieux" '"Piles capacity summary report"
        MacroToolStripMenuItem.Text = "Macro" 'Macro
        CreazioneAutomaticaTipoMuroToolStripMenuItem.Text = "Assistant : type de mur" 'Automatic creation - wall's type
        CreazioneAutomaticaTerrenoToolStripMenuItem.Text = "Assistant: couches de sol" 'Automatic creation - soil's type
        AsdToolStripMenuItem.Text = "Assistant: armatures" 'Automatic design - footings' rebars
        ToolStripMenuItem9.Text = "Mur ""de sous-sol""" '"Basement wall"
        OpzioniToolStripMenuItem.Text = "Options" '"Options"
        GeneraliToolStripMenuItem.Text = "Général" '"General"
        DisegniToolStripMenuItem.Text = "Dessin" '"Drawing"
        RidisegnaToolStripMenuItem1.Text = "Redessiner" '"Redraw"
        RelazioneToolStripMenuItem2.Text = "Rapport" '"Report"
        InfoToolStripMenuItem.Text = "Info" '"Info"
        InfoQuotaToolStripMenuItem.Text = "Info Dimension" '"Info dimension"
        AiutoToolStripMenuItem.Text = "?" '?
        ConvenzioniToolStripMenuItem.Text = "Conventions" 'Conventions
        ManualeToolStripMenuItem2.Text = "Manuel" 'Manual
        TutorialToolStripMenuItem.Text = "Didacticiel" 'tutorials
        SuggerimentiGeotecniciToolStripMenuItem.Text = "Conseils géotechniques" 'Geotechnical hints
        ContattiToolStripMenuItem.Text = "Contactez nous" '"Contacts"
        InvioFilePerAssistenzaToolStripMenuItem.Text = "Envoyer le fichier au support technique" '"Send file for technical assistance "
        ToolStrip1.Text = "ToolStrip1" '"ToolStrip1"
        ' ToolStripButton defaults to AutoToolTip, which shows Text as the tooltip when no
        ' ToolTipText is set. These captions therefore also reach the user on buttons that draw
        ' only an image.
        ToolStripButton8.Text = "Nouveau" '"New"
        Apri.Text = "Ouvrir" '"Open"
        Salva.Text = "Enregistrer" '"Save"
        ToolStrip_annulla.Text = "Annuler" '"Undo"
        ToolStrip_redo.Text = "Restore last" '"Redo"
        ToolStripButton4.Text = "Données générales" 'general data
        ToolStripButton2.Text = "Norme technique" '"Technical norms"
        ToolStripButton5.Text = "Matériaux" 'Materials
        ToolStripButton6.Text = "Cas de charges" 'Load cases
        ToolStripButton3.Text = "Dispositions del armatures" 'Rebars'arrangement
        ToolStripButton7.Text = "Lancer le calcul" '"Start computations"
        bt_visualizza.Text = "Section droite" '"Transversal section"
        ToolStripButton12.Text = "Note de calcul" '"Report"
        ToolStripButton10.Text = "Note de calcul (résumé)" 'Summary Report
        ToolStripButton1.Text = "Couleur de fond" 'background color
        ToolStripButton9.Text = "Calculatrice" '"Calculator"
        ToolStripButton13.Text = "Vue 3D"
        lb_comando.Text = "entrez une valeur :" '"enter a value:"
        ' Two lines, one for each choice in the combo box.
        cmb_comando_ancoraggio.ToolTipText = "OUI = les coordonnées du profil du sol seront modifiées pour correspondre aux modifications du mur" & vbCrLf & "NO = les coordonnées du profil du sol restent inchangées" '"YES = soil's coordinates will be modified to fit walls' changes" & vbCrLf & "NO = soil's coordinates will stay unmodified"
        cmb_casosel.ToolTipText = "Cas affichée" 'displayed case
        ToolStrip_lbRisultati.Text = "- - -"
        ToolTip1.SetToolTip(Button31, "supprimer la tranche sélectionnée") 'T_("delete selected partition"))
        ToolTip1.SetToolTip(Button32, "ajouter une nouvelle tranche dessous") 'T_("add new partition below the selected one"))
        ToolTip1.SetToolTip(Button33, "supprimer la tranche sélectionnée") 'T_("delete selected partition"))
        ToolTip1.SetToolTip(Button34, "ajouter une nouvelle tranche dessou") 'T_("add new partition below the selected one"))
        ToolTip1.SetToolTip(Button35, "supprimer le sommet sélectionné ou le dernier") 'T_("delete selected vertex or the last one"))
        ToolTip1.SetToolTip(Button36, "ajouter un nouveau sommet au profil") 'T_("add new vertex to profile"))
        ToolTip1.SetToolTip(Button37, "supprimer le sommet sélectionné ou le dernier") 'T_("delete selected vertex or the last one"))
        ToolTip1.SetToolTip(Button38, "ajouter un nouveau sommet au profil") 'T_("add new vertex to profile"))
        ComboBox13.Text = "Couche 1" '"Layer 1"
        CtrPanTendina2.PanTitolo = "  Types de so" ' "   Soil's types"
        Label127.Text = "K ="
        Label128.Text = "(conductivité hydraulique) " ' "(hydraulic conductivity)" 
        Label129.Text = "G ="
        Label130.Text = "gt ="
        Label131.Text = "gd ="
        Label132.Text = "Su ="
        Label137.Text = "f"
        Label138.Text = "' ="
        Label139.Text = "c' ="
        Label140.Text = "(coeff. de Poisson)" ' "(Poisson coeff.)" 
        Label141.Text = "(angle de frottement interne)" ' "(internal friction angle)" 
        Label142.Text = "(cohésion effective) " ' "(effective cohesion)" 
        Label143.Text = "(poids volumique saturé) " ' "(gravitational pore water weight) " 
        Label144.Text = "(poids volumique du sol sec) " ' "(gravitational dry soil weight) " 
        Label145.Text = "(cohésion non drainée)" ' "(undrained cohesion)" 
        Label146.Text = "(module de cisaillement)" ' "(shear modulus)" 
        Label147.Text = "type ="
        TextBox3.Text = "nom du type de sol" '"soil's type name"
        ComboBox15.Text = "Sol 1" '"Soil 1"
        Label148.Text = "Couches :" '"Layers:"
        Label149.Text = "(ajouter/effacer " & vbCrLf & "des sommets de profil)" '"(add/delete profiles'" & vbcrlf & "vertices)"
        Label150.Text = "(ajouter/effacer " & vbCrLf & "des sommets de profil)" '"(add/delete profiles'" & vbcrlf & "vertices)"
        Label151.Text = "Profil du sol arrière :" '"uphill soil's profile:"
        Label152.Text = "Profil du sol avant :" '"downhill soil's profile:"
        Label153.Text = "(nom du couche de sol)" '"(soil's layer name)"
        Label154.Text = "sol ="
        Label155.Text = "(inclinaison de la couche)" '"(layer's inclination)"
        Label156.Text = "i ="
        TextBox4.Text = "description" '"description"
        Label157.Text = "(la profondeur de la couche sous la surface du sol)" '"(the layer's depth from the top of the soil)"
        Label158.Text = "h ="
        CtrPanTendina_opz2.PanTitolo = "Longueurs d'ancrage" ' "anchorage's lengths"
        Label10.Text = "Nombre de diamètres" ' "number of diameters"
        Label11.Text = "Longueur minimale" '"minimal length"
        CtrPanTendina_opz3.PanTitolo = "Contrôle de flexion" '"bending control"
        cb_opzcal_vermom_nfu.Text = "Voile: considérer l'effet de la force axiale" '"wall: consider effects of axial force"
        cb_opzcal_vermom_nfo.Text = "Semelle: considérer l'effet de la force axiale" '"footing: consider effect of axial force"
        Label205.Text = "Mettre le moment à zéro, pour les vérifications, aux extrémités:" '"set moment at zero, for controls, to the edges of:"
        cb_opzcal_vermom_0cm.Text = "Tête du voile" ' "wall's head"
        cb_opzcal_vermom_0cv.Text = "Semelle, patin" 'footing, toe
        cb_opzcal_vermom_0fs.Text = "Semelle, talon" 'footing, heel
        CtrPanTendina_opz4.PanTitolo = "Contrôle de cisaillement" ' "shear control"
        cb_opzcal_vertag_ivfu.Text = "Voile: utiliser l'inclinaison variable des bielles" ' "wall: use variable inclination of diagonals"
        cb_opzcal_vertag_ivfo.Text = "Semelle: utiliser l'inclinaison variable des bielles" 'footing: use variable inclination of diagonals
        cb_opzcal_vertag_ivpa.Text = "Pieux: utiliser l'inclinaison variable des bielles" 'piles: use variable inclination of diagonals
        cb_opzcal_vertag_tamu.Text = "Maçonnerie, semelle: effectuer le contrôle de cisaillement" 'masonry, footing: perform shear control
        CtrPanTendina_opz5.PanTitolo = " Effectuer le contrôle de l'ouverture des fissures (b.a.)" '"perform control on opening of cracks (b.a.)"
        cb_opzcal_verfes_fu.Text = "Voile: évaluer la largeur de fissure" ' "walls: evaluate crack width"
        cb_opzcal_verfes_fo.Text = "Semelle: évaluer la largeur de fissure" ' "footing: evaluate crack width"
        cb_opzcal_verfes_ap.Text = "Semelle du panneau: évaluer la largeur de fissure" ' "wall's base: evaluate crack width"
        Label74.Text = "Facteur kt (0.4-0.6)" ' "kt factor (0.4-0.6)"
        Label76.Text = "Facteur k1 (0.8-1.6)" ' "k1 factor (0.8-1.6)"
        Label80.Text = "Facteur k2 (0.5-1.0)" ' "k2 factor (0.5-1.0)"
        Label83.Text = "Facteur k3 (3.4)" ' "k3 factor (3.4)"
        Label84.Text = "Facteur k4 (0.425)" ' "k4 factor (0.425)"
        CtrPanTendina_opz6.PanTitolo = "  Instabilité générale" ' "  general instabilities"
        cb_opzcal_verstg_iam.Text = "Inclure les actions appliquées directement sur le mur" 'include actions applied directly on wall
        cb_opzcal_verstg_crt.Text = "Considérez la contribution des tirants" 'consider contribution of ties
        cb_opzcal_verstg_crp.Text = "Considérez la contribution des pieux" 'consider piles' contributions
        CtrPanTendina_opz7.PanTitolo = "Contrôle du rénversement" '"turning over control"
        Label85.Text = "Contribution des ancrages" '"anchors' contributions"
        CtrPanTendina_opz8.PanTitolo = "Pieux" '"Piles"
        Label177.Text = "Niveau du sol" '"soil level"
        Label178.Text = "Résistance transversal" ' "Transversal resistance"
        Label183.Text = "Modélisation de pieux" '"Piles' modelling"
        CtrPanTendina_opz9.PanTitolo = "Séisme" '"Earthquake"
        cb_opzCal_sism_sml.Text = "Murs libres de translation ou de rotation, uniquement pour ka: décaler les forces sismiques à mi-hauteur" 'free translation / rotation walls, use ka only and apply seismic forces at half height
        cb_opzCal_sism_smb.Text = "Murs fixes (pas de translation), uniquement pour ka: décaler les forces sismiques à mi-hauteur" ' "fixed walls, use ka only and apply seismic forces at half height
        cb_opzCal_sism_aic.Text = "Ajoutez la force d'inertie due aux charges appliquées sur le mur aux actions sismiques (composante verticale uniquement)" '"add inertia force due to loads applied to the wall to seismic actions, only vertical component"
        cb_opzCal_sism_aim.Text = "Ajoutez la force d'inertie du poids du mur aux actions sismiques" '"add inertia force due to weight of the wall to seismic actions"
        ' The title bar keeps the program name and gets no French text. It is set last, after
        ' every other control.
        Me.Text = "TorreVik" '"IS_Walls"
    End Sub

End Class
