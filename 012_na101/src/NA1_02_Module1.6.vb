' Sets up the node-check parameters, reads a 3D structure to find the node's members, and imports
' loads and geometry from it. NA1_50_GenparRiempi defines the parameter tree, and
' NA1_50_GenparLancia edits it through a working copy. NA1_50_aste_da_nodo3d_base scans the base
' node list in NA1_32_sol(1), which the add and remove routines keep compact. For each node it
' finds the raccordo, arcareccio, sbalzo and left and right beam members, and checks every node
' against the first. NA1_50_importa_geometria_3d then takes profiles and inclination from the
' first node. NA1_50_importa_sollecitazioni_3d turns the results of the active load cases into one
' load entry per case, section and node.
Imports p_leggi3D
Imports p_genPar
Imports p_gest.gest
Imports na101.VarBan

Partial Module NA1_02_Module1

    ''' <summary>
    ''' Upper bound on NA1_32_sol(db1).Numero. NA1_50_importa_sollecitazioni_3d stops with a message
    ''' instead of creating an entry beyond it.
    ''' </summary>
    Public Const NA1_30_MAXSOL As Integer = 3700  'deve essere come il valore posto in CSC1 

    ''' <summary>
    ''' 60 degrees in radians, about 1.047. Members steeper than this are never kept as arcareccio
    ''' or sbalzo candidates, and the geometry import rejects an arcareccio above it.
    ''' </summary>
    Public Const NA1_30_MAX_INCLINAZIONE_ARCARECCIO As Double = Math.PI / 180 * 60


    ''' <summary>
    ''' Returns 1 when entries punse1 and punse2 of db1 match on all six components read through
    ''' NA1_50_sol_valore_. It returns 0 at the first pair that differs by more than 1e-7 in
    ''' absolute value. For example, Nr 10.00000005 against 10.0 counts as equal, but 10.000001
    ''' against 10.0 does not.
    ''' </summary>
    Public Function NA1_50_sol_confronto_uguali_(ByVal db1 As Integer, ByVal punse1 As Integer, ByVal punse2 As Integer) As Integer

        Dim puntip As Integer
        Dim v1 As Double, v2 As Double

        For puntip = 0 To 5
            v1 = NA1_50_sol_valore_(db1, punse1, puntip)
            v2 = NA1_50_sol_valore_(db1, punse2, puntip)
            If Math.Abs(v1 - v2) > 0.0000001 Then Return 0
        Next

        Return 1

    End Function

    ''' <summary>
    ''' Maps index 0..5 to Nr, Ty, Tz, MomT, MomY and MomZ of entry punses. Any index outside 0..4,
    ''' including negatives, falls to MomZ, so callers must stay in range to read a specific
    ''' component.
    ''' </summary>
    Public Function NA1_50_sol_valore_(ByVal db1 As Integer, ByVal punses As Integer, ByVal puntip As Integer) As Double

        If puntip = 0 Then
            NA1_50_sol_valore_ = NA1_32_sol(db1).Nr(punses)
        ElseIf puntip = 1 Then
            NA1_50_sol_valore_ = NA1_32_sol(db1).Ty(punses)
        ElseIf puntip = 2 Then
            NA1_50_sol_valore_ = NA1_32_sol(db1).Tz(punses)
        ElseIf puntip = 3 Then
            NA1_50_sol_valore_ = NA1_32_sol(db1).MomT(punses)
        ElseIf puntip = 4 Then
            NA1_50_sol_valore_ = NA1_32_sol(db1).MomY(punses)
        Else
            NA1_50_sol_valore_ = NA1_32_sol(db1).MomZ(punses)
        End If

    End Function

    Public Sub NA1_50_GenparLancia()

        Dim ritorno As Integer

        ' Editing happens on the working copy gp2_dt, so pr1 is untouched until the dialog is
        ' accepted.
        gp3_copiaDataBase(pr1, gp2_dt)

        NA1_00_param.FinPar1.costruisciTutto(0, 0, ritorno)   'se arriverà qualche parametro segreto si dovrà togliere
        ' If building the dialog fails, it is never shown and pr1 keeps its values.
        If ritorno = 0 Then Exit Sub

        NA1_00_param.ShowDialog()

        ' Only gp2_accettato = 1 copies the working data back into pr1; any other value discards
        ' the edits.
        If gp2_accettato = 1 Then gp3_copiaDataBase(gp2_dt, pr1)

    End Sub

    ''' <summary>
    ''' Rebuilds pr1 as three top menus (0 Generale, 1 Disegno, 2 Calcolo), each with a single
    ''' submenu 0, holding twelve parameters keyed by the numeric id in the fourth argument. The
    ''' stored values are read from the parameter file afterwards, so saved settings replace the
    ''' defaults. A failed insertion exits with ritorno = 0 and leaves pr1 only partly defined. The
    ''' final read reports into ww and does not change ritorno.
    ''' </summary>
    Public Sub NA1_50_GenparRiempi(ByRef ritorno As Integer)

        Dim ww As Integer
        Dim men0 As Integer
        Dim men1 As Integer

        gp3_AnnullaDatabase(pr1)

        men0 = 0
        men1 = 0
        gp3_inserisciMen0(pr1, men0, "Generale", ritorno) : If ritorno = 0 Then Exit Sub
        gp3_inserisciMen1(pr1, men0, men1, "Parametri vari", "Varie", ritorno, "") : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 12, 1, "Compatibilita' con DolmenPlan (chiudere e riaprire il programma in caso di modifica).", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 9, 1, "Relazione - impostazione iniziale: commentata", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 10, 0, "Relazione - impostazione iniziale: estesa", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 11, 1, "Relazione - formato file di default: RTF", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub

        ' men1 is reset to 0 for each new men0, because submenu indices restart under every top
        ' menu.
        men0 = 1
        men1 = 0
        gp3_inserisciMen0(pr1, men0, "Disegno", ritorno) : If ritorno = 0 Then Exit Sub
        gp3_inserisciMen1(pr1, men0, men1, "Esecutivo", "Esecutivo", ritorno, "Per mantenere compatibilita' con DOLMENPLAN, scegliere tra i colori personalizzati.") : If ritorno = 0 Then Exit Sub
        gp3_InserisciDouble(pr1, men0, men1, 1, 5.0, "scala disegno", ritorno, 0, 0.0, 0, 0.0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 3, VarieBanDrawing.ColInteroDaDolmen_(4), "colore saldature", 1, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 4, VarieBanDrawing.ColInteroDaDolmen_(7), "colore bulloni", 1, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 5, VarieBanDrawing.ColInteroDaDolmen_(2), "colore assi di simmetria", 1, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub

        men0 = 2
        men1 = 0
        gp3_inserisciMen0(pr1, men0, "Calcolo", ritorno) : If ritorno = 0 Then Exit Sub
        gp3_inserisciMen1(pr1, men0, men1, "Parametri generali", "Generali", ritorno, "") : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 6, 0, "Saldature - criterio di resistenza di default: sezione di gola ribaltata [4.2.8.2.4 (4.2.78)]", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 7, 1, "T-stub equivalente - formulazione di default: presenza di forze di contatto [EC3-1-8 6.2.4]", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 8, 1, "T-stub equivalente - formulazione di default: nodo di fine-trave (e1) [EC3-1-8 prospetto 6.4]", 3, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub
        gp3_InserisciIntero(pr1, men0, men1, 13, 0, "Sollecitazioni da 3D: impostazione iniziale spostamento verticale (0=assente; 1=automatico; 2=assegnato)", 0, ritorno, 0, 0, 0, 0, -1) : If ritorno = 0 Then Exit Sub

        ' The parameter file path is the custom directory plus the INI base name and
        ' "_parame.tx1". gp3_impostazioniBase runs before gp3_leggidati, which reads
        ' gp2_nomefilPar.
        gp3_impostazioniBase(Gestionale.ge2_dir.dirCus & "\" & Gestionale.ge2_INIFILE & "_parame.tx1", varieGest_cond.vg4_salvaFilePrimaRiga_("parametri_nodo_NA101", "non_presente", 0.0))
        gp3_leggidati(pr1, gp2_nomefilPar, ww)

    End Sub

    ''' <summary>
    ''' Rebuilds the load list of db1 from the 3D results. For every active case, each section of
    ''' the read results is combined with each base node, ordered by case, then section, then node.
    ''' For example, 2 active cases with 5 sections and 4 nodes give 40 entries. Ritorno is local,
    ''' so the caller gets no status, and entries already added remain after a failure.
    ''' </summary>
    Public Sub NA1_50_importa_sollecitazioni_3d(ByVal db1 As Integer)

        Dim ritorno As Integer

        Dim ic3 As Integer
        Dim puns As Integer
        Dim ipu As Integer

        Dim descr As String
        Dim ast1 As LegAst

        Ritorno = 1
        ast1 = New LegAst

        ' Resetting the count makes the import replace the existing entries rather than extend
        ' them.
        NA1_32_sol(db1).Numero = 0
        For ic3 = 0 To NA1_32_casi3d.nrocas_cas - 1

            If NA1_32_sol(db1).cas_attivo_3d(ic3) = 1 Then

                ' Case ic3 is read from the work directory into ast1, and the same LegAst object
                ' is reused for every case.
                ast1.LegAst(Gestionale.ge2_dir.dirlav, 1, NA1_32_casi3d.nomcas_cas(ic3), Ritorno) : If Ritorno = 0 Then Exit Sub

                For puns = 0 To ast1.nroses - 1

                    For ipu = 0 To NA1_32_sol(db1).nronod_3d - 1

                        ' The check precedes the increment, so Numero never exceeds NA1_30_MAXSOL.
                        ' Reaching the limit ends the whole import, not just the current case.
                        If (NA1_32_sol(db1).Numero >= NA1_30_MAXSOL) Then
                            MsgBox("E' stato raggiunto il numero massimo di sollecitazioni.", MsgBoxStyle.Exclamation, "SOLLECITAZIONI NODO")
                            Ritorno = 0
                            Exit Sub
                        End If

                        NA1_32_sol(db1).Numero += 1

                        ' The description joins case name, section number and node name with "|"
                        ' separators. The section is shown as puns + 1, so the first section reads
                        ' 1.
                        descr = "Cas=" & frm.formatta.formatta2_(NA1_32_casi3d.nomcas_cas(ic3), "(FD_02)(NP_1)", 1.0)
                        descr = descr & "|ses=" & frm.formatta.formatta2_(puns + 1, "(FD_02)(NP_1)", 1.0)
                        descr = descr & "|Nod=" & frm.formatta.formatta2_(NA1_32_sol(db1).nomnod_3d(ipu), "(FD_03)(NP_1)(SC_|)", 1.0)

                        NA1_32_sol(db1).descr(NA1_32_sol(db1).Numero - 1) = descr

                        ' raccor_3d and sbalzo_3d are set once for the whole node list by
                        ' NA1_50_aste_da_nodo3d_base. With a raccordo only its member is read;
                        ' otherwise the arcareccio is read, plus the sbalzo when present.
                        If NA1_32_sol(db1).raccor_3d = 1 Then

                            ' raccordo 
                            NA1_50_inseriscisollecitazione_da_asta(db1, ast1, puns, ipu, NA1_32_sol(db1).Numero - 1, NA1_32_sol(db1).nomrac_3d(ipu), 0, Ritorno) : If Ritorno = 0 Then Exit Sub

                        Else
                            ' arcareccio 
                            NA1_50_inseriscisollecitazione_da_asta(db1, ast1, puns, ipu, NA1_32_sol(db1).Numero - 1, NA1_32_sol(db1).nomarc_3d(ipu), 0, Ritorno) : If Ritorno = 0 Then Exit Sub

                            ' sbalzo
                            If NA1_32_sol(db1).sbalzo_3d = 1 Then

                                ' The sbalzo writes into the same entry index Numero - 1 as the
                                ' arcareccio, passing 1 instead of 0 as the seventh argument.
                                NA1_50_inseriscisollecitazione_da_asta(db1, ast1, puns, ipu, NA1_32_sol(db1).Numero - 1, NA1_32_sol(db1).nomsba_3d(ipu), 1, Ritorno) : If Ritorno = 0 Then Exit Sub

                            End If

                        End If

                    Next

                Next

            End If

        Next

    End Sub

    ''' <summary>
    ''' Inserts a node with its member names into NA1_32_sol(1) at punnod, shifting later entries
    ''' up; punnod = -1 or punnod equal to the new count appends. Example: with [A,B,C] and punnod =
    ''' 1 the count becomes 4, the loop copies C to slot 3 and B to slot 2, and iniper ends at 1,
    ''' where the new node goes, giving [A,new,B,C]. punnod = 3, the old count, also lands at the
    ''' end, because the loop does not run and iniper stays 3.
    ''' </summary>
    Public Sub NA1_50_aggiungi_nodo_3d(Optional ByVal punnod As Integer = -1, Optional ByVal nomenodo As Integer = 0, Optional ByVal nomearcareccio As Integer = 0, Optional ByVal nomesbalzo As Integer = 0, Optional ByVal nomeraccordo As Integer = 0, Optional ByVal nometraveSx As Integer = 0, Optional ByVal nometraveDx As Integer = 0, Optional ByRef ritorno As Integer = 1)

        Dim iniper As Integer

        Ritorno = 1

        ' The limit is tested before the increment, so the count can reach NA1_30_MAXNOD_3D but
        ' not pass it.
        If NA1_32_sol(1).nronod_3d >= NA1_30_MAXNOD_3D Then
            MsgBox("E' stato raggiunto il numero massimo di nodi possibili.", MsgBoxStyle.Exclamation, "AGGIUNGI NODO 3D")
            Ritorno = 0
            Exit Sub
        End If

        NA1_32_sol(1).nronod_3d += 1  ' attenzione in ingresso deve essere minore del massimo nodi (es.3), mentre in uscita uguale al massimo (es.4)


        If punnod = NA1_32_sol(1).nronod_3d Or punnod = -1 Then   ' inserimento in coda oppure ultimo nodo (questo risolve anche il caso di primo inserimento)

            NA1_32_sol(1).nomnod_3d(NA1_32_sol(1).nronod_3d - 1) = nomenodo
            NA1_32_sol(1).nomarc_3d(NA1_32_sol(1).nronod_3d - 1) = nomearcareccio
            NA1_32_sol(1).nomsba_3d(NA1_32_sol(1).nronod_3d - 1) = nomesbalzo
            NA1_32_sol(1).nomrac_3d(NA1_32_sol(1).nronod_3d - 1) = nomeraccordo
            NA1_32_sol(1).nomtrvSX_3d(NA1_32_sol(1).nronod_3d - 1) = nometraveSx
            NA1_32_sol(1).nomtrvDX_3d(NA1_32_sol(1).nronod_3d - 1) = nometraveDx

        Else

            ' Copying from the top down moves each slot before it is overwritten. When the loop
            ' finishes, iniper equals punnod.
            For iniper = NA1_32_sol(1).nronod_3d - 1 To punnod + 1 Step -1
                NA1_32_sol(1).nomnod_3d(iniper) = NA1_32_sol(1).nomnod_3d(iniper - 1)
                NA1_32_sol(1).nomarc_3d(iniper) = NA1_32_sol(1).nomarc_3d(iniper - 1)
                NA1_32_sol(1).nomsba_3d(iniper) = NA1_32_sol(1).nomsba_3d(iniper - 1)
                NA1_32_sol(1).nomrac_3d(iniper) = NA1_32_sol(1).nomrac_3d(iniper - 1)
                NA1_32_sol(1).nomtrvSX_3d(iniper) = NA1_32_sol(1).nomtrvSX_3d(iniper - 1)
                NA1_32_sol(1).nomtrvDX_3d(iniper) = NA1_32_sol(1).nomtrvDX_3d(iniper - 1)
            Next

            ' With nomenodo = 0 the slot at punnod keeps the values it had, which now also sit at
            ' punnod + 1.
            If nomenodo <> 0 Then
                NA1_32_sol(1).nomnod_3d(iniper) = nomenodo
                NA1_32_sol(1).nomarc_3d(iniper) = nomearcareccio
                NA1_32_sol(1).nomsba_3d(iniper) = nomesbalzo
                NA1_32_sol(1).nomrac_3d(iniper) = nomeraccordo
                NA1_32_sol(1).nomtrvSX_3d(iniper) = nometraveSx
                NA1_32_sol(1).nomtrvDX_3d(iniper) = nometraveDx

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes the node at punnod by shifting later entries down one slot and decrementing the
    ''' count. It returns ritorno = 0 for an index outside 0..count-1 or an empty list. Example:
    ''' [A,B,C,D] with punnod = 1 becomes [A,C,D] with count 3, and the old last slot keeps D's
    ''' values beyond the count.
    ''' </summary>
    Public Sub NA1_50_elimina_nodo_3d(ByVal punnod As Integer, ByRef ritorno As Integer)

        Dim iniper As Integer

        Ritorno = 1

        If punnod > NA1_32_sol(1).nronod_3d - 1 Or punnod < 0 Or NA1_32_sol(1).nronod_3d = 0 Then
            Ritorno = 0
            Exit Sub
        End If

        For iniper = punnod To NA1_32_sol(1).nronod_3d - 2
            NA1_32_sol(1).nomnod_3d(iniper) = NA1_32_sol(1).nomnod_3d(iniper + 1)
            NA1_32_sol(1).nomarc_3d(iniper) = NA1_32_sol(1).nomarc_3d(iniper + 1)
            NA1_32_sol(1).nomsba_3d(iniper) = NA1_32_sol(1).nomsba_3d(iniper + 1)
            NA1_32_sol(1).nomrac_3d(iniper) = NA1_32_sol(1).nomrac_3d(iniper + 1)
            NA1_32_sol(1).nomtrvSX_3d(iniper) = NA1_32_sol(1).nomtrvSX_3d(iniper + 1)
            NA1_32_sol(1).nomtrvDX_3d(iniper) = NA1_32_sol(1).nomtrvDX_3d(iniper + 1)
        Next

        NA1_32_sol(1).nronod_3d -= 1  ' anche se è già stato azzerato

    End Sub

    ''' <summary>
    ''' For every base node of set 1, finds the raccordo, arcareccio, sbalzo and beams in the 3D
    ''' structure and stores them by node index. The first node fixes raccor_3d and sbalzo_3d, and
    ''' each later node must agree; otherwise a message is shown and ritorno = 0 stops the scan,
    ''' leaving earlier nodes updated. raccor_3d must be set before the arcareccio search reads it.
    ''' nomarc_3d and nomsba_3d must be stored before the beam search excludes them.
    ''' </summary>
    Public Sub NA1_50_aste_da_nodo3d_base(ByRef ritorno As Integer)

        Dim ipu As Integer
        Dim nomarc_3d As Integer
        Dim nomnod As Integer
        Dim nomnodsup_3d As Integer, nomnodinf_3d As Integer
        Dim nomsba_3d As Integer
        Dim nomtrvSX_3d As Integer    ' nome trave lato x negativo
        Dim nomtrvDX_3d As Integer    ' nome trave lato x positivo

        Ritorno = 1

        For ipu = 0 To NA1_32_sol(1).nronod_3d - 1

            nomnod = NA1_32_sol(1).nomnod_3d(ipu)
            NA1_50_aste_da_nodo3d_raccordo(nomnod, nomnodinf_3d, nomnodsup_3d, Ritorno) : If Ritorno = 0 Then Exit Sub
            ' The first node has no raccordo when the upper node returned equals the base node
            ' itself; otherwise raccor_3d = 1.
            If ipu = 0 Then
                If nomnod = nomnodsup_3d Then
                    NA1_32_sol(1).raccor_3d = 0
                Else
                    NA1_32_sol(1).raccor_3d = 1
                End If
            Else
                ' Only the two consistent combinations fall through the empty Then branch, and any
                ' mismatch ends the scan.
                If (nomnod = nomnodsup_3d And NA1_32_sol(1).raccor_3d = 0) Or (nomnod <> nomnodsup_3d And NA1_32_sol(1).raccor_3d = 1) Then
                Else
                    MsgBox("Presenza di asta di raccordo non coerente con primo nodo base." & vbCrLf & "Nome nodo: " & nomnod)
                    Ritorno = 0
                    Exit Sub
                End If
            End If

            ' The value returned in nomnodinf_3d is what gets stored as this node's raccordo
            ' entry.
            NA1_32_sol(1).nomrac_3d(ipu) = nomnodinf_3d

            NA1_50_aste_da_nodo3d_arcareccio_e_sbalzo(nomnodsup_3d, nomarc_3d, nomsba_3d, Ritorno) : If Ritorno = 0 Then Exit Sub
            If ipu = 0 Then
                ' -1 from the search means no sbalzo was found at the first node.
                If nomsba_3d = -1 Then
                    NA1_32_sol(1).sbalzo_3d = 0
                Else
                    NA1_32_sol(1).sbalzo_3d = 1
                End If
            Else
                ' A later node passes only with -1 when the first had no sbalzo, or with a
                ' positive name when it had one. A returned 0 fails in both cases.
                If (nomsba_3d = -1 And NA1_32_sol(1).sbalzo_3d = 0) Or (nomsba_3d > 0 And NA1_32_sol(1).sbalzo_3d = 1) Then
                Else
                    MsgBox("Presenza di sbalzo non coerente." & vbCrLf & "Nome nodo: " & nomnod)
                    Ritorno = 0
                    Exit Sub
                End If
            End If

            NA1_32_sol(1).nomarc_3d(ipu) = nomarc_3d
            NA1_32_sol(1).nomsba_3d(ipu) = nomsba_3d

            NA1_50_aste_da_nodo3d_travi(ipu, nomnodsup_3d, nomtrvSX_3d, nomtrvDX_3d, Ritorno) : If Ritorno = 0 Then Exit Sub
            NA1_32_sol(1).nomtrvSX_3d(ipu) = nomtrvSX_3d
            NA1_32_sol(1).nomtrvDX_3d(ipu) = nomtrvDX_3d

        Next

    End Sub

    ''' <summary>
    ''' Takes profiles and inclination from the first base node of db1 and then calls
    ''' NA1_50_proponi. The arcareccio comes from nomarc_3d(0), and the beam from the left beam or,
    ''' when that is -1, the right one. NA1_50_aste_da_nodo3d_travi leaves -1 on the left after
    ''' swapping a single beam to the right. Every check before the copy shows a message and returns
    ''' before anything is changed.
    ''' </summary>
    Public Sub NA1_50_importa_geometria_3d(ByVal db1 As Integer)

        Dim nomnodsup As Integer
        Dim nomnodinf As Integer

        Dim zzt2 As Integer
        Dim zz1t1 As Integer, zz1t2 As Integer
        Dim ritorno As Integer
        Dim fazt As Double
        Dim descrArc As String, descrTrv As String

        If NA1_32_sol(db1).nronod_3d < 1 Then
            MsgBox("Nodi assenti.", MsgBoxStyle.Exclamation, "GEOMETRIA DA 3D")
            Exit Sub
        End If

        ' nomnodsup is only assigned here. nomnodinf holds the arcareccio member name, not a node.
        nomnodsup = NA1_32_sol(db1).nomnod_3d(0)
        nomnodinf = NA1_32_sol(db1).nomarc_3d(0)

        ' leggi geometria e verifica compatibilita'
        zz1t1 = NA1_32_str3d.punAstaDaNome_(nomnodinf)
        If NA1_32_sol(db1).nomtrvSX_3d(0) = -1 Then
            zz1t2 = NA1_32_sol(db1).nomtrvDX_3d(0)
        Else
            zz1t2 = NA1_32_sol(db1).nomtrvSX_3d(0)
        End If
        zzt2 = NA1_32_str3d.punAstaDaNome_(zz1t2)

        ' arcareccio 
        fazt = Math.Abs(NA1_32_str3d.astaInclinazione_(zz1t1))
        ' The inclination limit is tested on the absolute value in radians, before any conversion.
        If fazt > NA1_30_MAX_INCLINAZIONE_ARCARECCIO Then
            MsgBox("Inclinazione arcareccio non accettabile.", MsgBoxStyle.Exclamation, "IMPORTAZIONE GEOMETRIA DA 3D")
            Exit Sub
        End If
        ' Example: an arcareccio at 15 degrees gives fazt of about 0.262 rad, under the 1.047
        ' limit, and is stored as 15.0 after conversion and rounding to one decimal.
        fazt = Math.Round(VarieBanali.angoloDaRadAGradi_(fazt), 1)

        descrArc = NA1_32_sez3d.tipo_sez(NA1_32_str3d.m3d_punsez(zz1t1))
        If NA1_50_tipo_sezione_profilo_a_I_(descrArc) = 0 Then
            MsgBox("Tipo profilo arcareccio non accettabile.", MsgBoxStyle.Exclamation, "IMPORTAZIONE GEOMETRIA DA 3D")
            Exit Sub
        End If

        ' trave  
        descrTrv = NA1_32_sez3d.tipo_sez(NA1_32_str3d.m3d_punsez(zzt2))
        If NA1_50_tipo_sezione_profilo_a_I_(descrTrv) = 0 Then
            MsgBox("Tipo profilo trave non accettabile.", MsgBoxStyle.Exclamation, "IMPORTAZIONE GEOMETRIA DA 3D")
            Exit Sub
        End If

        'copia geometria
        ' attenzione: alla ricerca non funziona con descrizione "sez_T-IPE"

        NA1_32_arc.Nome = Right(descrArc, descrArc.Length - 2)
        ' The lookup name is the section type without its first two characters. If the beam
        ' assignment then fails, the arcareccio profile already assigned stays in place.
        NA1_50_assegna_profilo_arcareccio(ritorno) : If ritorno = 0 Then Exit Sub

        NA1_32_trv.Nome = Right(descrTrv, descrTrv.Length - 2)
        NA1_50_assegna_profilo_trave(ritorno) : If ritorno = 0 Then Exit Sub


        ' The inclination is stored only after both profiles were assigned, and NA1_50_proponi
        ' runs last on the completed data.
        NA1_31_faz_incl = fazt

        NA1_50_proponi()

    End Sub

    ''' <summary>
    ''' Finds the beams at base node punnod_sol of set 1. A beam is a horizontal I-section member
    ''' that touches the node, is not its arcareccio or sbalzo, and lies within 10 degrees of
    ''' perpendicular to the arcareccio in plan. One or two are required. The first found is the
    ''' left beam and the second the right, unless the orientation test swaps them; a lone beam
    ''' starts with -1 on the right, so a swap moves -1 to the left.
    ''' </summary>
    Public Sub NA1_50_aste_da_nodo3d_travi(ByVal punnod_sol As Integer, ByVal nomnodsup_3d As Integer, ByRef nomtrvSX_3d As Integer, ByRef nomtrvDX_3d As Integer, ByRef ritorno As Integer)

        Dim nroTra As Integer
        Dim puntra(10) As Integer
        Dim traSX(10) As Integer
        Dim zznod1 As Integer, zznod2 As Integer, zznodP As Integer
        Dim ast1 As Integer
        Dim nr2 As Integer
        Dim navr1 As Double
        Dim vt2(2), vs2(3), ps2(2), vp2(1), pa2(1) As Double

        nroTra = 0
        ' Beams are searched at the base node itself. nomnodsup_3d is used only to get the
        ' arcareccio direction.
        zznodP = NA1_32_sol(1).nomnod_3d(punnod_sol)


        NA1_50_versore_asta_uscente_da_nodo_dato(NA1_32_sol(1).nomarc_3d(punnod_sol), nomnodsup_3d, ps2)
        ' Only the plan components x and y of the arcareccio direction enter the angle test.
        pa2(0) = ps2(0)
        pa2(1) = ps2(1)

        For ast1 = 0 To NA1_32_str3d.m3d_nroast - 1

            ' A member name of 0 marks an unused slot.
            If NA1_32_str3d.m3d_nomast(ast1) = 0 Then Continue For
            zznod1 = NA1_32_str3d.asta_nomeprimonodo_da_punast_(ast1)
            zznod2 = NA1_32_str3d.asta_nomesecondonodo_da_punast_(ast1)
            If zznod1 <> zznodP And zznod2 <> zznodP Then Continue For

            If Math.Abs(NA1_32_str3d.astaInclinazione_(ast1)) > (Math.PI / 180 * 1) Then Continue For ' orizzontale

            ' verifica la compatibilita' della sezione
            nr2 = NA1_50_tipo_sezione_profilo_a_I_(NA1_32_sez3d.tipo_sez(NA1_32_str3d.m3d_punsez(ast1)))
            If nr2 = 0 Then Continue For

            ' These exclusions matter when the arcareccio or sbalzo is itself horizontal and
            ' I-shaped, since it would otherwise pass every earlier filter.
            If NA1_32_str3d.m3d_nomast(ast1) = NA1_32_sol(1).nomarc_3d(punnod_sol) Then Continue For ' derivante da un sbalzo simultaneo al raccordo
            If NA1_32_str3d.m3d_nomast(ast1) = NA1_32_sol(1).nomsba_3d(punnod_sol) Then Continue For ' derivante da un arcareccio simultaneo al raccordo


            NA1_32_str3d.VersoriSistemaLocaleAsta(ast1, 0, vt2, Nothing, Nothing)  'vt2 = versore ife   
            vp2(0) = vt2(0)
            vp2(1) = vt2(1)

            navr1 = v2d.op_vett_piani_cond.angolo_travettori_(vp2, pa2)
            ' Folding keeps the angle within 0..pi. For example, 4.6 rad becomes about 1.68 rad,
            ' within 0.175 rad (10 degrees) of pi/2, so the member is kept.
            If navr1 > Math.PI Then navr1 = 2 * Math.PI - navr1
            If Math.Abs(navr1 - Math.PI / 2) > Math.PI / 180 * 10 Then Continue For

            nroTra += 1
            puntra(nroTra - 1) = ast1
            If zznod1 = zznodP Then
                traSX(nroTra - 1) = 0  ' primo nodo e' comune
            Else
                traSX(nroTra - 1) = 1  ' secondo nodo e' comune
            End If

        Next

        ' No beam, or more than two, stops the search with ritorno = 0.
        If nroTra < 1 Or nroTra > 2 Then
            MsgBox("Numero aste convergenti al nodo incompatibile. L'importazione considera solo aste con sezione a I." & vbCrLf & "Nome nodo: " & zznodP, MsgBoxStyle.Exclamation, "RICERCA TRAVI")
            ritorno = 0
            Exit Sub
        End If

        'attenzione: comune sbalzo e trave

        NA1_32_str3d.VersoriSistemaLocaleAsta(puntra(0), 0, vt2, Nothing, Nothing)  'vt2 = versore ife   
        ' Reversing vt2 when the base node is the member's second node makes it point away from
        ' the node. The side test then depends on where the beam lies, not on how its nodes are
        ' numbered.
        If traSX(0) = 1 Then v3d.VettoriSpazio_cond.InvertiVersoVettoreSpazio(vt2)
        v3d.VettoriSpazio_cond.ProdottoVettoriale(vt2, ps2, vs2, 0)

        nomtrvSX_3d = NA1_32_str3d.m3d_nomast(puntra(0))
        If nroTra = 2 Then
            nomtrvDX_3d = NA1_32_str3d.m3d_nomast(puntra(1))
        Else
            nomtrvDX_3d = -1
        End If
        ' Only the z component of vs2, obtained from vt2 and ps2, decides the sides; a positive
        ' value exchanges the two names.
        If vs2(2) > 0 Then
            VarieBanali.scambio(nomtrvSX_3d, nomtrvDX_3d)
        End If

    End Sub

    ''' <summary>
    ''' Chooses the arcareccio and sbalzo among the I-section members at upper node nomnodsup,
    ''' returning -1 in nomsba_3d when there is no sbalzo. It reads raccor_3d of set 1, which must
    ''' already be set. Candidates steeper than 60 degrees are always dropped, and without a
    ''' raccordo members within 1 degree of horizontal are dropped too. Failures show a message and
    ''' set ritorno = 0.
    ''' </summary>
    Public Sub NA1_50_aste_da_nodo3d_arcareccio_e_sbalzo(ByVal nomnodsup As Integer, ByRef nomarc_3d As Integer, ByRef nomsba_3d As Integer, ByRef ritorno As Integer)


        Dim nrc As Integer
        Dim punc(10) As Integer
        Dim verPun(10) As Integer
        Dim zznod1 As Integer, zznod2 As Integer
        Dim ast1 As Integer
        Dim aasupest As Integer, verVer As Integer     '  calcolo maggiore lunghezza (esplicitare l'obiettivo)
        Dim iast1 As Integer
        Dim nr2 As Integer
        Dim znm As Double
        Dim punar As Integer

        nrc = 0

        For ast1 = 0 To NA1_32_str3d.m3d_nroast - 1

            If NA1_32_str3d.m3d_nomast(ast1) = 0 Then Continue For
            zznod1 = NA1_32_str3d.asta_nomeprimonodo_da_punast_(ast1)
            zznod2 = NA1_32_str3d.asta_nomesecondonodo_da_punast_(ast1)
            If zznod1 <> nomnodsup And zznod2 <> nomnodsup Then Continue For   ' asta non convergente al nodo
          
            ' With a raccordo, near-horizontal members are kept at this stage. They are filtered
            ' later, and only when more than two candidates were found.
            If NA1_32_sol(1).raccor_3d = 0 Then
                If Math.Abs(NA1_32_str3d.astaInclinazione_(ast1)) < (Math.PI / 180 * 1) Then Continue For ' orizzontale 
            End If
            If Math.Abs(NA1_32_str3d.astaInclinazione_(ast1)) > NA1_30_MAX_INCLINAZIONE_ARCARECCIO Then Continue For

            ' verifica la compatibilita' della sezione
            nr2 = NA1_50_tipo_sezione_profilo_a_I_(NA1_32_sez3d.tipo_sez(NA1_32_str3d.m3d_punsez(ast1)))
            If nr2 = 0 Then Continue For

            nrc = nrc + 1
            punc(nrc - 1) = ast1
            If zznod1 = nomnodsup Then
                verPun(nrc - 1) = 0 ' la stessa inclinazione dell'asta sezionata (significa che il primo nodo e' il superiore)
            Else
                verPun(nrc - 1) = 1
            End If


        Next

        If NA1_32_sol(1).raccor_3d = 1 Then

            ' Near-horizontal candidates are first marked -1, then removed from the back so
            ' shifting never skips an entry. For example, [a,-1,b,-1] becomes [a,b] with nrc = 2.
            If nrc > 2 Then
                For iast1 = 0 To nrc - 1
                    ' tolgo eventuali aste verticali (tronchi sovrapposti)
                    If Math.Abs(NA1_32_str3d.astaInclinazione_(punc(iast1))) < (Math.PI / 180 * 1) Then
                        punc(iast1) = -1
                    End If
                Next
                For iast1 = nrc - 1 To 0 Step -1
                    If punc(iast1) = -1 Then
                        For ast1 = iast1 To nrc - 2
                            punc(ast1) = punc(ast1 + 1)
                            verPun(ast1) = verPun(ast1 + 1)
                        Next
                        nrc -= 1
                    End If
                Next
            End If

            ' After filtering, one or two candidates are accepted; zero or more than two fail.
            If nrc = 1 Then  ' un'asta
                nomarc_3d = NA1_32_str3d.m3d_nomast(punc(nrc - 1))
                nomsba_3d = -1
            ElseIf nrc = 2 Then  ' due aste
                ' When the first candidate is near horizontal, the longer of the two becomes the
                ' arcareccio, with the first winning a tie. Otherwise the first becomes arcareccio
                ' if NA1_50_str3d_asta_secondonodoinalto_ returns 1 for it, and the second if not.
                If System.Math.Abs(NA1_32_str3d.astaInclinazione_(punc(0))) < (Math.PI / 180 * 1) Then ' sbalzo orizzontale-verticale
                    If NA1_32_str3d.astaLunghezza_(punc(0)) >= NA1_32_str3d.astaLunghezza_(punc(1)) Then
                        aasupest = 0   ' 0=sx e 1=dx (sbalzo nella parte superiore)
                    Else
                        aasupest = 1
                    End If
                Else
                    verVer = NA1_50_str3d_asta_secondonodoinalto_da_punast_(punc(0), verPun(0))
                    If verVer = 1 Then ' secondo nodo piu' in alto
                        aasupest = 0
                    Else ' primo nodo piu' in alto
                        aasupest = 1
                    End If
                End If
                If aasupest = 0 Then
                    nomarc_3d = NA1_32_str3d.m3d_nomast(punc(0))
                    nomsba_3d = NA1_32_str3d.m3d_nomast(punc(1))
                Else
                    nomarc_3d = NA1_32_str3d.m3d_nomast(punc(1))
                    nomsba_3d = NA1_32_str3d.m3d_nomast(punc(0))
                End If
            Else
                MsgBox("Importazione automatica non riuscita. Procedere con l'importazione manuale." & vbCrLf & "Nome nodo: " & nomnodsup, MsgBoxStyle.Exclamation, "RICERCA ARCARECCIO")
                ritorno = 0
                Exit Sub
            End If

        Else

            ' Without a raccordo, one to four candidates are accepted.
            If nrc < 1 Or nrc > 4 Then ' aste convergenti: 2 travi, 2 tronchi
                MsgBox("Numero aste convergenti al nodo incompatibile. L'importazione considera solo aste con sezione a I." & vbCrLf & "Nome nodo: " & nomnodsup, MsgBoxStyle.Exclamation, "RICERCA ARCARECCIO")
                ritorno = 0
                Exit Sub
            End If

            ' The arcareccio is the longest candidate inclined at least 1 degree for which
            ' NA1_50_str3d_asta_secondonodoinalto_ returns 1. The strict comparison keeps the
            ' first of equal lengths, and because znm starts at 0, a zero-length member is never
            ' chosen.
            aasupest = -1
            znm = 0
            For ast1 = 0 To nrc - 1
                verVer = NA1_50_str3d_asta_secondonodoinalto_da_punast_(punc(ast1), verPun(ast1))
                If verVer = 1 Then ' secondo nodo piu' in alto
                    If Math.Abs(NA1_32_str3d.astaInclinazione_(punc(ast1))) >= (Math.PI / 180 * 1) Then ' asta inclinata
                        If NA1_32_str3d.astaLunghezza_(punc(ast1)) > znm Then
                            znm = NA1_32_str3d.astaLunghezza_(punc(ast1))
                            aasupest = punc(ast1)
                        End If
                    End If
                End If
            Next

            If aasupest = -1 Then
                MsgBox("Arcareccio non trovato. L'importazione considera solo aste con sezione a I." & vbCrLf & "Nome nodo: " & nomnodsup, MsgBoxStyle.Exclamation, "RICERCA ARCARECCIO")
                ritorno = 0
                Exit Sub
            End If

            nomarc_3d = NA1_32_str3d.m3d_nomast(aasupest)

            ' The sbalzo is the last other candidate inclined at least 1 degree, in collection
            ' order; with several, earlier ones are overwritten.
            punar = -1
            For ast1 = 0 To nrc - 1
                If punc(ast1) <> aasupest Then
                    If Math.Abs(NA1_32_str3d.astaInclinazione_(punc(ast1))) >= (Math.PI / 180 * 1) Then
                        punar = punc(ast1)
                    End If
                End If
            Next

            If punar <> -1 Then
                nomsba_3d = NA1_32_str3d.m3d_nomast(punar)
            Else
                nomsba_3d = -1
            End If

        End If

    End Sub


End Module
