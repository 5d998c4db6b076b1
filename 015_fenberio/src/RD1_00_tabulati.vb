' Loads the saved report RTF into the rich text box when it exists, or shows a prompt to generate
' it, then runs the setup calls that fill the panels, file list and sort criteria. The tree view
' lets the user check whole groups and open leaf files by double-click. The update button reads
' the selections, writes a temporary RTF and shows it in the second tab. Every way out of the form
' deletes that temporary file and refreshes the main form's panel.
Imports p_gest.gest
Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

    Private Sub RD1_00_tabulati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FilTabulati As String = ""

        Dim stream As IO.FileStream = Nothing

        FilTabulati = Gestionale.ge2_dir.dirlav & "\Relazione\RD_tabulati.rtf"
        If IO.File.Exists(FilTabulati) Then
            Try
                ' FileShare.None makes the open fail if another program holds the file, so the
                ' catch below asks the user to close it.
                stream = System.IO.File.Open(FilTabulati, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.None)
                Rt_tabulati.LoadFile(stream, RichTextBoxStreamType.RichText)
                stream.Close()
                stream.Dispose()
                stream = Nothing

            Catch ex As Exception
                If stream IsNot Nothing Then stream.Close()
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Tabulati di calcolo")
                ' Exit Sub skips the panel setup because the form is already closing.
                Me.Close()
                Exit Sub
            End Try
        Else
            Rt_tabulati.Text = "        GENERARE LA RELAZIONE"
        End If




        Me.Text = Gestionale.ge3_intestazioneprogramma_(Gestionale.ge2_dir.dirlav, "", False)
        RD1_50_pnn_pulisciPrincipale()

        RD1_10_FilRelazionePresenti()
        RD1_10_fileINI_caricaPanel_tab()

        RD1_10_CriteriOrd(RD1_34_Tab_SelezioneOrdinamento)

        RD1_10_imposta_canarini_tab()
        RD1_10_pnn_tabulati()


    End Sub


    Private Sub RD1_00_tabulati_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Index 1 is the same temporary file the update button loads, so it is removed whether the
        ' user cancels, closes or saves.
        If IO.File.Exists(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1)) Then
            Kill(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1))
        End If
        RD1_00_principale.RD1_10_pnn_principale()
        Panel2.AutoScrollPosition = New Point(0, 0)

    End Sub

    'Selezioni Generali
    Private Sub Tv_tabulati_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tv_tabulati.AfterCheck
        Dim nodo As TreeNode

        ' Without removing the handler, setting each child's Checked would raise AfterCheck again
        ' for every child. Only direct children are updated here.
        RemoveHandler Tv_tabulati.AfterCheck, AddressOf Tv_tabulati_AfterCheck 'escludo temporaneamente questo handler perchè devo effettuare delle impostazioni sui nodi
        For Each nodo In e.Node.Nodes                          'scorro i nodi elenco
            nodo.Checked = e.Node.Checked                    'assegno al nodo dell'elenco lo stesso stato di e.Node (appena cliccato)
        Next
        AddHandler Tv_tabulati.AfterCheck, AddressOf Tv_tabulati_AfterCheck 'reinstallo l'handler escluso

    End Sub

    Private Sub Tv_tabulati_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Tv_tabulati.NodeMouseDoubleClick
        ' Only leaf nodes are opened, and only when their text is an existing file path.
        ' Process.Start opens the file with its associated program.
        If e.Node.Nodes.Count = 0 Then
            If IO.File.Exists(e.Node.Text) Then
                Process.Start(e.Node.Text)
            End If
        End If

    End Sub

    Private Sub Bt_aggiorna_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_aggiorna_tab.Click
        Dim nTabulati As Integer

        If RD1_34_disattivaclick = 1 Then
            Exit Sub
        End If


        Pb_generazione_tab.Show()
        Lb_generazione_tab.Show()
        ' DoEvents lets the progress bar and label paint before the generation work starts.
        Application.DoEvents()

        RD1_10_LeggiSelezioni()
        RD1_10_Scrivi_rel_tabulati(nTabulati)


        ' A count of 0 means nothing was written, so the temporary file is not loaded.
        If nTabulati = 0 Then
            Pb_generazione_tab.Hide()
            Lb_generazione_tab.Hide()
            Exit Sub
        End If

        Rt_tabulati.LoadFile(RD1_02_Module1.RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
        ' Index 1 is the second tab, where the generated text is shown.
        Tc_Tabulati.SelectTab(1)
        Pb_generazione_tab.Hide()
        Lb_generazione_tab.Hide()


    End Sub
    Private Sub Bt_Annulla_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Annulla_tab.Click
        Me.Close()
    End Sub
    Private Sub Bt_Chiudi_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Chiudi_tab.Click
        ' Saves the panel settings but not the report text. Cancel saves neither.
        RD1_10_fileINI_salvaPanel_tab()
        Me.Close()

    End Sub
    Private Sub Bt_SalvaChiu_tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_SalvaChiu_tab.Click
        Dim nomefilerelazione As String
        Dim TipoAzione As Integer = 1
        ' This is the same path Load reads, so the saved text reappears the next time the form
        ' opens.
        nomefilerelazione = Gestionale.ge2_dir.dirlav & "\Relazione\RD_tabulati.rtf"
        RD1_10_SalvataggioRelTab(nomefilerelazione, TipoAzione)

        Me.Close()
    End Sub

End Class
