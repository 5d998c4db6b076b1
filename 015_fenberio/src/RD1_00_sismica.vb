' Builds and saves the seismic section of the project report from this form's check boxes and from
' the seismic parameters held in RD1_32_str3d. On load, the parameters are copied into the RD1_34_
' fields, any previously saved RD_sismica.rtf is shown, and the check boxes are restored from
' RD_pannelli.imp with their CheckedChanged validation switched off. Every regeneration goes
' through RD1_10_Scrivi_rel_sismica, which writes the report to the file named by
' RL1.RL5_nomefile_tmp_(1). The buttons then either only preview that file or also copy it to
' Relazione\RD_sismica.rtf. The shared flag RD1_34_disattivaclick must be 1 while controls are
' changed from code, so the handlers neither prompt nor recurse, and 0 at every other time.
Imports System.IO
Imports p_gest.gest
Imports fenberio.VarBan


''' <summary>
''' Form for the seismic report. Its panel state is the six check boxes, persisted by control name,
''' plus the preview rich text box Rt_sismica.
''' </summary>
Public Class RD1_00_sismica
    ''' <summary>
    ''' The order matters: parameters are copied first so the report uses current values, and the
    ''' check boxes are loaded before RD1_10_pnn_sismica so the enabled state of the two ellipse
    ''' image boxes follows the restored Ck_Ellisse_sis value.
    ''' </summary>
    Private Sub RD1_00_sismica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nomefile As String
        Dim k_startpath As String = ""
        ' Starts as Nothing so the Catch block disposes it only when File.Open actually succeeded.
        Dim stream As FileStream = Nothing

        ' recupera i parametri sismici dalla struttura 3d
        Call RD1_10_AssegnaDa3d_sismica()
        '
        ' carica il file di relazione dove è stato salvato
        '
        nomefile = Gestionale.ge2_dir.dirlav & "\Relazione\RD_sismica.rtf"
        '
        If File.Exists(nomefile) Then
            Try
                ' FileShare.None makes the open fail while another program has the report open,
                ' which is what sends control to the Catch block.
                stream = File.Open(nomefile, FileMode.Open, FileAccess.Read, FileShare.None)
                ' The preview shows the last saved report, not a fresh generation, until the user
                ' presses the refresh button.
                Rt_sismica.LoadFile(stream, RichTextBoxStreamType.RichText)
                stream.Close()
                stream.Dispose()
                stream = Nothing
            Catch ex As Exception
                ' Any failure here, whether a lock or an unreadable RTF, is reported as "close the
                ' report file" and the form closes before the panel is set up.
                If stream IsNot Nothing Then stream.Dispose()
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                Me.Close()
                Exit Sub
            End Try
        Else
            ' Placeholder text shown when no report has been saved yet in the working directory's
            ' Relazione folder.
            Rt_sismica.Text = "        GENERARE LA RELAZIONE"
        End If
        '
        Me.Text = Gestionale.ge3_intestazioneprogramma_(Gestionale.ge2_dir.dirlav, "", False)
        '
        ' pulizia della grafica
        '
        Call RD1_50_pnn_pulisciPrincipale()
        '
        ' imposta le toolTips degli elementi
        '
        Call RD1_10_imposta_canarini_sis()
        '
        ' carica disponibilità pannelli
        '
        Call RD1_10_fileINI_caricaPanel_sis()
        '
        ' inserisce la grafica dei pannelli
        '
        Call RD1_10_pnn_sismica()

    End Sub

    ''' <summary>
    ''' Regenerates and saves to the fixed path under Relazione, then opens the result. This handler
    ''' is wired to Bt_SalvaVis_sis.
    ''' </summary>
    Private Sub Bt_SalvaRel_sis_Click(sender As Object, e As EventArgs) Handles Bt_SalvaVis_sis.Click
        Dim nomefile As String
        Dim ritorno As Integer
        Dim msg As String = ""
        '
        ' carica il file di relazione dove è stato salvato
        '
        nomefile = Gestionale.ge2_dir.dirlav & "\Relazione\RD_sismica.rtf"
        '
        Call RD1_10_SalvataggioRelSis(nomefile, ritorno)
        '
        If File.Exists(nomefile) Then
            ' Runs whenever the destination exists, including when the user declined to overwrite,
            ' so in that case the previously saved file is the one opened.
            Process.Start(nomefile)
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing the check box states to RD_pannelli.imp. FormClosing still deletes
    ''' the temporary file.
    ''' </summary>
    Private Sub Bt_Annulla_sis_Click(sender As Object, e As EventArgs) Handles Bt_Annulla_sis.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Persists the panel choices without generating or copying any report.
    ''' </summary>
    Private Sub Bt_Chiudi_sis_Click(sender As Object, e As EventArgs) Handles Bt_Chiudi_sis.Click

        ' Uses the same keys that RD1_10_fileINI_caricaPanel_sis reads, so the boxes come back as
        ' they are now the next time the form opens.
        Call RD1_10_fileINI_salvaPanel_sis()
        '
        Me.Close()

    End Sub

    ''' <summary>
    ''' Same save path as Bt_SalvaRel_sis_Click, but the form closes instead of opening the file.
    ''' </summary>
    Private Sub Bt_SalvaChiu_sis_Click(sender As Object, e As EventArgs) Handles Bt_SalvaChiu_sis.Click
        Dim nomefile As String
        Dim ritorno As Integer
        '
        ' carica il file di relazione dove è stato salvato
        '
        nomefile = Gestionale.ge2_dir.dirlav & "\Relazione\RD_sismica.rtf"
        ' ritorno is not checked, so the form closes even when generation was aborted or the user
        ' answered No to overwriting.
        Call RD1_10_SalvataggioRelSis(nomefile, ritorno)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Preview only: regenerates into the temporary file and loads it into Rt_sismica. Nothing is
    ''' copied to Relazione and no settings are saved.
    ''' </summary>
    Private Sub Bt_aggiorna_sis_Click(sender As Object, e As EventArgs) Handles Bt_aggiorna_sis.Click
        Dim ritorno As Integer
        '
        ' switch click
        '
        If RD1_34_disattivaclick = 1 Then Exit Sub
        '
        ' visualizza lettura files
        '
        Lb_generazione_sis.Show()
        ' The label and picture box act as a busy indicator during the synchronous generation.
        Pb_generazione_sis.Show()
        ' Lets the indicator paint before RD1_10_Scrivi_rel_sismica blocks the UI thread.
        Application.DoEvents()
        '
        Call RD1_10_Scrivi_rel_sismica(ritorno)
        '
        If ritorno = 0 Then
            ' ritorno 0 means generation stopped early, so the old preview is kept and only the
            ' indicator is removed.
            Lb_generazione_sis.Hide()
            Pb_generazione_sis.Hide()
            Exit Sub
        End If
        ' Reads the file that RD1_10_Scrivi_rel_sismica has just finished writing and closing.
        Me.Rt_sismica.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
        '
        Lb_generazione_sis.Hide()
        Pb_generazione_sis.Hide()

    End Sub

#Region "cancella immagini temporanee"
    ''' <summary>
    ''' Runs on every close path (Annulla, Chiudi, SalvaChiu, the window box, and the Close in
    ''' Load). It removes the temporary report so a later preview cannot pick up stale output, then
    ''' runs RD1_00_principale.RD1_10_pnn_principale.
    ''' </summary>
    Private Sub RD1_00_sismica_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        '
        If File.Exists(RL1.RL5_nomefile_tmp_(1)) Then Kill(RL1.RL5_nomefile_tmp_(1))
        '
        RD1_00_principale.RD1_10_pnn_principale()
        '
    End Sub
#End Region

