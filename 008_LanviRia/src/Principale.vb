' Mirrors the job settings held in g_dbms into this form's controls, writes each user edit back
' into g_dbms, and after every change rebuilds a read-only summary in c_txt through testo_tl. The
' flag m_DisattivaEvento keeps programmatic control updates from re-entering the change handlers:
' it starts True, so the constructor can fill the controls without writes back, and every handler
' raises it while it refreshes. Running a job first validates the model, then resets a log.txt
' file and runs a modal dialog with the calculation routine for the selected job type. Afterwards
' the form reloads g_dbms and, if the matching flags are set, exits the application or shuts the
' PC down. Switching language reruns the same setup chain as the constructor.
Option Compare Text

Imports MideVan

Public Class Principale
    '---------------------------------------------------------------------------------------------------
    '   < Variabili private >
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Last window state seen; OnResize updates it only when the state actually changes.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    '   < inizializza wingui >
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Order matters: font first, then values, then language texts, then the summary, all while
        ' the flag is still True.
        CtrImposta()
        CtrAggiorna()
        CtrAggiornaLingua()
        CtrDisegnaTesto()
        m_DisattivaEvento = False
        ' Font scaling runs only when this global boolean parameter is set, passing 96 to
        ' WGui.ScalaFontDpi, and only after the controls are filled.
        If g_dp.ParGlo(0).ParBoolean(2) Then WGui.ScalaFontDpi(Me, 96)
    End Sub

    ''' <summary>
    ''' The monospace font keeps the summary text's columns aligned; this is called again on each
    ''' language switch, so a new Font is created each time.
    ''' </summary>
    Private Sub CtrImposta()
        'imposta tipo fonte monospace nella casella di testo
        c_txt.Font = New Font(FontFamily.GenericMonospace.Name, 8)
    End Sub
    ''' <summary>
    ''' Copies every stored setting into its control. Callers must hold m_DisattivaEvento True,
    ''' otherwise each TextChanged or CheckedChanged raised here would write back into g_dbms and
    ''' redraw the summary mid-fill.
    ''' </summary>
    Private Sub CtrAggiorna()
        '   intesta programma
        Me.Text = g_dp.IntestazioneProgramma()
        Dim atv As Boolean = g_dp.DemoAttiva

        '   lavoro
        c_status_fl_cha.Checked = g_dbms.gr2_flcha
        c_status_fl_sco.Checked = g_dbms.gr2_flsco

        '   tipo lavoro
        Select Case g_dbms.tl2_tlsel
            Case TipoLavoro.CalcoloSingolo
                c_tab1.SelectedIndex = 0
            Case TipoLavoro.UnaZonaPerVolta
                c_tab1.SelectedIndex = 1
        End Select

        '   file origine
        c_tl2_01_nfori.Text = g_dbms.tl2_01_nfori
        c_tl2_02_nfori.Text = g_dbms.tl2_02_nfori

        '   cartella uscita
        c_tl2_02_outfol.Text = g_dbms.tl2_02_outfol

        '   calcolo
        c_tl2_02_sacom.Checked = g_dbms.tl2_02_sacom
        c_tl2_02_sazdi.Checked = g_dbms.tl2_02_sazdi
        ' A stored 0 selects the "all zones" option and any other value selects the second one;
        ' the handlers only ever store 0 or 1.
        If g_dbms.tl2_02_sazdo = 0 Then c_tl2_02_sazdo_0.Checked = True Else c_tl2_02_sazdo_1.Checked = True
        'abilita disabilita le altre combo
        c_tl2_02_sazdo_0.Enabled = c_tl2_02_sazdi.Checked
        c_tl2_02_sazdo_1.Enabled = c_tl2_02_sazdi.Checked

        '   shape file e report
        c_tl2_02_saric.Checked = g_dbms.tl2_02_saric
        c_tl2_02_sariz.Checked = g_dbms.tl2_02_sariz
        c_tl2_02_sfsav.Checked = g_dbms.tl2_02_sfsav
        c_tl2_02_sfsnf.Text = g_dbms.tl2_02_sfsnf
        c_tl2_02_resav.Checked = g_dbms.tl2_02_resav
        c_tl2_02_resnf.Text = g_dbms.tl2_02_resnf
        c_tl2_02_imsav.Checked = g_dbms.tl2_02_imsav
        c_tl2_02_imsnf.Text = g_dbms.tl2_02_imsnf
        ' NumericUpDown.Value throws when the value lies outside Minimum..Maximum, and the empty
        ' Catch then leaves the control's previous value in place.
        Try
            c_tl2_02_imnpx.Value = CDec(g_dbms.tl2_02_imnpx)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Any language code other than "en" (compared ignoring case), including an empty one, falls
    ''' back to the Italian texts. The status button copies its image and text from the matching
    ''' language item.
    ''' </summary>
    Private Sub CtrAggiornaLingua()
        '   stato della form
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_status_lin.Image = c_status_lin_en.Image
            c_status_lin.Text = c_status_lin_en.Text
        Else
            c_status_lin.Image = c_status_lin_it.Image
            c_status_lin.Text = c_status_lin_it.Text
        End If
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            CtrAggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' Italian captions. Every control set here must also be set in CtrAggiornaLinguaEn, or it
    ''' keeps the other language's text after a switch; "&amp;" marks the menu access key.
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        c_lab_jt1.Text = "Tipo Lavoro 1: calcolo e salvataggio dei risultati di un singolo file"
        c_lab_jt2.Text = "Tipo Lavoro 2: calcolo e salvataggio dei risultati di una zona di distacco alla volta"

        c_tl2_01_nfori_txt.Text = "Nome del file di origine:"
        c_tip.SetToolTip(c_tl2_01_nfori_sce, "Scegli file")
        c_tl2_02_nfori_txt.Text = "Nome del file di origine:"
        c_tip.SetToolTip(c_tl2_02_nfori_sce, "Scegli file")
        c_tl2_02_outfol_txt.Text = "Nome cartella uscite:"
        c_tip.SetToolTip(c_tl2_02_outfol_sce, "Scegli cartella")

        c_tl2_02_sacom.Text = "Esegui le operazioni sottostanti per il modello complessivo."
        c_tl2_02_sazdi.Text = "Esegui le operazioni sottostanti singolarmente per ciascuna zona di distacco."
        c_tl2_02_sazdo_0.Text = "Tutte le zone"
        c_tl2_02_sazdo_1.Text = "Solo quelle attive"

        c_tl2_02_saric.Text = "Salva il file dei dati ed il file dei risultati (modello complessivo)."
        c_tl2_02_sariz.Text = "Salva il file dei dati ed il file dei risultati (ciascuna zona di distacco)."

        c_tl2_02_sfsav.Text = "Salva shapefile con radice:"
        c_tl2_02_resav.Text = "Salva relazione con nome:"
        c_tl2_02_imsav.Text = "Salva immagini con radice, e n° max pixel:"


        m_file.Text = "&File"
        m_file_apri.Text = "&Apri"
        m_file_salva.Text = "&Salva"
        m_file_esci.Text = "&Esci"

        c_status_fl_cha.Text = "Chiudi a fine lavoro"
        c_status_fl_sco.Text = "Spegni PC a fine lavoro"

        c_calc_sf.Text = "Scegli file origine ..."
        c_calc_of.Text = "Scegli cartella uscite ..."
        m_calc.Text = "&Calcolo"
        m_calc_calcola.Text = "&Avvia analisi"

        c_tool_apri.Text = "&Apri"
        c_tool_salva.Text = "&Salva"
        c_tool_stampa.Text = "&Stampa"
        c_tool_taglia.Text = "&Taglia"
        c_tool_copia.Text = "&Copia"
        c_tool_incolla.Text = "&Incolla"
        c_tool_calcola.Text = "Esegui &calcolo"
        c_tool_info.Text = "&?"

        c_status_lin_it.Text = "IT"
        c_status_lin_en.Text = "EN"
    End Sub
    ''' <summary>
    ''' English captions for the same controls as CtrAggiornaLinguaIt, so switching either way
    ''' overwrites every translated text.
    ''' </summary>
    Private Sub CtrAggiornaLinguaEn()
        c_lab_jt1.Text = "Job Type 1: calculate and save the results of a single file"
        c_lab_jt2.Text = "Job Type 2: calculate and save the results of one detachment niche at a time"

        c_tl2_01_nfori_txt.Text = "Name of the source file:"
        c_tip.SetToolTip(c_tl2_01_nfori_sce, "Choose file")
        c_tl2_02_nfori_txt.Text = "Name of the source file:"
        c_tip.SetToolTip(c_tl2_02_nfori_sce, "Choose file")
        c_tl2_02_outfol_txt.Text = "Name of the output folder:"
        c_tip.SetToolTip(c_tl2_02_outfol_sce, "Choose folder")

        c_tl2_02_sacom.Text = "Perform the operations below for the overall model"
        c_tl2_02_sazdi.Text = "Perform the operations below individually for each detachment niche."
        c_tl2_02_sazdo_0.Text = "Every niche"
        c_tl2_02_sazdo_1.Text = "Actives niches only"

        c_tl2_02_saric.Text = "Save the data file and the results file (overall model)."
        c_tl2_02_sariz.Text = "Save the data file and the results file (single detachment niche)."

        c_tl2_02_sfsav.Text = "Save shapefile with root file name:"
        c_tl2_02_resav.Text = "Save report with file name:"
        c_tl2_02_imsav.Text = "Save images with root file name, and max pixel count:"

        m_file.Text = "&File"
        m_file_apri.Text = "&Open"
        m_file_salva.Text = "&Save"
        m_file_esci.Text = "&Quit"

        c_status_fl_cha.Text = "Close application when finished"
        c_status_fl_sco.Text = "Turn off PC when finished"

        c_calc_sf.Text = "Select source file ..."
        c_calc_of.Text = "Select output folder ..."
        m_calc.Text = "&Analysis"
        m_calc_calcola.Text = "&Start analysis"

        c_tool_apri.Text = "&Open"
        c_tool_salva.Text = "&Save"
        c_tool_stampa.Text = "&Print"
        c_tool_taglia.Text = "&Cut"
        c_tool_copia.Text = "&Copy"
        c_tool_incolla.Text = "&Paste"
        c_tool_calcola.Text = "Run &analysis"
        c_tool_info.Text = "&?"

        c_status_lin_it.Text = "IT"
        c_status_lin_en.Text = "EN"
    End Sub
    ''' <summary>
    ''' Compila il testo riassuntivo
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub CtrDisegnaTesto()
        '   aggiorna il testo col log     
        Dim sb As New System.Text.StringBuilder
        ' The summary is rebuilt from scratch on each call from g_dbms and g_db, then replaces the
        ' whole textbox content.
        testo_tl(sb, g_dbms, g_db)
        c_txt.Text = sb.ToString
    End Sub
    '------------------------------------------------------------------------------------------
    '   Menu Progetto
    '------------------------------------------------------------------------------------------
    '   < Progetto. Esci >
    Private Function ProgEsciFile() As Boolean
        ' With events disabled it returns False, so OnClosing lets the form close without going
        ' through g_dp.ProgEsciFile.
        If m_DisattivaEvento Then Return False
        ' The data is marked as modified before delegating, so g_dp.ProgEsciFile always receives a
        ' modified state; its Boolean result becomes e.Cancel in OnClosing.
        g_dp.DatiModificati = True
        Return g_dp.ProgEsciFile(c_salvafile, Nothing, False, True)
    End Function
    ''' <summary>
    ''' Crea e inizializza il dialog per l'elaborazione
    ''' Crea il thread per l'elaborazione
    ''' Avvia l'elaborazione
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ProgEseguiCalcolo()
        'verifica preliminare di congruenza e validita dei dati forniti
        Dim strErr As String = String.Empty
        ' Both job types run the same model check; an unknown job type leaves before the log is
        ' touched.
        Select Case g_dbms.tl2_tlsel
            Case TipoLavoro.CalcoloSingolo
                strErr = CalcoliGlob.controllo_modello_(g_db, g_dp.CodiceLingua)
            Case TipoLavoro.UnaZonaPerVolta
                strErr = CalcoliGlob.controllo_modello_(g_db, g_dp.CodiceLingua)
            Case Else
                Exit Sub
        End Select
        ' A non-empty message from the check aborts the run with nothing written and no dialog
        ' shown.
        If Not String.IsNullOrEmpty(strErr) Then
            MessageBox.Show(strErr, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'cancella il log
        Dim nLogTxt As String = String.Empty
        ' The log goes next to the source file for a single calculation and into the output folder
        ' for the per-zone job; for example, source "dati\a.gms" gives "dati\log.txt".
        Select Case g_dbms.tl2_tlsel
            Case TipoLavoro.CalcoloSingolo
                nLogTxt = IO.Path.Combine(IO.Path.GetDirectoryName(g_dbms.tl2_01_nfori), "log.txt")
            Case TipoLavoro.UnaZonaPerVolta
                nLogTxt = IO.Path.Combine(g_dbms.tl2_02_outfol, "log.txt")
        End Select
        ' The previous log is deleted, then a header line is appended. Any I/O failure here is
        ' swallowed, so the calculation still starts.
        Try
            If IO.File.Exists(nLogTxt) Then IO.File.Delete(nLogTxt)
            With DateTime.Now
                ' The header line is the long date, a dash, the long time and a newline.
                Dim str As String = String.Format("{0}-{1}{2}", .ToLongDateString(), .ToLongTimeString(), System.Environment.NewLine)
                System.IO.File.AppendAllText(nLogTxt, str)
            End With
        Catch ex As Exception
        End Try

        '   dialog per l'avvio del calcolo
        Try
            ' The dialog runs the routine assigned below and receives the same log path; its
            ' closing option is set to NessunComando.
            Dim dlg As New FrmMsgEsecuzioneBgt
            dlg.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.NessunComando

            ' The routine follows the stored job type, not the button that was pressed; an unknown
            ' type exits without showing the dialog.
            Select Case g_dbms.tl2_tlsel
                Case TipoLavoro.CalcoloSingolo
                    dlg.MsgFunzioneAvvio = AddressOf Calcoli.esegui_calcolo_tl1
                Case TipoLavoro.UnaZonaPerVolta
                    dlg.MsgFunzioneAvvio = AddressOf Calcoli.esegui_calcolo_tl2
                Case Else
                    Exit Sub
            End Select

            dlg.MsgMostraMessaggi = True
            dlg.MsgFileLogTxt = nLogTxt
            dlg.TopMost = True
            dlg.BringToFront()
            ' ShowDialog is modal with this form as owner, so the refresh below runs only after
            ' the dialog has closed.
            dlg.ShowDialog(Me)
        Catch ex As Exception
            ' Any failure building or showing the dialog is reported and skips the refresh as well
            ' as the exit and shutdown steps.
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Controls and summary are reloaded under the flag, since the run may have changed g_dbms
        ' and the reload must not write back.
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaTesto()
        m_DisattivaEvento = False

        'chiusura o spegni
        If g_dbms.gr2_flsco OrElse g_dbms.gr2_flcha Then
            ' Application.Exit returns to its caller, so the shutdown request below is still
            ' issued when gr2_flsco is set.
            Application.Exit()
        End If
        If g_dbms.gr2_flsco Then
            ' Runs the Windows shutdown command with a 10-second delay, without a console window.
            Dim psi As New ProcessStartInfo("shutdown", "/s /t 10")
            psi.CreateNoWindow = True
            psi.UseShellExecute = False
            Process.Start(psi)
        End If
    End Sub
    '------------------------------------------------------------------------------------------
    '   Gestione eventi form
    '------------------------------------------------------------------------------------------
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' The stored state is updated only on an actual change of window state, not on every
        ' resize.
        If Me.WindowState <> m_wsold Then
            m_wsold = Me.WindowState
        End If
    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' The base call raises the Closing event first; the assignment below then overrides
        ' whatever Cancel value the event's handlers set.
        MyBase.OnClosing(e)
        'gestione del salvataggio file
        e.Cancel = ProgEsciFile()
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Keys are ignored while a refresh is in progress; Ctrl+Space matches only when Control is
        ' the sole modifier, because Modifiers is compared for equality.
        If m_DisattivaEvento Then Exit Sub
        If e.KeyCode = Keys.Escape Then
            '   operazione cancellata
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            '	stato e colore
        End If
    End Sub
    '------------------------------------------------------------------------------------------
    '   Gestione eventi controls
    '------------------------------------------------------------------------------------------
    Private Sub c_tab1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1.SelectedIndexChanged
        ' Tab changes made by CtrAggiorna are ignored here; tab indexes other than 0 and 1 leave
        ' the job type unchanged but still redraw the summary.
        If m_DisattivaEvento Then Return
        '   ottiene tipo lavoro
        Select Case c_tab1.SelectedIndex
            Case 0
                g_dbms.tl2_tlsel = TipoLavoro.CalcoloSingolo
            Case 1
                g_dbms.tl2_tlsel = TipoLavoro.UnaZonaPerVolta
        End Select
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_01_nfori_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_01_nfori.TextChanged
        If m_DisattivaEvento Then Return
        ' Every keystroke stores the whole text and redraws the summary.
        g_dbms.tl2_01_nfori = c_tl2_01_nfori.Text
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_bt_jt1_exe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_jt1_exe.Click
        If m_DisattivaEvento Then Return
        ProgEseguiCalcolo()
    End Sub
    Private Sub c_tl2_01_nfori_sce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_01_nfori_sce.Click
        '   legge in input   
        Dim fnom As String = String.Empty
        Dim fdir As String = String.Empty
        ' ImpostaApriFile is given the "gms" extension and fills the name and folder; a False
        ' result leaves g_dbms untouched.
        If Not ImpostaApriFile(c_aprifile, "gms", fnom, fdir) Then Return
        '   aggiorna dati e disegna
        g_dbms.tl2_01_nfori = fdir & IO.Path.DirectorySeparatorChar & fnom
        '   disegna testo
        m_DisattivaEvento = True
        ' CtrAggiorna pushes the new path into the textbox while the flag is raised, so its
        ' TextChanged handler does not store it a second time.
        CtrAggiorna()
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_nfori_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_nfori.TextChanged
        If m_DisattivaEvento Then Return
        ' Job 2 source path, stored on every keystroke like the job 1 path.
        g_dbms.tl2_02_nfori = c_tl2_02_nfori.Text
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_nfori_sce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_nfori_sce.Click
        '   legge in input   
        Dim fnom As String = String.Empty
        Dim fdir As String = String.Empty
        ' Same flow as the job 1 chooser, but the joined folder, separator and name are stored in
        ' tl2_02_nfori.
        If Not ImpostaApriFile(c_aprifile, "gms", fnom, fdir) Then Return
        '   aggiorna dati e disegna
        g_dbms.tl2_02_nfori = fdir & IO.Path.DirectorySeparatorChar & fnom
        '   disegna testo
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_outfol_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_outfol.TextChanged
        If m_DisattivaEvento Then Return
        ' The output folder typed by hand is stored on every keystroke; it also decides where
        ' ProgEseguiCalcolo puts log.txt for the per-zone job.
        g_dbms.tl2_02_outfol = c_tl2_02_outfol.Text
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_outfol_sce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_outfol_sce.Click
        '   legge in input   
        Dim fdir As String = String.Empty
        ' A False result from the folder dialog leaves the stored output folder unchanged.
        If Not ImpostaScegliCartella(c_sceglicartella, fdir) Then Return
        '   aggiorna dati e disegna
        g_dbms.tl2_02_outfol = fdir
        '   disegna testo
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sacom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sacom.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_sacom = c_tl2_02_sacom.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sazdi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sazdi.CheckedChanged
        If m_DisattivaEvento Then Return
        ' The enabled state of both zone options is changed inside the guarded block, so no radio
        ' handler runs while they toggle.
        g_dbms.tl2_02_sazdi = c_tl2_02_sazdi.Checked
        'abilita disabilita le altre combo
        m_DisattivaEvento = True
        c_tl2_02_sazdo_0.Enabled = c_tl2_02_sazdi.Checked
        c_tl2_02_sazdo_1.Enabled = c_tl2_02_sazdi.Checked
        'disegna testo
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sazdo_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sazdo_0.CheckedChanged
        If m_DisattivaEvento Then Return
        ' Both radio handlers derive the value from sazdo_0 alone: checked gives 0, otherwise 1.
        ' Since one click raises CheckedChanged on both buttons, both store the same result.
        If c_tl2_02_sazdo_0.Checked Then g_dbms.tl2_02_sazdo = 0 Else g_dbms.tl2_02_sazdo = 1
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sazdo_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sazdo_1.CheckedChanged
        If m_DisattivaEvento Then Return
        ' Same rule as the sazdo_0 handler, so the order in which the two events fire does not
        ' matter.
        If c_tl2_02_sazdo_0.Checked Then g_dbms.tl2_02_sazdo = 0 Else g_dbms.tl2_02_sazdo = 1
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_saric_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_saric.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_saric = c_tl2_02_saric.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sariz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sariz.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_sariz = c_tl2_02_sariz.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sfsav_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sfsav.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_sfsav = c_tl2_02_sfsav.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_sfsnf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_sfsnf.TextChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_sfsnf = c_tl2_02_sfsnf.Text
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_resav_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_resav.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_resav = c_tl2_02_resav.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_resnf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_resnf.TextChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_resnf = c_tl2_02_resnf.Text
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_imsav_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_imsav.CheckedChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_imsav = c_tl2_02_imsav.Checked
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_imsnf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_imsnf.TextChanged
        If m_DisattivaEvento Then Return
        g_dbms.tl2_02_imsnf = c_tl2_02_imsnf.Text
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_tl2_02_imnpx_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tl2_02_imnpx.ValueChanged
        If m_DisattivaEvento Then Return
        ' Convert.ToInt32 rounds a Decimal to the nearest integer, with halves going to the even
        ' number, for example 2.5 becomes 2.
        g_dbms.tl2_02_imnpx = Convert.ToInt32(c_tl2_02_imnpx.Value)
        'disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_bt_jt2_exe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_jt2_exe.Click
        If m_DisattivaEvento Then Return
        ' Job 2 button: the run still follows tl2_tlsel, set by the selected tab, rather than this
        ' button.
        ProgEseguiCalcolo()
    End Sub
    Private Sub m_file_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_file_apri.Click
    End Sub
    Private Sub m_file_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_file_salva.Click
    End Sub
    Private Sub m_file_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_file_esci.Click
        ' Close goes through OnClosing, so the same save-on-exit path applies as for the window's
        ' close box.
        Me.Close()
    End Sub
    Private Sub c_calc_sf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_calc_sf.Click
    End Sub
    Private Sub c_calc_of_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_calc_of.Click
    End Sub
    Private Sub m_calc_calcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_calc_calcola.Click
        ' The menu and toolbar entries call ProgEseguiCalcolo without checking m_DisattivaEvento,
        ' unlike the two job buttons.
        ProgEseguiCalcolo()
    End Sub
    Private Sub c_tool_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_apri.Click
    End Sub
    Private Sub c_tool_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_salva.Click
    End Sub
    Private Sub c_tool_calcola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_calcola.Click
        ProgEseguiCalcolo()
    End Sub
    Private Sub c_tool_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_info.Click
        g_dp.ApriManualePDF()
    End Sub
    Private Sub c_status_lin_it_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_lin_it.Click
        If m_DisattivaEvento Then Exit Sub
        ' The switch happens only when the language actually changes. Global and local parameters
        ' are regenerated before the form reruns the constructor's setup chain under the flag.
        If String.Compare(g_dp.CodiceLingua, "it", True) <> 0 Then
            g_dp.CodiceLingua = "it"
            g_dp.RigeneraParametriGLobali(True, Nothing)
            g_dp.RigeneraParametriLocali(True, Nothing)
            '   aggiorna finestra
            m_DisattivaEvento = True
            CtrImposta()
            CtrAggiorna()
            CtrAggiornaLingua()
            CtrDisegnaTesto()
            m_DisattivaEvento = False
        End If
    End Sub
    Private Sub c_status_lin_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_lin_en.Click
        If m_DisattivaEvento Then Exit Sub
        ' English counterpart of the Italian switch, same order of steps.
        If String.Compare(g_dp.CodiceLingua, "en", True) <> 0 Then
            g_dp.CodiceLingua = "en"
            g_dp.RigeneraParametriGLobali(True, Nothing)
            g_dp.RigeneraParametriLocali(True, Nothing)
            '   aggiorna finestra
            m_DisattivaEvento = True
            CtrImposta()
            CtrAggiorna()
            CtrAggiornaLingua()
            CtrDisegnaTesto()
            m_DisattivaEvento = False
        End If
    End Sub

#Region "Status e controlli ausiliari"
    '------------------------------------------------------------------------------------------
    '   Status e controlli ausiliari
    '------------------------------------------------------------------------------------------
    Private Sub c_status_fl_cha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_fl_cha.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        ' Read by ProgEseguiCalcolo after a run: when set, the application exits.
        g_dbms.gr2_flcha = c_status_fl_cha.Checked
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_status_fl_sco_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_status_fl_sco.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        ' Read by ProgEseguiCalcolo after a run: when set, the application exits and a delayed
        ' shutdown is started.
        g_dbms.gr2_flsco = c_status_fl_sco.Checked
        '   disegna testo
        m_DisattivaEvento = True
        CtrDisegnaTesto()
        m_DisattivaEvento = False
    End Sub
#End Region
End Class
