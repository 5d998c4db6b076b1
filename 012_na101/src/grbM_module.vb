Module grbM_module
    ''' <summary>
    ''' This is the title shown on this module's message boxes.
    ''' </summary>
    Private GR4_TITOLOLOC As String = "GESTIONE FILE GRB"

#Region "Salva file grb"
    ''' <summary>
    ''' Salva un file grb sotto un determinato  nome , non autoportante
    ''' </summary>
    ''' <param name="gbf">File del nuovo 3D</param>
    ''' <param name="nomfil">Nome del file da salvare (compresa l'estensione .GRB)</param>
    ''' <param name="ritorno">=0 errore in salvataggio</param>
    ''' <remarks></remarks>
    Public Sub gr5_salvagrb(ByVal gbf As grbC_file, ByVal nomfil As String, _
                            ByRef ritorno As Integer, _
                            Optional ByVal scalagrb As Double = 50, _
                            Optional ByVal unitamisura As Integer = 1)

        ritorno = 1
        Try
            ' Append is False, so an existing file is truncated when the writer is created. Using
            ' disposes the writer even when writing throws.
            Using pf1 As New System.IO.StreamWriter(nomfil, False, System.Text.Encoding.Default)
                gr6_salvGrb_IntestazioneNoAutoport(pf1, scalagrb, unitamisura) 'scrive l'intestazione .GRB non autoportante
                gr6_salvagrb_Corpo(gbf, pf1) ' Scrittura del corpo

                pf1.Close() 'chiusura del file .grb
            End Using

        Catch ex As Exception
            ritorno = 0
            MsgBox("Errore in scrittura del file " & nomfil & vbCr & "Try: " & ex.Message, MsgBoxStyle.Information, GR4_TITOLOLOC)
        End Try
    End Sub

    ''' <summary>
    ''' Salva un file in formato grb autoportante copiando la parte iniziale del file modello da cui eredita 
    ''' gli stili
    ''' </summary>
    ''' <param name="gbf">Nuovo file in formato grbC_file</param>
    ''' <param name="nomfil">Nome del nuovo file grb</param>
    ''' <param name="gbm">Modello grb che ha fornito gli stili al nuovo file</param>
    ''' <param name="ritorno">=0 errore </param>
    ''' <remarks></remarks>
    Public Sub gr5_salvGrbAutoport(ByVal gbf As grbC_file, ByVal nomfil As String, ByVal gbm As grbC_modello, _
                                   ByRef ritorno As Integer, _
                                   Optional ByVal scalagrb As Double = 50, _
                                    Optional ByVal unitamisura As Integer = 1)

        ritorno = 1
        On Error GoTo errore

        ' Encoding.Default is the system ANSI code page, so non-ASCII names depend on the
        ' machine's regional settings.
        Dim pf1 As New System.IO.StreamWriter(nomfil, False, System.Text.Encoding.Default)
        gr6_salvGrb_IntestazioneSiAutoport(gbm, pf1, ritorno, scalagrb, unitamisura) 'scrittura dell'intestazione fino al set delle distinte
        ' The header routine has its own error handler and has already shown its message. Jumping
        ' to esci avoids a second message and only closes the output.
        If ritorno = 0 Then GoTo esci

        gr6_salvagrb_Corpo(gbf, pf1) ' Scrittura del corpo

        pf1.Close() 'chiusura del file .grb
        On Error GoTo 0
        Exit Sub
' This path is reached for errors raised in this routine or in gr6_salvagrb_Corpo.
errore:
        On Error GoTo 0
        ritorno = 0
        If pf1 IsNot Nothing Then pf1.Close()
        MsgBox("Errore in scrittura del file " & nomfil, MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
        Exit Sub
esci:
        On Error GoTo 0
        ritorno = 0
        pf1.Close()
    End Sub


    ''' <summary>
    ''' Scrive la prima parte del file .grb copiando l'intestazione dal modello originale (gbm)
    ''' </summary>
    ''' <param name="gbm">file .grb del modello  che fornisce gli stili ai nuovi oggetti creati</param>
    ''' <param name="pf1">File sul quale si sta effettuando la copia</param>
    ''' <param name="ritorno">Se =0 in uscita la procedura si è conclusa con errore</param>
    ''' <remarks></remarks>
    Private Sub gr6_salvGrb_IntestazioneSiAutoport(ByVal gbm As grbC_modello, ByVal pf1 As System.IO.StreamWriter, _
                                                     ByRef ritorno As Integer, _
                                                    Optional ByVal scalagrb As Double = 50, _
                                                     Optional ByVal unitamisura As Integer = 1)
        Dim i As Integer
        Dim ris1 As String
        Dim b1 As Integer
        ritorno = 1
        On Error GoTo errore


        Dim pf As New System.IO.StreamReader(gbm.gr2_nomfilModello) ' Apertura del file modello

        ' The template's first two lines are read and discarded. They are replaced by the version
        ' "11" and by the scale line built from scalagrb and unitamisura.
        ris1 = pf.ReadLine()
        ris1 = pf.ReadLine()


        pf1.WriteLine("11")

        ' non leggo le scale del modello
        ris1 = VarBan.VarieBanali.recordperfile_(scalagrb, unitamisura, 1, "", "", 0, 20)

        pf1.WriteLine(ris1)


        ris1 = pf.ReadLine

        ' The template's text style count must equal gr2_stt_numero. If it differs, the counts
        ' below would read the wrong number of lines, so the error path closes the template and
        ' sets ritorno to 0.
        i = VarBan.VarieBanali.Valore_(ris1, " ")
        If i <> gbm.gr2_stt_numero Then
            MsgBox("Lettura del file :" & vbCr & gbm.gr2_nomfilModello & vbCr & "Numero di stili testo non corretto.", MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
            GoTo errore
        End If

        pf1.WriteLine(gbm.gr2_stt_numNew & "  [Stili testi]")

        ' The first gr2_stt_numero styles are copied line for line from the template, so they keep
        ' their indexes. Styles from gr2_stt_numero up to gr2_stt_numNew - 1 are written from the
        ' in-memory arrays. For example, with numero 5 and numNew 7, indexes 0 to 4 are copied and
        ' 5 and 6 are generated. Pointers such as dqf.pdpslt rely on this order.
        For i = 0 To gbm.gr2_stt_numNew - 1
            If i <= gbm.gr2_stt_numero - 1 Then 'leggo il record dal file .grb modello
                ris1 = pf.ReadLine ' nome dello stile
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' dati generali
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' font
                pf1.WriteLine(ris1)
            Else
                pf1.WriteLine(gbm.gr2_stt_nome(i))
                pf1.WriteLine(VarBan.VarieBanali.recordperfile_(gbm.gr2_stt_base(i), gbm.gr2_stt_altez(i), gbm.gr2_stt_slant(i), gbm.gr2_stt_colore(i), "", 0, 20))
                pf1.WriteLine(gbm.gr2_stt_font(i))
            End If
        Next


        ' This section is copied unchanged: a count line followed by four lines per entry.
        ris1 = pf.ReadLine
        pf1.WriteLine(ris1)
        i = VarBan.VarieBanali.Valore_(ris1, " ")
        For kc = 0 To i - 1
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
        Next


        ris1 = pf.ReadLine ' numero di stili quota 
        i = VarBan.VarieBanali.Valore_(ris1, " ")
        If i <> gbm.gr2_stq_numero Then
            MsgBox("Lettura del file :" & vbCr & gbm.gr2_nomfilModello & vbCr & "Numero di stili quote non corretto.", MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
            GoTo errore
        End If
        ' The count written includes styles added by gr7_aggiungi_stili_quota_assenti_in_modello.
        pf1.WriteLine(gbm.gr2_stq_numNew & "  [Stili quote]")

        For i = 0 To gbm.gr2_stq_numNew - 1
            If i <= gbm.gr2_stq_numero - 1 Then 'leggo il record dal file .grb modello
                ris1 = pf.ReadLine 'nome dello stile
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' visibilità 
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' dati generali 
                pf1.WriteLine(ris1)

                ' The first value of the general-data line is a flag: any value other than 1 means
                ' one extra line, the head fill colour, follows it. Dimension style records are
                ' therefore six or seven lines long, and copying must read this flag to stay
                ' aligned with the template.
                b1 = VarBan.VarieBanali.Valore_(ris1, " ")
                If b1 <> 1 Then 'triangolini o punti rotondi
                    ris1 = pf.ReadLine ' [S] colore interno testa (S=triangolino sinistro; D=triangolino destro)
                    pf1.WriteLine(ris1)
                End If


                ris1 = pf.ReadLine ' font 
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' decimali e molteplicità testo
                pf1.WriteLine(ris1)
                ris1 = pf.ReadLine ' lunghezza barra e legabilità distanza
                pf1.WriteLine(ris1)
            Else 'lo stile non esiste : lo copio 
                pf1.WriteLine(gbm.gr2_stq_nome(i))
                pf1.WriteLine(gbm.gr2_stq_stile(i))
                pf1.WriteLine(VarBan.VarieBanali.recordperfile_("0", gbm.gr2_stq_base(i), gbm.gr2_stq_altez(i), gbm.gr2_stq_slant(i), "", 0, 20))
                pf1.WriteLine(gbm.gr2_stq_font(i))
                pf1.WriteLine(VarBan.VarieBanali.recordperfile_(gbm.gr2_stq_decima(i), gbm.gr2_stq_disTes(i), gbm.gr2_stq_fatSca(i), "", "", 0, 20))
                pf1.WriteLine(VarBan.VarieBanali.recordperfile_(gbm.gr2_stq_altBar(i), gbm.gr2_stq_L1m(i), gbm.gr2_stq_L2m(i), "", "", 0, 20))
                pf1.WriteLine(VarBan.VarieBanali.recordperfile_(gbm.gr2_stq_colTes(i), gbm.gr2_stq_colLin(i), gbm.gr2_stq_colMar(i), "", "", 0, 20))
            End If
        Next


        ' The count line is copied as is, and each entry is then copied according to its flags.
        ris1 = pf.ReadLine
        pf1.WriteLine(ris1)
        i = VarBan.VarieBanali.Valore_(ris1, " ")
        For kc = 0 To i - 1
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)

            b1 = VarBan.VarieBanali.Valore_(ris1, " ")
            If b1 <> 1 Then
                ris1 = pf.ReadLine
                pf1.WriteLine(ris1)
            End If

            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)

            b1 = VarBan.VarieBanali.Valore_(ris1, " ")
            If b1 <> 1 Then
                ris1 = pf.ReadLine
                pf1.WriteLine(ris1)
            End If
            ris1 = pf.ReadLine
            pf1.WriteLine(ris1)

        Next

        ' The template is not read past this point. Its lists are never carried over, and the
        ' count written here is always 0.
        pf1.WriteLine("0   [Schede DISTINTE]") ' Scrittura del comando per non elaborare le schede distinta


        pf.Close()

        On Error GoTo 0
        Exit Sub
errore:
        On Error GoTo 0
        ritorno = 0
        If pf IsNot Nothing Then pf.Close()
        MsgBox("Errore in lettura del file " & gbm.gr2_nomfilModello, MsgBoxStyle.Exclamation, GR4_TITOLOLOC)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Scrive l'intestazione contenente i tipi di scala per file .grb non autoportante
    ''' </summary>
    ''' <param name="pf1"></param>
    ''' <param name="scalagrb"></param>
    ''' <param name="unitamisura"></param>
    ''' <remarks></remarks>
    Private Sub gr6_salvGrb_IntestazioneNoAutoport(ByVal pf1 As System.IO.StreamWriter, _
                                                    Optional ByVal scalagrb As Double = 50, _
                                                     Optional ByVal unitamisura As Integer = 1)
        Dim ris1 As String

        pf1.WriteLine("11") ' Scrittura della versione
        ris1 = VarBan.VarieBanali.recordperfile_(scalagrb, unitamisura, 0, "", "", 0, 20) ' Scrittura delle scale e delle unità di misura
        pf1.WriteLine(ris1)

        ' Every style section is empty. Styles referenced by the body are therefore not defined in
        ' this file.
        pf1.WriteLine("                   0  [stili testo]")
        pf1.WriteLine("                   0  [stili tratteggio]")
        pf1.WriteLine("                   0  [stili quote]")
        pf1.WriteLine("                   0  [stili armature]")
        pf1.WriteLine("                   0  [distinte]")

    End Sub

    ''' <summary>
    ''' Scrive il corpo del file .grb
    ''' </summary>
    ''' <param name="gbf">File in fromato grbC_file</param>
    ''' <param name="pf1"></param>
    ''' <remarks></remarks>
    Private Sub gr6_salvagrb_Corpo(ByVal gbf As grbC_file, ByVal pf1 As System.IO.StreamWriter)
        Dim i, j, k As Integer
        Dim ris1 As String
        Dim minX, maxX, minY, maxY As Double
        ' Str puts a leading space before non-negative numbers, so the counts are written in that
        ' form.
        pf1.WriteLine(Str(gbf.num_liv) & "  [livelli]") ' scrittura dei livelli
        For i = 0 To gbf.num_liv - 1
            pf1.WriteLine(gbf.des_liv(i))
        Next

        ' The extents start from coordinate 0 and widen over the rest. For example, x values 2, -1
        ' and 5 give minX -1 and maxX 5.
        minX = gbf.x_coor(0)
        maxX = gbf.x_coor(0)
        minY = gbf.y_coor(0)
        maxY = gbf.y_coor(0)

        For i = 1 To gbf.n_coor - 1
            minX = System.Math.Min(minX, gbf.x_coor(i))
            maxX = System.Math.Max(maxX, gbf.x_coor(i))
            minY = System.Math.Min(minY, gbf.y_coor(i))
            maxY = System.Math.Max(maxY, gbf.y_coor(i))
        Next

        ris1 = VarBan.VarieBanali.recordperfile_(minX, maxX, "", "", "", 0, 20)
        pf1.WriteLine(ris1)
        ris1 = VarBan.VarieBanali.recordperfile_(minY, maxY, "", "", "", 0, 20)
        pf1.WriteLine(ris1)


        pf1.WriteLine(Str(gbf.n_coor) & "  [coordinate]")


        ' Coordinates are written in index order. Their position in the file is their index, and
        ' the later records refer to them by it.
        For i = 0 To gbf.n_coor - 1
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.x_coor(i), gbf.y_coor(i), "", "", "", 0, 20)
            pf1.WriteLine(ris1)
        Next

        pf1.WriteLine(Str(gbf.num_pun) & "  [punti]") ' scrittura dei punti
        For i = 0 To gbf.num_pun - 1
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.coor_pun(i), gbf.colo_pun(i), gbf.tipo_pun(i), gbf.pLiv_pun(i), "", 0, 20)
            pf1.WriteLine(ris1)
        Next

        pf1.WriteLine(Str(gbf.num_lin) & "  [linee]") ' Scrittura delle linee
        For i = 0 To gbf.num_lin - 1
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_c1_lin(i), gbf.p_c2_lin(i), "", "", "", 0, 20)
            pf1.WriteLine(ris1)
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.colo_lin(i), gbf.tipo_lin(i), gbf.pLiv_lin(i), "", "", 0, 20)
            pf1.WriteLine(ris1)

        Next

        pf1.WriteLine(Str(gbf.num_CerAr) & "  [cerchi/archi]") ' Scrittura dei cerchi/archi
        For i = 0 To gbf.num_CerAr - 1
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_c1_CerAr(i), gbf.p_c2_CerAr(i), gbf.p_c3_CerAr(i), "", "", 0, 20)
            pf1.WriteLine(ris1)
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.colo_CerAr(i), gbf.tipo_CerAr(i), gbf.pLiv_CerAr(i), "", "", 0, 20)
            pf1.WriteLine(ris1)
        Next


        pf1.WriteLine(Str(gbf.num_txt) & "  [testi]") 'Scrittura dei testi

        For i = 0 To gbf.num_txt - 1

            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_coo_txt(i), gbf.p_stl_txt(i), gbf.incli_txt(i), gbf.p_Liv_txt(i), gbf.allin_txt(i), 0, 20)
            pf1.WriteLine(ris1)
            pf1.WriteLine(gbf.testo_txt(i))
        Next

        ' The hatch section is always written empty.
        pf1.WriteLine("                   0  [tratteggi]") 'scrittura tratteggi
        pf1.WriteLine("                   0") 'scrittura della fine dello stream dei tratteggi

        pf1.WriteLine(Str(gbf.num_quo) & "  [quote]") 'scrittura delle quote

        For i = 0 To gbf.num_quo - 1

            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_c1_quo(i), gbf.p_c2_quo(i), gbf.p_c3_quo(i), gbf.direz_quo(i), "", 0, 20)
            pf1.WriteLine(ris1)
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_stl_quo(i), gbf.dista_quo(i), gbf.p_Liv_quo(i), "", "", 0, 20)
            pf1.WriteLine(ris1)
            pf1.WriteLine(gbf.testo_quo(i))
        Next

        'scrittura armature
        pf1.WriteLine(Str(gbf.num_fer) & "  [armature]")
        For i = 0 To gbf.num_fer - 1 'scrittura armature
            'numero stile e codice fabbricazione
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_stile___fer(i), "", "", "", "", 0, 20)
            pf1.WriteLine(ris1)

            'legabilità codice fabbricazione (Formato)
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_formato_fer(i), "", "", "", "", 0, 20)
            pf1.WriteLine(ris1)

            'numerosità caratterizzata diametro e passo
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.num_ferr1_fer(i), gbf.num_ferr2_fer(i), gbf.diametro__fer(i), gbf.passo_____fer(i), "", 0, 20)
            pf1.WriteLine(ris1)

            'lunghezza elemento e multiplo 
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.lung_Fer__fer(i), gbf.num_ripet_fer(i), gbf.p_livello_fer(i), gbf.p_cooIniz_fer(i), "", 0, 20)
            pf1.WriteLine(ris1)

            'eventualmente scrittura informazioni trattini
            pf1.WriteLine(Str(gbf.num_tratt_fer(i))) ' numero totale di trattini associati
            For j = 0 To gbf.num_tratt_fer(i) - 1
                'loop di ripetizione trattini
                k = gbf.dp3_pcf_Fer_(i, j)

                ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_coorFin_fer(k), gbf.dis_quTra_fer(k), gbf.pos_quTra_fer(k), "", "", 0, 20)
                pf1.WriteLine(ris1)
                ' Each tick gets the same fixed text, not text taken from the drawing.
                ris1 = VarBan.VarieBanali.recordperfile_("Stringa_di_default", "", "", "", "", 0, 20)
                pf1.WriteLine(ris1)
            Next
            'scrittura del testo di base 
            pf1.WriteLine("                   1") 'indica se c'è il testo di base da associare alle singole coordinate
            ris1 = VarBan.VarieBanali.recordperfile_(gbf.p_coorTes_fer(i), gbf.p_inclTes_fer(i), 1, "", "", 0, 20)
            pf1.WriteLine(ris1)
            ris1 = VarBan.VarieBanali.recordperfile_("Stringa_di_default", "", "", "", "", 0, 20)
            pf1.WriteLine(ris1)

            ' Every bar record ends with this fixed line.
            pf1.WriteLine("                  -1                   0                   0")

        Next
    End Sub
#End Region

#Region "Ricalcoli (visibilità/colori e stili)"

    ''' <summary>
    ''' Aggiunge al 3D tutti gli stili quota presenti nel grafico DolmenPlan ma assenti nel modello 'gbm'
    ''' Aggiorna inoltre i rimandi agli stili quota in dqf da usare poi per l'aggiornamento del 3D usando gli stili
    ''' quota di dqf
    ''' </summary>
    ''' <param name="gbm">Documento che funge da templete per gli stili DolmenPlan non trovati in 'gbf'</param>
    ''' <param name="stilequotaDP">Stile di default da impostare da DolmenPlan</param>
    ''' <param name="ritorno"></param>
    ''' <remarks></remarks>
    Public Sub gr7_aggiungi_stili_quota_assenti_in_modello(ByVal gbm As grbC_modello, ByVal stilequotaDP As String, ByRef ritorno As Integer)
        Dim i, j, nst As Integer
        Dim nst_des As String
        Dim nst_des_new As String
        Dim coldka As Integer
        Dim colpka As Integer
        ritorno = 1
        ' Only entries with ddpslq = 2 are matched and added. Other types keep their pointer
        ' unchanged.
        For i = 0 To dqf.nroslq - 1
            'se lo stile quota è un esistente quota...
            If dqf.ddpslq(i) = 2 Then
                nst = -1
                ' Names are compared after passing both sides through stringaSenzaSpazi_.
                nst_des = VarBan.VarieBanali.stringaSenzaSpazi_(dqf.desslq(i), 0)
                ' The search covers gr2_stq_numNew, not only the template styles. A name added
                ' earlier in this loop is therefore found again for a later entry with the same
                ' name, and no second copy is added. The first match wins.
                For j = 0 To gbm.gr2_stq_numNew - 1
                    nst_des_new = VarBan.VarieBanali.stringaSenzaSpazi_(gbm.gr2_stq_nome(j), 0)
                    If nst_des = nst_des_new Then
                        nst = j
                        Exit For
                    End If
                Next


                ' gr3_aggiungiStileQuota_ returns the index of the new style. That style is then
                ' written by the generated branch of gr6_salvGrb_IntestazioneSiAutoport, because
                ' it lies beyond gr2_stq_numero.
                If nst = -1 Then ' lo stile non è presente nella collezione al 3D
                    coldka = VarBan.VarieBanDrawing.ColDolmenDaWin_(dqf.cotslq(i), 8)  'colore testi
                    colpka = VarBan.VarieBanDrawing.ColDolmenDaWin_(dqf.copslq(i), 8)  'colore linee

                    nst = gbm.gr3_aggiungiStileQuota_(dqf.desslq(i), ritorno, stilequotaDP, 9999, _
                                                      dqf.altslq(i), 0, "Courier New", dqf.decslq(i), _
                                                      dqf.ditslq(i), 1, -1, dqf.dipslq(i), _
                                                           dqf.dipslq(i), coldka, colpka, -1)
                    ' On failure the loop stops. Entries already processed keep their new pdpslq
                    ' values, and later entries keep their old ones.
                    If ritorno = 0 Then Exit Sub
                End If
                ' The pointer is set whether the style was found or added.
                dqf.pdpslq(i) = nst 'aggiorna il rimando agli stili quota creati in gbm per Dolmen 
            End If
        Next
    End Sub
    ''' <summary>
    ''' Aggiunge al 3D tutti gli stili testo presenti nel grafico DolmenPlan ma assenti negli stili testo del 3D
    ''' </summary>
    ''' <param name="gbm">Modello GRB che  funge da templete per gli stili DolmenPlan non trovati in 'gbf'</param>
    ''' <param name="ritorno"></param>
    ''' <remarks></remarks>
    Public Sub gr7_aggiungi_stili_testo_assenti_in_modello(ByVal gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        Dim i, j, nst, k As Integer
        Dim nst_des As String
        Dim nst_des_new As String
        Dim coldka As Integer
        Dim altka As Double
        ritorno = 1
        For i = 0 To dqf.nroslt - 1
            'se lo stile è uno stile testo...
            If dqf.ddpslt(i) = 1 Then
                nst = -1
                nst_des = VarBan.VarieBanali.stringaSenzaSpazi_(dqf.desslt(i), 0)
                For j = 0 To gbm.gr2_stt_numNew - 1
                    nst_des_new = VarBan.VarieBanali.stringaSenzaSpazi_(gbm.gr2_stt_nome(j), 0)
                    If nst_des = nst_des_new Then
                        nst = j
                        Exit For
                    End If
                Next


                If nst = -1 Then ' lo stile non è presente nella collezione al 3D
                    ' k is 2 for bold and 0 otherwise. The reverse update in
                    ' gr7_aggiornaStiliTestoDaDolmenplan treats a slant above 1 as bold, so 2
                    ' passes that test and 0 does not.
                    If dqf.grsslt(i) = True Then
                        k = 2
                    Else
                        k = 0
                    End If
                    coldka = VarBan.VarieBanDrawing.ColDolmenDaWin_(dqf.colslt(i), 8)
                    altka = dqf.altslt(i)

                    nst = gbm.gr3_aggiungiStileTesto_(dqf.desslt(i), ritorno, 9999, altka, k, coldka, "Courier New")
                    If ritorno = 0 Then Exit Sub
                End If
                dqf.pdpslt(i) = nst 'aggiorna il rimando agli stili testo creati in gbm per Dolmen 
            End If
        Next
    End Sub

    ''' <summary>
    ''' Aggiorna altezza, colore e grassetto degli stili testo di DolmenPlan dagli stili puntati nel modello 'gbm'
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub gr7_aggiornaStiliTestoDaDolmenplan(ByVal gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        Dim i, nst As Integer

        ritorno = 1
        For i = 0 To dqf.nroslt - 1 'gestione stili
            nst = dqf.pdpslt(i) 'puntatore allo stile nelle tabelle standard DolmenAN e grbC_file
            If dqf.ddpslt(i) = 1 Then 'è uno stile testo
                ' Trasferimento delle caratteristiche dello stile
                If nst > gbm.gr2_stt_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile testo di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_stt_altez(nst)
                dqf.colslt(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_stt_colore(nst))
                ' A style named "1" is never marked bold. Otherwise bold means a slant value above
                ' 1.
                If gbm.gr2_stt_nome(nst) <> "1" And gbm.gr2_stt_slant(nst) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If

            ElseIf dqf.ddpslt(i) = 2 Then
                'è uno stile quota 
                ' Trasferimento delle caratteristiche dello stile

                If nst > gbm.gr2_stq_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile quota di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_stq_altez(nst)
                dqf.colslt(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_stq_colTes(nst))
                If gbm.gr2_stq_nome(nst) <> "1" And gbm.gr2_stq_slant(nst) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If
            ElseIf dqf.ddpslt(i) = 3 Then
                'è uno stile  armatura FE
                ' Trasferimento delle caratteristiche dello stile

                If nst > gbm.gr2_sta_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_sta_desFe_alt(nst)
                dqf.colslt(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_sta_desFe_col(nst))
                If gbm.gr2_sta_nome(nst) <> "1" And gbm.gr2_sta_desFe_sla(nst) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If

            ElseIf dqf.ddpslt(i) = 4 Then
                'è uno stile  armatura QUO
                ' Trasferimento delle caratteristiche dello stile
                If nst > gbm.gr2_sta_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslt(i) = gbm.gr2_sta_quo_alt(nst)
                dqf.colslt(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_sta_quo_col(nst))
                If gbm.gr2_sta_nome(nst) <> "1" And gbm.gr2_sta_quo_sla(nst) > 1 Then
                    dqf.grsslt(i) = True
                Else
                    dqf.grsslt(i) = False
                End If

            End If
        Next
    End Sub
    ''' <summary>
    ''' Effettua la taratura degli stili nella struttura dati delle quote presenti in memoria DolmenPlanf.
    ''' </summary>
    ''' <param name="ritorno">=0 error</param>
    ''' <remarks></remarks>
    Public Sub gr7_aggiornaStiliQuotaDaDolmenplan(ByVal gbm As grbC_modello, Optional ByRef ritorno As Integer = 1)
        Dim i, nst As Integer

        ritorno = 1
        For i = 0 To dqf.nroslq - 1 'gestione stili quota
            nst = dqf.pdpslq(i) 'puntatore allo stile nelle tabelle standard DolmenAN e grbC_file
            ' For a text style, only the height and text colour are taken. Line colour, decimals
            ' and distance keep their previous values.
            If dqf.ddpslq(i) = 1 Then 'è uno stile testo
                ' Trasferimento delle caratteristiche dello stile di testo
                If nst > gbm.gr2_stt_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile testo di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_stt_altez(nst)
                dqf.cotslq(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_stt_colore(nst))

            ElseIf dqf.ddpslq(i) = 2 Then
                'è uno stile quota 
                ' Trasferimento delle caratteristiche dello stile

                If nst > gbm.gr2_stq_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile quota di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_stq_altez(nst)
                dqf.cotslq(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_stq_colTes(nst))
                dqf.copslq(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_stq_colLin(nst))
                dqf.decslq(i) = gbm.gr2_stq_decima(nst)
                ' The sign of the text distance is dropped, so ditslq is never negative. For
                ' example, -3 becomes 3.
                dqf.ditslq(i) = Math.Abs(gbm.gr2_stq_disTes(nst))
                ' For style "C" the stored distance is twice L1m. For example, L1m = 2.5 gives
                ' dipslq = 5.
                If gbm.gr2_stq_stile(nst) = "C" Then
                    dqf.dipslq(i) = gbm.gr2_stq_L1m(nst) * 2
                Else
                    dqf.dipslq(i) = gbm.gr2_stq_L1m(nst)
                End If


            ElseIf dqf.ddpslq(i) = 3 Then
                'è uno stile  armatura FE
                ' Trasferimento delle caratteristiche dello stile
                If nst > gbm.gr2_sta_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_sta_desFe_alt(nst)
                dqf.cotslq(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_sta_desFe_col(nst))
                dqf.ditslq(i) = Math.Abs(gbm.gr2_sta_desFe_dtl(nst))

            ElseIf dqf.ddpslq(i) = 4 Then
                'è uno stile  armatura QUO
                ' Trasferimento delle caratteristiche dello stile
                If nst > gbm.gr2_sta_numero - 1 Or nst < 0 Then
                    ritorno = 0
                    MsgBox("Puntatore allo stile armature di DolmenPlan non corretto." & vbCr & "Stile puntato: " & (nst + 1), MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                dqf.altslq(i) = gbm.gr2_sta_quo_alt(nst)
                dqf.cotslq(i) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(gbm.gr2_sta_quo_col(nst))
                dqf.ditslq(i) = Math.Abs(gbm.gr2_sta_quo_dtq(nst))

            End If
        Next

    End Sub


#End Region


End Module
