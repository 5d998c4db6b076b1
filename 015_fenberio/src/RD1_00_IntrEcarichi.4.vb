' Builds, previews and saves a generated rich-text report, and keeps the report options panel in
' step with the images and files the project holds. Saving checks whether the destination is free
' and asks before overwriting it. It then shows the progress controls and calls the generation
' routine. It loads the temporary file RL1.RL5_nomefile_tmp_(1) into the preview, copies that file
' to the destination and then stores the panel choices. The index routine writes headings through
' RL1 calls, which checkboxes and the image counts in RD1_34_Imm3DI_quante decide on. The refresh
' routine sets RD1_34_disattivaclick to 1 until it finishes, and saving does nothing while that
' flag is 1.
Imports System.IO

Partial Public Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the report to destinazione. Through ritorno, the generation routine reports zero when
    ''' there is nothing to save, and in that case the destination is never touched. When the
    ''' destination already exists, the code first opens it exclusively to make sure nothing holds
    ''' it, then asks whether to overwrite it.
    ''' </summary>
    Public Sub RD1_10_SalvataggioRelIntr(ByVal destinazione As String, ByRef ritorno As Integer)

        Dim fs As FileStream
        ' Set to True only after the exclusive open succeeds, so the Catch can tell a failed lock
        ' test apart from a later failure.
        Dim verificato As Boolean = False

        If File.Exists(destinazione) Then

            ' Any exception inside this Try lands in the Catch below; the "close the file" message
            ' is shown only for the lock test, later errors from the generation, loading the
            ' preview or the copy show their own text.
            Try

                ' Try to open the file to see if it can be opened    
                fs = File.Open(destinazione, FileMode.Open, FileAccess.Read, FileShare.None)
                ' Closes the test handle right away, because FileCopy below needs to write this
                ' same path.
                fs.Close()
                fs.Dispose()
                fs = Nothing
                verificato = True

                ' Avvisa che il file esite e chiede se sovrascrivere
                Dim resp As Integer
                ' MsgBox returns a MsgBoxResult, which is compared with vbYes. Any other answer
                ' exits without generating anything.
                resp = MsgBox("Relazione già esistente. Sovrascrivere?", MsgBoxStyle.YesNo, "Salva Relazione Illustrativa")

                If resp = vbYes Then

                    ' RD1_34_disattivaclick is 1 while RD1_10_pnn_IntrEcarichi refreshes the
                    ' panel. A save requested during that time returns here with no effect.
                    If RD1_34_disattivaclick = 1 Then Exit Sub
                    ' Mostra la barra di avanzamento per capire a che punto sta la scrittura della rel
                    Pb_generazione_intr.Show()
                    Lb_generazione_intr.Show()
                    ' Lets the progress controls paint before the generation starts, since that
                    ' work runs on the UI thread and would otherwise block the repaint.
                    Application.DoEvents()

                    ' Lancia la Sub Genera Relazione
                    RD1_10_Scrivi_rel_introduzione(ritorno)

                    ' Nasconde la barra di avanzamento 
                    If ritorno = 0 Then
                        Pb_generazione_intr.Hide()
                        Lb_generazione_intr.Hide()
                        ' The destination keeps its earlier content, and the panel settings are
                        ' not saved.
                        Exit Sub
                    End If
                    ' The preview is loaded from the same temporary file that is copied next, so
                    ' the preview and the saved file hold the same content.
                    Rt_IntrEcarichi.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
                    Pb_generazione_intr.Hide()
                    Lb_generazione_intr.Hide()

                    ' FileCopy overwrites the existing destination. If it fails, verificato is
                    ' already True, so the Catch shows the system message and not the
                    ' close-the-file prompt.
                    FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
                    ' The panel choices are saved only after the copy has succeeded.
                    RD1_10_fileINI_salvaPanel_intr()
                    Exit Sub
                Else

                    Exit Sub

                End If

            Catch ex As Exception

                ' The file is unavailable because it is:    
                ' still being written to    
                ' or being processed by another thread    

                Pb_generazione_intr.Hide()
                ' Hiding is harmless if the controls were never shown, for example when the lock
                ' test itself threw.
                Lb_generazione_intr.Hide()
                ' A True value means the exception came after the lock test: from the prompt, the
                ' generation, LoadFile or FileCopy.
                If verificato Then
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Salva Relazione Illustrativa")
                    Exit Sub
                End If
                ' Any exception from File.Open, whatever its cause, leads to this message.
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Relazione Illustrativa")
                Exit Sub

            End Try

        Else

            ' Without an existing file there is no lock test, no prompt and no Try. Exceptions
            ' from the generation, LoadFile or FileCopy therefore reach the caller.
            If RD1_34_disattivaclick = 1 Then Exit Sub

            ' Mostra la barra di avanzamento per capire a che punto sta la scrittura della rel
            Pb_generazione_intr.Show()
            Lb_generazione_intr.Show()
            Application.DoEvents()

            ' Lancia la Sub Genera Relazione
            RD1_10_Scrivi_rel_introduzione(ritorno)

            ' Nasconde la barra di avanzamento 
            If ritorno = 0 Then
                Pb_generazione_intr.Hide()
                Lb_generazione_intr.Hide()
                Exit Sub
            End If

            Rt_IntrEcarichi.LoadFile(RL1.RL5_nomefile_tmp_(1), RichTextBoxStreamType.RichText)
            Pb_generazione_intr.Hide()
            Lb_generazione_intr.Hide()

            ' Creates the destination as a copy of the temporary file the preview was loaded from.
            FileCopy(RL1.RL5_nomefile_tmp_(1), destinazione)
            RD1_10_fileINI_salvaPanel_intr()
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' Writes the index page. Fixed sections always appear. Optional sections appear when their
    ''' checkbox is ticked, and image sub-headings also need a nonzero count in
    ''' RD1_34_Imm3DI_quante. The title counters are reset before and after, so the headings after
    ''' the page break do not continue the numbering of the index entries.
    ''' </summary>
    Sub RD1_10_scriviIndiceIntrEcarichi()

        ' Variabili
        Dim i, r As Integer

        ' Predisposizione
        r = 0
        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0

        ' Indice della relazione illustrativa
        RL1.RL5_ins_titolo1("INDICE", 2, 0, 1)
        RL1.RL5_ins_titolo2("DESCRIZIONE DELLE OPERE", 1, 0, 0, 1)
        RL1.RL5_ins_titolo3("UBICAZIONE", 1, 0, 0, 1)
        RL1.RL5_ins_cambiolinea(1)
        RL1.RL5_ins_titolo2("NORMATIVA DI RIFERIMENTO", 1, 0, 0, 1)
        RL1.RL5_ins_cambiolinea(1)
        ' Sections gated only by a checkbox add their whole block of headings, plus a blank line,
        ' when that box is ticked.
        If Ck_fondazione_intr.Checked = True Then
            RL1.RL5_ins_titolo2("FONDAZIONI", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("STRATIGRAFIA DELL'AREA IN ESAME", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("PROVE IN SITO", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("DESCRIZIONE DELLA FONDAZIONE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If
        If Ck_criteri_intr.Checked = True Then
            RL1.RL5_ins_titolo2("CRITERI DI PROGETTAZIONE E MODELLAZIONE", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("STATO LIMITE DI SALVAGUARDIA DELLA VITA", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("STATO LIMITE DI DANNO", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("STATI LIMITE DI ESERCIZIO", 1, 0, 0, 1)
            RL1.RL5_ins_titolo3("VERIFICHE STRUTTURALI E GEOTECNICHE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If
        RL1.RL5_ins_titolo2("AZIONI SULLE STRUTTURE", 1, 0, 0, 1)
        RL1.RL5_ins_titolo3("CONDIZIONI ELEMENTARI DI CARICO", 1, 0, 0, 1)
        RL1.RL5_ins_titolo3("ANALISI DEI CARICHI", 1, 0, 0, 1)
        RL1.RL5_ins_titolo3("CONDIZIONI E CASI DI CARICO", 1, 0, 0, 1)
        RL1.RL5_ins_cambiolinea(1)
        RL1.RL5_ins_titolo2("ANALISI DEL COMPORTAMENTO DELLE STRUTTURE", 1, 0, 0, 1)
        RL1.RL5_ins_titolo3("SISTEMI DI RIFERIMENTO", 1, 0, 0, 1)
        If Ck_ImmSolGusci_intr.Checked = True Then
            ' Each image heading checks a pair of counts. For example, with Ck_ImmSfNorm_intr
            ' ticked, quante(5)=0 and quante(10)=2, the normal-force heading is still added.
            If RD1_34_Imm3DI_quante(3) > 0 Or RD1_34_Imm3DI_quante(4) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI SETTI E GUSCI", 1, 0, 0, 1)
            End If
        End If
        If Ck_ImmSfNorm_intr.Checked = True Then
            If RD1_34_Imm3DI_quante(5) > 0 Or RD1_34_Imm3DI_quante(10) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI SFORZO NORMALE", 1, 0, 0, 1)
            End If
        End If
        ' One checkbox covers both shear headings, but Y uses counts 6 and 11 and Z uses counts 7
        ' and 12. With quante(6)=1 and quante(7)=quante(12)=0, only the Y heading appears.
        If Ck_ImmSolTaglio_intr.Checked = True Then
            If RD1_34_Imm3DI_quante(6) > 0 Or RD1_34_Imm3DI_quante(11) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI TAGLIO Y", 1, 0, 0, 1)
            End If
            If RD1_34_Imm3DI_quante(7) > 0 Or RD1_34_Imm3DI_quante(12) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI TAGLIO Z", 1, 0, 0, 1)
            End If
        End If
        If Ck_ImmSolFlet_intr.Checked = True Then
            If RD1_34_Imm3DI_quante(8) > 0 Or RD1_34_Imm3DI_quante(13) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI MOMENTO FLETTENTE Y", 1, 0, 0, 1)
            End If
            If RD1_34_Imm3DI_quante(9) > 0 Or RD1_34_Imm3DI_quante(14) > 0 Then
                RL1.RL5_ins_titolo3("SOLLECITAZIONI DI MOMENTO FLETTENTE Z", 1, 0, 0, 1)
            End If
        End If
        If Ck_ImmSpost_intr.Checked = True Then
            ' The outer test ORs the same five counts that the inner tests check one by one. Each
            ' nonzero count adds its own heading. For example, quante(15)=1 and quante(34)=3 give
            ' only the X (SLU) and Z (SLE) headings.
            If RD1_34_Imm3DI_quante(15) > 0 Or RD1_34_Imm3DI_quante(16) > 0 Or RD1_34_Imm3DI_quante(17) > 0 Or RD1_34_Imm3DI_quante(18) > 0 Or RD1_34_Imm3DI_quante(34) > 0 Then
                If RD1_34_Imm3DI_quante(15) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE X (SLU)", 1, 0, 0, 1)
                End If
                If RD1_34_Imm3DI_quante(16) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE Y (SLU)", 1, 0, 0, 1)

                End If
                If RD1_34_Imm3DI_quante(17) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE X (SLD)", 1, 0, 0, 1)
                End If
                If RD1_34_Imm3DI_quante(18) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE Y (SLD)", 1, 0, 0, 1)
                End If
                If RD1_34_Imm3DI_quante(34) > 0 Then
                    RL1.RL5_ins_titolo3("SPOSTAMENTI IN DIREZIONE Z (SLE)", 1, 0, 0, 1)
                End If

            End If
        End If
        RL1.RL5_ins_cambiolinea(1)
        ' This heading depends only on the checkbox, although the panel's icon for it reads counts
        ' 19 to 21.
        If Ck_gerarchia_intr.Checked = True Then
            RL1.RL5_ins_titolo2("VERIFICA GERARCHIA DELLE RESISTENZE", 1, 0, 0, 1)
            RL1.RL5_ins_cambiolinea(1)
        End If
        If Ck_Risultati_intr.Checked = True Then
            RL1.RL5_ins_titolo2("RISULTATI", 1, 0, 0, 1)
            ' These sub-options are read even when the panel has disabled them, but they are only
            ' reached when Ck_Risultati_intr is ticked.
            If Ck_defo_intr.Checked = True Then
                If RD1_34_ImmDefo_numImm > 0 Then
                    RL1.RL5_ins_titolo3("DEFORMATE DELLA STRUTTURA", 1, 0, 0, 1)
                End If
            End If
            If Ck_AccPercent_intr.Checked = True Then
                If RD1_34_Imm3DI_quante(24) > 0 Or RD1_34_Imm3DI_quante(25) > 0 Then
                    RL1.RL5_ins_titolo3("UTILIZZO PERCENTUALE DELLE ASTE IN ACCIAIO", 1, 0, 0, 1)
                End If
            End If
            If Ck_AccTensioni_intr.Checked = True Then
                If RD1_34_Imm3DI_quante(26) > 0 Or RD1_34_Imm3DI_quante(27) > 0 Or RD1_34_Imm3DI_quante(28) > 0 Or RD1_34_Imm3DI_quante(29) > 0 Then
                    RL1.RL5_ins_titolo3("TENSIONI NELLE ASTE IN ACCIAIO", 1, 0, 0, 1)
                End If
            End If
            If Ck_LegnoPercent_intr.Checked = True Then
                If RD1_34_Imm3DI_quante(22) > 0 Or RD1_34_Imm3DI_quante(23) > 0 Then
                    RL1.RL5_ins_titolo3("UTILIZZO PERCENTUALE DELLE ASTE IN LEGNO", 1, 0, 0, 1)
                End If
            End If
            ' The masonry and soil pressure headings depend only on their checkboxes, with no
            ' image count, unlike the other entries in this section.
            If Ck_MurVerifica_intr.Checked = True Then
                RL1.RL5_ins_titolo3("VERIFICA DELLE MURATURE", 1, 0, 0, 1)
            End If
            If Ck_pressioni_intr.Checked = True Then
                RL1.RL5_ins_titolo3("PRESSIONI SUL TERRENO", 1, 0, 0, 1)
            End If
            RL1.RL5_ins_cambiolinea(1)
        End If
        RL1.RL5_ins_titolo2("INFORMAZIONI SUL SOFTWARE", 1, 0, 0, 1)
        RL1.RL5_ins_cambiolinea(1)
        ' Called before the loop below, which reads row 0 of RD1_34_Imm3DO_selez.
        RD1_00_Allegati.RD1_10_All_leggiSelezione(1)
        ' r becomes 1 at the first selected image, and the loop stops there. With zero images the
        ' loop does not run, r stays 0 and no ALLEGATI heading is written.
        For i = 0 To (RD1_34_Imm3DO_numImm - 1)
            If RD1_34_Imm3DO_selez(0, i) = 1 Then
                r = 1
                Exit For
            End If
        Next
        If r = 1 Then
            RL1.RL5_ins_titolo2("ALLEGATI", 1, 0, 0, 1)
        End If

        RL1.RL2_contatoreTitolo2 = 0
        RL1.RL2_contatoreTitolo3 = 0
        ' The page break closes the index, so the report body starts on a new page.
        RL1.RL5_ins_cambiopagina(1)

    End Sub

    ''' <summary>
    ''' Refreshes the panel. It sets a present or absent icon for each image group or file and
    ''' enables the sub-options according to their parent checkbox. It also inserts the attachment
    ''' list and shows the attachments label when any image is selected. RD1_34_disattivaclick is 1
    ''' from the start of this routine until its last line.
    ''' </summary>
    Sub RD1_10_pnn_IntrEcarichi()

        Dim i As Integer
        Dim resp As Integer

        resp = 0

        RD1_34_disattivaclick = 1

        ' In every block below, the icon is "presente" when any count in its group is above zero,
        ' or when the file exists, and "assente" otherwise.
        If RD1_34_Imm3DI_quante(0) > 0 Then
            Pb_AssGen_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_AssGen_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        ' The name is appended directly to RD1_34_PathSup, so that path must already end with a
        ' directory separator.
        If File.Exists(RD1_34_PathSup & "Ubicazione.bmp") = True Then
            Pb_ImmSat_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSat_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If File.Exists(RD1_34_PathSup & "01Stratigrafia00.jpg") = True Then
            Pb_ImmStrat_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmStrat_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        ' Either of the two test files is enough to mark the tests as present.
        If File.Exists(RD1_34_PathSup & "01provaspt00.jpg") = True Or File.Exists(RD1_34_PathSup & "01provacpt00.jpg") = True Then
            Pb_ImmProve_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmProve_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(3) > 0 Or RD1_34_Imm3DI_quante(4) > 0 Then
            Pb_ImmSolGusci_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSolGusci_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(5) > 0 Or RD1_34_Imm3DI_quante(10) > 0 Then
            Pb_ImmSfNorm_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSfNorm_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        ' One icon covers both shear directions, even though the index gives each direction its
        ' own heading.
        If RD1_34_Imm3DI_quante(6) > 0 Or RD1_34_Imm3DI_quante(7) > 0 Or RD1_34_Imm3DI_quante(11) > 0 Or RD1_34_Imm3DI_quante(12) > 0 Then
            Pb_ImmSolTaglio_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSolTaglio_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(8) > 0 Or RD1_34_Imm3DI_quante(9) > 0 Or RD1_34_Imm3DI_quante(13) > 0 Or RD1_34_Imm3DI_quante(14) > 0 Then
            Pb_ImmSolFlet_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSolFlet_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        ' Uses the same five counts as the displacement headings in the index.
        If RD1_34_Imm3DI_quante(15) > 0 Or RD1_34_Imm3DI_quante(16) > 0 Or RD1_34_Imm3DI_quante(17) > 0 Or RD1_34_Imm3DI_quante(18) > 0 Or RD1_34_Imm3DI_quante(34) > 0 Then
            Pb_ImmSpost_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmSpost_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(19) > 0 Or RD1_34_Imm3DI_quante(20) > 0 Or RD1_34_Imm3DI_quante(21) > 0 Then
            Pb_ImmGerar_intr.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmGerar_intr.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(24) > 0 Or RD1_34_Imm3DI_quante(25) > 0 Then
            Pb_ImmAccPerc.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmAccPerc.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(26) > 0 Or RD1_34_Imm3DI_quante(27) > 0 Or RD1_34_Imm3DI_quante(28) > 0 Or RD1_34_Imm3DI_quante(29) > 0 Then
            Pb_ImmAccTens.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmAccTens.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(22) > 0 Or RD1_34_Imm3DI_quante(23) > 0 Then
            Pb_ImmLegnPerc.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmLegnPerc.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(30) > 0 Then
            Pb_ImmMurVer.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmMurVer.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_Imm3DI_quante(35) > 0 Then
            Pb_ImmPressioni.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_ImmPressioni.Image = RD1_00_principale.IL_principale.Images("assente")
        End If

        If RD1_34_ImmDefo_numImm > 0 Then
            Pb_deformate.Image = RD1_00_principale.IL_principale.Images("presente")
        Else
            Pb_deformate.Image = RD1_00_principale.IL_principale.Images("assente")
        End If


        ' Each child's Enabled state follows its parent's Checked state. Unticking the parent only
        ' disables the children and leaves their own Checked values as they are.
        Bt_ImmSat_intr.Enabled = Ck_ImmSat_intr.Checked
        Ck_ImmStrat_intr.Enabled = Ck_fondazione_intr.Checked
        Ck_ImmProve_intr.Enabled = Ck_fondazione_intr.Checked
        Ck_ImmGerar_intr.Enabled = Ck_gerarchia_intr.Checked
        Ck_defo_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_AccPercent_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_AccTensioni_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_LegnoPercent_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_MurVerifica_intr.Enabled = Ck_Risultati_intr.Checked
        Ck_pressioni_intr.Enabled = Ck_Risultati_intr.Checked

        ' Automatic scrolling stays off while the list is placed 710 pixels below Lb_titolo_cap,
        ' and it is switched back on afterwards.
        Panel2.AutoScroll = False

        RD1_50_inserisciElencoAllegati(0, 24, Lb_titolo_cap.Location.Y + 710, Panel2)

        Panel2.AutoScroll = True

        ' This is the same scan the index uses to decide on ALLEGATI, so the label shows whenever
        ' that heading would be written from the current selection.
        For i = 0 To (RD1_34_Imm3DO_numImm - 1)
            If RD1_34_Imm3DO_selez(0, i) = 1 Then
                resp = 1
                Exit For
            End If
        Next

        If resp = 1 Then
            Lb_allegati.Visible = True
        Else
            Lb_allegati.Visible = False
        End If

        ' From here on, saving can go ahead again.
        RD1_34_disattivaclick = 0

    End Sub

    ''' <summary>
    ''' Sets the hover help text for the panel's buttons and checkboxes. It changes no state apart
    ''' from the tooltips.
    ''' </summary>
    Sub RD1_10_imposta_canarini_intr()

        ToolTip1.SetToolTip(Bt_TestoOpere_intr, "Scrivi e salva la descrizione dell'opera")
        ToolTip1.SetToolTip(Bt_TestoFond_intr, "Scrivi e salva la descrizione della fondazione")
        ToolTip1.SetToolTip(Bt_TestoCarichi_intr, "Scrivi e salva l'analisi dei carichi")
        ToolTip1.SetToolTip(Bt_allegati_intr, "Seleziona le immagini da allegare tra quelle generate dal cattura immagini del 3D nella categoria 'Altro'")

        ToolTip1.SetToolTip(Bt_ImmSat_intr, "Seleziona un'immagine da utilizzare come inquadramento del sito")

        ToolTip1.SetToolTip(Ck_ImmAssGen_intr, "Inserisci l'immagine generata dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmSat_intr, "Inserisci l'immagine da utilizzare come inquadramento del sito")
        ToolTip1.SetToolTip(Ck_ImmStrat_intr, "Inserisci l'immagine della stratigrafia generata da DB STRATI")
        ToolTip1.SetToolTip(Ck_ImmProve_intr, "Inserisci le immagini delle prove generate da DB SPT o DB CPT")
        ToolTip1.SetToolTip(Ck_ImmSolGusci_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmSfNorm_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmSolTaglio_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmSolFlet_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmSpost_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_ImmGerar_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_defo_intr, "Inserisci le immagini generate da Deformate Animate")
        ToolTip1.SetToolTip(Ck_AccPercent_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_AccTensioni_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_LegnoPercent_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_MurVerifica_intr, "Inserisci le immagini generate dal cattura immagini del 3D")
        ToolTip1.SetToolTip(Ck_pressioni_intr, "Inserisci le immagini generate dal cattura immagini del 3D")

        ToolTip1.SetToolTip(Bt_aggiorna_intr, "Aggiorna l'anteprima della relazione visualizzata a fianco")
        ToolTip1.SetToolTip(Bt_SalvaVis_intr, "Salva le scelte, crea il file .rtf e aprilo con l'editor di testo predefinito")
        ToolTip1.SetToolTip(Bt_SalvaChiu_intr, "Salva le scelte, crea il file .rtf e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Chiudi_intr, "Salva le scelte e chiudi la finestra")
        ToolTip1.SetToolTip(Bt_Annulla_intr, "Chiudi la finestra senza salvare le scelte")

    End Sub

    ''' <summary>
    ''' Opens the user text window for a file in RD1_34_PathSup. If the file is missing, it is first
    ''' created with testo as its content. An existing file is never overwritten, so testo only
    ''' seeds a file on first use.
    ''' </summary>
    Public Sub RD1_10_gestioneTxtUtenteDaTasto(ByVal nomfil As String, ByVal testo As String, ByVal bt As Button)

        ' File Testo Opere
        Dim namef As String = RD1_34_PathSup & nomfil

        'Carica il file di testo e ne mostra il contenuto 
        If File.Exists(namef) = True Then

            'File esistente, non fa niente e mostra il txt
            RD1_00_testoUtente.Show()

        Else

            ' The file is created before the window opens, so the window always finds a file at
            ' namef.
            RD1_50_creaTXTconStringa(namef, testo)
            RD1_00_testoUtente.Show()

        End If

    End Sub

End Class
