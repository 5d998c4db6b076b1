' Writes the illustrative report of the structural model as one document, section after section.
' Its content comes from fixed Italian text, form check boxes, per-index image counts and files
' found under RD1_34_PathSup and the working directory. Control runs straight through one method:
' initial settings, the opening call, front page and index, then the description, norms,
' foundation, criteria, load, behaviour and result sections, then the annexes, and finally the
' close. Many sections are gated by a check box and, for pictures, by RD1_34_Imm3DI_quante or by
' whether a file exists, so a missing item leaves out content or raises a message box rather than
' stopping the write. Only a failed opening ends the method early; every later path reaches
' RL5_chiusura_file.
Imports p_gest

Partial Class RD1_00_IntrEcarichi
    Inherits Form

    ''' <summary>
    ''' Writes the whole illustrative report into one file, which is opened here and closed at the
    ''' end. ritorno starts at 1 and then holds the result of the opening. On 0 the method returns
    ''' at once. ritorno is also passed to the later text-file inserts, so on return its value may
    ''' come from one of those calls rather than from the opening.
    ''' </summary>
    Sub RD1_10_Scrivi_rel_introduzione(ByRef ritorno As Integer)

        ' Flag for the annex section. The scan near the end sets it to 1 when at least one entry
        ' of RD1_34_Imm3DO_selez is selected, and only then is the ALLEGATI heading written.
        Dim ba As Integer = 0
        ' str holds each row of the load-condition table before it is passed on. str1 holds the
        ' padded report title, which only the opening with the complex footer uses.
        Dim str, str1 As String
        str1 = ""
        str = ""

        '      CARICAMENTO PARAMETRI DI DEFAULT
        str1 = "RELAZIONE ILLUSTRATIVA                                                                         "

        ritorno = 1

        ' Runs before either opening call, so RD1_31_intest_testo, RD1_31_piede_testo and
        ' RD1_31_font are handed over before the file is opened. The font field is passed four
        ' times, and the -1 and "default" arguments are kept exactly as they stand.
        RL1.RL5_impostazioni_iniziali(7, RD1_31_intest_testo, RD1_31_font, -1, -1, -1, -1, _
                                      RD1_31_font, -1, -1, -1, -1, _
                                      RD1_31_font, -1, -1, -1, -1, _
                                      RD1_31_font, -1, -1, "default", -1, -1, RD1_31_piede_testo, "default", -1, -1, 1)


        ' RD1_31_piede_punt picks the opening mode. With 1, the call gets mode 2 and the padded
        ' title str1; with any other value, 0 included, it gets mode 1 and an empty string. Both
        ' branches use the same logo path and picture box, and both leave on a 0 result before any
        ' insert below runs.
        If RD1_31_piede_punt = 1 Then     ' apertura primo file completo di piede
            RL1.RL5_apertura_file(ritorno, 2, RD1_31_intest_logo, RD1_34_PathSup + "Logo.bmp", _
                                 str1, RD1_00_immagini.pb03_c) ' il piede è conplesso
            If ritorno = 0 Then
                Exit Sub
            End If
        Else                        ' apertura primo file semplicemente semplice 
            RL1.RL5_apertura_file(ritorno, 1, RD1_31_intest_logo, RD1_34_PathSup + "Logo.bmp", _
                                 "", RD1_00_immagini.pb03_c)
            If ritorno = 0 Then
                Exit Sub
            End If
        End If

        ' Runs only after the opening returned non-zero, as does every insert below. The four
        ' numeric arguments are literal values and are not derived from the form.
        RL1.RL5_ins_casella_di_testo("RELAZIONE ILLUSTRATIVA", "In conformit\'E0 al paragrafo 10.1 del D.M. 17.01.2018 e relativa CIRCOLARE N. 617/09", 175, 30, 70, 1)

        ' Frontespizio
        RD1_10_rel_frontespizio(2)

        ' Indice
        RL1.RL5_ins_titolo1("RELAZIONE ILLUSTRATIVA", 3, 0, 1)
        ' The test is made right after the top-level title and before
        ' RD1_10_scriviIndiceIntrEcarichi, so the flag is already set when the index call runs.
        If RL1.RL2_titoliNum = 1 Then
            RL1.RL2_avviaContatori = 1 ' Se è il primo titolo della sezione risetta i contatori.
        End If
        RD1_10_scriviIndiceIntrEcarichi()

        ' Descrizione delle opere
        RL1.RL5_ins_titolo2("DESCRIZIONE DELLE OPERE", 2, -1, -1, 1)
        ' The file name and a literal text go to RD1_10_gestioneTxtUtenteDaRelazione, and the
        ' literal still holds '...' placeholders for nominal life and use class. The same helper
        ' serves Descr_fond.txt and AnalisiCarichi.txt further down. It gets 1 here and for the
        ' foundation text, and 0 for the load analysis.
        RD1_10_gestioneTxtUtenteDaRelazione("Descr_opere.txt", "La struttura è in calcestruzzo armato, a telaio spaziale con solai in latero cemento. Lo scheletro portante è costituito da:" + vbCrLf + _
                                           "- Pilastri: Elementi con una dimensione prevalente, in genere posizionati verticalmente tra due piani differenti sottoposti a presso flessione deviata e taglio biassiale;" + vbCrLf + _
                                           "- Travi: Elementi con una dimensione prevalente, in genere posizionati orizzontalmente ed appartenenti ad un solo piano e sottoposti a flessione semplice e taglio;" + vbCrLf + _
                                           "- Platea di fondazione: Elemento con le due dimensioni prevalenti ed equiparabili (X e Y), ipotizzata su suolo elastico e sottoposta a flessione nonché a sforzo normale e taglio provenienti dai pilastri costituenti insieme alle travi, la normale ossatura del fabbricato a cui si possono aggiungere gli eventuali momenti trasmessi dai pilastri;" + vbCrLf + _
                                           "- Solai: Elementi in C.A.P. costituiti da travetti e pignatte. Questi vengono definiti infinitamente rigidi nel loro piano." + vbCrLf + vbCrLf + _
                                           "La struttura è stata schematizzata escludendo il contributo degli elementi aventi rigidezza e resistenza trascurabili a fronte dei principali. È quindi stata considerata l'orditura a telaio tridimensionale, i solai ed i setti verticali ad elevata rigidezza (vano ascensore, setti in cls)." + vbCrLf + _
                                           "L'intervento si classifica come nuova realizzazione in zona sismica." + vbCrLf + _
                                           "Il calcolo delle strutture sarà effettuato tenendo conto che si tratta di un edificio per civili abitazioni così come definito dal D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni, per cui il progetto è stato sviluppato in conformità alle prescrizioni in esso contenute." + vbCrLf + vbCrLf + _
                                           "L'edificio viene progettato per:" + vbCrLf + _
                                           "Vita Nominale ..." + vbCrLf + _
                                           "Classe d'Uso ...", 1)
    
        ' Index 0 of the 3D image set is the general axonometric view. Unlike the later calls, it
        ' gets a caption and a final argument of 1. It is gated only by its check box, not by
        ' RD1_34_Imm3DI_quante(0).
        If Ck_ImmAssGen_intr.Checked Then
            RD1_50_Imm3D_inserisciInRel(0, "Vista assonometrica della struttura.", "assonometria generale.", 1)
        End If

        ' Ubicazione
        RL1.RL5_ins_titolo3("UBICAZIONE", 2, -1, -1, 1)
        ' The municipality from RD1_31_comune is concatenated into the sentence as stored, with no
        ' check on its content.
        RL1.RL5_ins_testo("L'edificio oggetto del presente progetto strutturale sar\'E0 ubicato nel comune di " + RD1_31_comune + ".", 2, 2)
        ' The location picture must be Ubicazione.bmp directly under RD1_34_PathSup. The two are
        ' joined without a separator, so RD1_34_PathSup has to end with one, as it must for every
        ' other file taken from that folder. When the box is ticked but the file is absent, a
        ' critical message box appears and no picture or caption is written. The report then
        ' carries on with ritorno unchanged.
        If Ck_ImmSat_intr.Checked Then
            If System.IO.File.Exists(RD1_34_PathSup + "Ubicazione.bmp") Then
                RL1.RL5_ins_immagine_da_file(RD1_34_PathSup + "Ubicazione.bmp", 150, -1, 1, 1)
                RL1.RL5_ins_testo_personalizzato("{txt=Vista della zona di ubicazione dell'opera|corsivo=1|}", 2, 1)
            Else
                MsgBox("Non è stata inserita un'immagine per l'ubicazione.", MsgBoxStyle.Critical, "IMMAGINE UBICAZIONE")
            End If
        End If

        ' Normativa di riferimento
        RL1.RL5_ins_titolo2("NORMATIVA DI RIFERIMENTO", 2, -1, -1, 1)
        ' The reference list follows a fixed pattern. Each act is passed with 1, 2 and its italic
        ' description with 2, 2, while the bold group headings pass 2, 1; a new entry should copy
        ' the pair of its kind.
        RL1.RL5_ins_testo("I criteri di progettazione, dimensionamento e verifica sono conformi alle seguenti direttive.", 2, 2)
        ' Inline blocks such as {|txt=...|bold=1|} carry a txt value plus formatting keys. This
        ' method uses bold, corsivo, pedice, apice, elenco, tab and rtf, and a single line may mix
        ' plain text with several blocks, as in N{|txt=SPT|pedice=1|}.
        RL1.RL5_ins_testo("{|txt=LEGGI, DECRETI E CIRCOLARI|bold=1|}", 2, 1)      ' Intestazione terzo livello, interlinea automatica
        RL1.RL5_ins_testo("Legge 5 novembre 1971 n. 1086 (G.U. 21 dicembre 1971 n. 321)", 1, 2)
        RL1.RL5_ins_testo("{|txt=Norme per la disciplina delle opere di conglomerato cementizio armato, normale e precompresso ed a struttura metallica.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("Circ. M. n. 11951 del 14/02/1974", 1, 2)
        RL1.RL5_ins_testo("{|txt=Istruzioni per le applicazione della legge n. 1086.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("Legge 2 febbraio 1974 n. 64 (G.U. 21 marzo 1974 n. 76)", 1, 2)
        RL1.RL5_ins_testo("{|txt=Provvedimenti per le costruzioni con particolari prescrizioni per le zone sismiche. Indicazioni progettive per le nuove costruzioni in zone sismiche a cura del Ministero per la Ricerca scientifica - Roma 1981.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("D.M. Infrastrutture Trasporti 17 gennaio 2018 (G.U. 20 febbraio 2018 n. 42 - Suppl. Ord.)", 1, 2)
        RL1.RL5_ins_testo("{txt=Norme Tecniche per le Costruzioni.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("Circolare 2 febbraio 2009 n. 617 del Ministero delle Infrastrutture e Trasporti (G.U. 26 febbraio 2009 n. 27 - Suppl. Ord.)", 1, 2)
        RL1.RL5_ins_testo("{|txt=Istruzioni per l'applicazione delle 'Norme Tecniche delle Costruzioni' di cui al D.M. 17 gennaio 2018.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("D.P.R. 6 giugno 2001 n. 380", 1, 2)
        RL1.RL5_ins_testo("{|txt=Testo unico delle disposizioni legislative e regolamentari in materia edilizia.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("{|txt=NORME NAZIONALI|bold=1|}", 2, 1)      ' Intestazione terzo livello, interlinea automatica
        RL1.RL5_ins_testo("Inoltre, in mancanza di specifiche indicazioni, ad integrazione della norma precedente e per quanto con esse non in contrasto, sono state utilizzate le indicazioni contenute nella", 2, 2)
        RL1.RL5_ins_testo("UNI EN 206-1/2001 - {|txt=Calcestruzzo, prestazione produzione e conformit\'E0.|corsivo=1|}", 2, 2)
        RL1.RL5_ins_testo("{|txt=NORME EUROPEE|bold=1|}", 2, 1)      ' Intestazione terzo livello, interlinea automatica
        RL1.RL5_ins_testo("Conformemente a quanto previsto dal paragrafo 12 del D.M. 17 gennaio 2018 si sono considerati anche i seguenti riferimenti tecnici che si intendono coerenti con i principi del D.M. stesso:", 2, 2)
        RL1.RL5_ins_testo("EUROCODICI da 1 a 8, nella forma internazionale EN.", 2, 2)

        ' FONDAZIONI
        If Ck_fondazione_intr.Checked Then

            ' STRATIGRAFIA DELL'AREA IN ESAME
            RL1.RL5_ins_titolo2("FONDAZIONI", 2, -1, -1, 1)
            RL1.RL5_ins_titolo3("STRATIGRAFIA DELL'AREA IN ESAME", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Si riportano di seguito informazioni relative alla stratigrafia del sito su cui sorger\'E0 l'opera.", 1, 2)
            RL1.RL5_ins_testo("I parametri caratteristici sotto elencati saranno utili per i successivi calcoli finalizzati alla conoscenza della resistenza del terreno di fondazione.", 1, 2)
            ' Same rule as the location picture: a missing stratigraphy picture gives a message
            ' box, and the block continues without picture or caption.
            If Ck_ImmStrat_intr.Checked Then
                If System.IO.File.Exists(RD1_34_PathSup + "01stratigrafia00.jpg") Then
                    RL1.RL5_ins_immagine_da_file(RD1_34_PathSup + "01stratigrafia00.jpg", 100, -1, 1, 1)
                    RL1.RL5_ins_testo_personalizzato("{txt=Litostratigrafia|corsivo=1|}", 2, 1)
                Else
                    MsgBox("Non è stata inserita un'immagine per la stratigrafia.", MsgBoxStyle.Critical, "IMMAGINE STRATIGRAFIA")
                End If
            End If
            ' The stratigraphy text file is inserted whether or not the picture option is ticked.
            ' ritorno is passed in, but its value is not examined afterwards, so a failed insert
            ' here does not stop the report.
            RL1.RL5_ins_fileTxtperRTF(RD1_34_PathSup + "01Stratigrafia00.txt", 0, ritorno, 0)
            RL1.RL5_ins_cambiolinea(1)

            ' PROVE IN SITO
            RL1.RL5_ins_titolo3("PROVE IN SITO", 2, -1, -1, 1)
            ' A message appears only when neither the SPT nor the CPT picture exists. Each test is
            ' otherwise handled on its own. For example, with only 01provaspt00.jpg present, the
            ' SPT heading, explanation, picture, caption and 01provaspt00.txt are written, the CPT
            ' part is skipped without a message, and no message box appears.
            If Ck_ImmProve_intr.Checked Then
                ' SE SONO PRESENTI LE IMMAGINI...
                If System.IO.File.Exists(RD1_34_PathSup + "01provaspt00.jpg") Or _
                   System.IO.File.Exists(RD1_34_PathSup + "01provacpt00.jpg") Then
                    ' PER LA PROVA SPT
                    If System.IO.File.Exists(RD1_34_PathSup + "01provaspt00.jpg") Then
                        ' The SPT text file is inserted only inside this branch, so in this method
                        ' it is written only when the SPT picture exists.
                        RL1.RL5_ins_testo("{|txt=Prova SPT|bold=1|}", 2, 2)
                        RL1.RL5_ins_testo("La prova S.P.T. consiste nell'infiggere a percussione nel terreno un campionatore di dimensioni e forma normalizzate, facendolo cadere da un'altezza prestabilita. Si conta il numero di colpi (N1, N2 e N3) necessario per fare penetrare il maglio lungo tre tratti successivi. " + _
                                          "Il primo valore N1 \'E8 considerato di avviamento e se \'E8 pari a 50 e l'avanzamento \'E8 minore di 15 cm indica che bisogna considerare la prova conclusa. " + _
                                          "In caso contrario si prosegue con l'infissione per un tratto pari a 30 cm, contando separatamente il numero per avanzare nei primi 15 cm (N2) e nei secondi 15 cm (N3), purch\'E9 insieme non siano superiori a 100. " + _
                                          "Se N2 + N3 \'E8 pari a 100 e non si raggiunge l'avanzamento richiesto, l'infissione \'E8 sospesa e la prova \'E8 considerata conclusa. " + _
                                          "La somma di N2 e N3, chiamata N{|txt=SPT|pedice=1|}, \'E8 il parametro che serve per valutare la resistenza del terreno. " + _
                                          "N1, invece, non \'E8 considerato perch\'E9 si riferisce ad un tratto in cui il terreno potrebbe essere rimaneggiato e non pi\'F9 rappresentativo delle reali condizioni del sito.", 1, 2)
                        RL1.RL5_ins_testo("Per le caratteristiche standardizzate della prova \'E8 bene riferirsi al documento dell'Associazione Geotecnica Italiana {txt=Raccomandazioni per le indagini geotecniche|corsivo=1|}, 1977.", 2, 2)
                        RL1.RL5_ins_immagine_da_file(RD1_34_PathSup + "01provaspt00.jpg", 100, -1, 1, 1)
                        RL1.RL5_ins_testo_personalizzato("{txt=Andamento del numero di colpi della prova SPT|corsivo=1|}", 2, 1)
                        RL1.RL5_ins_fileTxtperRTF(RD1_34_PathSup + "01provaspt00.txt", 0, ritorno, 0)
                    End If
                    ' PER LA PROVA CPT
                    If System.IO.File.Exists(RD1_34_PathSup + "01provacpt00.jpg") Then
                        ' Same sequence as the SPT block: heading, explanation, picture, caption,
                        ' then 01provacpt00.txt. The whole sequence depends on 01provacpt00.jpg
                        ' alone.
                        RL1.RL5_ins_testo("{|txt=Prova CPT|bold=1|}", 2, 2)
                        RL1.RL5_ins_testo("La prova penetrometrica statica consiste nell'infiggere verticalmente nel terreno una punta conica di dimensioni normalizzate, misurando in continuo o ad intervalli regolari la resistenza alla penetrazione.", 1, 2)
                        RL1.RL5_ins_testo("La strumentazione deve essere in grado di misurare la forza assiale agente sul cono Q{|txt=C|pedice=1|} e la forza di attrito F{|txt=S|pedice=1|}. Dividendo la Q{|txt=C|pedice=1|} per l'area della proiezione inferiore del cono A{|txt=C|pedice=1|}, si ottiene la resistenza alla punta q{|txt=C|pedice=1|}. Dividendo, invece, la F{|txt=S|pedice=1|} che agisce sul manicotto per la superficie del manicotto A{|txt=S|pedice=1|} si ricava la resistenza per attrito laterale f{|txt=s|pedice=1|}.", 2, 2)
                        RL1.RL5_ins_immagine_da_file(RD1_34_PathSup + "01provacpt00.jpg", 100, -1, 1, 1)
                        RL1.RL5_ins_testo_personalizzato("{txt=Andamento dei valori della prova CPT|corsivo=1|}", 2, 1)
                        RL1.RL5_ins_fileTxtperRTF(RD1_34_PathSup + "01provacpt00.txt", 0, ritorno, 0)
                    End If
                    ' SE NON CI SONO IMMAGINI...
                Else
                    MsgBox("Non è stata inserita un'immagine per le prove in sito.", MsgBoxStyle.Critical, "IMMAGINE PROVE")
                End If
            End If


            ' DESCRIZIONE DELLA FONDAZIONE
            RL1.RL5_ins_titolo3("DESCRIZIONE DELLA FONDAZIONE", 2, -1, -1, 1)
            ' The 'XX' placeholders stay in the literal passed to the helper. The call is still
            ' inside the foundation check box, so unticking the box omits this text as well.
            RD1_10_gestioneTxtUtenteDaRelazione("Descr_fond.txt", "La fondazione, a platea in c.a. dello spessore di XX cm, ha forma rettangolare, con un lato di XX m e l'altro lato di XX m. Il piano di posa si trova alla quota z = -XX m, dallo 0.00 di riferimento. " + _
                                                "Si considera la presenza di uno strato di calcestruzzo magro dello spessore medio di circa XX cm ad una quota di -XX m dallo 0.00 di riferimento. Il piano di posa è orizzontale. Sono previsti micropali sul confine tra lo scavo e la strada.", 1)
        End If

        ' This break runs whether or not the foundation chapter was written, so whichever chapter
        ' comes next starts after it.
        RL1.RL5_ins_cambioparagrafo(1)

        ' CRITERI DI PROGETTAZIONE E MODELLAZIONE
        If Ck_criteri_intr.Checked Then
            RL1.RL5_ins_titolo2("CRITERI DI PROGETTAZIONE E MODELLAZIONE", 2, -1, -1, 1)

            RL1.RL5_ins_testo("Il progetto e la verifica degli elementi strutturali seguono il metodo semiprobabilistico agli Stati Limite. " + _
                              "La struttura \'E8 modellata con il metodo degli elementi finiti, applicato a sistemi tridimensionali. " + _
                              "Gli elementi utilizzati sono sia monodimensionali (trave con eventuali sconnessioni interne), che bidimensionali (piastre e membrane triangolari e quadrangolari). " + _
                              "I vincoli sono considerati puntuali ed inseriti tramite le sei costanti di rigidezza elastica, oppure come elementi asta poggianti su suolo elastico). " + _
                              "Le sezioni oggetto di verifica nelle travi sono stampate a passo costante; dei gusci si conoscono le sollecitazioni nel baricentro dell'elemento stesso.", 1, 2)

            RL1.RL5_ins_testo("Le condizioni elementari di carico vengono cumulate secondo combinazioni di carico tali da risultare le pi\'F9 sfavorevoli ai fini delle singole verifiche, determinando quindi le azioni di calcolo da utilizzare per il progetto.", 1, 2)

            RL1.RL5_ins_testo("Gli Stati Limite definiti al paragrafo 3.2.1 del {|txt=D.M. 17 gennaio 2018|corsivo=1|}, indicati nella tabella 3.2.1 - probabilit\'E0 di superamento P{|txt=VR|pedice=1|} al variare dello stato limite considerato, sono:", 2, 2)
            RL1.RL5_ins_testo("{|txt=Stati Limite Ultimi SLV di salvaguardia della vita;|elenco=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Stati Limite di Esercizio SLD.|elenco=1|}", 2, 2)
            RL1.RL5_ins_testo("Quelli definiti al paragrafo 2.5.3, Stati Limite di Esercizio SLE sono definiti dalle combinazioni: rara, frequente e quasi permanente.", 2, 2)

            RL1.RL5_ins_testo("I calcoli e le verifiche sono condotti con il metodo semiprobabilistico agli Stati Limite secondo le indicazioni del {|txt=D.M. 17 gennaio 2018|corsivo=1|}. " + _
                              "I carichi agenti sui solai, derivanti dall'analisi dei carichi, vengono ripartiti dal programma di calcolo in modo automatico sulle membrature (travi, pilastri, pareti, solette, platee, etc.). " + _
                              "I carichi dovuti ai tamponamenti, sia sulle travi di fondazione che su quelle di piano, sono schematizzati come carichi lineari agenti esclusivamente sulle aste. " + _
                              "Su tutti gli elementi strutturali \'E8 inoltre possibile applicare direttamente ulteriori azioni concentrate e/o distribuite (variabili con legge lineare ed agenti lungo tutta l'asta o su tratti limitati di essa). " + _
                              "Le azioni introdotte direttamente sono combinate con le altre (carichi permanenti, accidentali e sisma) mediante le combinazioni di carico di seguito descritte; da esse si ottengono i valori probabilistici da impiegare successivamente nelle verifiche.", 2, 2)

            RL1.RL5_ins_titolo3("STATO LIMITE DI SALVAGUARDIA DELLA VITA", 2, -1, -1, 1)

            RL1.RL5_ins_testo("Le azioni sulla costruzione sono state cumulate in modo da determinare condizioni di carico tali da risultare pi\'F9 sfavorevoli ai fini delle singole verifiche, tenendo conto della probabilit\'E0 ridotta di intervento simultaneo di tutte le azioni con i rispettivi valori pi\'F9 sfavorevoli, come consentito dalle norme vigenti.", 1, 2)
            RL1.RL5_ins_testo("Per gli Stati Limite Ultimi sono state adottate le combinazioni del tipo:", 2, 2)
            ' This chapter uses picture boxes 4 to 10. Boxes 5 and 6 are each inserted twice, once
            ' for SLV and once for SLD, because both subsections show the same combination.
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(4), 100, -1, 1, 1)
            RL1.RL5_ins_testo("dove:", 2, 2)
            ' Each legend row pairs a symbol with a tab=1 block. Continuation rows of a wrapped
            ' description repeat the tab block without a symbol, and the tab=2 rows form the
            ' nested list under Q.
            RL1.RL5_ins_testo("G{|txt=1|pedice=1|} {|txt=Peso proprio di tutti gli elementi strutturali; peso proprio del terreno, quando pertinente;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Forze indotte dal terreno (esclusi gli effetti di carichi variabili applicati al terreno);|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Forze risultanti dalla pressione dell'acqua (quando si configurino costanti nel tempo);|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("G{|txt=2|pedice=1|} {|txt=Peso proprio di tutti gli elementi non strutturali;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("P {|txt=Azioni di pretensione e precompressione;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("Q {|txt=Azioni sulla struttura o sull'elemento strutturale con valori istantanei che possono risultare sensibilmente|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=diversi fra loro nel tempo;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=di lunga durata: agiscono con un'intensit\'E0 significativa, anche non continuativamente, per un |tab=2|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=tempo non trascurabile rispetto alla vita nominale della struttura;|tab=2|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=di breve durata: azioni che agiscono per un periodo di tempo breve rispetto alla vita nominale|tab=2|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=della struttura;|tab=2|}", 1, 2)
            RL1.RL5_ins_testo("Q{|txt=ki|pedice=1|} {|txt=Valore caratteristico dell'azione variabile i-esima.|tab=1|}", 1, 2)
            ' Greek letters are written with an rtf key holding a control word, \g or \psi, next
            ' to a txt key that names the letter.
            RL1.RL5_ins_testo("{|txt=Gamma|rtf=\g|} {|txt=Coefficienti parziali come definiti nella tabella 2.6.I del|tab=1|} {|txt=D.M. 17 gennaio 2018;|corsivo=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=0i|pedice=1|} {|txt=Coefficienti di combinazione per tenere conto della ridotta probabilit\'E0 di concomitanza delle azioni |tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=variabili con i rispettivi valori caratteristici.|tab=1|}", 2, 2)

            RL1.RL5_ins_testo("Le combinazioni risultanti sono state costruite a partire dalle sollecitazioni caratteristiche calcolate per ogni condizione di carico elementare: ciascuna condizione di carico accidentale, a rotazione, \'E8 stata considerata sollecitazione di base (Q{|txt=k1|pedice=1|} nella formula precedente).", 1, 2)
            RL1.RL5_ins_testo("I coefficienti relativi a tali combinazioni di carico sono riportati negli allegati tabulati di calcolo.", 1, 2)
            RL1.RL5_ins_testo("In zona sismica, oltre alle sollecitazioni derivanti dalle generiche condizioni di carico statiche, devono essere considerate anche le sollecitazioni derivanti dal sisma. L'azione sismica \'E8 stata combinata con le altre azioni secondo la seguente relazione:", 1, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(5), 40, -1, 1, 1)
            RL1.RL5_ins_testo("dove:", 2, 2)
            RL1.RL5_ins_testo("E {|txt=Azione sismica per lo Stato Limite e per la classe di importanza in esame;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("G{|txt=1|pedice=1|} {|txt=Peso proprio di tutti gli elementi strutturali;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("G{|txt=2|pedice=1|} {|txt=Peso proprio di tutti gli elementi non strutturali;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("P {|txt=Azione di pretensione e precompressione;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} {|txt=Coefficienti di combinazione per tenere conto della ridotta probabilit\'E0 di concomitanza delle azioni |tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=variabili|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("Q{|txt=ki|pedice=1|} {|txt=Valore caratteristico dell'azione variabile i-esima.|tab=1|}", 2, 2)

            RL1.RL5_ins_testo("Gli effetti dell'azione sismica sono valutati tenendo conto delle masse associate ai seguenti carichi gravitazionali:", 2, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(6), 30, -1, 1, 1)
            ' A two-step line change follows pictures 6 and 7 here. The SLD use of picture 6
            ' passes a final 2 instead and has no break after it.
            RL1.RL5_ins_cambiolinea(2)
            RL1.RL5_ins_testo("I valori dei coefficienti {|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} sono contenuti nella seguente tabella:", 2, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(7), 140, -1, 1, 1)
            RL1.RL5_ins_cambiolinea(2)

            RL1.RL5_ins_titolo3("STATO LIMITE DI DANNO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("L'azione sismica \'E8 stata combinata con le altre azioni mediante una relazione del tutto analoga alla precedente:", 2, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(5), 40, -1, 1, 1)
            RL1.RL5_ins_testo("dove:", 2, 2)
            RL1.RL5_ins_testo("E {|txt=Azione sismica per lo Stato Limite e per la classe di importanza in esame;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("G{|txt=1|pedice=1|} {|txt=Peso proprio di tutti gli elementi strutturali;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("G{|txt=2|pedice=1|} {|txt=Peso proprio di tutti gli elementi non strutturali;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("P {|txt=Azione di pretensione e precompressione;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} {|txt=Coefficienti di combinazione per tenere conto della ridotta probabilit\'E0 di concomitanza delle azioni|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=variabili|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("Q{|txt=ki|pedice=1|} {|txt=Valore caratteristico dell'azione variabile i-esima.|tab=1|}", 2, 2)
            RL1.RL5_ins_testo("Gli effetti dell'azione sismica sono valutati tenendo conto delle masse associate ai seguenti carichi gravitazionali:", 2, 2)
            ' Here the final argument is 2 and no RL5_ins_cambiolinea follows, unlike the SLV use
            ' of the same picture.
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(6), 30, -1, 1, 2)
            RL1.RL5_ins_testo("I valori dei coefficienti {|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} sono contenuti nella tabella gi\'E0 riportata per lo SLV.", 2, 2)

            RL1.RL5_ins_titolo3("STATI LIMITE DI ESERCIZIO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Per le verifiche allo Stato Limite di Esercizio, a seconda dei casi, si fa riferimento alle seguenti combinazioni di carico:", 2, 2)
            RL1.RL5_ins_testo("combinazione rara", 1, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(8), 60, -1, 1, 1)
            RL1.RL5_ins_testo("combinazione frequente", 1, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(9), 60, -1, 1, 1)
            RL1.RL5_ins_testo("combinazione quasi permanente", 1, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(10), 60, -1, 1, 1)
            RL1.RL5_ins_testo("dove:", 2, 2)
            RL1.RL5_ins_testo("G{|txt=kj|pedice=1|} {|txt=Valore caratteristico della j-esima azione permanente;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("P{|txt=kh|pedice=1|} {|txt=Valore caratteristico della h-esima azione di pretensione o precompressione;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("Q{|txt=k1|pedice=1|} {|txt=Valore caratteristico dell'azione variabile di base di ogni combinazione;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("Q{|txt=ki|pedice=1|} {|txt=Valore caratteristico dell'azione variabile i-esima.|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=0i|pedice=1|} {|txt=Coefficiente atto a definire i valori delle azioni ammissibili di durata breve ma ancora significativi nei|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=riguardi della possibile concomitanza con altre azioni variabili;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=1i|pedice=1|} {|txt=Coefficiente atto a definire i valori delle azioni ammissibili ai frattili di ordine 0.95 delle distribuzioni dei|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=valori istantanei;|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} {|txt=Coefficiente atto a definire i valori quasi permanenti delle azioni ammissibili ai valori medi delle|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=distribuzioni dei valori istantanei.|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("I valori dei coefficienti {|txt=psi|rtf=\psi|}{|txt=0i|pedice=1|} {|txt=psi|rtf=\psi|}{|txt=1i|pedice=1|} {|txt=psi|rtf=\psi|}{|txt=2i|pedice=1|} sono contenuti nella tabella gi\'E0 riportata per lo SLV.", 2, 2)
            RL1.RL5_ins_testo("In maniera analoga a quanto illustrato nel caso dello SLU le combinazioni risultanti sono state costruite a partire dalle sollecitazioni caratteristiche calcolate per ogni condizione di carico; a turno ogni condizione di carico accidentale \'E8 stata considerata sollecitazione di base, dando con ci\'F2 origine a tanti valori combinati. " + _
                              "Per ognuna delle combinazioni ottenute, in funzione dell'elemento (trave, pilastro, etc.), sono state effettuate le verifiche allo SLE (tensioni, deformazione e fessurazione).", 2, 2)

            RL1.RL5_ins_titolo3("VERIFICHE STRUTTURALI E GEOTECNICHE", 2, -1, -1, 1)
            ' The design approach comes from RD1_32_casi3d.approccio_cas and is joined with &,
            ' which turns the field into text whatever its type.
            RL1.RL5_ins_testo("Le verifiche strutturali e geotecniche presenti, come definite al punto 2.6.1 del {|txt=D.M. 17 gennaio 2018|corsivo=1|}, sono state effettuate con l'Approccio " & RD1_32_casi3d.approccio_cas & " come definito al citato punto.", 2, 2)

        End If

        ' Unlike the criteria chapter, the actions chapter, load analysis and load-condition table
        ' are written on every run that got past the opening.
        RL1.RL5_ins_titolo2("AZIONI SULLE STRUTTURE", 2, -1, -1, 1)
        RL1.RL5_ins_titolo3("CONDIZIONI ELEMENTARI DI CARICO", 2, -1, -1, 1)
        RL1.RL5_ins_testo("Le condizioni elementari di carico sono: peso proprio, carichi permanenti, carichi accidentali, coazioni e sisma.", 1, 2)
        RL1.RL5_ins_testo("Il sisma di progetto corrisponde a quanto previsto dal {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)
        RL1.RL5_ins_testo("L'ampiezza dello spettro di risposta \'E8 ricavato dai dati ufficiali della micro-zonizzazione, come sopra gi\'E0 riportato.", 1, 2)
        RL1.RL5_ins_testo("In accordo con le sopracitate normative, sono state considerate nei calcoli le seguenti azioni:", 1, 2)
        RL1.RL5_ins_testo("{|txt=pesi propri strutturali;|elenco=1|}", 1, 2)
        RL1.RL5_ins_testo("{|txt=carichi permanenti portati dalla struttura;|elenco=1|}", 1, 2)
        RL1.RL5_ins_testo("{|txt=carichi variabili;|elenco=1|}", 1, 2)
        RL1.RL5_ins_testo("{|txt=forze simulanti il sisma, ricavate tramite analisi statica semplificata o dinamica.|elenco=1|}", 1, 2)
        RL1.RL5_ins_testo("Le condizioni ed i casi di carico prese in conto nel calcolo sono specificate nei seguenti paragrafi.", 2, 2)

        RL1.RL5_ins_titolo3("ANALISI DEI CARICHI", 2, -1, -1, 1)
        RL1.RL5_ins_testo("Le azioni sono state modellate tramite opportuni carichi concentrati e distribuiti su nodi ed aste.", 2, 2)
        RL1.RL5_ins_testo("I pesi propri degli elementi strutturali inseriti nei modelli di calcolo sono autodeterminati dal programma, in funzione delle dimensioni e del peso specifico del materiale:", 1, 2)
        ' The unit weights 25.0 and 78.5 kN/m3 are fixed in the text and are not read from the
        ' model. Changing the materials in the model does not change these lines.
        RL1.RL5_ins_testo("{|txt=Gamma| rtf=\g|elenco=1|}{|txt=cls, armato|pedice=1|} = {|txt=25.0|tab=1|} kN/m{|txt=3|apice=1|}", 1, 2)
        RL1.RL5_ins_testo("{|txt=Gamma| rtf=\g|elenco=1|}{|txt=acciaio|pedice=1|} = {|txt=78.5|tab=1|} kN/m{|txt=3|apice=1|}", 1, 2)
        RL1.RL5_ins_testo("I valori dei carichi applicati sono riportati di seguito.", 2, 2)
        ' The load analysis goes through the same helper as the work descriptions, but with 0 as
        ' the last argument. Its literal lists permanent loads with '...' values and two variable
        ' loads with fixed values.
        RD1_10_gestioneTxtUtenteDaRelazione("AnalisiCarichi.txt", _
                                            "CARICHI PERMANENTI" + vbCrLf + _
                                            "Solaio latero-cemento 20+4 cm           ... KN/m^2" + vbCrLf + _
                                            "Massetto sp = 12 cm                     ... KN/m^2" + vbCrLf + _
                                            "Carico tecnologico                      ... KN/m^2" + vbCrLf + _
                                            "Isolamento termico                      ... KN/m^2" + vbCrLf + _
                                            "Piastrelle e malta                      ... KN/m^2" + vbCrLf + _
                                            "Ripartizione elementi divisori interni  ... KN/m^2" + vbCrLf + vbCrLf + _
                                            "CARICHI VARIABILI" + vbCrLf + _
                                            "Prescritti dal D.M. 17 gennaio 2018 alla tabella 6.1.II." + vbCrLf + vbCrLf + _
                                            "Ambienti suscettibili di affollamento (Cat. A, Abitazione)            2.0 kN/m^2" + vbCrLf + _
                                            "Coperture e sottotetti accessibili per la sola manutenzione (Cat. H1) 0.5 KN/m^2", 0)

        RL1.RL5_ins_cambiolinea(1)

        RL1.RL5_ins_titolo3("CONDIZIONI E CASI DI CARICO", 2, -1, -1, 1)
        RL1.RL5_ins_testo("Le condizioni di carico riportate nei tabulati relativi alla verifica di ciascun elemento sono di seguito riassunte.", 2, 2)

        ' Two header rows open the table: the column titles, then a blank row with separators in
        ' the same positions. Each row is 31 characters: 3 + 1 + 26 + 1.
        str = "NUM|       DESCRIZIONE        |"
        RL1.RL5_ins_tabella(str, 1, 0, -1)
        str = "   |                          |"
        RL1.RL5_ins_tabella(str, 1, 0, -1)

        Dim scon As Integer
        ' One row is written per load condition, from 0 to RD1_32_str3d.m3d_nrocon - 1; with zero
        ' conditions the body never runs and only the two header rows appear. Numbering is
        ' 1-based: with m3d_nrocon = 3, the rows show 1, 2 and 3 beside m3d_descon(0), (1) and
        ' (2).
        For scon = 0 To RD1_32_str3d.m3d_nrocon - 1
            ' The number field is 3 wide and the description field 25. Adding "| " and the closing
            ' "|" gives 3 + 2 + 25 + 1 = 31, matching the header rows, as long as
            ' StringaLungFissa_ returns text of exactly the width asked.
            str = VarBan.StringaLungFissa_(CDbl(scon + 1), 3, -1) + "| " + _
                  VarBan.StringaLungFissa_(RD1_32_str3d.m3d_descon(scon), 25) + "|"
            ' The pair "_" and " " is applied to the finished row. Both are single characters, so
            ' the row keeps its 31-character width.
            VarBan.sostituisci_stringa(str, "_", " ", 0, 0, 0, 0)
            RL1.RL5_ins_tabella(str, 1, 0, -1)
        Next

        ' stampo poi i dettagli dei carichi
        RL1.RL5_ins_cambiolinea(1)
        RL1.RL5_ins_testo("Si riporta di seguito il dettaglio dei carichi inseriti in ciascuna condizione.", 2, 2)
        ' The condition details come from RelCondizioni.tmp in the working directory, read as
        ' UTF-8. dirlav is joined with a leading backslash, unlike RD1_34_PathSup. No test follows
        ' this call, and the next insert receives ritorno again, so only the casi.txt result is
        ' checked.
        RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav + "\RelCondizioni.tmp", ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)

        RL1.RL5_ins_cambioparagrafo(3)

        RL1.RL5_ins_testo("I casi di carico riportati nei tabulati relativi alla verifica di ciascun elemento sono di seguito riassunti.", 2, 2)
        RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav + "\casi.txt", ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1) ' inserisce il file di testo
        ' When casi.txt cannot be inserted, the user is told to run "Calcola casi" and a bold
        ' notice takes the place of the table in the report; writing then continues and succeeds.
        If ritorno = 0 Then ' non ha trovato il file dei casi di carico
            MsgBox("Eseguire un nuovo calcola casi per generare il file.", MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            RL1.RL5_ins_testo_personalizzato("{|txt=FILE CASI.TXT ASSENTE, eseguire un 'Calcola casi'|bold=1|}", 1, 1)
            ' No later call in this method receives ritorno, so after this reset the caller gets 1
            ' even though casi.txt was missing.
            ritorno = 1
        End If

        RL1.RL5_ins_cambioparagrafo(1)

        RL1.RL5_ins_titolo2("ANALISI DEL COMPORTAMENTO DELLE STRUTTURE", 2, -1, -1, 1)

        ' SISTEMI DI RIFERIMENTO
        RL1.RL5_ins_titolo3("SISTEMI DI RIFERIMENTO", 2, -1, -1, 1)
        RL1.RL5_ins_testo("L'immagine seguente mostra il sistema di riferimento locale della singola asta e la convenzione di segno positivo per le caratteristiche della sollecitazione.", 1, 2)
        RL1.RL5_ins_testo("Le sollecitazioni riportate nelle figure seguenti prescindono dal sistema di riferimento globale del modello 3D e si rifanno a quelli locali delle singole aste.", 1, 2)
        RL1.RL5_ins_testo("Gli spostamenti, invece, sono espressi nel sistema di riferimento globale.", 2, 2)
        ' Picture box 11 shows the local axes and sign convention. It is written on every run,
        ' even when none of the force pictures below exist.
        RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(11), 170, -1, 1, 2)

        ' SOLLECITAZIONI SETTI E GUSCI
        If Ck_ImmSolGusci_intr.Checked Then
            ' Every force group follows one rule. Its heading and intro sentence appear only when
            ' the check box is ticked and at least one of its two indices has a count above 0;
            ' each index is then inserted on its own. For example, with quante(3) = 0 and
            ' quante(4) = 2, the heading is written and only the index-4 pictures follow.
            If RD1_34_Imm3DI_quante(3) > 0 Or RD1_34_Imm3DI_quante(4) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI SETTI E GUSCI", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni che agiscono sui gusci sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(3) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(3, "", "sollecitazioni setti e gusci assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(4) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(4, "", "sollecitazioni setti e gusci.", 0)
                End If
            End If
        End If

        ' SOLLECITAZIONI DI SFORZO NORMALE
        If Ck_ImmSfNorm_intr.Checked Then
            ' Normal force pairs index 5 with index 10. The shear and moment groups below pair
            ' 6/11, 7/12, 8/13 and 9/14 in the same way, the first of each pair being the
            ' axonometric set.
            If RD1_34_Imm3DI_quante(5) > 0 Or RD1_34_Imm3DI_quante(10) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI SFORZO NORMALE", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni di sforzo normale sulle aste sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(5) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(5, "", "sollecitazioni sforzo normale assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(10) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(10, "", "sollecitazioni sforzo normale.", 0)
                End If
            End If
        End If

        ' SOLLECITAZIONI DI TAGLIO
        If Ck_ImmSolTaglio_intr.Checked Then
            ' taglio Y
            If RD1_34_Imm3DI_quante(6) > 0 Or RD1_34_Imm3DI_quante(11) > 0 Then
                ' Shear in Y and shear in Z are tested separately under one check box, so either
                ' can appear without the other.
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI TAGLIO Y", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni di taglio in Y sulle aste sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(6) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(6, "", "sollecitazioni taglio y assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(11) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(11, "", "sollecitazioni taglio y.", 0)
                End If
            End If
            ' taglio Z
            If RD1_34_Imm3DI_quante(7) > 0 Or RD1_34_Imm3DI_quante(12) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI TAGLIO Z", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni di taglio in Z sulle aste sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(7) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(7, "", "sollecitazioni taglio z assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(12) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(12, "", "sollecitazioni taglio z.", 0)
                End If
            End If
        End If

        ' SOLLECITAZIONI DI MOMENTO FLETTENTE
        If Ck_ImmSolFlet_intr.Checked Then
            ' momento flettente Y
            If RD1_34_Imm3DI_quante(8) > 0 Or RD1_34_Imm3DI_quante(13) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI MOMENTO FLETTENTE Y", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni di momento flettente in Y sulle aste sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(8) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(8, "", "sollecitazioni momento y assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(13) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(13, "", "sollecitazioni momento y.", 0)
                End If
            End If
            ' momento flettente Z
            If RD1_34_Imm3DI_quante(9) > 0 Or RD1_34_Imm3DI_quante(14) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI MOMENTO FLETTENTE Z", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le sollecitazioni di momento flettente in Z sulle aste sono mostrate nelle immagini seguenti.", 1, 2)
                If RD1_34_Imm3DI_quante(9) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(9, "", "sollecitazioni momento z assonometria.", 0)
                End If
                If RD1_34_Imm3DI_quante(14) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(14, "", "sollecitazioni momento z.", 0)
                End If
            End If
        End If

        ' SPOSTAMENTI
        If Ck_ImmSpost_intr.Checked Then
            ' The combined test covers five indices, 15 to 18 and 34, but no shared heading is
            ' written. Each displacement kind has its own level-3 title, so only the kinds that
            ' have pictures appear.
            If RD1_34_Imm3DI_quante(15) > 0 Or RD1_34_Imm3DI_quante(16) > 0 Or RD1_34_Imm3DI_quante(17) > 0 Or RD1_34_Imm3DI_quante(18) > 0 Or RD1_34_Imm3DI_quante(34) > 0 Then

                ' SPOSTAMENTI SOLLECITAZIONE SISMICA X DELLO SLU
                If RD1_34_Imm3DI_quante(15) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI (SLU SISMICO IN DIREZIONE X)", 2, -1, -1, 1)
                    RD1_50_Imm3D_inserisciInRel(15, "", "spostamenti SLU X", 0)
                End If
                ' SPOSTAMENTI SOLLECITAZIONE SISMICA Y DELLO SLU
                If RD1_34_Imm3DI_quante(16) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI (SLU SISMICO IN DIREZIONE Y)", 2, -1, -1, 1)
                    RD1_50_Imm3D_inserisciInRel(16, "", "spostamenti SLU Y", 0)
                End If
                ' SPOSTAMENTI SOLLECITAZIONE SISMICA X DELLO SLD
                If RD1_34_Imm3DI_quante(17) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI (SLD SISMICO IN DIREZIONE X)", 2, -1, -1, 1)
                    RD1_50_Imm3D_inserisciInRel(17, "", "spostamenti SLD X", 0)
                End If
                ' SPOSTAMENTI SOLLECITAZIONE SISMICA Y DELLO SLD
                If RD1_34_Imm3DI_quante(18) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI (SLD SISMICO IN DIREZIONE Y)", 2, -1, -1, 1)
                    RD1_50_Imm3D_inserisciInRel(18, "", "spostamenti SLD Y", 0)
                End If
                ' SPOSTAMENTI TOTALI SLE
                If RD1_34_Imm3DI_quante(34) > 0 Then
                    ' Index 34 holds the SLE vertical displacements. It sits outside the 15 to 18
                    ' range used for the seismic cases.
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE Z (SLE)", 2, -1, -1, 1)
                    RD1_50_Imm3D_inserisciInRel(34, "", "spostamenti SLE Z", 0)
                End If

            End If
        End If

        ' VERIFICA GERARCHIA DELLE RESISTENZE
        If Ck_gerarchia_intr.Checked Then
            ' The hierarchy text, including the sentence announcing the pictures, is written
            ' whenever Ck_gerarchia_intr is ticked. The three pictures also need Ck_ImmGerar_intr
            ' and a count above 0 at index 19, 20 or 21.
            RL1.RL5_ins_titolo2("VERIFICA GERARCHIA DELLE RESISTENZE", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Per ciascuna direzione e ciascun verso di applicazione delle azioni sismiche, si devono proteggere i pilastri dalla plasticizzazione prematura adottando opportuni momenti flettenti di calcolo; tale condizione si consegue qualora, per ogni nodo trave-pilastro ed ogni direzione e verso dell'azione sismica, la resistenza complessiva dei pilastri sia maggiore della resistenza complessiva delle travi amplificata del coefficiente {|txt=gamma|rtf=\g|}{|txt=Rd|pedice=1|}, in accordo con la formula:", 1, 2)
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(12), 40, -1, 1, 2)
            RL1.RL5_ins_testo("dove:", 1, 2)
            ' The values 1.30 and 1.10 are fixed text and do not depend on any model data.
            RL1.RL5_ins_testo("{|txt=gamma|rtf=\g|}{|txt=Rd|pedice=1|} = 1.30 per strutture in Classe Duttilit\'E0 Alta e {|txt=gamma|rtf=\g|}{|txt=Rd|pedice=1|} = 1.10 per strutture in Classe Duttilit\'E0 Bassa;", 1, 2)
            RL1.RL5_ins_testo("M{|txt=C,Rd|pedice=1|} \'E8 il momento resistente del generico pilastro convergente nel nodo, calcolato per i livelli di sollecitazione assiale presenti nelle combinazioni sismiche delle azioni;", 1, 2)
            RL1.RL5_ins_testo("M{|txt=b,Rd|pedice=1|} \'E8 il momento resistente della generica trave convergente nel nodo.", 2, 2)
            RL1.RL5_ins_testo("Le seguenti immagini mostrano l'andamento del coefficiente di sovraresistenza, nelle direzioni X e Y, da confrontare con il valore di {|txt=gamma|rtf=\g|}{|txt=Rd|pedice=1|}.", 2, 2)

            If Ck_ImmGerar_intr.Checked Then
                If RD1_34_Imm3DI_quante(19) > 0 Or RD1_34_Imm3DI_quante(20) > 0 Or RD1_34_Imm3DI_quante(21) > 0 Then
                    If RD1_34_Imm3DI_quante(19) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(19, "Gerarchie delle resistenze dei momenti ai Nodi Travi-Pilastri - Sisma X", "gerarchia sisma X", 0)
                    End If
                    If RD1_34_Imm3DI_quante(20) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(20, "Gerarchie delle resistenze dei momenti ai Nodi Travi-Pilastri - Sisma Y", "gerarchia sisma Y", 0)
                    End If
                    If RD1_34_Imm3DI_quante(21) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(21, "Gerarchie delle resistenze dei momenti ai Nodi Travi-Pilastri - Sisma X e Y", "gerarchia sisma", 0)
                    End If
                End If
            End If
        End If

        ' RISULTATI
        If Ck_Risultati_intr.Checked Then

            ' Every results subsection is nested under Ck_Risultati_intr. Unticking it drops the
            ' deformed shapes, steel, timber, masonry and soil-pressure parts together.
            RL1.RL5_ins_titolo2("RISULTATI", 2, -1, -1, 1)

            ' DEFORMATE DELLA STRUTTURA
            If Ck_defo_intr.Checked Then
                ' Deformed shapes have their own counter, RD1_34_ImmDefo_numImm, and an inserter
                ' that takes no arguments, instead of the RD1_34_Imm3DI_quante indices.
                If RD1_34_ImmDefo_numImm > 0 Then
                    RL1.RL5_ins_titolo3("DEFORMATE DELLA STRUTTURA", 2, -1, -1, 1)
                    RD1_50_ImmDefo_inserisciInRel()
                End If
            End If

            ' UTILIZZO PERCENTUALE DELLE ASTE IN ACCIAIO
            If Ck_AccPercent_intr.Checked Then
                ' Steel utilisation pairs indices 24 and 25, while timber further down pairs 22
                ' and 23, so the index order does not follow the section order.
                If RD1_34_Imm3DI_quante(24) > 0 Or RD1_34_Imm3DI_quante(25) > 0 Then
                    RL1.RL5_ins_titolo3("UTILIZZO PERCENTUALE DELLE ASTE IN ACCIAIO", 2, -1, -1, 1)
                    RL1.RL5_ins_testo("La percentuale di utilizzo di un'asta in acciaio \'E8 definita come il rapporto tra tensione ideale (calcolata con la formula 4.2.5 del {|txt=D.M. 17 gennaio 2018|corsivo=1|} e la tensione resistente.", 1, 2)

                    If RD1_34_Imm3DI_quante(24) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(24, "", "Percentuale utilizzo acciaio assonometria.", 0)
                    End If
                    If RD1_34_Imm3DI_quante(25) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(25, "", "Percentuale utilizzo acciaio.", 0)
                    End If
                End If
            End If

            ' TENSIONI NELLE ASTE IN ACCIAIO
            If Ck_AccTensioni_intr.Checked Then
                If RD1_34_Imm3DI_quante(26) > 0 Or RD1_34_Imm3DI_quante(27) > 0 Or RD1_34_Imm3DI_quante(28) > 0 Or RD1_34_Imm3DI_quante(29) > 0 Then
                    RL1.RL5_ins_titolo3("TENSIONI NELLE ASTE IN ACCIAIO", 2, -1, -1, 1)
                    ' The explanatory sentences for ideal and stability stress are written only
                    ' together with pictures 26 and 27. Pictures 28 and 29 are inserted without
                    ' any text.
                    If RD1_34_Imm3DI_quante(26) > 0 Then
                        RL1.RL5_ins_testo("La tensione ideale \'E8 calcolata con la formula 4.2.5 del {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)
                        RD1_50_Imm3D_inserisciInRel(26, "", "Tensione ideale acciaio assonometria.", 0)
                    End If
                    If RD1_34_Imm3DI_quante(27) > 0 Then
                        RL1.RL5_ins_testo("La tensione di stabilit\'E0 \'E8 calcolata con la procedura del paragrafo C4.2.4.1.3.3.1 della Circolare esplicativa del {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)
                        RD1_50_Imm3D_inserisciInRel(27, "", "Tensione stabilità acciaio assonometria.", 0)
                    End If
                    If RD1_34_Imm3DI_quante(28) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(28, "", "Tensione ortogonale acciaio assonometria.", 0)
                    End If
                    If RD1_34_Imm3DI_quante(29) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(29, "", "Tensione tangenziale massima acciaio assonometria.", 0)
                    End If
                End If
            End If

            ' UTILIZZO PERCENTUALE DELLE ASTE IN LEGNO
            If Ck_LegnoPercent_intr.Checked Then
                If RD1_34_Imm3DI_quante(22) > 0 Or RD1_34_Imm3DI_quante(23) > 0 Then
                    RL1.RL5_ins_titolo3("UTILIZZO PERCENTUALE DELLE ASTE IN LEGNO", 2, -1, -1, 1)
                    RL1.RL5_ins_testo("La percentuale di utilizzo di un'asta in legno \'E8 definita come il peggior rapporto tra quelli definiti ai paragrafi 4.4.8.1.6 e successivi del {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)

                    If RD1_34_Imm3DI_quante(22) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(22, "", "Percentuale utilizzo legno assonometria.", 0)
                    End If
                    If RD1_34_Imm3DI_quante(23) > 0 Then
                        RD1_50_Imm3D_inserisciInRel(23, "", "Percentuale utilizzo legno.", 0)
                    End If
                End If
            End If

            ' VERIFICA DELLE MURATURE
            If Ck_MurVerifica_intr.Checked Then
                ' Masonry and soil pressure differ from the other result groups. The heading is
                ' written as soon as the check box is ticked, and the picture at index 30 or 35 is
                ' added only when its count is above 0, so the heading can stand alone.
                RL1.RL5_ins_titolo3("VERIFICA DELLE MURATURE", 2, -1, -1, 1)
                If RD1_34_Imm3DI_quante(30) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(30, "", "Verifica muratura assonometria.", 0)
                End If
            End If

            ' PRESSIONI SUL TERRENO
            If Ck_pressioni_intr.Checked Then
                RL1.RL5_ins_titolo3("PRESSIONI SUL TERRENO", 2, -1, -1, 1)
                If RD1_34_Imm3DI_quante(35) > 0 Then
                    RD1_50_Imm3D_inserisciInRel(35, "", "Pressioni sul terreno.", 0)
                End If
            End If

        End If

        ' The software section is unconditional. RD1_34_chiaveHardware is concatenated into the
        ' sentence as stored.
        RL1.RL5_ins_titolo2("INFORMAZIONI SUL SOFTWARE", 2, -1, -1, 1)
        RL1.RL5_ins_testo("Il progetto descritto con la presente relazione \'E8 stato eseguito con l'ausilio del software DOLMEN, versione 18 - codice chiave hardware: " + RD1_34_chiaveHardware + ".", 2, 2)

        ' scrittura dell'eventuale parte relativa agli allegati
        ' Allegati
        RD1_00_Allegati.RD1_10_All_leggiSelezione(1)

        ' The selection loaded just above by RD1_10_All_leggiSelezione is scanned first, only to
        ' find whether any column-0 flag equals 1, and the loop stops at the first one. With
        ' RD1_34_Imm3DO_numImm = 0, nothing is scanned, ba stays 0 and no annex heading appears.
        For i As Integer = 0 To RD1_34_Imm3DO_numImm - 1
            If RD1_34_Imm3DO_selez(0, i) = 1 Then
                ba = 1
                Exit For
            End If
        Next

        If ba = 1 Then
            RL1.RL5_ins_titolo2("ALLEGATI", 2, -1, -1, 1)
            ' A second pass over the same range writes each selected entry in index order. The
            ' order is: bold description, view text, the optional lists of load cases and
            ' conditions, a paragraph break, then the picture.
            For i As Integer = 0 To RD1_34_Imm3DO_numImm - 1
                If RD1_34_Imm3DO_selez(0, i) = 1 Then
                    RL1.RL5_ins_testo("{|txt=" & RD1_34_Imm3DO_descr(i) & "|bold=1|}", 2, 2)
                    RL1.RL5_ins_testo(RD1_34_Imm3DO_vista(i), 1, 2)
                    If RD1_34_Imm3DO_numCasi(i) > 0 Then
                        ' Each case name goes out in its own call with a trailing space, and the
                        ' line break comes after the loop. For two cases A and B, the line reads
                        ' the label, then "A ", then "B ". The block is skipped when
                        ' RD1_34_Imm3DO_numCasi(i) is 0.
                        RL1.RL5_ins_testo("Elenco dei casi di carico selezionati: ", 0, 0)
                        For k As Integer = 0 To RD1_34_Imm3DO_numCasi(i) - 1
                            RL1.RL5_ins_testo(RD1_34_Imm3DO_nomeCasi(i, k) & " ", 0, 2)
                        Next
                        RL1.RL5_ins_cambiolinea(1)
                    End If
                    ' Conditions follow the same pattern, driven by RD1_34_Imm3DO_numCond(i) and
                    ' RD1_34_Imm3DO_nomeCond.
                    If RD1_34_Imm3DO_numCond(i) > 0 Then
                        RL1.RL5_ins_testo("Elenco delle condizioni selezionate: ", 0, 0)
                        For k As Integer = 0 To RD1_34_Imm3DO_numCond(i) - 1
                            RL1.RL5_ins_testo(RD1_34_Imm3DO_nomeCond(i, k) & " ", 0, 2)
                        Next
                        RL1.RL5_ins_cambiolinea(1)
                    End If
                    RL1.RL5_ins_cambioparagrafo(1)
                    ' The name in RD1_34_Imm3DO(i) is lowered with LCase and appended to
                    ' RD1_34_PathSup without a separator. No File.Exists test is made here, unlike
                    ' for the location, stratigraphy and test pictures.
                    RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & _
                                                 LCase(RD1_34_Imm3DO(i)), 150, -1, 1, 2)
                End If
            Next
        End If

        ' Reached on every path that got past the opening, because the only Exit Sub statements
        ' follow a failed opening. Runs with every section switched off still end here.
        RL1.RL5_chiusura_file()

    End Sub


End Class
