' Drives the main window of a steel roof node program: the file menu actions (image export,
' report, new, open and save of node files), the startup sequence in Form1_Load, and the handlers
' of the input controls. Most steps report through a ByRef ritorno% flag, where 1 means go on and
' 0 means stop, and each caller checks it after every call. All state lives in shared NA1_31_,
' NA1_32_ and NA1_34_ variables, which the handlers write and the panel, check and drawing
' routines then read. Load has to prepare the drawing database, the solution slots, the folders
' and the profile names before the first reset.
Imports System.Math
Imports System.IO
Imports System.Drawing.Drawing2D
Imports p_gest.gest
Imports p_leggi3D
Imports p_genPar
Imports p_gest
Imports p_calsez
Imports na101.VarBan
Imports na101.VarBan.VarieBanali
Imports na101.profili

Partial Public Class NA1_00_principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the picture shown in findis_c to a file chosen by the user, with the format taken from
    ''' the name, then opens that file with the program the shell links to its extension.
    ''' </summary>
    Public Sub fm1_filSalvImmagine()

        Dim nomefile$ = ""
        Dim FileChRiferimento As New SaveFileDialog
        '----------------------------------------------------

        Cursor.Current = Cursors.WaitCursor

        FileChRiferimento.InitialDirectory = Gestionale.ge2_dir.dirlav
        FileChRiferimento.FileName = NA1_50_nomefile_default_rel_()
        FileChRiferimento.Filter = "IMMAGINE  (*.jpg)|*.jpg|(*.emf)|*.emf|(*.bmp)|*.bmp|(*.png)|*.png"
        FileChRiferimento.Title = "FILE IMMAGINE DA GENERARE"
        FileChRiferimento.ShowDialog()

        nomefile = FileChRiferimento.FileName
        ' The result of ShowDialog is not read; the save goes ahead only when the name holds a
        ' folder separator (\ or /), that is, a full path.
        If InStr(nomefile, "\") + InStr(nomefile, "/") = 0 Then Exit Sub
        Dim FormatoFile As Drawing.Imaging.ImageFormat
        ' The format follows the last three letters of the typed name, not the filter picked in
        ' the dialog: "nodo.PNG" gives "png" and so Png, while "nodo.jpeg" ends in "peg" and falls
        ' to Jpeg, as does any unknown extension.
        If LCase(Strings.Right(nomefile, 3)) = "emf" Then
            FormatoFile = Drawing.Imaging.ImageFormat.Emf
        ElseIf LCase(Strings.Right(nomefile, 3)) = "bmp" Then
            FormatoFile = Drawing.Imaging.ImageFormat.Bmp
        ElseIf LCase(Strings.Right(nomefile, 3)) = "png" Then
            FormatoFile = Drawing.Imaging.ImageFormat.Png
        Else
            FormatoFile = Drawing.Imaging.ImageFormat.Jpeg
        End If
        ' For EMF the picture is not written with Image.Save; a Metafile is created against the
        ' device context of findis_c and the bitmap is drawn into it, so the EMF carries the
        ' raster image at its own pixel size.
        If FormatoFile.Equals(Drawing.Imaging.ImageFormat.Emf) Then
            Using grRif As Drawing.Graphics = findis_c.CreateGraphics()
                ' The HDC must go back to grRif in Finally even when creating or drawing the
                ' metafile throws, otherwise that Graphics object stays locked.
                Dim hdcRif As IntPtr = grRif.GetHdc()
                Try
                    Using mf As New Drawing.Imaging.Metafile(nomefile, hdcRif)
                        ' The nested Using blocks dispose grMf before mf, so the recorded drawing
                        ' is complete before the metafile file is closed.
                        Using grMf As Drawing.Graphics = Drawing.Graphics.FromImage(mf)
                            grMf.DrawImage(findis_c.Image, 0, 0, findis_c.Image.Width, findis_c.Image.Height)
                        End Using
                    End Using
                Finally
                    grRif.ReleaseHdc(hdcRif)
                End Try
            End Using
        Else
            findis_c.Image.Save(nomefile, FormatoFile)
        End If

        ' Process.Start with a file path opens the file with its associated viewer, so the user
        ' sees the result at once.
        Process.Start(nomefile)


    End Sub

    ''' <summary>
    ''' Opens a document from the manual folder: the name given must be relative, for example
    ''' "x.pdf" becomes dirMan\x.pdf, and it is handed to the shell's associated program.
    ''' </summary>
    Public Sub fm1_apri_file_pdf(nomefile$)

        nomefile = Gestionale.ge2_dir.dirMan + "\" + nomefile

        Process.Start(nomefile)

    End Sub

    ''--------------------------------------------------------------------------------
    ''	Salvataggio della relazione RTF
    ''--------------------------------------------------------------------------------
    Public Sub fm1_filRelExnovo()

        Dim nomout$ = ""
        Dim ritorno%
        Dim FileChRiferimento As New SaveFileDialog
        '----------------------------------------------------

        Cursor.Current = Cursors.WaitCursor

        FileChRiferimento.InitialDirectory = Gestionale.ge2_dir.dirlav
        FileChRiferimento.FileName = NA1_50_nomefile_default_rel_()
        ' NA1_34_rel_rtf (0 text, 1 RTF) decides which filter is listed first, so the dialog
        ' offers the format used last.
        If NA1_34_rel_rtf = 0 Then
            FileChRiferimento.Filter = "RELAZIONE  (*.txt)|*.txt|(*.rtf)|*.rtf"
        Else
            FileChRiferimento.Filter = "RELAZIONE  (*.rtf)|*.rtf|(*.txt)|*.txt"
        End If
        FileChRiferimento.Title = "FILE RELAZIONE DA GENERARE"
        FileChRiferimento.ShowDialog()

        nomout = FileChRiferimento.FileName
        ' Goes on only when the name holds a folder separator, as for the image export.
        If InStr(nomout, "\") + InStr(nomout, "/") = 0 Then Exit Sub

        ' The extension actually typed then overrides the flag: "txt" sets 0, and anything else,
        ' "rtf" included, sets 1; NA1_10_crea_relazione reads this flag to pick the source file.
        If LCase(Strings.Right(nomout, 3)) = "txt" Then
            NA1_34_rel_rtf = 0
        Else
            NA1_34_rel_rtf = 1
        End If

        NA1_10_crea_relazione(nomout, ritorno)
        ' ritorno 0 means the checks failed or the old file could not be removed; then nothing is
        ' opened.
        If ritorno = 0 Then Exit Sub

        Process.Start(nomout)

    End Sub
    ''' <summary>
    ''' Runs the main checks with argument 1, then copies an already written temporary report to
    ''' nomout, so the report text itself is not produced here. ritorno starts at 1 and is cleared
    ''' by the checks or by a failed delete; the FileCopy calls sit outside the Try, so their errors
    ''' reach the caller.
    ''' </summary>
    Public Sub NA1_10_crea_relazione(ByVal nomout$, ByRef ritorno%)

        ' controlli
        ritorno = 1
        NA1_50_ver_principale(1, ritorno)          ' verifiche principali
        If ritorno = 0 Then Exit Sub

        Try

            ' Dir returns an empty string when no file matches; an existing output is deleted
            ' first, and a locked file raises here and is reported with its message.
            If Dir(nomout) <> "" Then Kill(nomout)

        Catch ex As Exception
            MsgBox("Errore in scrittura del file " + nomout + vbCr + "Messaggio: " + ex.Message, 0 + MsgBoxStyle.Exclamation, Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End Try

        ' RTF and text come from two different objects, rl1 and rx1, each asked for the name of
        ' its own temporary file.
        If NA1_34_rel_rtf = 1 Then
            FileCopy(rl1.RL5_nomefile_tmp_(1), nomout)      ' 1=rtf,  -1=txt
        Else
            FileCopy(rx1.RX5_nomefile_tmp_(-1), nomout)      ' 1=rtf,  -1=txt
        End If

    End Sub
    ''--------------------------------------------------------------------------------
    ''	Azzeramento completo del file
    ''--------------------------------------------------------------------------------
    Public Sub fm1_filnuovo()

        ' Resets every value to its default and rebuilds the panel; the reset's ritorno is not
        ' checked, so the panel is rebuilt even if the reset stopped early.
        Dim ritorno%
        '----------------------------------------------------

        NA1_10_reset_database(ritorno)
        NA1_10_pnn2_gestione_pannello(ritorno)

    End Sub
    ''--------------------------------------------------------------------------------
    ''	Caricamento di un file
    ''--------------------------------------------------------------------------------
    Public Sub fm1_filapri()

        Dim nomefile$ = ""
        Dim FileChRiferimento As New OpenFileDialog
        Dim ritorno%
        '----------------------------------------------------
        'variabile d'ambiente con caratteri minuscoli
        Dim nomedolmen = LCase(Gestionale.ge2_INIFILE)
        FileChRiferimento.InitialDirectory = Gestionale.ge2_dir.dirlav
        ' The proposed name is nomebase_ of the current node name (argument 0) plus that
        ' extension.
        FileChRiferimento.FileName = VarieBanali.nomebase_(NA1_31_nomenodo, 0) & "." & nomedolmen
        FileChRiferimento.Filter = "NODO ACCIAIO  (*." & nomedolmen & ")|*." & nomedolmen
        FileChRiferimento.Title = "APRI FILE NODO"
        FileChRiferimento.ShowDialog()

        nomefile = FileChRiferimento.FileName
        If InStr(nomefile, "\") + InStr(nomefile, "/") = 0 Then Exit Sub

        ' Order after a successful read: the beam and purlin profiles are looked up again from the
        ' loaded names, then the panel is rebuilt; any step that clears ritorno ends the chain.
        NA1_10_fil_aprifile(nomefile, ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_50_assegna_profilo_trave(ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_50_assegna_profilo_arcareccio(ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_10_pnn2_gestione_pannello(ritorno)
        If ritorno = 0 Then Exit Sub


    End Sub
    ''--------------------------------------------------------------------------------
    ''	Salvataggio del file
    ''--------------------------------------------------------------------------------
    Public Sub fm1_filsalva()

        ' Saves without a dialog into the work folder, under the base of the current node name and
        ' the node extension.
        Dim nomefile$ = ""
        Dim ritorno%
        '----------------------------------------------------
        Dim nomedolmen = LCase(Gestionale.ge2_INIFILE)
        nomefile = Gestionale.ge2_dir.dirlav + "\" + VarieBanali.nomebase_(NA1_31_nomenodo, 0) & "." & nomedolmen

        If InStr(nomefile, "\") + InStr(nomefile, "/") = 0 Then Exit Sub

        ' ritorno is not checked after the save, so this routine gives no feedback of its own.
        NA1_10_fil_salvafile(nomefile, ritorno)

    End Sub
    ''--------------------------------------------------------------------------------
    ''	Salvataggio del file
    ''--------------------------------------------------------------------------------
    Public Sub fm1_filsalvConNome()

        ' Same save as fm1_filsalva, but the folder and name come from a dialog proposing the
        ' current name.
        Dim nomefile$ = ""
        Dim ritorno%
        Dim nomedolmen$
        Dim FileChRiferimento As New SaveFileDialog
        '----------------------------------------------------
        nomedolmen = LCase(Gestionale.ge2_INIFILE)

        FileChRiferimento.InitialDirectory = Gestionale.ge2_dir.dirlav
        FileChRiferimento.FileName = VarieBanali.nomebase_(NA1_31_nomenodo, 0) & "." & nomedolmen
        FileChRiferimento.Filter = "NODO ACCIAIO  (*." & nomedolmen & ")|*." & nomedolmen
        FileChRiferimento.Title = "SALVA DATI NODO"
        FileChRiferimento.ShowDialog()

        nomefile = FileChRiferimento.FileName
        If InStr(nomefile, "\") + InStr(nomefile, "/") = 0 Then Exit Sub

        NA1_10_fil_salvafile(nomefile, ritorno)

    End Sub


    ''' <summary>
    ''' Shows the materials dialog modally; MA4_premutoOK set to 1 marks a confirmed change, and
    ''' only then are the results redrawn and the materials label refreshed.
    ''' </summary>
    Public Sub fm1_materiali()
        MA1_materiali_cond.ShowDialog()
        ' ri-calcolo dei modelli di verifica staticamente possibili
        If MA4_premutoOK = 1 Then
            NA1_10_dis_esecutivo(0)   ' obbligo la ripetizione delle verifiche
            NA1_50_infomat()
        End If
    End Sub
    Public Sub fm1_info_contatti()
        IC1_info_cond.ShowDialog()
    End Sub
    ''--------------------------------------------------------------------------------------------------------------
    ''	LOAD DEL FORM 1	inizio programma
    ''--------------------------------------------------------------------------------------------------------------
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ritorno%
        ' ind_arrivoDa3D is set only here, to 0, so in this method the second half of the 3D test
        ' below is always false.
        Dim ind_arrivoDa3D% = 0
        Dim valore As String = ""
        '----------------------------------------------------------------

        dgfd = New dbGrafico_cond(0, 32000, 32000, 500, 500, 500, 50, 10, 10, 10, 10)
        ' Both solution slots are created here because NA1_10_reset_database writes
        ' NA1_32_sol(0).Numero.
        NA1_32_sol(0) = New NA1_20_sol
        NA1_32_sol(1) = New NA1_20_sol

        NA1_50_col_impostacolsfondo(dgfd, findis_c)                         ' mette lo sfondo nero

        ' Command returns the raw command line; parametricompilazione's return value decides
        ' whether betatest_c is shown, and pardebug is tested a few lines below.
        DatiCnd = Command()
        betatest_c.Visible = Compilare_cond.parametricompilazione(parprote, pardebug, DatiCnd)
        ' With NA1_34_disattivaclick at 0 the control handlers below are active.
        NA1_34_disattivaclick = 0

        'inizializzazione variabili d'ambiente
        If Gestionale.ge3_DefinisciGenerali("NA101 - NODO DI COPERTURA TRAVE-TRAVE", "NA101", "18") = 0 Then End

        ' Fills the Gestionale fields from the command line; ge5_idce and ge5_dachi are read later
        ' in this method.
        Gestionale.ge4_DatiDaRigaComando(DatiCnd)                       ' tira fuori dati dic comando

        'controllo della correttezza della riga di comando
        If pardebug = 0 Then
            ' Outside debug mode the identifier from the command line must be exactly 12
            ' characters, otherwise the program warns and ends.
            If Gestionale.ge5_idce.Length <> 12 Then
                MsgBox("Parametri non presenti!", 0 + MsgBoxStyle.Exclamation, "DOLMEN 18")
                End
            End If
        End If

        'definizione delle principali cartelle (lavoro, utente, ecc...)
        Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ritorno)
        ' End terminates the whole application at once, unlike Exit Sub, which only leaves Load
        ' and keeps the form open.
        If ritorno = 0 Then End


        'attivazione della traccia da file di impostazioni
        If VarieBanali.impostazionesufile_(Gestionale.ge2_dir.dirimp & "\dolmen.ini", "NA101.trace", valore, "NA101.trace                  0", 1, " ") = 1 AndAlso Val(valore) = 1 Then
            varieGest_cond.vg4_traceAttivo = 1
        End If

        'fa partire il file di log
        varieGest_cond.vg4_tracesis_inizzializza("", ritorno)
        If ritorno = 0 Then End
        varieGest_cond.vg4_tracesis_agg(DatiCnd, "Generico", "", 1)

        aiuto_c.Text = ""             ' azzera commenti

        informa_c.Text = ""     '  rimette le informazioni solite

        '........................................................... lettura dati generali
        NA1_50_GenparRiempi(ritorno)
        If ritorno = 0 Then Exit Sub

        ' CAD LIGHT > apertura modello e stili
        GNA0_01_mdp = New grbC_modello(Gestionale.ge2_dir.dirCus & "\cad2dmodello.grb")
        ' The CAD link flag is 1 only when pr1.VuteI(12) is non-zero and the model file named by
        ' gr2_nomfilModello exists; either condition alone gives 0.
        If pr1.VuteI(12) = 0 Or Dir(GNA0_01_mdp.gr2_nomfilModello) = "" Then
            GNA0_31_cad2dconnesso = 0
        Else
            GNA0_31_cad2dconnesso = 1
        End If
        ' CAD LIGHT > impostazione stili
        GNA0_10_imposta_stili_testi_quote(ritorno)
        If ritorno = 0 Then End

        NA1_50_ver_msg_imposta()

        varieGest_cond.vg3_settaEditorStampe("")
        '......................................................... fine lettura dati generali

        '........................................................... apertura database
        NA1_10_gen_letturaNomiProfili(ritorno)    ' lettura dei nomi dei profili
        If ritorno = 0 Then End

        NA1_10_reset_database(ritorno)
        If ritorno = 0 Then Exit Sub

        ' The title uses NA1_31_nomenodo, which the reset has just set, so this line must follow
        ' it.
        Me.Text = Gestionale.ge3_intestazioneprogramma_(Gestionale.ge2_dir.dirlav, NA1_31_nomenodo, False)
        '.......................................................... fine apertura nuovo database

        NA1_10_gen_imposta_canarini()

        NA1_10_impostazioni_iniziali()

        ' The first panel is built only after tooltips and initial settings are in place.
        NA1_10_pnn2_gestione_pannello(ritorno)       ' costruisce il primo pannello
        If ritorno = 0 Then End


        ' INTEGRAZIONE CON 3D BIM 
        If Gestionale.ge5_dachi = "dol3d" Or (parprote = 2 And ind_arrivoDa3D = 1) Then
            arrivoDa3D(ritorno)
        End If


    End Sub
    Private Sub NA1_00_principale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' tastoShift and tastoCtrl mirror the modifier keys as 0 or 1 on every key down and key
        ' up; Escape also interrupts the current command.
        tastoShift = InteroDaBooleano_(e.Shift)
        tastoCtrl = InteroDaBooleano_(e.Control)
        If e.KeyCode = Keys.Escape Then InterrComando()      '    premuto ESCAPE
    End Sub
    Private Sub NA1_00_principale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        tastoShift = InteroDaBooleano_(e.Shift)
        tastoCtrl = InteroDaBooleano_(e.Control)
    End Sub
    Private Sub NA1_00_principale_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        finMouseWheel(e)
    End Sub

    ''' <summary>
    ''' A new beam profile is stored by name, looked up (its ritorno is ignored), then variables,
    ''' preview, panel checks and drawing are refreshed in that order; the drawing call gets 1 here,
    ''' while most other handlers pass 0.
    ''' </summary>
    Private Sub profiloTrave_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles profiloTrave_c.SelectedIndexChanged
        ' Every handler returns at once while NA1_34_disattivaclick is 1, so values set from code
        ' do not trigger recalculation.
        If NA1_34_disattivaclick = 1 Then Exit Sub

        NA1_32_trv.Nome = profiloTrave_c.Text
        Dim ritorno% = 0
        NA1_50_assegna_profilo_trave(ritorno)

        NA1_10_pnn2_variabili_profili()                                         ' valori delle variabili

        NA1_10_pnn2_disegno_anteprima_profilo(ante_prof_c)
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        NA1_10_dis_esecutivo(1)
    End Sub
    Private Sub profiloArcareccio_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles profiloArcareccio_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub


        NA1_32_arc.Nome = profiloArcareccio_c.Text
        Dim ritorno% = 0
        NA1_50_assegna_profilo_arcareccio(ritorno)

        NA1_10_pnn2_variabili_profili()                                         ' valori delle variabili

        NA1_10_pnn2_disegno_anteprima_profilo(ante_prof_c)
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        NA1_10_dis_esecutivo(1)
    End Sub

    Private Sub findis_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles findis_c.Click
    End Sub
    Private Sub findis_c_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles findis_c.DoubleClick
        finDoubleClick(findis_c, e)
    End Sub
    Private Sub findis_c_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles findis_c.MouseDown
        finMouseDown(findis_c, e)
    End Sub
    Private Sub findis_c_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles findis_c.MouseMove
        finMouseMove(findis_c, e)
    End Sub

    Private Sub findis_c_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles findis_c.MouseUp
        finMouseUp(findis_c, e)
    End Sub

    Private Sub cmb_nerv_num_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_nerv_num_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' The list index is stored as the rib count, so the items must be ordered 0, 1, 2, and so
        ' on; a cleared selection stores -1.
        NA1_31_nerv_num = cmb_nerv_num_c.SelectedIndex
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        NA1_10_dis_esecutivo(0)
    End Sub

    Private Sub cmb_sal_tipover_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_sal_tipover_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' Stored only; nothing is checked or redrawn until a later action.
        NA1_31_sald_tipover = cmb_sal_tipover_c.SelectedIndex
    End Sub

    Private Sub cmb_fla_tstub_cont_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_fla_tstub_cont_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        NA1_31_flan_forze_contatto = cmb_fla_tstub_cont_c.SelectedIndex
    End Sub

    Private Sub cmb_bul_dati_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_bul_dati_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' The bolt type is the list index; joint variables are recomputed before the checks
        ' because the checks use the new bolt data.
        NA1_32_bul_dati.tipo = cmb_bul_dati_c.SelectedIndex
        NA1_10_pnn2_variabili_giunto()
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        NA1_10_dis_esecutivo(0)
    End Sub

    Private Sub CB_tstub_finetrave_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_tstub_finetrave_c.CheckedChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' The check box is stored as 0 or 1, with no recalculation.
        NA1_31_flan_fine_trave = InteroDaBooleano_(CB_tstub_finetrave_c.Checked)
    End Sub

    Private Sub uno_profili_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uno_profili_c.Click
        ' The seven uno_ buttons pass their own control Name, so the routine picks the panel to
        ' keep from that string; renaming a button changes what it receives.
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_fazzoletti_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uno_fazzoletti_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_contr_geometria_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uno_contr_geometria_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_piastra_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uno_piastra_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_nervature_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uno_nervature_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_bulloni_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uno_bulloni_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub
    Private Sub uno_saldature_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uno_saldature_c.Click
        NA1_10_pnn2_visualizza_un_solo_pannello(CType(sender, Button).Name)
    End Sub

    Private Sub CB_for_auto_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_for_auto_c.CheckedChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        NA1_31_bul_forauto = InteroDaBooleano_(CB_for_auto_c.Checked)
        ' Here the checks run before the joint variables (hole diameter) are recomputed, the
        ' reverse of the bolt type handler.
        NA1_50_pnn2_controlli_geomet_solo_per_pannello()
        NA1_10_pnn2_variabili_giunto()                            ' calcolo del diametro del foro
        NA1_10_dis_esecutivo(0)
    End Sub


    ''--------------------------------------------------------------------------------------------------------------
    ''	Impostazione toolTipText dei controlli input - output
    ''--------------------------------------------------------------------------------------------------------------
    Public Sub NA1_10_gen_imposta_canarini()



        ToolTip1.SetToolTip(faz_spe_c, "Spessore fazzoletti di collegamento trave-arcareccio")
        ToolTip1.SetToolTip(faz_rientr_c, "Rientro dei fazzoletti rispetto al filo esterno dell'arcareccio")
        ToolTip1.SetToolTip(faz_lung_c, "Lunghezza fazzoletti di collegamento trave-arcareccio")
        ToolTip1.SetToolTip(faz_alt_c, "Altezza maggiore fazzoletti di collegamento trave-arcareccio")
        ToolTip1.SetToolTip(faz_incl_c, "Inclinazione fazzoletti di collegamento trave-arcareccio")

        ToolTip1.SetToolTip(pia_spe_c, "Spessore piastra")
        ToolTip1.SetToolTip(pia_larg_c, "Lunghezza base piastra")
        ToolTip1.SetToolTip(pia_alt_c, "Altezza piastra")

        ToolTip1.SetToolTip(nerv_spe_c, "Spessore della nervatura di irrigidimento")
        ToolTip1.SetToolTip(cmb_nerv_num_c, "Numero delle nervature di irrigidimento")

        ToolTip1.SetToolTip(bul_foro_c, "Diametro dei fori sulla piastra")
        ToolTip1.SetToolTip(CB_for_auto_c, "Diametro automatico in funzione del diametro del bullone")

        ToolTip1.SetToolTip(cmb_bul_dati_c, "Tipo bulloni")
        ToolTip1.SetToolTip(bul_diam_c, "Diametro dei bulloni [mm]")
        ToolTip1.SetToolTip(bul_ares_c, "Area resistente [cm2]")
        ToolTip1.SetToolTip(bul_esse_c, "Diametro cerchio inscritto al dado [mm]")
        ToolTip1.SetToolTip(bul_nome_c, "Sigla")
        ToolTip1.SetToolTip(bul_e1_c, "Distanza centro foro - bordo piastra")
        ToolTip1.SetToolTip(bul_e2_c, "Distanza centro foro - bordo piastra")

        ToolTip1.SetToolTip(sald_a1_c, "Lato cordoni fazzoletto")
        ToolTip1.SetToolTip(sald_a2_c, "Lato cordoni nervatura")
        ToolTip1.SetToolTip(sald_s_c, "Smusso della nervatura")
        ToolTip1.SetToolTip(cmb_sal_tipover_c, "Tipo di verifica per cordone di saldatura [4.2.8.2.4]")

        ToolTip1.SetToolTip(cmb_fla_tstub_cont_c, "T-Stub: sviluppo di forze di contatto [EC3-1-8 6.2.4]")
        ToolTip1.SetToolTip(CB_tstub_finetrave_c, "T-Stub: considera nodo di fine trave per il calcolo di e1 [EC3-1-8 prospetto 6.4]")

        ToolTip1.SetToolTip(Bt_crea_rel, "Crea relazione")


        ToolTip1.SetToolTip(uno_profili_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_bulloni_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_fazzoletti_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_contr_geometria_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_nervature_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_piastra_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")
        ToolTip1.SetToolTip(uno_saldature_c, "Chiudi tutti i pannelli tranne quello indicato dalla freccia")

        ToolTip1.SetToolTip(CK_relazione_commentata_c, "Inserisci i commenti e le immagini nella relazione di calcolo")
        ToolTip1.SetToolTip(CK_relazione_estesa_c, "Inserisci tutti i risultati numerici ottenuti nella relazione di calcolo")

    End Sub
    ''--------------------------------------------------------------------------------
    ''	Azzeramento completo delle variabili
    ''--------------------------------------------------------------------------------
    Public Sub NA1_10_reset_database(ByRef ritorno%)
        ' scala multiplies every default length, so with 1 the numbers below are used as written,
        ' for example a plate base of 200.
        Dim scala# = 1

        ' A new node is named "NA_nuovo." plus the node extension.
        NA1_31_nomenodo = "NA_nuovo." & LCase(Gestionale.ge2_INIFILE)
        '........................assegna le dimensioni e le caratteristiche geometriche di tutti i profili
        NA1_32_trv.Nome = "IPE360"
        ' Profiles are assigned before the dimensions; if either lookup fails, the rest of the
        ' defaults keep their earlier values.
        NA1_50_assegna_profilo_trave(ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_32_arc.Nome = "IPE240"
        NA1_50_assegna_profilo_arcareccio(ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_31_faz_spe = 10 * scala
        NA1_31_faz_rientr = 0 * scala
        NA1_31_faz_lung = 100 * scala
        NA1_31_faz_alt = 57.2 * scala
        NA1_31_faz_incl = 11


        NA1_31_pia_spe = 10 * scala
        NA1_31_pia_larg = 200 * scala
        NA1_31_pia_alt = 150 * scala

        NA1_31_nerv_spe = 10 * scala
        NA1_31_nerv_num = 1

        NA1_31_bul_forauto = 1
        ' With automatic holes on, the hole diameter comes from NA1_50_bul_foro_(1).
        NA1_31_bul_foro = NA1_50_bul_foro_(1) * scala
        NA1_32_bul_dati.tipo = 2
        NA1_31_bul_e1 = 20 * scala
        NA1_31_bul_e2 = 20 * scala

        ' Weld sides start at 0.7 times the thicknesses they join: a 10 gusset and a 10 rib each
        ' give 7.
        NA1_31_sald_lato1 = 0.7 * NA1_31_faz_spe * scala
        NA1_31_sald_lato2 = 0.7 * NA1_31_nerv_spe * scala
        NA1_31_sald_s = 18 * scala
        ' Check options and report settings take their defaults from pr1.VuteI at indices 6 to 11
        ' and 13.
        NA1_31_sald_tipover = pr1.VuteI(6)

        NA1_31_sol_deltaX_tipo = pr1.VuteI(13)
        NA1_31_sol_deltaX_ass_valore = 0
        NA1_31_flan_forze_contatto = pr1.VuteI(7)
        NA1_31_flan_fine_trave = pr1.VuteI(8)

        CK_relazione_commentata_c.Checked = BooleanoDaIntero_(pr1.VuteI(9))
        CK_relazione_estesa_c.Checked = BooleanoDaIntero_(pr1.VuteI(10))
        NA1_34_rel_rtf = pr1.VuteI(11)

        NA1_32_sol(0).Numero = 0

        '........................................................... carica il file dei materiali
        MA4_leggi_materiali_base(0)
        NA1_50_infomat()                       ' aggiorna la label con le info dei materiali

    End Sub
    ''--------------------------------------------------------------------------------------------------------------
    ''	leggi il file contenente tutti i  nomi dei profili
    ''--------------------------------------------------------------------------------------------------------------
    Public Sub NA1_10_gen_letturaNomiProfili(ByRef ritorno%)

        ' Reads the names and count of the "SEZIONI_a_I" profiles from prof_pro in the custom
        ' folder; on failure the program ends, since no profile could be assigned.
        legProf_cond.leggiNomiProfili(Gestionale.ge2_dir.dirCus & "\prof_pro", NA1_31_profili_numero, NA1_31_profili_nome, "SEZIONI_a_I", 0, ritorno)
        If ritorno = 0 Then
            MsgBox("Errore in lettura del file " & Gestionale.ge2_dir.dirCus, MsgBoxStyle.Critical, "ERRORE")
            End
        End If


    End Sub

    ''' <summary>
    ''' Reads the 3D model files from the work folder in a fixed order (structure, sections,
    ''' orientations, element and node descriptions, load cases), stopping at the first one that
    ''' clears ritorno.
    ''' </summary>
    Public Sub NA1_10_lettura_dati_3d(ByRef ritorno%)
        Dim tipoPerEtb% ' per il BIM
        ' tipoPerEtb is 1 only when the program was started by "dol3d", and it is passed to the
        ' structure reader.
        If Gestionale.ge5_dachi = "dol3d" Then
            tipoPerEtb = 1
        Else
            tipoPerEtb = 0
        End If
        NA1_32_str3d.legstr(Gestionale.ge2_dir.dirlav, "struttur.str", ritorno, tipoPerEtb, 0)
        If ritorno = 0 Then Exit Sub
        NA1_32_sez3d.legsez(Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_32_orien.legori(Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_32_desast3d.legdesast(Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub
        NA1_32_desnod3d.legdesnod(Gestionale.ge2_dir.dirlav, ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_32_casi3d.legcas(Gestionale.ge2_dir.dirlav, "(NOMESSAGGI)", ritorno)
        If ritorno = 0 Then Exit Sub

    End Sub
End Class
