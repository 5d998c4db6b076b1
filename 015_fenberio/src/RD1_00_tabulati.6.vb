' Handles the "tabulati di calcolo" report for this form: checkboxes choose the sections, and tree
' views list one node per result file under each section. Saving first copies the tree choices
' into the shared selection arrays of RD1_02_Module1. It then has RD1_10_Scrivi_rel_tabulati write
' a temporary RTF file, shows that file in Rt_tabulati, copies it to the chosen path and stores
' the panel settings. Loading the settings reads them back under the same keys and holds
' RD1_34_disattivaclick at 1 meanwhile, and while that flag is 1 the save routine returns at once.
' Other routines fill the tree, write the index headings for the selected and available sections,
' and pass each selected file to RD1_10_blocco_nucleo.
Imports fenberio.VarBan

Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

#Region "Salvataggio generazione relazione"

    ''' <summary>
    ''' Generates the report and saves it to destinazione. ritorno is only written by
    ''' RD1_10_Scrivi_rel_tabulati or by the error handler. When the user answers No, when the flag
    ''' blocks the call, or when the lock test fails, the caller's value is left as it was.
    ''' </summary>
    Public Sub RD1_10_SalvataggioRelTab(ByVal destinazione As String, ByRef ritorno As Integer)
        ' An existing file needs a lock test and a confirmation first. A new path goes straight to
        ' generation in the Else branch.
        If System.IO.File.Exists(destinazione) Then
            Dim verificato As Boolean = False
            Try
                Dim fs As System.IO.FileStream
                ' The existing file is opened with FileShare.None only to test that no other
                ' program holds it; if it is held, Open throws and the catch shows the "close the
                ' file" message. The catch also covers every later step, where a failure in
                ' generation, loading or copying shows its own error and sets ritorno to 0.
                fs = System.IO.File.Open(destinazione, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                fs.Close()
                fs.Dispose()
                fs = Nothing
                verificato = True
                Dim esito As Integer = MsgBox("Relazione già esistente. Sovrascrivere?", MsgBoxStyle.YesNo, "Salva Relazione Tabulati di calcolo")
                ' Any other answer leaves the file untouched and
                ' generates nothing.
                If esito = vbYes Then
                    ' RD1_10_fileINI_caricaPanel_tab sets this flag to 1 while it restores the
                    ' checkboxes, so a save requested during loading is ignored.
                    If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
                    Pb_generazione_tab.Show()
                    Lb_generazione_tab.Show()
                    ' Lets the form paint the progress bar and label before the long, blocking
                    ' generation starts.
                    Application.DoEvents()
                    ' Must come before writing, because the writer works from the RD1_34_Tab_Sel*
                    ' arrays that this call refreshes from the tree check marks.
                    RD1_10_LeggiSelezioni()
                    ' Writes the report to the temporary file RL5_nomefile_tmp_(1). A ritorno of 0
                    ' means it failed, so the preview and the destination are both left untouched.
                    RD1_10_Scrivi_rel_tabulati(ritorno)
                    If ritorno = 0 Then
                        Pb_generazione_tab.Hide()
                        Lb_generazione_tab.Hide()
                        Exit Sub
                    End If
                    ' The preview is loaded from the same temporary file that is copied next, so
                    ' the screen and the saved file show the same text.
                    Rt_tabulati.LoadFile(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                    Pb_generazione_tab.Hide()
                    Lb_generazione_tab.Hide()
                    ' FileCopy overwrites destinazione. The lock test above has already checked
                    ' that no other program holds it.
                    FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                    ' The checkbox choices are stored only after a successful copy, so a failed
                    ' run does not change the saved panel state.
                    RD1_10_fileINI_salvaPanel_tab()
                End If
            Catch ex As Exception
                ' verificato becomes True only after the lock test passes. It tells an open-file
                ' failure apart from a failure during generation.
                If verificato Then
                    Pb_generazione_tab.Hide()
                    Lb_generazione_tab.Hide()
                    ritorno = 0
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Salva Relazione Tabulati di calcolo")
                Else
                    MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Tabulati di calcolo")
                End If
            End Try
        Else
            ' This branch has no Try, so an exception from generation, loading or copying is not
            ' caught here and reaches the caller. The steps are otherwise the same as in the
            ' overwrite branch.
            If RD1_02_Module1.RD1_34_disattivaclick = 1 Then Exit Sub
            Pb_generazione_tab.Show()
            Lb_generazione_tab.Show()
            Application.DoEvents()
            RD1_10_LeggiSelezioni()
            RD1_10_Scrivi_rel_tabulati(ritorno)
            If ritorno = 0 Then
                Pb_generazione_tab.Hide()
                Lb_generazione_tab.Hide()

                Exit Sub
            Else
                Rt_tabulati.LoadFile(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                Pb_generazione_tab.Hide()
                Lb_generazione_tab.Hide()
                FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                RD1_10_fileINI_salvaPanel_tab()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes the report index: one level-2 heading per section that is both ticked and available,
    ''' in a fixed order, then an optional ALLEGATI heading and a page break.
    ''' </summary>
    Public Sub RD1_10_scriviIndiceTabulati()
        ' Zeroed before the index so that its headings start numbering from zero.
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)

        '
        'INDICE DEI TABULATI

        If Ck_DatiStr_tab.Checked = True Then
            RL1.RL5_ins_titolo2("DATI DELLA STRUTTURA", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_Spost_tab.Checked = True Then
            ' Indices 1 to 4 of RD1_34_Tab_FilePresenti gate displacements, reactions, member
            ' forces and shell forces. A heading appears only when the value is exactly 1.
            If RD1_34_Tab_FilePresenti(1) = 1 Then
                RL1.RL5_ins_titolo2("SPOSTAMENTI NODALI", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        If Ck_reazioni_tab.Checked = True Then
            If RD1_34_Tab_FilePresenti(2) = 1 Then
                RL1.RL5_ins_titolo2("REAZIONI VINCOLARI", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        If Ck_sol_aste_tab.Checked = True Then
            If RD1_34_Tab_FilePresenti(3) = 1 Then
                RL1.RL5_ins_titolo2("SOLLECITAZIONI ASTE", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        If Ck_sol_gusci_tab.Checked = True Then
            If RD1_34_Tab_FilePresenti(4) = 1 Then
                RL1.RL5_ins_titolo2("SOLLECITAZIONI GUSCI", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        If Ck_verTravi_tab.Checked = True Then
            ' Beam, joist and column check headings depend on counts greater than zero.
            ' Ck_verTravi_tab controls both the beam and the joist entries.
            If RD1_34_TrLette > 0 Then
                RL1.RL5_ins_titolo2("VERIFICA TRAVI IN CEMENTO ARMATO", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If
        If Ck_verTravi_tab.Checked = True And RD1_34_TravettiLetti > 0 Then

            If RD1_34_TravettiLetti > 0 Then
                RL1.RL5_ins_titolo2("VERIFICA TRAVETTI IN CEMENTO ARMATO", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        If Ck_verPil_tab.Checked = True Then
            If RD1_34_PlLetti > 0 Then
                RL1.RL5_ins_titolo2("VERIFICA PILASTRI IN CEMENTO ARMATO", 1, 0, 0, 1)
                RL1.RL5_ins_cambiolinea(1)
            End If

        End If

        ' From here on, each heading depends on its checkbox alone, with no check that results
        ' exist.
        If Ck_gerarchia_tab.Checked = True Then
            RL1.RL5_ins_titolo2("GERARCHIA DELLE RESISTENZE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerPiastre_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA PIASTRE E SETTI", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerAsteAcc_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA ASTE IN ACCIAIO", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerNodAcc_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA NODI IN ACCIAIO", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerSez_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA SEZIONE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerMur_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA MURATURE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerAsteLeg_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA ASTE IN LEGNO", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerGeot_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA CAPACIT\'C0 PORTANTE E CEDIMENTI", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        If Ck_VerPlinti_tab.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA PLINTI", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        '
        'ALLEGATI
        '
        Dim i As Integer
        Dim imm As Integer
        imm = 0
        ' Refreshes selection set 1 of the attached images before RD1_34_Imm3DO_selez is scanned.
        RD1_00_Allegati.RD1_10_All_leggiSelezione(1)
        ' Stops at the first image marked 1 in row 1. With RD1_34_Imm3DO_numImm at 0 the loop does
        ' not run, and the ALLEGATI heading is left out.
        For i = 0 To RD1_02_Module1.RD1_34_Imm3DO_numImm - 1
            If RD1_02_Module1.RD1_34_Imm3DO_selez(1, i) = 1 Then
                imm = 1
                Exit For
            End If
        Next
        If imm = 1 Then
            RL1.RL5_ins_titolo2("ALLEGATI", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If

        ' Zeroed again after the index, so whatever the index headings did to the counters, the
        ' body's numbering starts from zero.
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0


        ' The index always ends on its own page, even when no heading was written.
        RL1.RL5_ins_cambiopagina(1)


    End Sub
#End Region

#Region "salvataggio FileINI tabulati"


    ''' <summary>
    ''' Stores every section checkbox as a boolean and the beam-ordering combo as its SelectedIndex.
    ''' RD1_10_fileINI_caricaPanel_tab reads the same keys back.
    ''' </summary>
    Public Sub RD1_10_fileINI_salvaPanel_tab()
        RD1_50_fileINI_SalvaBooleano("Ck_DatiStr_tab", Ck_DatiStr_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_Spost_tab", Ck_Spost_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_reazioni_tab", Ck_reazioni_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_sol_aste_tab", Ck_sol_aste_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_sol_gusci_tab", Ck_sol_gusci_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_verTravi_tab", Ck_verTravi_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_verPil_tab", Ck_verPil_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_gerarchia_tab", Ck_gerarchia_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerPiastre_tab", Ck_VerPiastre_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerAsteAcc_tab", Ck_VerAsteAcc_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerNodAcc_tab", Ck_VerNodAcc_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerSez_tab", Ck_VerSez_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerMur_tab", Ck_VerMur_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerAsteLeg_tab", Ck_VerAsteLeg_tab.Checked)
        ' The key Ck_VerCap_tab holds the state of Ck_VerGeot_tab. The loader uses the same key,
        ' so the two stay paired.
        RD1_50_fileINI_SalvaBooleano("Ck_VerCap_tab", Ck_VerGeot_tab.Checked)
        RD1_50_fileINI_SalvaBooleano("Ck_VerPlinti_tab", Ck_VerPlinti_tab.Checked)
        RD1_50_fileINI_SalvaIntero("Cb_OrdTravi_Tab", Cb_OrdTravi_Tab.SelectedIndex)

    End Sub

#End Region

#Region "caricamento fileINI tabulati"

    ''' <summary>
    ''' Restores the panel from RD_pannelli.imp under RD1_34_PathSup, one key at a time. A key that
    ''' is not found leaves its control as it was.
    ''' </summary>
    Public Sub RD1_10_fileINI_caricaPanel_tab()
        Dim esito As Integer
        Dim testo As String = ""
        ' Held at 1 until the end of the method, so a save started while the controls are being
        ' changed returns without doing anything.
        RD1_02_Module1.RD1_34_disattivaclick = 1
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_DatiStr_tab", testo, "", 0, " ")
        ' Only esito = 1 applies the value. testo is reused from call to call and is only read
        ' after a successful lookup. Its text goes through Val and then BooleanoDaIntero_.
        If esito = 1 Then
            Ck_DatiStr_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_Spost_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_Spost_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_reazioni_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_reazioni_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_sol_aste_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_sol_aste_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_sol_gusci_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_sol_gusci_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_verTravi_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_verTravi_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_verPil_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_verPil_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_gerarchia_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_gerarchia_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerPiastre_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerPiastre_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerAsteAcc_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerAsteAcc_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerNodAcc_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerNodAcc_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerSez_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerSez_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerMur_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerMur_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerAsteLeg_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerAsteLeg_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerCap_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerGeot_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Ck_VerPlinti_tab", testo, "", 0, " ")
        If esito = 1 Then
            Ck_VerPlinti_tab.Checked = BooleanoDaIntero_(Val(testo))
        End If
        esito = impostazionesufile_(RD1_02_Module1.RD1_34_PathSup & "RD_pannelli.imp", "Cb_OrdTravi_Tab", testo, "", 0, " ")
        If esito = 1 Then
            ' The stored number is used directly as the combo index. For example, a stored value
            ' of 2 selects the third item.
            Cb_OrdTravi_Tab.SelectedIndex = Val(testo)
        End If
        ' Reset only after the last key, so the save routine is blocked for the whole restore.
        RD1_02_Module1.RD1_34_disattivaclick = 0

    End Sub

#End Region

#Region "selezione check dei nodi dell'albero"

    ''' <summary>
    ''' Copies the tree check marks into the shared RD1_34_Tab_Sel* arrays, writing 1 for a checked
    ''' node and 0 otherwise, at the node's position. Each array needs at least as many slots as its
    ''' tree has nodes.
    ''' </summary>
    Public Sub RD1_10_LeggiSelezioni()
        Dim i, o, u, e, a, d, f, g, h, j, st, sti As Integer

        ' Arrays of unticked sections are not rewritten and keep the values from an earlier call.
        If Ck_Spost_tab.Checked = True Then
            For i = 0 To SpostNod.Nodes.Count - 1
                If SpostNod.Nodes(i).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelSpost(i) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelSpost(i) = 0
                End If
            Next
        End If

        If Ck_reazioni_tab.Checked = True Then
            For o = 0 To ReazVinc.Nodes.Count - 1
                If ReazVinc.Nodes(o).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelReaz(o) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelReaz(o) = 0
                End If
            Next
        End If
        If Ck_sol_aste_tab.Checked = True Then
            For u = 0 To SolAste.Nodes.Count - 1
                If SolAste.Nodes(u).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelSolAs(u) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelSolAs(u) = 0
                End If
            Next
        End If
        If Ck_sol_gusci_tab.Checked = True Then
            For e = 0 To SolGusci.Nodes.Count - 1
                If SolGusci.Nodes(e).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelSolGus(e) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelSolGus(e) = 0
                End If
            Next
        End If


        ' One checkbox fills both the beam and the joist arrays, in line with how the index
        ' handles these two entries.
        If Ck_verTravi_tab.Checked = True Then
            For a = 0 To Travi.Nodes.Count - 1
                If Travi.Nodes(a).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelTravi(a) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelTravi(a) = 0
                End If
            Next
            For a = 0 To Travetti.Nodes.Count - 1
                If Travetti.Nodes(a).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelTravetti(a) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelTravetti(a) = 0
                End If
            Next

        End If
        If Ck_VerMur_tab.Checked = True Then
            For d = 0 To Murature.Nodes.Count - 1
                If Murature.Nodes(d).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelMurat(d) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelMurat(d) = 0
                End If
            Next

        End If

        If Ck_verPil_tab.Checked = True Then
            For f = 0 To Pilastri.Nodes.Count - 1
                If Pilastri.Nodes(f).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelPil(f) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelPil(f) = 0
                End If
            Next

        End If
        If Ck_VerPiastre_tab.Checked = True Then
            For g = 0 To PiastreSetti.Nodes.Count - 1
                If PiastreSetti.Nodes(g).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelPiaSet(g) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelPiaSet(g) = 0
                End If
            Next
        End If
        If Ck_VerNodAcc_tab.Checked = True Then
            For h = 0 To NdAcc.Nodes.Count - 1
                If NdAcc.Nodes(h).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelNdAcc(h) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelNdAcc(h) = 0
                End If
            Next
        End If
        If Ck_VerSez_tab.Checked = True Then
            For j = 0 To VerSez.Nodes.Count - 1
                If VerSez.Nodes(j).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelVerSez(j) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelVerSez(j) = 0
                End If
            Next

        End If


        If Ck_VerGeot_tab.Checked = True Then
            For st = 0 To Geotecnica.Nodes.Count - 1
                If Geotecnica.Nodes(st).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelGeot(st) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelGeot(st) = 0
                End If
            Next

        End If

        If Ck_VerPlinti_tab.Checked = True Then
            For sti = 0 To Plinti.Nodes.Count - 1
                If Plinti.Nodes(sti).Checked = True Then
                    RD1_02_Module1.RD1_34_Tab_SelPlinti(sti) = 1
                Else
                    RD1_02_Module1.RD1_34_Tab_SelPlinti(sti) = 0
                End If
            Next

        End If
    End Sub

