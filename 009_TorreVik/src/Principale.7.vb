Partial Public Class Principale
    Inherits System.Windows.Forms.Form
    '---------------------------------------------------------------------------------------------------------
    'finestra principale - in lingua italiana
    '---------------------------------------------------------------------------------------------------------
    Private Sub AggiornaLinguaIt()
        '---------------------------------------------------------------------------------------------------------
        'finestra principale - in lingua italiana
        '---------------------------------------------------------------------------------------------------------
        '
        stb_comando_c.Text = "comando"
        ' Each line overwrites a caption, list item or tooltip of a control that must already
        ' exist on the form; a control that is Nothing throws NullReferenceException.
        ' ToolTip1.SetToolTip replaces any earlier tooltip for the same control, so a repeated
        ' call just sets the same text again.
        stb_azione_c.Text = "azione"
        ' Apart from Panel53.Visible and the Items count check on ToolStripComboBox3, each
        ' statement here stores a fixed Italian string. A second call therefore leaves the form
        ' showing the same text as the first. The method takes no arguments and reads no setting.
        ToolStripStatusLabel5.Text = "valori cursore :"
        '
        Label297.Text = "(a modulo)"
        ' Label285 carries a prompt to rerun the analysis. This method sets only its text, never
        ' its visibility.
        Label285.Text = "riavviare l'analisi..."
        ' "rfr" is the whole caption of Button58, and this method gives it no tooltip, so those
        ' three letters are all it shows.
        Button58.Text = "rfr"
        Label261.Text = "quota"
        Button52.Text = "dxf..."
        Label260.Text = "pressione"
        ' Button40 and Button49 carry the same tooltip, so a change of wording applies to both.
        ToolTip1.SetToolTip(Button40, "valori di W suggeriti")
        ' lb_aspetta_i only receives its message here. The method never shows or hides it, so its
        ' visibility stays as it was before the call.
        lb_aspetta_i.Text = "Analisi in corso..."
        ' CheckBox3 gets a tooltip but no caption in this method, so its Text keeps whatever value
        ' it already holds.
        ToolTip1.SetToolTip(CheckBox3, "opzioni di visualizzazione")
        '
        Label212.Text = "Per completare il lavoro trascinare sul disegno principale i seguenti blocchi ed esportare il DXF finale."
        Label211.Text = "- auto :"
        Label210.Text = "- siepi :"
        Label209.Text = "- alberi :"
        ' The tooltip "elimina " ends with a space, which stays part of the string.
        ToolTip1.SetToolTip(Button22, "elimina ")
        '
        Label12.Text = "o" & ControlChars.NewLine &
        "p" & ControlChars.NewLine &
        "z" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        "o" & ControlChars.NewLine &
        "n" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        " " & ControlChars.NewLine &
        "d" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        " " & ControlChars.NewLine &
        "v" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        "s" & ControlChars.NewLine &
        "u" & ControlChars.NewLine &
        "a" & ControlChars.NewLine &
        "l" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        "z" & ControlChars.NewLine &
        "z" & ControlChars.NewLine &
        "a" & ControlChars.NewLine &
        "z" & ControlChars.NewLine &
        "i" & ControlChars.NewLine &
        "o" & ControlChars.NewLine &
        "n" & ControlChars.NewLine &
        "e" & ControlChars.NewLine
        '
        '
        cb_albero.Nodes.Find("Vertici", True)(0).Text = "Vertici"
        ' Nodes.Find searches the whole tree (second argument True) by node Name, not by caption,
        ' and returns an array; (0) takes the first match. A key with no node throws
        ' IndexOutOfRangeException here, so renaming a node's Name in the designer breaks this
        ' method. Three nodes share the caption "Quote" (Quote_conci, Quote_fond, Quote_arm) and
        ' are told apart only by their keys. The keys must stay unique, or a second node with the
        ' same key would never get its caption.
        cb_albero.Nodes.Find("Quote_conci", True)(0).Text = "Quote"
        ' Setting Text on a TreeNode changes only the caption, and its Name stays the key. Later
        ' Nodes.Find calls with the same keys still reach the node after this method has run.
        cb_albero.Nodes.Find("Rivestimento", True)(0).Text = "Rivestimento"
        ' Each Find call looks up its own key and sets only that node's caption, so these calls
        ' can be reordered freely as long as every key still exists.
        cb_albero.Nodes.Find("Conci", True)(0).Text = "Conci"
        '
        cb_albero.Nodes.Find("Quote_fond", True)(0).Text = "Quote"
        ' "Etichette_pal", "Etichette_tir" and "Etichette_ter" all give captions beginning with
        ' "Etichette". Two of them show exactly "Etichette", so only their keys tell those two
        ' apart.
        cb_albero.Nodes.Find("Etichette_pal", True)(0).Text = "Etichette"
        cb_albero.Nodes.Find("Pali", True)(0).Text = "Pali"
        cb_albero.Nodes.Find("Etichetta", True)(0).Text = "Etichetta"
        cb_albero.Nodes.Find("Dente", True)(0).Text = "Dente"
        cb_albero.Nodes.Find("Fondazione", True)(0).Text = "Fondazione"
        '
        cb_albero.Nodes.Find("Etichette_tir", True)(0).Text = "Etichette"
        cb_albero.Nodes.Find("Tiranti", True)(0).Text = "Tiranti"
        cb_albero.Nodes.Find("Muro", True)(0).Text = "Muro"
        cb_albero.Nodes.Find("Esplosi", True)(0).Text = "Esplosi"
        '
        cb_albero.Nodes.Find("Gruppi", True)(0).Text = "Gruppi"
        cb_albero.Nodes.Find("Quote_arm", True)(0).Text = "Quote"
        cb_albero.Nodes.Find("Armatura", True)(0).Text = "Armatura"
        cb_albero.Nodes.Find("Retini", True)(0).Text = "Retini"
        '
        cb_albero.Nodes.Find("Valori_prf", True)(0).Text = "Valori"
        ' Find compares the whole Name, not a prefix. The key "Vertici_prf" reaches only its own
        ' node and leaves the node keyed "Vertici" untouched, even though both captions start with
        ' the same word.
        cb_albero.Nodes.Find("Vertici_prf", True)(0).Text = "Vertici prf."
        cb_albero.Nodes.Find("Etichette_ter", True)(0).Text = "Etichette ter."
        cb_albero.Nodes.Find("Falda", True)(0).Text = "Falda"
        cb_albero.Nodes.Find("Terreno", True)(0).Text = "Terreno"
        '
        cb_albero.Nodes.Find("Valori_car", True)(0).Text = "Valori"
        ' The key "sul Terreno" contains a space and equals its caption. The Find argument must
        ' keep matching the node Name, whatever the caption becomes.
        cb_albero.Nodes.Find("sul Terreno", True)(0).Text = "sul Terreno"
        cb_albero.Nodes.Find("Carichi", True)(0).Text = "Carichi"
        cb_albero.Nodes.Find("Centri", True)(0).Text = "Centri"
        '
        OttimizzaToolStripMenuItem.Text = "Ottimizza"
        ZoomFinestraToolStripMenuItem.Text = "Zoom Finestra"
        ZoomInversoToolStripMenuItem.Text = "Zoom Inverso"
        SpostaToolStripMenuItem.Text = "Sposta"
        MisuraDistanzaToolStripMenuItem.Text = "Misura Distanza"
        MisuraAreaToolStripMenuItem.Text = "Misura Area"
        cm_concioElim.Text = "Elimina Concio"
        RidisegnaToolStripMenuItem.Text = "Ridisegna"
        ' cm_funzAnnulla reads "Annulla Funzione  - ESC" with two spaces before the dash, while
        ' ChiudiFunzioneESCToolStripMenuItem further down reads "Annulla Funzione - ESC" with one.
        ' A text search for either string does not find the other.
        cm_funzAnnulla.Text = "Annulla Funzione  - ESC"
        cm_chiudiFunz.Text = "Chiudi Funzione"
        cm_ultimaF.Text = "ripeti..."
        ' cm_ultimaZun's caption is just three dashes, and cm_ultimaF's "ripeti..." ends in an
        ' ellipsis. Both are the values this method leaves on the items.
        cm_ultimaZun.Text = "---"
        '
        Label208.Text = "(interasse modulo)"
        Label217.Text = "I ="
        '
        Label207.Text = "Risultati" & ControlChars.NewLine & "completi"
        ' Button7 gets six spaces and no words. Its visible name comes from Label207, and what it
        ' does is stated only in its tooltip. Button9, Button19 and Button18 below follow the same
        ' pattern with Label114, Label126 and Label115.
        Button7.Text = "      "
        ToolTip1.SetToolTip(Button7, "Attiva visualizzazione Risultati completi")
        ' Label114's first line is "Risultati " with a trailing space before the line break,
        ' unlike Label207. The two labels differ by that space even though they look alike.
        Label114.Text = "Risultati " & ControlChars.NewLine & "strutturali"
        Button9.Text = "      "
        ToolTip1.SetToolTip(Button9, "Attiva visualizzazione Risultati strutturali")
        Label126.Text = "Armatura"
        '
        cb_vis_prospetto.Text = "prospetto"
        ToolTip1.SetToolTip(cb_vis_prospetto, "attiva la vista di prospetto")
        Button19.Text = "      "
        ' A doubled quote inside a VB string yields one quote character, so the tooltip shows
        ' "Armatura" in quotes. The same applies at cb_fld_grd, cb_TcarN_cartrapz,
        ' SpaccaConcioAQuotaToolStripMenuItem1 and ToolStripMenuItem9.
        ToolTip1.SetToolTip(Button19, "Attiva visualizzazione default ""Armatura""")
        cb_vis_pianta.Text = "pianta"
        ToolTip1.SetToolTip(cb_vis_pianta, "attiva la vista in pianta")
        Button18.Text = "      "
        ToolTip1.SetToolTip(Button18, "Attiva visualizzazione Default")
        Label115.Text = "Default"
        cb_vis_sezione.Text = "sezione"
        ToolTip1.SetToolTip(cb_vis_sezione, "attiva la vista di lato")
        '
        '===========================    scheda Muro
        '
        TabPage1.Text = "Muro"
        '
        CtrTendinaMuro_Elevazione.PanTitolo = "  Geometria Elevazione - Gradoni / variazione Sezione"
        ' The leading spaces in PanTitolo are part of the title text. Most panel titles here start
        ' with two spaces and some with one or none, so alignment differs with the count.
        Button24.Text = "sezioni"
        ToolTip1.SetToolTip(Button24, "vai alla finestra di definizione delle sezioni")
        ToolTip1.SetToolTip(Button11, "visualizza aiuti")
        ' Changing the Text of rb_all_amonte, rb_all_libero and rb_all_avalle does not change
        ' which of them is checked, since Text and Checked are separate properties.
        GroupBox1.Text = "allineamento conci"
        rb_all_amonte.Text = "a monte"
        Label1.Text = "(scostamento" & ControlChars.NewLine & "base muro)"
        rb_all_libero.Text = "libero"
        Label2.Text = "Xb ="
        rb_all_avalle.Text = "a valle"
        Label7.Text = "D"
        '
        ToolTip1.SetToolTip(bt_conci_elim, "elimina concio selezionato")
        Label37.Text = "Sezioni Conci muro:"
        Label34.Text = "hc ="
        Label35.Text = "Inferiore"
        '
        ToolTip1.SetToolTip(bt_conci_agg, "aggiunge concio sotto")
        Label30.Text = "d1 ="
        Label36.Text = "Superiore"
        Label29.Text = "(distanza da filo monte sezione superiore)"
        '
        ToolTip1.SetToolTip(cb_co_sezsup, "seleziona tipo di sezione per base superiore del concio")
        Label32.Text = "d2 ="
        ToolTip1.SetToolTip(cb_co_sezinf, "seleziona tipo di sezione per base inferiore del concio")
        Label33.Text = "(distanza testa muro-base concio)"
        Label31.Text = "(distanza da filo monte sezione inferiore)"
        '
        '
        CtrTendinaMuro_Rivestimento.PanTitolo = "  Rivestimento"
        ' cb_riv_attiva is the first of several enable check boxes whose captions use "attiva",
        ' among them cb_muro_att_magr, cb_dent_att, cb_pali_att, cb_tir_att, cb_vin_att and
        ' cb_falda_attiva. Setting Text leaves Checked as it was.
        cb_riv_attiva.Text = "attiva"
        ' Setting Text on an input box replaces whatever it holds. This method also fills
        ' txt_tir_desc, txt_vin_desc, txt_str_libero_descr, txt_ter_descr, the load and head-load
        ' descriptions, TextBox3 and TextBox4 with default wording, so running it after data has
        ' been entered overwrites those entries.
        txt_muro_riv_descr.Text = "Rivestimento in pietrame"
        ' Label159, Label98 and Label258 open with "- " so the three read as a list. "- peso
        ' specifico = " also ends with a space after the equals sign.
        Label159.Text = "- descrizione :"
        Label98.Text = "- spessore ="
        Label258.Text = "- peso specifico = "
        '
        '
        CtrTendinaMuro_Mensola.PanTitolo = "  Geometria Mensola di Fondazione"
        '
        Label308.Text = "(lunghezza suola di valle)"
        ' Symbol captions ending in " =", such as lb13's "dmv =", and descriptions in parentheses,
        ' such as lb14's, are separate labels. Each is set as its own string, so editing one
        ' leaves the other unchanged.
        lb13.Text = "dmv ="
        lb14.Text = "(delta monte/valle)"
        lb1.Text = "dsm ="
        lb7.Text = "(delta suola di monte)"
        lb3.Text = "dsv ="
        lb9.Text = "(delta suola di valle)"
        ' rb_mensF_tipo_2, _1 and _0 are captioned in descending order. The order of these
        ' assignments has no effect, because each one targets its button by name.
        rb_mensF_tipo_2.Text = "fondazione varia (dati angoli)"
        rb_mensF_tipo_1.Text = "fondazione varia (date lunghezze)"
        ' Type 0 names the simple rectangular horizontal foundation. Types 1 and 2 both describe a
        ' varying foundation, given by lengths and by angles respectively.
        rb_mensF_tipo_0.Text = "fondazione semplice (rettangolare, orizzontale)"
        Label19.Text = "lm ="
        cb_muro_att_magr.Text = "attiva magrone"
        lb12.Text = "(inclinazione suola monte)"
        Label23.Text = "(spessore magrone)"
        Label24.Text = "(fuoriuscita magrone)"
        Label25.Text = "ms ="
        lb2.Text = "sv ="
        lb6.Text = "im ="
        Label26.Text = "mf ="
        Label16.Text = "(lunghezza suola di monte)"
        Label22.Text = "ls ="
        lb8.Text = "(spessore suola di valle)"
        Label21.Text = "(lunghezza suola)"
        Label14.Text = "sm ="
        lb11.Text = "(inclinazione suola valle)"
        Label13.Text = "(spessore suola di monte)"
        lb10.Text = "(inclinazione suola inferiore)"
        lb4.Text = "is ="
        lb5.Text = "iv ="
        '
        CtrPanTendina_opz11.PanTitolo = "  Opzioni Geometriche di Calcolo"
        Label42.Text = "(interasse modulo)"
        Label43.Text = "I ="
        '
        lb_attenzione.Text = "ATTENZIONE" & ControlChars.NewLine & "   elementi" & ControlChars.NewLine & "compenetrati!"
        ' Label249's caption says its value applies only to the bearing capacity of a shallow
        ' foundation. This method only sets that text and links it to no control.
        Label249.Text = "(SOLO per il calcolo della capacità portante fond superficiale)"
        '
        rb_l_inf.Text = "muro di lunghezza indefinita"
        rb_l_val.Text = "lunghezza del muro :"
        '
        rb_opz_mod_pers.Text = "specifica modulo di calcolo"
        rb_opz_mod_tg.Text = "considera elementi tangenti"
        '
        Label8.Text = "(numero elementi visualizzati)"
        ' Characters such as "°", "Ø", "à" and "ù" are written directly in these strings. This
        ' source file has to be saved and compiled in an encoding that keeps them, or the captions
        ' show substituted characters.
        Label9.Text = "n° ="
        ToolTip1.SetToolTip(p_c_meno, "caso di carico precedente")
        ToolTip1.SetToolTip(p_c_piu, "caso di carico successivo")
        ' rb_opz_num_uno and rb_opz_num_molti are captioned as the single-module and
        ' several-module display choices.
        rb_opz_num_uno.Text = "visualizza singolo modulo"
        rb_opz_num_molti.Text = "visualizza più moduli"
        '
        '
        '===========================    scheda Mensole
        '
        TabPage2.Text = "Mensole"
        CtrTendinaMens_monte.PanTitolo = " Mensola a monte"
        ' Label206 and Label235 carry the same "(presto disponibile!)" note. This method only sets
        ' it as text.
        Label206.Text = "(presto disponibile!)"
        ToolTip1.SetToolTip(Button1, "elimina concio selezionato")
        ToolTip1.SetToolTip(Button2, "aggiunge concio sotto")
        ' Setting Text adds no entry to Items, so "mens. m. 1" and "mens. v. 1" are list entries
        ' only if the Items collections already hold them.
        ComboBox3.Text = "mens. m. 1"
        Label68.Text = "(n° di mensole al metro)"
        Label69.Text = "n° ="
        Label48.Text = "(spessore mensola)"
        Label55.Text = "s ="
        Label44.Text = "(altezza fine mensola)"
        Label45.Text = "h2 ="
        Label46.Text = "(altezza inizio mensola)"
        Label47.Text = "h1 ="
        Label49.Text = "(quota fine mensola)"
        Label50.Text = "d2 ="
        Label51.Text = "(quota inizio mensola)"
        Label52.Text = "d1 ="
        Label53.Text = "(lunghezza mensola)"
        Label54.Text = "lm ="
        cb_mens_att_mensM.Text = "attiva mensole a monte"
        cb_mens_att_mensV.Text = "attiva mensole a valle"
        CtrTendinaMens_valle.PanTitolo = "  Mensola a valle"
        Label235.Text = "(presto disponibile!)"
        ' Button3 and Button4 get the one-letter captions "E" and "A" and no tooltip. Button1 and
        ' Button2 just above get tooltips and no caption.
        Button3.Text = "E"
        Button4.Text = "A"
        ComboBox2.Text = "mens. v. 1"
        Label70.Text = "(n° di mensole al metro)"
        Label71.Text = "n° ="
        Label56.Text = "(spessore mensola)"
        Label58.Text = "(altezza fine mensola)"
        Label60.Text = "(altezza inizio mensola)"
        Label62.Text = "(quota fine mensola)"
        Label64.Text = "(quota inizio mensola)"
        Label66.Text = "(lunghezza mensola)"
        Label57.Text = "s ="
        Label59.Text = "h2 ="
        Label61.Text = "h1 ="
        Label63.Text = "d2 ="
        Label65.Text = "d1 ="
        Label67.Text = "lm ="
        '
        '===========================    scheda Fondazione
        '
        TabPage3.Text = "Dente"
        CtrTendinaDent_disp.PanTitolo = "  disposizione Denti di fondazione"
        Label281.Text = "(passo)"
        Label280.Text = "Armatura :"
        ' The arrow "  ---> " at the end of Label276 is part of the text, spaces included.
        Label276.Text = "(numero staffe a modulo)  ---> "
        Label277.Text = "n ="
        Label278.Text = "(diametro staffe dente)"
        Label279.Text = "Ø ="
        cb_dent_monte.Text = "dente a filo monte"
        Label123.Text = "(distanza dal bordo di valle della mensola di fondazione)"
        Label124.Text = "d ="
        Label133.Text = "(larghezza dente)"
        Label134.Text = "b ="
        Label135.Text = "(altezza dente)"
        Label136.Text = "h ="
        cb_dent_att.Text = "attiva dente"
        '
        '
        TabPage5.Text = "Pali"
        CtrTendinaPali_disp.PanTitolo = " disposizione Pali"
        '
        Label262.Text = "prova SPT per calcolo portanza micropalo (terreni non coesivi):"
        '
        '********************************************************************************************************************************************
        '
        ToolTip1.SetToolTip(Button51, "elimina il vertice selezionato o l'ultimo")
        ToolTip1.SetToolTip(Button53, "aggiunge un vertice al contorno")
        Label263.Text = "(importa da " & ControlChars.NewLine & "DBProve )"
        '
        ToolTip1.SetToolTip(bt_pali_elim, "elimina fila di pali")
        ToolTip1.SetToolTip(bt_pali_agg, "aggiunge fila di pali")
        Label72.Text = "diametro di " & ControlChars.NewLine & "perforazione ="
        ' These tooltips are attached to the caption labels (Label72, Label40, Label79, Label38,
        ' Label88, Label160, Label320, Label318, Label97), so the hint appears over the caption
        ' and not over the input field next to it.
        ToolTip1.SetToolTip(Label72, "diametro di perforazione del micropalo")
        ' Label39, Label28, Label137 and Label165 each receive the single letter "f", and Label166
        ' and Label138 receive only "' =". These short captions are kept exactly as written.
        Label39.Text = "f"
        Label40.Text = "interno ="
        ToolTip1.SetToolTip(Label40, "diametro interno del tubo")
        Label28.Text = "f"
        Label79.Text = "esterno ="
        ToolTip1.SetToolTip(Label79, "diametro esterno del tubo")
        Label38.Text = "cls ="
        ToolTip1.SetToolTip(Label38, "diametro esterno del calcetruzzo")
        Label88.Text = "st. ="
        ToolTip1.SetToolTip(Label88, "diametro delle staffe (anelli o spirale)")
        Label160.Text = "c. ="
        ToolTip1.SetToolTip(Label160, "copriferro delle barre longitudinali")
        Label320.Text = "b. ="
        ToolTip1.SetToolTip(Label320, "diametro delle barre longitudinali")
        Label318.Text = "p. st. ="
        ToolTip1.SetToolTip(Label318, "passo staffe (anelli o spirale)")
        Label97.Text = "b. n° "
        ToolTip1.SetToolTip(Label97, "numero di barre longitudinali")
        '
        '********************************************************************************************************************************************
        '
        Label77.Text = "tipo ="
        Label112.Text = "(inclinazione palo)"
        Label122.Text = "ip ="
        Label104.Text = "(interasse tra i pali della stessa fila)"
        Label105.Text = "i ="
        Label107.Text = "(scostamento interasse pali tra diverse file)"
        Label108.Text = "sc ="
        Label101.Text = "L ="
        Label100.Text = "(lunghezza palo della iesima fila)"
        Label102.Text = "(distanza asse fila pali da bordo fond. valle)"
        Label103.Text = "d ="
        cb_pali_att.Text = "attiva pali"
        '
        '===========================    scheda Tirante
        TabPage6.Text = "Vinc.-Tir."
        CtrTendinaTir_disp.PanTitolo = " disposizione Tiranti"
        '
        Label185.Text = "SCHEDE BULBO :"
        ' The tooltip "elimina  scheda bulbo" has two spaces after the verb and is kept as
        ' written.
        ToolTip1.SetToolTip(bt_bulb_elim, "elimina  scheda bulbo")
        ToolTip1.SetToolTip(bt_bulb_agg, "aggiunge scheda bulbo")
        ' Button55 and Button25 each have "?" as both caption and tooltip, so hovering over them
        ' shows no more text than the buttons themselves.
        Button55.Text = "?"
        ToolTip1.SetToolTip(Button55, "?")
        ' Label287, Label286, Label283, Label284, Label282, Label236, Label253 and Label78 hold
        ' only fragments such as "=", "a", "max=", "min=", "%" and "a =". The method gives them no
        ' longer wording.
        Label287.Text = "="
        Label286.Text = "a"
        Label283.Text = "max="
        Label284.Text = "a"
        Label282.Text = "min="
        Label236.Text = "a"
        Label253.Text = "%"
        Label78.Text = "a ="
        '
        Label270.Text = "Ø b ="
        Label269.Text = "(diametro di perforazione)"
        '
        Label186.Text = "- tipologia Suolo"
        Label238.Text = "- tipologia Iniezione"
        Label245.Text = "- durata Utilizzo"
        Label246.Text = "- tipologia Strutturale"
        Label254.Text = "(num. prove)"
        Label247.Text = "nspt ="
        Label252.Text = "(Nspt Medio)"
        Label248.Text = "(Nspt)"
        ' In the pairs rb_tir_nspt0/rb_tir_nspt1 and rb_tir_pl0/rb_tir_pl1, suffix 0 is captioned
        ' as a single value and suffix 1 as n values, for Nspt and for the limit pressure pl.
        rb_tir_nspt1.Text = "n valori Nspt"
        Label237.Text = "(Nspt Min)"
        rb_tir_nspt0.Text = "un valore Nspt"
        Label268.Text = "(pressione limite (Menard))"
        Label271.Text = "(num. prove)"
        Label272.Text = "pl ="
        ' The units "daN/cm2" in Label273, Label274 and Label275 are written with a plain "2".
        Label273.Text = "(daN/cm2 Medio)"
        Label274.Text = "(daN/cm2)"
        rb_tir_pl1.Text = "n valori pl"
        Label275.Text = "(daN/cm2 Min)"
        rb_tir_pl0.Text = "un valore pl"
        ' bt_tir_elim and bt_tir_agg follow the same delete/add naming as bt_pali_elim and
        ' bt_pali_agg, and each pair's tooltip speaks of a row ("fila").
        ToolTip1.SetToolTip(bt_tir_elim, "elimina fila tiranti")
        ToolTip1.SetToolTip(bt_tir_agg, "aggiunge fila tiranti")
        Label184.Text = "(scheda bulbo)"
        txt_tir_desc.Text = "descrizione"
        Label190.Text = "(area acciaio in trazione)"
        Label192.Text = "Aac ="
        Label176.Text = "(pretensione)"
        Label181.Text = "Pret. ="
        Label15.Text = "(inclinazione fila)"
        Label17.Text = "i t ="
        Label18.Text = "(interasse tra i tiranti della stessa fila)"
        Label20.Text = "i ="
        Label27.Text = "(scostamento interasse titanti tra diverse file)"
        Label73.Text = "sc ="
        Label116.Text = "(lunghezza sigillata)"
        Label117.Text = "L sig ="
        Label118.Text = "(lunghezza libera)"
        Label119.Text = "L lib ="
        Label120.Text = "(distanza tirante da cima muro)"
        Label121.Text = "z ="
        cb_tir_att.Text = "attiva tiranti"
        '
        '===========================    scheda Vincoli
        CtrPanTendina3.PanTitolo = " Vincoli (fusto)"
        cb_vin_att.Text = "attiva vincoli"
        ' Assigning by index replaces an existing entry, so cb_vin_trs must already hold at least
        ' three items or this throws ArgumentOutOfRangeException. Count and positions stay the
        ' same, so index 0 is still free translation, 1 blocked translation and 2 defined
        ' stiffness; swapping these lines would swap the captions under the same indices.
        cb_vin_trs.Items(0) = "Traslazione libera"
        cb_vin_trs.Items(1) = "Traslazione impedita"
        cb_vin_trs.Items(2) = "Rigidezza definita"
        ' Label215 and Label214 split "(traslazione imposta)" and "(rotazione imposta)" over two
        ' lines, each with a space at the start of the second line.
        Label215.Text = "(traslazione" & ControlChars.NewLine & " imposta)"
        Label214.Text = "(rotazione" & ControlChars.NewLine & " imposta)"
        Label251.Text = "val ="
        Label250.Text = "val ="
        cb_vin_rot.Text = "rotazione impedita"
        txt_vin_desc.Text = "descrizione"
        Label266.Text = "(distanza vincolo da cima muro)"
        Label267.Text = "z ="
        '
        '===========================    scheda Terreno
        '
        TabPage8.Text = "Terreno"
        CtrPanTendinaTer_profili.PanTitolo = "  Profili Monte e Valle"
        '
        ToolTip1.SetToolTip(Button5, "azioni sui profili")
        ToolTip1.SetToolTip(Button42, "aggiunge un vertice al contorno cliccando sul profilo")
        Label180.Text = "vertici profilo di Monte :"
        '
        ToolTip1.SetToolTip(Button46, "aggiunge un vertice al contorno")
        Label179.Text = "vertici profilo di Valle :"
        ToolTip1.SetToolTip(Button45, "elimina il vertice selezionato o l'ultimo")
        CheckBox2.Text = "spostamento manuale"
        ToolTip1.SetToolTip(Button43, "elimina il vertice selezionato o l'ultimo")
        ToolTip1.SetToolTip(Button44, "aggiunge un vertice al contorno")
        '
        CtrPanTendinaTer_strati.PanTitolo = "  Stratigrafia"
        txt_str_libero_descr.Text = "descrizione"
        Label93.Text = "i ="
        Label94.Text = "h ="
        Label95.Text = "(profondità di partenza dello strato)"
        ToolTip1.SetToolTip(Button47, "elimina strato")
        ToolTip1.SetToolTip(Button48, "aggiunge strato")
        Label96.Text = "(inclinazione dello strato valle-monte)"
        Label92.Text = "(tipo terreno)"
        '
        CtrPanTendinaTer_zone.PanTitolo = "  Zone"
        Label87.Text = "(tipo terreno zona 2)"
        Label86.Text = "(tipo terreno zona 1)"
        cb_str_zona2.Text = "Zona 2"
        cb_str_zona1.Text = "Zona 1"
        cb_tercap_att.Text = "Imponi terreno"
        '
        CtrPanTendinaTer_falda.PanTitolo = "  Falda"
        cb_falda_attiva.Text = "attiva falda"
        ' rb_falda_hi_fond and rb_falda_hi_lib are captioned "fond." and "libera". Label110 and
        ' Label111 further down carry "h i. =" and "(quota di inversione)".
        rb_falda_hi_fond.Text = "fond."
        rb_falda_hi_lib.Text = "libera"
        cb_fld_grd.Text = "inversione ""a gradino"""
        ToolTip1.SetToolTip(cb_fld_grd, "Cambia la modalità di visione del punto di inversione")
        '
        '
        Label89.Text = "h v. ="
        Label90.Text = "(quota a valle)"
        Label91.Text = "h m. ="
        Label106.Text = "(quota a monte)"
        '
        Label312.Text = "i v. ="
        Label313.Text = "(inclin. a valle)"
        Label314.Text = "i m. ="
        Label315.Text = "(inclin. a monte)"
        '
        Label110.Text = "h i. ="
        Label111.Text = "(quota di inversione)"
        '
        CtrPanTendinaTer_terreni.PanTitolo = "  Terreni"
        '
        '
        ToolTip1.SetToolTip(c_ter_su_sugg, "Correlazioni")
        ToolTip1.SetToolTip(c_ter_phi_sugg, "Correlazioni")
        '
        ToolTip1.SetToolTip(Button57, "calcola k0 con la formula di jaky")
        '
        Label168.Text = "(coeff. Poisson)"
        ' Button50 and Button6 both show "<", and only Button6 gets a tooltip in this method.
        Button50.Text = "<"
        Label174.Text = "(modulo di taglio)"
        ' This is a visibility change, not a caption: every call shows Panel53, whatever its state
        ' was before.
        Panel53.Visible = True
        Label161.Text = "G ="
        Label259.Text = "(Spinte con K0 se si abilita il metodo nelle opzioni)"
        Label165.Text = "f"
        '
        ToolTip1.SetToolTip(Button30, "colore del tipo di terreno")
        '
        Label81.Text = "(resistenza a comp. monoassiale della roccia)"
        txt_ter_descr.Text = "descrizione"
        '
        ToolTip1.SetToolTip(Button26, "elimina tipo terreno")
        ToolTip1.SetToolTip(Button29, "aggiunge tipo terreno")
        '
        cmb_ter_tipo.Items(0) = "coesivo"
        cmb_ter_tipo.Items(1) = "non coesivo"
        cmb_ter_tipo.Items(2) = "roccia"
        '
        Label171.Text = "(peso di volume saturo) "
        Label172.Text = "(peso di volume secco) "
        Label170.Text = "(coesione efficace) "
        Label173.Text = "(resistenza al taglio non drenata)"
        Label169.Text = "(angolo di attrito interno)"
        Label175.Text = "tipo ="
        Label82.Text = "qu ="
        Label167.Text = "c' ="
        Label166.Text = "' ="
        ' The undrained shear strength symbol here is "Cu =". The soil panel near the end of the
        ' method uses "Su =" for Label132, beside the same description in Label145.
        Label164.Text = "Cu ="
        Label162.Text = "gt ="
        Label163.Text = "gd ="
        Label257.Text = "K0 ="
        '
        '===========================    scheda Carichi
        '
        TabPage7.Text = "Carichi"
        CtrPanTendinaCar_Punt.PanTitolo = "  Carichi sul Terreno"
        '
        ToolTip1.SetToolTip(bt_TcarN_elim, "elimina carico nastriforme selezionato")
        ToolTip1.SetToolTip(bt_TcarP_elim, "elimina carico")
        ToolTip1.SetToolTip(bt_TcarN_agg, "aggiunge carico nastriforme")
        ToolTip1.SetToolTip(bt_TcarP_agg, "aggiunge carico")
        '
        '
        Label213.Text = "tipologia/diffusione :"
        Label201.Text = "x i. ="
        ' l_TcarN_Nm's caption "N m=" has no space before the equals sign, like Label193's "x
        ' f.=".
        l_TcarN_Nm.Text = "N m="
        cb_TcarN_cartrapz.Text = "carico ""trapezio"""
        Label193.Text = "x f.="
        Label194.Text = "tipo :"
        Label195.Text = "z ="
        Label196.Text = "posizione :"
        Label198.Text = "proiettato :"
        Label199.Text = "intensità :"
        txt_TcarN_descr.Text = "descrizione"
        Label200.Text = "N ="
        Label113.Text = "tipologia :"
        Label125.Text = "tipo :"
        Label187.Text = "x ="
        Label188.Text = "z ="
        Label182.Text = "posizione :"
        Label191.Text = "intensità :"
        txt_TcarP_descr.Text = "descrizione"
        Label189.Text = "N ="
        ' cb_TcarN_attiva and cb_TcarP_attiva enable strip loads and point loads. cb_ScarP_attiva
        ' further down enables the structure point loads and adds "(a modulo)" to its caption.
        cb_TcarN_attiva.Text = "attiva carichi nastriformi"
        cb_TcarP_attiva.Text = "attiva carichi puntuali"
        CtrPanTendinaCar_Testa.PanTitolo = "  Carichi testa Muro"
        ' The three head loads car1, car2 and car3 each get a check box, a description box and
        ' labels "T", "M" and "N". Their assignments are interleaved, so when editing one load,
        ' check the lines of all three.
        cb_tst_attiva.Text = "attiva carico in testa (a modulo)"
        cb_tst_attiva_3.Text = "car3"
        Label288.Text = "  T"
        Label295.Text = "  M "
        cb_tst_attiva_1.Text = "car1"
        Label290.Text = "  T"
        ' The padding differs by letter: Label296, Label292 and Label294 read "  N " with a
        ' trailing space, and the M labels read "  M " likewise. Label288, Label290 and Label289
        ' read "  T" without one.
        Label296.Text = "  N "
        Label291.Text = "  M "
        cb_tst_attiva_2.Text = "car2"
        Label292.Text = "  N "
        txt_Tst_descr_2.Text = "descrizione"
        txt_Tst_descr_1.Text = "descrizione"
        txt_Tst_descr_3.Text = "descrizione"
        Label294.Text = "  N "
        Label289.Text = "  T"
        Label293.Text = "  M "
        '
        CtrPanTendinaCar_StruPun.PanTitolo = "  Carichi struttura puntuali"
        ToolTip1.SetToolTip(bt_ScarP_elim, "elimina carico")
        ToolTip1.SetToolTip(bt_ScarP_agg, "aggiunge carico")
        ' The structure point load labels Label307 "T", Label303 "M" and Label306 "N" carry no
        ' padding, unlike the head-load labels.
        Label307.Text = "T"
        Label303.Text = "M"
        Label300.Text = "tipologia :"
        Label302.Text = "d ="
        Label304.Text = "posizione :"
        Label305.Text = "intensità :"
        txt_ScarP_descr.Text = "descrizione"
        Label306.Text = "N"
        cb_ScarP_attiva.Text = "attiva carichi puntuali (a modulo)"
        CtrPanTendinaCar_opz.PanTitolo = "  Opzioni"
        ToolTip1.SetToolTip(Button16, "visualizza aiuti")
        '
        '===========================   Calcolo
        '
        TabPage10.Text = "Calcolo"
        '
        CheckBox10.Text = "suddivisione"
        ' CheckBox10, CheckBox8 and CheckBox7 get short captions only, and "fald. orig." and "pol.
        ' orig." keep their abbreviations.
        CheckBox8.Text = "fald. orig."
        CheckBox7.Text = "pol. orig."
        '
        cb_ris_stab.Text = "    Analisi stabilità globale"
        Label298.Text = "Metodo :"
        ToolTip1.SetToolTip(bt_riassverpiu, "apri riassunto verifiche ")
        ' This two-line placeholder stays until the analysis has been run.
        lb_riassver.Text = "Riassunto verifiche" & ControlChars.NewLine & "...eseguire l'analisi..."
        '
        Label197.Text = "  Spinte"
        CheckBox9.Text = "Forze"
        CheckBox6.Text = "info Poligono"
        ToolTip1.SetToolTip(Button8, "visualizza sup. scorrimento")
        ' Label202 and Label203 end in a run of spaces that is part of the text, so the label is
        ' wider whenever it sizes to its content.
        Label202.Text = "testa         "
        Label203.Text = "base         "
        cb_ris_tens.Text = "Tens."
        ' Most cb_ris_* boxes get a caption of one to five characters and a tooltip that says what
        ' is shown. The tooltip is the only place where the full meaning appears.
        ToolTip1.SetToolTip(cb_ris_tens, "tensioni")
        cb_ris_aliCAP.Text = "ali"
        ToolTip1.SetToolTip(cb_ris_aliCAP, "verifiche ali pannelli")
        ToolTip1.SetToolTip(cb_ris_CAP, "verifiche geotecniche")
        cb_ris_dente.Text = "Dnt"
        ToolTip1.SetToolTip(cb_ris_dente, "verifica Dente")
        ' Six check boxes share the caption "fs": bending and shear for fusto, fondazione and
        ' pali. Only their names and tooltips tell them apart.
        cb_ris_fnd_mom_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_fnd_mom_fs, "fattori di sicurezza sulla fondazione (flessione)")
        cb_ris_pal_mom_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_pal_mom_fs, "fattori di sicurezza sui pali (flessione)")
        cb_ris_pal.Text = "Pali"
        ToolTip1.SetToolTip(cb_ris_pal, "sollecitazioni pali")
        cb_ris_tir_mod.Text = "/ m"
        ToolTip1.SetToolTip(cb_ris_tir_mod, "verifica tiranti a modulo di profondità")
        cb_ris_vin.Text = "Vinc."
        ToolTip1.SetToolTip(cb_ris_vin, "sollecitazioni su vincolo")
        cb_ris_tir.Text = "Tir."
        ToolTip1.SetToolTip(cb_ris_tir, "verifica tiranti")
        cb_ris_assi.Text = "assi"
        cb_RIS.Text = "Visualizza"
        ' Label239 and Label240 begin with a space, " Elv." and " Fnd.". The abbreviations match
        ' the elv and fnd parts of the cb_ris_* names.
        Label239.Text = " Elv."
        Label240.Text = " Fnd."
        ' Label223's "Caso :" and cmb_casosel's tooltip "Caso di carico visualizzato", further
        ' down, both name the load case on display.
        Label223.Text = "Caso :"
        cb_ris_elv_mom_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_elv_mom_fs, "fattori di sicurezza sul fusto (flessione)")
        cb_ris_elv_tag_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_elv_tag_fs, "fattori di sicurezza sul fusto (taglio)")
        cb_ris_fnd_tag_fs.Text = "fs"
        ' The trailing vbNewLine ends the tooltip with an empty line; cb_ris_pal_tag_fs below does
        ' the same.
        ToolTip1.SetToolTip(cb_ris_fnd_tag_fs, "fattori di sicurezza sulla fondazione (taglio)" & vbNewLine)
        cb_ris_pal_tag_fs.Text = "fs"
        ToolTip1.SetToolTip(cb_ris_pal_tag_fs, "fattori di sicurezza sui pali (taglio)" & vbNewLine)
        cb_ris_elv_M.Text = "M"
        ToolTip1.SetToolTip(cb_ris_elv_M, "momenti sul fusto")
        cb_ris_fnd_M.Text = "M"
        ToolTip1.SetToolTip(cb_ris_fnd_M, "momenti sulla fondazione")
        cb_ris_fnd_T.Text = "T"
        ToolTip1.SetToolTip(cb_ris_fnd_T, "taglio sulla fondazione")
        cb_ris_pal_M.Text = "M"
        ToolTip1.SetToolTip(cb_ris_pal_M, "momento sui pali")
        cb_ris_pal_T.Text = "T"
        ToolTip1.SetToolTip(cb_ris_pal_T, "taglio sui pali")
        cb_ris_elv_T.Text = "T"
        ToolTip1.SetToolTip(cb_ris_elv_T, "taglio sul fusto")
        cb_ris_fnd_P.Text = "P"
        ToolTip1.SetToolTip(cb_ris_fnd_P, "pressioni sulla fondazione")
        cb_ris_pal_N.Text = "N"
        ToolTip1.SetToolTip(cb_ris_pal_N, "sforzo normale sui pali")
        cb_ris_elv_N.Text = "N"
        ToolTip1.SetToolTip(cb_ris_elv_N, "sforzo normale sul fusto")
        cb_ris_fnd_S.Text = "S"
        ToolTip1.SetToolTip(cb_ris_fnd_S, "sottopressione idraulica")
        cb_ris_elv_F.Text = "F"
        ToolTip1.SetToolTip(cb_ris_elv_F, "forze sul fusto")
        cb_ris_elv_P.Text = "P"
        ToolTip1.SetToolTip(cb_ris_elv_P, "pressioni sul fusto")
        '
        CtrPanTendina_opz1.PanTitolo = "Opzioni Calcolo"
        '
        ToolTip1.SetToolTip(c_scorfon_rig, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato all'angolo di resistenza al taglio del terreno" & vbNewLine &
                            "per trovare l'angolo di attrito muro / terreno.")
        ' Label309's caption is a sentence ending with "(a modulo):". Like Label224, Label232,
        ' Label255, Label256, Label264, Label99 and Label226, it starts with "- ".
        Label309.Text = "- Rigidezza a traslazione per scorrimento (a modulo):"
        Label299.Text = "pendio"
        Label41.Text = "fond."
        ' vbNewLine and ControlChars.NewLine are the same carriage-return plus line-feed pair, so
        ' mixing them in this method gives identical line breaks.
        Label264.Text = "- Coefficiente" & vbNewLine & "   scorrimento"
        Label310.Text = "terra"
        Label311.Text = "muro"
        ' Button6's tooltip names the coefficient for hydraulic uplift, which Label255 just below
        ' captions as "- coeff. sott. idraulica".
        Button6.Text = "<"
        ToolTip1.SetToolTip(Button6, "coeff. per il calcolo della sottospinta idraulica")
        Label255.Text = "- coeff. sott. idraulica"
        Button25.Text = "?"
        ToolTip1.SetToolTip(Button25, "?")
        ' rb_opz_K0 and rb_opz_Ka carry only the coefficient names. Label256 gives the lead-in "-
        ' Spinta calcolata con:".
        rb_opz_K0.Text = "K0"
        rb_opz_Ka.Text = "Ka"
        Label256.Text = "- Spinta calcolata con:"
        ToolTip1.SetToolTip(Button49, "valori di W suggeriti")
        ' c_AdeMT and c_AdeTT share the first two tooltip lines and differ only in the last: muro
        ' / terreno against terreno / terreno. c_attrMT and c_attrTT split the friction text the
        ' same way.
        ToolTip1.SetToolTip(c_AdeMT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato alla coesione efficace" & vbNewLine &
                            "per trovare l'aderanza muro / terreno.")
        ToolTip1.SetToolTip(c_AdeTT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato alla coesione efficace" & vbNewLine &
                            "per trovare l'aderanza terreno / terreno.")
        ' The caption ends in a space after "coe", and Label226's caption likewise ends in a space
        ' after "fi".
        Label99.Text = "- Aderenza muro " & vbNewLine & "    terreno/coe "
        ' Label99 gets the same text as c_AdeMT, so hovering the caption or the field shows the
        ' same hint. Keep the two strings identical when editing either one.
        ToolTip1.SetToolTip(Label99, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato alla coesione efficace" & vbNewLine &
                            "per trovare l'aderanza muro / terreno.")
        '
        ToolTip1.SetToolTip(c_attrMT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato all'angolo di resistenza al taglio del terreno" & vbNewLine &
                            "per trovare l'angolo di attrito muro / terreno.")
        ToolTip1.SetToolTip(c_attrTT, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato all'angolo di resistenza al taglio del terreno" & vbNewLine &
                            "per trovare l'angolo di attrito terreno / terreno.")
        '
        Label226.Text = "- Attrito muro " & vbNewLine & "   terreno/fi "
        ' Label226 repeats the c_attrMT text, which is also the text on c_scorfon_rig, so the
        ' three hints match. Edit them together.
        ToolTip1.SetToolTip(Label226, "CALCOLO DELLE SPINTE in cond. DRENATE:" & vbNewLine &
                            "Coefficiente applicato all'angolo di resistenza al taglio del terreno" & vbNewLine &
                            "per trovare l'angolo di attrito muro / terreno.")
        '
        Label224.Text = "- Winkler fondazione"
        ' Label231, Label229, Label227 and Label228 give the words Pesi, Totale, Fusto and
        ' Fondazione. Label232 separately names the concrete unit weight.
        Label231.Text = "Pesi"
        Label229.Text = "Totale"
        Label227.Text = "Fusto"
        Label228.Text = "Fondazione"
        Label232.Text = "- peso specifico cls "
        '
        Label216.Text = "FEM / Calcolo"
        ' Button23's tooltip "avvia calcolo" matches ToolStripButton7's caption exactly.
        ' Label233's "avvia Calcolo" differs from both only in the capital C.
        ToolTip1.SetToolTip(Button23, "avvia calcolo")
        Label233.Text = "avvia Calcolo"
        ' By their tooltips, Button21 stops the animation and Button17 starts it. Label218 "da :",
        ' Label220 "a :" and Label221 "sec :" are short captions, and Label222 is padded with four
        ' spaces on each side.
        ToolTip1.SetToolTip(Button21, "stop animazione")
        Label222.Text = "    deformazioni animate    "
        ToolTip1.SetToolTip(Button17, "avvia animazione")
        Label218.Text = "da :"
        Label220.Text = "a :"
        Label221.Text = "sec :"
        ' Label234's heading lists three result groups separated by " - ".
        Label234.Text = "RISULTATI : Forze/Pressioni - Sollecitazioni - fs"
        '
        '===========================   Visualizzaz
        '
        TabPage11.Text = "sez"
        Label242.Text = "Sezione" & ControlChars.NewLine & "FONDAZIONE"
        Label241.Text = "Sezione" & ControlChars.NewLine & "ELEVAZIONE"
        Label243.Text = "Valle"
        Label244.Text = "Monte"
        '
        '******************************************************************************************************************************************
        RidisegnaToolStripMenuItem2.Text = "Ridisegna"
        ' The .jpg and .dxf captions keep the leading dot. The items from
        ' RidisegnaToolStripMenuItem2 and from RidisegnaToolStripMenuItem3 begin two parallel
        ' groups that receive the same captions and tooltips.
        SalvajpgToolStripMenuItem.Text = "Salva .jpg"
        SalvadxfToolStripMenuItem.Text = "Salva .dxf"
        ' A ToolStripTextBox's Text is its contents, so "evidenzia gruppi :" sits inside the box.
        ' The box shares its tooltip with ToolStripComboBox1.
        ToolStripTextBox1.Text = "evidenzia gruppi :"
        ' ToolStrip items use their own ToolTipText property. ToolTip1.SetToolTip accepts only
        ' Control instances, and a ToolStripItem is not one.
        ToolStripTextBox1.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        ' Index 0 is "SI" and index 1 is "NO", and the combo must already hold two items. The text
        ' box beside it and the combo carry the same tooltip, so change both strings together.
        ToolStripComboBox1.Items(0) = "SI"
        ToolStripComboBox1.Items(1) = "NO"
        ToolStripComboBox1.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        ' The tooltip describes the choice as showing each bar at its full length or only for the
        ' length used in the calculation.
        ToolStripTextBox2.Text = "mostra tutti i ferri :"
        ToolStripTextBox2.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel calcolo"
        ' Only ToolStripComboBox3 is guarded by a count check. ToolStripComboBox1, 2 and 4 must
        ' already hold two items, or the index assignment throws ArgumentOutOfRangeException.
        ToolStripComboBox2.Items(0) = "SI"
        ToolStripComboBox2.Items(1) = "NO"
        ToolStripComboBox2.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel calcolo"
        '
        RidisegnaToolStripMenuItem3.Text = "Ridisegna"
        ToolStripMenuItem7.Text = "Salva .jpg"
        ToolStripMenuItem8.Text = "Salva .dxf"
        ToolStripTextBox3.Text = "evidenzia grippi :"
        ToolStripTextBox3.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        ' With no items, AddRange adds "SI" and "NO", giving a count of 2. With one item, say "X",
        ' it adds both to give X, SI, NO, and the two lines below turn that into SI, NO, NO. With
        ' two or more items, nothing is added and only the first two are overwritten.
        If ToolStripComboBox3.Items.Count < 2 Then ToolStripComboBox3.Items.AddRange(New Object() {"SI", "NO"})
        ' The AddRange call on the line above ensures at least two entries, so indices 0 and 1
        ' exist when these two lines set them.
        ToolStripComboBox3.Items(0) = "SI"
        ToolStripComboBox3.Items(1) = "NO"
        ToolStripComboBox3.ToolTipText = "evidenzia o meno i singoli ferri con il colore del gruppo di appartenenza"
        ' ToolStripTextBox4 and ToolStripComboBox4 repeat the "mostra tutti i ferri" pair of
        ' ToolStripTextBox2 and ToolStripComboBox2 for the second group.
        ToolStripTextBox4.Text = "mostra tutti i ferri :"
        ToolStripTextBox4.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel calcolo"
        ToolStripComboBox4.Items(0) = "SI"
        ToolStripComboBox4.Items(1) = "NO"
        ToolStripComboBox4.ToolTipText = "mostra i ferri per la loro intera lunghezza o solo per la lunghezza usata nel calcolo"
        '
        '******************************************************************************************************************************************
        TabPage12.Text = "Opzioni"
        ' The title has three lines, and the trailing NewLine adds an empty fourth, so it takes
        ' one line more than its words. The two check boxes that follow also end with NewLine for
        ' the same extra empty line.
        CtrPanTendina_opz10.PanTitolo = "altre opzioni di" & ControlChars.NewLine & "calcolo e verifica" & ControlChars.NewLine
        ' The bracketed advice "[scelta fortemente consigliata]" is part of the check box text and
        ' sits on its second line.
        cb_opzcal_scivPegg.Text = "ricerca superficie di scivolamento peggiore" & ControlChars.NewLine & "[scelta fortemente consigliata]" & ControlChars.NewLine
        ' This caption has three text lines before the empty fourth. The third is a bracketed note
        ' on walls blocked by outside structures.
        cb_opzcal_fndbloc.Text = "non eseguire verifica a scorrimento e" & ControlChars.NewLine & "trascura componente orizzontale per cap.portante" & ControlChars.NewLine & "[per muri bloccati da strutture esterne - platee, graticci, ecc]" & ControlChars.NewLine
        ' cb_opzCal_linTag and cb_opzCal_ruosis end without a line break, unlike the two boxes
        ' above, so each takes a single line.
        cb_opzCal_linTag.Text = "linearizza calcolo taglio"
        cb_opzCal_ruosis.Text = "ruota sistema di riferimento sollecitazioni"

        ' Label75's caption breaks so that "minicad :" stands alone on the second line.
        Label75.Text = "opzioni griglia" & vbNewLine & "minicad :"
        cb_griglia.Text = "visualizza griglia"
        cb_assi.Text = "visualizza assi"
        Label6.Text = "delta Z ="
        Label5.Text = "delta X ="
        Label3.Text = "orig, X ="
        Label4.Text = "orig.Z ="
        '
        FileToolStripMenuItem.Text = "File"
        NuovoToolStripMenuItem.Text = "Nuovo"
        ApriToolStripMenuItem.Text = "Apri"
        SalvaToolStripMenuItem.Text = "Salva"
        SalvaConNomeToolStripMenuItem.Text = "Salva con Nome"
        ' Item names and captions do not always agree. EsportaImmagineToolStripMenuItem shows
        ' "Immagine", EsportaToolStripMenuItem "Salva", LungoYToolStripMenuItem "Lungo Z" and
        ' RiassuntoVerificheToolStripMenuItem "Relazione Portata Palo". Find an item by its
        ' variable, not by its caption.
        EsportaImmagineToolStripMenuItem.Text = "Immagine"
        EsportaToolStripMenuItem.Text = "Salva"
        CopiaToolStripMenuItem.Text = "Copia"
        SalvaDXFToolStripMenuItem1.Text = "Salva DXF"
        ChiudiFunzioneESCToolStripMenuItem.Text = "Annulla Funzione - ESC"
        ImportaEsportaToolStripMenuItem.Text = "Importa / Esporta"
        StratigrafiaToolStripMenuItem.Text = "Stratigrafia"
        ImportaStratigrafiaToolStripMenuItem.Text = "Importa Stratigrafia"
        EsportaStratigrafiaToolStripMenuItem.Text = "Esporta Stratigrafia"
        ISPalificateToolStripMenuItem.Text = "IS Palificate"
        EsciToolStripMenuItem.Text = "Esci"
        DatiToolStripMenuItem.Text = "Dati"
        DatiGeneraliToolStripMenuItem.Text = "Dati Generali"
        NormativaToolStripMenuItem.Text = "Normativa"
        MaterialiToolStripMenuItem.Text = "Materiali"
        ' VB accepts accented letters in identifiers, so names such as
        ' StabilitàPendioToolStripMenuItem and CopiaProprietàToolStripMenuItem compile.
        StabilitàPendioToolStripMenuItem.Text = "Stabilità Globale"
        SismaToolStripMenuItem.Text = "Sisma"
        CasiDiCaricoToolStripMenuItem.Text = "Casi di Carico"
        SchemiArmaturaToolStripMenuItem.Text = "Schemi Armatura "
        ArmDiFissaggioToolStripMenuItem.Text = "Armatura di Fissaggio "
        StaffexTaglioContraffortiToolStripMenuItem.Text = "Arm. Longitudinale e Staffe"
        '
        SezioniToolStripMenuItem.Text = "Sezioni"
        AzioniToolStripMenuItem.Text = "Operazioni"
        '
        GeometriaMuroToolStripMenuItem.Text = "Geometria Muro"
        SpaccaConcioAQuotaToolStripMenuItem1.Text = """Spacca"" Concio a quota..."
        ' "Allarga..." and "Ridefinisci..." end in ellipses, while InteroConcioToolStripMenuItem
        ' and InteroMuroToolStripMenuItem carry just "Concio" and "Muro".
        AllargaToolStripMenuItem.Text = "Allarga..."
        InteroConcioToolStripMenuItem.Text = "Concio"
        InteroMuroToolStripMenuItem.Text = "Muro"
        RidefinisciToolStripMenuItem.Text = "Ridefinisci..."
        LarghezzaSezioneToolStripMenuItem.Text = "Larghezza Sezione"
        '
        ArmaturaToolStripMenuItem.Text = "Armatura"
        AllineamentoEsplosiToolStripMenuItem.Text = "Allineamento esplosi"
        '
        TerrenoToolStripMenuItem.Text = "Terreno"
        SpostamentiProfiliToolStripMenuItem.Text = "Spostamenti Profili"
        ' "Aggiungi  Punti Profilo" has two spaces between the first two words, kept as written.
        AggiungiPuntiProfiloToolStripMenuItem.Text = "Aggiungi  Punti Profilo"
        '
        FerriToolStripMenuItem.Text = "Ferri"
        ModificaToolStripMenuItem.Text = "Modifica"
        ToolStripMenuItem3.Text = "Lunghezza parziale"
        ToolStripMenuItem4.Text = "Diametro"
        TuttiIDiametriToolStripMenuItem.Text = "Tutti i diametri"
        TuttiINumeriFerriaModuloToolStripMenuItem.Text = "Tutti i numeri ferri (a modulo)"
        SpostaToolStripMenuItem1.Text = "Sposta"
        LungoXToolStripMenuItem.Text = "Lungo X"
        LungoYToolStripMenuItem.Text = "Lungo Z"
        FerroToolStripMenuItem.Text = "Ferro"
        DuplicaToolStripMenuItem.Text = "Duplica"
        SingoloFerroToolStripMenuItem.Text = "Singolo Ferro"
        SpecchiaToolStripMenuItem.Text = "Specchia"
        OrizzontalmenteToolStripMenuItem.Text = "Orizzontalmente"
        VerticalmenteToolStripMenuItem.Text = "Verticalmente"
        ' CopiaProprietàToolStripMenuItem and CopiaPropietàToolStripMenuItem are two distinct
        ' members whose names differ by one letter. The first shows "Forma" and the second "Copia
        ' Forma Ferro".
        CopiaProprietàToolStripMenuItem.Text = "Forma"
        CopiaPropietàToolStripMenuItem.Text = "Copia Forma Ferro"
        EliminaToolStripMenuItem.Text = "Elimina"
        ' ToolStripMenuItem6 and ToolStripMenuItem5 name the two deletion scopes: bar segments and
        ' the whole bar.
        ToolStripMenuItem6.Text = "Tratti Ferro"
        ToolStripMenuItem5.Text = "Intero Ferro"
        '
        CalcoloToolStripMenuItem.Text = "Calcolo"
        AvvioAnalisiToolStripMenuItem.Text = "Avvio Analisi"
        ToolStripMenuItem2.Text = "Visualizza Verifica Sezioni"
        '---------------------------------------------------------------------------------
        ToolStripMenuItem10.Text = "Relazione di Calcolo (Ridotta)"
        ' The two report items differ only by "(Ridotta)" and "(Completa)". On the toolbar,
        ' ToolStripButton10 and ToolStripButton12 carry "Relazione Ridotta" and "Relazione".
        RelazioneDiCalcoloToolStripMenuItem.Text = "Relazione di Calcolo (Completa)"
        RelazionePersonalizzataToolStripMenuItem.Text = "Relazione personalizzata"
        InfoMuroToolStripMenuItem.Text = "Info Muro"
        ToolStripMenuItem1.Text = "Relazione Cap.Portante/ Scivolamento"
        RiassuntoVerificheToolStripMenuItem.Text = "Relazione Portata Palo"
        MacroToolStripMenuItem.Text = "Macro"
        CreazioneAutomaticaTipoMuroToolStripMenuItem.Text = "Creazione automatica Tipo Muro"
        CreazioneAutomaticaTerrenoToolStripMenuItem.Text = "Creazione automatica Terreno"
        AsdToolStripMenuItem.Text = "Creazione automatica Ferri"
        ToolStripMenuItem9.Text = "Muro ""di cantina"""
        OpzioniToolStripMenuItem.Text = "Opzioni"
        GeneraliToolStripMenuItem.Text = "Generali"
        DisegniToolStripMenuItem.Text = "Disegni"
        ' Four menu items receive "Ridisegna": RidisegnaToolStripMenuItem and its variants
        ' numbered 1, 2 and 3. The numeric suffix is their only difference.
        RidisegnaToolStripMenuItem1.Text = "Ridisegna"


        RelazioneToolStripMenuItem2.Text = "Relazione"
        InfoToolStripMenuItem.Text = "Info"
        InfoQuotaToolStripMenuItem.Text = "Info Quota"
        AiutoToolStripMenuItem.Text = "?"
        ConvenzioniToolStripMenuItem.Text = "Convenzioni"
        ManualeToolStripMenuItem2.Text = "Manuale"
        TutorialToolStripMenuItem.Text = "Tutorial"
        SuggerimentiGeotecniciToolStripMenuItem.Text = "Suggerimenti Geotecnici"
        ContattiToolStripMenuItem.Text = "Contatti"
        InvioFilePerAssistenzaToolStripMenuItem.Text = "Invio File per Assistenza"
        ' ToolStrip1 gets its own variable name as text, and this is not the caption of any item.
        ToolStrip1.Text = "ToolStrip1"
        ' The toolbar buttons repeat menu captions such as "Nuovo", "Apri", "Salva", "Dati
        ' Generali" and "Normativa". When a ToolStripItem shows only its image and AutoToolTip is
        ' on, WinForms uses its Text as the tooltip, so these strings can still appear.
        ToolStripButton8.Text = "Nuovo"
        Apri.Text = "Apri"
        Salva.Text = "Salva"
        ToolStrip_annulla.Text = "Annulla"
        ToolStrip_redo.Text = "Ripristina ultimo"
        ToolStripButton4.Text = "Dati Generali"
        ToolStripButton2.Text = "Normativa"
        ToolStripButton5.Text = "Materiali"
        ToolStripButton6.Text = "Casi di Carico"
        ToolStripButton3.Text = "Schemi Armatura"
        ToolStripButton7.Text = "avvia calcolo"
        bt_visualizza.Text = "Sezione Trasversale"
        ToolStripButton12.Text = "Relazione"
        ToolStripButton10.Text = "Relazione Ridotta"
        ToolStripButton1.Text = "Colore sfondo"
        ToolStripButton9.Text = "Calcolatrice"
        ToolStripButton13.Text = "Vista 3D"
        ' lb_comando asks for a value, and its caption ends with " :" like most field captions
        ' here.
        lb_comando.Text = "inserire valore :"
        ' The tooltip explains the two choices: SI makes the soil coordinates follow changes to
        ' the wall, and NO leaves them as they are. The combo's item texts are not set in this
        ' method.
        cmb_comando_ancoraggio.ToolTipText = "S I =  le coordinate del terreno saranno modificate per seguire le modifiche del muro" & vbNewLine &
                            "NO = le coordinate del terreno rimangono invariate"
        cmb_casosel.ToolTipText = "Caso di carico visualizzato"
        '
        ToolStrip_lbRisultati.Text = "- - -"
        '
        ToolTip1.SetToolTip(Button31, "elimina concio selezionato")
        ToolTip1.SetToolTip(Button32, "aggiunge concio sotto")

        ToolTip1.SetToolTip(Button33, "elimina concio selezionato")
        ToolTip1.SetToolTip(Button34, "aggiunge concio sotto")

        ' Button35 and Button37 read "elimina il vertice selezionato e l'ultimo" with "e".
        ' Button43, Button45 and Button51 use "o", so each wording has to be edited on its own
        ' lines.
        ToolTip1.SetToolTip(Button35, "elimina il vertice selezionato e l'ultimo")
        ToolTip1.SetToolTip(Button36, "aggiunge un vertice al contorno")

        ToolTip1.SetToolTip(Button37, "elimina il vertice selezionato e l'ultimo")
        ToolTip1.SetToolTip(Button38, "aggiunge un vertice al contorno")
        ' ComboBox13 and ComboBox15 receive the display text "Strato 1" and "Terreno 1". As with
        ' the other combo boxes, Text adds nothing to Items.
        ComboBox13.Text = "Strato 1"
        ' Label127 to Label158 repeat much of the Terreni wording above, such as "G =", "gt =",
        ' "gd =", "c' =" and "tipo =", each set as a separate string.
        CtrPanTendina2.PanTitolo = "  Tipi di Terreno"
        '
        '
        Label127.Text = "K ="
        ' "(conducibilità indraulica) " ends in a space, like Label142, Label143 and Label144.
        Label128.Text = "(conducibilità indraulica) "
        Label129.Text = "G ="
        Label130.Text = "gt ="
        Label131.Text = "gd ="
        Label132.Text = "Su ="
        Label137.Text = "f"
        Label138.Text = "' ="
        Label139.Text = "c' ="
        Label140.Text = "(coeff. Poisson)"
        Label141.Text = "(angolo di attrito interno)"
        Label142.Text = "(coesione efficace) "
        Label143.Text = "(peso di volume saturo) "
        Label144.Text = "(peso di volume secco) "
        Label145.Text = "(resistenza al taglio non drenata)"
        Label146.Text = "(modulo di taglio)"
        Label147.Text = "tipo ="
        TextBox3.Text = "nome del tipo di terreno"
        ComboBox15.Text = "Terreno 1"
        Label148.Text = "Strati :"
        ' Label149 and Label150 get the same two-line text.
        Label149.Text = "(aggiungi/elimina " & vbNewLine & "vertici profilo)"
        Label150.Text = "(aggiungi/elimina " & vbNewLine & "vertici profilo)"
        Label151.Text = "Contorno profilo di valle :"
        Label152.Text = "Contorno profilo di monte :"
        Label153.Text = "(nome dello terreno dello strato)"
        Label154.Text = "ter. ="
        Label155.Text = "(inclinazione dello strato)"
        Label156.Text = "i ="
        TextBox4.Text = "descrizione"
        Label157.Text = "(profondità di partenza dello strato)"
        Label158.Text = "h ="
        '

        CtrPanTendina_opz2.PanTitolo = "Lunghezza ancoraggio"
        ' Label10 and Label11 name the two anchorage quantities: number of diameters and minimum
        ' length.
        Label10.Text = "Numero diametri"
        Label11.Text = "Lunghezza minima"
        ' Most check boxes in these panels put the element they apply to before a colon ("Fusto:",
        ' "Fondazione:", "Pali:", "Muratura, fondazione:", "Ali pannello:") and the action after
        ' it.
        CtrPanTendina_opz3.PanTitolo = "Verifica a pressoflessione"
        cb_opzcal_vermom_nfu.Text = "Fusto: considera l'effetto dello Sforzo Normale"
        cb_opzcal_vermom_nfo.Text = "Fondazione: considera l'effetto dello Sforzo Normale"

        '
        Label205.Text = "Annulla il momento agente, per le verifiche, nelle sezioni estreme:"
        ' The three boxes under Label205 choose which end sections have their acting moment
        ' cancelled for the checks: top of the fusto, valle end and monte end of the foundation.
        cb_opzcal_vermom_0cm.Text = "Cima fusto"
        cb_opzcal_vermom_0cv.Text = "Estremo fond. valle"
        cb_opzcal_vermom_0fs.Text = "Estremo fond. monte"

        CtrPanTendina_opz4.PanTitolo = "Verifica a taglio"
        cb_opzcal_vertag_ivfu.Text = "Fusto: utilizza inclinazione bielle compresse variabile"
        cb_opzcal_vertag_ivfo.Text = "Fondazione: utilizza inclinazione bielle compresse variabile"
        cb_opzcal_vertag_ivpa.Text = "Pali: utilizza inclinazione bielle compresse variabile"
        cb_opzcal_vertag_tamu.Text = "Muratura, fondazione: esegui verifica al taglio"

        CtrPanTendina_opz5.PanTitolo = "  Verifica a fessurazione (c.a.)"
        cb_opzcal_verfes_fu.Text = "Fusto: esegui verifica a fessurazione"
        cb_opzcal_verfes_fo.Text = "Fondazione: esegui verifica a fessurazione"
        cb_opzcal_verfes_ap.Text = "Ali pannello: esegui verifica a fessurazione"

        ' The ranges in these captions are display text only; nothing in this method limits the
        ' values typed for kt, k1, k2, k3 or k4.
        Label74.Text = "Coefficiente kt (0.4-0.6)"
        Label76.Text = "Coefficiente k1 (0.8-1.6)"
        Label80.Text = "Coefficiente k2 (0.5-1.0)"
        Label83.Text = "Coefficiente k3 (3.4)"
        Label84.Text = "Coefficiente k4 (0.425)"

        ' The three stability options say whether actions on the wall, the anchors' contribution
        ' and the piles' contribution are included.
        CtrPanTendina_opz6.PanTitolo = "  Verifica di stabilità globale"
        cb_opzcal_verstg_iam.Text = "Includi le azioni applicate direttamente sul muro"
        cb_opzcal_verstg_crt.Text = "Considera il contributo dei tiranti"
        cb_opzcal_verstg_crp.Text = "Considera il contributo dei pali"

        CtrPanTendina_opz7.PanTitolo = "Verifica a ribaltamento"
        Label85.Text = "Contributo dei tiranti"

        ' Label177, Label178 and Label183 name three pile settings, and this method sets no values
        ' for them.
        CtrPanTendina_opz8.PanTitolo = "Pali"
        Label177.Text = "Quota stratigrafia di calcolo"
        Label178.Text = "Resistenza a traslazione"
        Label183.Text = "Modellazione dei pali"

        CtrPanTendina_opz9.PanTitolo = "Sisma"
        ' These sisma captions are long single-line sentences with no line breaks, unlike the
        ' earlier option check boxes that break with ControlChars.NewLine.
        cb_opzCal_sism_sml.Text = "Muri liberi di traslare o di ruotare al piede, solo per ka: sposta spinte sismiche a metà altezza"
        cb_opzCal_sism_smb.Text = "Muri non in grado di subire spostamenti, solo per ka: sposta spinte sismiche a metà altezza"
        cb_opzCal_sism_aic.Text = "Aggiungi le forze d'inerzia dovute alla componente verticale dei carichi sulla struttura alle azioni sismiche"
        cb_opzCal_sism_aim.Text = "Aggiungi l'inerzia del muro alle azioni sismiche"

        ' The window title is a fixed name and stays the same in every language.
        Me.Text = "TorreVik"

    End Sub

End Class
