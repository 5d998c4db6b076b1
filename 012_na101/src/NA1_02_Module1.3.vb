' Writes the structural verification report for a beam-on-beam joint. Every heading, paragraph and
' table row goes either to an RTF writer (rl1) or to an HTML writer (rx1), through paired If/Else
' calls. One routine runs a fixed sequence: optional input data, geometric checks, bolts, lower
' and upper gusset welds, gussets, the main-beam web (chosen by stiffener count), flange bending,
' and a list of failed checks. Check values are read from shared arrays and helper functions, not
' computed here. The routine formats them, picks which rows to print and sets icons and
' worst-factor labels on the verification form as it goes. The output file is opened first and
' closed last.
Imports na101.frm
Imports na101.VarBan

Partial Module NA1_02_Module1

    ''' <summary>
    ''' dadove selects the report variant: 0 always writes RTF and skips the title and input-data
    ''' sections, while 1 adds them and lets NA1_34_rel_rtf choose the format. It also indexes
    ''' NA1_ver_relazcommentata_ and NA1_ver_relazestesa_, which switch explanatory text and full
    ''' tables on or off. ritorno starts at 1 and is handed to the writer's open call. When that
    ''' call leaves it at 0, the method returns before writing anything or touching the verification
    ''' form.
    ''' </summary>
    Public Sub NA1_50_ver_scriviRis(ByVal dadove As Integer, ByRef ritorno As Integer)
        'ver babve = stampa relazione verifiche

        'ver  0 = elementi distinti
        'ver  1 = relazione elementi distinti
        '---------------------------------------------------------------
        Dim ver_num_ril As Integer
        ' Filled by the two geometric-check calls together with ver_num_ril. Index 0 is used as
        ' the first row and indexes 1 to ver_num_ril - 1 as table cells, so the count must stay
        ' within the 11 slots declared here.
        Dim ves(10) As String
        ' Print marks indexed by solution and by bolt, weld node, gusset point or cross-section
        ' point. The second bound of 5 covers the six gusset points (0 to 5), the widest inner
        ' loop below. Each check section clears it with NA1_50_ver_annulla_stampa and then marks
        ' the rows to show in the short report.
        Dim ver_stampa(NA1_30_MAXSOL, 5) As Integer
        Dim tt, ii As Integer
        Dim dadove_dest As Integer
        Dim fs_min As Double
        Dim fs_peggiore As Double
        ' Receives imodo from the bolt row with the lowest factor. It is later mapped to the
        ' failure-mode label shown on the form, so it only changes when a strictly lower factor is
        ' found.
        Dim dadove_peggiore As Integer
        Dim imodo As Integer
        Dim ipiastra As Integer
        Dim bul_comb As Double

        ' Output pair of the NA1_50_ver_*_max finders, passed straight to
        ' NA1_50_ver_aggiungi_stampa to mark a cell of ver_stampa. The same two variables are
        ' reused by every check section.
        Dim punminet, bulminet As Integer
        ' Despite its use of the word tau nowhere here, it only carries the effective width (beff)
        ' printed in the single-stiffener web table, picked per solution from the tension or
        ' compression value.
        Dim dttau As Double
        Dim jj As Integer
        ' Thickness fed to the resistance and factor helpers. It is reset before each use: the
        ' lower welds take the thinner of plate and gusset, the upper welds the thinner of purlin
        ' flange and gusset, and the one-stiffener web the thinner of stiffener and NA1_32_trv.a.
        Dim spes_sal As Double
        ' Holds two unrelated things at different times: the earlier web factor while the tension
        ' block compares it, and later each effective length read from NA1_34_ver_flangia_leff_val
        ' before it is printed.
        Dim min1 As Double
        Dim stm As String
        Dim stt_str As String
        ' Passed into several helpers, which leave extra text in it that is appended to the row
        ' right after their value. It therefore carries a different meaning after each call and
        ' must be read before the next helper overwrites it.
        Dim stringa As String = ""
        '
        ritorno = 1
        '
        If dadove = 0 Then
            ' With dadove = 0 the format is not configurable: the RTF path is forced regardless of
            ' NA1_34_rel_rtf.
            dadove_dest = 1
        Else
            ' Only the exact value 1 selects RTF below; any other value of NA1_34_rel_rtf falls
            ' into the HTML branches.
            dadove_dest = NA1_34_rel_rtf
        End If
        '
        If dadove_dest = 1 Then
            'rtf
            rl1.RL5_impostazioni_iniziali(15, "", "default", -1, -1, -1, -1, "default", -1, -1, -1, -1, "default", -1, -1, -1, -1, "default", -1, -1, "default", -1, -1, "", "default", -1, -1, -1)
            ' Opening must succeed before any insert call. A failed open sets ritorno to 0 and the
            ' method leaves immediately, so the form icons and labels keep whatever they showed
            ' before.
            rl1.RL5_apertura_file(ritorno, 0, 0, "", "", Nothing)
            If ritorno = 0 Then
                Exit Sub
            End If
        Else
            'html
            rx1.RX5_impostazioni_iniziali(8, -1, -1, -1)
            rx1.RX5_apertura_file(ritorno)
            If ritorno = 0 Then
                Exit Sub
            End If
        End If

        ' The report title appears only in the full variant. With dadove = 0 the document starts
        ' directly with the commented description or the geometric checks.
        If dadove = 1 Then
            stm = "RELAZIONE DI CALCOLO: Nodo trave su trave (NA101)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo1(stm, 2, 0, 0)
            Else
                rx1.RX5_ins_titolo1(stm, 2)
            End If

        End If

        ' The introductory description, stiffener note, standards and sign conventions depend only
        ' on the commented flag. They are therefore printed for both dadove values whenever that
        ' flag is 1.
        If NA1_ver_relazcommentata_(dadove) = 1 Then

            stm = "Il nodo in esame collega una trave orizzontale ad un'altra trave, inclinata o no, posta al di sopra della prima in direzione perpendicolare ad essa. Il collegamento e' costituito da una piastra bullonata alla flangia superiore della trave principale e due fazzoletti saldati alla piastra e all'ala inferiore della trave secondaria."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            ' Any nonzero stiffener count adds this sentence. The same count later decides which
            ' web check runs and which flange table is cited.
            If NA1_31_nerv_num <> 0 Then

                stm = "La trave principale e' irrigidita da nervature."
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

            End If

            stm = "Per le verifiche strutturali vengono applicate le seguenti normative: {txt=D.M. 17 Gennaio 2018 (Norme tecniche per le costruzioni)|corsivo=1|} e norma {txt=UNI EN 1993-1-8 (Progettazione delle strutture in acciaio - Progettazione dei collegamenti)|corsivo=1|}."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            stm = "{|rtf=Convenzioni di segno|txt=CONVENZIONI DI SEGNO|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If


            stm = "Si definisce un sistema di riferimento locale posizionato sul piano di contatto tra piastra e flangia superiore della trave principale."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            ' The introductory sentence and both pictures exist only in RTF. The HTML report gets
            ' neither, so its conventions section ends after the reference-system sentence.
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo("Le immagini che seguono ne mostrano una vista 3D e una vista dall'alto in cui sono indicate le convenzioni di segno per le sollecitazioni.", 1, 2)
                rl1.RL5_ins_cambioparagrafo(1)

                rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(3), 100, -1, 1, 0)

                rl1.RL5_ins_tabella("   ", 0, 1, -1)
                rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(6), 70, -1, -1, 1)
            End If


        End If

        '--------------------------------------------------------------
        ' sollecitazioni
        '---------------------------------
        '
        If dadove_dest = 1 Then
            ' Written unconditionally, so the input-data or geometric-check section always starts
            ' on a new paragraph even when the commented introduction was skipped.
            rl1.RL5_ins_cambioparagrafo(1)
        Else
            rx1.RX5_ins_cambioparagrafo(1)
        End If
        '
        If dadove = 1 Then
            ' in relazione .....
            stm = "{|rtf=Unita' di misura|txt=UNITA' DI MISURA|}"
            ' Everything from here to the geometry block belongs to the full report (dadove = 1):
            ' units, materials, imported nodes and load cases, acting forces and geometry.
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If

            If NA1_ver_relazcommentata_(dadove) = 1 Then

                stm = "Dove non indicato diversamente, le unita' di misura utilizzate sono le seguenti:"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

            End If

            ' The units line is printed even when the commented lead-in above is off, so the table
            ' values are never left without units.
            stm = "lunghezze-mm; forze-daN; momenti-daNcm; tensioni-daN/cm{|txt=2|apice=1|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            stm = "{|rtf=Materiali|txt=MATERIALI|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If


            ' Steel grade and Young's modulus go on one bulleted line. The four strength lines
            ' that follow all read the same material through the (-1, 0) arguments.
            stm = "{|txt=Acciaio|elenco=1|} strutturale: " & MA4_acc_nome_(-1, 0) & " ; E = " & NA1_30_YOUNG & " daN/cm{|txt=2|apice=1|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            ' Strengths are reported for both thickness ranges: the lower pair here and the upper
            ' pair on the next line, each as yield and ultimate values.
            stm = "{|txt=t|tab=1|} < 40 mm:   f{|txt=yk|pedice=1|} = " & MA4_acc_fyk_min_(-1, 0) & " daN/cm{|txt=2|apice=1|} ;  f{|txt=tk|pedice=1|} = " & MA4_acc_ftk_min_(-1, 0) & " daN/cm{|txt=2|apice=1|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "{|txt=t|tab=1|} > 40 mm:   f{|txt=yk|pedice=1|} = " & MA4_acc_fyk_mag_(-1, 0) & " daN/cm{|txt=2|apice=1|} ;  f{|txt=tk|pedice=1|} = " & MA4_acc_ftk_mag_(-1, 0) & " daN/cm{|txt=2|apice=1|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If


            ' Bolt class and its yield and ultimate strengths. These are the only bolt material
            ' data shown; the diameter comes later with the geometry.
            stm = "{|txt=Bulloni:|elenco=1|} classe viti " & MA4_viti_nome_(-1, 0)
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "{|txt=f|tab=1|}{|txt=yb|pedice=1|} = " & MA4_viti_fyb_(-1, 0) & " daN/cm{|txt=2|apice=1|} ;  f{|txt=tb|pedice=1|} = " & MA4_viti_ftb_(-1, 0) & " daN/cm{|txt=2|apice=1|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If


            ' Runs before tt is set and before NA1_32_sol(tt) is read below. The input tables
            ' print from solution set 1, while the check loops further down iterate set 0.
            NA1_50_sol_database_copia(0, 1)
            '

            tt = 1
            ' locale = 0 marks forces imported from the 3D model. Only then are the imported node
            ' names and active load cases listed; locally entered forces skip this block.
            If NA1_32_sol(tt).locale = 0 Then

                stm = "{|rtf=Nodi soggetti a verifica e casi di carico utilizzati|txt=NODI SOGGETTI A VERIFICA E CASI DI CARICO UTILIZZATI|}"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
                Else
                    rx1.RX5_ins_titolo2(stm, 2)
                End If

                If NA1_ver_relazcommentata_(dadove) = 1 Then

                    stm = "I dati importati dal modello 3D fanno riferimento ai seguenti nodi e casi di carico:"
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

                stm = "NOME NODI DA 3D: "
                ' Names are joined with "; " and no separator after the last. With three nodes A,
                ' B, C the line reads "NOME NODI DA 3D: A; B; C". With nronod_3d = 0 the loop does
                ' not run and only the label prints.
                For ii = 0 To NA1_32_sol(tt).nronod_3d - 1
                    stm = stm & NA1_32_sol(tt).nomnod_3d(ii)
                    If ii <> NA1_32_sol(tt).nronod_3d - 1 Then
                        stm = stm & "; "
                    End If
                Next
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If


                stm = "CASI DI CARICO UTILIZZATI:"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

                ' The description column header is 30 characters wide, matching the width the row
                ' builder forces on each description.
                stm = "Nome|        Descrizione           |N Ses|"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

                ' The upper bound nrocas_cas is itself included. Only cases flagged active for
                ' this solution set get a row, so inactive ones leave no gap in the table.
                For ii = 0 To NA1_32_casi3d.nrocas_cas
                    If NA1_32_sol(tt).cas_attivo_3d(ii) = 1 Then
                        stm = formatta.formatta2_(NA1_32_casi3d.nomcas_cas(ii), "(FD_04)(NP_1)(SC_|)", 1)
                        ' Forcing the description to 30 characters keeps the cell aligned with its
                        ' header whatever the original length.
                        stm = stm & VarieBanali.StringaLungFissa_(NA1_32_casi3d.descas_cas(ii), 30) & "|"
                        stm = stm & formatta.formatta2_(NA1_32_casi3d.nroses_cas(ii), "(FD_05)(NP_1)(SC_|)", 1)
                        '
                        If dadove_dest = 1 Then
                            rl1.RL5_ins_tabella(stm, 1, 0, -1)
                        Else
                            rx1.RX5_ins_tabella(stm, 1, 0)
                        End If
                    End If
                Next ii

                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambioparagrafo(1)
                Else
                    rx1.RX5_ins_cambioparagrafo(1)
                End If

                If NA1_ver_relazcommentata_(dadove) = 1 Then

                    stm = "L'ultima colonna della tabella soprastante (N ses) indica il numero di sestetti di sollecitazioni presenti per ciascun caso di carico indicato."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

            End If

            stm = "{|rtf=Sollecitazioni agenti|txt=SOLLECITAZIONI AGENTI|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If


            ' Without the extended flag the table is described as the most significant force sets,
            ' and with it as all of them. This matches the trimming applied just below.
            If NA1_ver_relazcommentata_(dadove) = 1 Then

                If NA1_ver_relazestesa_(dadove) = 0 Then
                    stm = "La tabella seguente riporta i sestetti di sollecitazioni piu' significativi per le verifiche effettuate."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                Else
                    stm = "La tabella seguente riporta tutti sestetti di sollecitazioni utilizzati nelle verifiche effettuate."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

            End If

            ' The header must match the row prefix built per solution: 3D data adds the case and
            ' node columns in front, while local data adds a description column at the end
            ' instead.
            If NA1_32_sol(tt).locale = 0 Then
                stm = "sol |cas 3D| N3D |   N   |  Ty   |  Tz   |   Mt   |   My   |   Mz   |"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

            Else
                stm = "sol |   N   |  Ty   |  Tz   |   Mt   |   My   |   Mz   | Descrizione"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

            End If


            '
            If NA1_00_principale.CK_relazione_estesa_c.Checked = False Then
                ' Trimming is driven by the form checkbox itself, not by
                ' NA1_ver_relazestesa_(dadove). It acts on NA1_32_sol(tt), so the row count of the
                ' acting-forces table drops while the check loops reading NA1_32_sol(0) are
                ' unaffected.
                NA1_50_lascia_solo_min_max_(tt)
            End If
            '
            '
            For ii = 0 To NA1_32_sol(tt).Numero - 1
                ' Each row starts with the same prefix the check tables use for that solution
                ' (number and, for 3D data, case and node). The six force components follow in the
                ' header's order.
                stm = NA1_50_ver_servizio_casinodi_(tt, ii)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).Nr(ii), "(FD_07)(DV_01)(SC_|)", 1)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).Ty(ii), "(FD_07)(DV_01)(SC_|)", 1)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).Tz(ii), "(FD_07)(DV_01)(SC_|)", 1)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).MomT(ii), "(FD_08)(DV_01)(SC_|)", 1)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).MomY(ii), "(FD_08)(DV_01)(SC_|)", 1)
                stm = stm & formatta.formatta2_(NA1_32_sol(tt).MomZ(ii), "(FD_08)(DV_01)(SC_|)", 1)
                ' The trailing description exists only for locally entered forces, matching the
                ' last header column chosen above.
                If NA1_32_sol(tt).locale = 1 Then
                    stm = stm & NA1_32_sol(tt).descr(ii)
                End If
                '
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If
            Next
            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If
            '
            stm = "{|rtf=Profili e geometria del collegamento|txt=PROFILI E GEOMETRIA DEL COLLEGAMENTO|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If

            ' The tab layout is opened only for RTF and must be closed by the matching call after
            ' the geometry lines; HTML has neither.
            If dadove_dest = 1 Then
                rl1.RL5_ins_impostatab_inizio(40, 20)
            End If

            ' Main and secondary beam profile names share one line. The tab markup lines the value
            ' up with the other geometry entries.
            stm = "Profili:{|txt=" & NA1_32_trv.Nome & "|tab=1|}  (trave principale); " & NA1_32_arc.Nome & "(trave secondaria)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            ' The stiffener thickness is appended only when stiffeners exist. Otherwise the line
            ' ends after the gusset thickness.
            stm = "Spessori:{|txt=piastra = |tab=1|} " & NA1_31_pia_spe & "mm"
            stm = stm & "; fazzoletti = " & NA1_31_faz_spe & "mm"
            If NA1_31_nerv_num <> 0 Then
                stm = stm & "; nervature = " & NA1_31_nerv_spe & "mm"
            End If
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If


            ' Bolt diameter comes from the bolt data object through dianom_(-1), the same -1
            ' selector style used for the material getters.
            stm = "Diametro bulloni:{|txt=" & NA1_32_bul_dati.dianom_(-1) & "|tab=1|}mm"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If


            stm = "Lato saldature:{|txt=" & NA1_31_sald_lato1 & "|tab=1|}mm"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            If dadove_dest = 1 Then
                rl1.RL5_ins_impostatab_fine()
            End If



        End If
        '
        '
        '-----------------------------------------------------------------
        '-----------------------------------------------------------------
        '
        ' controlli geometrici
        '

        stm = "CONTROLLI GEOMETRICI"
        If dadove_dest = 1 Then
            rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
        Else
            rx1.RX5_ins_titolo2(stm, 2)
        End If


        ' The explanation and the pointer to the picture are optional. The picture sentence is
        ' RTF-only because the picture itself is inserted only in RTF further down.
        If NA1_ver_relazcommentata_(dadove) = 1 Then

            stm = "Prima delle verifiche di resistenza dei vari elementi, si effettuano alcuni controlli di tipo geometrico sulla posizione dei bulloni {|txt=[N.T.C. 2018 - Tabella 4.2.XVIII - Figura 4.2.5]|corsivo=1|}, sullo spessore delle saldature e sullo spessore delle nervature di irrigidimento.  La tabella che segue riporta il valore del parametro controllato e l'intervallo entro cui deve essere compreso.)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            If dadove_dest = 1 Then
                rl1.RL5_ins_testo("Per il significato delle sigle si veda l'immagine seguente.", 1, 2)
            End If

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If


        End If

        ' Both calls receive the same counter and buffer. The first fills ves with the checked
        ' parameters and their allowed ranges, and the second works on the same pair, so their
        ' order matters for the content of ves.
        NA1_50_ver_controlli_geometrici(ver_num_ril, ves)
        NA1_50_pnn2_controlli_geometrici(ver_num_ril, ves)

        ' ves(0) becomes the first table row, padded to two 40-character cells, before the
        ' remaining entries are laid out.
        stm = VarieBanali.StringaLungFissa_(ves(0), 40) & VarieBanali.StringaLungFissa_(ves(0), 40)
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If

        stm = ""
        ' Entries from index 1 on are collected into 40-character cells and a row is written each
        ' time numerodispari_ returns 0. The last index always flushes, so a final half-filled row
        ' is not lost. stm is cleared after every flush to start the next row.
        For ii = 1 To ver_num_ril - 1
            stm = stm & VarieBanali.StringaLungFissa_(ves(ii), 40)
            If VarieBanali.numerodispari_(ii) = 0 Or ii = ver_num_ril - 1 Then
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If
                stm = ""
            End If
        Next



        If NA1_ver_relazcommentata_(dadove) = 1 Then

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If

            ' The picture that explains the symbols is RTF-only. The HTML output still gets the
            ' paragraph breaks around it.
            If dadove_dest = 1 Then
                rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(5), 160, -1, 1, 1)
            End If

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If


            stm = "{|rtf=Significato delle sigle|txt=SIGNIFICATO DELLE SIGLE|}"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If

            stm = "Le prime e le ultime colonne delle tabelle dei risultati sono comuni a tutte le verifiche e hanno il seguente significato:"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            stm = "sol{|txt==|tab=1|} numero progressivo del sestetto di sollecitazioni"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "cas 3D{|txt==|tab=1|} caso di carico e sestetto da 3D"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "N3D{|txt==|tab=1|} nome nodo dal 3D"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "Fs{|txt==|tab=1|} fattore di sicurezza"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "VE{|txt==|tab=1|} esito della verifica"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            ' The brevity note is added only for the short report, where rows are filtered by
            ' ver_stampa or by a failing result.
            If NA1_ver_relazestesa_(dadove) = 0 Then
                stm = "Per brevita' le tabelle non riportano tutti i sestetti di sollecitazioni ma soltanto quelli che forniscono i massimi sforzi agenti oil fattore di sicurezza peggiore per ciascun tipo di verifica."
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            End If

        End If

        '
        ' verifica bulloni
        '------------------
        If dadove_dest = 1 Then
            rl1.RL5_ins_cambioparagrafo(1)
        Else
            rx1.RX5_ins_cambioparagrafo(1)
        End If


        stm = "BULLONI"
        If dadove_dest = 1 Then
            rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
        Else
            rx1.RX5_ins_titolo2(stm, 2)
        End If


        If NA1_ver_relazcommentata_(dadove) = 1 Then

            stm = "Secondo quanto indicato nelle {|txt=[N.T.C. 2018 - (4.2.8.1.1)]|corsivo=1|},  i quattro bulloni presenti vengono verificati a taglio e trazione e i piatti sono sottoposti a verifiche di rifollamento e punzonamento.  La tabella riportata di seguito riassume i risultati ottenuti in termini di azioni e resistenze e indica l'esito della verifica."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

        End If


        ' Check tables take their layout from solution set 0, matching the prefix returned by
        ' NA1_50_ver_servizio_casinodi_(0, ii) on every row. In the 3D case they add the case and
        ' node columns in front.
        If NA1_32_sol(0).locale = 1 Then
            stm = "sol |b|Fv,Ed |Fv,Rd| Fb,Rd |Ft,Ed |Ft,Rd| Bp,Rd  |inter.| Fs  |VE|"
        Else
            stm = "sol |cas 3D| N3D |b|Fv,Ed |Fv,Rd| Fb,Rd |Ft,Ed |Ft,Rd| Bp,Rd  |inter.| Fs  |VE|"
        End If

        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If

        ' Marks are cleared and then three rows are flagged: maximum total shear, maximum tension
        ' and lowest combined factor. In the short report only these cells, plus any failing row,
        ' reach the table.
        NA1_50_ver_annulla_stampa(ver_stampa)
        NA1_50_ver_bul_FvEd_tot_max(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
        NA1_50_ver_bul_FtEd_max(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
        NA1_50_ver_bul_fs_comb_min(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)

        ' 999999 is a sentinel larger than any real factor. If NA1_32_sol(0).Numero is 0 the loop
        ' does not run, the icon shows "verificato", the label ">100" and the failure mode
        ' "Interazione", because dadove_peggiore keeps its default 0.
        fs_peggiore = 999999
        For ii = 0 To NA1_32_sol(0).Numero - 1
            ' A progress counter on the main form is refreshed every solution. Refresh repaints
            ' immediately, so the text updates while this long loop keeps the UI thread busy.
            NA1_00_principale.informa_c.Text = "Bulloni : " & ii + 1 & " / " & NA1_32_sol(0).Numero
            NA1_00_principale.informa_c.Refresh()


            stm = NA1_50_ver_servizio_casinodi_(0, ii)

            ' Four bolts per solution (jj 0 to 3), printed as 1 to 4 in the b column. This matches
            ' the four bolts named in the commented text above.
            For jj = 0 To 3
                stt_str = stm & jj + 1 & "|"

                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_bul_FvEd_tot(ii, jj), "(FD_06)(DV_01)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_bul_FvRd, "(FD_05)(DV_00)(SC_|)", 1)
                ' Each resistance helper returns a number and leaves a tag in stringa, appended
                ' after the value. The legend below explains these tags as P (plate) or T (beam)
                ' for bearing and punching.
                stt_str = stt_str & formatta.formatta2_(NA1_50_ver_bul_FbRd_(stringa), "(FD_05)(DV_01))", 1) & " " & stringa & "|"

                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_bul_FtEd(ii, jj), "(FD_06)(DV_01)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_bul_FtRd, "(FD_05)(DV_00)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_50_ver_bul_BpRd_(stringa), "(FD_06)(DV_01)", 1) & " " & stringa & "|"

                ' The combined factor helper returns the governing factor and, through bul_comb,
                ' the interaction coefficient printed in the "inter." column.
                fs_min = NA1_50_ver_bul_fs_combinata_(ii, jj, bul_comb, 1)
                stt_str = stt_str & formatta.formatta2_(bul_comb, "(FD_06)(DV_04)(SC_|)", 1)
                ' The control helper takes the factor, sets imodo to the governing mode and
                ' returns the verdict. Its result, a separator and the tag it leaves in stringa
                ' are joined back into stringa, which becomes the last two columns.
                stringa = NA1_50_ver_bul_controllo_(ii, jj, fs_min, imodo, stringa) & "|" & stringa
                ' Only a strictly lower factor replaces the worst one, so on ties the first row
                ' found keeps its failure mode.
                If fs_peggiore > fs_min Then
                    fs_peggiore = fs_min
                    dadove_peggiore = imodo
                End If
                stt_str = stt_str & formatta.formatta2_(fs_min, "(FD_05)(DV_02)(SC_|)", 1) & stringa
                '
                If ver_stampa(ii, jj) = 1 Or NA1_ver_relazestesa_(dadove) = 1 Or stringa.Contains("NO") Then
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_tabella(stt_str, 1, 0, -1)
                    Else
                        rx1.RX5_ins_tabella(stt_str, 1, 0)
                    End If
                End If

            Next jj

        Next ii

        ' Pass or fail uses 0.9999999 instead of 1, so a factor such as 0.99999995, just below 1
        ' through rounding, still counts as verified.
        If fs_peggiore < 0.9999999 Then
            NA1_00_verifiche.PB_ver_bul.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
        Else
            NA1_00_verifiche.PB_ver_bul.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
        End If
        ' Factors below 100 show rounded to two decimals (1.234 becomes 1.23). Larger ones,
        ' including the untouched 999999 sentinel, show as ">100".
        If fs_peggiore < 100 Then
            NA1_00_verifiche.LB_ver_bul_valore.Text = Math.Round(fs_peggiore, 2)
        Else
            NA1_00_verifiche.LB_ver_bul_valore.Text = ">100"
        End If


        ' imodo values map 0 to interaction, 1 to tension and 2 to bearing. Every other value
        ' falls to punching.
        If dadove_peggiore = 0 Then
            NA1_00_verifiche.LB_ver_bul_dadove.Text = "Interazione"
        ElseIf dadove_peggiore = 1 Then
            NA1_00_verifiche.LB_ver_bul_dadove.Text = "Trazione"
        ElseIf dadove_peggiore = 2 Then
            NA1_00_verifiche.LB_ver_bul_dadove.Text = "Rifollamento"
        Else
            NA1_00_verifiche.LB_ver_bul_dadove.Text = "Punzonamento"
        End If

        ' note
        If NA1_ver_relazcommentata_(dadove) = 1 Then

            ' The bolt legend is printed once, after the table, and only in the commented variant.
            If dadove_dest = 1 Then
                rl1.RL5_ins_cambiolinea(1)
            Else
                rx1.RX5_ins_cambiolinea(1)
            End If

            stm = "Significato delle sigle:"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            stm = "b {|txt==|tab=1|} bullone esaminato(da 1 a 4)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "F{|txt=v,Ed|pedice=1|} {|txt==|tab=1|} taglio agente sul singolo bullone"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "F{|txt=v,Rd|pedice=1|} {|txt==|tab=1|} taglio resistente del singolo bullone"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "F{|txt=b,Rd|pedice=1|} {|txt==|tab=1|} resistenza a rifollamento del piatto (P:piastra; T:trave)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "F{|txt=t,Ed|pedice=1|} {|txt==|tab=1|} trazione agente sul singolo bullone"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "F{|txt=t,Rd|pedice=1|} {|txt==|tab=1|} resistenza a trazione del singolo bullone"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "B{|txt=p,Rd|pedice=1|} {|txt==|tab=1|} resistenza a punzonamento del piatto (P:piastra; T:trave)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "Inter. {|txt==|tab=1|} coeff. Interazione (formula 4.2.65)"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

        End If
        '
        ' verifica saldature
        '-------------------
        'ipiastra / ifazzoletto

        For ipiastra = 0 To 1
            ' The worst factor and print marks are reset for each weld group, so the lower and
            ' upper gusset welds each get their own form icon and label.
            fs_peggiore = 999999
            NA1_50_ver_annulla_stampa(ver_stampa)
            NA1_50_ver_sal_sigma_orto_max(ipiastra, bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
            NA1_50_ver_sal_tau_orto_max(ipiastra, bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
            NA1_50_ver_sal_tau_par_max(ipiastra, bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
            '
            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If

            ' ipiastra 0 is the lower weld group and is the only one carrying the explanatory
            ' paragraph, which describes both weld groups at once.
            If ipiastra = 0 Then

                stm = "SALDATURE INFERIORI DEI FAZZOLETTI"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
                Else
                    rx1.RX5_ins_titolo2(stm, 2)
                End If


                If NA1_ver_relazcommentata_(dadove) = 1 Then

                    stm = "I cordoni di saldatura sono verificati in accordo con le {|txt=[N.T.C. 2018 - (4.2.8.2.4)].|corsivo=1|} La sezione di gola e' considerata "
                    If NA1_31_sald_tipover = 0 Then
                        stm = stm & " nella sua effettiva posizione. "
                    Else
                        stm = stm & " in posizione ribaltata. "
                    End If
                    stm = stm & "Il confronto tra tensione agente e tensione resistente viene condotto nei quattro punti piu' esterni dei cordoni di saldatura. Le tabelle seguenti riportano i valori ottenuti per i vari casi di carico e sestetti di sollecitazione."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

                ' Weld strength is governed by the thinner joined part. For example, a 15 mm plate
                ' with 10 mm gussets gives spes_sal = 10.
                spes_sal = Math.Min(NA1_31_pia_spe, NA1_31_faz_spe)

            Else

                stm = "SALDATURE SUPERIORI DEI FAZZOLETTI"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
                Else
                    rx1.RX5_ins_titolo2(stm, 2)
                End If

                ' The upper welds join gusset and purlin flange, so they use the thinner of the
                ' gusset and NA1_32_arc.e.
                spes_sal = Math.Min(NA1_32_arc.e, NA1_31_faz_spe)

            End If


            ' NA1_31_sald_tipover chooses the throat model: 0 checks one ideal stress in its
            ' effective position, any other value uses the rotated-throat pair of checks with two
            ' stresses and two resistances. The table layout and extra row marks follow that
            ' choice.
            If NA1_31_sald_tipover = 0 Then

                ' The effective-throat model adds a fourth marked row, the maximum ideal stress,
                ' to the three set before the heading.
                NA1_50_ver_sal_tens_id_gola_effet_max(ipiastra, bulminet, punminet)
                NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)


                If NA1_32_sol(0).locale = 1 Then
                    stm = "sol |nod| {|txt=S|rtf=\s|} ort |{|txt=tau|rtf= \t |} ort|{|txt=tau|rtf= \t |} par| {|txt=S|rtf=\s|} id. |Ten.res| Fs |VE|"
                Else
                    stm = "sol |cas 3D| N3D |nod| {|txt=S|rtf=\s|} ort |{|txt=tau|rtf= \t |} ort|{|txt=tau|rtf= \t |} par| {|txt=S|rtf=\s|} id. |Ten.res| Fs |VE|"
                End If

                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If


                For ii = 0 To NA1_32_sol(0).Numero - 1

                    NA1_00_principale.informa_c.Text = "Saldature : " & ii + 1 & " / " & NA1_32_sol(0).Numero
                    NA1_00_principale.informa_c.Refresh()

                    stm = NA1_50_ver_servizio_casinodi_(0, ii)

                    ' Four weld nodes per solution, the four outermost points named in the
                    ' commented text, printed as 1 to 4 in the nod column.
                    For jj = 0 To 3
                        stt_str = stm & formatta.formatta2_(jj + 1, "(FD_03)(NP_1)(SC_|)", 1)
                        '
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_sigma_orto(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_tau_orto(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_tau_par(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_50_ver_sal_tens_id_gola_effettiva_(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        ' The resistance is recalculated from spes_sal for every row, so the
                        ' column changes between the two weld groups when their thicknesses
                        ' differ.
                        stt_str = stt_str & formatta.formatta2_(MA4_acc_sal_res_gol_eff_(spes_sal, -1, 0), "(FD_07)(DV_01)(SC_|)", 1)
                        '
                        fs_min = NA1_50_ver_sal_fs_eff_(spes_sal, ipiastra, ii, jj)
                        stt_str = stt_str & formatta.formatta2_(fs_min, "(FD_04)(DV_02)(SC_|)", 1)
                        If fs_peggiore > fs_min Then
                            fs_peggiore = fs_min
                        End If
                        stt_str = stt_str & NA1_50_ver_sal_controllo_gola_effettiva_(spes_sal, ipiastra, ii, jj, stringa) & "|" & stringa
                        '
                        If ver_stampa(ii, jj) = 1 Or NA1_ver_relazestesa_(dadove) = 1 Or stt_str.Contains("NO") Then
                            If dadove_dest = 1 Then
                                rl1.RL5_ins_tabella(stt_str, 1, 0, -1)
                            Else
                                rx1.RX5_ins_tabella(stt_str, 1, 0)
                            End If
                        End If
                    Next jj

                Next ii

            Else

                ' The rotated-throat model marks the maximum of each of its two ideal stresses.
                ' Together with the earlier three, up to five cells can be flagged per group.
                NA1_50_ver_sal_tens_id_gola_ribal1_max(ipiastra, bulminet, punminet)
                NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
                NA1_50_ver_sal_tens_id_gola_ribal2_max(ipiastra, bulminet, punminet)
                NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)


                If NA1_32_sol(0).locale = 1 Then
                    stm = "sol |nod| n ort | t ort |{|txt=tau|rtf= \t |} par|Tens 1 |Resist 1|Tens 2 |Resist 2| Fs |VE|"
                Else
                    stm = "sol |cas 3D| N3D |nod| n ort | t ort |{|txt=tau|rtf= \t |} par|Tens 1 |Resist 1|Tens 2 |Resist 2| Fs |VE|"
                End If

                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If


                For ii = 0 To NA1_32_sol(0).Numero - 1

                    NA1_00_principale.informa_c.Text = "Saldature : " & ii + 1 & " / " & NA1_32_sol(0).Numero
                    NA1_00_principale.informa_c.Refresh()
                    stm = NA1_50_ver_servizio_casinodi_(0, ii)

                    For jj = 0 To 3
                        stt_str = stm & formatta.formatta2_(jj + 1, "(FD_03)(NP_1)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_n_orto(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_t_orto(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_34_ver_sal_tau_par(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        ' Each rotated-throat stress is paired with its own resistance, the first
                        ' and second formulas of the legend. Both resistances depend on spes_sal.
                        stt_str = stt_str & formatta.formatta2_(NA1_50_ver_sal_tens_id_gola_ribaltata1_(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(MA4_acc_sal_res_gol_rib_1_(spes_sal, -1, 0), "(FD_08)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(NA1_50_ver_sal_tens_id_gola_ribaltata2_(ipiastra, ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                        stt_str = stt_str & formatta.formatta2_(MA4_acc_sal_res_gol_rib_2_(spes_sal, -1, 0), "(FD_08)(DV_01)(SC_|)", 1)
                        '
                        fs_min = NA1_50_ver_sal_fs_ribmin_(spes_sal, ipiastra, ii, jj)
                        stt_str = stt_str & formatta.formatta2_(fs_min, "(FD_04)(DV_02)(SC_|)", 1)
                        stt_str = stt_str & NA1_50_ver_sal_controllo_gola_ribaltata_(spes_sal, ipiastra, ii, jj, stringa) & "|" & stringa
                        If fs_peggiore > fs_min Then
                            fs_peggiore = fs_min
                        End If
                        '
                        If ver_stampa(ii, jj) = 1 Or NA1_ver_relazestesa_(dadove) = 1 Or stt_str.Contains("NO") Then
                            If dadove_dest = 1 Then
                                rl1.RL5_ins_tabella(stt_str, 1, 0, -1)
                            Else
                                rx1.RX5_ins_tabella(stt_str, 1, 0)
                            End If
                        End If
                    Next jj
                Next ii

            End If

            ' The form labels are set inside the group loop, so the lower welds update the _inf
            ' controls and the upper welds the _sup controls, each from its own reset worst
            ' factor.
            If ipiastra = 0 Then
                If fs_peggiore < 0.9999999 Then
                    NA1_00_verifiche.PB_ver_sald_faz_inf.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
                Else
                    NA1_00_verifiche.PB_ver_sald_faz_inf.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
                End If

                If fs_peggiore < 100 Then
                    NA1_00_verifiche.LB_ver_sald_faz_inf.Text = Math.Round(fs_peggiore, 2)
                Else
                    NA1_00_verifiche.LB_ver_sald_faz_inf.Text = ">100"
                End If
            Else
                If fs_peggiore < 0.9999999 Then
                    NA1_00_verifiche.PB_ver_sald_faz_sup.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
                Else
                    NA1_00_verifiche.PB_ver_sald_faz_sup.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
                End If

                If fs_peggiore < 100 Then
                    NA1_00_verifiche.LB_ver_sald_faz_sup.Text = Math.Round(fs_peggiore, 2)
                Else
                    NA1_00_verifiche.LB_ver_sald_faz_sup.Text = ">100"
                End If
            End If

        Next ipiastra

        ' note
        If NA1_ver_relazcommentata_(dadove) = 1 Then

            ' Only one legend is printed after both weld groups, chosen by the same throat-model
            ' flag that shaped the tables.
            If NA1_31_sald_tipover = 0 Then

                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambiolinea(1)
                Else
                    rx1.RX5_ins_cambiolinea(1)
                End If

                stm = "Significato delle sigle:"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

                stm = "nod{|txt==|tab=1|} nodo del cordone di saldatura esaminato"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=S|rtf=\s|} ort{|txt==|tab=1|} sigma ortogonale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=tau|rtf=\t|} ort{|txt==|tab=1|} tau ortogonale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=tau|rtf=\t|} par{|txt==|tab=1|} tau parallela"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=S|rtf=\s|} id.{|txt==|tab=1|} sigma ideale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "Ten.res{|txt==|tab=1|} tensione resistente"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            Else

                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambiolinea(1)
                Else
                    rx1.RX5_ins_cambiolinea(1)
                End If

                stm = "Significato delle sigle:"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

                stm = "nod = nodo del cordone di saldatura esaminato"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "n ort = sforzo normale ortogonale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "t ort = sforzo tangenziale ortogonale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "Tens 1 = tensione ideale (formula 4.2.78)"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "Resist 1 = tensione resistente calcolata con {|txt=beta|rtf=\b|}{|txt=1|pedice=1|}"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "Tens 2 = tensione ideale (formula 4.2.79)"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If


                stm = "Resist 2 = tensione resistente calcolata con {|txt=beta|rtf=\b|}{|txt=2|pedice=1|}"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            End If

        End If

        ' verifica fazzoletto
        '---------------------
        fs_peggiore = 999999
        '
        NA1_50_ver_annulla_stampa(ver_stampa)
        ' The gusset section marks the rows with maximum normal stress, shear stress and ideal
        ' stress, after clearing the weld marks.
        NA1_50_ver_faz_sigma_max(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
        NA1_50_ver_faz_tau_max(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
        NA1_50_ver_faz_sigid_max(bulminet, punminet)
        NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
        '
        If dadove_dest = 1 Then
            rl1.RL5_ins_cambioparagrafo(1)
        Else
            rx1.RX5_ins_cambioparagrafo(1)
        End If

        stm = "FAZZOLETTI"
        If dadove_dest = 1 Then
            rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
        Else
            rx1.RX5_ins_titolo2(stm, 2)
        End If


        If NA1_ver_relazcommentata_(dadove) = 1 Then

            stm = "Sui fazzoletti di collegamento viene condotta un'analisi tensionale in campo elastico, secondo quanto previsto dalle {|txt=[N.T.C 2018 - (4.2.4.1.2)]|corsivo=1|}. Le tensioni agenti derivano da un'analisi in pressoflessione deviata condotta in sei diversi punti dei fazzoletti e sono confrontate con la tensione resistente del materiale scelto ridotta con il coefficiente indicato dalle norme. La tabella seguente riporta i valori ottenuti per i vari casi di carico e sestetti di sollecitazione."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

        End If


        ' The gusset header has the same prefix choice as the other check tables, then node,
        ' stresses, resistance, factor and verdict.
        If NA1_32_sol(0).locale = 1 Then
            stm = "sol |nod| {|txt=sigma|rtf=  \s  |} |  {|txt=tau|rtf= \t |}  |{|txt=sig.|rtf=  \s |} id|fyk/{|txt=g|rtf=\g|}M0|  Fs  |VE|"
        Else
            stm = "sol |cas 3D| N3D |nod| {|txt=sigma|rtf=  \s  |} |  {|txt=tau|rtf= \t |}  |{|txt=sig.|rtf=  \s |} id|fyk/{|txt=g|rtf=\g|}M0|  Fs  |VE|"
        End If

        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        For ii = 0 To NA1_32_sol(0).Numero - 1

            NA1_00_principale.informa_c.Text = "Fazzoletti : " & ii + 1 & " / " & NA1_32_sol(0).Numero
            NA1_00_principale.informa_c.Refresh()

            stm = NA1_50_ver_servizio_casinodi_(0, ii)

            ' Six points per gusset (jj 0 to 5), the six points of the commented text. This is the
            ' widest inner loop and the reason ver_stampa has a second bound of 5.
            For jj = 0 To 5
                stt_str = stm & formatta.formatta2_(jj + 1, "(FD_03)(NP_1)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_faz_sigma(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_faz_tau(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                stt_str = stt_str & formatta.formatta2_(NA1_34_ver_faz_sigid(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                ' The resistance is the yield strength for the gusset thickness divided by
                ' gammaM0, the same for every row. With a yield value of 2750 and gammaM0 = 1.05
                ' the column shows 2619.0.
                stt_str = stt_str & formatta.formatta2_(MA4_acc_fyk_eff_(NA1_31_faz_spe, -1, 0) / MA4_gammaM0_(), "(FD_07)(DV_01)(SC_|)", 1)
                ' The factor comes from the helper, not from the printed columns, and drives both
                ' the Fs cell and the gusset's worst factor.
                fs_min = NA1_50_ver_faz_fs_(ii, jj)
                stt_str = stt_str & formatta.formatta2_(fs_min, "(FD_06)(DV_02)(SC_|)", 1)
                If fs_peggiore > fs_min Then
                    fs_peggiore = fs_min
                End If
                stt_str = stt_str & NA1_50_ver_faz_controllo_(ii, jj, stringa) & "|" & stringa
                '
                If ver_stampa(ii, jj) = 1 Or NA1_ver_relazestesa_(dadove) = 1 Or stt_str.Contains("NO") Then
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_tabella(stt_str, 1, 0, -1)
                    Else
                        rx1.RX5_ins_tabella(stt_str, 1, 0)
                    End If
                End If
            Next jj

        Next ii

        If NA1_ver_relazcommentata_(dadove) = 1 Then

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambiolinea(1)
            Else
                rx1.RX5_ins_cambiolinea(1)
            End If

            stm = "Significato delle sigle:"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

            stm = "nod {|txt==|tab=1|} nodo del fazzoletto esaminato"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "{|txt=sigma|rtf=\s|} {|txt==|tab=1|} tensione normale agente"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "{|txt=tau|rtf=\t|} {|txt==|tab=1|} tensione tangenziale agente"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "{|txt=sig.|rtf=\s|} id {|txt==|tab=1|} sigma ideale"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "f{|txt=yk|pedice=1|}/{|txt=g|rtf=\g|}{|txt=M0|pedice=1|} {|txt==|tab=1|} tensione resistente"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

        End If

        ' Form icon and label for the gussets use the same threshold and ">100" rule as the bolts.
        If fs_peggiore < 0.9999999 Then
            NA1_00_verifiche.PB_ver_faz.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
        Else
            NA1_00_verifiche.PB_ver_faz.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
        End If

        If fs_peggiore < 100 Then
            NA1_00_verifiche.LB_ver_faz.Text = Math.Round(fs_peggiore, 2)
        Else
            NA1_00_verifiche.LB_ver_faz.Text = ">100"
        End If

        ' With no stiffeners the web is checked as in a beam-column joint, by two independent
        ' blocks for compression and tension. When neither condition holds, no web section is
        ' printed and the web icon and labels are not touched.
        If NA1_31_nerv_num = 0 Then

            fs_peggiore = 999999

            ' Compression is represented by a non-positive FcwEd. Zero also enters this block, so
            ' the compression check runs whenever there is no tensile demand on this value.
            If NA1_34_ver_anima_FcwEd <= 0 Then

                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambioparagrafo(1)
                Else
                    rx1.RX5_ins_cambioparagrafo(1)
                End If

                stm = "TRAVE - COMPRESSIONE ANIMA [EC3-1-8 6.2.6.2]"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
                Else
                    rx1.RX5_ins_titolo2(stm, 2)
                End If


                If NA1_ver_relazcommentata_(dadove) = 1 Then

                    stm = "Numero nervature:" & NA1_31_nerv_num
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 1, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 1)
                    End If

                    stm = "Il nodo in esame viene assimilato ad un nodo trave - colonna: la trave principale rappresenta la colonna mentre i fazzoletti di collegamento sostituiscono le ali della trave. La resistenza a compressione e' calcolata come descritto nella {|txt=[UNI EN 1993-1-8 - (6.2.6.2)]|corsivo=1|}. Questa verifica viene svolta per un solo sestetto di sollecitazioni: quello che produce lo sforzo normale maggiore (in valore assoluto). Si riassumono i valori dei parametri adottati e l'esito della verifica."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

                ' beta and kwc are written as the fixed value 1, while omega, beff and twc come
                ' from the stored results rounded to two decimals.
                stm = "{|txt=omega|rtf=\w|}= " & Math.Round(NA1_34_ver_anima_omega_com, 2)
                stm = stm & " ; {|txt=beta|rtf=\b|}= 1 ; kwc= 1"
                stm = stm & " ; beff= " & Math.Round(NA1_34_ver_anima_beff_com, 2)
                stm = stm & " ; twc= " & Math.Round(NA1_34_ver_anima_twc, 2) & " ;"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

                stm = "{|txt=lambda|rtf=\l|} p= " & Math.Round(NA1_34_ver_anima_lambda_p, 2)
                stm = stm & " ; {|txt=rho|rtf=\r|}= " & Math.Round(NA1_34_ver_anima_Ro, 2)
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

                ' The compression resistance is stored with a negative sign. It is multiplied by
                ' -1 for display, so a stored -12000 prints as 12000.
                stm = "FcwRd     = " & Math.Round(NA1_34_ver_anima_FcwcRd * -1, 1) & " resistenza di progetto"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

                stm = "FcwEd     = " & Math.Round(NA1_34_ver_anima_FcwEd, 1) & " forza massima agente ("
                ' The governing solution index is zero-based and is shown plus one, matching the
                ' 1-based sol numbers in the tables.
                stm = stm & "sollecitazione=" & NA1_34_ver_anima_punses_com + 1 & ")"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If


                ' The resistance is negated before the factor is formed, so both arguments carry
                ' the same sign convention. A failure also sets message flag 9, which is listed
                ' under the failed-checks heading at the end.
                fs_peggiore = NA1_50_fs_(-NA1_34_ver_anima_FcwcRd, NA1_34_ver_anima_FcwEd)
                stm = "Fs        = " & Math.Round(fs_peggiore, 2)
                If fs_peggiore < 0.9999999 Then
                    stm = stm & "  NON VERIFICATO (9)"
                    NA1_34_ver_msg_attivo(9) = 1
                    NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
                Else
                    stm = stm & "  VERIFICATO"
                    NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
                End If
                If fs_peggiore < 100 Then
                    NA1_00_verifiche.LB_ver_anima.Text = Math.Round(fs_peggiore, 2)
                Else
                    NA1_00_verifiche.LB_ver_anima.Text = ">100"
                End If

                ' The caption names the web only. The one-stiffener branch writes a different
                ' caption that also mentions the stiffeners.
                NA1_00_verifiche.Lb_esito_ver_anima.Text = "Anima trave principale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

            End If


            'TRAZIONE


            If NA1_34_ver_anima_FtwEd > 0 Then

                ' The tension block is independent of the compression one, so both sections can
                ' appear. Its form updates must then combine with the compression result instead
                ' of replacing it.
                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambioparagrafo(1)
                Else
                    rx1.RX5_ins_cambioparagrafo(1)
                End If

                stm = "TRAVE - TRAZIONE ANIMA [EC3-1-8 (6.2.6.3)]"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
                Else
                    rx1.RX5_ins_titolo2(stm, 2)
                End If


                If NA1_ver_relazcommentata_(dadove) = 1 Then

                    stm = "Numero nervature:" & NA1_31_nerv_num
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 1, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 1)
                    End If

                    stm = "Il nodo in esame viene assimilato ad un nodo trave - colonna: la trave principale rappresenta la colonna mentre i fazzoletti di collegamento sostituiscono le ali della trave. La resistenza a trazione e' calcolata come descritto nella {|txt=[UNI EN 1993-1-8 - (6.2.6.3)]|corsivo=1|}. Questa verifica viene svolta per un solo sestetto di sollecitazioni: quello che produce lo sforzo normale maggiore (in valore assoluto). Si riassumono i valori dei parametri adottati e l'esito della verifica."
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 2, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 2)
                    End If

                End If

                stm = "{|txt=omega|rtf=\w|}= " & Math.Round(NA1_34_ver_anima_omega_tra, 2)
                stm = stm & " ; {|txt=beta|rtf=\b|}= 1 "
                stm = stm & " ; beff= " & Math.Round(NA1_34_ver_anima_beff_tra, 2)
                stm = stm & " ; twc= " & Math.Round(NA1_34_ver_anima_twc, 2) & " ;"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

                ' Unlike the compression resistance, the tension resistance is stored positive. It
                ' is printed and passed to the factor helper without a sign change.
                stm = "FtwRd     = " & Math.Round(NA1_34_ver_anima_FtwcRd, 1) & " resistenza di progetto"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If


                stm = "FtwEd     = " & Math.Round(NA1_34_ver_anima_FtwEd, 1) & " forza massima agente ("
                stm = stm & "nro sol=" & NA1_34_ver_anima_punses_tra + 1 & ")"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If


                ' min1 keeps whatever fs_peggiore held before this block. That is the compression
                ' factor when that block ran, otherwise the 999999 start value. The form label
                ' and the icon then take the lower of min1 and the tension factor, while the row
                ' text shows the tension factor alone.
                min1 = fs_peggiore
                fs_peggiore = NA1_50_fs_(NA1_34_ver_anima_FtwcRd, NA1_34_ver_anima_FtwEd)
                stm = "Fs        = " & Math.Round(fs_peggiore, 2)
                If fs_peggiore < 0.9999999 Then
                    stm = stm & "  NON VERIFICATO (9)"
                    NA1_34_ver_msg_attivo(9) = 1
                    NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
                Else
                    stm = stm & "  VERIFICATO"
                    If min1 >= 0.9999999 Then NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
                End If

                If fs_peggiore > min1 Then fs_peggiore = min1
                If fs_peggiore < 100 Then
                    NA1_00_verifiche.LB_ver_anima.Text = Math.Round(fs_peggiore, 2)
                Else
                    NA1_00_verifiche.LB_ver_anima.Text = ">100"
                End If

                NA1_00_verifiche.Lb_esito_ver_anima.Text = "Anima trave principale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_tabella(stm, 1, 0, -1)
                Else
                    rx1.RX5_ins_tabella(stm, 1, 0)
                End If

            End If

        End If

        ' One stiffener replaces the beam-column approach with a stress check on the cross-shaped
        ' section of web and stiffeners, using its own row marks and worst factor.
        If NA1_31_nerv_num = 1 Then

            fs_peggiore = 999999


            NA1_50_ver_annulla_stampa(ver_stampa)
            NA1_50_ver_ani_1ne_sigma_max(bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
            NA1_50_ver_ani_1ne_ttau_max(bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)
            NA1_50_ver_ani_1ne_sigide_max(bulminet, punminet)
            NA1_50_ver_aggiungi_stampa(ver_stampa, bulminet, punminet)

            ' The cross-section resistance uses the thinner of stiffener and NA1_32_trv.a, the
            ' value the resistance column below is computed from.
            spes_sal = Math.Min(NA1_31_nerv_spe, NA1_32_trv.a)

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If


            stm = "TRAVE - ANIMA - UNA NERVATURA"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If


            If NA1_ver_relazcommentata_(dadove) = 1 Then

                stm = "Numero nervature:" & NA1_31_nerv_num
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

                stm = "Si analizza la sezione a croce costituita dall'anima della trave e dalle due nervature di irrigidimento. Le tensioni agenti sono calcolate nei 5 punti piu' sollecitati della sezione (centro e quattro estremi dei bracci della croce). La tabella seguente riporta i valori ottenuti per i vari casi di carico e sestetti di sollecitazione."
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

            End If

            If NA1_32_sol(0).locale = 1 Then
                stm = "sol |nod| beff | {|txt=sigma|rtf=  \s  |} |  {|txt=tau|rtf= \t |}  |{|txt=sig.|rtf=  \s |} id|fyk/{|txt=g|rtf=\g|}M0|  Fs  |VE|"
            Else
                stm = "sol |cas 3D| N3D |nod| beff | {|txt=sigma|rtf=  \s  |} |  {|txt=tau|rtf= \t |}  |{|txt=sig.|rtf=  \s |} id|fyk/{|txt=g|rtf=\g|}M0|  Fs  |VE|"
            End If

            If dadove_dest = 1 Then
                rl1.RL5_ins_tabella(stm, 1, 0, -1)
            Else
                rx1.RX5_ins_tabella(stm, 1, 0)
            End If

            For ii = 0 To NA1_32_sol(0).Numero - 1

                NA1_00_principale.informa_c.Text = "Nervature : " & ii + 1 & " / " & NA1_32_sol(0).Numero
                NA1_00_principale.informa_c.Refresh()
                ' Five points of the cross section per solution (jj 0 to 4): the centre and the
                ' four arm ends described in the commented text.
                For jj = 0 To 4
                    ' A positive axial force (Nr > 0) picks the tension effective width, and zero
                    ' or negative the compression one. The choice is made per solution, though it
                    ' is repeated for each point.
                    If NA1_32_sol(0).Nr(ii) > 0 Then
                        dttau = NA1_34_ver_anima_beff_tra
                    Else
                        dttau = NA1_34_ver_anima_beff_com
                    End If
                    '
                    stm = NA1_50_ver_servizio_casinodi_(0, ii)
                    stt_str = stm & formatta.formatta2_(jj + 1, "(FD_03)(NP_1)(SC_|)", 1)
                    stt_str = stt_str & formatta.formatta2_(dttau, "(FD_06)(DV_02)(SC_|)", 1)
                    stt_str = stt_str & formatta.formatta2_(NA1_34_ver_ani_1ne_sigma(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                    stt_str = stt_str & formatta.formatta2_(NA1_50_ver_ani_1ne_tau_(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                    stt_str = stt_str & formatta.formatta2_(NA1_50_ver_ani_1ne_sigid_(ii, jj), "(FD_07)(DV_01)(SC_|)", 1)
                    ' As for the gussets, the resistance is yield strength over gammaM0, here
                    ' taken for the thickness chosen above.
                    stt_str = stt_str & formatta.formatta2_(MA4_acc_fyk_eff_(spes_sal, -1, 0) / MA4_gammaM0_(), "(FD_07)(DV_01)(SC_|)", 1)
                    fs_min = NA1_50_ver_ani_1ne_fs_(ii, jj)
                    stt_str = stt_str & formatta.formatta2_(fs_min, "(FD_06)(DV_02)(SC_|)", 1)
                    If fs_peggiore > fs_min Then
                        fs_peggiore = fs_min
                    End If
                    stt_str = stt_str & NA1_50_ver_ani_1ne_controllo_(ii, jj, stringa) & "|" & stringa
                    '
                    If ver_stampa(ii, jj) = 1 Or NA1_ver_relazestesa_(dadove) = 1 Or stt_str.Contains("NO") Then
                        If dadove_dest = 1 Then
                            rl1.RL5_ins_tabella(stt_str, 1, 0, -1)
                        Else
                            rx1.RX5_ins_tabella(stt_str, 1, 0)
                        End If
                    End If
                Next jj
            Next ii

            ' The worst factor over all solutions and points drives the web icon and label,
            ' replacing any previous state.
            If fs_peggiore < 0.9999999 Then
                NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
            Else
                NA1_00_verifiche.PB_ver_anima.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
            End If

            If fs_peggiore < 100 Then
                NA1_00_verifiche.LB_ver_anima.Text = Math.Round(fs_peggiore, 2)
            Else
                NA1_00_verifiche.LB_ver_anima.Text = ">100"
            End If

            ' The caption distinguishes this branch from the no-stiffener one.
            NA1_00_verifiche.Lb_esito_ver_anima.Text = "Anima trave e nervature"

            ' note
            If NA1_ver_relazcommentata_(dadove) = 1 Then

                If dadove_dest = 1 Then
                    rl1.RL5_ins_cambiolinea(1)
                Else
                    rx1.RX5_ins_cambiolinea(1)
                End If

                stm = "Significato delle sigle:"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 2, 2)
                Else
                    rx1.RX5_ins_testo(stm, 2)
                End If

                stm = "nod {|txt==|tab=1|} nodo della sezione a croce esaminato"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=sigma|rtf=\s|} {|txt==|tab=1|} tensione normale agente"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=tau|rtf=\t|} {|txt==|tab=1|} tensione tangenziale agente"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "{|txt=sig.|rtf=\s|} id {|txt==|tab=1|} sigma ideale"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

                stm = "f{|txt=yk|pedice=1|}/{|txt=g|rtf=\g|}{|txt=M0|pedice=1|} {|txt==|tab=1|} tensione resistente"
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            End If

        End If
        '

        If NA1_31_nerv_num = 2 Then

            ' With two stiffeners no web check is run and the label shows "---". Counts above two
            ' change nothing on the web controls.
            NA1_00_verifiche.LB_ver_anima.Text = "---"

        End If

        '
        ' VERIFICA FLESSIONE FLANGIA TRAVE
        '---------------------------------

        If dadove_dest = 1 Then
            rl1.RL5_ins_cambioparagrafo(1)
        Else
            rx1.RX5_ins_cambioparagrafo(1)
        End If


        ' Flange bending is reported for every stiffener count, unlike the web checks above.
        stm = "TRAVE - FLESSIONE FLANGIA [EC3-1-8 6.2.4]"
        If dadove_dest = 1 Then
            rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
        Else
            rx1.RX5_ins_titolo2(stm, 2)
        End If


        If NA1_ver_relazcommentata_(dadove) = 1 Then

            stm = "La resistenza della flangia della trave e' calcolata considerando un elemento a T equivalente e applicando il metodo riportato nella norma {|txt=[UNI EN 1993-1-8 - (6.2.4 e 6.2.5)]|corsivo=1|}."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 1, 2)
            Else
                rx1.RX5_ins_testo(stm, 1)
            End If

            stm = "Il calcolo della lunghezza efficace e' condotto secondo il"
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 0, 2)
            Else
                rx1.RX5_ins_testo(stm, 0)
            End If

            ' The text cites table 6.4 without stiffeners and table 6.5 otherwise. The sentence is
            ' split across two inserts so the table reference completes the previous phrase.
            If NA1_31_nerv_num = 0 Then

                stm = " prospetto 6.4."
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            Else

                stm = " prospetto 6.5."
                If dadove_dest = 1 Then
                    rl1.RL5_ins_testo(stm, 1, 2)
                Else
                    rx1.RX5_ins_testo(stm, 1)
                End If

            End If

            stm = "Si riassumono i valori dei parametri adottati e l'esito della verifica."
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo(stm, 2, 2)
            Else
                rx1.RX5_ins_testo(stm, 2)
            End If

        End If


        stm = "Numero nervature: " & NA1_31_nerv_num
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "Lunghezze efficaci:"
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If

        ' The m2, lambda1, lambda2 and alfa parameters appear only with one or two stiffeners.
        ' Without stiffeners the row is omitted.
        If NA1_31_nerv_num = 1 Or NA1_31_nerv_num = 2 Then
            stm = "   m2= " & Math.Round(NA1_34_ver_flangia_leff_emm2, 1)
            stm = stm & " ; {|txt=lambda|rtf=\l|}1= " & Math.Round(NA1_34_ver_flangia_leff_lambda1, 2)
            stm = stm & " ; {|txt=lambda|rtf=\l|}2= " & Math.Round(NA1_34_ver_flangia_leff_lambda2, 2)
            stm = stm & " ; {|txt=alfa|rtf=\a|}= " & Math.Round(NA1_34_ver_flangia_leff_alfa, 2)

            If dadove_dest = 1 Then
                rl1.RL5_ins_tabella(stm, 1, 0, -1)
            Else
                rx1.RX5_ins_tabella(stm, 1, 0)
            End If
        End If

        stm = "   m= " & Math.Round(NA1_34_ver_flangia_leff_emme, 1)
        stm = stm & "; n= " & Math.Round(NA1_34_ver_flangia_leff_enne, 1)
        stm = stm & "; e= " & Math.Round(NA1_34_ver_flangia_leff_e0, 1)
        ' e1 is shown only when NA1_31_flan_fine_trave is 1. Otherwise the placeholder "***" keeps
        ' the row layout.
        If NA1_31_flan_fine_trave = 1 Then
            stm = stm & "; e1= " & Math.Round(NA1_31_bul_e1, 1)
        Else
            stm = stm & "; e1= ***"
        End If
        stm = stm & "; p= " & Math.Round(NA1_34_ver_flangia_leff_p, 1)

        ' NA1_34_ver_flangia_leff_punmin(1) and (2) hold the governing pattern numbers for the two
        ' effective lengths. Each value is read from NA1_34_ver_flangia_leff_val at that index and
        ' printed with the pattern number in brackets.
        min1 = NA1_34_ver_flangia_leff_val(NA1_34_ver_flangia_leff_punmin(1))

        stm = stm & "; leff1= " & Math.Round(min1, 1) & " (p." & NA1_34_ver_flangia_leff_punmin(1) & ")"
        min1 = NA1_34_ver_flangia_leff_val(NA1_34_ver_flangia_leff_punmin(2))
        stm = stm & "; leff2= " & Math.Round(min1, 1) & " (p." & NA1_34_ver_flangia_leff_punmin(2) & ")"

        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "Momenti plastici resistenti:"
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If

        stm = "   Mpl,1,Rd = " & Math.Round(NA1_34_ver_flangia_MplRd(1), 1)
        stm = stm & " ; Mpl,2,Rd = " & Math.Round(NA1_34_ver_flangia_MplRd(2), 1)
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "Resistenza di progetto:"
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "   FT,1,Rd = " & Math.Round(NA1_34_ver_flangia_FT1Rd, 1)
        stm = stm & " ; FT,2,Rd = " & Math.Round(NA1_34_ver_flangia_FT2Rd, 1)
        stm = stm & " ; FT,1-2,Rd = " & Math.Round(NA1_34_ver_flangia_FT12Rd, 1)
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "Verifica:"
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If

        ' imodo is reused here for the prevailing flange mode. It indexes the pattern number, the
        ' row/group test, the circular-path test and, below, the picture choice.
        imodo = NA1_50_ver_flangia_leff_modo_prevalente_()
        stm = "   percorso " & NA1_34_ver_flangia_leff_punmin(imodo) & " ("
        ' The wording tells individual bolt rows from groups of rows and circular from
        ' non-circular paths, as returned by the two helpers for the prevailing mode.
        If NA1_50_ver_flangia_leff_fila_individuale_(imodo) = 1 Then
            stm = stm & " fila individuale "
        Else
            stm = stm & " gruppo di file "
        End If

        If NA1_50_ver_flangia_leff_perc_circolare_(imodo) = 1 Then
            stm = stm & "- percorso circolare - estremita')"
        Else
            stm = stm & "- percorso non circolare - estremita')"
        End If
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        ' The design resistance is the prevailing value. The note states whether prying forces
        ' were considered, following NA1_31_flan_forze_contatto.
        stm = "   FT,Rd = " & Math.Round(NA1_50_ver_flangia_FTRd_prevalente_(), 1)
        If NA1_31_flan_forze_contatto = 0 Then
            stm = stm & " (valore minimo adottato senza sviluppo di forze di contatto)"
        Else
            stm = stm & " (valore minimo adottato con sviluppo di forze di contatto)"
        End If
        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        stm = "   FT,Ed = " & Math.Round(NA1_34_ver_flangia_FTEd, 1)
        stm = stm & " (num.sol.=" & NA1_34_ver_flangia_punses + 1 & " ; num.bul.=2)"
        ' FTEd is reported per bolt ("num.bul.=2") but the demand passed to the factor helper is
        ' twice that. With FTEd = 400 the helper compares the resistance against 800.
        fs_peggiore = NA1_50_fs_(NA1_50_ver_flangia_FTRd_prevalente_(), NA1_34_ver_flangia_FTEd * 2)
        stm = stm & " ; Fs = " & Math.Round(fs_peggiore, 2)
        ' The flange check updates its own icon and label directly, with no worst-factor tracking.
        ' A failure sets message flag 10 for the final list.
        If fs_peggiore < 0.9999999 Then
            stm = stm & "  NON VERIFICATO (10)"
            NA1_34_ver_msg_attivo(10) = 1
            NA1_00_verifiche.PB_ver_flangia.Image = NA1_00_verifiche.ImageList1.Images.Item("non_verificato")
        Else
            stm = stm & " VERIFICATO"
            NA1_00_verifiche.PB_ver_flangia.Image = NA1_00_verifiche.ImageList1.Images.Item("verificato")
        End If

        If fs_peggiore < 100 Then
            NA1_00_verifiche.LB_ver_flangia.Text = Math.Round(fs_peggiore, 2)
        Else
            NA1_00_verifiche.LB_ver_flangia.Text = ">100"
        End If


        If dadove_dest = 1 Then
            rl1.RL5_ins_tabella(stm, 1, 0, -1)
        Else
            rx1.RX5_ins_tabella(stm, 1, 0)
        End If


        ' note
        If NA1_ver_relazcommentata_(dadove) = 1 Then
            '
            If dadove_dest = 1 Then
                rl1.RL5_ins_cambiolinea(1)
            Else
                rx1.RX5_ins_cambiolinea(1)
            End If
            '
            '
            If dadove_dest = 1 Then
                rl1.RL5_ins_testo("L'immagine seguente mostra il meccanismo di collasso della flangia che si verifica nel caso in esame. Per le formule di l{|txt=eff|pedice=1|} si fa riferimento all'{|txt=EC3-1-8 (prospetto 6.4).|corsivo=1|}", 2, 2)
                rl1.RL5_ins_cambioparagrafo(1)
            End If

            If dadove_dest = 1 Then
                ' Patterns 0 to 7 select pictures pbox_(7) to pbox_(14), an offset of seven, so
                ' pattern 3 shows pbox_(10). Any other pattern adds no picture, but the paragraph
                ' break still follows.
                If NA1_34_ver_flangia_leff_punmin(imodo) = 0 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(7), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 1 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(8), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 2 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(9), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 3 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(10), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 4 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(11), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 5 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(12), -1, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 6 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(13), 50, -1, 1, 1)
                ElseIf NA1_34_ver_flangia_leff_punmin(imodo) = 7 Then
                    Call rl1.RL5_ins_immagine_da_pictureBox(NA1_00_immagini.pbox_(14), 50, -1, 1, 1)
                End If
                rl1.RL5_ins_cambioparagrafo(1)
            End If

        End If

        ' The failed-checks heading appears only when at least one message flag is active, so a
        ' fully verified joint ends after the flange section.
        If NA1_50_ver_esiste_almeno_un_messaggio_(-1) = 1 Then

            If dadove_dest = 1 Then
                rl1.RL5_ins_cambioparagrafo(1)
            Else
                rx1.RX5_ins_cambioparagrafo(1)
            End If


            stm = "VERIFICHE NON SUPERATE"
            If dadove_dest = 1 Then
                rl1.RL5_ins_titolo2(stm, 2, -1, -1, 0)
            Else
                rx1.RX5_ins_titolo2(stm, 2)
            End If


            ' Flags are read from index 1 up to NA1_34_ver_msg_nro inclusive. Each active one
            ' prints its number and ")" on one line, followed by its stored text.
            For ii = 1 To NA1_34_ver_msg_nro
                If NA1_34_ver_msg_attivo(ii) <> 0 Then

                    stm = formatta.formatta2_(ii, "(FD_02)(NP_1)", 1) & ") "
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 0, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 0)
                    End If

                    stm = NA1_34_ver_msg_testo(ii)
                    If dadove_dest = 1 Then
                        rl1.RL5_ins_testo(stm, 1, 2)
                    Else
                        rx1.RX5_ins_testo(stm, 1)
                    End If

                End If

            Next


        End If

        If dadove_dest = 1 Then
            ' Closing must come after every insert call, including the optional failed-checks
            ' list.
            rl1.RL5_chiusura_file()
        Else
            rx1.RX5_chiusura_file()
        End If

        ' The verification text box on the form is scrolled back to its start with no selection.
        NA1_00_verifiche.RT_verifiche.SelectionStart = 0
        NA1_00_verifiche.RT_verifiche.SelectionLength = 0

        ' Clears the progress text set in the check loops, so the main form no longer shows the
        ' last section counter.
        NA1_00_principale.informa_c.Text = ""

    End Sub


End Module