#End Region

#Region "inserimento dei nodi nell' albero dei tabulati"
    ''' <summary>
    ''' Shows or removes a section node in Tv_tabulati depending on its checkbox, with one child per
    ''' non-Nothing file path.
    ''' </summary>
    Public Sub RD1_10_InserisciNodoAlbero(ByVal nodo As TreeNode, ByVal keyNodo As String, ByVal vetFilePath As String(), ByVal Ck As CheckBox)
        Dim i As Integer = 0
        ' Only the first path is tested: when vetFilePath(0) is Nothing, the section is removed
        ' even if later paths are set.
        If Ck.Checked = True And vetFilePath(i) IsNot Nothing Then
            Me.Tv_tabulati.Visible = True

            For i = 0 To vetFilePath.Length - 1
                If vetFilePath(i) Is Nothing Then Continue For
                ' Keys keep the original index across gaps. For example, paths {"a", Nothing, "c"}
                ' give children with the keys keyNodo & "0" and keyNodo & "2".
                nodo.Nodes.Add(keyNodo & i.ToString, vetFilePath(i))
            Next
            ' The section is added, expanded and checked. The clear in the Else branch empties the
            ' children before the node is filled again.
            Tv_tabulati.Nodes.Add(nodo)
            nodo.Expand()
            nodo.Checked = True
        Else
            ' Removing the node and clearing its children means that ticking the checkbox again
            ' rebuilds the list from vetFilePath.
            nodo.Collapse()
            Tv_tabulati.Nodes.Remove(nodo)
            nodo.Nodes.Clear()
        End If
    End Sub
