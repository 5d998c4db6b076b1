' Runs the startup of the main report form, then dispatches its buttons to report dialogs and
' report writers. The Load handler reads the command line, sets up the directories and tracing,
' and then loads the work's parameters, result views, sections, beams, columns, footings, plates
' and steel joints into shared fields of RD1_02_Module1, comparing save dates and materials
' between them. Every loader reports through a ByRef ritorno, where 0 means failure, and most
' failures jump to a label that ends the whole application. When a seismic calculation exists,
' response spectra are read from temp files, converted and drawn into two bitmaps.
' RD1_10_leggiDatiSpettri parses the spectrum parameter file into arrays indexed by direction and
' limit state.
Imports p_leggi3D.i3
Imports p_gest.gest
Imports fenberio.VarBan
Partial Public Class RD1_00_principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order of steps matters: ge2_dir is filled by ge3_DefinisciCartelleDefault and is used by
    ''' every later path. A zero ritorno from most loaders jumps to fine, which ends the process,
    ''' but failures in the spectrum section only leave this Sub and keep the form open.
    ''' </summary>
    Private Sub RD1_00_principale_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim DBstringa As String = ""
        Dim ritorno As Integer = 0
        ' Command() returns the whole command line as one string. It is kept in the module so that
        ' ge4_DatiDaRigaComando, estraistringadiretto_ and the trace call below can all parse the
        ' same text.
        RD1_02_Module1.DatiCnd = Command()
        ' betatest_c is shown or hidden by the value parametricompilazione returns for parprote,
        ' pardebug and the command line.
        betatest_c.Visible = parametricompilazione(RD1_02_Module1.parprote, RD1_02_Module1.pardebug, RD1_02_Module1.DatiCnd)
        ' Bt_neveVento_Click refuses to write while this flag is 1, and Bt_rischio_Click sets it
        ' to 1, so the form always starts with the flag cleared.
        RD1_02_Module1.RD1_34_disattivaclick = 0


        ' A zero result ends the application at once, before directories or tracing exist, so
        ' nothing is logged for this failure.
        If ge3_DefinisciGenerali("RELAZIONE INTERATTIVA", "RD", "18") = 0 Then End
        ge4_DatiDaRigaComando(RD1_02_Module1.DatiCnd)        'reperimento da comando
        ' Extracts the text after the "IDC" tag of the command line into RD1_34_chiaveHardware.
        RD1_02_Module1.RD1_34_chiaveHardware = VarBan.VarieBanali.estraistringadiretto_(RD1_02_Module1.DatiCnd, "IDC", "", 0, 0)


        'IDCE della procedura
        If RD1_02_Module1.pardebug = 0 AndAlso ge5_idce.Length <> 12 Then
            ' Reached only when pardebug is 0 and ge5_idce is not exactly 12 characters long; with
            ' pardebug nonzero the length is not checked. The End that follows closes the
            ' application.
            MsgBox("Parametri non presenti!", MsgBoxStyle.Exclamation, "DOLMEN 18")
            End
        End If


        ' This must run before any use of ge2_dir; on failure it sets ritorno to 0 and control
        ' goes to fine.
        ge3_DefinisciCartelleDefault(RD1_02_Module1.DatiCnd, ritorno)  'cerca WINDIR OFFICE2000 var. ambiente GESDIR
        If ritorno = 0 Then GoTo fine

        ' Tracing is switched on only when the FenbeRio.trace value in dolmen.ini reads 1.
        If VarBan.VarieBanali.impostazionesufile_(ge2_dir.dirimp & "\dolmen.ini", "FenbeRio.trace", DBstringa, "FenbeRio.trace                  0", 1, " ") = 1 Then
            'trace..........................
            If Val(DBstringa) = 1 Then vg4_traceAttivo = 1
        End If
        ' Runs after vg4_traceAttivo has been decided from dolmen.ini. A failure here ends the
        ' program directly instead of going to fine.
        vg4_tracesis_inizzializza("", ritorno)
        If ritorno = 0 Then End

        ' Writes the raw command line into the trace as the first record.
        vg4_tracesis_agg(RD1_02_Module1.DatiCnd, "Generico", "", 1)

        vg3_settaEditorStampe("")

        Me.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, "", False)

        ' All three paths end with a backslash, so later code appends bare file names, such as
        ' RD1_34_PathSup & "RelViste.i3o".
        RD1_02_Module1.RD1_34_PathCus = ge2_dir.dirCus & "\Relazione\"
        RD1_02_Module1.RD1_34_PathSup = ge2_dir.dirlav & "\RelSup\"
        RD1_02_Module1.RD1_34_PathRel = ge2_dir.dirlav & "\Relazione\"

        RD1_02_Module1.RD1_34_PathLogoTmp = ge2_dir.dirTem & "\RD_logo.tmp"

        RD1_10_controllo_cartelleCustom() 'CONTROLLO DELLE PRESENZA DELLE CARTELLE PERSONALIZZATE
        RD1_10_controllo_cartelleLavori() 'CONTROLLO DELLE PRESENZA DELLE CARTELLE DEL LAVORO

        ' Clears all three entries, indices 0 to 2.
        For i = 0 To 2
            RD1_02_Module1.RD1_34_FlagMsg(i) = 0 'COMMENTARE PER ATTIVARE I MSG
        Next

        RD1_10_leggiParametrilavoro(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_controllo_presenzaFile()
        RD1_10_pnn_principale()

        RD1_10_imposta_canarini()

        ' The input views are required, but the output file RelViste.i3o is optional: when it is
        ' missing it is skipped without error, while a failed read of an existing file ends the
        ' program.
        RD1_10_Imm3D_LeggiRelVisteInput(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_Imm3D_contaQuante()
        If System.IO.File.Exists(RD1_02_Module1.RD1_34_PathSup & "RelViste.i3o") Then
            RD1_10_Imm3D_LeggiRelVisteOutput(ritorno)
            If ritorno = 0 Then GoTo fine
        End If

        ' The four result-view readers run in a fixed order, and the first failure ends the
        ' program, so later readers never run on partial data.
        RD1_50_LeggiRelVisteDefoOut(ritorno)
        If ritorno = 0 Then GoTo fine

        RD1_50_LeggiRelVisteNeveOut(ritorno)
        If ritorno = 0 Then GoTo fine

        RD1_50_LeggiRelVisteVentoOut(ritorno)
        If ritorno = 0 Then GoTo fine

        RD1_50_LeggiRelVisteTraconOut(ritorno)
        If ritorno = 0 Then GoTo fine

        RD1_10_leggiDataCalcolo(ritorno)
        If ritorno = 0 Then GoTo fine

        RD1_50_lettura_dati_3d(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_leggiSchedaVincoli(RD1_02_Module1.RD1_34_numVincoli, 500, RD1_02_Module1.RD1_34_v1, RD1_02_Module1.RD1_34_v2, RD1_02_Module1.RD1_34_v3, _
                                  RD1_02_Module1.RD1_34_v4, RD1_02_Module1.RD1_34_v5, RD1_02_Module1.RD1_34_v6, _
                                  RD1_02_Module1.RD1_34_v7, RD1_02_Module1.RD1_34_v8, RD1_02_Module1.RD1_34_v9, RD1_02_Module1.RD1_34_v10, ritorno)
        If ritorno = 0 Then GoTo fine

        '============ 3D TRAVI CONTINUE,nodi e punti
        'lettura file a cvs delle SEZIONI
        RD1_10_leggiSchedaSezioni(ritorno)
        If ritorno = 0 Then GoTo fine
        ' Runs only after the section table has been read successfully, and
        ' RD1_10_leggiSpessoriGusci likewise follows the thickness table.
        RD1_10_leggiSezioniAste()
        '--------- lettura file cvs degli spessori
        RD1_10_leggiSchedaSpessori(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_leggiSpessoriGusci()

        'CLS DA  c3_Riepilogo.txt, cliccando per passare
        RD1_10_leggiTraviContinue(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_leggiPilastri(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_leggiPlinti(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_leggiPiastreSetti(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_quotaTrave()
        RD1_10_leggiNodiAcciaio(ritorno)
        If ritorno = 0 Then GoTo fine
        RD1_10_AperturaFileLog(ritorno)
        If ritorno = 0 Then GoTo fine
        ' Each element type is compared only when at least one of its files was read; a count of 0
        ' skips its date, executable and material checks.
        If RD1_02_Module1.RD1_34_TrLette > 0 Then
            RD1_10_ConfrontoDataTRC()  ' messaggio di attenzione se la data e piu vecchia
            RD1_10_cercaFileVecchiExe(RD1_02_Module1.RD1_34_TrLette, RD1_02_Module1.RD1_34_ClsFck, RD1_02_Module1.RD1_34_TrFlag, RD1_02_Module1.RD1_34_TrNomfil, "trave continua")
            RD1_10_ConfrontoMaterialeTRC()
        End If
        If RD1_02_Module1.RD1_34_PlLetti > 0 Then
            RD1_10_ConfrontoDataSalvataggio(RD1_02_Module1.RD1_34_PlLetti, RD1_02_Module1.RD1_34_Pl_Data, RD1_02_Module1.RD1_34_PlFlag, RD1_02_Module1.RD1_34_PlNomfil, "pilastri")
            RD1_10_cercaFileVecchiExe(RD1_02_Module1.RD1_34_PlLetti, RD1_02_Module1.RD1_34_Pl_fck, RD1_02_Module1.RD1_34_PlFlag, RD1_02_Module1.RD1_34_PlNomfil, "pilastri")
            ' The reference strength for the columns is the beam concrete fck at index
            ' RD1_34_TrIndiceElev.
            RD1_10_ConfrontoMateriale(RD1_02_Module1.RD1_34_ClsFck(RD1_02_Module1.RD1_34_TrIndiceElev), _
                                      RD1_02_Module1.RD1_34_PlLetti, RD1_02_Module1.RD1_34_Pl_fck, _
                                      RD1_02_Module1.RD1_34_PlFlag, RD1_02_Module1.RD1_34_PlNomfil, RD1_02_Module1.RD1_34_Pl_classe, _
                                      "pilastri")

        End If
        If RD1_02_Module1.RD1_34_PliLetti > 0 Then
            RD1_10_ConfrontoDataSalvataggio(RD1_02_Module1.RD1_34_PliLetti, RD1_02_Module1.RD1_34_Pli_Data, RD1_02_Module1.RD1_34_PliFlag, RD1_02_Module1.RD1_34_PliNomfil, "plinti")
            RD1_10_cercaFileVecchiExe(RD1_02_Module1.RD1_34_PliLetti, RD1_02_Module1.RD1_34_Pli_fck, RD1_02_Module1.RD1_34_PliFlag, RD1_02_Module1.RD1_34_PliNomfil, "plinti")
        End If
        If RD1_02_Module1.RD1_34_PsLetti > 0 Then
            RD1_10_ConfrontoDataSalvataggio(RD1_02_Module1.RD1_34_PsLetti, RD1_02_Module1.RD1_34_Ps_Data, RD1_02_Module1.RD1_34_PsFlag, RD1_02_Module1.RD1_34_PsNomfil, "piastre e setti")
            RD1_10_cercaFileVecchiExe(RD1_02_Module1.RD1_34_PsLetti, RD1_02_Module1.RD1_34_Ps_fck, RD1_02_Module1.RD1_34_PsFlag, RD1_02_Module1.RD1_34_PsNomfil, "piastre e setti")
            RD1_10_ConfrontoMaterialePeS()
        End If

        ' RD1_10_RiconosciTipoFond sets RD1_34_FondTipo: 0 takes the concrete from the beams, 1
        ' from the footings, and any other value from the plates and walls.
        RD1_10_RiconosciTipoFond()
        If RD1_02_Module1.RD1_34_FondTipo = 0 Then
            RD1_10_SceltaClsFond(RD1_02_Module1.RD1_34_TrLette, RD1_02_Module1.RD1_34_ClsFck, RD1_02_Module1.RD1_34_TrFlag, RD1_02_Module1.RD1_34_TrNomfil, RD1_02_Module1.RD1_34_ClsClasse, "travi")
        ElseIf RD1_02_Module1.RD1_34_FondTipo = 1 Then
            RD1_10_SceltaClsFond(RD1_02_Module1.RD1_34_PliLetti, RD1_02_Module1.RD1_34_Pli_fck, RD1_02_Module1.RD1_34_PliFlag, RD1_02_Module1.RD1_34_PliNomfil, RD1_02_Module1.RD1_34_Pli_classe, "plinti")
        Else
            RD1_10_SceltaClsFond(RD1_02_Module1.RD1_34_PsLetti, RD1_02_Module1.RD1_34_Ps_fck, RD1_02_Module1.RD1_34_PsFlag, RD1_02_Module1.RD1_34_PsNomfil, RD1_02_Module1.RD1_34_Ps_classe, "piastra")
        End If

        ' All 31 entries, indices 0 to 30, are set to -1 before the optional Verifacc.txt is
        ' parsed.
        For i = 0 To 30
            RD1_02_Module1.RD1_34_AccCarp(i) = -1
        Next

        ' Verifacc.txt is optional. Each block between two markers is loaded into
        ' RD1_33_DBstringhe and interpreted right after its read, before the next block is read.
        If System.IO.File.Exists(ge2_dir.dirlav & "\Verifacc.txt") Then
            RD1_02_Module1.RD1_50_leggiRigheComprese(ge2_dir.dirlav & "\Verifacc.txt", "lavoro :", "Unit", ritorno)
            If ritorno = 0 Then GoTo fine
            RD1_10_interpretaDataVerifacc(RD1_02_Module1.RD1_33_DBstringhe)
            ' The count of 1 makes the whole steel profile file a single entry for the date
            ' comparison.
            RD1_10_ConfrontoDataSalvataggio(1, RD1_02_Module1.RD1_34_VerifaccData, RD1_02_Module1.RD1_34_VerifaccFlag, RD1_02_Module1.RD1_34_VerifaccNomfil, "profili acciaio")
            RD1_02_Module1.RD1_50_leggiRigheComprese(ge2_dir.dirlav & "\Verifacc.txt", "MATERIALI", "CASI DI CARICO", ritorno)
            If ritorno = 0 Then GoTo fine
            RD1_10_interpretaMaterialeVerifacc(RD1_02_Module1.RD1_33_DBstringhe)
            RD1_10_leggiPropMateriali_tx1()
        End If

        If RD1_02_Module1.RD1_34_NodiLetti > 0 Then
            RD1_10_ConfrontoDataSalvataggio(RD1_02_Module1.RD1_34_NodiLetti, RD1_02_Module1.RD1_34_Nodi_Data, RD1_02_Module1.RD1_34_NodiFlag, RD1_02_Module1.RD1_34_NodiNomfil, "nodi acciaio")
            RD1_10_cercaFileVecchiExeNodiAcc(RD1_02_Module1.RD1_34_NodiLetti, RD1_02_Module1.RD1_34_Nodi_Data, RD1_02_Module1.RD1_34_NodiFlag, RD1_02_Module1.RD1_34_NodiNomfil, "nodi acciaio")
        End If
        '----- stampa msg info (ora puo essere incongruente)
        RD1_10_stampaMsgInfo()

        ' Without a seismic calculation the handler stops here, leaving the form open with all
        ' data loaded and no spectra drawn.
        If RD1_02_Module1.RD1_50_CalcoloSismico_() = 0 Then Exit Sub


        ' The spectrum parameters and the four two-column spectrum files are read only when
        ' c3_spettri_rel.tmp exists.
        If System.IO.File.Exists(ge2_dir.dirlav & "\c3_spettri_rel.tmp") Then

            RD1_10_leggiDatiSpettri(ge2_dir.dirlav & "\c3_spettri_rel.tmp", ritorno)
            If ritorno = 0 Then Exit Sub

            ' Configures the drawing module once, with four pens, before both bitmaps below are
            ' created.
            CB1_modulo.CB4_ImpostazioniIniziali(600, 400, Pens.Red, Pens.Blue, Pens.Orchid, Pens.Green)
            'ELASTICO ORIZZONTALE (ESERCIZIO)
            RD1_50_fil_leggiFileBicolonna(ge2_dir.dirlav & "\c3_spettro_eserc_h.tmp", RD1_02_Module1.RD1_34_TEsH, RD1_02_Module1.RD1_34_AccEsH, ritorno)
            ' Each two-column file fills a period array and an acceleration array. Any failure
            ' leaves the spectra partly loaded and returns without drawing.
            If ritorno = 0 Then Exit Sub
            'ELASTICO ORIZZONTALE
            RD1_50_fil_leggiFileBicolonna(ge2_dir.dirlav & "\c3_spettro_elast_h.tmp", RD1_02_Module1.RD1_34_TElH, RD1_02_Module1.RD1_34_AccElH, ritorno)
            If ritorno = 0 Then Exit Sub
            'ELASTICO VERTICALE (ESERCIZIO)
            RD1_50_fil_leggiFileBicolonna(ge2_dir.dirlav & "\c3_spettro_eserc_v.tmp", RD1_02_Module1.RD1_34_TEsV, RD1_02_Module1.RD1_34_AccEsV, ritorno)
            If ritorno = 0 Then Exit Sub
            'ELASTICO VERTICALE + VERT. ESERCIZIO
            RD1_50_fil_leggiFileBicolonna(ge2_dir.dirlav & "\c3_spettro_elast_v.tmp", RD1_02_Module1.RD1_34_TElV, RD1_02_Module1.RD1_34_AccElV, ritorno)
            If ritorno = 0 Then Exit Sub


            'conversione da da m/s2 in g
            RD1_50_conversioneAccG(RD1_02_Module1.RD1_34_AccEsH)
            RD1_50_conversioneAccG(RD1_02_Module1.RD1_34_AccElH)
            RD1_50_conversioneAccG(RD1_02_Module1.RD1_34_AccEsV)
            RD1_50_conversioneAccG(RD1_02_Module1.RD1_34_AccElV)

            ' The horizontal bitmap pairs the service spectrum with the elastic one; the last
            ' argument is 0 here and 1 for the vertical bitmap.
            CB1_modulo.CB4_CreaBitmapSpettro(RD1_02_Module1.RD1_34_PathSup & "Spettro_ori.bmp", RD1_02_Module1.RD1_34_TEsH, RD1_02_Module1.RD1_34_TElH, RD1_02_Module1.RD1_34_AccEsH, RD1_02_Module1.RD1_34_AccElH, 0)
            CB1_modulo.CB4_CreaBitmapSpettro(RD1_02_Module1.RD1_34_PathSup & "Spettro_ver.bmp", RD1_02_Module1.RD1_34_TEsV, RD1_02_Module1.RD1_34_TElV, RD1_02_Module1.RD1_34_AccEsV, RD1_02_Module1.RD1_34_AccElV, 1)


        End If

        ' Keeps the success path from falling into the fine label.
        Exit Sub
' The End here terminates the entire process, not only this form, for loader failures that would
' leave the module data incomplete.
fine:
        End

    End Sub

    Private Sub Bt_impostazioni_Click(sender As System.Object, e As System.EventArgs) Handles Bt_impostazioni.Click
        RD1_00_impostazioni.ShowDialog()
    End Sub

    ''' <summary>
    ''' The label and picture box are shown, and DoEvents lets them paint before the modal dialog
    ''' blocks this thread; they are hidden once the dialog closes.
    ''' </summary>
    Private Sub Bt_materiali_Click(sender As System.Object, e As System.EventArgs) Handles Bt_materiali.Click

        Lb_generazione_princ.Show()
        Pb_generazione_princ.Show()
        Application.DoEvents()

        RD1_00_materiali.ShowDialog()

        Lb_generazione_princ.Hide()
        Pb_generazione_princ.Hide()
    End Sub

    ''' <summary>
    ''' This handler is bound to Bt_introduzione and opens the introduction and loads dialog.
    ''' </summary>
    Private Sub Bt_relCalcolo_Click(sender As System.Object, e As System.EventArgs) Handles Bt_introduzione.Click

        Lb_generazione_princ.Show()
        Pb_generazione_princ.Show()
        Application.DoEvents()


        RD1_00_IntrEcarichi.ShowDialog()

        Lb_generazione_princ.Hide()
        Pb_generazione_princ.Hide()
    End Sub
    Private Sub Bt_sismica_Click(sender As System.Object, e As System.EventArgs) Handles Bt_sismica.Click
        ' A nonzero result from RD1_50_CalcoloSismico_ counts as True and opens the seismic
        ' dialog; zero only shows a warning.
        If RD1_02_Module1.RD1_50_CalcoloSismico_() Then
            Lb_generazione_princ.Show()
            Pb_generazione_princ.Show()
            Application.DoEvents()

            RD1_00_sismica.ShowDialog()

            Lb_generazione_princ.Hide()
            Pb_generazione_princ.Hide()
        Else
            MsgBox("Calcolo sismico non effettuato!", MsgBoxStyle.Exclamation, "RELAZIONE SISMICA")
        End If

    End Sub

    Private Sub Bt_neveVento_Click(sender As System.Object, e As System.EventArgs) Handles Bt_neveVento.Click
        Dim ritorno As Integer
        Dim stringa As String = ""
        Dim rel As String = ge2_dir.dirlav & "\Relazione\RD_neveVento.rtf"
        Dim tipoRelazione As String = "CARICHI NEVE E VENTO"

        ' Snow counts as calculated if either neve.txt or nevecasipart.txt exists. If only
        ' vento.txt exists, the title becomes the wind-only one; if vento.txt is missing, it
        ' becomes the snow-only one. With all three files missing, nothing is written.
        If Not System.IO.File.Exists(ge2_dir.dirlav & "\neve.txt") And Not System.IO.File.Exists(ge2_dir.dirlav & "\vento.txt") And Not System.IO.File.Exists(ge2_dir.dirlav & "\nevecasipart.txt") Then
            MsgBox("Calcolo dei carichi da neve e vento non eseguiti.", MsgBoxStyle.Exclamation, "Modifica Relazione Neve e Vento")
            Exit Sub
        Else
            If Not System.IO.File.Exists(ge2_dir.dirlav & "\neve.txt") And Not System.IO.File.Exists(ge2_dir.dirlav & "\nevecasipart.txt") Then
                MsgBox("Calcolo del carico da neve non eseguito.", MsgBoxStyle.Exclamation, "Relazione Neve e Vento")
                tipoRelazione = "CARICO DEL VENTO"
            End If
            If Not System.IO.File.Exists(ge2_dir.dirlav & "\vento.txt") Then
                MsgBox("Calcolo del carico del vento non eseguito.", MsgBoxStyle.Exclamation, "Relazione Neve e Vento")
                tipoRelazione = "CARICO NEVE"
            End If
        End If

        ' Opening the existing report with FileShare.None works as a probe: if another program
        ' holds it, Open throws an IOException, and the Catch asks the user to close the file.
        If System.IO.File.Exists(rel) Then
            Try
                Dim fs As System.IO.FileStream

                fs = System.IO.File.Open(rel, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.None)
                fs.Close()
                fs.Dispose()
                fs = Nothing

                Dim risposta As Integer
                ' On No the handler returns, leaving the old report, the temp file and the panel
                ' unchanged.
                risposta = MsgBox("Relazione già esistente. Sovrascrivere?", vbYesNo, "Salva Relazione Neve e Vento")
                If risposta = vbYes Then
                    ' While Bt_rischio_Click has set the flag to 1, no report is written.
                    If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
                    'scrivo la relazione....
                    RD1_10_Scrivi_rel_neveVento(tipoRelazione, ritorno)
                    ' The report is written to RL5_nomefile_tmp_(1) and is only copied over the
                    ' final path once the writer returns nonzero.
                    If ritorno = 0 Then Exit Sub

                    'sposto il file finale nella cartella definitiva
                    FileCopy(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), rel)

                    'apro la relazione
                    Process.Start(rel)
                Else
                    Exit Sub
                End If

            Catch ex As Exception
                ' This Catch covers the whole Yes path; the "close the file" message is shown only
                ' for I/O errors, other failures while writing or opening the report show their own.
                MsgBox(If(TypeOf ex Is System.IO.IOException, "Chiudere il file della relazione!", ex.Message), MsgBoxStyle.Critical, "Relazione Neve e Vento")
                Exit Sub
            End Try
        Else
            ' The same steps as the overwrite path, without the lock probe, because no report
            ' exists yet.
            If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
            'scrivo la relazione....
            RD1_10_Scrivi_rel_neveVento(tipoRelazione, ritorno)
            If ritorno = 0 Then Exit Sub
            'sposto il file finale nella cartella definitiva
            FileCopy(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), rel)
            'apro la relazione
            Process.Start(rel)
        End If

        ' Reached only when the report was written and opened. The temp file is deleted and the
        ' main panel refreshed.
        If System.IO.File.Exists(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1)) Then Kill(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1))
        RD1_10_pnn_principale()

    End Sub

    ''' <summary>
    ''' Same show, modal dialog, hide pattern as the other dialog buttons.
    ''' </summary>
    Private Sub Bt_tabulati_Click(sender As System.Object, e As System.EventArgs) Handles Bt_tabulati.Click

        Lb_generazione_princ.Show()
        Pb_generazione_princ.Show()
        Application.DoEvents()

        RD1_00_tabulati.ShowDialog()

        Lb_generazione_princ.Hide()
        Pb_generazione_princ.Hide()
    End Sub

    ''' <summary>
    ''' Same show, modal dialog, hide pattern, for the foundation dialog.
    ''' </summary>
    Private Sub Bt_fondazioni_Click(sender As System.Object, e As System.EventArgs) Handles Bt_fondazioni.Click

        Lb_generazione_princ.Show()
        Pb_generazione_princ.Show()
        Application.DoEvents()

        RD1_00_fondazioni.ShowDialog()

        Lb_generazione_princ.Hide()
        Pb_generazione_princ.Hide()
    End Sub

    ''' <summary>
    ''' From this point Bt_neveVento_Click returns without writing, since only the Load handler sets
    ''' the flag back to 0.
    ''' </summary>
    Private Sub Bt_rischio_Click(sender As System.Object, e As System.EventArgs) Handles Bt_rischio.Click
        RD1_02_Module1.RD1_34_disattivaclick = 1

        Lb_generazione_princ.Show()
        Pb_generazione_princ.Show()
        Application.DoEvents()

        Dim ritorno As Integer
        ' The risk form is shown modally, then the closed instance is handed to the report writer,
        ' which reads the classes it computed.
        Dim frm As New RischioSismico.RS1_00_principale()
        frm.ShowDialog()

        'scrivo la relazione con le classi calcolate dalla finestra....
        RD1_10_Scrivi_rel_rischioSismico(frm, ritorno)
        ' ritorno 1 means the report was written: the temp file is copied to RD_rischioSismico.rtf
        ' in the report folder and then deleted. On failure nothing is copied.
        If ritorno = 1 Then
            FileCopy(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), RD1_02_Module1.RD1_34_PathRel & "RD_rischioSismico.rtf")
            Kill(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1))
        End If

        Lb_generazione_princ.Hide()
        Pb_generazione_princ.Hide()
        RD1_10_pnn_principale()
    End Sub

    ''' <summary>
    ''' Any exception from starting the executable, such as a missing file, becomes a single warning
    ''' message.
    ''' </summary>
    Private Sub Bt_PDM_Click(sender As System.Object, e As System.EventArgs) Handles Bt_PDM.Click
        Try
            Process.Start(ge2_dir.dirpro & "\is_pdm.exe")
        Catch ex As Exception
            MsgBox("Impossibile trovare il file is_pdm.exe", MsgBoxStyle.Exclamation, "DOLMEN 18")
        End Try
    End Sub


    ''' <summary>
    ''' Opens the summary with its default handler only if it exists; otherwise the click does
    ''' nothing.
    ''' </summary>
    Private Sub Bt_riepilogo_Click(sender As System.Object, e As System.EventArgs) Handles Bt_riepilogo.Click
        Dim nomfil As String

        nomfil = RD1_02_Module1.RD1_34_PathRel & "RD_riepilogo.txt"
        If System.IO.File.Exists(nomfil) Then
            Process.Start(nomfil)
        End If
    End Sub

    ''' <summary>
    ''' Opens a web page with the default handler, and any failure is swallowed without a message.
    ''' </summary>
    Private Sub Bt_validazione_Click(sender As System.Object, e As System.EventArgs) Handles Bt_validazione.Click
        Try
            Process.Start("http://www.produttore.example/download/validazione/validazione.htm")
        Catch ex As Exception
            '--- nessun msg se il client non e attivo
        End Try
    End Sub

    ''' <summary>
    ''' Opens the report folder with the shell's default handler.
    ''' </summary>
    Private Sub Bt_apriCartella_Click(sender As System.Object, e As System.EventArgs) Handles Bt_apriCartella.Click
        Process.Start(RD1_02_Module1.RD1_34_PathRel)
    End Sub

    ''' <summary>
    ''' Checks that the tutorial PDF exists before opening it, so a missing file gives a message
    ''' instead of an exception.
    ''' </summary>
    Private Sub Bt_tutorial_Click(sender As System.Object, e As System.EventArgs) Handles Bt_tutorial.Click
        Dim nomFilTut As String = ge2_dir.dirMan & "\tut_relazioneinterattiva.pdf"
        If Not System.IO.File.Exists(nomFilTut) Then
            MsgBox("File del tutorial assente.", MsgBoxStyle.Exclamation, "TUTORIAL RELAZIONE INTERATTIVA")
            Exit Sub
        End If
        Process.Start(nomFilTut)
    End Sub

    ''' <summary>
    ''' Reads key-value lines into shared arrays. q and rapp use index 0 for horizontal and 1 for
    ''' vertical. ag, F, TcAster, Tb, Tc and Td use 0 for design horizontal, 1 for service
    ''' horizontal, 2 for design vertical and 3 for service vertical. ritorno is 1 on success and 0
    ''' after any exception.
    ''' </summary>
    Public Sub RD1_10_leggiDatiSpettri(ByVal nomfil As String, ByRef ritorno As Integer)
        Dim nomfilsenzapath, rigaletta As String

        ' Set before the Try so that the error message always has a value, even if the name
        ' extraction itself fails.
        nomfilsenzapath = ""
        ' Starting from a non-Nothing value lets the loop start. The loop stops after ReadLine
        ' returns Nothing at end of file, but that Nothing still passes through the matchers once
        ' before the condition is checked again.
        rigaletta = ""
        ritorno = 1
        Try
            nomfilsenzapath = VarieBanali.nomefilesenzapath_(nomfil) 'restituisce il nome del file senza la path e senza l'estensione

            Using sr As New System.IO.StreamReader(nomfil)
                Do While rigaletta IsNot Nothing
                    rigaletta = sr.ReadLine()

                    ' Each call gets a target array element and a key. The chain stops at the
                    ' first call that returns 1, so later keys are not tried on that line, and
                    ' lines matching no key are ignored. For example, a line for
                    ' "Tc*_EsercizioVert" targets RD1_34_TcAster(3).
                    If VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_q(0), "qOrizzontale") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_rapp(0), "rapportoEsercizioProgetto_Ori") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_ag(0), "ag_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_F(0), "F_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_TcAster(0), "Tc*_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tb(0), "Tb_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tc(0), "Tc_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Td(0), "Td_ProgettoOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_ag(1), "ag_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_F(1), "F_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_TcAster(1), "Tc*_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tb(1), "Tb_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tc(1), "Tc_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Td(1), "Td_EsercizioOri") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_q(1), "qVerticale") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_rapp(1), "rapportoEsercizioProgetto_Vert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_ag(2), "ag_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_F(2), "F_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_TcAster(2), "Tc*_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tb(2), "Tb_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tc(2), "Tc_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Td(2), "Td_ProgettoVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_ag(3), "ag_EsercizioVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_F(3), "F_EsercizioVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_TcAster(3), "Tc*_EsercizioVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tb(3), "Tb_EsercizioVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Tc(3), "Tc_EsercizioVert") = 1 Then
                    ElseIf VarieBanali.recordfiledatAssegna_(rigaletta, RD1_02_Module1.RD1_34_Td(3), "Td_EsercizioVert") = 1 Then
                    Else
                    End If

                Loop
            End Using
            ' Leaves with ritorno still 1, skipping the Catch.
            Exit Sub

        Catch ex As Exception
            ' Shows the file name without its path or extension, then sets ritorno to 0 so the
            ' caller stops before any spectrum is drawn.
            MsgBox("Errore in lettura del file " & nomfilsenzapath & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, ge2_TITOLOPROG)
            ritorno = 0
        End Try

    End Sub

End Class
