' Drives the introduction and loads section of the report. Its buttons rebuild the introductory
' RTF into Rt_IntrEcarichi, save it, copy a site image, open editable text templates and open the
' attachments form. The shared flag RD1_34_disattivaclick is set to 1 while checkbox states are
' restored from RD_pannelli.imp. The guarded handlers return early while it is set, so loading
' does not run image copying, regeneration or enabling logic. Checkbox states are stored by the
' save routine and read back by the load routine, each keyed by the control's name. Closing the
' form deletes the temporary RTF and calls back into RD1_00_principale.
Imports p_gest.GESTIONE_FILE
Imports fenberio.VarBan.VarieBanali

Partial Public Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the edited text to RD_rel_illustrativa.rtf, then closes the form. Closing raises
    ''' FormClosing, which deletes the temporary RTF and updates the main form.
    ''' </summary>
    Private Sub Bt_SalvaChiu_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_SalvaChiu_intr.Click
        ' The path is built by plain concatenation, so dirlav must not end in a backslash, because
        ' "\Relazione" already adds one.
        Dim FileIN_IntrEcarichi As String = p_gest.gest.Gestionale.ge2_dir.dirlav & "\Relazione\RD_rel_illustrativa.rtf"
        Dim Inumerr As Integer
        RD1_10_SalvataggioRelIntr(FileIN_IntrEcarichi, Inumerr)
        Me.Close()
    End Sub

    Private Sub Bt_aggiorna_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_aggiorna_intr.Click
        ' The shared guard is 1 only while RD1_10_fileINI_caricaPanel_intr is restoring settings,
        ' so any click reaching here during that time is ignored.
        If RD1_34_disattivaclick = 1 Then
            Return
        End If
        Pb_generazione_intr.Show()
        Lb_generazione_intr.Show()
        ' Generation runs synchronously on the UI thread, so DoEvents lets the progress bar and
        ' label paint before the work blocks message processing.
        Application.DoEvents()
        Dim numerr As Integer
        RD1_10_Scrivi_rel_introduzione(numerr)
        ' When numerr comes back 0, the indicators are hidden and the rich text box is left
        ' unchanged. The temporary file is reloaded only for a nonzero code.
        If numerr = 0 Then
            Pb_generazione_intr.Hide()
            Lb_generazione_intr.Hide()
            Exit Sub
        End If

        ' Replaces the whole content of the box with the RTF in temporary slot 1. FormClosing
        ' deletes that same file later.
        Rt_IntrEcarichi.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
        Pb_generazione_intr.Hide()
        Lb_generazione_intr.Hide()
    End Sub

    Private Sub Bt_ImmSat_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_ImmSat_intr.Click
        If RD1_34_disattivaclick = 1 Then
            Return
        End If

        ' Passes a prompt label, a dialog title and the destination RD1_34_PathSup &
        ' "Ubicazione.bmp", then re-runs RD1_10_pnn_IntrEcarichi so the panel reflects the new
        ' image.
        RD1_50_copia_immagine("Ubicazione ", "CARICA IMMAGINE", RD1_34_PathSup & "Ubicazione.bmp")
        RD1_10_pnn_IntrEcarichi()
    End Sub
    Private Sub ck_ImmSat_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_ImmSat_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then
            Return
        End If

        ' Checking the box enables the image button and re-runs RD1_10_pnn_IntrEcarichi.
        ' Unchecking only disables the button, without re-running it.
        If Me.Ck_ImmSat_intr.Checked Then
            Me.Bt_ImmSat_intr.Enabled = True
            RD1_10_pnn_IntrEcarichi()
        Else
            Me.Bt_ImmSat_intr.Enabled = False
        End If
    End Sub

    Private Sub Ck_fondazione_intr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ck_fondazione_intr.CheckedChanged
        If RD1_34_disattivaclick = 1 Then
            Return
        End If

        ' The two image options can be used only when the foundation section is included. Their
        ' Checked values are left as they were, so a disabled box can still be saved as checked.
        Ck_ImmStrat_intr.Enabled = Ck_fondazione_intr.Checked
        Ck_ImmProve_intr.Enabled = Ck_fondazione_intr.Checked
    End Sub

    Private Sub RD1_00_IntrEcarichi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Kill raises an error on a missing file, hence the existence check. Removing the file
        ' means the next generation starts from a fresh temporary file.
        If IO.File.Exists(RL1.RL5_nomefile_tmp_(1)) Then
            Kill(RL1.RL5_nomefile_tmp_(1))
        End If
        RD1_00_principale.RD1_10_pnn_principale()
        ' Resets Panel2 to the top-left, so the scroll position left by this session is not kept.
        Panel2.AutoScrollPosition = New System.Drawing.Point(0, 0)
    End Sub


    Private Sub Bt_TestoOpere_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_TestoOpere_intr.Click
        ' RD1_34_txt_dadove records which of the three text buttons opened the editor: 0 for
        ' works, 1 for foundation, 2 for loads.
        RD1_34_txt_dadove = 0
        ' The template file name, its default text and the calling button are passed together. The
        ' default text keeps "..." placeholders for the user to fill in.
        RD1_10_gestioneTxtUtenteDaTasto("Descr_opere.txt", "La struttura è in calcestruzzo armato, a telaio spaziale con solai in latero cemento. Lo scheletro portante è costituito da:" & vbNewLine & "- Pilastri: Elementi con una dimensione prevalente, in genere posizionati verticalmente tra due piani differenti sottoposti a presso flessione deviata e taglio biassiale;" & vbNewLine & "- Travi: Elementi con una dimensione prevalente, in genere posizionati orizzontalmente ed appartenenti ad un solo piano e sottoposti a flessione semplice e taglio;" & vbNewLine & "- Platea di fondazione: Elemento con le due dimensioni prevalenti ed equiparabili (X e Y), ipotizzata su suolo elastico e sottoposta a flessione nonché a sforzo normale e taglio provenienti dai pilastri costituenti insieme alle travi, la normale ossatura del fabbricato a cui si possono aggiungere gli eventuali momenti trasmessi dai pilastri;" & vbNewLine & "- Solai: Elementi in C.A.P. costituiti da travetti e pignatte. Questi vengono definiti infinitamente rigidi nel loro piano." & vbNewLine & vbNewLine & "La struttura è stata schematizzata escludendo il contributo degli elementi aventi rigidezza e resistenza trascurabili a fronte dei principali. È quindi stata considerata l'orditura a telaio tridimensionale, i solai ed i setti verticali ad elevata rigidezza (vano ascensore, setti in cls)." & vbNewLine & "L'intervento si classifica come nuova realizzazione in zona sismica." & vbNewLine & "Il calcolo delle strutture sarà effettuato tenendo conto che si tratta di un edificio per civili abitazioni così come definito dal D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni, per cui il progetto è stato sviluppato in conformità alle prescrizioni in esso contenute." & vbNewLine & vbNewLine & "L'edificio viene progettato per:" & vbNewLine & "Vita Nominale ..." & vbNewLine & "Classe d'Uso ...", Bt_TestoOpere_intr)
    End Sub

    Private Sub Bt_TestoFond_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_TestoFond_intr.Click
        RD1_34_txt_dadove = 1
        ' Same call as the works button with index 1. The default foundation text marks each
        ' measure to be filled in with "XX".
        RD1_10_gestioneTxtUtenteDaTasto("Descr_fond.txt", "La fondazione, a platea in c.a. dello spessore di XX cm, ha forma rettangolare, con un lato di XX m e l'altro lato di XX m. Il piano di posa si trova alla quota z = -XX m, dallo 0.00 di riferimento. Si considera la presenza di uno strato di calcestruzzo magro dello spessore medio di circa XX cm ad una quota di -XX m dallo 0.00 di riferimento. Il piano di posa è orizzontale. Sono previsti micropali sul confine tra lo scavo e la strada.", Bt_TestoFond_intr)
    End Sub

    Private Sub Bt_TestoCarichi_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_TestoCarichi_intr.Click
        RD1_34_txt_dadove = 2
        ' Index 2. The default loads text lines up values with spaces, so it reads as a table only
        ' in a fixed-width font.
        RD1_10_gestioneTxtUtenteDaTasto("AnalisiCarichi.txt", "CARICHI PERMANENTI" & vbNewLine & "Solaio latero-cemento 20+4 cm           ... KN/m^2" & vbNewLine & "Massetto sp = 12 cm                     ... KN/m^2" & vbNewLine & "Carico tecnologico                      ... KN/m^2" & vbNewLine & "Isolamento termico                      ... KN/m^2" & vbNewLine & "Piastrelle e malta                      ... KN/m^2" & vbNewLine & "Ripartizione elementi divisori interni  ... KN/m^2" & vbNewLine & vbNewLine & "CARICHI VARIABILI" & vbNewLine & "Prescritti dal D.M. 17 gennaio 2018 alla tabella 6.1.II." & vbNewLine & vbNewLine & "Ambienti suscettibili di affollamento (Cat. A, Abitazione)            2.0 kN/m^2" & vbNewLine & "Coperture e sottotetti accessibili per la sola manutenzione (Cat. H1) 0.5 KN/m^2", Bt_TestoCarichi_intr)
    End Sub

    Private Sub Bt_allegati_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_allegati_intr.Click
        Dim trovato As Integer = 0
        ' Checks only the first RD1_34_Imm3DO_numImm entries. When that count is 0 the loop never
        ' runs, trovato stays 0 and the warning is shown.
        For i As Integer = 0 To RD1_34_Imm3DO_numImm - 1
            ' InStr returns the 1-based position of "userimg" or 0 when it is absent. For example
            ' "img_userimg2" gives 5, so any name containing the text counts as a match.
            If InStr(RD1_34_Imm3DO(i), "userimg") <> 0 Then
                trovato = 1
                Exit For
            End If
        Next
        If trovato = 1 Then
            ' Set before showing RD1_00_Allegati, so that form knows it was opened from this
            ' section.
            RD1_34_Imm3DO_dadove = 0
            RD1_00_Allegati.Show()
        Else
            MsgBox("Nessuna immagine disponibile per aggiunta allegati.", MsgBoxStyle.Exclamation, "INSERIMENTO ALLEGATI")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Each key is the control name and its value is the Checked state. The keys must stay
    ''' identical to those read in RD1_10_fileINI_caricaPanel_intr, so a new checkbox needs a line
    ''' in both routines.
    ''' </summary>
    Sub RD1_10_fileINI_salvaPanel_intr()
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSat_intr", Ck_ImmSat_intr.Checked)  'inserimento immagine nella relazione
        RD1_50_fileINI_SalvaBooleano("Ck_ImmAssGen_intr", Ck_ImmAssGen_intr.Checked)  'inserimento immagine nella relazione
        RD1_50_fileINI_SalvaBooleano("Ck_fondazione_intr", Ck_fondazione_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmStrat_intr", Ck_ImmStrat_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmProve_intr", Ck_ImmProve_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_criteri_intr", Ck_criteri_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSolGusci_intr", Ck_ImmSolGusci_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSfNorm_intr", Ck_ImmSfNorm_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSolTaglio_intr", Ck_ImmSolTaglio_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSolFlet_intr", Ck_ImmSolFlet_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmSpost_intr", Ck_ImmSpost_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_gerarchia_intr", Ck_gerarchia_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_ImmGerar_intr", Ck_ImmGerar_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_Risultati_intr", Ck_Risultati_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_defo_intr", Ck_defo_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_AccPercent_intr", Ck_AccPercent_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_AccTensioni_intr", Ck_AccTensioni_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_LegnoPercent_intr", Ck_LegnoPercent_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_MurVerifica_intr", Ck_MurVerifica_intr.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_pressioni_intr", Ck_pressioni_intr.Checked)

    End Sub

    ''' <summary>
    ''' Each setting is applied only when impostazionesufile_ returns 1. Otherwise the checkbox
    ''' keeps its current state, so a missing file or key leaves the form's defaults in place.
    ''' </summary>
    Sub RD1_10_fileINI_caricaPanel_intr()
        Dim ris As Integer
        Dim testo As String = ""

        ' Setting the guard first stops the Checked assignments below from running the handlers'
        ' image copying and enabling logic.
        RD1_34_disattivaclick = 1
        ' testo is reused for every key and overwritten by each lookup. Val parses only a leading
        ' number, so "1" gives 1 and a non-numeric text gives 0. CInt then feeds the result to
        ' BooleanoDaIntero_.
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSat_intr", testo, "", 0, " ")   'inserimento immagine nella relazione
        If ris = 1 Then
            Ck_ImmSat_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmAssGen_intr", testo, "", 0, " ")   'inserimento immagine nella relazione
        If ris = 1 Then
            Ck_ImmAssGen_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ' Because the guard is active, restoring this box does not run
        ' Ck_fondazione_intr_CheckedChanged. The Enabled state of the two dependent boxes
        ' therefore keeps whatever value it had before.
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_fondazione_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_fondazione_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmStrat_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmStrat_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmProve_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmProve_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_criteri_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_criteri_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSolGusci_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmSolGusci_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSfNorm_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmSfNorm_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSolTaglio_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmSolTaglio_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSolFlet_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmSolFlet_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmSpost_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmSpost_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_gerarchia_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_gerarchia_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_ImmGerar_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_ImmGerar_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_Risultati_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_Risultati_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_defo_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_defo_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_AccPercent_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_AccPercent_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_AccTensioni_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_AccTensioni_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_LegnoPercent_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_LegnoPercent_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_MurVerifica_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_MurVerifica_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ris = impostazionesufile_(RD1_34_PathSup + "RD_pannelli.imp", "Ck_pressioni_intr", testo, "", 0, " ")
        If ris = 1 Then
            Ck_pressioni_intr.Checked = BooleanoDaIntero_(CInt(Val(testo)))
        End If
        ' The guard is cleared only on this line. An exception from any lookup above would leave
        ' it at 1, and every guarded handler would keep returning early.
        RD1_34_disattivaclick = 0
    End Sub



End Class