#End Region

#Region "inserimento dei nodi nell'albero dei tabulati ordinati"
    ''' <summary>
    ''' Same as RD1_10_InserisciNodoAlbero, except that each child's text is taken through the
    ''' permutation ordine.
    ''' </summary>
    Public Sub RD1_10_InserisciNodoAlberoOrdinato(ByVal nodo As TreeNode, ByVal keyNodo As String, ByVal vetFilePath As String(), ByVal Ck As CheckBox, ByVal ordine As Integer())
        Dim i As Integer = 0
        If Ck.Checked = True And vetFilePath(i) IsNot Nothing Then
            Me.Tv_tabulati.Visible = True

            For i = 0 To vetFilePath.Length - 1
                If vetFilePath(i) Is Nothing Then Continue For
                ' The Nothing test and the key use i, while the text uses ordine(i). For example,
                ' with ordine {2, 0, 1} and paths {"a", "b", "c"}, the children read "c", "a", "b"
                ' with the keys 0, 1, 2.
                nodo.Nodes.Add(keyNodo & i.ToString, vetFilePath(ordine(i)))
            Next
            Tv_tabulati.Nodes.Add(nodo)
            nodo.Expand()
            nodo.Checked = True
        Else
            nodo.Collapse()
            Tv_tabulati.Nodes.Remove(nodo)
            nodo.Nodes.Clear()
        End If
    End Sub
#End Region

#Region "Gestione blocchi"
    ''' <summary>
    ''' Passes each selected file to RD1_10_blocco_nucleo, together with its slot i in the pointer,
    ''' start and end arrays. It stops at the first failure.
    ''' </summary>
    Public Sub RD1_10_Bloc_gestione_blocchi(ByVal numerofile As Integer, ByVal nomifile() As String, ByVal selezionati() As Integer, ByRef ritorno As Integer)
        Dim i As Integer
        ' The block count is zeroed before the loop. If numerofile is 0 or no file is selected,
        ' ritorno is left unchanged.
        RD1_02_Module1.RD1_34_Bloc_nroblocchi = 0
        For i = 0 To numerofile - 1
            If selezionati(i) = 1 Then
                RD1_10_blocco_nucleo(nomifile(i), RD1_02_Module1.RD1_34_Bloc_puntatori(i), RD1_02_Module1.RD1_34_Bloc_inizio(i), RD1_02_Module1.RD1_34_Bloc_fine(i), ritorno)
                ' A ritorno of 0 from one file stops the processing of the remaining files.
                If ritorno = 0 Then Exit Sub
            End If

        Next i

    End Sub


#End Region


End Class
