Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Imaging
Imports TorreVik.p_utile
Imports TorreVik.p_utile_muri
Imports TorreVik.p_utile_muri_calcoli
Imports TorreVik.p_utile_muri_geotecnica
Imports TorreVik.p_utile_muri_grafica
Imports TorreVik.p_utile_muri_grafica_disegno


Partial Public Class Principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Puts English text on every caption, tooltip, list entry, menu item and tree label of the
    ''' main window. It also hides Panel53. Statements run in order, so one that throws (a tree key
    ''' that is not found, or a list index past the end) leaves everything after it in the previous
    ''' language.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        '#Language = EN - This script translate every item of UI using English language

        stb_comando_c.Text = "command" : stb_azione_c.Text = "action" : ToolStripStatusLabel5.Text = "cursor location :" : Label297.Text = "(per module)"

        ' Button58 keeps the short caption rfr as it stands, and neither Label261 nor Label260
        ' gets a tooltip here. Assigning Text raises each control's TextChanged event, so any
        ' handler attached to that event also runs while this method executes.
        Label285.Text = "restart analysis...": Button58.Text = "rfr" : Label261.Text = "level" : Button52.Text = "dxf..." : Label260.Text = "stress"
        ' Button40 gets the same tooltip as Button49 in the calculation options panel, suggested W
        ' values. lb_aspetta_i receives its waiting message even though no analysis starts here.
        ' The text stays on the label until other code writes to it.
        ToolTip1.SetToolTip(Button40, "suggested W values") : lb_aspetta_i.Text = "Analyzing..." : ToolTip1.SetToolTip(CheckBox3, "display options")

        ' Label212 holds a full instruction sentence. This line sets only Text, so the label's
        ' AutoSize and size settings decide whether the sentence wraps or is clipped.
        Label212.Text = "To complete the work drag the following blocks on the main design and export the DXF file."
        ' The three block captions end with a colon and nothing after it. This method sets no
        ' value next to them.
        Label211.Text = "- cars :" : Label210.Text = "- hedges :" : Label209.Text = "- trees :" : ToolTip1.SetToolTip(Button22, "delete ")
        ' Stacks one character per line so the label reads top to bottom. "options" is 7 lines,
        ' then " ", "-", " " take 3, then "visualization" takes 13, for 23 lines in all. The label
        ' must be tall enough to show them all.
        Label12.Text = "o" & vbCrLf & "p" & vbCrLf & "t" & vbCrLf & "i" & vbCrLf & "o" & vbCrLf & "n" & vbCrLf & "s" & vbCrLf & " " & vbCrLf & "-" & vbCrLf & " " & vbCrLf & "v" & vbCrLf & "i" & vbCrLf & "s" & vbCrLf & "u" & vbCrLf & "a" & vbCrLf & "l" & vbCrLf & "i" & vbCrLf & "z" & vbCrLf & "a" & vbCrLf & "t" & vbCrLf & "i" & vbCrLf & "o" & vbCrLf & "n"

        '#cb_albero è il treeview presente nella pagina view delle propriettà: qua sotto i nodi principali vengono tradotti in inglese
        cb_albero.Nodes.Find("Vertici", True)(0).Text = "Vertices"
        ' TreeNodeCollection.Find matches the node Name (key), not its Text, and searches all
        ' levels because of True. Only Text changes here, so the keys still match if this method
        ' runs again. Taking (0) throws IndexOutOfRangeException when no node has that key. If
        ' several nodes share a key, only the first one returned is renamed.
        cb_albero.Nodes.Find("Quote_conci", True)(0).Text = "Dimensions"
        ' The search runs over every level, so a node can move elsewhere in the tree and this line
        ' still finds it, provided its Name stays the same.
        cb_albero.Nodes.Find("Rivestimento", True)(0).Text = "Lining"
        cb_albero.Nodes.Find("Conci", True)(0).Text = "Slices"
        ' Quote_conci, Quote_fond and Quote_arm all show "Dimensions". Lookups go by key, so the
        ' same caption on three nodes does not matter.
        cb_albero.Nodes.Find("Quote_fond", True)(0).Text = "Dimensions"
        ' Etichette_pal, Etichette_tir and Etichette_ter all become Labels. Each is its own key,
        ' so each line renames one node. The shared caption only matters to code that reads node
        ' Text.
        cb_albero.Nodes.Find("Etichette_pal", True)(0).Text = "Labels"
        cb_albero.Nodes.Find("Pali", True)(0).Text = "Piles"
        ' Etichetta is a separate key from the three Etichette_ keys, so this node shows the
        ' singular Label.
        cb_albero.Nodes.Find("Etichetta", True)(0).Text = "Label"
        ' The word Key also goes on TabPage3 and on cb_ris_dente further down. The three are set
        ' independently, so rewording one leaves the other two as they are.
        cb_albero.Nodes.Find("Dente", True)(0).Text = "Key"
        cb_albero.Nodes.Find("Fondazione", True)(0).Text = "Footing"
        cb_albero.Nodes.Find("Etichette_tir", True)(0).Text = "Labels"
        cb_albero.Nodes.Find("Tiranti", True)(0).Text = "Tiebacks"
        ' Muro gets Wall, the same word TabPage1 receives later. The two assignments are separate.
        cb_albero.Nodes.Find("Muro", True)(0).Text = "Wall"
        ' The same wording reappears in AllineamentoEsplosiToolStripMenuItem, Exploded view
        ' alignment. Edit both if the term changes.
        cb_albero.Nodes.Find("Esplosi", True)(0).Text = "Exploded view"
        cb_albero.Nodes.Find("Gruppi", True)(0).Text = "Groups"
        cb_albero.Nodes.Find("Quote_arm", True)(0).Text = "Dimensions"
        cb_albero.Nodes.Find("Armatura", True)(0).Text = "Reinforcements"
        cb_albero.Nodes.Find("Retini", True)(0).Text = "Hatch"
        cb_albero.Nodes.Find("Valori_prf", True)(0).Text = "Values"
        ' Vertici_prf and Vertici both show Vertices, and Valori_prf and Valori_car both show
        ' Values. Only the keys tell these nodes apart, so code that needs one of them should look
        ' it up by key, not by caption.
        cb_albero.Nodes.Find("Vertici_prf", True)(0).Text = "Vertices"
        cb_albero.Nodes.Find("Etichette_ter", True)(0).Text = "Labels"
        ' The tree uses Water level, while the ground water panel title set further down reads
        ' Ground water. Nothing links the two strings.
        cb_albero.Nodes.Find("Falda", True)(0).Text = "Water level"
        ' Soil is also the caption of TabPage8, TerrenoToolStripMenuItem and the
        ' CtrPanTendinaTer_terreni title. Each is assigned on its own.
        cb_albero.Nodes.Find("Terreno", True)(0).Text = "Soil"
        cb_albero.Nodes.Find("Valori_car", True)(0).Text = "Values"
        ' The key contains a space and must match the node Name exactly, space included.
        cb_albero.Nodes.Find("sul Terreno", True)(0).Text = "on Ground"
        cb_albero.Nodes.Find("Carichi", True)(0).Text = "Loads"
        ' This is the last tree lookup. Most assignments after it are direct property sets on form
        ' fields and do not depend on tree keys.
        cb_albero.Nodes.Find("Centri", True)(0).Text = "Centers"

        ' English captions differ from the Italian field names; for example,
        ' OttimizzaToolStripMenuItem becomes Zoom All. When searching for code that uses an entry,
        ' go by the field name, not the caption.
        OttimizzaToolStripMenuItem.Text = "Zoom All" : ZoomFinestraToolStripMenuItem.Text = "Zoom Window" : ZoomInversoToolStripMenuItem.Text = "Zoom Out"
        SpostaToolStripMenuItem.Text = "Pan" : MisuraDistanzaToolStripMenuItem.Text = "Measure Distance" : MisuraAreaToolStripMenuItem.Text = "Measure Area"
        ' The ESC inside cm_funzAnnulla's caption is text only, and no key is bound here.
        ' ChiudiFunzioneESCToolStripMenuItem later gets a similar caption, Break Function - ESC.
        cm_concioElim.Text = "Delete Slice" : RidisegnaToolStripMenuItem.Text = "Redraw" : cm_funzAnnulla.Text = "Cancel Function  - ESC"
        cm_chiudiFunz.Text = "Close Function" : cm_ultimaF.Text = "repeat..." : cm_ultimaZun.Text = "---"

        ' Label208 and Label217 get the same module spacing caption and symbol as Label42 and
        ' Label43 in the analysis options panel. Edit both pairs together to keep the wording
        ' matched.
        Label208.Text = "(module spacing)" : Label217.Text = "I =" : Label207.Text = "Overall" & vbCrLf & "results"
        ' The caption is only spaces, so the button shows no readable text. The English meaning is
        ' carried by its tooltip alone. The same applies to Button9, Button19 and Button18 below.
        Button7.Text = "      " : ToolTip1.SetToolTip(Button7, "Activate overall results view") : Label114.Text = "Structural " & vbCrLf & "results"

        ' Label126 uses the shortened Reinforc. The full word Reinforcements appears in Button19's
        ' tooltip on the next line.
        Button9.Text = "      " : ToolTip1.SetToolTip(Button9, "Activate structural results view") : Label126.Text = "Reinforc."
        ' Each view check box gets a short caption and a tooltip starting with Activate. Setting
        ' Text does not change Checked, so the view currently selected stays selected after the
        ' switch.
        cb_vis_prospetto.Text = "front view" : ToolTip1.SetToolTip(cb_vis_prospetto, "Activate front view") : Button19.Text = "      "
        ' A doubled "" inside a string literal puts one double-quote character into the text.
        ToolTip1.SetToolTip(Button19, "Activate default ""Reinforcements"" view") : cb_vis_pianta.Text = "top view" : ToolTip1.SetToolTip(cb_vis_pianta, "Activate top view")
        Button18.Text = "      " : ToolTip1.SetToolTip(Button18, "Activate default view") : Label115.Text = "Default"
        cb_vis_sezione.Text = "section" : ToolTip1.SetToolTip(cb_vis_sezione, "Activate side view")

        ' PanTitolo is assigned here in the same way as Text. The leading spaces are part of the
        ' title string and are kept.
        TabPage1.Text = "Wall" : CtrTendinaMuro_Elevazione.PanTitolo = "  Geometry of Stem - Steps / Section variations"
        ' Button11 and Button16 share the tooltip show help.
        Button24.Text = "sections" : ToolTip1.SetToolTip(Button24, "opens the cross section window") : ToolTip1.SetToolTip(Button11, "show help")

        ' Only the Text of rb_all_amonte, rb_all_libero and rb_all_avalle changes, so whichever
        ' alignment option was Checked stays checked.
        GroupBox1.Text = "slice alignment" : rb_all_amonte.Text = "back" : Label1.Text = "(offset" & vbCrLf & "wall base)" : rb_all_libero.Text = "free"
        Label2.Text = "Xb =" : rb_all_avalle.Text = "front" : Label7.Text = "D" : ToolTip1.SetToolTip(bt_conci_elim, "delete selected slice")

        ' Label35 and Label36 read Lower and Upper. They match the two section combos,
        ' cb_co_sezinf and cb_co_sezsup, whose tooltips are set a few lines below.
        Label37.Text = "Wall slices sections:" : Label34.Text = "hc =" : Label35.Text = "Lower"
        ' bt_conci_agg, Button2, Button32 and Button34 all say the new slice goes below.
        ' bt_conci_elim, Button1, Button31 and Button33 carry the matching delete wording.
        ToolTip1.SetToolTip(bt_conci_agg, "add slice below") : Label30.Text = "d1 =" : Label36.Text = "Upper"

        Label29.Text = "(offset from back face of upper section)"
        ToolTip1.SetToolTip(cb_co_sezsup, "select the cross section shape for slice's upper section") : Label32.Text = "d2 ="
        ToolTip1.SetToolTip(cb_co_sezinf, "select the cross section shape for slice's lower section")
        Label33.Text = "(offset wall top-slice base)" : Label31.Text = "(offset from back face of lower section)"

        ' Assigning Text replaces whatever the box currently holds. If this runs after a
        ' description was typed or loaded, the description is lost. The same is true for every
        ' description box set further down.
        CtrTendinaMuro_Rivestimento.PanTitolo = "  Lining" : cb_riv_attiva.Text = "activate" : txt_muro_riv_descr.Text = "Stone lining"
        ' The three lining captions start with a dash, and Label258 keeps a trailing space after
        ' the equals sign.
        Label159.Text = "- description :" : Label98.Text = "- thickness =" : Label258.Text = "- unit weight = "

        ' Symbol captions such as lm =, ms = and sv = are interleaved with parenthesized
        ' descriptions across these lines rather than grouped in pairs. To change one wording,
        ' find its partner by field name.
        CtrTendinaMuro_Mensola.PanTitolo = "  Footing geometry" : Label308.Text = "(footing's toe length)"
        lb13.Text = "dmv =" : lb14.Text = "(offset back/front)" : lb1.Text = "dsm =" : lb7.Text = "(offset footing's heel)" : lb3.Text = "dsv ="
        ' The rb_mensF_tipo_ buttons are set in the order 2, 1, 0. The order has no effect,
        ' because each assignment touches only that button's own Text.
        lb9.Text = "(offset footing's toe)" : rb_mensF_tipo_2.Text = "complex footing (given angles)" : rb_mensF_tipo_1.Text = "complex footing (given length)"
        ' Setting cb_muro_att_magr's caption leaves Checked alone, so the subbase stays active or
        ' inactive as before.
        rb_mensF_tipo_0.Text = "simple footing (rectangular, horizontal)" : Label19.Text = "lm =" : cb_muro_att_magr.Text = "activate concrete subbase"
        lb12.Text = "(footing's heel inclination)" : Label23.Text = "(subbase thickness)" : Label24.Text = "(subbase extension)"
        Label25.Text = "ms =" : lb2.Text = "sv =" : lb6.Text = "im =" : Label26.Text = "mf =" : Label16.Text = "(footing's heel length)"
        Label22.Text = "ls =" : lb8.Text = "(footing's toe thickness)" : Label21.Text = "(footing's length)" : Label14.Text = "sm ="
        lb11.Text = "(footing's toe inclination)" : Label13.Text = "(footing's heel thickness)" : lb10.Text = "(footing's inclination)"
        lb4.Text = "is =" : lb5.Text = "iv ="

        CtrPanTendina_opz11.PanTitolo = "  Geometric Options for Analysis " : Label42.Text = "(module spacing)" : Label43.Text = "I ="
        ' vbCrLf breaks the warning into three lines. The label needs room for three rows.
        lb_attenzione.Text = "WARNING" & vbCrLf & "   overlapping" & vbCrLf & "elements!" : Label249.Text = "(Settings for bearing capacity evaluation ONLY)"
        ' No Checked state changes here, so the wall-length and module options chosen earlier
        ' remain in effect.
        rb_l_inf.Text = "wall of indefinite length" : rb_l_val.Text = "wall length :" : rb_opz_mod_pers.Text = "specify the module length"
        ' The caption n° = also appears on Label69 and Label71, and r. n° = appears on Label97.
        rb_opz_mod_tg.Text = "the modules are adjacent" : Label8.Text = "(number of modules displayed)" : Label9.Text = "n° ="
        ' p_c_meno and p_c_piu receive tooltips only. Their captions stay as designed.
        ToolTip1.SetToolTip(p_c_meno, "previous load case") : ToolTip1.SetToolTip(p_c_piu, "next load case")
        rb_opz_num_uno.Text = "show single module" : rb_opz_num_molti.Text = "show more modules"

        ' SetToolTip replaces any tooltip already set on that control, so calling this method
        ' again does not stack tooltips.
        TabPage2.Text = "Corbels" : CtrTendinaMens_monte.PanTitolo = " Back Corbels" : Label206.Text = "(available soon!)"
        ToolTip1.SetToolTip(Button1, "delete selected slice") : ToolTip1.SetToolTip(Button2, "add slice below")
        ' Assigning Text to ComboBox3, and to ComboBox2 below, changes the displayed text only. It
        ' adds no item to the list.
        ComboBox3.Text = "corbel 1" : Label68.Text = "(corbels per meter)" : Label69.Text = "n° =" : Label48.Text = "(corbel thickness)"
        Label55.Text = "s =" : Label44.Text = "(corbel's toe height)" : Label45.Text = "h2 =" : Label46.Text = "(corbel's heel height)"
        Label47.Text = "h1 =" : Label49.Text = "(corbel's toe level)" : Label50.Text = "d2 =" : Label51.Text = "(corbel's heel level)"
        Label52.Text = "d1 =" : Label53.Text = "(corbel's length)" : Label54.Text = "lm ="
        cb_mens_att_mensM.Text = "activate back corbels" : cb_mens_att_mensV.Text = "activate front corbels"

        ' Button3 and Button4 get the single letters E and A as captions, and this method gives
        ' them no tooltip.
        CtrTendinaMens_valle.PanTitolo = "  Front Corbels" : Label235.Text = "(available soon!)" : Button3.Text = "E" : Button4.Text = "A"
        ComboBox2.Text = "corbel 1" : Label70.Text = "(corbels per meter)" : Label71.Text = "n° =" : Label56.Text = "(corbel thickness)"
        Label58.Text = "(corbel's toe height)" : Label60.Text = "(corbel's heel height)" : Label62.Text = "(corbel's toe level)"
        Label64.Text = "(corbel's heel level)" : Label66.Text = "(corbel's length)" : Label57.Text = "s =" : Label59.Text = "h2 ="
        Label61.Text = "h1 =" : Label63.Text = "d2 =" : Label65.Text = "d1 =" : Label67.Text = "lm ="

        TabPage3.Text = "Key" : CtrTendinaDent_disp.PanTitolo = "  footing key layout" : Label281.Text = "(spacing)" : Label280.Text = "Ties :"
        ' The Ø sign is plain text inside the string, here and in Label270.
        Label276.Text = "(stirrups per module)  ---> " : Label277.Text = "n =" : Label278.Text = "(stirrup diameter)" : Label279.Text = "Ø ="
        cb_dent_monte.Text = "back shear key" : Label123.Text = "(offse from footing's toe)" : Label124.Text = "d =" : Label133.Text = "(key width)"
        Label134.Text = "b =" : Label135.Text = "(key height)" : Label136.Text = "h =" : cb_dent_att.Text = "activate key"

        TabPage5.Text = "Piles" : CtrTendinaPali_disp.PanTitolo = " Piles layout" : Label262.Text = "SPT test (for bearing capacity of a micro-pile in loose soils):"
        ' Button51, Button45, Button43, Button35 and Button37 share the delete-vertex wording.
        ' Button53 instead says it adds a vertex to the contour.
        ToolTip1.SetToolTip(Button51, "deletes the selected vertex or the last one") : ToolTip1.SetToolTip(Button53, "adds a vertex to the contour")
        ' The break falls after from, so DBProve and its closing bracket sit on the second line.
        Label263.Text = "(imports from " & vbCrLf & "DBProve )" : ToolTip1.SetToolTip(bt_pali_elim, "delete pile row") : ToolTip1.SetToolTip(bt_pali_agg, "add new pile row")

        ' For the pile fields, the visible caption is an abbreviation and the full meaning is in a
        ' tooltip set on the label itself. ToolTip1 works on labels as on any control, so hovering
        ' over the short text shows the long form.
        Label72.Text = "drilling " & vbCrLf & "diameter =" : ToolTip1.SetToolTip(Label72, "drilling diameter") : Label39.Text = "f" : Label40.Text = "inner =" : ToolTip1.SetToolTip(Label40, "micropile inside diameter")
        Label28.Text = "f" : Label79.Text = "outer =" : ToolTip1.SetToolTip(Label79, "micropile outside diameter") : Label38.Text = "co. =" : ToolTip1.SetToolTip(Label38, "cement grout diameter")
        Label88.Text = "st. =" : ToolTip1.SetToolTip(Label88, "stirrups diameter") : Label160.Text = "c. =" : ToolTip1.SetToolTip(Label160, "concrete cover") : Label320.Text = "r. =" : ToolTip1.SetToolTip(Label320, "rebar diameter")
        Label318.Text = "st. s. =" : ToolTip1.SetToolTip(Label318, "stirrups spacing") : Label97.Text = "r. n° =" : ToolTip1.SetToolTip(Label97, "number of rebars")
        Label77.Text = "type =" : Label112.Text = "(pile inclination)" : Label122.Text = "ip =" : Label104.Text = "(spacing between piles of the same row)" : Label105.Text = "i ="
        Label107.Text = "(axial offset for each row)" : Label108.Text = "sc =" : Label101.Text = "L =" : Label100.Text = "(pile's legth for i-th row)" : Label102.Text = "(row's offset from footing's toe)" : Label103.Text = "d ="
        cb_pali_att.Text = "activate piles"

        TabPage6.Text = "Constr.-Tieb." : CtrTendinaTir_disp.PanTitolo = " Tiebacks layout" : Label185.Text = "GROUT BOND TABLE :"
        ToolTip1.SetToolTip(bt_bulb_elim, "delete  grout bond type") : ToolTip1.SetToolTip(bt_bulb_agg, "add grout bond type")
        ' Button55 shows "?" as both caption and tooltip. Its meaning is not translated here.
        Button55.Text = "?" : ToolTip1.SetToolTip(Button55, "?") : Label287.Text = "=" : Label286.Text = "a" : Label283.Text = "max=" : Label284.Text = "a"
        Label282.Text = "min=" : Label236.Text = "a" : Label253.Text = "%" : Label78.Text = "a =" : Label270.Text = "Ø b =" : Label269.Text = "(drilling diameter)"
        Label186.Text = "- soil type" : Label238.Text = "- grouting process" : Label245.Text = "- duration (service life)" : Label246.Text = "- anchor type" : Label254.Text = "(num. of tests)"
        ' rb_tir_nspt1 and rb_tir_nspt0 choose between several Nspt values and one. rb_tir_pl1 and
        ' rb_tir_pl0 on the next lines do the same for pl. Only captions change, so the choice in
        ' effect stays.
        Label247.Text = "nspt =" : Label252.Text = "(Nspt avg.)" : Label248.Text = "(Nspt)" : rb_tir_nspt1.Text = "n Nspt values" : Label237.Text = "(Nspt Min)" : rb_tir_nspt0.Text = "one Nspt value"
        ' The unit daN/cm2 appears only in caption text. No stored value is converted when the
        ' language changes.
        Label268.Text = "(limit pressure (Menard))" : Label271.Text = "(num. of tests)" : Label272.Text = "pl =" : Label273.Text = "(daN/cm2 avg.)" : Label274.Text = "(daN/cm2)"
        rb_tir_pl1.Text = "num. of pl values" : Label275.Text = "(daN/cm2 Min)" : rb_tir_pl0.Text = "one pl value" : ToolTip1.SetToolTip(bt_tir_elim, "delete tiebacks row")
        ToolTip1.SetToolTip(bt_tir_agg, "add tiebacks row") : Label184.Text = "(grout bond type)" : txt_tir_desc.Text = "description"
        Label190.Text = "(area of steel in tension)" : Label192.Text = "Ast =" : Label176.Text = "(prestress level)" : Label181.Text = "Pres. ="
        Label15.Text = "(inclination)" : Label17.Text = "i t =" : Label18.Text = "(spacing between tiebacks of the same row)" : Label20.Text = "i ="
        Label27.Text = "(axial offset for each row)" : Label73.Text = "sc =" : Label116.Text = "(fixed length (bonded))" : Label117.Text = "L sig =" : Label118.Text = "(free length (unbonded))"
        Label119.Text = "L lib =" : Label120.Text = "(offset from wall's top)" : Label121.Text = "z =" : cb_tir_att.Text = "activate tiebacks"

        ' Items are replaced by position. The list needs at least three entries, or Items(2)
        ' throws. The item order and SelectedIndex stay the same; only the displayed words change.
        ' Any comparison against the item text sees the English words after this runs.
        CtrPanTendina3.PanTitolo = " Contraints (stem)" : cb_vin_att.Text = "activate contraints" : cb_vin_trs.Items(0) = "Free translation" : cb_vin_trs.Items(1) = "Fixed translation"
        cb_vin_trs.Items(2) = "Custom stiffness" : Label215.Text = "(prescribed" & vbCrLf & " translation)" : Label214.Text = "(prescribed" & vbCrLf & " rotation)" : Label251.Text = "val =" : Label250.Text = "val ="
        ' cb_vin_rot's caption changes while its Checked state does not.
        cb_vin_rot.Text = "constrained rotation" : txt_vin_desc.Text = "description" : Label266.Text = "(offset from wall's top)" : Label267.Text = "z ="

        TabPage8.Text = "Soil" : CtrPanTendinaTer_profili.PanTitolo = "   Geometry of the backfill zone and front zone"
        ' Button42's tooltip describes adding a vertex by clicking on the profile. Button46 and
        ' Button44 just add a vertex to the profile. The two kinds of add action keep distinct
        ' wording.
        ToolTip1.SetToolTip(Button5, "actions over the ground profile") : ToolTip1.SetToolTip(Button42, "adds a vertex to the polyline clicking on the profile")
        Label180.Text = "vertices of the Back profile :" : ToolTip1.SetToolTip(Button46, "adds a vertex to the profile") : Label179.Text = "vertices of the Front profile :"
        ToolTip1.SetToolTip(Button45, "deletes the selected vertex or the last one") : CheckBox2.Text = "custom translation"
        ToolTip1.SetToolTip(Button43, "deletes the selected vertex or the last one") : ToolTip1.SetToolTip(Button44, "adds a vertex to the profile")

        CtrPanTendinaTer_strati.PanTitolo = "  Soil horizons" : txt_str_libero_descr.Text = "description" : Label93.Text = "i =" : Label94.Text = "h ="
        Label95.Text = "(depth below land surface)" : ToolTip1.SetToolTip(Button47, "delete soil horizon") : ToolTip1.SetToolTip(Button48, "add soil horizon")
        Label96.Text = "(inclination front-back)" : Label92.Text = "(soil type)"

        CtrPanTendinaTer_zone.PanTitolo = "  Zones" : Label87.Text = "(soil type zone 2)" : Label86.Text = "(soil type zone 1)"
        ' cb_tercap_att's Checked state is untouched, just like the two zone check boxes.
        cb_str_zona2.Text = "Zone 2" : cb_str_zona1.Text = "Zone 1" : cb_tercap_att.Text = "Force terrain type"

        CtrPanTendinaTer_falda.PanTitolo = "  Ground water" : cb_falda_attiva.Text = "activate ground water" : rb_falda_hi_fond.Text = "foot."
        ' The doubled quotes put the word step inside quotation marks on the check box.
        rb_falda_hi_lib.Text = "free" : cb_fld_grd.Text = """step"" inversion" : ToolTip1.SetToolTip(cb_fld_grd, "Change the view mode of the inversion point") : Label110.Text = "h i. ="
        ' Symbols and descriptions alternate: h i. with inversion depth, h f. with depth front,
        ' and h b. with depth back. The pitch pair that follows uses p f. and p b. in the same
        ' way.
        Label111.Text = "(inversion depth)" : Label89.Text = "h f. =" : Label90.Text = "(depth, front)" : Label91.Text = "h b. =" : Label106.Text = "(depth, back)"
        Label312.Text = "p f. =" : Label313.Text = "(pitch front)" : Label314.Text = "p b. =" : Label315.Text = "(pitch back)"

        ' c_ter_su_sugg and c_ter_phi_sugg share the single tooltip Correlations.
        CtrPanTendinaTer_terreni.PanTitolo = "  Soil" : ToolTip1.SetToolTip(c_ter_su_sugg, "Correlations") : ToolTip1.SetToolTip(c_ter_phi_sugg, "Correlations")
        ToolTip1.SetToolTip(Button57, "evaluates k0 with the jaky formula") : Label168.Text = "(Poisson's ratio)" : Button50.Text = "<" : Label174.Text = "(Shear modulus)"
        ' This is the only visibility change in the method. Panel53 is hidden every time the
        ' English text is applied.
        Panel53.Visible = False : Label161.Text = "G =" : Label259.Text = "(Earth pressure with K0 if the method is active)" : Label165.Text = "f"
        ToolTip1.SetToolTip(Button30, "soil type color") : Label81.Text = "(rock uniaxial compressive strength)" : txt_ter_descr.Text = "description"
        ' cmb_ter_tipo needs at least three items (indexes 0 to 2). Replacing them keeps each
        ' soil-type index in place.
        ToolTip1.SetToolTip(Button26, "delete soil type") : ToolTip1.SetToolTip(Button29, "add soil type") : cmb_ter_tipo.Items(0) = "cohesive"
        ' Label171, Label172 and Label170 keep a trailing space inside their captions.
        cmb_ter_tipo.Items(1) = "noncohesive" : cmb_ter_tipo.Items(2) = "rock" : Label171.Text = "(wet density) " : Label172.Text = "(dry density) " : Label170.Text = "(effective cohesion) "
        Label173.Text = "(undrained shear strength)" : Label169.Text = "(internal friction angle)" : Label175.Text = "type =" : Label82.Text = "qu ="
        Label167.Text = "c' =" : Label166.Text = "' =" : Label164.Text = "Su =" : Label162.Text = "gt =" : Label163.Text = "gd =" : Label257.Text = "K0 ="

        TabPage7.Text = "Loads" : CtrPanTendinaCar_Punt.PanTitolo = "  Surcharges on ground profile"
        ' Going by their tooltips, bt_TcarN_ buttons act on linearly distributed loads and
        ' bt_TcarP_ buttons on single loads. Keep the N and P prefixes consistent with that
        ' wording when adding buttons.
        ToolTip1.SetToolTip(bt_TcarN_elim, "delete linearly distributed loads") : ToolTip1.SetToolTip(bt_TcarP_elim, "delete load")
        ToolTip1.SetToolTip(bt_TcarN_agg, "add linearly distributed load") : ToolTip1.SetToolTip(bt_TcarP_agg, "add load") : Label213.Text = "type/stress distribution :"
        Label201.Text = "x i. =" : l_TcarN_Nm.Text = "N m=" : cb_TcarN_cartrapz.Text = """trapezoidal"" load" : Label193.Text = "x f.=" : Label194.Text = "type :"
        Label195.Text = "z =" : Label196.Text = "location :" : Label198.Text = "projected :" : Label199.Text = "magnitude :" : txt_TcarN_descr.Text = "description"
        Label200.Text = "N =" : Label113.Text = "type :" : Label125.Text = "type :" : Label187.Text = "x =" : Label188.Text = "z =" : Label182.Text = "location :"
        Label191.Text = "magnitude :" : txt_TcarP_descr.Text = "description" : Label189.Text = "N =" : cb_TcarN_attiva.Text = "activate linearly distributed loads"
        cb_TcarP_attiva.Text = "activate concentrated loads"

        ' The three top-load check boxes get loa1, loa2 and loa3, set out of order across these
        ' lines. Each has its own description box, txt_Tst_descr_1 to txt_Tst_descr_3.
        CtrPanTendinaCar_Testa.PanTitolo = "  Loads at wall top" : cb_tst_attiva.Text = "activate load at wall top (per module)" : cb_tst_attiva_3.Text = "loa3" : Label288.Text = "  T"
        Label295.Text = "  M " : cb_tst_attiva_1.Text = "loa1" : Label290.Text = "  T" : Label296.Text = "  N " : Label291.Text = "  M " : cb_tst_attiva_2.Text = "loa2"
        Label292.Text = "  N " : txt_Tst_descr_2.Text = "description" : txt_Tst_descr_1.Text = "description" : txt_Tst_descr_3.Text = "description" : Label294.Text = "  N "
        Label289.Text = "  T" : Label293.Text = "  M "

        ' bt_ScarP_elim and bt_ScarP_agg reuse delete load and add load, the same tooltips as
        ' bt_TcarP_elim and bt_TcarP_agg.
        CtrPanTendinaCar_StruPun.PanTitolo = "  Concentrated loads" : ToolTip1.SetToolTip(bt_ScarP_elim, "delete load") : ToolTip1.SetToolTip(bt_ScarP_agg, "add load")
        Label307.Text = "T" : Label303.Text = "M" : Label300.Text = "type :" : Label302.Text = "d =" : Label304.Text = "location :" : Label305.Text = "magnitute :"
        txt_ScarP_descr.Text = "description" : Label306.Text = "N" : cb_ScarP_attiva.Text = "activate concentrated loads (per module)"

        CtrPanTendinaCar_opz.PanTitolo = "  Options" : ToolTip1.SetToolTip(Button16, "show help")

        ' Abbreviations such as wat. orig. and pol. orig. are kept as they stand.
        TabPage10.Text = "Computation" : CheckBox10.Text = "division" : CheckBox8.Text = "wat. orig." : CheckBox7.Text = "pol. orig."
        cb_ris_stab.Text = "    Overall stability analysis" : Label298.Text = "Method :" : ToolTip1.SetToolTip(bt_riassverpiu, "open design summary ")
        ' This replaces whatever summary text the label holds with the placeholder. Running it
        ' after an analysis hides the shown summary text.
        lb_riassver.Text = "Design summary" & vbCrLf & "...run the analysis..." : Label197.Text = "  Pressures" : CheckBox9.Text = "Forces" : CheckBox6.Text = "info Polygon"
        ' Label202 and Label203 carry trailing spaces inside their text, which extend each caption
        ' to the right of its word.
        ToolTip1.SetToolTip(Button8, "show sliding surfaces") : Label202.Text = "top         " : Label203.Text = "bottom         " : cb_ris_tens.Text = "Stress"
        ToolTip1.SetToolTip(cb_ris_tens, "stresses") : cb_ris_aliCAP.Text = "flange" : ToolTip1.SetToolTip(cb_ris_aliCAP, "panel flange checks")
        ' Going by their tooltips, the result check boxes form stem (elv), footing (fnd) and pile
        ' (pal) sets. Each has a short caption such as M, T, N or sf and a tooltip naming the
        ' quantity.
        ToolTip1.SetToolTip(cb_ris_CAP, "geotechnical checks") : cb_ris_dente.Text = "Key" : ToolTip1.SetToolTip(cb_ris_dente, "Key checks") : cb_ris_fnd_mom_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_fnd_mom_fs, "footing safety factors (bending)") : cb_ris_pal_mom_fs.Text = "fs" : ToolTip1.SetToolTip(cb_ris_pal_mom_fs, "piles safety factors (bending)")
        cb_ris_pal.Text = "Piles" : ToolTip1.SetToolTip(cb_ris_pal, "Forces on piles") : cb_ris_tir_mod.Text = "/ m" : ToolTip1.SetToolTip(cb_ris_tir_mod, "tiebacks check (per module)")
        cb_ris_vin.Text = "Cons." : ToolTip1.SetToolTip(cb_ris_vin, "forces on the constraint") : cb_ris_tir.Text = "Tieb." : ToolTip1.SetToolTip(cb_ris_tir, "tiebacks checks")
        cb_ris_assi.Text = "axes" : cb_RIS.Text = "Show" : Label239.Text = " Stem" : Label240.Text = " Foot." : Label223.Text = "L.Case :" : cb_ris_elv_mom_fs.Text = "sf"
        ToolTip1.SetToolTip(cb_ris_elv_mom_fs, "stem safety factors (bending)") : cb_ris_elv_tag_fs.Text = "sf" : ToolTip1.SetToolTip(cb_ris_elv_tag_fs, "stem safety factors (shear)")
        cb_ris_fnd_tag_fs.Text = "sf" : ToolTip1.SetToolTip(cb_ris_fnd_tag_fs, "foot. safety factors (shear)" & vbCrLf) : cb_ris_pal_tag_fs.Text = "sf"
        ToolTip1.SetToolTip(cb_ris_pal_tag_fs, "piles safety factors (shear)" & vbCrLf) : cb_ris_elv_M.Text = "M" : ToolTip1.SetToolTip(cb_ris_elv_M, "stem bending moment")
        cb_ris_fnd_M.Text = "M" : ToolTip1.SetToolTip(cb_ris_fnd_M, "footing bending moment") : cb_ris_fnd_T.Text = "T" : ToolTip1.SetToolTip(cb_ris_fnd_T, "footing shear force")
        cb_ris_pal_M.Text = "M" : ToolTip1.SetToolTip(cb_ris_pal_M, "piles bending moment") : cb_ris_pal_T.Text = "T" : ToolTip1.SetToolTip(cb_ris_pal_T, "piles shear force")
        cb_ris_elv_T.Text = "T" : ToolTip1.SetToolTip(cb_ris_elv_T, "stem shear force") : cb_ris_fnd_P.Text = "P" : ToolTip1.SetToolTip(cb_ris_fnd_P, "pressures under footing")
        cb_ris_elv_N.Text = "N" : ToolTip1.SetToolTip(cb_ris_elv_N, "stem axial force") : cb_ris_pal_N.Text = "N" : ToolTip1.SetToolTip(cb_ris_pal_N, "piles axial force")
        cb_ris_fnd_S.Text = "S" : ToolTip1.SetToolTip(cb_ris_fnd_S, "upward seepage pressure") : cb_ris_elv_F.Text = "F" : ToolTip1.SetToolTip(cb_ris_elv_F, "forces on the stem")
        cb_ris_elv_P.Text = "P" : ToolTip1.SetToolTip(cb_ris_elv_P, "pressures on the stem")

        CtrPanTendina_opz1.PanTitolo = "Calculation options"
        ' The string continues over several lines through implicit line continuation after &.
        ' vbCrLf turns the tooltip into three lines.
        ToolTip1.SetToolTip(c_scorfon_rig, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                            "Factor applied to the angle of internal friction" & vbCrLf &
                            "to obtain the angle of friction between wall / soil.")
        Label309.Text = "- Sliding translation stiffness (per module):" : Label299.Text = "slope" : Label41.Text = "foot." : Label264.Text = "- Sliding" & vbCrLf & "   factor"
        ' Button6 shows only <, so its tooltip is the sole description of what it sets.
        Label310.Text = "soil" : Label311.Text = "wall" : Button6.Text = "<" : ToolTip1.SetToolTip(Button6, "hydraulic upward seepage forces factor")
        ' Button25 shows ? as both caption and tooltip. rb_opz_K0 and rb_opz_Ka change caption
        ' only, so the pressure method chosen earlier stays selected.
        Label255.Text = "- seepage forces factor" : Button25.Text = "?" : ToolTip1.SetToolTip(Button25, "?") : rb_opz_K0.Text = "K0" : rb_opz_Ka.Text = "Ka"
        Label256.Text = "- Pressures evaluated with:" : ToolTip1.SetToolTip(Button49, "suggested W values")

        ' The tooltips of c_AdeMT and c_AdeTT differ only in their last line: wall / soil versus
        ' soil / soil adhesion.
        ToolTip1.SetToolTip(c_AdeMT, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                          "Factor applied to effective cohesion" & vbCrLf &
                           "to evaluate the wall / soil adhesion.")
        ToolTip1.SetToolTip(c_AdeTT, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                                    "Factor applied to effective cohesion" & vbCrLf &
                                    "to evaluate the soil / soil adhesion.")
        ' Label99 gets the same tooltip text as c_AdeMT. Keep the two strings in step when editing
        ' either one.
        Label99.Text = "- Adhesion wall " & vbCrLf & "    soil/cohe " : ToolTip1.SetToolTip(Label99, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                          "Factor applied to effective cohesion" & vbCrLf &
                           "to evaluate the wall / soil adhesion.")
        ' c_attrMT and c_attrTT follow the same pattern for friction, wall / soil versus soil /
        ' soil.
        ToolTip1.SetToolTip(c_attrMT, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                               "Factor applied to the soil's internal" &
                                   "friction angle" & vbCrLf &
                                   "to evaluate the wall / soil friction.")
        ToolTip1.SetToolTip(c_attrTT, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                                      "Factor applied to the soil's internal" &
                                          "friction angle" & vbCrLf &
                                          "to evaluate the soil / soil friction.")
        ' Label226 gets the same tooltip text as c_attrMT. Keep the two strings in step when
        ' editing either one.
        Label226.Text = "- Friction wall " & vbCrLf & "   soil/fi " : ToolTip1.SetToolTip(Label226, "PRESSURES EVALUATION for DRAINED conditions:" & vbCrLf &
                                                             "Factor applied to the soil's internal" &
                                                                 "friction angle" & vbCrLf &
                                                                 "to evaluate the wall / soil friction.")
        Label224.Text = "- Winkler modulus" : Label231.Text = "Weights" : Label229.Text = "Overall" : Label227.Text = "Stem" : Label228.Text = "Footing"
        ' Button23's tooltip and Label233 both refer to starting the computation. ToolStripButton7
        ' and AvvioAnalisiToolStripMenuItem further down read Start analysis.
        Label232.Text = "- conc. unit weight " : Label216.Text = "FEM / Compute" : ToolTip1.SetToolTip(Button23, "start computing") : Label233.Text = "start Computing"
        ' Button17 and Button21 are tooltip-only start and stop controls. Label222 is padded with
        ' spaces on both sides of its words.
        ToolTip1.SetToolTip(Button21, "stop animation") : Label222.Text = "    animated deformations    " : ToolTip1.SetToolTip(Button17, "start animation")
        Label218.Text = "from :" : Label220.Text = "to :" : Label221.Text = "sec :" : Label234.Text = "RESULTS : Forces/Pressures - Actions - sf"

        TabPage11.Text = "sec" : Label242.Text = "Section" & vbCrLf & "FOOTING" : Label241.Text = "Section" & vbCrLf & "STEM"
        ' RidisegnaToolStripMenuItem3, ToolStripMenuItem7 and ToolStripMenuItem8 further down
        ' receive these same three captions for the second section toolbar.
        Label243.Text = "Front" : Label244.Text = "Back" : RidisegnaToolStripMenuItem2.Text = "Redraw" : SalvajpgToolStripMenuItem.Text = "Save .jpg"
        ' ToolStrip items are not Controls, so ToolTip1 cannot serve them. They carry their own
        ' ToolTipText property instead.
        SalvadxfToolStripMenuItem.Text = "Save .dxf" : ToolStripTextBox1.Text = "highlight groups :" : ToolStripTextBox1.ToolTipText = "highlights the rebars with the color of the their own group"
        ' Index 0 shows YES and index 1 shows NO. Code that goes by SelectedIndex is unaffected.
        ' Code that compares the item text sees the English words.
        ToolStripComboBox1.Items(0) = "YES" : ToolStripComboBox1.Items(1) = "NO" : ToolStripComboBox1.ToolTipText = "highlights the rebars with the color of the their own group"
        ' ToolStripTextBox2 is a text box, so assigning Text puts the caption into the box's
        ' content.
        ToolStripTextBox2.Text = "show all bars :" : ToolStripTextBox2.ToolTipText = "displays the rebars with their full length or with the length used in the calculation"
        ' ToolStripComboBox2 needs at least two items, or Items(1) throws.
        ToolStripComboBox2.Items(0) = "YES" : ToolStripComboBox2.Items(1) = "NO"
        ToolStripComboBox2.ToolTipText = "displays the rebars with their full length or with the length used in the calculation"
        RidisegnaToolStripMenuItem3.Text = "Redraw" : ToolStripMenuItem7.Text = "Save .jpg" : ToolStripMenuItem8.Text = "Save .dxf"
        ToolStripTextBox3.Text = "highlight groups :" : ToolStripTextBox3.ToolTipText = "highlights the rebars with the color of the their own group"
        ' The YES/NO index order matches ToolStripComboBox1 and ToolStripComboBox2.
        ToolStripComboBox3.Items(0) = "YES" : ToolStripComboBox3.Items(1) = "NO" : ToolStripComboBox3.ToolTipText = "highlights the rebars with the color of the their own group"
        ' ToolStripTextBox4's caption differs from ToolStripTextBox2's, yet the two share the same
        ' tooltip text.
        ToolStripTextBox4.Text = "shows all the rebars :" : ToolStripTextBox4.ToolTipText = "displays the rebars with their full length or with the length used in the calculation"
        ' ToolStripComboBox4 needs at least two items, as ToolStripComboBox2 does.
        ToolStripComboBox4.Items(0) = "YES" : ToolStripComboBox4.Items(1) = "NO"
        ToolStripComboBox4.ToolTipText = "displays the rebars with their full length or with the length used in the calculation"

        TabPage12.Text = "Options" : CtrPanTendina_opz10.PanTitolo = "other options for" & vbCrLf & "calculation and checks" & vbCrLf
        cb_opzcal_scivPegg.Text = "search the most severe sliding surface" & vbCrLf & "[strongly recommended]" & vbCrLf
        cb_opzcal_fndbloc.Text = "do not perform sliding failure check and" & vbCrLf & "neglects the horizontal component for bearing capacity check" & vbCrLf & "[for walls constrained by external structures - slabs, beams, etc]" & vbCrLf
        cb_opzCal_linTag.Text = "linearize shear force evaluation" : cb_opzCal_ruosis.Text = "rotate action's reference frame" : Label75.Text = "grid options" & vbCrLf & "minicad :"
        ' The grid and axes check boxes keep their Checked state. Only the captions of the delta
        ' and origin labels change.
        cb_griglia.Text = "display grid" : cb_assi.Text = "display axes" : Label6.Text = "delta Z =" : Label5.Text = "delta X =" : Label3.Text = "orig.X =" : Label4.Text = "orig.Z ="

        ' Field names stay in Italian. When tracing a menu entry to its code, search for the field
        ' name rather than the English caption.
        FileToolStripMenuItem.Text = "File" : NuovoToolStripMenuItem.Text = "New" : ApriToolStripMenuItem.Text = "Open" : SalvaToolStripMenuItem.Text = "Save"
        ' SalvaToolStripMenuItem and EsportaToolStripMenuItem both read Save but remain separate
        ' items, each held in its own field.
        SalvaConNomeToolStripMenuItem.Text = "Save as" : EsportaImmagineToolStripMenuItem.Text = "Image" : EsportaToolStripMenuItem.Text = "Save" : CopiaToolStripMenuItem.Text = "Copy"
        SalvaDXFToolStripMenuItem1.Text = "Save DXF" : ChiudiFunzioneESCToolStripMenuItem.Text = "Break Function - ESC" : ImportaEsportaToolStripMenuItem.Text = "Import / Export"
        StratigrafiaToolStripMenuItem.Text = "Soil layers" : ImportaStratigrafiaToolStripMenuItem.Text = "Import Soil layers"
        EsportaStratigrafiaToolStripMenuItem.Text = "Export Soil layers" : ISPalificateToolStripMenuItem.Text = "IS Palificate" : EsciToolStripMenuItem.Text = "Exit" : DatiToolStripMenuItem.Text = "Data"
        DatiGeneraliToolStripMenuItem.Text = "General Data" : NormativaToolStripMenuItem.Text = "Technical Standards" : MaterialiToolStripMenuItem.Text = "Materials"
        StabilitàPendioToolStripMenuItem.Text = "Overall Stability" : SismaToolStripMenuItem.Text = "Seismic Actions" : CasiDiCaricoToolStripMenuItem.Text = "Load Cases"
        SchemiArmaturaToolStripMenuItem.Text = "Reinforcements layouts " : ArmDiFissaggioToolStripMenuItem.Text = "Anchor reinforcements "
        StaffexTaglioContraffortiToolStripMenuItem.Text = "Long. rebars and Ties" : SezioniToolStripMenuItem.Text = "Sections" : AzioniToolStripMenuItem.Text = "Operations"
        GeometriaMuroToolStripMenuItem.Text = "Wall Geometry" : SpaccaConcioAQuotaToolStripMenuItem1.Text = """Cut"" slice at level..."
        AllargaToolStripMenuItem.Text = "Widen..." : InteroConcioToolStripMenuItem.Text = "Slice" : InteroMuroToolStripMenuItem.Text = "Wall"
        RidefinisciToolStripMenuItem.Text = "Reset..." : LarghezzaSezioneToolStripMenuItem.Text = "Section Width" : ArmaturaToolStripMenuItem.Text = "Reinforcements"
        AllineamentoEsplosiToolStripMenuItem.Text = "Exploded view alignment" : TerrenoToolStripMenuItem.Text = "Soil"
        SpostamentiProfiliToolStripMenuItem.Text = "Profile translation" : AggiungiPuntiProfiloToolStripMenuItem.Text = "Add profile points"
        ' Numbered names such as ToolStripMenuItem3 and ToolStripMenuItem4 give no hint of their
        ' place in the menu, so check the designer for their parent.
        FerriToolStripMenuItem.Text = "Reinforcements" : ModificaToolStripMenuItem.Text = "Edit" : ToolStripMenuItem3.Text = "Partial length" : ToolStripMenuItem4.Text = "Diameter"
        TuttiIDiametriToolStripMenuItem.Text = "All diameters" : TuttiINumeriFerriaModuloToolStripMenuItem.Text = "All the rebars (per module)"
        SpostaToolStripMenuItem1.Text = "Move" : LungoXToolStripMenuItem.Text = "Along X" : LungoYToolStripMenuItem.Text = "Along Z" : FerroToolStripMenuItem.Text = "Rebar"
        DuplicaToolStripMenuItem.Text = "Duplicate" : SingoloFerroToolStripMenuItem.Text = "Single Rebar" : SpecchiaToolStripMenuItem.Text = "Mirror"
        OrizzontalmenteToolStripMenuItem.Text = "Horizontal" : VerticalmenteToolStripMenuItem.Text = "Vertical" : CopiaProprietàToolStripMenuItem.Text = "Shape"
        CopiaPropietàToolStripMenuItem.Text = "Copy Rebar Shape" : EliminaToolStripMenuItem.Text = "Delete" : ToolStripMenuItem6.Text = "Rebar parts"
        ToolStripMenuItem5.Text = "Whole Rebar" : CalcoloToolStripMenuItem.Text = "Computation" : AvvioAnalisiToolStripMenuItem.Text = "Start analysis"
        ToolStripMenuItem2.Text = "Open Cross Section's Analysis" : ToolStripMenuItem10.Text = "Technical Report (condensed)"
        RelazioneDiCalcoloToolStripMenuItem.Text = "Technical Report (full)" : RelazionePersonalizzataToolStripMenuItem.Text = "Technical Report (custom)"
        InfoMuroToolStripMenuItem.Text = "Wall Info" : ToolStripMenuItem1.Text = "Report for Bearing Cap./Sliding"
        RiassuntoVerificheToolStripMenuItem.Text = "Report for Pile's  Bearing Cap." : MacroToolStripMenuItem.Text = "Macro"
        CreazioneAutomaticaTipoMuroToolStripMenuItem.Text = "Wizard : wall type" : CreazioneAutomaticaTerrenoToolStripMenuItem.Text = "Wizard: soil horizons"
        AsdToolStripMenuItem.Text = "Wizard: rebars and ties" : ToolStripMenuItem9.Text = """Basement"" wall" : OpzioniToolStripMenuItem.Text = "Options" : GeneraliToolStripMenuItem.Text = "General"
        DisegniToolStripMenuItem.Text = "Drawing" : RidisegnaToolStripMenuItem1.Text = "Redraw" : RelazioneToolStripMenuItem2.Text = "Report" : InfoToolStripMenuItem.Text = "Info"
        InfoQuotaToolStripMenuItem.Text = "Info Dimension" : AiutoToolStripMenuItem.Text = "?" : ConvenzioniToolStripMenuItem.Text = "Conventions" : ManualeToolStripMenuItem2.Text = "Manual"
        TutorialToolStripMenuItem.Text = "Tutorial" : SuggerimentiGeotecniciToolStripMenuItem.Text = "Geotechnical Tips" : ContattiToolStripMenuItem.Text = "Contact Us"
        ' ToolStrip1.Text is set to the strip's own field name.
        InvioFilePerAssistenzaToolStripMenuItem.Text = "Send File to Technical Support" : ToolStrip1.Text = "ToolStrip1" : ToolStripButton8.Text = "New"
        ' Apri and Salva read Open and Save, the same words as ApriToolStripMenuItem and
        ' SalvaToolStripMenuItem.
        Apri.Text = "Open" : Salva.Text = "Save" : ToolStrip_annulla.Text = "Cancel" : ToolStrip_redo.Text = "Restore last" : ToolStripButton4.Text = "General data"
        ToolStripButton2.Text = "Tech Standard" : ToolStripButton5.Text = "Materials" : ToolStripButton6.Text = "Load Cases" : ToolStripButton3.Text = "Reinforcements schemes"
        ToolStripButton7.Text = "Start analysis" : bt_visualizza.Text = "Cross section" : ToolStripButton12.Text = "Report" : ToolStripButton10.Text = "Report (condensed)"
        ToolStripButton1.Text = "Background color" : ToolStripButton9.Text = "Calculator" : ToolStripButton13.Text = "3D View"

        ' The tooltip states the meaning of YES and NO for the anchoring combo. Those two words
        ' should stay in step with the entries that combo actually lists.
        lb_comando.Text = "insert value :" : cmb_comando_ancoraggio.ToolTipText = "YES = the coordinates of the ground profile will be changed to match changes in the wall" & vbCrLf &
            "NO = the coordinates of the ground profile remain unchanged" : cmb_casosel.ToolTipText = "Load Case displayed" : ToolStrip_lbRisultati.Text = "- - -"

        ToolTip1.SetToolTip(Button31, "delete selected slice") : ToolTip1.SetToolTip(Button32, "add new slice below") : ToolTip1.SetToolTip(Button33, "delete selected slice")
        ToolTip1.SetToolTip(Button34, "add new slice below") : ToolTip1.SetToolTip(Button35, "delete selected vertex or the last one") : ToolTip1.SetToolTip(Button36, "add new vertex to profile")
        ' ComboBox13 here and ComboBox15 below get Horizon 1 and Soil 1 as displayed text. Neither
        ' assignment adds a list item.
        ToolTip1.SetToolTip(Button37, "delete selected vertex or the last one") : ToolTip1.SetToolTip(Button38, "add new vertex to profile") : ComboBox13.Text = "Horizon 1"

        ' This panel repeats many soil-type captions already set for CtrPanTendinaTer_terreni,
        ' such as Su =, c' = and wet density, on a second set of labels. Wording changes must be
        ' made in both places.
        CtrPanTendina2.PanTitolo = "  Soil Types" : Label127.Text = "K =" : Label128.Text = "(hydraulic conductivity) " : Label129.Text = "G =" : Label130.Text = "gt ="
        Label131.Text = "gd =" : Label132.Text = "Su =" : Label137.Text = "f" : Label138.Text = "' =" : Label139.Text = "c' =" : Label140.Text = "(Poisson's ratio)"
        Label141.Text = "(angle of internal friction)" : Label142.Text = "(effective cohesion) " : Label143.Text = "(wet density) " : Label144.Text = "(dry density) "
        Label145.Text = "(undrained shear strength)" : Label146.Text = "(shear modulus)" : Label147.Text = "type =" : TextBox3.Text = "name of the soil's type"
        ' Label149 and Label150 wrap onto two lines because of vbCrLf.
        ComboBox15.Text = "Soil 1" : Label148.Text = "Horizons :" : Label149.Text = "(add/delete " & vbCrLf & "profile's vertices)" : Label150.Text = "(add/delete " & vbCrLf & "profile's vertices)"
        Label151.Text = "Back profile's shape :" : Label152.Text = "Front profile's shape :" : Label153.Text = "(name of the horizon's soil)" : Label154.Text = "soil ="
        Label155.Text = "(horizon's inclination)" : Label156.Text = "i =" : TextBox4.Text = "description" : Label157.Text = "(horizon's depth below land surface)"
        Label158.Text = "h ="

        CtrPanTendina_opz2.PanTitolo = "Anchorage lengths" : Label10.Text = "Number of diameters" : Label11.Text = "Minimum length"
        CtrPanTendina_opz3.PanTitolo = "Bending check" : cb_opzcal_vermom_nfu.Text = "Stem: consider the effect of the Axial Force"
        cb_opzcal_vermom_nfo.Text = "Footing: consider the effect of the Axial Force" : Label205.Text = "Set the moment to zero, for the checks, in the extreme sections:"
        cb_opzcal_vermom_0cm.Text = "Stem top" : cb_opzcal_vermom_0cv.Text = "Footing, front" : cb_opzcal_vermom_0fs.Text = "Footing, back"
        CtrPanTendina_opz4.PanTitolo = "Shear check" : cb_opzcal_vertag_ivfu.Text = "Stem: use variable inclination of concrete struts"
        cb_opzcal_vertag_ivfo.Text = "Footing: use variable inclination of concrete struts" : cb_opzcal_vertag_ivpa.Text = "Piles: use variable inclination of concrete struts"
        cb_opzcal_vertag_tamu.Text = "Masonry, footing: perform shear check" : CtrPanTendina_opz5.PanTitolo = "  Crack opening check (r.c.)"
        cb_opzcal_verfes_fu.Text = "Stem: evaluate flexural crack width" : cb_opzcal_verfes_fo.Text = "Footing: evaluate flexural crack width"
        ' The ranges in brackets (kt 0.4-0.6, k1 0.8-1.6, k2 0.5-1.0) and the fixed values k3 3.4
        ' and k4 0.425 appear only in the caption text. This method never checks them.
        cb_opzcal_verfes_ap.Text = "Panel flange: evaluate flexural crack width" : Label74.Text = "Factor kt (0.4-0.6)" : Label76.Text = "Factor k1 (0.8-1.6)"
        Label80.Text = "Factor k2 (0.5-1.0)" : Label83.Text = "Factor k3 (3.4)" : Label84.Text = "Factor k4 (0.425)" : CtrPanTendina_opz6.PanTitolo = "  Global stability"
        cb_opzcal_verstg_iam.Text = "Include actions applied directly on the wall" : cb_opzcal_verstg_crt.Text = "Consider the contribution of the tiebacks"
        cb_opzcal_verstg_crp.Text = "Consider the contribution of the piles" : CtrPanTendina_opz7.PanTitolo = "Overturning check" : Label85.Text = "Contribution of anchors"
        CtrPanTendina_opz8.PanTitolo = "Piles" : Label177.Text = "Ground level" : Label178.Text = "Transverse load resistance" : Label183.Text = "Modelling of piles"
        ' The seism captions are full sentences. Whether they fit on one line depends on each
        ' check box's designer settings, since only Text is assigned.
        CtrPanTendina_opz9.PanTitolo = "Seism" : cb_opzCal_sism_sml.Text = "Walls free to translate or rotate, only for ka: shift seismic forces at mid-height"
        cb_opzCal_sism_smb.Text = "Fixed walls (no translation), only for ka: shift seismic forces at mid-height"
        cb_opzCal_sism_aic.Text = "Add the inertial force due to loads applied onto the wall to seismic actions (vertical component only)"
        cb_opzCal_sism_aim.Text = "Add wall's weight inertial force to seismic actions"

        ' The window title is set to the program name, not to a translated phrase.
        Me.Text = "TorreVik"

    End Sub

End Class