#Region "parametri sismici e grafica pannello"
    ''' <summary>
    ''' Copies the seismic parameters of RD1_32_str3d into the RD1_34_ fields from which the report
    ''' text is built. It must run before any generation, or the report prints whatever values the
    ''' fields held before.
    ''' </summary>
    Public Sub RD1_10_AssegnaDa3d_sismica()
        RD1_34_longitudine = RD1_32_str3d.m3d_s8_longitudine
        RD1_34_latitudine = RD1_32_str3d.m3d_s8_latitudine
        RD1_34_suolo = CStr(RD1_32_str3d.m3d_s8_suolo)
        RD1_34_coeff_topo = RD1_32_str3d.m3d_s8_ST
        RD1_34_coeff_strat = RD1_32_str3d.m3d_s8_SSori
        RD1_34_vita_nom = RD1_32_str3d.m3d_s8_VN
        RD1_34_coef_uso = RD1_32_str3d.m3d_s8_coeffUso
        ' The use class is derived from the use coefficient rather than read directly from
        ' RD1_32_str3d.
        RD1_34_classe_uso = RD1_50_daCoeffUsoAclasseUso_(RD1_34_coef_uso)
        RD1_34_prob_sup_Vr_prog = RD1_32_str3d.m3d_s8_PVRprogetto
        RD1_34_prob_sup_Vr_eser = RD1_32_str3d.m3d_s8_PVResercizio
        RD1_34_T_ritorno = RD1_32_str3d.m3d_s8_TRslv
        RD1_34_smorz_viscoso = RD1_32_str3d.m3d_s8_csi
        ' Only the value 1 maps to ductility class "A". Every other value, including 0 or an unset
        ' field, gives "B", and that letter is printed in the report sentence about the ductility
        ' class.
        If RD1_32_str3d.m3d_s8_duttilita = 1 Then
            RD1_34_cl_duttilità = "A"
        Else
            RD1_34_cl_duttilità = "B"
        End If
        ' KR and Kw are copied as-is. Nothing else in this form reads them.
        RD1_34_KR = RD1_32_str3d.m3d_s8_KR
        RD1_34_KW = RD1_32_str3d.m3d_s8_Kw
    End Sub

    ''' <summary>
    ''' Sets the present/absent indicator images from the files and image counts that exist right
    ''' now. The flag is held at 1 so the Enabled changes below cannot trigger validation handlers.
    ''' </summary>
    Public Sub RD1_10_pnn_sismica()
        '
        ' switch disattiva click
        '
        RD1_34_disattivaclick = 1
        '
        If File.Exists(RD1_34_PathSup & "Spettro_ori.bmp") Then
            ' The keys "presente" and "assente" select images from IL_principale, the image list
            ' on RD1_00_principale.
            Pb_ImmSpettroO_sis.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSpettroO_sis.Image = RD1_00_principale.IL_principale.Images("assente")
        End If
        '
        If File.Exists(RD1_34_PathSup & "Spettro_ver.bmp") And RD1_50_CalcoloSismico_() = 2 Then
            ' The vertical spectrum counts as available only when its bitmap exists and
            ' RD1_50_CalcoloSismico_ returns 2. Both operands are evaluated because And does not
            ' short-circuit.
            Pb_ImmSpettroV_sis.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSpettroV_sis.Image = RD1_00_principale.IL_principale.Images("assente")
            ' This method only ever disables the vertical spectrum box; it does not re-enable it.
            Ck_ImmSpettroV_sis.Enabled = False
        End If
        '
        If RD1_34_Imm3DI_quante(1) > 0 Then
            ' Slot 1 of RD1_34_Imm3DI_quante is the axonometric ellipse image and slot 2 the plan
            ' view, the same slots the report uses when inserting them.
            Pb_ImmEllis_Ass_sis.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmEllis_Ass_sis.Image = RD1_00_principale.IL_principale.Images("assente")
        End If
        '
        If RD1_34_Imm3DI_quante(2) > 0 Then
            Pb_ImmEllis_Pia1_sis.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmEllis_Pia1_sis.Image = RD1_00_principale.IL_principale.Images("assente")
        End If
        '
        Ck_ImmEllis_Ass_sis.Enabled = Ck_Ellisse_sis.Checked
        Ck_ImmEllis_Pia_sis.Enabled = Ck_Ellisse_sis.Checked
        '
        ' switch disattiva click
        '
        RD1_34_disattivaclick = 0
    End Sub
#End Region

#Region "toolTips"
    ''' <summary>
    ''' Hover texts only; no state or file is touched.
    ''' </summary>
    Public Sub RD1_10_imposta_canarini_sis()
        ToolTip1.SetToolTip(Ck_ImmSpettroO_sis, "Inserisci l'immagine generata in automatico dal programma")
        ToolTip1.SetToolTip(Ck_ImmSpettroV_sis, "Inserisci l'immagine generata in automatico dal programma")
        ToolTip1.SetToolTip(Ck_ImmEllis_Ass_sis, "Inserisci l'immagine generata dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmEllis_Pia_sis, "Inserisci l'immagine generata dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_Spostamenti_sis, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - CALCOLO")
        ToolTip1.SetToolTip(Ck_Ellisse_sis, "File generato da ANALISI SOLLECITAZIONI - CAD3D STRUTTURA - CALCOLO - SISMICA")
        ToolTip1.SetToolTip(Bt_aggiorna_sis, "Aggiorna l'anteprima della relazione visualizzata a fianco")
        ToolTip1.SetToolTip(Bt_SalvaVis_sis, "Salva le scelte, crea il file .rtf e aprilo con l'editor di testo predefinito")
        ToolTip1.SetToolTip(Bt_SalvaChiu_sis, "Salva le scelte, crea il file .rtf e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Chiudi_sis, "Salva le scelte e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Annulla_sis, "Chiudi la finestra senza salvare le scelte")
        '
    End Sub
#End Region


#Region "RELAZIONE: preparazione pannello di richiesta"
    ''' <summary>
    ''' Writes each check box under its own control name. A key renamed here must be renamed in
    ''' RD1_10_fileINI_caricaPanel_sis too, or the value is no longer restored.
    ''' </summary>
    Public Sub RD1_10_fileINI_salvaPanel_sis()
        Call RD1_50_fileINI_SalvaBooleano("Ck_ImmSpettroO_sis", Ck_ImmSpettroO_sis.Checked)
        Call RD1_50_fileINI_SalvaBooleano("Ck_ImmSpettroV_sis", Ck_ImmSpettroV_sis.Checked)
        Call RD1_50_fileINI_SalvaBooleano("Ck_Ellisse_sis", Ck_Ellisse_sis.Checked)
        Call RD1_50_fileINI_SalvaBooleano("Ck_ImmEllis_Ass_sis", Ck_ImmEllis_Ass_sis.Checked)
        Call RD1_50_fileINI_SalvaBooleano("Ck_ImmEllis_Pia_sis", Ck_ImmEllis_Pia_sis.Checked)
        Call RD1_50_fileINI_SalvaBooleano("Ck_Spostamenti_sis", Ck_Spostamenti_sis.Checked)

    End Sub



    ''' <summary>
    ''' If the destination exists, it is first opened with FileShare.None only to check that no
    ''' other program holds it. The user is then asked to confirm before it is overwritten.
    ''' Answering No regenerates nothing and leaves ritorno as the caller passed it. An exception
    ''' from generation, loading or the copy shows its own message and sets ritorno to 0.
    ''' </summary>
    Public Sub RD1_10_SalvataggioRelSis(ByVal destinazione As String, ByRef ritorno As Integer)
        ' Declared without an initial value. In this method it is only used inside the Try, to
        ' test the lock on an existing destination.
        Dim stream As FileStream
        Dim risp As Integer
        '
        If File.Exists(destinazione) Then
            ' Tells the Catch block whether failure came from the lock test (report open
            ' elsewhere) or from the later generation, preview load or copy.
            Dim verificato As Boolean = False
            Try
                '
                ' verifica se file rtf già aperto
                '
                stream = File.Open(destinazione, FileMode.Open, FileAccess.Read, FileShare.None)
                ' The stream is closed at once; it is opened only to prove that nothing else holds
                ' the file.
                stream.Close()
                stream.Dispose()
                stream = Nothing
                verificato = True
                '
                ' richiede se sovrascrivere il file
                '
                risp = MsgBox("Relazione già esistente. Sovrascrivere?", MsgBoxStyle.YesNo, "Salva Relazione Materiali")
                ' For any answer other than Yes, nothing runs and the method ends without touching
                ' the destination or the settings file.
                If risp = MsgBoxResult.Yes Then
                    '
                    ' switch click
                    '
                    If RD1_34_disattivaclick = 1 Then Exit Sub
                    '
                    ' visualizza lettura files
                    '
                    Lb_generazione_sis.Show()
                    ' Shown only after the user confirms, so the indicator never appears behind
                    ' the message box.
                    Pb_generazione_sis.Show()
                    Application.DoEvents()
                    '
                    ' (ri)genera la relazione
                    '
                    Call RD1_10_Scrivi_rel_sismica(ritorno)
                    '
                    If ritorno = 0 Then
                        ' An aborted generation leaves the existing destination file and the saved
                        ' panel choices unchanged.
                        Lb_generazione_sis.Hide()
                        Pb_generazione_sis.Hide()
                        Exit Sub
                    End If
                    ' The preview is refreshed before the copy, so if loading throws, the
                    ' destination is not overwritten.
                    Me.Rt_sismica.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                    '
                    ' pulisce l'immagine
                    '
                    Lb_generazione_sis.Hide()
                    Pb_generazione_sis.Hide()
                    '
                    ' salva in file rtf
                    '
                    FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                    '
                    ' salvataggio
                    '
                    Call RD1_10_fileINI_salvaPanel_sis()

                End If
            Catch ex As Exception
                ' After the lock test has passed, an exception also sets ritorno to 0, which
                ' callers read as failure. A lock failure leaves ritorno unchanged.
                If verificato Then
                    Lb_generazione_sis.Hide()
                    Pb_generazione_sis.Hide()
                    ritorno = 0
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Salva Relazione Sismica")
                Else
                    ' Reached only when File.Open failed, that is, when the report is open in
                    ' another program.
                    MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Materiali")
                End If
            End Try
            '
        Else
            '
            ' switch click
            '
            If RD1_34_disattivaclick = 1 Then Exit Sub
            '
            ' visualizza lettura files
            '
            Lb_generazione_sis.Show()
            ' When there is no file to overwrite, the steps are the same as the confirmed branch
            ' above, minus the lock test and the question.
            Pb_generazione_sis.Show()
            Application.DoEvents()
            '
            ' (ri)genera la relazione
            '
            Call RD1_10_Scrivi_rel_sismica(ritorno)
            '
            If ritorno = 0 Then
                Lb_generazione_sis.Hide()
                Pb_generazione_sis.Hide()
                Exit Sub
            End If
            ' Same order as the other branch: load the preview, copy the temporary file to the
            ' destination, then save the check box states.
            Me.Rt_sismica.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
            '
            ' pulisce l'immagine
            '
            Lb_generazione_sis.Hide()
            Pb_generazione_sis.Hide()
            '
            ' salva in file rtf
            '
            FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
            '
            ' salvataggio
            '
            Call RD1_10_fileINI_salvaPanel_sis()

        End If
        '
    End Sub

    ''' <summary>
    ''' Restores the six check boxes from RD_pannelli.imp in RD1_34_PathSup. The flag is held at 1
    ''' so the CheckedChanged handlers neither show messages nor uncheck boxes whose file is missing
    ''' while values load.
    ''' </summary>
    Public Sub RD1_10_fileINI_caricaPanel_sis()
        Dim ritorno As Integer
        Dim k_str As String = ""
        '
        ' switch disattiva click
        '
        RD1_34_disattivaclick = 1
        ''
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmSpettroO_sis", k_str, "", 0, " ")
        ' Only a return of 1 from impostazionesufile_ applies the value. Otherwise the box keeps
        ' its current state, so a missing key or file leaves the designer default. Val turns a
        ' leading number into a Double before CInt: "1" gives 1, and text with no leading number
        ' gives 0.
        If ritorno = 1 Then Ck_ImmSpettroO_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        ''
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmSpettroV_sis", k_str, "", 0, " ")
        If ritorno = 1 Then Ck_ImmSpettroV_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        ''
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_Ellisse_sis", k_str, "", 0, " ")
        If ritorno = 1 Then Ck_Ellisse_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        ''
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmEllis_Ass_sis", k_str, "", 0, " ")
        If ritorno = 1 Then Ck_ImmEllis_Ass_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        ''
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_ImmEllis_Pia_sis", k_str, "", 0, " ")
        If ritorno = 1 Then Ck_ImmEllis_Pia_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        '
        ritorno = VarieBanali.impostazionesufile_(RD1_34_PathSup & "RD_pannelli.imp", "Ck_Spostamenti_sis", k_str, "", 0, " ")
        If ritorno = 1 Then Ck_Spostamenti_sis.Checked = VarieBanali.BooleanoDaIntero_(CInt(Val(k_str)))
        '
        ' switch disattiva click
        '
        RD1_34_disattivaclick = 0
        '
    End Sub


    ''' <summary>
    ''' Writes the whole seismic report to the temporary file. ritorno starts at 1 and is 0 on
    ''' return when opening the file or inserting a required text file failed. Section choice
    ''' depends on RD1_50_CalcoloSismico_ (1 for static linear, 2 for modal dynamic) and on the
    ''' check boxes.
    ''' </summary>
    Public Sub RD1_10_Scrivi_rel_sismica(ByRef ritorno As Integer)
        Dim intestazione As String
        Dim k_imp As Integer = 0

        ' Trailing spaces are part of the header text passed to RL5_apertura_file when
        ' RD1_31_piede_punt is 1.
        intestazione = "MODELLAZIONE SISMICA                                                                           "

        ' Must be 1 before the calls below, which may only lower it to 0. Insertions that do not
        ' fail leave it at 1.
        ritorno = 1
        ' preleva il tipo di sisma valutato
        k_imp = RD1_50_CalcoloSismico_()
        '
        ' impostazioni iniziali della relazione
        '
        Call RL1.RL5_impostazioni_iniziali(7, RD1_31_intest_testo, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, -1, -1, RD1_31_font, -1, -1, "default", -1, -1, RD1_31_piede_testo, "default", -1, -1, 1)
        '
        '   apre il file word
        '
        If RD1_31_piede_punt = 1 Then
            ' RD1_31_piede_punt = 1 opens with mode 2 and the header text. Any other value opens
            ' with mode 1 and an empty header.
            Call RL1.RL5_apertura_file(ritorno, 2, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", intestazione, RD1_00_immagini.pb03_c)
            If ritorno = 0 Then
                Exit Sub
            End If
        Else
            ' On failure here there is no open file, so the method returns without calling
            ' RL5_chiusura_file.
            Call RL1.RL5_apertura_file(ritorno, 1, RD1_31_intest_logo, RD1_34_PathSup & "Logo.bmp", "", RD1_00_immagini.pb03_c)
            If ritorno = 0 Then
                Exit Sub
            End If
        End If

        'tabella di frontespizio relazione
        '''''''''''''''''''''''''''''''''''''
        Call RL1.RL5_ins_casella_di_testo("MODELLAZIONE SISMICA", "In conformit\'E0 al paragrafo 3.2 del D.M. 17.01.2018 e relativa CIRCOLARE N. 617/09", 175, 30, 70, 1)
        '
        ' scrive frontespizio
        '
        Call RD1_10_rel_frontespizio(2)
        '
        ' imposta l'uso d'indice
        '
        Call RL1.RL5_ins_titolo1("MODELLAZIONE SISMICA", 3, 0, 1)
        ' Counters are started only when RL2_titoliNum is 1. RD1_10_scriviIndiceSismica then
        ' resets them around the index, so the numbering of real sections starts from zero.
        If RL1.RL2_titoliNum = 1 Then RL1.RL2_avviaContatori = 1
        '
        ' scrittura dell'indice
        '
        Call RD1_10_scriviIndiceSismica()
        '
        '    composizione relazione
        '--------------------------------
        '
        ' scrive la classe di duttilità
        '
        Call RL1.RL5_ins_titolo2("CLASSE DI DUTTILIT\'C0", 2, -1, -1, 1)
        '
        Call RL1.RL5_ins_testo("La classe di duttilit\'E0 \'E8 rappresentativa della capacit\'E0 della struttura in cemento armato di dissipare energia in campo anelastico per azioni cicliche ripetute.", 1, 2)
        Call RL1.RL5_ins_testo("Le deformazioni anelastiche devono essere distribuite nel maggior numero di elementi duttili, in particolare le travi, salvaguardando in tal modo i pilastri e soprattutto i nodi travi pilastro che sono gli elementi pi\'F9 fragili.", 2, 2)
        '
        Call RL1.RL5_ins_testo("Il {|txt=D.M. 17 gennaio 2018|corsivo=1|} definisce due tipi di comportamento strutturale:", 1, 2)
        '
        Call RL1.RL5_ins_testo("{txt=comportamento strutturale non dissipativo;|elenco=1|}", 1, 2)
        Call RL1.RL5_ins_testo("{txt=comportamento strutturale dissipativo.|elenco=1|}", 2, 2)
        Call RL1.RL5_ins_testo("Per strutture con comportamento strutturale dissipativo si distinguono due livelli di Capacit\'E0 Dissipativa o Classi di Duttilit\'E0 (CD):", 1, 2)
        Call RL1.RL5_ins_testo("{txt=CD 'A' - Alta|elenco=1|};", 1, 2)
        Call RL1.RL5_ins_testo("{txt=CD 'B' - Bassa|elenco=1|}.", 2, 2)
        '
        Call RL1.RL5_ins_testo("La differenza tra le due classi risiede nella entit\'E0 delle plasticizzazioni cui ci si riconduce in fase di progettazione; per ambedue le classi, onde assicurare alla struttura un comportamento dissipativo e duttile evitando rotture fragili e la formazione di meccanismi instabili imprevisti, si fa ricorso ai procedimenti tipici della gerarchia delle resistenze.", 2, 2)
        '
        Call RL1.RL5_ins_testo("Le strutture in esame sono state progettate in classe di duttilit\'E0 (CD) " & RD1_34_cl_duttilità & ".", 2, 2)
        '
        ' scrive valutazione dell'azione sismica
        '
        Call RL1.RL5_ins_titolo2("VALUTAZIONE DELL'AZIONE SISMICA", 2, -1, -1, 1)
        '
        ' valutazione azione sismica D.M. 2008
        '
        If k_imp = 1 Then
            '
            Call RL1.RL5_ins_testo("L'azione sismica \'E8 stata valutata in conformit\'E0 alle indicazioni riportate al capitolo 7.3.3.2 del {txt=D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni.|corsivo=1|}", 2, 2)
            ' Static linear case (k_imp = 1): method text followed by SISMICA_2008.TXT when that
            ' file exists. A missing file just omits the parameter table.
            Call RL1.RL5_ins_titolo3("METODO DI ANALISI", 2, -1, -1, 1)
            '
            Call RL1.RL5_ins_testo("In particolare \'E8 stata eseguita un'analisi statica lineare che consiste nell'applicazione di forze statiche equivalenti alle forze di inerzia indotte dall'azione sismica e pu\'F2 essere effettuata per costruzioni che rispettino i requisiti specifici riportati nei paragrafi successivi, a condizione che il periodo del modo di vibrare principale nella direzione in esame (T{|txt=1|pedice=1|}) non superi 2.5 T{|txt=C|pedice=1|} o T{|txt=D|pedice=1|} e che la costruzione sia regolare in altezza. Per costruzioni civili o industriali che non superino i 40 m di altezza e la cui massa sia approssimativamente uniformemente distribuita lungo l'altezza, T{|txt=1|pedice=1|} pu\'F2 essere stimato, in assenza di calcoli pi\'F9 dettagliati, utilizzando la formula seguente: ", 2, 2)
            '
            Call RL1.RL5_ins_testo("T{|txt=1|pedice=1|} = C{|txt=1|pedice=1|} * H{|txt=3/4|apice=1|}", 2, 1)
            '
            Call RL1.RL5_ins_testo("dove H \'E8 l'altezza della costruzione, in metri, dal piano di fondazione e C{|txt=1|pedice=1|} vale 0.085 per costruzioni con struttura a telaio in acciaio, 0.075 per costruzioni con struttura a telaio in calcestruzzo armato e 0.050 per costruzioni con qualsiasi altro tipo di struttura.", 1, 2)
            '
            Call RL1.RL5_ins_testo("L'entit\'E0 delle forze si ottiene dall'ordinata dello spettro di progetto corrispondente al periodo T{|txt=1|pedice=1|} e la loro distribuzione sulla struttura segue la forma del modo di vibrare principale nella direzione in esame, valutata in modo approssimato. ", 1, 2)
            '
            Call RL1.RL5_ins_testo("La forza da applicare a ciascuna massa della costruzione \'E8 data dalla formula seguente: ", 2, 2)
            '
            Call RL1.RL5_ins_testo("F{|txt=i|pedice=1|} = F{|txt=h|pedice=1|} * z{|txt=i|pedice=1|} * W{|txt=i|pedice=1|} / {|txt=sigma|rtf=\S|}{|txt=j|pedice=1|} z{|txt=j|pedice=1|} * W{|txt=j|pedice=1|}", 2, 1)
            '
            Call RL1.RL5_ins_testo("dove:", 1, 2)
            '
            Call RL1.RL5_ins_testo("F{|txt=h|pedice=1|} = S{|txt=d|pedice=1|}(T{|txt=1|pedice=1|}) * W * {|txt=lambda|rtf=\l|} / g", 1, 2)
            Call RL1.RL5_ins_testo("F{|txt=i|pedice=1|} \'E8 la forza da applicare alla massa i-esima;", 1, 2)
            Call RL1.RL5_ins_testo("W{|txt=i|pedice=1|} e W{|txt=j|pedice=1|} sono i pesi, rispettivamente, della massa i e della massa j;", 1, 2)
            Call RL1.RL5_ins_testo("z{|txt=i|pedice=1|} e z{|txt=j|pedice=1|} sono le quote, rispetto al piano di fondazione (come definito al paragrafo 3.2.3.1), delle masse i e j;", 1, 2)
            Call RL1.RL5_ins_testo("S{|txt=d|pedice=1|}(T{|txt=1|pedice=1|}) \'E8 l'ordinata dello spettro di risposta di progetto definito al paragrafo 3.2.3.5;", 1, 2)
            Call RL1.RL5_ins_testo("W \'E8 il peso complessivo della costruzione;", 1, 2)
            Call RL1.RL5_ins_testo("{|txt=lambda|rtf=\l|} \'E8 un coefficiente pari a 0.85 se la costruzione ha almeno tre orizzontamenti e se T{|txt=1|pedice=1|}<2T{|txt=c|pedice=1|}, pari a 1 in tutti gli altri casi;", 1, 2)
            Call RL1.RL5_ins_testo("g \'E8 l'accelerazione di gravit\'E0.", 2, 2)
            '
            ' parametri dell'analisi sismica
            '
            If File.Exists(Gestionale.ge2_dir.dirlav & "\SISMICA_2008.TXT") = True Then
                Call RL1.RL5_ins_testo("Si riportano di seguito i valori dei parametri fondamentali per l'analisi sismica.", 2, 2)
                ' The same ritorno carries the result of the insertion, so a failure here ends the
                ' report with 0.
                Call RL1.RL5_ins_fileTxt(Gestionale.ge2_dir.dirlav & "\SISMICA_2008.TXT", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
                ' After a failed insertion the file is closed before returning, so it is not left
                ' open.
                If ritorno = 0 Then
                    Call RL1.RL5_chiusura_file()
                    Exit Sub
                End If
            End If
            '
        End If
        '
        ' valutazione azione sismica D.M. 2017
        '
        If k_imp = 2 Then
            '
            Call RL1.RL5_ins_testo("L'azione sismica \'E8 stata valutata in conformit\'E0 alle indicazioni riportate al capitolo 3.2 del {txt=D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni.|corsivo=1|}", 1, 2)
            ' Modal dynamic case (k_imp = 2). For any k_imp other than 1 or 2, neither method
            ' section is written and the report moves straight to the combination and eccentricity
            ' sections.
            Call RL1.RL5_ins_testo("In particolare il procedimento per la definizione degli spettri di progetto per i vari Stati Limite per cui sono state effettuate le verifiche \'E8 stato il seguente:", 2, 2)
            '
            Call RL1.RL5_ins_testo("{txt=definizione della Vita Nominale e della Classe d'Uso della struttura, il cui uso combinato ha portato alla definizione del Periodo di riferimento dell'azione sismica;|elenco=1|}", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=individuazione, tramite latitudine e longitudine, dei parametri sismici di base|elenco=1|} a{|txt=g|pedice=1|}, F{|txt=0|pedice=1|} e T*{|txt=c|pedice=1|} per tutti e quattro gli Stati Limite previsti (SLO, SLD, SLV e SLC); l'individuazione \'E8 stata effettuata interpolando tra i quattro punti pi\'f9 vicini al punto di riferimento dell'edificio;", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=determinazione dei coefficienti di amplificazione stratigrafica e topografica;|elenco=1|}", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=calcolo del periodo|elenco=1|} T{|txt=c|pedice=1|} corrispondente all'inizio del tratto a velocit\'E0 costante dello Spettro.", 1, 2)
            Call RL1.RL5_ins_cambiolinea(1)
            '
            Call RL1.RL5_ins_testo("I dati cos\'EC calcolati sono stati utilizzati per determinare gli Spettri di Progetto nelle verifiche agli Stati Limite considerati.", 2, 2)
            '
            Call RL1.RL5_ins_testo("Il sito su cui sorger\'E0 l'opera ricade all'interno della {|txt=zona sismica " & RD1_10_ZonaSismica_() & ".|bold=1|}", 2, 2)
            '
            ' descrizione del metodo di analisi
            '
            Call RL1.RL5_ins_titolo3("METODO DI ANALISI", 2, -1, -1, 1)
            ' Unlike SISMICA_2008.TXT, Dinamica.txt is inserted without checking that it exists,
            ' so a failed insertion returns 0 and closes the file.
            Call RL1.RL5_ins_testo("Il calcolo delle azioni sismiche \'E8 stato eseguito con analisi dinamica modale, considerando il comportamento della struttura in regime elastico lineare.", 1, 2)
            Call RL1.RL5_ins_testo("Come descritto nel {txt=D.M. 17 gennaio 2018 par. 7.3.3.1|corsivo=1|}, l'analisi dinamica lineare consiste:", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=nella determinazione dei modi di vibrare della costruzione (analisi modale);|elenco=1|}", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=nel calcolo degli effetti dell'azione sismica, rappresentata dallo spettro di risposta di progetto, per ciascuno dei modi di vibrare individuati;|elenco=1|}", 1, 2)
            '
            Call RL1.RL5_ins_testo("{txt=nella combinazione di questi effetti.|elenco=1|}", 1, 2)
            '
            Call RL1.RL5_ins_testo("Devono essere considerati tutti i modi con massa partecipante significativa. \'C8 opportuno a tal riguardo considerare tutti i modi con massa partecipante superiore al 5% e comunque un numero di modi la cui massa partecipante totale sia superiore all'85%. Per la combinazione degli effetti relativi ai singoli modi deve essere utilizzata una Combinazione Quadratica Completa (CQC).", 1, 2)
            '
            Call RL1.RL5_ins_testo("Le sollecitazioni derivanti da tali azioni sono state composte poi con quelle derivanti da carichi verticali, orizzontali non sismici secondo le varie combinazioni di carico probabilistiche.", 1, 2)
            '
            Call RL1.RL5_ins_testo("Il numero di modi di vibrazione considerato ha consentito, nelle varie condizioni, di mobilitare percentuali delle masse della struttura non inferiori all'85% della massa totale.", 2, 2)
            Call RL1.RL5_ins_cambiolinea(1)
            '
            Call RL1.RL5_ins_testo("Si riportano di seguito i valori dei parametri fondamentali per l'analisi dinamica.", 2, 2)
            '
            Call RL1.RL5_ins_fileTxt(Gestionale.ge2_dir.dirlav & "\Dinamica.txt", ritorno, 0, System.Text.Encoding.Default, 1, -1, -1, -1)
            ' Closing here keeps a failed report from being left open. Bt_aggiorna_sis_Click then
            ' hides the indicator and keeps the old preview.
            If ritorno = 0 Then
                Call RL1.RL5_chiusura_file()
                Exit Sub
            End If
            Call RL1.RL5_ins_cambiolinea(1)
            '
        End If

        ' The component combination and accidental eccentricity sections are written for every
        ' k_imp value.
        Call RL1.RL5_ins_cambiolinea(1)
        '
        ' descrizione della combinazione complessiva dell'azione sismica
        '
        Call RL1.RL5_ins_titolo3("COMBINAZIONE DELLE COMPONENTI DELL'AZIONE SISMICA", 2, -1, -1, 1)
        ' Fixed text; no computed values enter this paragraph.
        Call RL1.RL5_ins_testo("Il sisma viene convenzionalmente considerato come agente separatamente in due direzioni tra loro ortogonali prefissate; per tenere conto che nella realt\'E0 il moto del terreno durante l'evento sismico ha direzione casuale e in accordo con le prescrizioni normative, per ottenere l'effetto complessivo del sisma, a partire dagli effetti delle direzioni calcolati separatamente, si \'E8 provveduto a sommare i massimi ottenuti in una direzione con il 30% dei massimi ottenuti per l'azione applicata nell'altra direzione. L'azione sismica verticale viene considerata in presenza di elementi pressoch\'E9 orizzontali con luce superiore a 20 m, di elementi principali precompressi o di elementi a mensola.", 2, 2)
        '
        ' descrizione delle eccentricità accidentali
        '
        Call RL1.RL5_ins_titolo3("ECCENTRICIT\'C0 ACCIDENTALI", 2, -1, -1, 1)
        Call RL1.RL5_ins_testo("Per valutare le eccentricit\'E0 accidentali, previste in aggiunta all'eccentricit\'E0 effettiva, sono state considerate condizioni di carico aggiuntive ottenute applicando l'azione sismica nelle posizioni del centro di massa di ogni piano ottenute traslando gli stessi, in ogni direzione considerata, di una distanza pari a +/-5% della dimensione massima del piano in direzione perpendicolare all'azione sismica.", 2, 2)
        '
        ' inserisce la tabella dei livelli rigidi del modello
        '
        If RD1_32_str3d.m3d_liv_numero > 0 Then
            ' Scans levels 0 to m3d_liv_numero - 1 for the first rigid one. The section and the
            ' full table are written once, and Exit For stops the scan.
            For i As Integer = 0 To RD1_32_str3d.m3d_liv_numero - 1
                ' With levels flagged 0,0,1,1 the section is written when i = 2 and the table
                ' still lists all four levels.
                If RD1_32_str3d.m3d_liv_rigido(i) = 1 Then
                    Call RL1.RL5_ins_titolo3("LIVELLI RIGIDI", 2, -1, -1, 1)
                    Call RL1.RL5_ins_testo("Nella definizione del modello strutturale alcuni livelli sono stati considerati infinitamente rigidi nel loro piano. In particolare i piani rigidi generati nel modello tridimensionale sono i seguenti:", 2, 2)
                    Call RD1_10_ins_tab_livelli(RD1_32_str3d.m3d_liv_numero, RD1_32_str3d.m3d_liv_quota, RD1_32_str3d.m3d_liv_rigido)
                    Call RL1.RL5_ins_testo("Si ricorda che la normativa consente di considerare un solaio come infinitamente rigido se rispettato il {txt=par. 7.2.6 D.M. 17 gennaio 2018|corsivo=1|}, per orizzontamenti realizzati in cemento armato, latero-cemento con soletta in c.a. di almeno 40 mm di spessore o in struttura mista con soletta in cemento armato di almeno 50 mm di spessore collegata da connettori a taglio opportunamente dimensionati agli elementi strutturali in acciaio o in legno purch\'E9 le aperture presenti non ne riducano significativamente la rigidezza.", 2, 2)
                    ' Without this, the heading and table would repeat for every later rigid
                    ' level.
                    Exit For
                End If
            Next
        End If
        '
        ' descrizione degli spettri di progetto se definiti
        '
        If File.Exists(RD1_34_PathSup & "Spettro_ori.bmp") AndAlso (k_imp = 2 Or k_imp = 1 And RD1_32_str3d.m3d_s8_statica_flagSd = 1) Then
            '
            Call RL1.RL5_ins_titolo2("SPETTRI DI PROGETTO PER SLU E SLD", 2, -1, -1, 1)
            '
            Call RL1.RL5_ins_testo("Per la definizione degli spettri di risposta, oltre ai parametri precedentemente richiamati (dipendenti dalla classificazione sismica del Comune) occorre determinare il Fattore di Struttura q.", 1, 2)
            ' This section is reached when Spettro_ori.bmp exists and k_imp is 2, or k_imp is 1
            ' with m3d_s8_statica_flagSd = 1. And binds tighter than Or, giving the same test the
            ' index makes in RD1_10_scriviIndiceSismica.
            Call RL1.RL5_ins_testo("Il Fattore di struttura q \'E8 un fattore riduttivo delle forze elastiche introdotto per tenere conto delle capacit\'E0 dissipative della struttura che dipende dal sistema costruttivo adottato, dalla Classe di Duttilit\'E0 e dalla regolarit\'E0 in pianta ed altezza.", 2, 2)
            Call RL1.RL5_ins_testo("Per la struttura in esame sono stati determinati i seguenti valori:", 2, 2)
            Call RL1.RL5_ins_testo("{|txt=Fattore di struttura per sisma orizzontale (q) = " & RD1_34_q(0).ToString & "|bold=1|}", 2, 1)
            '
            Call RL1.RL5_ins_testo("T{|txt=B|pedice=1|} =" & Math.Round(RD1_34_Tb(0), 3) & " [s]", 2, 1)
            Call RL1.RL5_ins_testo("T{|txt=C|pedice=1|} =" & Math.Round(RD1_34_Tc(0), 3) & " [s]", 2, 1)
            Call RL1.RL5_ins_testo("T{|txt=D|pedice=1|} =" & Math.Round(RD1_34_Td(0), 3) & " [s]", 2, 1)
            '
            Call RL1.RL5_ins_cambiolinea(1)
            '
            If Ck_ImmSpettroO_sis.Checked = True Then
                If File.Exists(RD1_34_PathSup & "Spettro_ori.bmp") = True Then
                    '
                    Call RL1.RL5_ins_testo("Per la struttura in esame sono stati utilizzati i seguenti spettri orizzontali:", 2, 2)

                    ' 150 and the following arguments are passed unchanged to
                    ' RL5_ins_immagine_da_file for every spectrum image.
                    Call RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & "Spettro_ori.bmp", 150, -1, 1, 1)
                    Call RL1.RL5_ins_testo_personalizzato("{txt=Spettri orizzontali per l'opera in oggetto.|corsivo=1|}", 2, 1)
                    '
                Else
                    MsgBox("Non è stata generata l'immagine degli spettri orizzontali.", MsgBoxStyle.Critical, "IMMAGINE SPETTRI ORIZZONTALI")
                End If
            End If
            If Ck_ImmSpettroV_sis.Checked = True Then
                Call RL1.RL5_ins_cambiolinea(1)
                ' The vertical block uses q(1) but index 2 of Tb, Tc and Td. Its values are
                ' printed even when the vertical bitmap is missing.
                Call RL1.RL5_ins_testo("{|txt=Fattore di struttura per sisma verticale (q) = " & RD1_34_q(1).ToString & "|bold=1|}", 2, 1)
                Call RL1.RL5_ins_testo("T{|txt=B|pedice=1|} =" & Math.Round(RD1_34_Tb(2), 3) & " [s]", 2, 1)
                Call RL1.RL5_ins_testo("T{|txt=C|pedice=1|} =" & Math.Round(RD1_34_Tc(2), 3) & " [s]", 2, 1)
                Call RL1.RL5_ins_testo("T{|txt=D|pedice=1|} =" & Math.Round(RD1_34_Td(2), 3) & " [s]", 2, 1)
                Call RL1.RL5_ins_cambiolinea(1)
                ' When the box is checked but the bitmap is absent, the text values stay in the
                ' report and only the image is replaced by a message.
                If File.Exists(RD1_34_PathSup & "Spettro_ver.bmp") = True Then
                    '
                    Call RL1.RL5_ins_testo("Per la struttura in esame sono stati utilizzati i seguenti spettri verticali:", 2, 2)

                    Call RL1.RL5_ins_immagine_da_file(RD1_34_PathSup & "Spettro_ver.bmp", 150, -1, 1, 1)
                    Call RL1.RL5_ins_testo_personalizzato("{txt=Spettri verticali per l'opera in oggetto.|corsivo=1|}", 2, 1)
                    '
                Else
                    MsgBox("Non è stata generata l'immagine degli spettri verticali.", MsgBoxStyle.Critical, "IMMAGINE SPETTRI VERTICALI")
                End If
            End If
        End If
        '
        ' descrizione del calcolo delle ellisse delle rigidezze
        '
        If Ck_Ellisse_sis.Checked = True Then

            ' Written only when the box is checked. Ck_Ellisse_sis_CheckedChanged refuses the
            ' check if ellisse.txt did not exist at that moment.
            Call RL1.RL5_ins_titolo2("COMPORTAMENTO DELLE STRUTTURE - ELLISSE DELLE RIGIDEZZE", 2, -1, -1, 1)

            Call RL1.RL5_ins_testo("Il calcolo delle ellisse delle rigidezze ha lo scopo di effettuare i controlli prescritti dal {|txt=D.M. 17 gennaio 2018|corsivo=1|} riguardo alla regolarit\'E0 strutturale, in particolare alla scelta della tipologia strutturale e alla presa in conto degli effetti del secondo ordine).", 1, 2)
            Call RL1.RL5_ins_testo("L'analisi effettuata viene riassunta mediante la seguente tabella, preceduta dall'elenco dei significati dei vari parametri.", 2, 2)

            Call RL1.RL5_ins_testo("{txt=Quota del piano:|corsivo=1|} \'E8 la quota di ciascun livello rigido definito nel modello strutturale.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Rigidezze flessionali Kx e Ky:|corsivo=1|} calcolate come rapporto tra forza applicata e spostamento del baricentro di piano. Il valore \'E8 ridotto di tre ordini di grandezza per una maggiore leggibilit\'E0.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Rigidezza torsionale Ktors:|corsivo=1|} calcolata come rapporto tra momento torcente applicato e rotazione del piano. Il valore \'E8 ridotto di sei ordini di grandezza.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Coordinate Xk e Yk del centro rigidezze:|corsivo=1|} \'E8 il punto attorno al quale avviene la rotazione del piano, e corrisponde al centro dell'ellisse di rigidezza (o delle rigidezze).", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Coordinate Xg e Yg del baricentro:|corsivo=1|} \'E8 il punto di applicazione della risultante delle azioni gravitazionali, e perci\'F2 anche delle forze sismiche; nella grafica viene disegnato un rettangolo centrato sul baricentro, con base e altezza pari al 5% delle dimensioni definite al punto seguente.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Dimensioni X ed Y del piano:|corsivo=1|} Lx ed Ly corrispondono alla larghezza e all'altezza del rettangolo che circoscrive il piano.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Raggi di rigidezza rx e ry:|corsivo=1|} sono definiti come la radice quadrata del rapporto tra rigidezza torsionale e rigidezza flessionale e costituiscono i semiassi dell'ellisse delle rigidezze.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Raggio giratorio (ls):|corsivo=1|} ls{|txt=2|apice=1|} = (Lx{|txt=2|apice=1|} + Ly{|txt=2|apice=1|})/12. \'C8 una lunghezza caratteristica del piano, di tipo puramente geometrico.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=MIN(rx, ry) / ls:|corsivo=1|} nelle strutture a telaio/pareti il rapporto tra il pi\'F9 piccolo raggio di rigidezza ed il raggio giratorio deve essere maggiore di 0.8; se cos\'EC non \'E8 la struttura va classificata come {txt=deformabile torsionalmente|corsivo=1|} ai fini del fattore di struttura q{|txt=0|pedice=1|} (NTC 7.4.3.1). Per aumentare questo rapporto gli elementi di controvento come setti e pareti devono essere il pi\'F9 distanti possibile dal centro della struttura, per esempio sul perimetro esterno.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=(Xg - Xk)/rx e (Yg - Yk)/ry:|corsivo=1|} distanze tra baricentro e centro delle rigidezze (separatamente per direzione x e y) rapportate al rispettivo raggio di rigidezza. Misurano l'eccentricit\'E0 della forza sismica, che idealmente dovrebbe essere nulla (baricentro delle masse coincidente col centro delle rigidezze): in effetti l'EC8 considera {txt=regolare in pianta|corsivo=1|} una distribuzione di rigidezze in cui tali rapporti sono minori di 0.3. Nella grafica viene evidenziata la regione di nocciolo, che \'E8 appunto un'ellisse con gli assi pari a 0.3 volte quelli dell'ellisse di rigidezza. In pratica la regolarit\'E0 \'E8 sufficiente se il rettangolo baricentrico cade all'interno della regione di nocciolo.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=2\'B0 ordine (theta X / theta Y):|corsivo=1|} in base al punto 7.3.2 del {|txt=D.M. 17 gennaio 2018|corsivo=1|} va verificato ad ogni piano che gli effetti del 2\'B0 ordine siano trascurabili, cio\'E8 che la quantit\'E0 peso x spostamento orizzontale relativo al piano inferiore sia minore del 10% di forza sismica x altezza di piano. Il parametro calcolato \'E8 appunto il valore di tale rapporto, nelle due direzioni.", 2, 2)
            Call RL1.RL5_ins_testo("{txt=Percentuale dinamica X/Y:|corsivo=1|} \'E8 una stima dell'importanza della massa di piano ai fini dell'azione sismica complessiva. In effetti il contributo di ogni piano non dipende solo dall'entit\'E0 del suo carico, ma anche dalla distribuzione delle rigidezze lungo l'altezza della struttura. Il programma segnala con un simbolo apposito (^^^^^^) i piani dove la percentuale stimata \'E8 minore di 1/4 del contributo medio.", 2, 2)

            ' ritorno is not tested after this insertion, and the mode argument is 0 here against
            ' 1 for the other parameter files.
            Call RL1.RL5_ins_fileTxt(Gestionale.ge2_dir.dirlav & "\ellisse.txt", ritorno, 0, System.Text.Encoding.Default, 0, -1, -1, -1)

            ' immagine da 3D: vista assonometrica ellisse delle rigidezze
            If Ck_ImmEllis_Ass_sis.Checked = True Then
                ' Slot 1 holds the axonometric image and slot 2 the plan view, the same slots
                ' whose counts RD1_10_pnn_sismica and the CheckedChanged handlers test.
                Call RD1_50_Imm3D_inserisciInRel(1, "Vista assonometrica della struttura con ellisse delle rigidezze.", "assonometria con le ellissi delle rigidezze.", 0)
            End If

            ' immagine da 3D: vista in pianta ellisse delle rigidezze
            If Ck_ImmEllis_Pia_sis.Checked = True Then
                Call RD1_50_Imm3D_inserisciInRel(2, "Vista in pianta della struttura con ellisse delle rigidezze.", "vista in pianta con ellissi delle rigidezze.", 0)
            End If

        End If
        '
        ' descrizione sulle verifiche drift sismici
        '
        If Ck_Spostamenti_sis.Checked = True Then

            ' Existence is checked again at generation time because the file may have been removed
            ' after the box was checked.
            If File.Exists(Gestionale.ge2_dir.dirlav & "\defosism.txt") Then

                Call RL1.RL5_ins_titolo2("VERIFICA SPOSTAMENTI SISMICI", 2, -1, -1, 1)

                Call RL1.RL5_ins_titolo3("SPOSTAMENTI ALLO STATO LIMITE D'ESERCIZIO (SLD)", 2, -1, -1, 1)

                Call RL1.RL5_ins_testo("Per le costruzioni ricadenti in classe d'uso I o II si deve verificare che l'azione sismica di progetto non produca agli elementi costruttivi senza funzione strutturale danni tali da rendere la costruzione temporaneamente inagibile.", 1, 2)
                Call RL1.RL5_ins_testo("Nel caso delle costruzioni civili e industriali, qualora la temporanea inagibilit\'E0 sia dovuta a spostamenti eccessivi di interpiano, questa condizione si pu\'F2 ritenere soddisfatta quando gli spostamenti interpiano ottenuti dall'analisi in presenza dell'azione sismica di progetto relativa allo SLD siano inferiori ai limiti indicati al par. 7.3.7.2 del {txt=D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni.|corsivo=1|}", 1, 2)
                Call RL1.RL5_ins_testo("Per le costruzioni ricadenti in classe d'uso III e IV si deve inoltre verificare che l'azione sismica di progetto non produca danni agli elementi costruttivi senza funzione strutturale tali da rendere temporaneamente non operativa la costruzione.", 2, 2)

                Call RL1.RL5_ins_titolo3("SPOSTAMENTI ALLO STATO LIMITE ULTIMO (SLV)", 2, -1, -1, 1)
                Call RL1.RL5_ins_testo("Gli spostamenti d{|txt=E|pedice=1|} della struttura sotto l'azione sismica di progetto allo SLV si ottengono moltiplicando per il fattore {|txt=mu|rtf=\mu|}{|txt=d|pedice=1|} ottenuti i valori d{|txt=Ee|pedice=1|} ottenuti dall'analisi lineare, dinamica o statica, secondo l'espressione 7.3.8 del {txt=D.M. 17 gennaio 2018 - Nuove Norme Tecniche per le Costruzioni.|corsivo=1|}", 2, 2)

                Call RL1.RL5_ins_titolo3("RISULTATI DELLE VERIFICHE", 2, -1, -1, 1)

                Call RL1.RL5_ins_testo("I risultati del calcolo degli spostamenti sono riportati nelle tabelle seguenti.", 2, 2)
                ' defosism.txt is read as UTF-8, while the other inserted text files use the
                ' system default encoding.
                Call RL1.RL5_ins_fileTxt(Gestionale.ge2_dir.dirlav & "\defosism.txt", ritorno, 0, System.Text.Encoding.UTF8, 2, -1, -1, -1)
            Else
                ' Unchecking with the flag at 0 runs Ck_Spostamenti_sis_CheckedChanged, which does
                ' nothing because the box is now unchecked. A following save persists the
                ' unchecked state.
                MsgBox("Non è stata effettuata la verifica degli spostamenti simsici.", MsgBoxStyle.Critical, "SPOSTAMENTI SISMICI")
                Ck_Spostamenti_sis.Checked = False
            End If

        End If
        '
        Call RL1.RL5_chiusura_file()
        '
    End Sub

#Region "indice della relazione"
    ''' <summary>
    ''' Writes the table of contents. The titles here must track the conditions in
    ''' RD1_10_Scrivi_rel_sismica, or the index lists sections the body omits or leaves out ones it
    ''' contains.
    ''' </summary>
    Public Sub RD1_10_scriviIndiceSismica()
        ' Resetting before and after the index keeps the heading numbers used in the index from
        ' carrying over into the body sections.
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        '
        Call RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)
        Call RL1.RL5_ins_titolo2("CLASSE DI DUTTILIT\'C0", 1, 0, 0, 1)
        Call RL1.RL5_ins_cambiolinea(1)
        '
        Call RL1.RL5_ins_titolo2("VALUTAZIONE DELL'AZIONE SISMICA", 1, 0, 0, 1)
        '
        Call RL1.RL5_ins_titolo3("METODO DI ANALISI", 1, 0, 0, 1)
        Call RL1.RL5_ins_titolo3("COMBINAZIONE DELLE COMPONENTI DELL'AZIONE SISMICA", 1, 0, 0, 1)
        Call RL1.RL5_ins_titolo3("ECCENTRICIT\'C0 ACCIDENTALI", 1, 0, 0, 1)
        '
        If RD1_32_str3d.m3d_liv_numero > 0 AndAlso Array.IndexOf(RD1_32_str3d.m3d_liv_rigido, 1, 0, RD1_32_str3d.m3d_liv_numero) >= 0 Then
            ' Array.IndexOf over the first m3d_liv_numero entries finds a rigid level exactly when
            ' the body loop would, so this heading appears only when that section is written.
            Call RL1.RL5_ins_titolo3("LIVELLI RIGIDI", 1, 0, 0, 1)
        End If
        Call RL1.RL5_ins_cambiolinea(1)

        If File.Exists(RD1_34_PathSup & "Spettro_ori.bmp") = True Then
            ' Same test as the body: k_imp 2, or k_imp 1 with the static spectrum flag set.
            If RD1_50_CalcoloSismico_() = 2 Or (RD1_50_CalcoloSismico_() = 1 And RD1_32_str3d.m3d_s8_statica_flagSd = 1) Then
                Call RL1.RL5_ins_titolo2("SPETTRI DI PROGETTO PER SLU E SLD", 1, 0, 0, 1)
                Call RL1.RL5_ins_cambiolinea(1)
            End If
        End If

        ' Follows only the check box. The body also writes its ellipse heading on the check box
        ' alone.
        If Ck_Ellisse_sis.Checked = True Then
            Call RL1.RL5_ins_titolo2("COMPORTAMENTO DELLE STRUTTURE - ELLISSE DELLE RIGIDEZZE", 1, 0, 0, 1)
            Call RL1.RL5_ins_cambiolinea(1)
        End If

        ' The body additionally needs defosism.txt, so these headings can appear in the index
        ' while that section is missing from the body.
        If Ck_Spostamenti_sis.Checked = True Then
            Call RL1.RL5_ins_titolo2("VERIFICA SPOSTAMENTI SISMICI", 1, 0, 0, 1)

            Call RL1.RL5_ins_titolo3("SPOSTAMENTI ALLO STATO LIMITE D'ESERCIZIO (SLD)", 1, 0, 0, 1)

            Call RL1.RL5_ins_titolo3("SPOSTAMENTI ALLO STATO LIMITE ULTIMO (SLV)", 1, 0, 0, 1)

            Call RL1.RL5_ins_titolo3("RISULTATI DELLE VERIFICHE", 1, 0, 0, 1)

            Call RL1.RL5_ins_cambiolinea(1)
        End If

        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        ' The page break separates the index from the first body section, the ductility class.
        Call RL1.RL5_ins_cambiopagina(1)
    End Sub
