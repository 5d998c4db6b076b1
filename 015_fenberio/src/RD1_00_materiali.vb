' Builds and manages a dialog where the user picks which material sections go into an RTF
' materials report: elevation concrete, foundation concrete, structural steel and site
' prescriptions. The user can preview the report and save it as Relazione\RD_materiali.rtf under
' ge2_dir.dirlav. The choices live in shared RD1_31_ and RD1_34_ variables: the checkbox, combo
' and Dmax text-box handlers write into them, and RD1_10_pnn_materiali copies them back into the
' controls. RD1_10_Scrivi_rel_materiali writes the report into the temporary file
' RL1.RL5_nomefile_tmp_(1). The preview loads that file into Rt_materiali, saving copies it onto
' the target, and closing the form deletes it. Settings persist in RD_pannelli.imp through the
' fileINI load/save pair. The change handlers return at once while RD1_34_disattivaclick is 1,
' which code sets around its own control changes so they do not re-enter the handlers.
Imports p_gest.gest.Gestionale
Imports fenberio.VarBan.VarieBanali

''' <summary>
''' Load prepares the panel, the buttons preview, save or close, and FormClosing removes the
''' temporary report on every close path, including the early close from Load when the report file
''' is locked.
''' </summary>
Public Class RD1_00_materiali
    ''' <summary>
    ''' The setup calls at the end run in a fixed order. The combo lists must exist before
    ''' RD1_10_pnn_materiali sets SelectedIndex. Defaults must come before the INI load so that
    ''' saved values override them and missing keys keep them.
    ''' </summary>
    Private Sub RD1_00_materiali_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The same target path is rebuilt in each handler that loads or saves the report, so all
        ' of them must change together.
        Dim percorsofilecorrente As String = ge2_dir.dirlav & "\Relazione\RD_materiali.rtf" 'filesul quale si va a lavorare

        ' When no report has been saved yet, the viewer shows a placeholder instead, and the form
        ' opens normally.
        If System.IO.File.Exists(percorsofilecorrente) Then
            ' Declared outside the Try so the Catch can close a stream that was opened before a
            ' later step failed.
            Dim fsControllo As System.IO.FileStream = Nothing
            Try
                'provo ad aprire il file, se lo impegno con la open esco subito con errore
                fsControllo = System.IO.File.Open(percorsofilecorrente, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                ' The RTF is read through the same exclusive stream, so the file stays locked
                ' against other writers while it loads.
                Rt_materiali.LoadFile(fsControllo, RichTextBoxStreamType.RichText)
                ' Close and Dispose release the exclusive lock right after loading, so the save
                ' path can open the same file later.
                fsControllo.Close()
                fsControllo.Dispose()
                fsControllo = Nothing
            Catch ex As Exception
                ' Every exception lands here, including an RTF format error from LoadFile, so the
                ' user always gets the same close-the-file message.
                If fsControllo IsNot Nothing Then fsControllo.Close()
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
                ' Closing during Load still raises FormClosing, which deletes the temporary file
                ' and refreshes the main panel.
                Me.Close()
                ' Leaving here skips the whole panel setup, because the form is already closing.
                Exit Sub
            End Try
        Else
            ' Placeholder text only. It is replaced by the real preview after Bt_aggiorna_mat is
            ' pressed.
            Rt_materiali.Text = "        GENERARE LA RELAZIONE"
        End If
        ' The window title comes from the shared program header for the current working directory.
        Me.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, "", False)

        'assegnamenti
        RD1_50_pnn_pulisciPrincipale()
        ' Fills the slump and exposure combos. RD1_10_pnn_materiali later selects by index, so the
        ' lists must exist first.
        RD1_10_impostazioni_iniziali_materiali()
        ' Writes the default choices into the shared arrays and checkboxes while the handlers are
        ' silenced.
        RD1_10_AssegnDefault_materiali()
        ' Overrides the defaults with any keys found in RD_pannelli.imp. A key that is missing
        ' leaves its default in place.
        RD1_10_fileINI_caricaPanel_mat()
        ' Pushes the arrays into the combos and Dmax boxes and enables each group according to its
        ' checkbox.
        RD1_10_pnn_materiali()
        ' Tooltips are attached last. They depend on nothing loaded above.
        RD1_10_imposta_canarini_mat()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub RD1_00_materiali_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path (Annulla, Chiudi, save-and-close, the Load failure and the
        ' window's close box), so no preview file outlives the form.
        If System.IO.File.Exists(RL1.RL5_nomefile_tmp_(1)) Then Kill(RL1.RL5_nomefile_tmp_(1))
        'aggiorno il pannello del form principale
        RD1_00_principale.RD1_10_pnn_principale()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Bt_SalvaRel_mat_Click(sender As System.Object, e As System.EventArgs) Handles Bt_SalvaVis_mat.Click
        ' Handles Bt_SalvaVis_mat. It saves, then opens the file in the application registered for
        ' .rtf.
        Dim percorsofilecorrente As String = ge2_dir.dirlav & "\Relazione\RD_materiali.rtf" 'filesul quale si va a lavorare
        Dim ritorno As Integer
        ' The ritorno result is not checked here. Failure messages are shown inside
        ' RD1_10_SalvataggioRelMat.
        RD1_10_SalvataggioRelMat(percorsofilecorrente, ritorno)
        If System.IO.File.Exists(percorsofilecorrente) Then
            ' The open depends only on the file existing. After a declined overwrite or a failed
            ' generation, the file already on disk is what opens.
            System.Diagnostics.Process.Start(percorsofilecorrente)
        End If
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Bt_Annulla_mat_Click(sender As System.Object, e As System.EventArgs) Handles Bt_Annulla_mat.Click
        ' Closes without writing RD_pannelli.imp. The next Load starts again from the defaults and
        ' the last saved INI.
        Me.Close()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Bt_Chiudi_mat_Click(sender As System.Object, e As System.EventArgs) Handles Bt_Chiudi_mat.Click
        ' Persists only the panel choices. No report is generated or copied.
        RD1_10_fileINI_salvaPanel_mat()
        Me.Close()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Bt_SalvaChiu_mat_Click(sender As System.Object, e As System.EventArgs) Handles Bt_SalvaChiu_mat.Click
        Dim percorsofilecorrente As String = ge2_dir.dirlav & "\Relazione\RD_materiali.rtf" 'filesul quale si va a lavorare
        Dim ritorno As Integer
        ' The form closes whatever ritorno returns. Errors were already reported inside the save
        ' routine.
        RD1_10_SalvataggioRelMat(percorsofilecorrente, ritorno)
        Me.Close()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Bt_aggiorna_mat_Click(sender As System.Object, e As System.EventArgs) Handles Bt_aggiorna_mat.Click
        Dim ritorno As Integer
        ' Ignored while a programmatic update is in progress, the same guard the save routine
        ' uses.
        If RD1_34_disattivaclick = 1 Then Exit Sub
        Lb_generazione_mat.Show()
        Pb_generazione_mat.Show()
        ' DoEvents lets the label and progress bar paint before generation blocks the UI thread.
        Application.DoEvents()
        RD1_10_Scrivi_rel_materiali(ritorno)
        ' A zero ritorno means the report file could not be opened. The indicators are hidden and
        ' the preview keeps its previous content.
        If ritorno = 0 Then
            Lb_generazione_mat.Hide()
            Pb_generazione_mat.Hide()
            Exit Sub
        End If
        ' The preview shows the temporary file. The saved report on disk is not touched.
        Rt_materiali.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
        Lb_generazione_mat.Hide()
        Pb_generazione_mat.Hide()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Ck_cls_elev_mat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_cls_elev_mat.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' A nonzero RD1_34_TrTipo entry at RD1_34_TrIndiceElev is treated as having no elevation
        ' beams. The message appears only when the box is being checked, never when it is
        ' unchecked.
        If RD1_34_TrTipo(RD1_34_TrIndiceElev) <> 0 And Ck_cls_elev_mat.Checked = True Then
            MsgBox("Non esistono travi in elevazione!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
            ' The flag is raised so that setting Checked to False, which raises this event again
            ' synchronously, exits at the guard above instead of looping.
            RD1_34_disattivaclick = 1
            Ck_cls_elev_mat.Checked = False
            RD1_34_disattivaclick = 0
        End If
        ' Runs in both cases, so the elevation combos and Dmax box are enabled or disabled to
        ' match the final checkbox state.
        RD1_10_pnn_materiali()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Ck_cls_fond_mat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_cls_fond_mat.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' RD1_34_FondTipo of -1 stands for no foundation, the same test the INI load uses to keep
        ' this box unchecked.
        If RD1_34_FondTipo = -1 And Ck_cls_fond_mat.Checked = True Then
            MsgBox("Non esistono elementi di fondazione!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
            RD1_34_disattivaclick = 1
            Ck_cls_fond_mat.Checked = False
            RD1_34_disattivaclick = 0
        End If
        RD1_10_pnn_materiali()
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Cmb_slump_elev_mat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_slump_elev_mat.SelectedIndexChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Slot 0 of each RD1_31_ pair is elevation and slot 1 is foundation. The index maps to the
        ' list built in RD1_10_impostazioni_iniziali_materiali, so S1..S5 become 0..4.
        RD1_31_slump_punt(0) = Cmb_slump_elev_mat.SelectedIndex
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Cmb_slump_fond_mat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_slump_fond_mat.SelectedIndexChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Foundation slump index, kept in slot 1.
        RD1_31_slump_punt(1) = Cmb_slump_fond_mat.SelectedIndex
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Cmb_cl_espo_elev_mat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_cl_espo_elev_mat.SelectedIndexChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Elevation exposure-class index, 0..17 across the X0, XC, XD, XS, XF, XA list.
        RD1_31_cl_esp_punt(0) = Cmb_cl_espo_elev_mat.SelectedIndex
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Cmb_cl_espo_fond_mat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_cl_espo_fond_mat.SelectedIndexChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Foundation exposure-class index, kept in slot 1.
        RD1_31_cl_esp_punt(1) = Cmb_cl_espo_fond_mat.SelectedIndex
    End Sub
    '       ----------------------------------------------------------------------
    Private Sub Ck_acciaioCarp_mat_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Ck_acciaioCarp_mat.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        ' Structural steel can be selected only when Verifacc.txt exists in the working directory.
        ' The report section tests the file again when it is written.
        If System.IO.File.Exists(ge2_dir.dirlav & "\Verifacc.txt") = False And Ck_acciaioCarp_mat.Checked = True Then
            MsgBox("Non esistono verifiche su profili in acciaio!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
            RD1_34_disattivaclick = 1
            Ck_acciaioCarp_mat.Checked = False
            RD1_34_disattivaclick = 0
        End If
        RD1_10_pnn_materiali()
    End Sub

    '       ----------------------------------------------------------------------
    '   salva configurazione su file  (.ini)
    Public Sub RD1_10_fileINI_salvaPanel_mat()
        ' Each key here has a matching key in RD1_10_fileINI_caricaPanel_mat. Renaming one side
        ' loses that setting on the next load.
        RD1_50_fileINI_SalvaBooleano("Ck_cls_elev_mat", Ck_cls_elev_mat.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_cls_fond_mat", Ck_cls_fond_mat.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_acciaioCarp_mat", Ck_acciaioCarp_mat.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_prescrizioni_mat", Ck_prescrizioni_mat.Checked)
        ' The combo choices are saved as their stored indices, not as display text, so reordering
        ' the combo lists changes what a saved file means.
        RD1_50_fileINI_SalvaIntero("Cb_Punt_slump_ele", RD1_31_slump_punt(0))
        ' Dmax is saved as a double. The load side reads it back with Val, which only accepts '.'
        ' as the decimal mark.
        RD1_50_fileINI_SalvaDouble("Tb_Dmax_ele", RD1_31_Dmax(0))
        RD1_50_fileINI_SalvaIntero("Cb_Punt_esp_ele", RD1_31_cl_esp_punt(0))
        RD1_50_fileINI_SalvaIntero("Cb_Punt_slump_fond", RD1_31_slump_punt(1))
        RD1_50_fileINI_SalvaDouble("Tb_Dmax_fond", RD1_31_Dmax(1))
        RD1_50_fileINI_SalvaIntero("Cb_Punt_esp_fond", RD1_31_cl_esp_punt(1))
    End Sub
    '       ----------------------------------------------------------------------
    '   carica configurazione da file  (.ini)
    Public Sub RD1_10_fileINI_caricaPanel_mat()
        ' The nomevar buffer is reused for every key. It is read only after a call returns res =
        ' 1.
        Dim res As Integer, nomevar As String = ""
        ' Setting the checkboxes below would otherwise fire their handlers, showing message boxes
        ' and refreshing the panel for each one.
        RD1_34_disattivaclick = 1
        '------------------------------------------------------------------------------------
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_cls_elev_mat", nomevar, "", 0, " ")
        ' Val of empty or non-numeric text is 0, and that 0 is handed to BooleanoDaIntero_.
        If res = 1 Then Ck_cls_elev_mat.Checked = BooleanoDaIntero_(CInt(Val(nomevar)))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_cls_fond_mat", nomevar, "", 0, " ")
        ' AndAlso keeps the foundation box unchecked whenever RD1_34_FondTipo is -1, even if the
        ' file saved it as checked.
        If res = 1 Then Ck_cls_fond_mat.Checked = BooleanoDaIntero_(CInt(Val(nomevar))) AndAlso RD1_34_FondTipo <> -1
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_acciaioCarp_mat", nomevar, "", 0, " ")
        If res = 1 Then Ck_acciaioCarp_mat.Checked = BooleanoDaIntero_(CInt(Val(nomevar)))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_prescrizioni_mat", nomevar, "", 0, " ")
        If res = 1 Then Ck_prescrizioni_mat.Checked = BooleanoDaIntero_(CInt(Val(nomevar)))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Cb_Punt_slump_ele", nomevar, "", 0, " ")
        ' The stored index must be inside the combo range, 0..4 for slump and 0..17 for exposure.
        ' Otherwise setting SelectedIndex in RD1_10_pnn_materiali throws
        ' ArgumentOutOfRangeException.
        If res = 1 Then RD1_31_slump_punt(0) = CInt(Val(nomevar))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Tb_Dmax_ele", nomevar, "", 0, " ")
        ' Val reads text such as "31.5" as 31.5 regardless of the current culture.
        If res = 1 Then RD1_31_Dmax(0) = Val(nomevar)
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Cb_Punt_esp_ele", nomevar, "", 0, " ")
        If res = 1 Then RD1_31_cl_esp_punt(0) = CInt(Val(nomevar))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Cb_Punt_slump_fond", nomevar, "", 0, " ")
        If res = 1 Then RD1_31_slump_punt(1) = CInt(Val(nomevar))
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Tb_Dmax_fond", nomevar, "", 0, " ")
        If res = 1 Then RD1_31_Dmax(1) = Val(nomevar)
        res = impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Cb_Punt_esp_fond", nomevar, "", 0, " ")
        If res = 1 Then RD1_31_cl_esp_punt(1) = CInt(Val(nomevar))
        '------------------------------------------------------------------------------------
        RD1_34_disattivaclick = 0
    End Sub
    '       ----------------------------------------------------------------------
    '   Generazione automatica della relazione tecnico descrittiva  (.rtf)
    Public Sub RD1_10_Scrivi_rel_materiali(ByRef ritorno As Integer)
        ' The routine starts at 1. Only the RL1.RL5_apertura_file calls below can turn ritorno to
        ' 0, and exceptions from later steps propagate to the caller.
        ritorno = 1
        Dim Stringa_x_rel As String = "", car_padTot As Integer = 20
        ' The padded title is passed only in the alternative-footer mode. The default mode passes
        ' an empty string.
        Dim output As String = "RELAZIONE MATERIALI                                                                             "
        'impostazioni iniziali
        RL1.RL5_impostazioni_iniziali(7, RD1_31_intest_testo, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, "default", -1, -1, RD1_31_piede_testo, "default", -1, -1, 1)
        'PRIMA PAGINA
        If RD1_31_piede_punt = 1 Then   'piede alternativo
            ' Mode 2 is chosen when RD1_31_piede_punt is 1. Any other value takes the mode 1
            ' branch.
            Call RL1.RL5_apertura_file(ritorno, 2, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", _
                                   output, RD1_00_immagini.pb03_c)

            ' The report is abandoned before any content is written when the file cannot be
            ' opened.
            If ritorno = 0 Then Exit Sub
        Else
            Call RL1.RL5_apertura_file(ritorno, 1, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", _
                                   "", RD1_00_immagini.pb03_c)

            If ritorno = 0 Then Exit Sub
        End If
        'primi paragrafi di prefazione
        RL1.RL5_ins_testo("\tx300\tx2000", 0, 2)
        ' The boxed heading is written before the cover paragraphs and ahead of the index.
        RL1.RL5_ins_casella_di_testo("MATERIALI", "In conformit\'E0 al paragrafo 10.1 del D.M. 17.01.2018 e relativa CIRCOLARE N. 617/09", 175, 30, 70, 1)
        '   inserzione frase prefazione personalizzata
        RD1_10_rel_frontespizio(2)
        RL1.RL5_ins_titolo1("MATERIALI", 3, 0, 1)                             'inserimento Titolo 1
        ' Numbering counters are started only when RL1.RL2_titoliNum is 1.
        If RL1.RL2_titoliNum = 1 Then RL1.RL2_avviaContatori = 1
        ' The index is written before the body and decides its entries from the same checkbox and
        ' file conditions the body uses below.
        RD1_10_scriviIndiceMateriali()
        ' inizio - CARATTERISTICHE MECCANICHE DEI MATERIALI ========================================================================================
        RL1.RL5_ins_titolo2("CARATTERISTICHE MECCANICHE DEI MATERIALI", 2, -1, -1, 1)
        ' This introduction is written whatever boxes are checked. With every box unchecked, the
        ' report ends after it, apart from the prescriptions heading.
        RL1.RL5_ins_testo("Il progetto strutturale per la realizzazione delle nuove opere, setti e fondazioni, prevede l'uso di materiali con le caratteristiche meccaniche minime riportate nei paragrafi seguenti. Per la realizzazione dell'opera in oggetto saranno impiegati i seguenti materiali:", 1, 2)
        RL1.RL5_ins_cambiolinea(1)
        'calcestruzzo - inizio
        If (Ck_cls_elev_mat.Checked = True Or Ck_cls_fond_mat.Checked = True) Then
            RL1.RL5_ins_titolo3("CALCESTRUZZO", 2, -1, -1, 1)
            RL1.RL5_ins_cambiolinea(1)
            If Ck_cls_elev_mat.Checked = True Then  'cls elevazione
                ' Elevation concrete properties all come from the RD1_34_Cls arrays at
                ' RD1_34_TrIndiceElev.
                RL1.RL5_ins_testo("Per la classe di calcestruzzo impiegata per le membrature in elevazione, " & RD1_34_ClsClasse(RD1_34_TrIndiceElev) _
                              & " sono riportati i valori di:", 2, 2)
                ' Stress-like values pass through RD1_10_Udm_daInternaAscelta_, are rounded to two
                ' decimals and are followed by RD1_10_formattaStringaUDM_. For example, 30.127
                ' becomes "30.13".
                Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsRck(RD1_34_TrIndiceElev)), 2).ToString
                RL1.RL5_ins_testo("{|txt=R|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                              " {|txt=Resistenza cubica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsFck(RD1_34_TrIndiceElev)), 2).ToString
                RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                              " {|txt=Resistenza cilindrica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                ' Strains, partial factors and alfa are printed raw with ToString, with no
                ' conversion or rounding, using the current culture's decimal mark.
                RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=c2|pedice=1|} = " & RD1_34_ClsEc2(RD1_34_TrIndiceElev).ToString _
                              & "{|txt=Inizio del tratto a tensione costante della legge costitutiva|tab=1|}", 1, 2)
                RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=cu|pedice=1|} = " & RD1_34_ClsEcu(RD1_34_TrIndiceElev).ToString _
                              & "{|txt=Deformazione ultima del calcestruzzo|tab=1|}", 1, 2)
                RL1.RL5_ins_testo("{|txt=Gamma| rtf=\g|elenco=1|}{|txt=c|pedice=1|} = " & RD1_34_ClsGammaC(RD1_34_TrIndiceElev).ToString _
                              & "{|txt=Coefficiente parziale di sicurezza allo SLU del materiale|tab=1|}", 1, 2)
                RL1.RL5_ins_testo("{|txt=Alfa| rtf=\a|elenco=1|}{|txt=cc|pedice=1|} = " & RD1_34_ClsAlfaCc(RD1_34_TrIndiceElev).ToString _
                              & "{|txt=Coefficiente riduttivo per le resistenze di lunga durata|tab=1|}", 1, 2)
                Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsFcd(RD1_34_TrIndiceElev)), 2).ToString
                RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=cd|pedice=1|} = " & Stringa_x_rel & _
                              "{|txt=Resistenza cilindrica di progetto del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsEcm(RD1_34_TrIndiceElev)), 2).ToString
                RL1.RL5_ins_testo("{|txt=E|elenco=1|}{|txt=cm|pedice=1|} = " & Stringa_x_rel & _
                              "{|txt=Modulo elastico medio a compressione|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                ' Classification lines use the panel choices in slot 0. The indices are turned
                ' into text by RD1_50_classe_consist_ and RD1_50_classe_espo_.
                RL1.RL5_ins_testo("Classificazione secondo la norma UNI-EN 206-1:", 2, 2)
                RL1.RL5_ins_testo("{|txt=Classe di abbassamento al cono (slump)|elenco=1|}{|txt=|tab=2|}" _
                              & RD1_50_classe_consist_(RD1_31_slump_punt(0)), 1, 2)
                ' Dmax is written as stored in RD1_31_Dmax(0), with no rounding.
                RL1.RL5_ins_testo("{|txt=Dimensione massima dell'inerte (mm)|elenco=1|}{|txt=|tab=2|}" _
                              & RD1_31_Dmax(0), 1, 2)
                RL1.RL5_ins_testo("{|txt=Classe di esposizione|elenco=1|}{|txt=|tab=6|}" _
                              & RD1_50_classe_espo_(RD1_31_cl_esp_punt(0)), 2, 2)
            End If
            ' The foundation block is chosen by RD1_34_FondTipo and always reads its entry at
            ' RD1_34_IndiceFond.
            If Ck_cls_fond_mat.Checked = True Then  'cls fondazione
                ' Type 0 reads the same RD1_34_Cls arrays as elevation, so it prints the full
                ' property list.
                If RD1_34_FondTipo = 0 Then   'fondazione inerente a travi/pilastri
                    RL1.RL5_ins_testo("Per la classe di calcestruzzo impiegata per le fondazioni, " & RD1_34_ClsClasse(RD1_34_IndiceFond) _
                                  & " sono riportati i valori di:", 2, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsRck(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=R|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cubica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsFck(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cilindrica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=c2|pedice=1|} = " & RD1_34_ClsEc2(RD1_34_IndiceFond).ToString _
                                  & "{|txt=Inizio del tratto a tensione costante della legge costitutiva|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=cu|pedice=1|} = " & RD1_34_ClsEcu(RD1_34_IndiceFond).ToString _
                                  & "{|txt=Deformazione ultima del calcestruzzo|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=Gamma| rtf=\g|elenco=1|}{|txt=c|pedice=1|} = " & RD1_34_ClsGammaC(RD1_34_IndiceFond).ToString _
                                  & "{|txt=Coefficiente parziale di sicurezza allo SLU del materiale|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=Alfa| rtf=\a|elenco=1|}{|txt=cc|pedice=1|} = " & RD1_34_ClsAlfaCc(RD1_34_IndiceFond).ToString _
                                  & "{|txt=Coefficiente riduttivo per le resistenze di lunga durata|tab=1|}", 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsFcd(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=cd|pedice=1|} = " & Stringa_x_rel & _
                                  "{|txt=Resistenza cilindrica di progetto del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_ClsEcm(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=E|elenco=1|}{|txt=cm|pedice=1|} = " & Stringa_x_rel & _
                                  "{|txt=Modulo elastico medio a compressione|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                ElseIf RD1_34_FondTipo = 1 Then  'fondazione platea
                    ' Type 1 reads the RD1_34_Pli arrays, which supply only a class name and fck,
                    ' so only Rck and fck are printed.
                    RL1.RL5_ins_testo("Per la classe di calcestruzzo impiegata per le fondazioni, " & RD1_34_Pli_classe(RD1_34_IndiceFond) _
                                  & " sono riportati i valori di:", 2, 2)
                    ' Rck is derived from fck divided by 0.83. For example, fck 25 gives 25 / 0.83
                    ' = 30.1205..., printed as 30.12 after conversion and rounding.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_Pli_fck(RD1_34_IndiceFond) / 0.83), 2).ToString
                    RL1.RL5_ins_testo("{|txt=R|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cubica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_Pli_fck(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cilindrica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                Else  'fondazione plinto
                    ' Every other RD1_34_FondTipo value reads the RD1_34_Ps arrays. A value of -1
                    ' does not reach here because the checkbox handler and the INI load keep the
                    ' box unchecked in that case.
                    RL1.RL5_ins_testo("Per la classe di calcestruzzo impiegata per le fondazioni, " & RD1_34_Ps_classe(RD1_34_IndiceFond) _
                                  & " sono riportati i valori di:", 2, 2)
                    ' Same fck / 0.83 derivation as type 1, so fck 30 prints Rck 36.14.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_Ps_fck(RD1_34_IndiceFond) / 0.83), 2).ToString
                    RL1.RL5_ins_testo("{|txt=R|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cubica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_Ps_fck(RD1_34_IndiceFond)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=ck|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Resistenza cilindrica caratteristica del materiale|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                End If
                ' This classification block is shared by all three foundation types and uses the
                ' slot 1 choices.
                RL1.RL5_ins_testo("Classificazione secondo la norma UNI-EN 206-1:", 2, 2)
                RL1.RL5_ins_testo("{|txt=Classe di abbassamento al cono (slump)|elenco=1|}{|txt=|tab=2|}" _
                              & RD1_50_classe_consist_(RD1_31_slump_punt(1)), 1, 2)
                RL1.RL5_ins_testo("{|txt=Dimensione massima dell'inerte (mm)|elenco=1|}{|txt=|tab=2|}" _
                              & RD1_31_Dmax(1), 1, 2)
                RL1.RL5_ins_testo("{|txt=Classe di esposizione|elenco=1|}{|txt=|tab=6|}" _
                              & RD1_50_classe_espo_(RD1_31_cl_esp_punt(1)), 2, 2)
            End If
            ' Written once after whichever concrete groups were printed, so the stress-strain text
            ' and figure never appear twice.
            RL1.RL5_ins_testo("I diagrammi costitutivi del calcestruzzo sono stati adottati in conformit\'E0 alle indicazioni riportate al punto 4.1.2.1.2.2 del {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)
            RL1.RL5_ins_testo("In particolare viene utilizzato il diagramma parabola-rettangolo riportato in figura.", 1, 2)
            RL1.RL5_ins_cambiolinea(1)
            ' The figure is taken from picture box 1 of the RD1_00_immagini form.
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(1), 80, -1, 1, 1)
            RL1.RL5_ins_testo_personalizzato("{txt=Legge costitutiva adottata per il calcestruzzo (parabola-rettangolo).|corsivo=1|}", 1, 1)
            RL1.RL5_ins_cambiolinea(1)
            'calcestruzzo - fine
            ' - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - - -
            'acciaio - inizio
            RL1.RL5_ins_titolo3("ACCIAIO PER CEMENTO ARMATO", 2, -1, -1, 1)
            RL1.RL5_ins_cambiolinea(1)
            RL1.RL5_ins_testo("Per l'acciaio utilizzato, di tipo " & RD1_34_AccDescr(RD1_34_TrIndiceElev) & ", sono riportati i valori di:", 2, 2)
            ' Converted and rounded the same way as the concrete stresses.
            Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_AccFyk(RD1_34_TrIndiceElev)), 2).ToString
            RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yk|pedice=1|} = " & Stringa_x_rel & _
                          " {|txt=Tensione caratteristica di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
            Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_AccFtk(RD1_34_TrIndiceElev)), 2).ToString
            RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=tk|pedice=1|} = " & Stringa_x_rel & _
                          " {|txt=Tensione caratteristica di rottura|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
            ' Like the concrete strains, the steel strain, partial factor, and homogenisation
            ' coefficient are printed raw.
            RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=uk|pedice=1|} = " & RD1_34_AccEuk(RD1_34_TrIndiceElev).ToString _
                          & " {|txt=Deformazione ultima caratteristica|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=gamma| rtf=\g|elenco=1|}{|txt=s|pedice=1|} =" & RD1_34_AccGammaS(RD1_34_TrIndiceElev).ToString _
                          & "{|txt=Coefficiente parziale di sicurezza allo SLU del materiale|tab=1|}", 1, 2)
            Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_AccFyd(RD1_34_TrIndiceElev)), 2).ToString
            RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yd|pedice=1|} = " & Stringa_x_rel & _
                          "{|txt=Tensione di progetto di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
            Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_AccEs(RD1_34_TrIndiceElev)), 2).ToString
            RL1.RL5_ins_testo("{|txt=E|elenco=1|}{|txt=s|pedice=1|} = " & Stringa_x_rel & _
                          "{|txt=Modulo elastico|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
            RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=ud|pedice=1|} = " & RD1_34_AccEud(RD1_34_TrIndiceElev).ToString _
                          & "{|txt=Deformazione ultima di progetto|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{|txt=Epsilon| rtf=\e|elenco=1|}{|txt=yd|pedice=1|} = " & RD1_34_AccEyd(RD1_34_TrIndiceElev).ToString _
                          & "{|txt=Deformazione di snervamento di progetto|tab=1|}", 1, 2)
            RL1.RL5_ins_testo("{txt=n|elenco=1|} = " & RD1_34_AccCoefOmo(RD1_34_TrIndiceElev).ToString _
                          & "{|txt=Coefficiente di omogeneizzazione|tab=1|}", 2, 2)
            RL1.RL5_ins_testo("I diagrammi costitutivi dell'acciaio sono stati adottati in conformit\'E0 alle indicazioni riportate al punto 4.1.2.1.2.3 del {|txt=D.M. 17 gennaio 2018|corsivo=1|}.", 1, 2)
            RL1.RL5_ins_testo("In particolare viene utilizzato il modello bilineare incrudente riportato in figura.", 2, 2)
            ' The steel figure is taken from picture box 2.
            RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(2), 80, -1, 1, 1)
            RL1.RL5_ins_testo_personalizzato("{txt=Legge costitutiva adottata per l'acciaio.|corsivo=1|}", 2, 1)
            'acciaio - fine
        End If
        'sezione 3 - acciaio da carpenteria - inizio
        If (Ck_acciaioCarp_mat.Checked = True And System.IO.File.Exists(ge2_dir.dirlav & "\Verifacc.txt") = True) Then
            ' The heading is written once, even if every RD1_34_AccCarp entry is -1 and no block
            ' follows.
            RL1.RL5_ins_titolo3("ACCIAIO PER CARPENTERIA", 2, -1, -1, 1)
            ' Each RD1_34_AccCarp slot holds a steel-grade code or -1. Slots with -1 are skipped,
            ' and each used slot gets a full block with its own figure.
            For k As Integer = 0 To RD1_34_AccCarp.Length - 1 'ciclo per potere trattare più tipi di acciaio da carpenteria
                If RD1_34_AccCarp(k) <> -1 Then
                    RL1.RL5_ins_testo("Per l'acciaio utilizzato, di tipo " & MA4_acc_nome_(RD1_34_AccCarp(k)) & ", sono riportati i valori di:", 1, 2)
                    ' The elastic modulus and the four RD1_34_AccCarpGammaM factors are the same
                    ' for every grade in the loop. Only the strengths depend on k.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(RD1_34_AccCarpES), 2).ToString
                    RL1.RL5_ins_testo("{|txt=E|elenco=1|}{|txt=S|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Modulo elastico|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    ' The safety factors are concatenated unrounded and unconverted.
                    RL1.RL5_ins_testo("{|txt=gamma| rtf=\g|elenco=1|}{|txt=M0|pedice=1|} = " & RD1_34_AccCarpGammaM(0) _
                      & " {|txt=Coefficiente di sicurezza per la resistenza delle sezioni|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=gamma| rtf=\g|elenco=1|}{|txt=M1|pedice=1|} = " & RD1_34_AccCarpGammaM(1) _
                      & " {|txt=Coefficiente di sicurezza per la resistenza all'instabilit\'E0|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=gamma| rtf=\g|elenco=1|}{|txt=M2|pedice=1|} = " & RD1_34_AccCarpGammaM(2) _
                      & " {|txt=Coefficiente di sicurezza per la resistenza all'instabilit\'E0 (ponti stradali e ferroviari)|tab=1|}", 1, 2)
                    RL1.RL5_ins_testo("{|txt=gamma| rtf=\g|elenco=1|}{|txt=M3|pedice=1|} = " & RD1_34_AccCarpGammaM(3) _
                      & " {|txt=Coefficiente di sicurezza per la resistenza delle sezioni tese nei riguardi della frattura|tab=1|}", 2, 2)
                    RL1.RL5_ins_testo("Per spessore nominale dell'elemento minore di 40mm, si hanno i seguenti valori:", 1, 2)
                    ' Values for thicknesses under 40 mm come from the MA4_ _min_ lookups for this
                    ' grade code.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_ftk_min_(RD1_34_AccCarp(k))), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=tk|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione caratteristica di rottura|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_fyk_min_(RD1_34_AccCarp(k))), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yk|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione caratteristica di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    ' The design yield is fyk divided by RD1_34_AccCarpGammaM(0), then converted
                    ' and rounded. For example, 235 / 1.05 = 223.8095... is printed as 223.81.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_fyk_min_(RD1_34_AccCarp(k)) / RD1_34_AccCarpGammaM(0)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yd|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione di progetto di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                    RL1.RL5_ins_testo("Per spessore nominale dell'elemento maggiore di 40mm, si hanno i seguenti valori:", 1, 2)
                    ' Values for thicknesses over 40 mm come from the MA4_ _mag_ lookups for the
                    ' same grade code.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_ftk_mag_(RD1_34_AccCarp(k))), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=tk|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione caratteristica di rottura|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_fyk_mag_(RD1_34_AccCarp(k))), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yk|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione caratteristica di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 1, 2)
                    ' Same division by RD1_34_AccCarpGammaM(0), applied to the thick-element
                    ' yield.
                    Stringa_x_rel = Math.Round(RD1_10_Udm_daInternaAscelta_(MA4_acc_fyk_mag_(RD1_34_AccCarp(k)) / RD1_34_AccCarpGammaM(0)), 2).ToString
                    RL1.RL5_ins_testo("{|txt=f|elenco=1|}{|txt=yd|pedice=1|} = " & Stringa_x_rel & _
                                  " {|txt=Tensione di progetto di snervamento|tab=1|} " & RD1_10_formattaStringaUDM_(), 2, 2)
                    RL1.RL5_ins_testo("Si riporta di seguito il diagramma tensione-deformazione per l'acciaio da carpenteria.", 2, 2)
                    ' The structural-steel figure is taken from picture box 28 and repeated for
                    ' each grade.
                    RL1.RL5_ins_immagine_da_pictureBox(RD1_00_immagini.pbox_(28), 80, -1, 1, 1)
                    RL1.RL5_ins_testo_personalizzato("{txt=Legge costitutiva reale per l'acciaio da carpenteria.|corsivo=1|}", 2, 1)
                End If
            Next
        End If
        'prescrizioni esecutive - inizio
        If Ck_prescrizioni_mat.Checked = True Then  'inserzione prescrizioni
            ' The prescriptions heading is written whenever this box is checked, even if neither
            ' subgroup below applies.
            RL1.RL5_ins_titolo2("PRESCRIZIONI ESECUTIVE", 2, -1, -1, 1)
            ' The concrete and rebar site-control text follows the same concrete condition as the
            ' body section.
            If (Ck_cls_elev_mat.Checked = True Or Ck_cls_fond_mat.Checked = True) Then  'inserzione prescrizioni cls
                RL1.RL5_ins_testo("Si raccomanda l'utilizzo di distanziatori per garantire i copriferri prescritti.", 1, 2)
                RL1.RL5_ins_testo("Per eventuali interruzioni del getto di calcestruzzo, disporre le giunzioni, d'intesa con la Direzione Lavori, in corrispondenza delle zone a momento nullo con scarpata ortogonale alle azioni di taglio.", 2, 2)
                RL1.RL5_ins_titolo3("CONTROLLO SUL CALCESTRUZZO IN OPERA", 2, -1, -1, 1)
                RL1.RL5_ins_testo("Secondo il paragrafo {|txt=11.2.5|corsivo=1|} del {|txt=D.M. 17 gennaio 2018|corsivo=1|}, valgono le seguenti prescrizioni.", 1, 2)
                RL1.RL5_ins_cambiolinea(1)
                RL1.RL5_ins_testo("{|txt=Controllo di tipo A|corsivo=1|}", 1, 2)
                RL1.RL5_ins_testo("Il controllo di tipo A \'E8 riferito ad un quantitativo di miscela omogenea non maggiore di 300 m{|txt=3|apice=1|}. Ogni controllo di accettazione di tipo A \'E8 rappresentato da tre prelievi, ciascuno dei quali eseguito su un massimo di 100 m{|txt=3|apice=1|} di getto di miscela omogenea. Risulta quindi un controllo di accettazione ogni 300 m{|txt=3|apice=1|} massimi di getto. Per ogni giorno di getto va comunque effettuato almeno un prelievo.", 1, 2)
                RL1.RL5_ins_testo("Nelle costruzioni con meno di 100 m{|txt=3|apice=1|} di getto di miscela omogenea, fermo restando l'obbligo di almeno tre prelievi e del rispetto delle limitazioni di cui sopra, \'E8 consentito derogare dall'obbligo di prelievo giornaliero.", 1, 2)
                RL1.RL5_ins_cambiolinea(1)
                RL1.RL5_ins_testo("{|txt=Controllo di tipo B|corsivo=1|}", 1, 2)
                RL1.RL5_ins_testo("Nella realizzazione di opere strutturali che richiedano l'impiego di pi\'F9 di 1500 m{|txt=3|apice=1|} di miscela omogenea \'E8 obbligatorio il controllo di accettazione di tipo statistico (tipo B). Il controllo \'E8 riferito ad una definita miscela omogenea e va eseguito con frequenza non minore di un controllo ogni 1500 m{|txt=3|apice=1|} di calcestruzzo. Per ogni giorno di getto di miscela omogenea va effettuato almeno un prelievo, e complessivamente almeno 15 prelievi sui 1500 m{|txt=3|apice=1|}. Se si eseguono controlli statistici accurati, l'interpretazione dei risultati sperimentali pu\'F2 essere svolta con i metodi completi dell'analisi statistica assumendo anche distribuzioni diverse dalla normale. Si deve individuare la legge di distribuzione pi\'F9 corretta e il valor medio unitamente al coefficiente di variazione (rapporto tra deviazione standard e valore medio). In questo caso la resistenza minima di prelievo R1 dovr\'E0 essere maggiore del valore corrispondente al frattile inferiore 1%. Per calcestruzzi con coefficiente di variazione (s / Rm) superiore a 0,15 occorrono controlli pi\'F9 accurati, integrati con prove complementari di cui al par. 11.2.6. Non sono accettabili calcestruzzi con coefficiente di variazione superiore a 0,3.", 2, 2)
                RL1.RL5_ins_titolo3("CONTROLLO SULL'ACCIAIO IN OPERA", 2, -1, -1, 1)
                RL1.RL5_ins_testo("I controlli di accettazione in cantiere sono obbligatori, devono essere effettuati entro 30 giorni dalla data di consegna del materiale e devono essere campionati, nell'ambito di ciascun lotto di spedizione, con le medesime modalit\'E0 contemplate nelle prove a carattere statistico di cui al punto 11.3.2.10.1.2, in ragione di 3 spezzoni, marchiati, di uno stesso diametro, scelto entro ciascun lotto, sempre che il marchio e la documentazione di accompagnamento dimostrino la provenienza del materiale da uno stesso stabilimento. In caso contrario i controlli devono essere estesi ai lotti provenienti da altri stabilimenti.", 1, 2)
                RL1.RL5_ins_testo("Al paragrafo 11.3.1.1 del {|txt=D.M. 17 gennaio 2018|corsivo=1|} si definisce lotto di spedizione il lotto formato da massimo 30 t, spedito in un'unica volta, costituito da prodotti aventi valori delle grandezze nominali omogenee.", 2, 2)
            End If
            ' This subsection tests only the checkbox, not Verifacc.txt, and the index uses the
            ' same test, so the two stay in step.
            If Ck_acciaioCarp_mat.Checked = True Then  'inserzione prescrizioni acciaio da carpenteria
                RL1.RL5_ins_titolo3("CONTROLLO SULL'ACCIAIO DA CARPENTERIA IN OPERA", 2, -1, -1, 1)
                RL1.RL5_ins_testo("I controlli di accettazione in cantiere sono obbligatori, effettuando un prelievo di almeno 3 saggi per ogni lotto di spedizione, di massimo 30t. Il saggio consiste di uno spezzone di profilato di lunghezza pari ad almeno 500mm, da cui vengono estratti i campioni necessari per le prove.", 1, 2)
                RL1.RL5_ins_testo("Deve essere effettuata una prova di trazione su ogni campione estratto per la determinazione di: tensione di rottura, tensione di snervamento, tensione all'1% di deformazione totale, limite elastico allo 0.1% di deformazione totale.", 1, 2)
                RL1.RL5_ins_testo("Qualora la fornitura, di elementi lavorati, provenga da un centro di trasformazione, il Direttore dei Lavori, dopo essersi accertato preliminarmente che il suddetto Centro di trasformazione sia in possesso di tutti i requisiti previsti al paragrafo 11.3.1.7, pu\'F2 recarsi presso il medesimo Centro di trasformazione ed effettuare in stabilimento tutti i controlli di cui sopra.", 1, 2)
                RL1.RL5_ins_testo("I risultati delle prove sono considerati compatibili con quelli ottenuti in stabilimento se nessuno dei valori minimi sopra indicati \'E8 inferiore ai corrispondenti valori caratteristici garantiti dal produttore.", 1, 2)
            End If
        End If
        ' Completes the temporary file that the preview and the save routines load or copy
        ' afterwards.
        RL1.RL5_chiusura_file()
    End Sub
    '       ----------------------------------------------------------------------
    '   Stesura Indice
    Public Sub RD1_10_scriviIndiceMateriali()
        ' The title-2 and title-3 counters are cleared before the index and again at the end, so
        ' the body numbering starts over after the index.
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)
        'caratteristiche meccaniche dei materiali
        RL1.RL5_ins_titolo2("CARATTERISTICHE MECCANICHE DEI MATERIALI", 1, 0, 0, 1)
        'calcestruzzo e acciaio
        If (Ck_cls_elev_mat.Checked = True Or Ck_cls_fond_mat.Checked = True) Then
            RL1.RL5_ins_titolo3("CALCESTRUZZO", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("ACCIAIO PER CEMENTO ARMATO", 1, 0, 0, 1)
        End If
        'acciaio da carpenteria
        If (Ck_acciaioCarp_mat.Checked = True And System.IO.File.Exists(ge2_dir.dirlav & "\Verifacc.txt") = True) Then
            RL1.RL5_ins_titolo3("ACCIAIO PER CARPENTERIA", 1, 0, 0, 1)
        End If
        RL1.RL5_ins_cambiolinea(1)
        If Ck_prescrizioni_mat.Checked = True Then  'inserzione prescrizioni
            RL1.RL5_ins_titolo2("PRESCRIZIONI ESECUTIVE", 1, 0, 0, 1)
            If (Ck_cls_elev_mat.Checked = True Or Ck_cls_fond_mat.Checked = True) Then
                RL1.RL5_ins_titolo3("CONTROLLO SUL CALCESTRUZZO IN OPERA", 1, 0, 0, 1)
                RL1.RL5_ins_titolo3("CONTROLLO SULL'ACCIAIO IN OPERA", 1, 0, 0, 1)
            End If
            If Ck_acciaioCarp_mat.Checked = True Then  'inserzione prescrizioni acciaio da carpenteria
                RL1.RL5_ins_titolo3("CONTROLLO SULL'ACCIAIO DA CARPENTERIA IN OPERA", 1, 0, 0, 1)
            End If
        End If
        ' A page break separates the index from the body that RD1_10_Scrivi_rel_materiali writes
        ' next.
        RL1.RL5_ins_cambiopagina(1)
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
    End Sub
    '       ----------------------------------------------------------------------
    '   Impostazioni iniziali
    Public Sub RD1_10_impostazioni_iniziali_materiali()
        Dim k As Integer
        'slump
        Cmb_slump_elev_mat.Items.Clear()
        Cmb_slump_fond_mat.Items.Clear()
        ' Slump items S1..S5 sit at indices 0..4, so the default index 2 is S3.
        For k = 1 To 5
            Cmb_slump_elev_mat.Items.Add("S" & k)
            Cmb_slump_fond_mat.Items.Add("S" & k)
        Next
        'classi di esposizione
        Cmb_cl_espo_elev_mat.Items.Clear()
        Cmb_cl_espo_fond_mat.Items.Clear()
        ' The exposure list has 18 items in fixed order: X0 at 0, XC1-4 at 1-4, XD1-3 at 5-7,
        ' XS1-3 at 8-10, XF1-4 at 11-14 and XA1-3 at 15-17.
        Cmb_cl_espo_elev_mat.Items.Add("X0")
        Cmb_cl_espo_fond_mat.Items.Add("X0")
        For k = 1 To 4
            Cmb_cl_espo_elev_mat.Items.Add("XC" & k)
            Cmb_cl_espo_fond_mat.Items.Add("XC" & k)
        Next
        For k = 1 To 3
            Cmb_cl_espo_elev_mat.Items.Add("XD" & k)
            Cmb_cl_espo_fond_mat.Items.Add("XD" & k)
        Next
        For k = 1 To 3
            Cmb_cl_espo_elev_mat.Items.Add("XS" & k)
            Cmb_cl_espo_fond_mat.Items.Add("XS" & k)
        Next
        For k = 1 To 4
            Cmb_cl_espo_elev_mat.Items.Add("XF" & k)
            Cmb_cl_espo_fond_mat.Items.Add("XF" & k)
        Next
        For k = 1 To 3
            Cmb_cl_espo_elev_mat.Items.Add("XA" & k)
            Cmb_cl_espo_fond_mat.Items.Add("XA" & k)
        Next
    End Sub
    '       ----------------------------------------------------------------------
    '   Salvataggio automatico della relazione tecnico descrittiva  (.rtf)
    Public Sub RD1_10_SalvataggioRelMat(ByVal destinazione As String, _
                                        ByRef ritorno As Integer)
        ' Holds the Yes/No answer from the overwrite prompt.
        Dim esito As Integer
        'controllo sovrascrittura
        If System.IO.File.Exists(destinazione) Then  'file già esistente
            ' This is the same exclusive-open probe as in Load. The catch also covers generation,
            ' preview loading and FileCopy below; any failure there sets ritorno to 0 and shows
            ' the "close the file" message only for I/O errors.
            Try
                ' Same exclusive-open probe as Load: if another program holds the file, Open
                ' throws and the Catch reports it.
                Dim fsControllo As System.IO.FileStream = _
                                  System.IO.File.Open(destinazione, IO.FileMode.Open, _
                                                      IO.FileAccess.Read, IO.FileShare.None)
                fsControllo.Close()
                fsControllo.Dispose()
                fsControllo = Nothing
                ' The user is asked only after the probe succeeds, so a locked file is reported
                ' before the question.
                esito = MsgBox("Relazione già esistente. Sovrascrivere?", _
                               MsgBoxStyle.YesNo, "Salva Relazione Materiali")
                ' On No, nothing is generated, copied or saved, and
                ' ritorno keeps the caller's value.
                If esito = vbYes Then   'si-ok   
                    'CICLO BASE DELLE DUE IF
                    If RD1_34_disattivaclick = 1 Then Exit Sub
                    ' Same generation sequence as the preview button: indicators shown, UI
                    ' repainted, report written to the temporary file.
                    Lb_generazione_mat.Show()
                    Pb_generazione_mat.Show()
                    Application.DoEvents()
                    RD1_10_Scrivi_rel_materiali(ritorno)   'RELAZIONE
                    ' A zero ritorno from generation stops the save before anything is copied or
                    ' persisted.
                    If ritorno = 0 Then
                        Lb_generazione_mat.Hide()
                        Pb_generazione_mat.Hide()
                        Exit Sub
                    End If
                    'rielaborazione pannello per generazione di file preliminare
                    Rt_materiali.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                    ' The preview is refreshed from the temporary file before the copy, so it
                    ' always matches what is about to be saved.
                    Lb_generazione_mat.Hide()
                    Pb_generazione_mat.Hide()
                    'procedura copia
                    FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                    ' The INI is written only after FileCopy succeeds. A copy failure jumps to the
                    ' Catch with the settings unsaved.
                    RD1_10_fileINI_salvaPanel_mat()
                End If
            Catch ex As Exception
                ' Reports failure to the caller and hides the indicators, which may still be
                ' showing if generation or the copy threw.
                ritorno = 0
                Lb_generazione_mat.Hide()
                Pb_generazione_mat.Hide()
                ' Only an IOException gets the close-the-file text. Any other exception shows its
                ' own message.
                MsgBox(If(TypeOf ex Is System.IO.IOException, "Chiudere il file della relazione!", ex.Message), vbCritical, "Modifica Relazione Materiali")
            End Try
        Else          'file da creare
            'CICLO BASE DELLE DUE IF
            If RD1_34_disattivaclick = 1 Then Exit Sub
            ' When creating a new file there is no Try, so any exception from generation, loading
            ' or FileCopy propagates to the button handler that called this routine.
            Lb_generazione_mat.Show()
            Pb_generazione_mat.Show()
            Application.DoEvents()
            RD1_10_Scrivi_rel_materiali(ritorno)   'RELAZIONE
            If ritorno = 0 Then
                Lb_generazione_mat.Hide()
                Pb_generazione_mat.Hide()
                Exit Sub
            End If
            'rielaborazione pannello per generazione di file preliminare
            Rt_materiali.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
            Lb_generazione_mat.Hide()
            Pb_generazione_mat.Hide()
            'procedura copia
            FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
            ' Settings are persisted only after the new file has been written.
            RD1_10_fileINI_salvaPanel_mat()
        End If
    End Sub
    '       ----------------------------------------------------------------------
    'aggiornamento pannello materiali
    Public Sub RD1_10_pnn_materiali()
        ' Setting SelectedIndex below raises the SelectedIndexChanged handlers. The flag makes
        ' them return without rewriting the arrays.
        RD1_34_disattivaclick = 1
        ' Each group of inputs is enabled only while its concrete checkbox is checked, but its
        ' values are filled in either way.
        Cmb_slump_elev_mat.Enabled = Ck_cls_elev_mat.Checked
        Tb_Dmax_elev_mat.Enabled = Ck_cls_elev_mat.Checked
        Cmb_cl_espo_elev_mat.Enabled = Ck_cls_elev_mat.Checked
        ' Throws if the stored index is outside the combo list, so the arrays must stay within the
        ' ranges of RD1_10_impostazioni_iniziali_materiali.
        Cmb_slump_elev_mat.SelectedIndex = RD1_31_slump_punt(0)
        ' Dmax is shown with ToString in the current culture. TbValuta reads it back trying that
        ' culture first.
        Tb_Dmax_elev_mat.Text = RD1_31_Dmax(0).ToString
        Cmb_cl_espo_elev_mat.SelectedIndex = RD1_31_cl_esp_punt(0)
        Cmb_slump_fond_mat.Enabled = Ck_cls_fond_mat.Checked
        Tb_Dmax_fond_mat.Enabled = Ck_cls_fond_mat.Checked
        Cmb_cl_espo_fond_mat.Enabled = Ck_cls_fond_mat.Checked
        Cmb_slump_fond_mat.SelectedIndex = RD1_31_slump_punt(1)
        Tb_Dmax_fond_mat.Text = RD1_31_Dmax(1).ToString
        Cmb_cl_espo_fond_mat.SelectedIndex = RD1_31_cl_esp_punt(1)
        RD1_34_disattivaclick = 0
    End Sub
    '       ----------------------------------------------------------------------
    '   Assegnamenti default     
    Public Sub RD1_10_AssegnDefault_materiali()
        ' With the flag raised, checking the elevation box here skips the beam-existence check in
        ' its handler.
        RD1_34_disattivaclick = 1
        ' Only the elevation and prescription boxes are set. The foundation and structural-steel
        ' boxes keep their designer state unless the INI load changes them.
        Ck_cls_elev_mat.Checked = True
        Ck_prescrizioni_mat.Checked = True
        ' Elevation defaults: slump index 2 (S3), Dmax 25 and exposure index 4, which is XC4 in
        ' the list built above.
        RD1_31_slump_punt(0) = 2
        RD1_31_Dmax(0) = 25
        RD1_31_cl_esp_punt(0) = 4
        ' Foundation defaults match elevation except exposure index 2, which is XC2.
        RD1_31_slump_punt(1) = 2
        RD1_31_Dmax(1) = 25
        RD1_31_cl_esp_punt(1) = 2
        RD1_34_disattivaclick = 0
    End Sub
    '       ----------------------------------------------------------------------
    '   Canarini informazione     
    Public Sub RD1_10_imposta_canarini_mat()
        ' ----------------- Canarini informazione----------------
        ToolTip1.SetToolTip(Bt_aggiorna_mat, "Aggiorna l'anteprima della relazione visualizzata a fianco")
        ' Bt_SalvaVis_mat is the button wired to Bt_SalvaRel_mat_Click.
        ToolTip1.SetToolTip(Bt_SalvaVis_mat, "Salva le scelte, crea il file .rtf e aprilo con l'editor di testo predefinito")
        ToolTip1.SetToolTip(Bt_SalvaChiu_mat, "Salva le scelte, crea il file .rtf e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Chiudi_mat, "Salva le scelte e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Annulla_mat, "Chiudi la finestra senza salvare le scelte")
    End Sub
    '       ----------------------------------------------------------------------
    'gestione caselle di testo: tastiera
    Private Sub Tb_Dmax_elev_mat_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Tb_Dmax_elev_mat.KeyDown
        ' Both Dmax boxes share TbKeyDown and TbValuta, which pick the target slot by comparing
        ' the box reference.
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    ''' <summary>
    ''' Leaving the box commits the typed value the same way Enter does.
    ''' </summary>
    Private Sub Tb_Dmax_elev_mat_LostFocus(sender As System.Object, e As System.EventArgs) Handles Tb_Dmax_elev_mat.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub

    Private Sub Tb_Dmax_fond_mat_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Tb_Dmax_fond_mat.KeyDown
        Dim Tb As TextBox = CType(sender, TextBox)
        TbKeyDown(Tb, e)
    End Sub

    Private Sub Tb_Dmax_fond_mat_LostFocus(sender As System.Object, e As System.EventArgs) Handles Tb_Dmax_fond_mat.LostFocus
        Dim Tb As TextBox = CType(sender, TextBox)
        TbValuta(Tb)
    End Sub
    '       ----------------------------------------------------------------------
    Public Sub TbKeyDown(ByVal Tb As TextBox, _
                         ByVal e As System.Windows.Forms.KeyEventArgs)
        'gestione tasti
        If e.KeyCode = Keys.Enter Then 'invio
            ' Enter commits the text into the matching RD1_31_Dmax slot.
            TbValuta(Tb)
        ElseIf e.KeyCode = Keys.Escape Then  'esc
            ' Escape discards the edit by rewriting the stored value.
            TbRipristina(Tb)
        End If
    End Sub
    '       ----------------------------------------------------------------------
    Public Sub TbValuta(ByVal Tb As TextBox)
        Dim trovato As Integer = 1
        ' Skipped during programmatic updates, so text set by RD1_10_pnn_materiali is never
        ' re-evaluated while that routine runs.
        If RD1_34_disattivaclick = 1 Or Tb.ReadOnly = True Then Exit Sub
        'dichiarazioni
        Dim trovato_loc As Integer = 0
        ' The text is read first with the current culture's decimal mark. Otherwise Val reads
        ' only the leading number with '.' as the decimal mark. "25mm" gives 25, and text without
        ' a number gives 0.
        Dim vFormattato As Double 'valore formattato
        ' For example, "31,5" in a culture using a comma parses as 31.5. In a culture using a
        ' period, TryParse treats the comma as a thousands separator and yields 315.
        If Not Double.TryParse(Tb.Text, Globalization.NumberStyles.Float, Globalization.CultureInfo.CurrentCulture, vFormattato) Then vFormattato = Val(Tb.Text)
        Dim vNonFormattato As String = Tb.Text 'valore non formattato
        Dim vStringaConv As Double = Val(Tb.Text)
        'routine
        If Tb Is Tb_Dmax_elev_mat Then
            ' assegnaconcontrollo stores the value into the elevation slot and reports whether it
            ' was rejected through trovato_loc.
            assegnaconcontrollo(RD1_31_Dmax(0), vFormattato, trovato_loc)
        ElseIf Tb Is Tb_Dmax_fond_mat Then
            ' Same for the foundation slot. A text box other than the two Dmax boxes changes
            ' nothing.
            assegnaconcontrollo(RD1_31_Dmax(1), vFormattato, trovato_loc)
        End If
        'se trovato_loc=0  input=valido ; se trovato_loc=1  input=non valido
        If trovato_loc = 1 Then
            ' On rejected input the panel is redrawn, so the box shows the value still stored in
            ' RD1_31_Dmax again.
            RD1_10_pnn_materiali()
        End If
    End Sub
    '       ----------------------------------------------------------------------
    Public Sub TbRipristina(ByVal Tb As TextBox)
        ' Uses the same guard as TbValuta, so Escape does nothing during programmatic updates or
        ' on read-only boxes.
        If RD1_34_disattivaclick = 1 Or Tb.ReadOnly = True Then Exit Sub
        If Tb Is Tb_Dmax_elev_mat Then
            ' Restores from the shared array, which holds the last accepted value.
            Tb.Text = RD1_31_Dmax(0).ToString
        ElseIf Tb Is Tb_Dmax_fond_mat Then
            Tb.Text = RD1_31_Dmax(1).ToString
        End If
    End Sub
    '       ----------------------------------------------------------------------
End Class
