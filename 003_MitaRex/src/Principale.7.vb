' Puts the Italian captions, panel titles and tooltip texts on the main form's controls, menus and
' tool strip, one assignment per property. Most tooltips go through the single ToolTip component
' c_tip, which keeps one text per control. Numeric fields also get the same text in NumToolTip,
' and tool strip items carry their own ToolTipText. Apart from one panel size, the routine only
' writes text, so each call overwrites whatever language was shown before. It must run after the
' designer has created the controls, because before that the fields are Nothing and the first
' assignment throws NullReferenceException.
Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The routine is a straight sequence of property assignments with no conditions, grouped by
    ''' the tab and panel marker comments. Each assignment targets a distinct property, so their
    ''' order does not change the result. Adding a second SetToolTip for a control already set here
    ''' would silently replace the first text, because c_tip stores only one string per control.
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        'INIZIO ISTRUZIONI DA TRADURRE
        'control bar
        c_cmcad_ott.Text = "Ottimizza"
        ' These are the captions of the drawing control bar buttons: optimize, redraw, save as JPG
        ' and copy as JPG.
        c_cmcad_rid.Text = "Ridisegna"
        c_cmcad_espjpg.Text = "Salva JPG"
        c_cmcad_appjpg.Text = "Copia JPG"
        'tabtit_dat
        c_tablat_dat.Text = "Dati"
        'ten0_dat
        c_ten0_dat.PanTitolo = "Tipi di terreno"
        ' SetToolTip registers the text for this control inside c_tip. Calling it again on a later
        ' run replaces the text rather than adding a second tooltip, so switching languages
        ' repeatedly leaves exactly one tooltip per control.
        c_tip.SetToolTip(c_tter_asspq, "Assegna tipo di terreno per quota Z inferiore e superiore")
        ' The four leading spaces are part of the Text and push the word to the right. Every list
        ' button filled in this routine uses the same padding, so a retranslated caption should
        ' keep it or it will no longer line up with its neighbours.
        c_tter_svu.Text = "    Svuota"
        c_tip.SetToolTip(c_tter_svu, "Elimina tutti i tipi di terreno")
        c_tter_agg.Text = "    Aggiungi"
        c_tip.SetToolTip(c_tter_agg, "Aggiunge un nuovo tipo di terreno")
        c_tter_eli.Text = "    Elimina"
        c_tip.SetToolTip(c_tter_eli, "Elimina il tipo di terreno selezionato")
        'ten1_dat
        c_ten1_dat.PanTitolo = "Vertici profilo"
        ' ControlChars.CrLf inserts a line break, so the tooltip shows on two lines: the first
        ' names coordinates and heights, the second names the DEM/DTM ASC source file.
        c_tip.SetToolTip(c_vver_impasc, "Importa le coordinate dei vertici e le altezze" & ControlChars.CrLf & "da file DEM/DTM in formato ASC")
        c_tip.SetToolTip(c_vver_impstlasc, "Importa i vertici da formato STL (ASCII)")
        ' The vertex list buttons get captions only, with no tooltips, unlike the soil type
        ' buttons above.
        c_vver_svu.Text = "    Svuota"
        c_vver_agg.Text = "    Aggiungi"
        c_vver_eli.Text = "    Elimina"
        'ten2_dat
        c_ten2_dat.PanTitolo = "Distacco"
        ' A doubled quote inside a VB string literal yields one literal quote, so the tooltip
        ' reads Colore "2". The displayed colour number is one more than the control's suffix:
        ' c_ma_col1 is colour 2 and c_ma_col0 is colour 1.
        c_tip.SetToolTip(c_ma_col1, "Colore ""2"" per le traiettorie di questa zone di origine")
        c_tip.SetToolTip(c_ma_col0, "Colore ""1"" per le traiettorie di questa zone di origine")
        Label48.Text = "Descrizione ="
        c_tip.SetToolTip(c_ma_desc, "Descrizione della zona di distacco")
        c_ma_svu.Text = "    Svuota"
        c_tip.SetToolTip(c_ma_svu, "Elimina tutte le zone")
        c_ma_agg.Text = "    Aggiungi"
        c_tip.SetToolTip(c_ma_agg, "Aggiunge una nuova zona di distacco")
        c_ma_eli.Text = "    Elimina"
        c_tip.SetToolTip(c_ma_eli, "Elimina la zona selezionata")
        Label47.Text = "Zona selezionata ="
        ' Numeric fields receive the same text twice, through their own NumToolTip property and
        ' through c_tip. When a text changes, both lines need the same edit or the two tooltips
        ' will disagree.
        c_ma_Di_sdv.NumToolTip = "Deviazione standard"
        c_tip.SetToolTip(c_ma_Di_sdv, "Deviazione standard")
        Label2.Text = "D ="
        c_ma_Di.NumToolTip = "Diametro dei massi"
        c_tip.SetToolTip(c_ma_Di, "Diametro dei massi")
        ' The plus-minus sign does not change between languages, but it is still rewritten on
        ' every call along with the rest of this block.
        Label3.Text = "±"
        Label14.Text = "n° di massi ="
        ' c_ma_num gets only a c_tip tooltip and no NumToolTip, unlike the neighbouring numeric
        ' fields. The text says it is the number of boulders to simulate in the next analysis.
        c_tip.SetToolTip(c_ma_num, "Numero di massi da simulare nella prossima analisi")
        Label9.Text = "Peso di volume ="
        c_ma_Pv.NumToolTip = "Peso di volume dei massi"
        c_tip.SetToolTip(c_ma_Pv, "Peso di volume dei massi")
        c_ma_Vz_sdv.NumToolTip = "Deviazione standard"
        c_tip.SetToolTip(c_ma_Vz_sdv, "Deviazione standard")
        Label21.Text = "Vz ="
        ' Vx, Vy and Vz are the initial velocity components along each axis. Each one has a
        ' matching _sdv field that carries the standard deviation tooltip.
        c_ma_Vz.NumToolTip = "Velocità iniziale (lungo Z)"
        c_tip.SetToolTip(c_ma_Vz, "Velocità iniziale (lungo Z)")
        Label23.Text = "±"
        c_ma_Vy_sdv.NumToolTip = "Deviazione standard"
        c_tip.SetToolTip(c_ma_Vy_sdv, "Deviazione standard")
        c_ma_Vx_sdv.NumToolTip = "Deviazione standard"
        c_tip.SetToolTip(c_ma_Vx_sdv, "Deviazione standard")
        Label8.Text = "Vy ="
        c_ma_Vy.NumToolTip = "Velocità iniziale (lungo Y)"
        c_tip.SetToolTip(c_ma_Vy, "Velocità iniziale (lungo Y)")
        Label7.Text = "Vx ="
        c_ma_Vx.NumToolTip = "Velocità iniziale (lungo X)"
        c_tip.SetToolTip(c_ma_Vx, "Velocità iniziale (lungo X)")
        Label16.Text = "±"
        Label15.Text = "±"
        ' The p1 and p0 buttons pick the final and initial point on the slope with the mouse.
        ' Their coordinates appear in the Xf/Yf/Zf and Xi/Yi/Zi fields labelled below.
        c_tip.SetToolTip(c_ma_p1, "Scegli il punto finale con il mouse sul versante")
        Label24.Text = "Zf ="
        c_ma_z1.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_z1, "Coordinata del punto")
        Label5.Text = "Xf ="
        c_ma_x1.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_x1, "Coordinata del punto")
        Label10.Text = "Yf ="
        c_ma_y1.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_y1, "Coordinata del punto")
        c_tip.SetToolTip(c_ma_p0, "Scegli il punto iniziale con il mouse sul versante")
        Label12.Text = "Zi ="
        c_ma_z0.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_z0, "Coordinata del punto")
        Label89.Text = "Xi ="
        c_ma_x0.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_x0, "Coordinata del punto")
        Label91.Text = "Yi ="
        c_ma_y0.NumToolTip = "Coordinata del punto"
        c_tip.SetToolTip(c_ma_y0, "Coordinata del punto")
        c_ma_att.Text = "Attivo"
        ' The checkbox caption reads point-like detachment, and its tooltip says it chooses the
        ' shape of the source zone.
        c_ma_dispun.Text = "distacco puntiforme"
        c_tip.SetToolTip(c_ma_dispun, "Sceglie la forma dell'origine di distacco")
        'tabtit_sez
        c_tablat_sez.Text = "Sezioni"
        'ten0_sez
        c_ten0_sez.PanTitolo = "Sezioni di campionamento"
        ' This is a two-line tooltip for adding several sampling sections at once along a path
        ' drawn segment by segment on the front.
        c_tip.SetToolTip(c_seca_aggmu, "Aggiunge sezioni multiple definendo un percorso" & ControlChars.CrLf & "per segmenti lungo il fronte")
        c_tip.SetToolTip(c_seca_pti0, "Definisci le coordinate del primo vertice della sezione" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_seca_pti1, "Definisci le coordinate del secondo vertice della sezione" & ControlChars.CrLf & "con il mouse sul versante")
        c_seca_svu.Text = "    Svuota"
        c_seca_agg.Text = "    Aggiungi"
        c_seca_eli.Text = "    Elimina"
        'tabtit_bar
        c_tablat_bar.Text = "Barriere"
        'ten0_bar
        c_ten0_bar.PanTitolo = "Barriere"
        Label50.Text = "Inclinazione rispetto alla verticale ="
        c_bar_att.Text = "Attivo"
        c_bar_ib.NumToolTip = "Inclinazione della barriera rispetto al piano verticale"
        c_tip.SetToolTip(c_bar_ib, "Inclinazione della barriera rispetto al piano verticale")
        Label49.Text = "Tipo di verifica ="
        Label68.Text = "Colori ="
        ' cs1 and cs0 are the coefficients at the top and bottom ends of the barrier's upper zone,
        ' used to derive SEL and MEL there. c_bar_pzs gives the percentage of barrier height where
        ' that upper zone begins.
        c_bar_cs1.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in alto)"
        c_tip.SetToolTip(c_bar_cs1, "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in alto)")
        c_tip.SetToolTip(c_bar_pzs, "Percentuale dell'altezza della barriera" & ControlChars.CrLf & "corrispondente all'inizio della ""zona superiore""")
        Label44.Text = "Coeff. ="
        c_bar_cs0.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in basso)"
        c_tip.SetToolTip(c_bar_cs0, "Coefficiente per ricavare SEL e MEL nella zona superiore (estremo in basso)")
        Label46.Text = "Zona sup. % ="
        Label40.Text = "Coeff. ="
        ' c_bar_cem is the coefficient for the zone around the posts, whose width is entered in
        ' c_bar_lm just below.
        c_bar_cem.NumToolTip = "Coefficiente per ricavare SEL e MEL nella zona di interesse dei montanti"
        c_tip.SetToolTip(c_bar_cem, "Coefficiente per ricavare SEL e MEL nella zona di interesse dei montanti")
        Label39.Text = "Lar. montanti ="
        c_bar_lm.NumToolTip = "Larghezza delle strutture di sostegno della barriera"
        c_tip.SetToolTip(c_bar_lm, "Larghezza delle strutture di sostegno della barriera")
        Label38.Text = "MEL ="
        c_bar_mel.NumToolTip = "Livello massimo di energia (MEL)"
        c_tip.SetToolTip(c_bar_mel, "Livello massimo di energia (MEL)")
        Label36.Text = "SEL ="
        c_bar_sel.NumToolTip = "Livello di energia di servizio (SEL)"
        c_tip.SetToolTip(c_bar_sel, "Livello di energia di servizio (SEL)")
        Label35.Text = "Descrizione ="
        c_tip.SetToolTip(c_bar_desc, "Descrizione della barriera")
        Label29.Text = "Barriera selezionata ="
        c_bar_svu.Text = "    Svuota"
        c_tip.SetToolTip(c_bar_svu, "Elimina tutte le barriere")
        c_bar_agg.Text = "    Aggiungi"
        c_tip.SetToolTip(c_bar_agg, "Aggiunge una nuova barriera")
        c_bar_eli.Text = "    Elimina"
        c_tip.SetToolTip(c_bar_eli, "Elimina la barriera selezionata")
        'ten1_bar
        c_ten1_bar.PanTitolo = "Vertici della barriera selezionata"
        'ten1_mod
        c_ten1_mod.PanTitolo = "Moduli della barriera selezionata"
        ' pti sets only the currently selected post from a mouse pick, while ptm redefines every
        ' post of the barrier. moi inserts a post in the middle of the selected module, and moc
        ' deletes the selected post.
        c_tip.SetToolTip(c_bar_pti, "Definisci le coordinate del montante attualmente selezionato" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_bar_ptm, "Ridefinisci tutti i montanti della barriera" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_bar_moi, "Inserisce un montante in mezzo" & ControlChars.CrLf & "al modulo selezionato")
        c_tip.SetToolTip(c_bar_moc, "Elimina il montante selezionato")
        ' Items are replaced by position, so the index carries the meaning: 0 is the start post, 1
        ' the midpoint and 2 the end post. The combo box must already hold at least three entries,
        ' or the indexer throws ArgumentOutOfRangeException.
        c_bar_dir.Items(0) = "Montante iniziale"
        c_bar_dir.Items(1) = "Mezzeria"
        c_bar_dir.Items(2) = "Montante finale"
        c_tip.SetToolTip(c_bar_dir, "Punto fisso nella modifica di lunghezza dei campi")
        Label72.Text = "Punto fisso"

        'tabtit_ril
        c_tablat_ril.Text = "Rilevati"
        'ten0_ril
        c_ten0_ril.PanTitolo = "Rilevati e Fossati"
        'rpa_tab0
        c_rpa_tab0.Text = "Rilevato"
        Label92.Text = "Distanza ="
        c_rpa_rda.NumToolTip = "Distanza dall'asse tracciato"
        c_tip.SetToolTip(c_rpa_rda, "Distanza dall'asse tracciato")
        Label56.Text = "Altezza totale ="
        c_rpa_rspi.Text = "    Spiana"
        ' This is a three-line tooltip whose last line warns that the operation cannot be undone.
        ' The same warning closes the tooltips of the embankment's assign and raise buttons and of
        ' the three ditch buttons.
        c_tip.SetToolTip(c_rpa_rspi, "Spiana la forma del versante sottostante il rilevato" & ControlChars.CrLf & "assegnadogli la quota della base dell'intervento." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        c_rpa_rht.NumToolTip = "Altezza totale del rilevato"
        c_tip.SetToolTip(c_rpa_rht, "Altezza totale del rilevato")
        c_rpa_rast.Text = "    Assegna"
        c_tip.SetToolTip(c_rpa_rast, "Modifica il tipo di terreno per i triangoli sottostanti il rilevato." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        c_rpa_rver.Text = "    Eleva"
        c_tip.SetToolTip(c_rpa_rver, "Modella la forma del versante sottostante il rilevato" & ControlChars.CrLf & "assegnadogli la forma propria dell'intervento." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        Label57.Text = "Tipo terreno s. ="
        ' rtt0 and rtt1 set the soil type for faces 1 and 2, and rtts sets the soil type for the
        ' top. As with the colours, the face number shown is one more than the control suffix.
        c_tip.SetToolTip(c_rpa_rtt0, "Tipo di terreno da assegnare alla faccia 1" & ControlChars.CrLf & "del rilevato")
        c_tip.SetToolTip(c_rpa_rtts, "Tipo di terreno da assegnare alla sommità" & ControlChars.CrLf & "del rilevato")
        Label52.Text = "Tipo terreno 1 ="
        c_tip.SetToolTip(c_rpa_rtt1, "Tipo di terreno da assegnare alla faccia 2" & ControlChars.CrLf & "del rilevato")
        Label54.Text = "Incl. 2 ="
        Label51.Text = "Tipo terreno 2 ="
        ' ri1 and ri0 are the face inclinations measured from the horizontal plane. This is the
        ' opposite reference to the barrier inclination, which is measured from the vertical.
        c_rpa_ri1.NumToolTip = "Inclinazione faccia 2, rispetto al piano orizzontale"
        c_tip.SetToolTip(c_rpa_ri1, "Inclinazione faccia 2, rispetto al piano orizzontale")
        c_rpa_rls.NumToolTip = "Larghezza in sommità"
        c_tip.SetToolTip(c_rpa_rls, "Larghezza in sommità")
        Label55.Text = "Incl. 1 ="
        Label53.Text = "Larg s. ="
        c_rpa_ri0.NumToolTip = "Inclinazione faccia 1, rispetto al piano orizzontale"
        c_tip.SetToolTip(c_rpa_ri0, "Inclinazione faccia 1, rispetto al piano orizzontale")
        'rpa_tab1
        c_rpa_tab1.Text = "Fossato"
        Label67.Text = "Distanza ="
        c_rpa_fda.NumToolTip = "Distanza dall'asse tracciato"
        c_tip.SetToolTip(c_rpa_fda, "Distanza dall'asse tracciato")
        c_rpa_fspi.Text = "    Spiana"
        c_tip.SetToolTip(c_rpa_fspi, "Spiana la forma del versante sottostante il fossato" & ControlChars.CrLf & "assegnadogli la quota della base dell'intervento." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        c_rpa_fast.Text = "    Assegna"
        c_tip.SetToolTip(c_rpa_fast, "Modifica il tipo di terreno per i triangoli sottostanti il fossato." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        c_rpa_fver.Text = "    Scava"
        c_tip.SetToolTip(c_rpa_fver, "Modella la forma del versante sottostante il fossato" & ControlChars.CrLf & "assegnadogli la forma propria dell'intervento." & ControlChars.CrLf & "ATTENZIONE: operazione non annullabile.")
        Label58.Text = "Altezza totale ="
        c_rpa_fht.NumToolTip = "Altezza totale del fossato"
        c_tip.SetToolTip(c_rpa_fht, "Altezza totale del fossato")
        Label61.Text = "Tipo terreno b. ="
        c_tip.SetToolTip(c_rpa_ftt0, "Tipo di terreno da assegnare alla faccia 1" & ControlChars.CrLf & "del fossato")
        ' The ditch has a base width and a base soil type (flb, fttb), where the embankment has a
        ' top width and a top soil type (rls, rtts).
        c_tip.SetToolTip(c_rpa_fttb, "Tipo di terreno da assegnare alla base" & ControlChars.CrLf & "del fossato")
        Label62.Text = "Tipo terreno 1 ="
        c_tip.SetToolTip(c_rpa_ftt1, "Tipo di terreno da assegnare alla faccia 2" & ControlChars.CrLf & "del fossato")
        Label63.Text = "Incl. 2 ="
        Label64.Text = "Tipo terreno 2 ="
        c_rpa_fi1.NumToolTip = "Inclinazione faccia 2, rispetto al piano orizzontale"
        c_tip.SetToolTip(c_rpa_fi1, "Inclinazione faccia 2, rispetto al piano orizzontale")
        c_rpa_flb.NumToolTip = "Larghezza alla base"
        c_tip.SetToolTip(c_rpa_flb, "Larghezza alla base")
        Label65.Text = "Incl. 1 ="
        Label66.Text = "Larg b. ="
        c_rpa_fi0.NumToolTip = "Inclinazione faccia 1, rispetto al piano orizzontale"
        c_tip.SetToolTip(c_rpa_fi0, "Inclinazione faccia 1, rispetto al piano orizzontale")
        'ten1_ril
        Label59.Text = "Descrizione ="
        ' The description, delete-all, add and delete tooltips in this panel mention only
        ' embankments.
        c_tip.SetToolTip(c_rpa_desc, "Descrizione del rilevato")
        Label60.Text = "Elemento selezionato ="
        c_rpa_svu.Text = "    Svuota"
        c_tip.SetToolTip(c_rpa_svu, "Elimina tutti i rilevati")
        c_rpa_agg.Text = "    Aggiungi"
        c_tip.SetToolTip(c_rpa_agg, "Aggiunge un nuovo rilevato")
        c_rpa_eli.Text = "    Elimina"
        c_tip.SetToolTip(c_rpa_eli, "Elimina il rilevato selezionato")
        c_ten1_ril.PanTitolo = "Vertici dell'elemento selezionato"
        ' pti takes the selected point from a mouse pick on the slope, while ptm redefines all
        ' points of the element.
        c_tip.SetToolTip(c_rpa_pti, "Definisci le coordinate del punto attualmente selezionato" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_rpa_ptm, "Ridefinisci tutti i punti del rilevato" & ControlChars.CrLf & "con il mouse sul versante")
        'tabtit_ana
        c_tablat_ana.Text = "Analisi e Risultati"
        'ten0_ana
        c_ten0_ana.PanTitolo = "Avvio analisi e risultati animati"
        ' The three checkboxes choose which statistics the analysis produces: per triangle and
        ' soil (areas), per section and per barrier.
        c_an_calc_are.Text = "Aree"
        c_tip.SetToolTip(c_an_calc_are, "Stabilisce se effettuare l'analisi statistica dei risultati per i triangoli ed i terreni del versante.")
        c_an_calc_sez.Text = "Sezioni"
        c_tip.SetToolTip(c_an_calc_sez, "Stabilisce se effettuare l'analisi statistica dei risultati per le sezioni.")
        c_an_calc_bar.Text = "Barriere"
        c_tip.SetToolTip(c_an_calc_bar, "Stabilisce se effettuare l'analisi statistica dei risultati per le barriere.")
        ' The playback buttons get tooltips only, so any Text they carry is left as the designer
        ' set it. In order, they are forward, pause, slow, fast, very slow and fast rewind.
        c_tip.SetToolTip(c_an_st_play, "Avanti")
        c_tip.SetToolTip(c_an_st_pause, "Pausa")
        c_tip.SetToolTip(c_an_st_turtle, "Avanti lentamente")
        c_tip.SetToolTip(c_an_st_ffo, "Avanti veloce")
        c_tip.SetToolTip(c_an_st_snail, "Avanti molto lentamente")
        c_tip.SetToolTip(c_an_st_rew, "Indietro veloce")
        c_tip.SetToolTip(c_an_cam_stop, "Stop")
        ' The camera play button follows the falling boulders from the camera's point of view. The
        ' separate stop buttons end the camera and the animation.
        c_tip.SetToolTip(c_an_cam_play, "Segue la caduta massi con il punto di vista della telecamera")
        c_tip.SetToolTip(c_an_mas_stop, "Stop")
        Label22.Text = "Avvia animazione risultati"
        c_tip.SetToolTip(c_an_mas_play, "Riproduce l'animazione della caduta massi")
        c_tip.SetToolTip(c_an_calc, "Avvia l'analisi di caduta massi")
        Label18.Text = "Avvia analisi"
        ' This label marks the time scale control used by the result animation.
        Label26.Text = "(scala tempo)"
        'ten1_ana
        c_ten1_ana.PanTitolo = "Opzioni generazione valori casuali"
        ' The fixed seed option makes each run reuse the same pseudo-random sequence, so results
        ' can be repeated.
        c_oc2_cas_fis.Text = "Seme fisso"
        c_tip.SetToolTip(c_oc2_cas_fis, "Garantisce l'utilizzo della stessa sequenza sequenza di numeri pseudo-casuali.")
        ' The three options set when random deviations are drawn. None gives a deterministic
        ' analysis. Fixed draws one deviation per boulder that applies to all its values. Per
        ' event draws a new value at each launch, bounce, slide and similar step.
        c_oc_scartoNul.Text = "Nessuno"
        c_tip.SetToolTip(c_oc_scartoNul, "Analisi di tipo deterministico." & ControlChars.CrLf & "Non vengono generati valori casuali.")
        c_oc_scartoFis.Text = "Fissi per la vita di un masso"
        c_tip.SetToolTip(c_oc_scartoFis, "La deviazione standard viene stabilita una sola volta per ciascun masso," & ControlChars.CrLf & "ed applicata a tutti i valori che ne influenzano la traiettoria.")
        c_oc_scartoAle.Text = "Generati ad ogni ""evento"""
        c_tip.SetToolTip(c_oc_scartoAle, "Per ciascun evento lungo la traiettoria del masso," & ControlChars.CrLf & "ogni volta che è necessario (valore iniziale, rimbalzo, scivolamento, ecc)," & ControlChars.CrLf & "viene generato un nuovo valore casuale.")
        'ten2_ana
        c_ten2_ana.PanTitolo = "Opzioni tipo moto"
        ' The tooltips sit on the labels themselves, so hovering a condition's caption explains
        ' it. Each condition switches the motion from flight to friction.
        Label6.Text = "Passa da volo ad attrito se:"
        Label34.Text = "Velocità normale al profilo minore di"
        c_tip.SetToolTip(Label34, "Se la componente della velocità perpendicolare al profilo è minore di questo valore" & ControlChars.CrLf & "il tipo di moto passa da ""volo"" ad ""attrito""")
        Label33.Text = "Rimbalzo con (distanza / diametro) minore di"
        ' The distance threshold is multiplied by the boulder diameter. For example, with a
        ' threshold of 2 and a diameter of 0.5 m, the switch happens when two bounces land less
        ' than 1 m apart.
        c_tip.SetToolTip(Label33, "Se la distanza tra un rimbalzo e l'altro è minore di questo valore" & ControlChars.CrLf & "moltiplicato per il diametro del masso" & ControlChars.CrLf & "il tipo di moto passa da ""volo"" ad ""attrito""")
        Label32.Text = "Tempo tra rimbalzi minore di"
        c_tip.SetToolTip(Label32, "Se il tempo tra un rimbalzo e l'altro è minore di questo valore" & ControlChars.CrLf & "il tipo di moto passa da ""volo"" ad ""attrito""")
        'ten5_par
        c_ten5_par.PanTitolo = "Opzioni parametri moto"
        ' The two checkboxes scale the normal restitution coefficient Rn, one by boulder mass and
        ' one by the velocity normal to the profile. c_oc_rnv_k is the anchor parameter of that
        ' scale.
        c_oc_rnm.Text = "Applica correzione a Rn per M"
        c_tip.SetToolTip(c_oc_rnm, "Stabilisce se applicare un fattore di scala al" & ControlChars.CrLf & "coefficiente di restituzione normale in funzione" & ControlChars.CrLf & "della massa di un masso")
        c_oc_rnv.Text = "Applica correzione a Rn per V"
        c_tip.SetToolTip(c_oc_rnv, "Stabilisce se applicare un fattore di scala al" & ControlChars.CrLf & "coefficiente di restituzione normale in funzione" & ControlChars.CrLf & "della velocità perpendicolare al profilo di un masso")
        c_tip.SetToolTip(c_oc_rnv_k, "Parametro di ancoraggio della scala")
        'ten3_ana
        c_ten3_ana.PanTitolo = "Opzioni arresto massi"
        ' The stop criteria are velocity below a threshold, energy below a threshold in kJ
        ' (Label25), or both conditions together.
        c_oc_stopXentrambi.Text = "In entrambi i casi"
        c_oc_stopXvel.Text = "Velocità <"
        Label25.Text = "kJ"
        c_oc_stopXen.Text = " Energia <"
        'ten4_ana
        c_ten4_ana.PanTitolo = "Opzioni barriere"
        ' The Rn, Rt, Delta and sdv labels belong to the custom barrier behaviour fields.
        Label1.Text = "Comportamento delle barriere:"
        Label30.Text = "sdv ="
        Label31.Text = "Delta ="
        Label19.Text = "sdv ="
        Label20.Text = "sdv ="
        Label17.Text = "Rt ="
        Label11.Text = "Rn ="
        ' The preset captions carry their values in the text: elastic means Rn=1 and Rt=1,
        ' inelastic means Rn=0 and Rt=0. The custom option lets the user enter the values.
        c_bar_tipo_2.Text = "personalizzato"
        c_bar_tipo_1.Text = "elastico (Rn=1;Rt=1)"
        c_bar_tipo_0.Text = "anelastico  (Rn=0;Rt=0)"
        'tabtit_dis
        c_tablat_dis.Text = "Disegno"
        'ten0_dis
        c_ten0_dis.PanTitolo = "Luci e Camera"
        ' The checkbox caption enables distance fog in the 3D drawing.
        c_odis_neb_att.Text = "Nebbia per distanza"
        ' The two lighting buttons differ as their tooltips state: one restores the initial
        ' lighting, and the other turns off the directional lights and keeps only the uniform
        ' diffuse light.
        c_tip.SetToolTip(c_odis_luc_uni, "Ristabilisce le impostazioni di" & ControlChars.CrLf & "illuminazione iniziali.")
        c_tip.SetToolTip(c_odis_luc_res, "Spegne le luci direzionali e mantiene soltanto" & ControlChars.CrLf & "la luce uniformemente diffusa.")
        Label28.Text = "Luce ambientale:"
        c_tip.SetToolTip(Label28, "Luce diffusa che ha effetto su" & ControlChars.CrLf & "tutti gli oggetti in modo uniforme.")
        Label27.Text = "Luce verticale:"
        Label13.Text = "Luce laterale:"
        Label4.Text = "Luce frontale:"
        ' This is a four-line tooltip on the front light label. It says the effect depends on ray
        ' direction, surface normal and observer position.
        c_tip.SetToolTip(Label4, "Luce direzionale nella direzione dello sguardo." & ControlChars.CrLf & "L'effetto dipende dalla direzione dei raggi luminosi," & ControlChars.CrLf & "dalla normale della superficie illuminata e dalla" & ControlChars.CrLf & "posizione dell'osservatore.")
        Label71.Text = "Posizione obiettivo:"
        Label70.Text = "Direzione sguardo:"
        Label69.Text = "Asse verticale:"
        ' The save button stores the current camera settings, and the load button recalls the last
        ' stored ones.
        c_tip.SetToolTip(c_odis_pos_sal, "Memorizza le impostazioni attuali.")
        c_tip.SetToolTip(c_odis_pos_car, "Richiama le ultime impostazioni memorizzate.")
        'ten1_dis
        c_ten1_dis.PanTitolo = "Disegno Dati"
        ' Several captions repeat, such as Testo, Trasparenti and Trasparente. Each control is
        ' assigned separately, so a translation has to change every occurrence.
        c_odis_versbor.Text = "Bordi"
        c_odis_versfum.Text = "Sfumato"
        c_odis_riltrasp.Text = "Trasparenti"
        c_odis_rilevati.Text = "Rilevati"
        c_odis_iiptes.Text = "Testo"
        c_odis_iip.Text = "Isoipse"
        c_odis_seztes.Text = "Testo"
        c_odis_bartes.Text = "Testo"
        c_odis_seztrasp.Text = "Trasparenti"
        c_odis_sezioni.Text = "Sezioni"
        c_odis_boe.Text = "Ometti"
        c_odis_traiett_tes.Text = "Testo traiettorie"
        c_odis_bartrasp.Text = "Trasparenti"
        c_odis_barriere.Text = "Barriere"
        c_odis_velini.Text = "Vel. iniziale"
        c_odis_vertrasp.Text = "Trasparente"
        c_odis_assGlo.Text = "Assi globali"
        c_odis_estFron.Text = "Estremi Profilo"
        c_odis_disgaggio.Text = "Distacco"
        c_odis_disgates.Text = "Testo"
        Label37.Text = "Versante:"
        c_odis_traiett.Text = "Traiettorie"
        c_odis_quoFron.Text = "Quote Profilo"
        'ten2_dis
        c_ten2_dis.PanTitolo = "Disegno risultati - Traiettorie"
        ' The first option scales colours to the maxima over all processed trajectories. The
        ' others pick the quantity that colours each trajectory: distance from origin, motion
        ' type, velocity, energy or nothing.
        c_od_dtra_maxtot.Text = "Scala dei massimi tra tutte le traiettorie trattate"
        c_od_dtra_dori.Text = "Distanza da origine"
        c_od_dtra_tmot.Text = "Tipo di moto"
        c_od_dtra_vel.Text = "Velocità"
        c_od_dtra_ene.Text = "Energia"
        c_od_dtra_null.Text = "Nessun valore"
        'ten3_dis
        c_ten3_dis.PanTitolo = "Disegno risultati - Versante"
        ' These options choose the slope result maps: height of passing trajectories, stopped
        ' boulder count, passing boulder count, maximum velocity and maximum energy, optionally
        ' with elevation.
        c_od_dpro_hpr.Text = "Altezza sul profilo"
        c_tip.SetToolTip(c_od_dpro_hpr, "Altezza delle traiettorie che transitano sul profilo.")
        c_od_dpro_conele.Text = "Con elevazione"
        c_od_dpro_nfer.Text = "Numero massi fermi"
        c_tip.SetToolTip(c_od_dpro_nfer, "Numero di traiettorie che si arrestano in un punto.")
        c_od_dpro_nimp.Text = "Numero massi transitati"
        ' The passing count includes trajectories that hit the zone and those that fly over it.
        c_tip.SetToolTip(c_od_dpro_nimp, "Numero di traiettorie che colpiscono la zona o che transitano al di sopra di essa.")
        c_od_dpro_vel.Text = "Velocità"
        c_tip.SetToolTip(c_od_dpro_vel, "Velocità massima tra le traiettorie intersecate.")
        c_od_dpro_ene.Text = "Energia"
        c_tip.SetToolTip(c_od_dpro_ene, "Energia massima tra le traiettorie intersecate.")
        'ten4_dis
        c_ten4_dis.PanTitolo = "Ometti"
        ' The marker list panel: pti places the selected marker with a mouse pick on the slope.
        c_tip.SetToolTip(c_boe_pti, "Definisci le coordinate dell'ometto attualmente selezionato" & ControlChars.CrLf & "con il mouse sul versante")
        c_boe_svu.Text = "    Svuota"
        c_boe_agg.Text = "    Aggiungi"
        c_boe_eli.Text = "    Elimina"
        'tabtit_sel
        c_tablat_sel.Text = "Selezioni"
        'ten0_sel
        c_ten0_sel.PanTitolo = "Piano verticale"
        ' This is the only assignment here that is not text. It resizes the vertical plane panel
        ' to 332 by 159 on every call, overwriting any size set elsewhere before the call.
        c_ten0_sel.Size = New System.Drawing.Size(332, 159)
        GroupBox2.Text = "Operazioni"
        c_p2d_esp_dxf.Text = "    Esporta"
        ' Both export buttons cut the slope with the defined vertical plane. The first writes the
        ' resulting profile to a .dxf file. The second sends soil types, detachment position,
        ' barriers and profile to the external program named in the text.
        c_tip.SetToolTip(c_p2d_esp_dxf, "Seziona il versante con in piano verticale definito ed" & ControlChars.CrLf & "esporta il profilo ottenuto in un file .dxf")
        c_p2d_esp_georocce.Text = "    Esporta"
        c_tip.SetToolTip(c_p2d_esp_georocce, "Seziona il versante con in piano verticale definito ed" & ControlChars.CrLf & "esporta i tipi di terreno, la posizione di distacco," & ControlChars.CrLf & "le barriere ed il profilo generato in IS GeoRocce")
        c_p2d_dis.Text = "Rappresenta nel disegno"
        c_tip.SetToolTip(c_p2d_p1, "Scegli il secondo punto di passaggio del piano verticale" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_p2d_p0, "Scegli il primo punto di passaggio del piano verticale" & ControlChars.CrLf & "con il mouse sul versante")
        Label41.Text = "X ="
        Label42.Text = "Y ="
        Label43.Text = "X ="
        Label45.Text = "Y ="
        'ten1_sel
        c_ten1_sel.PanTitolo = "Sequenza di piani verticali"
        GroupBox3.Text = "Operazioni"
        c_s2d_esp_dxf.Text = "    Esporta"
        c_tip.SetToolTip(c_s2d_esp_dxf, "Seziona il versante con in piano verticale definito ed" & ControlChars.CrLf & "esporta il profilo ottenuto in un file .dxf")
        c_s2d_esp_georocce.Text = "    Esporta"
        c_tip.SetToolTip(c_s2d_esp_georocce, "Seziona il versante con in piano verticale definito ed" & ControlChars.CrLf & "esporta i tipi di terreno, la posizione di distacco," & ControlChars.CrLf & "le barriere ed il profilo generato in IS GeoRocce")
        ' The sequence of planes is defined by polygon vertices. ptm redefines all of them by
        ' mouse, and pti sets only the selected one.
        c_tip.SetToolTip(c_s2d_ptm, "Ridefinisci tutti i vertici del poligono" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_s2d_pti, "Definisci le coordinate del vertice attualmente selezionato" & ControlChars.CrLf & "con il mouse sul versante")
        c_s2d_svu.Text = "    Svuota"
        c_s2d_agg.Text = "    Aggiungi"
        c_s2d_eli.Text = "    Elimina"
        c_s2d_dis.Text = "Rappresenta nel disegno"
        'ten2_sel
        c_ten2_sel.PanTitolo = "Cilindro verticale"
        ' The vertical cylinder has the selection polygon as its base. Its operations assign
        ' vertex coordinates, delete triangles inside or outside it, translate the vertices it
        ' contains, and assign a chosen soil type to the triangles it contains.
        GroupBox1.Text = "Operazioni"
        c_c2d_assver.Text = "    Assegna"
        c_tip.SetToolTip(c_c2d_assver, "Impone le coordinate di tutti i vertici" & ControlChars.CrLf & "contenuti nel cilindro a base poligonale definito per la selezione")
        c_c2d_elitri.Text = "    Elimina"
        c_tip.SetToolTip(c_c2d_elitri, "Elimina dal versante tutti i triangoli interni o esterni" & ControlChars.CrLf & "al cilindro a base poligonale definito per la selezione")
        c_c2d_traver.Text = "    Trasla"
        c_tip.SetToolTip(c_c2d_traver, "Trasla le coordinate di tutti i vertici" & ControlChars.CrLf & "contenuti nel cilindro a base poligonale definito per la selezione")
        c_c2d_assterps.Text = "    Terreno"
        c_tip.SetToolTip(c_c2d_assterps, "Assegna un tipo di terreno scelto dall'utente a tutti i triangoli" & ControlChars.CrLf & "contenuti nel cilindro a base poligonale definito per la selezione")
        c_tip.SetToolTip(c_c2d_ptm, "Ridefinisci tutti i vertici del poligono" & ControlChars.CrLf & "con il mouse sul versante")
        c_tip.SetToolTip(c_c2d_pti, "Definisci le coordinate del vertice attualmente selezionato" & ControlChars.CrLf & "con il mouse sul versante")
        c_c2d_svu.Text = "    Svuota"
        c_c2d_agg.Text = "    Aggiungi"
        c_c2d_eli.Text = "    Elimina"
        c_c2d_dis.Text = "Rappresenta nel disegno"
        'menu volume
        m_file.Text = "&File"
        'm_file_nuovo
        m_file_nuovo.Text = "&Nuovo"
        'm_file_apri
        m_file_apri.Text = "&Apri"
        'm_file_salva
        m_file_salva.Text = "&Salva"
        'm_file_salvacn
        m_file_salvacn.Text = "Salva &con nome"
        'm_file_esci
        m_file_esci.Text = "&Esci"
        'm_dati
        m_dati.Text = "&Dati"
        'm_dati_impasc
        m_dati_impasc.Text = "Importa DTM/DEM da file &ASC"
        'm_dati_impstlasc
        m_dati_impstlasc.Text = "Importa da file &STL (ASCII)"
        ' An ampersand in a menu caption makes the following letter the access key and is not
        ' displayed.
        m_dati_impstlbin.Text = "Importa da file &STL (Binario)"
        m_dati_impxyz.Text = "Importa da file &XYZ (Gridded)"
        'm_dati_assterpq
        m_dati_assterpq.Text = "Assegna terreno per &quota"
        'm_dati_assterps
        m_dati_assterps.Text = "Assegna terreno per selezione"
        'm_dati_modtri
        m_dati_modtri.Text = "Edita triangolo"
        'm_dati_eliverzmin
        m_dati_eliverzmin.Text = "Elimina vertici per quota Zinf"
        'm_dati_scaver
        m_dati_scaver.Text = "Scala coordinate vertici"
        'm_dati_fsbar
        m_dati_fsbar.Text = "Coefficienti barriere"
        'm_dati_fsrpa
        m_dati_fsrpa.Text = "Coefficienti rilevati"
        'm_calc
        m_calc.Text = "&Calcolo"
        'm_calc_calcola
        m_calc_calcola.Text = "&Avvia analisi"
        'm_calc_anatra
        m_calc_anatra.Text = "Risultati Traiettorie ..."
        'm_calc_anabar
        m_calc_anabar.Text = "Risultati Barriere ..."
        'm_calc_anasez
        m_calc_anasez.Text = "Risultati Sezioni ..."
        'm_calc_anamap
        m_calc_anamap.Text = "Risultati Mappe ..."
        'm_calc_anaril
        m_calc_anaril.Text = "Risultati Rilevati ..."
        'm_calc_anapro
        m_calc_anapro.Text = "Analisi Profilo ..."
        'm_calc_espshp
        m_calc_espshp.Text = "Esporta shapefile ..."
        'm_calc_crearel
        m_calc_crearel.Text = "Crea &relazione"
        'm_stru
        m_stru.Text = "&Strumenti"
        'm_stru_opz
        m_stru_opz.Text = "&Opzioni"
        'm_stru_opzrel
        m_stru_opzrel.Text = "Opzioni &relazione"
        'm_stru_opzcal
        m_stru_opzcal.Text = "Opzioni &calcolo"
        'm_stru_opzdirx
        m_stru_opzdirx.Text = "Grafica 3D"
        'm_info
        m_info.Text = "?"
        'm_info_manu
        m_info_manu.Text = "Sommario"
        'm_info_tuto
        m_info_tuto.Text = "Tutorial"
        'm_info_ifas
        m_info_ifas.Text = "Invio file per &Assistenza..."
        'm_info_cont
        m_info_cont.Text = "Informazioni su..."
        'tool strip
        c_tool_nuovo.Text = "&Nuovo"
        ' The tool strip buttons use the same ampersand access-key convention as the menus.
        c_tool_apri.Text = "&Apri"
        c_tool_salva.Text = "&Salva"
        'tool strip
        c_tool_stampa.Text = "&Stampa"
        'tool strip
        c_tool_taglia.Text = "&Taglia"
        c_tool_copia.Text = "&Copia"
        c_tool_incolla.Text = "&Incolla"
        'tool strip
        c_tool_vista_3d.Text = "Vista 3D"
        ' Tool strip items are not Controls, and ToolTip.SetToolTip accepts only a Control. These
        ' items therefore carry their text in their own ToolTipText property instead of going
        ' through c_tip.
        c_tool_vista_3d.ToolTipText = "Vista prospettica"
        c_tool_vista_sopra.Text = "Sopra"
        c_tool_vista_sopra.ToolTipText = "Vista prospettica - punto di vista da sopra"
        c_tool_vista_fronte.Text = "Fronte"
        c_tool_vista_fronte.ToolTipText = "Vista prospettica - punto di vista da davanti"
        c_tool_vista_lato.Text = "Lato"
        c_tool_vista_lato.ToolTipText = "Vista prospettica - punto di vista da un lato"
        'tool strip
        c_tool_cad_trasla.Text = "3D"
        ' The three 3D tool buttons all share the caption 3D. Only their two-line tooltips tell
        ' them apart: pan the view, rotate the model and rotate the camera, each with the mouse
        ' wheel button.
        c_tool_cad_trasla.ToolTipText = "Vista 3D: traslazione della vista" & ControlChars.CrLf & "(CON TASTO ROTELLA MOUSE)"
        c_tool_cad_ruotamodello.Text = "3D"
        c_tool_cad_ruotamodello.ToolTipText = "Vista 3D: rotazione del modello" & ControlChars.CrLf & "(CON TASTO ROTELLA MOUSE)"
        c_tool_cad_ruotavista.Text = "3D"
        c_tool_cad_ruotavista.ToolTipText = "Vista 3D: rotazione della camera" & ControlChars.CrLf & "(CON TASTO ROTELLA MOUSE)"
        'tool strip
        c_tool_calcola.Text = "Esegui &calcolo"
        ' This caption is the question mark for the info button, with its access-key marker.
        c_tool_info.Text = "&?"
        'control bar
        c_status_lin_it.Text = "IT"
        c_status_lin_en.Text = "EN"
        'FORM
        Me.Text = "IS GeoMassi"
        'FINE ISTRUZIONI DA TRADURRE
    End Sub
End Class