#End Region

#Region "zona sismica"
    ''' <summary>
    ''' Classifies RD1_34_ag(0) into a zone number. Above 0.25 gives 1, (0.15, 0.25] gives 2, (0.05,
    ''' 0.15] gives 3, and anything else, including 0 and negatives, gives 4. For example, 0.18
    ''' returns 2 and 0.05 returns 4.
    ''' </summary>
    Public Function RD1_10_ZonaSismica_() As Integer
        ' Only index 0 of RD1_34_ag is considered.
        If RD1_34_ag(0) > 0.25 Then
            Return 1
        ElseIf RD1_34_ag(0) > 0.15 And RD1_34_ag(0) <= 0.25 Then
            Return 2
        ElseIf RD1_34_ag(0) > 0.05 And RD1_34_ag(0) <= 0.15 Then
            Return 3
        Else
            Return 4
        End If
    End Function
#End Region

#Region "tabella dei livelli"
    ''' <summary>
    ''' Writes one table row per level. Row 0 is always labelled "Fondazione" and rows 1 to nLivelli
    ''' - 1 carry their index. quote and rigido must hold at least nLivelli entries. The only caller
    ''' passes the 3D model arrays, and only when m3d_liv_numero &gt; 0.
    ''' </summary>
    Public Sub RD1_10_ins_tab_livelli(ByVal nLivelli As Integer, ByVal quote() As Double, ByVal rigido() As Integer)
        Dim stringaOutput As String = ""
        '
        Call RL1.RL5_ins_tabella(" Livello  | Quota [cm] | Rigido ", 1, 0, -1)
        Call RL1.RL5_ins_tabella("----------|------------|--------", 1, 0, -1)

        ' With nLivelli = 1 only this row is written and the loop below does not run.
        stringaOutput = stringaOutput & RD1_10_centraStringhe_("Fondazione", 10)
        stringaOutput = stringaOutput & "|"
        stringaOutput = stringaOutput & RD1_10_centraStringhe_(quote(0).ToString, 12)
        stringaOutput = stringaOutput & "|"
        stringaOutput = stringaOutput & RD1_10_centraStringhe_(RD1_10_Da_01_A_sino_(rigido(0)), 8)

        ' Replaces the accented character produced by RD1_10_Da_01_A_sino_ with the RTF escape
        ' shown, before the row goes into the table.
        Call VarieBanali.sostituisci_stringa(stringaOutput, "ì", "\'CC", 0, 0, 0, 0)
        Call RL1.RL5_ins_tabella(stringaOutput, 1, 0, -1)

        stringaOutput = ""

        ' Each row is built from an empty string and cleared after output. A level at index 2 with
        ' quota 650 gives "2" centred in 10 characters and "650" centred in 12. Double.ToString
        ' uses the current culture's decimal separator.
        For i As Integer = 1 To nLivelli - 1
            stringaOutput = stringaOutput & RD1_10_centraStringhe_(i.ToString, 10)
            stringaOutput = stringaOutput & "|"
            stringaOutput = stringaOutput & RD1_10_centraStringhe_(quote(i).ToString, 12)
            stringaOutput = stringaOutput & "|"
            stringaOutput = stringaOutput & RD1_10_centraStringhe_(RD1_10_Da_01_A_sino_(rigido(i)), 8)

            Call VarieBanali.sostituisci_stringa(stringaOutput, "ì", "\'CC", 0, 0, 0, 0)
            Call RL1.RL5_ins_tabella(stringaOutput, 1, 0, -1)
            stringaOutput = ""

        Next
        '
        Call RL1.RL5_ins_cambiolinea(1)

    End Sub

    ''' <summary>
    ''' Maps 1 to "Sì" and 0 to "NO". Any other value gives an empty string, which leaves that table
    ''' cell blank.
    ''' </summary>
    Public Function RD1_10_Da_01_A_sino_(ByVal val As Integer) As String
        Dim ritorno As String = ""
        If val = 1 Then
            Return "Sì"
        ElseIf val = 0 Then
            Return "NO"
        Else
            Return ""
        End If
    End Function
#End Region

#Region "Pannello sismica: controllo dell'inserimento immagini"
    ''' <summary>
    ''' Each check box handler refuses a check when its source image or file is missing. Unchecking
    ''' is always allowed, and the whole handler is skipped while the flag is 1.
    ''' </summary>
    Private Sub Ck_ImmSpettroO_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_ImmSpettroO_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If File.Exists(RD1_34_PathSup & "Spettro_ori.bmp") = False Then
            If Ck_ImmSpettroO_sis.Checked = True Then
                MsgBox("Immagine dello spettro orizzontale assente.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                ' Raising the flag stops the unchecking on the next line from re-entering this
                ' handler. It is lowered again straight after.
                RD1_34_disattivaclick = 1
                Ck_ImmSpettroO_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' The test is only that Spettro_ver.bmp exists. The CalcoloSismico_ condition is applied by
    ''' RD1_10_pnn_sismica through the Enabled state.
    ''' </summary>
    Private Sub Ck_ImmSpettroV_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_ImmSpettroV_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If File.Exists(RD1_34_PathSup & "Spettro_ver.bmp") = False Then
            If Ck_ImmSpettroV_sis.Checked = True Then
                MsgBox("Immagine dello spettro verticale assente.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                RD1_34_disattivaclick = 1
                Ck_ImmSpettroV_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' A count of 0 or less in slot 1 means no axonometric ellipse image is available.
    ''' </summary>
    Private Sub Ck_ImmEllis_Ass_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_ImmEllis_Ass_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(1) <= 0 Then
            If Ck_ImmEllis_Ass_sis.Checked = True Then
                MsgBox("Immagine assonometrica con ellisse rigidezze assente.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                RD1_34_disattivaclick = 1
                Ck_ImmEllis_Ass_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' A count of 0 or less in slot 2 means no plan view ellipse image is available.
    ''' </summary>
    Private Sub Ck_ImmEllis_Pia_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_ImmEllis_Pia_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If RD1_34_Imm3DI_quante(2) <= 0 Then
            If Ck_ImmEllis_Pia_sis.Checked = True Then
                MsgBox("Immagini in pianta con ellisse rigidezze assenti.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                RD1_34_disattivaclick = 1
                Ck_ImmEllis_Pia_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the same defosism.txt that the generation step tests again before writing the
    ''' displacement section.
    ''' </summary>
    Private Sub Ck_Spostamenti_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_Spostamenti_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If File.Exists(Gestionale.ge2_dir.dirlav & "\defosism.txt") = False Then
            If Ck_Spostamenti_sis.Checked = True Then
                MsgBox("File di verifica degli spostamenti sismici assente.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                RD1_34_disattivaclick = 1
                Ck_Spostamenti_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' Besides validating ellisse.txt, this handler keeps the two ellipse image boxes enabled only
    ''' while this box is checked.
    ''' </summary>
    Private Sub Ck_Ellisse_sis_CheckedChanged(sender As Object, e As EventArgs) Handles Ck_Ellisse_sis.CheckedChanged
        If RD1_34_disattivaclick = 1 Then Exit Sub
        If File.Exists(Gestionale.ge2_dir.dirlav & "\ellisse.txt") = False Then
            If Ck_Ellisse_sis.Checked = True Then
                MsgBox("Calcolo delle ellisse delle rigidezze non eseguito.", MsgBoxStyle.Critical, "Modifica Relazione Sismica")
                RD1_34_disattivaclick = 1
                Ck_Ellisse_sis.Checked = False
                RD1_34_disattivaclick = 0
            End If
        End If
        ' Runs after a refused check has been undone, so a rejected check leaves both image boxes
        ' disabled.
        Ck_ImmEllis_Ass_sis.Enabled = Ck_Ellisse_sis.Checked
        Ck_ImmEllis_Pia_sis.Enabled = Ck_Ellisse_sis.Checked

    End Sub

#End Region
#End Region

End Class
