' Builds the calculation printouts report for the current job. It configures the report writer
' RL1, opens the output with or without a footer title, then writes a cover box, front page, main
' title and index. After that it adds one section for each ticked checkbox and closes the file.
' Each section inserts either one fixed text or RTF file from the working directory, or a list of
' per-element files filtered by parallel name and selection arrays. The element lists are filled
' elsewhere. The three grouped sections (beams with joists, columns, plates/walls) all rely on the
' shared RD1_34_Bloc_* arrays, which RD1_10_Bloc_gestione_blocchi rewrites each time it is called,
' so each section must regroup before it reads them.
Imports System.IO
Imports p_leggi3D.leg
Imports p_gest
Imports p_gest.gest


Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form


    '******************************************************************
    Public Sub RD1_10_Scrivi_rel_tabulati(ByRef ritorno As Integer)
        '******************************************************************
        ' Genera relazione di calcolo
        '******************************************************************
        Dim i As Integer
        ' Set to 1 as soon as any attachment image is selected for this report; it decides whether
        ' the ALLEGATI section and its heading are written at all.
        Dim selez_tavole As Integer = 0
        Dim numtavola As Integer
        Dim stmp As String = ""
        Dim testoNote As String = ""
        ' Bold inline-markup line written after each inserted printout as a visual separator; the
        ' same string is reused by every section below.
        Dim titoloN As String = "{|txt=*------------------------*|bold=1|}"
        ' Passed as the title only in the footer branch of the opening call; the branch without a
        ' footer passes an empty string instead.
        Dim titoloT As String = "TABULATI DI CALCOLO                                                                         "

        ' Starts at 1. After each opening call only the value 0 is treated as failure and stops
        ' the routine. Later insertion calls also receive ritorno but nothing checks it, so on
        ' exit it holds whatever the last call left.
        ritorno = 1

        ' crea file relazione
        RL1.RL5_impostazioni_iniziali( _
                            7, _
                            RD1_31_intest_testo, _
                            RD1_31_font, _
                            -1, _
                            -1, _
                            -1, _
                            -1, _
                            RD1_31_font, _
                            -1, _
                            -1, _
                            -1, _
                            -1, _
                            RD1_31_font, _
                            -1, _
                            -1, _
                            -1, _
                            -1, _
                            RD1_31_font, _
                            -1, _
                            -1, _
                            "default", _
                            -1, _
                            -1, _
                            RD1_31_piede_testo, _
                            "default", _
                            -1, _
                            -1, _
                            1)


        ' apre file relazione
        If RD1_31_piede_punt = 1 Then   'verifica inserimento piede
            ' Footer branch: the opening call gets mode 2 and titoloT. Both branches use Logo.bmp
            ' from RD1_34_PathSup and the same picture box image.
            RL1.RL5_apertura_file(ritorno, 2, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", titoloT, RD1_00_immagini.pb03_c)
            If ritorno = 0 Then
                ' Leaves before any content is written and without calling RL5_chiusura_file;
                ' because ritorno is ByRef, the caller also sees 0.
                Exit Sub
            End If
        Else
            ' No-footer branch: mode 1 and an empty title string; otherwise identical to the
            ' footer branch.
            RL1.RL5_apertura_file(ritorno, 1, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
            If ritorno = 0 Then
                Exit Sub
            End If
        End If


        ' disegno scatola con testo
        RL1.RL5_ins_casella_di_testo("TABULATI DI CALCOLO", _
                                        "In conformit\'E0 al paragrafo 10.2 del D.M. 17.01.2018 e relativa CIRCOLARE N. 617/09", _
                                        175, 30, 70, 1)

        ' titolo e frontespizio
        RD1_02_Module1.RD1_10_rel_frontespizio(2)
        ' The front page comes first, then the level-1 title, so both come before the counters are
        ' enabled below.
        RL1.RL5_ins_titolo1("TABULATI DI CALCOLO", 3, 0, 1)

        ' se richiesto avvia contatori tavole 
        If RL1.RL2_titoliNum = 1 Then
            ' Counters are switched on only when RL1 is set for numbered titles, and only after
            ' the front page and main title have been written.
            RL1.RL2_avviaContatori = 1
        End If



        ' INDICE --------------------------
        ' scrive indice tavole
        RD1_10_scriviIndiceTabulati()

        ' 1. DATI STRUTTURA -------------------------------------------------------------------------------------------------------------
        If Ck_DatiStr_tab.Checked Then

            ' titolo elemento
            RL1.RL5_ins_titolo2("DATI DELLA STRUTTURA", 2, -1, -1, 1)

            ' The structure data comes from one fixed file, STRUTTUR.TXT, in the working
            ' directory, not from a selection list. Like the other single summary files, it is
            ' read with the default encoding and a fifth argument of 1, where per-element files
            ' pass 0.
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative al modello strutturale realizzato con DOLMEN (coordinate dei nodi, propriet\'E0 delle aste, materiali, vincoli, carichi).", 2, 2)
            ' inserimento dati struttura restituito da Dolmen
            RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav & "\STRUTTUR.TXT", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
            ' A line break after the inserted file keeps the next section heading from running
            ' into the table.
            RL1.RL5_ins_cambiolinea(1)
        End If


        ' 2. SPOSTAMENTI NODALI -------------------------------------------------------------------------------------------------------
        If Ck_Spost_tab.Checked Then
            ' RD1_34_Tab_FilePresenti slots 1 to 4 gate the displacement, reaction, beam-force and
            ' shell-force sections. If a slot is not 1, the whole section is skipped, title
            ' included, even when its box is ticked.
            If RD1_34_Tab_FilePresenti(1) = 1 Then
                ' titolo elemento
                RL1.RL5_ins_titolo2("SPOSTAMENTI NODALI", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative ai sestetti di spostamenti ai nodi del modello strutturale realizzato con DOLMEN per ogni condizione e caso di carico creati.", 2, 2)

                ' lettura tabulati
                For i = 0 To 199
                    ' The name array is read as a contiguous list: the first Nothing ends the
                    ' scan, and at most 200 slots are checked. For example, with names in slots
                    ' 0–4 and slot 5 empty, the loop runs six times and inserts at most five
                    ' files.
                    If RD1_34_Tab_nomSpost(i) Is Nothing Then Exit For
                    ' The selection array runs parallel to the name array, so slot i of both
                    ' describes the same file; only the value 1 includes it.
                    If RD1_34_Tab_SelSpost(i) = 1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomSpost(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                        RL1.RL5_ins_cambiolinea(1)
                        ' Each selected file is followed by a line break and the separator, so
                        ' consecutive printouts stay visibly apart.
                        RL1.RL5_ins_testo(titoloN, 2, 1)
                    End If
                Next

            End If
        End If

        ' 3. REAZIONI VINCOLARI -------------------------------------------------------------------------------------------------------
        If Ck_reazioni_tab.Checked Then
            ' Same pattern as the displacements, using slot 2 of the presence flags and the
            ' reaction name and selection arrays.
            If RD1_34_Tab_FilePresenti(2) = 1 Then
                ' titolo elemento
                RL1.RL5_ins_titolo2("REAZIONI VINCOLARI", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative ai sestetti di reazioni vincolari del modello strutturale realizzato con DOLMEN per ogni condizione e caso di carico creati.", 2, 2)

                ' lettura tabulati
                For i = 0 To 199
                    ' An empty slot ends the list just as for the displacements.
                    If RD1_34_Tab_nomReazVinc(i) Is Nothing Then Exit For
                    If RD1_34_Tab_SelReaz(i) = 1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomReazVinc(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                        RL1.RL5_ins_cambiolinea(1)
                        RL1.RL5_ins_testo(titoloN, 2, 1)
                    End If
                Next

            End If
        End If

        ' 4. SOLLECITAZIONI ASTE --------------------------------------------------------------------------------------------------------
        If Ck_sol_aste_tab.Checked Then
            ' Slot 3 of the presence flags gates the beam internal-force printouts.
            If RD1_34_Tab_FilePresenti(3) = 1 Then
                ' titolo elemento
                RL1.RL5_ins_titolo2("SOLLECITAZIONI ASTE", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative ai sestetti di sollecitazioni sulle aste per ogni condizione e caso di carico creati.", 2, 2)

                ' lettura tabulati
                For i = 0 To 199
                    ' The first Nothing stops the scan, as in the sections above.
                    If RD1_34_Tab_nomSollAst(i) Is Nothing Then Exit For
                    If RD1_34_Tab_SelSolAs(i) = 1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomSollAst(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                        RL1.RL5_ins_cambiolinea(1)
                        RL1.RL5_ins_testo(titoloN, 2, 1)
                    End If
                Next

            End If
        End If

        ' 5. SOLLECITAZIONI GUSCI -------------------------------------------------------------------------------------------------------
        If Ck_sol_gusci_tab.Checked Then
            ' Slot 4 of the presence flags gates the shell internal-force printouts.
            If RD1_34_Tab_FilePresenti(4) = 1 Then

                ' titolo elemento
                RL1.RL5_ins_titolo2("SOLLECITAZIONI GUSCI", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alle sollecitazioni agenti sui gusci per ogni condizione e caso di carico creati.", 2, 2)

                ' lettura tabulati
                For i = 0 To 199
                    ' The first Nothing stops the scan, as in the sections above.
                    If RD1_34_Tab_nomSollGus(i) Is Nothing Then Exit For
                    If RD1_34_Tab_SelSolGus(i) = 1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomSollGus(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                        RL1.RL5_ins_cambiolinea(1)
                        RL1.RL5_ins_testo(titoloN, 2, 1)
                    End If
                Next

            End If
        End If


        ' j indexes block rows in the beam, joist and plate sections; k does the same for columns
        ' and later indexes load cases and conditions in the attachments.
        Dim k As Integer, j As Integer
        ' 6. VERIFICA TRAVI C.A. ------------------------------------------------------------------------------------------------------
        If Ck_verTravi_tab.Checked And RD1_34_TrLette > 0 Then

            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA TRAVI IN CEMENTO ARMATO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati che seguono contengono i risultati delle verifiche relative alle travi in cemento armato. Se non diversamente specificato per la singola trave, le caratteristiche e i requisiti di riferimento sono quelli riportati all'inizio di questo capitolo.", 2, 2)

            ' riordina travi per blocchi e leggi informazioni
            RD1_10_RiordinaConCriteri(RD1_34_Tab_pathTravi, RD1_34_Tab_TraviOrd)
            ' Grouping works on the reordered path array, and the insertion loop below indexes the
            ' same array. It uses RD1_34_TrLette as the element count, so RD1_34_Tab_SelTravi and
            ' the Bloc arrays are read at those same positions i.
            RD1_10_Bloc_gestione_blocchi(RD1_34_TrLette, RD1_34_Tab_pathTraviRiordinati, RD1_34_Tab_SelTravi, ritorno)

            ' Writes one general-information table per block, numbered from 1. An element whose
            ' pointer is p is later labelled "Tipologia p+1", so pointer 0 matches the table
            ' headed "Tipologia trave 1".
            For i = 0 To RD1_34_Bloc_nroblocchi - 1
                ' inserimento tabella informazioni
                RL1.RL5_ins_testo("{|txt=Informazioni generali - Tipologia trave " & CStr(i + 1) & "|bold=1|}", 2, 2)


                For j = 0 To RD1_34_Bloc_nrorighe(i) - 1
                    ' Each stored text row of block i is inserted as one table row; a block with
                    ' zero rows produces just its heading and the line break.
                    RL1.RL5_ins_tabella(RD1_34_Bloc_testo(i, j), 1, 0, -1)
                Next

                ' cambio linea
                RL1.RL5_ins_cambiolinea(1)

            Next

            ' riga doppio a capo
            RL1.RL5_ins_testo(titoloN, 3, 1)

            ' inserimento informazioni
            For i = 0 To RD1_34_TrLette - 1

                ' scrive informazioni travi
                If RD1_34_Tab_SelTravi(i) = 1 Then

                    ' A pointer of -1 means the element belongs to no block, so the whole file is
                    ' inserted with -1 limits. Otherwise a sentence names its block, and the call
                    ' passes RD1_34_Bloc_inizio(i) and RD1_34_Bloc_fine(i) instead of -1, together
                    ' with -1 as the fifth argument.
                    If RD1_34_Bloc_puntatori(i) = -1 Then
                        ' Beam, joist, column, geotechnical and footing files are read as UTF-8,
                        ' whereas most other printouts use the system default encoding.
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_pathTraviRiordinati(i), ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                    Else
                        RL1.RL5_ins_testo("L'elemento che segue fa riferimento alla Tipologia " & CStr(RD1_34_Bloc_puntatori(i) + 1) & ".", 2, 2)

                        RL1.RL5_ins_fileTxt(RD1_34_Tab_pathTraviRiordinati(i), ritorno, 0, System.Text.Encoding.UTF8, -1, RD1_34_Bloc_inizio(i), RD1_34_Bloc_fine(i), -1)
                    End If

                    ' cambio linea
                    RL1.RL5_ins_cambiolinea(1)

                    ' inserimento immagine collegata (ove presente)
                    For a = 0 To 299
                        ' Matches an image by checking, case-insensitively, whether the element's
                        ' path contains the image's text-file name. Empty image slots are skipped
                        ' rather than ending the scan, all 300 slots may be checked, and only the
                        ' first match is inserted.
                        If RD1_34_ImmTracon_nomeTxt(a) IsNot Nothing AndAlso InStr(UCase(RD1_34_Tab_pathTraviRiordinati(i)), UCase(RD1_34_ImmTracon_nomeTxt(a))) > 0 Then
                            RD1_50_ImmTracon_inserisciInRel(a)
                            Exit For
                        End If
                    Next

                    ' The separator here uses 3 as its second argument, where the list sections
                    ' above use 2.
                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If
            Next


        End If

        ' 7. VERIFICA TRAVETTI C.A. --------------------------------------------------------------------------------------------------------
        If Ck_verTravi_tab.Checked And RD1_34_TravettiLetti > 0 Then

            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA TRAVETTI IN CEMENTO ARMATO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati che seguono contengono i risultati delle verifiche relative ai travetti in cemento armato. Se non diversamente specificato per il singolo travetto, le caratteristiche e i requisiti di riferimento sono quelli riportati all'inizio di questo capitolo.", 2, 2)

            ' blocchi
            RD1_10_blocchi_reset()
            ' The Bloc arrays are shared by every grouped section. They are reset and regrouped
            ' from the joist paths here, so the pointers and limits used below describe joists,
            ' not the beams from the section above.
            RD1_10_Bloc_gestione_blocchi(RD1_34_TravettiLetti, RD1_34_TravettiRelPath, RD1_34_Tab_SelTravetti, ritorno)

            ' One information table per joist block, numbered from 1 to match the "Tipologia"
            ' labels written per element.
            For i = 0 To RD1_34_Bloc_nroblocchi - 1
                ' inserimento tabella con informazioni principali
                RL1.RL5_ins_testo("{|txt=Informazioni generali - Tipologia travetto " & CStr(i + 1) & "|bold=1|}", 2, 2)

                ' blocco con lettura informazioni generali travetti
                For j = 0 To RD1_34_Bloc_nrorighe(i) - 1
                    RL1.RL5_ins_tabella(RD1_34_Bloc_testo(i, j), 1, 0, -1)
                Next

                ' cambio linea
                RL1.RL5_ins_cambiolinea(1)

            Next

            ' riga doppio a capo
            RL1.RL5_ins_testo(titoloN, 3, 1)


            ' The joist loop is bounded by RD1_34_TravettiLetti rather than by an empty slot, so
            ' every read joist is checked against its selection flag.
            For i = 0 To RD1_34_TravettiLetti - 1

                ' scrive informazioni travetti
                If RD1_34_Tab_SelTravetti(i) = 1 Then

                    ' Same rule as for beams: -1 inserts the whole file, while any other pointer
                    ' names block pointer+1 and passes that element's start and end values.
                    If RD1_34_Bloc_puntatori(i) = -1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_TravettiRelPath(i), ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                    Else
                        RL1.RL5_ins_testo("L'elemento che segue fa riferimento alla Tipologia " & CStr(RD1_34_Bloc_puntatori(i) + 1) & ".", 2, 2)

                        RL1.RL5_ins_fileTxt(RD1_34_TravettiRelPath(i), ritorno, 0, System.Text.Encoding.UTF8, -1, RD1_34_Bloc_inizio(i), RD1_34_Bloc_fine(i), -1)
                    End If

                    ' cambio linea
                    RL1.RL5_ins_cambiolinea(1)

                    ' inserimento immagine collegata (ove presente)
                    For a = 0 To 299
                        ' Joist images are matched by substring on the joist path, in the same way
                        ' as for beams.
                        If RD1_34_ImmTracon_nomeTxt(a) IsNot Nothing AndAlso InStr(UCase(RD1_34_TravettiRelPath(i)), UCase(RD1_34_ImmTracon_nomeTxt(a))) > 0 Then
                            RD1_50_ImmTracon_inserisciInRel(a)
                            Exit For
                        End If
                    Next

                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If

            Next

        End If

        ' 8. VERIFICA PILASTRI C.A. ----------------------------------------------------------------------------------------------------------
        If Ck_verPil_tab.Checked AndAlso RD1_34_PlLetti > 0 Then

            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA PILASTRI IN CEMENTO ARMATO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati che seguono contengono i risultati delle verifiche relative ai pilastri in cemento armato. Se non diversamente specificato per il singolo pilastro, le caratteristiche e i requisiti di riferimento sono quelli riportati all'inizio di questo capitolo.", 2, 2)

            ' riordina pilastri per blocchi e leggi informazioni
            RD1_10_Bloc_gestione_blocchi(RD1_34_PlLetti, RD1_34_Tab_pathPilas, RD1_34_Tab_SelPil, ritorno)

            ' Columns are grouped straight from RD1_34_Tab_pathPilas with no reordering or reset,
            ' so the Bloc arrays now follow the original column order.
            For i = 0 To RD1_34_Bloc_nroblocchi - 1
                ' inserimento tabella informazioni
                RL1.RL5_ins_testo("{|txt=Informazioni generali - Tipologia pilastro " & CStr(i + 1) & "|bold=1|}", 2, 2)


                For k = 0 To RD1_34_Bloc_nrorighe(i) - 1
                    ' Unlike the beam and joist rows, each column row passes through
                    ' RL5_sostituzioni_caratteri_stringa_ before it is inserted as a table row.
                    RL1.RL5_ins_tabella(RL1.RL5_sostituzioni_caratteri_stringa_(RD1_34_Bloc_testo(i, k)), 1, 0, -1)
                Next

                ' cambio linea
                RL1.RL5_ins_cambiolinea(1)

            Next

            ' riga doppio a capo
            RL1.RL5_ins_testo(titoloN, 3, 1)

            ' Uses the same index i for the path, the selection flag and the Bloc arrays, all
            ' filled by the grouping call above.
            For i = 0 To RD1_34_PlLetti - 1

                ' scrive informazioni pilastri
                If RD1_34_Tab_SelPil(i) = 1 Then


                    ' Columns follow the same whole-file or block-range rule as beams, but have no
                    ' linked-image lookup.
                    If RD1_34_Bloc_puntatori(i) = -1 Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_pathPilas(i), ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                    Else
                        RL1.RL5_ins_testo("L'elemento che segue fa riferimento alla Tipologia " & CStr(RD1_34_Bloc_puntatori(i) + 1) & ".", 2, 2)

                        RL1.RL5_ins_fileTxt(RD1_34_Tab_pathPilas(i), ritorno, 0, System.Text.Encoding.UTF8, -1, RD1_34_Bloc_inizio(i), RD1_34_Bloc_fine(i), -1)
                    End If

                    ' cambio linea
                    RL1.RL5_ins_cambiolinea(1)

                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If

            Next

        End If

        ' 9. GERARCHIA RESISTENZE --------------------------------------------------------------------------------------------------------
        If Ck_gerarchia_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("GERARCHIA DELLE RESISTENZE", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alla verifica della gerarchia delle resistenze per sisma in direzione X e in direzione Y.", 2, 2)
            ' A single fixed file from the working directory; its last argument is 16, as for the
            ' plate/wall printouts, where most calls pass -1.
            RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav & "\Ger_Res.txt", ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, 16)
            RL1.RL5_ins_cambiolinea(1)
        End If


        ' 10. PIASTRE E SETTI ------------------------------------------------------------------------------------------------------------
        If Ck_VerPiastre_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA PIASTRE E SETTI", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati che seguono contengono i risultati delle verifiche relative alle piastre e ai setti in cemento armato in termini di quantitativo di armatura e limiti di fessurazione. Se non diversamente specificato per il singolo elemento, le caratteristiche e i requisiti di riferimento sono quelli riportati all'inizio di questo capitolo.", 2, 2)

            ' riordina piastre per blocchi e leggi informazioni
            RD1_10_Bloc_gestione_blocchi(2 * RD1_34_PsLetti, RD1_34_Tab_nomPiaSet, RD1_34_Tab_SelPiaSet, ritorno)

            ' The grouping call just before this used 2 * RD1_34_PsLetti entries, so the name and
            ' selection arrays hold two slots per read plate or wall. For example, with 3 read,
            ' slots 0 to 5 are grouped and checked.
            For i = 0 To RD1_34_Bloc_nroblocchi - 1
                ' inserimento tabella informazioni
                RL1.RL5_ins_testo("{|txt=Informazioni generali - Tipologia piastra/setto " & CStr(i + 1) & "|bold=1|}", 2, 2)

                For j = 0 To RD1_34_Bloc_nrorighe(i) - 1
                    ' Block rows pass through the same character substitution as the column rows
                    ' before insertion.
                    RL1.RL5_ins_tabella(RL1.RL5_sostituzioni_caratteri_stringa_(RD1_34_Bloc_testo(i, j)), 1, 0, -1)
                Next

                ' cambio linea
                RL1.RL5_ins_cambiolinea(1)

            Next

            ' riga doppio a capo
            RL1.RL5_ins_testo(titoloN, 3, 1)


            ' The upper bound matches the count given to the grouping call, so every Bloc pointer
            ' read here was set by that call.
            For i = 0 To 2 * RD1_34_PsLetti - 1

                ' scrive informazioni piastre e setti
                If RD1_34_Tab_SelPiaSet(i) = 1 Then


                    If RD1_34_Bloc_puntatori(i) = -1 Then
                        ' Plate and wall files use the default encoding and a last argument of 16,
                        ' unlike the UTF-8 grouped sections above.
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomPiaSet(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, 16)
                    Else
                        RL1.RL5_ins_testo("L'elemento che segue fa riferimento alla Tipologia " & CStr(RD1_34_Bloc_puntatori(i) + 1) & ".", 2, 2)

                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomPiaSet(i), ritorno, 0, System.Text.Encoding.Default, -1, RD1_34_Bloc_inizio(i), RD1_34_Bloc_fine(i), 16)
                    End If


                    ' cambio linea
                    RL1.RL5_ins_cambiolinea(1)
                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If

            Next

        End If

        ' 11. VERIFICA ASTE IN ACCIAIO -------------------------------------------------------------------------------------------------------
        If Ck_VerAsteAcc_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA ASTE IN ACCIAIO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alla verifica delle aste in acciaio.", 2, 2)
            ' Steel-member checks come from one fixed file, Verifacc.txt, inserted with the same
            ' arguments as the structure data.
            RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav & "\Verifacc.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
            RL1.RL5_ins_cambiolinea(1)
        End If


        ' 12. VERIFICA NODI IN ACCIAIO -------------------------------------------------------------------------------------------------------
        If Ck_VerNodAcc_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA NODI IN ACCIAIO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alla verifica dei nodi in acciaio.", 2, 2)

            ' lettura tabulati
            For i = 0 To 99
                ' Up to 100 steel-joint entries are checked, stopping at the first empty slot.
                If RD1_34_Tab_nomNdAcc(i) Is Nothing Then Exit For
                If RD1_34_Tab_SelNdAcc(i) = 1 Then
                    ' The file type comes from the last three characters, compared exactly. Only
                    ' names ending in lowercase "txt" or "rtf" are inserted; any other selected
                    ' name adds nothing.
                    If Strings.Right(RD1_34_Tab_nomNdAcc(i), 3) = "txt" Then
                        RL1.RL5_ins_fileTxt(RD1_34_Tab_nomNdAcc(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                        RL1.RL5_ins_cambiolinea(1)
                        RL1.RL5_ins_testo(titoloN, 3, 1)
                    End If
                    If Strings.Right(RD1_34_Tab_nomNdAcc(i), 3) = "rtf" Then
                        ' RTF printouts are inserted through the RTF routine rather than the
                        ' text-table one, followed by the same break and separator.
                        RL1.RL5_ins_fileRtf(RD1_34_Tab_nomNdAcc(i), ritorno)
                        RL1.RL5_ins_cambiolinea(1)
                        RL1.RL5_ins_testo(titoloN, 3, 1)
                    End If

                End If
            Next
            ' A final line break closes the steel-joint section whether or not any file was
            ' inserted.
            RL1.RL5_ins_cambiolinea(1)
        End If

        ' 13. VERIFICA SEZIONE -------------------------------------------------------------------------------------------------------------------------------
        If Ck_VerSez_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA SEZIONE", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati seguenti contengono informazioni dettagliate relative alla verifica delle sezioni indicate.", 1, 2)

            ' lettura tabulati
            For i = 0 To 99
                ' Section checks stop at the first empty name, for at most 100 slots, each gated
                ' by its own selection flag.
                If RD1_34_Tab_nomVSez(i) Is Nothing Then Exit For
                If RD1_34_Tab_SelVerSez(i) = 1 Then
                    RL1.RL5_ins_fileTxt(RD1_34_Tab_nomVSez(i), ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)
                    RL1.RL5_ins_cambiolinea(1)
                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If
            Next


        End If


        ' 14. VERIFICA MURATURE -------------------------------------------------------------------------------------------------------------------------------
        If Ck_VerMur_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA MURATURE", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alla verifica delle murature.", 0, 2)
            ' An empty table row is inserted right after the introductory text, before any masonry
            ' file.
            RL1.RL5_ins_tabella("", 1, 0, -1)


            ' Selection slot 0 covers the masonry report. The RTF version is preferred; the TXT
            ' version is used only when no RTF exists, so at most one of them is inserted.
            If RD1_34_Tab_SelMurat(0) = 1 Then
                If File.Exists(gest.Gestionale.ge2_dir.dirlav & "\VERMURATURE.RTF") Then
                    RL1.RL5_ins_fileRtf(gest.Gestionale.ge2_dir.dirlav & "\VERMURATURE.RTF", ritorno)
                ElseIf File.Exists(gest.Gestionale.ge2_dir.dirlav & "\VERMURATURE.TXT") Then
                    RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav & "\VERMURATURE.TXT", ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                End If
            End If


            ' Selection slot 1 covers the GFRP report. Only an RTF file is looked for, and a line
            ' break is added first so it does not join the masonry report.
            If RD1_34_Tab_SelMurat(1) = 1 Then
                If File.Exists(gest.Gestionale.ge2_dir.dirlav & "\GFRP-report.rtf") Then
                    RL1.RL5_ins_cambiolinea(1)
                    RL1.RL5_ins_fileRtf(gest.Gestionale.ge2_dir.dirlav & "\GFRP-report.rtf", ritorno)
                End If
            End If

            ' A closing line break is written even when neither masonry file exists.
            RL1.RL5_ins_cambiolinea(1)
        End If


        ' 15. VERIFICA ASTE IN LEGNO -------------------------------------------------------------------------------------------------------------------------
        If Ck_VerAsteLeg_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA ASTE IN LEGNO", 2, -1, -1, 1)
            RL1.RL5_ins_testo("Le tabelle seguenti contengono informazioni dettagliate relative alla verifica delle aste in legno.", 2, 2)
            ' Timber-member checks come from the single fixed file VerAstLegno.txt, read like the
            ' other single summary files.
            RL1.RL5_ins_fileTxt(gest.Gestionale.ge2_dir.dirlav & "\VerAstLegno.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
            RL1.RL5_ins_cambiolinea(1)
        End If


        ' 16. VERIFICA CAPACITA PORTANTE E CEDIMENTI ---------------------------------------------------------------------------------------------------------
        If Ck_VerGeot_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA CAPACIT\'C0 PORTANTE E CEDIMENTI", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati seguenti contengono informazioni dettagliate relative alla verifica di capacit\'E0 portante e cedimenti.", 1, 2)

            ' lettura tabulati
            For i = 0 To 199
                ' Geotechnical files are listed up to 200 slots, stopping at the first empty one,
                ' and read as UTF-8.
                If RD1_34_Tab_nomGeotecnica(i) Is Nothing Then Exit For
                If RD1_34_Tab_SelGeot(i) = 1 Then
                    RL1.RL5_ins_fileTxt(RD1_34_Tab_nomGeotecnica(i), ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                    RL1.RL5_ins_cambiolinea(1)
                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If
            Next

        End If


        ' 17. VERIFICA PLINTI --------------------------------------------------------------------------------------------------------------------------------
        If Ck_VerPlinti_tab.Checked Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("VERIFICA PLINTI", 2, -1, -1, 1)
            RL1.RL5_ins_testo("I tabulati seguenti contengono informazioni dettagliate relative alla verifica dei plinti di fondazione.", 1, 2)

            ' lettura tabulati
            For i = 0 To RD1_34_PliLetti - 1
                ' The loop is bounded by RD1_34_PliLetti, so zero read footings means no
                ' iterations. This test checks whether the whole name array exists, not the single
                ' slot.
                If RD1_34_Tab_nomPlinti Is Nothing Then Exit For
                If RD1_34_Tab_SelPlinti(i) = 1 Then
                    RL1.RL5_ins_fileTxt(RD1_34_Tab_nomPlinti(i), ritorno, 0, System.Text.Encoding.UTF8, 0, -1, -1, -1)
                    RL1.RL5_ins_cambiolinea(1)
                    RL1.RL5_ins_testo(titoloN, 3, 1)
                End If
            Next

        End If

        ' 18. ALLEGATI -------------------------------------------------------------------------------------------------------------------------------
        RD1_00_Allegati.RD1_10_All_leggiSelezione(1)
        ' Row 1 of the attachment selection matches the argument just passed to
        ' RD1_10_All_leggiSelezione. The scan stops at the first selected image because one hit is
        ' enough to open the section.
        For i = 0 To RD1_34_Imm3DO_numImm - 1
            If RD1_34_Imm3DO_selez(1, i) = 1 Then
                selez_tavole = 1
                Exit For
            End If
        Next


        ' The heading and the images are written only when the scan above found at least one
        ' selection.
        If selez_tavole = 1 Then
            ' titolo elemento
            RL1.RL5_ins_titolo2("ALLEGATI", 2, -1, -1, 1)

            For i = 0 To RD1_34_Imm3DO_numImm - 1
                If RD1_34_Imm3DO_selez(1, i) = 1 Then


                    ' Each attachment gets a bold caption from its description, followed by its
                    ' view text.
                    RL1.RL5_ins_testo("{|txt=" & RD1_34_Imm3DO_descr(i) & "|bold=1|}", 2, 2)
                    RL1.RL5_ins_testo(RD1_34_Imm3DO_vista(i), 1, 2)

                    ' condizioni 
                    If RD1_34_Imm3DO_numCasi(i) > 0 Then
                        ' Load-case names are written one after another, each followed by a space,
                        ' then ended with a single line break.
                        RL1.RL5_ins_testo("Elenco dei casi di carico selezionati: ", 0, 0)
                        For k = 0 To RD1_34_Imm3DO_numCasi(i) - 1
                            RL1.RL5_ins_testo(CStr(RD1_34_Imm3DO_nomeCasi(i, k)) & " ", 0, 2)
                        Next
                        RL1.RL5_ins_cambiolinea(1)
                    End If

                    If RD1_34_Imm3DO_numCond(i) > 0 Then
                        ' The selected conditions are listed the same way, and only when there is
                        ' at least one.
                        RL1.RL5_ins_testo("Elenco delle condizioni selezionate: ", 0, 0)
                        For k = 0 To RD1_34_Imm3DO_numCond(i) - 1
                            RL1.RL5_ins_testo(CStr(RD1_34_Imm3DO_nomeCond(i, k)) & " ", 0, 2)
                        Next
                        RL1.RL5_ins_cambiolinea(1)
                    End If

                    RL1.RL5_ins_cambioparagrafo(1)
                    ' The image file name is lowercased and appended to RD1_34_PathSup; the image
                    ' is inserted with 150 as its size argument, after a paragraph break.
                    RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & LCase(RD1_34_Imm3DO(i)), 150, -1, 1, 2)

                End If
            Next

        End If

        ' Closes the report after every section has run. Only the early exits after a failed
        ' opening skip this call.
        RL1.RL5_chiusura_file()

    End Sub


End Class
