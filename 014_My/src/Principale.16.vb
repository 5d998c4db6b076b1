' Event handlers for the main form, linking menu items, toolbar buttons, check boxes and text
' boxes to routines elsewhere in the class. Most handlers run one action and then refresh the
' views: pannelloStaffe for the staffe panel, then disegnoFinestraDX and disegnoFinestraSX to
' redraw the two windows. The shared flag disattivaclick acts as a guard: while it is 1, the
' change handlers return at once, so code can set controls without redrawing. Two handlers build
' editable tables through tll in a fixed order: rd1 setup, rd2 per column, rd3 pointers, rd4 to
' fill cells, GestTabelle_cond.ShowDialog, then rd5 to read cells back. Any step that leaves com0
' at 0 ends the handler.
Imports System.Convert
Imports p_leggi3D.leggi3D
Imports p_genPar.GenPar
Imports p_calsez.CalSez
Imports p_gest.gest

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

#Region "Comandi per CONTROLLI"
    Private Sub m_stt_insVuoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_insVuoto.Click
        fm1_sttPezzo_aggVuoto()
    End Sub

    ''' <summary>
    ''' Removing empty pieces changes the staffe data, so the panel and both windows are rebuilt
    ''' afterwards, in the same order used by the reset handlers below.
    ''' </summary>
    Private Sub m_sttPezzo_eliVuoti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sttPezzo_eliVuoti.Click
        stf_pezzo_eliminaVuoti()
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0)
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub m_sttPezzo_eliCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sttPezzo_eliCorrente.Click
        fm1_sttPezzo_elimina()
    End Sub

    ''' <summary>
    ''' Uses operating mode 13, the same code as the toolbar button ts_EliminaPezziPerSewlezione, so
    ''' the menu and the button start the same interactive selection.
    ''' </summary>
    Private Sub m_sttPezzo_eliSelezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sttPezzo_eliSelezione.Click
        attivaFunzioneOperativaPr(13)
    End Sub

    ''' <summary>
    ''' After the fields are adjusted, only the staffe panel and the left window are refreshed; the
    ''' right window is not redrawn here.
    ''' </summary>
    Private Sub m_aggiustaCampi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_aggiustaCampi.Click
        aggiustacampistaffe()
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    ''' <summary>
    ''' The check box only shows or hides the panel; no data changes.
    ''' </summary>
    Private Sub attivaPanInstab_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attivaPanInstab_c.CheckedChanged
        PanInstab_c.Visible = attivaPanInstab_c.Checked
    End Sub

    Private Sub m_infoSnellezzaLimite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_infoSnellezzaLimite.Click
        Dim com0, i1, i2 As Integer

        ' A value of -1 in the first cell of sn1_punsol_ means no stress results exist yet, so the
        ' table is not built and a message is shown instead.
        If sn1_punsol_(0, 0) = -1 Then
            MsgBox("Sollecitazioni o risultati mancanti.", vbInformation, "SNELLEZZA LIMITE")
            Exit Sub
        End If

        ' The row count comes from sn0_nrosol_(); nine columns, indices 0 to 8, are defined next,
        ' one per value written by rd4_assegnaVariabile in the loop.
        tll.rd1_impostazioniBase(com0, "SNELLEZZA LIMITE", 0, sn0_nrosol_(), 9, 10, 0, "OK", "", "", "")

        If com0 = 0 Then Exit Sub

        ' Each column definition can set com0 to 0, so it is checked after every call; a partly
        ' defined table is never shown.
        tll.rd2_definisciColonna(0, com0, "ASTA-CASO-SEST", , "asta - caso di carico - sestetto", 21, 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, com0, "B", , "coefficiente B [EC2 5.8.3.1]", 11, 50)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, com0, "nu", , "coefficiente nu [EC2 5.8.3.1]", 11, 50)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(3, com0, "C (Y)", , "coefficiente C [EC2 5.8.3.1]", 11, 50)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(4, com0, "Lambda lim (Y)", , "Lambda limite [EC2 5.8.3.1]", 11, 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(5, com0, "Lambda (Y)", , "Lambda [EC2 5.8.3.1]", 21, 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(6, com0, "C (Z)", , "coefficiente C [EC2 5.8.3.1]", 11, 50)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(7, com0, "Lambda lim (Z)", , "Lambda limite [EC2 5.8.3.1]", 11, 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(8, com0, "Lambda (Z)", , "Lambda [EC2 5.8.3.1]", 21, 100)
        If com0 = 0 Then Exit Sub

        tll.rd3_assegnazionePuntatori(com0)
        If com0 = 0 Then Exit Sub

        Dim ic As String

        ' i2 is the next table row; it starts at -1 and is incremented before each write, so the
        ' first row written is row 0.
        i2 = -1
        ' The outer loop over bars, with the inner loop over all stress records, groups the rows
        ' by bar: every record of bar 0 comes first, then bar 1, and so on. Only records whose
        ' load case has pc2_casoInstabilita_ = 1 produce a row.
        For i1 = 0 To pi2_nroast - 1
            For i = 0 To po1_nrosol - 1
                If po1_punast(i) = i1 AndAlso pc2_casoInstabilita_(po1_puncas(i)) = 1 Then
                    i2 = i2 + 1
                    ' The label shows bar and sestetto indices plus 1 so they count from 1; bar
                    ' index 2, case named "Q1", sestetto index 0 become "3 - Q1 - 1".
                    ic = CStr(po1_punast(i) + 1) & " - " & pcs_nom3d(po1_puncas(i)).ToString & " - " & CStr(po1_punses(i) + 1)
                    tll.rd4_assegnaVariabile(i2, 0, ic)
                    ' B is read per bar through po1_punast, nu per stress record, and C and the
                    ' limit lambda per direction and record; index 0 fills the Y columns and index
                    ' 1 fills the Z columns.
                    tll.rd4_assegnaVariabile(i2, 1, Math.Round(sn1_BB(po1_punast(i)), 3))
                    tll.rd4_assegnaVariabile(i2, 2, Math.Round(sn0_nu(i), 3))
                    tll.rd4_assegnaVariabile(i2, 3, Math.Round(sn1_CI(0, i), 3))
                    tll.rd4_assegnaVariabile(i2, 4, Math.Round(sn1_lamlim(0, i), 3))
                    ' Lambda is written as text so a marker can be added: with lambda 45.2 and
                    ' limit 38.0 the cell reads "45.2 NO"; equal values get no marker.
                    ic = Math.Round(sn0_lambda(0, po1_punast(i)), 3)
                    If sn0_lambda(0, po1_punast(i)) > sn1_lamlim(0, i) Then ic = ic & " NO"
                    tll.rd4_assegnaVariabile(i2, 5, ic)
                    tll.rd4_assegnaVariabile(i2, 6, Math.Round(sn1_CI(1, i), 3))
                    tll.rd4_assegnaVariabile(i2, 7, Math.Round(sn1_lamlim(1, i), 3))
                    ic = Math.Round(sn0_lambda(1, po1_punast(i)), 3)
                    If sn0_lambda(1, po1_punast(i)) > sn1_lamlim(1, i) Then ic = ic & " NO"
                    tll.rd4_assegnaVariabile(i2, 8, ic)
                End If
            Next
        Next
        ' The table is shown modally and nothing is read back, so this dialog only displays
        ' values.
        GestTabelle_cond.ShowDialog()

    End Sub

    Private Sub imperfGeom_c_CheckedChanged(sender As Object, e As System.EventArgs) Handles imperfGeom_c.CheckedChanged
        ' Changing either of these two options passes 1 to setta_calcoloAssente before redrawing
        ' the left window, unless controls are being set by code.
        If disattivaclick = 1 Then Exit Sub
        setta_calcoloAssente(1)
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub momsecondOrd_c_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles momsecondOrd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        setta_calcoloAssente(1)
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

#End Region

#Region "COMANDI Gruppo FILE"
    ''' <summary>
    ''' In the file handlers below com0 is only a receiver for the called routine; its value is not
    ''' checked afterwards.
    ''' </summary>
    Private Sub ts_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_nuovo.Click
        Dim com0 As Integer
        fm1_nuovolavoro(com0)
    End Sub

    Private Sub ts_filApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_filApri.Click
        Dim com0 As Integer
        fm1_fileapri(com0)
    End Sub

    Private Sub ts_filSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_filSalva.Click
        Dim com0 As Integer
        ' The target path joins the working directory and gn1_nompil with a backslash.
        salvafile(gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, com0)
    End Sub

    Private Sub tl_salvatutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tl_salvatutto.Click
        Dim com0 As Integer
        fm1_salvatutto(com0)
    End Sub

    Private Sub ts_creaRelNuova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_creaRelNuova.Click
        Dim com0 As Integer
        fm1_relExnovo(com0)
    End Sub

#End Region

#Region "Gruppo PEZZI"
    ''' <summary>
    ''' Menu and toolbar entries call the same routine; the same pairing is used for printing the
    ''' current field and for the background colour.
    ''' </summary>
    Private Sub ts_sezioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_sezioni.Click
        fm1_sezioni()
    End Sub

    Private Sub m_sezioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sezioni.Click
        fm1_sezioni()
    End Sub
#End Region

#Region "Gruppo FERRI"
    Private Sub ts_insFerPerPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_insFerPerPunti.Click
        attivaFunzioneOperativaPr(1)
    End Sub

    Private Sub ts_insFerPerStrati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_insFerPerStrati.Click
        attivaFunzioneOperativaPr(2)
    End Sub

    Private Sub ts_insFerPolari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_insFerPolari.Click
        Dim com0 As Integer
        fm1_insferPolari(com0)
    End Sub

    Private Sub ts_ferModificaDiametro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_ferModificaDiametro.Click
        attivaFunzioneOperativaPr(5)
    End Sub

    Private Sub ts_ferElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_ferElimina.Click
        attivaFunzioneOperativaPr(4)
    End Sub
#End Region

#Region "Gruppo STAFFE"
    Private Sub ts_insPezMoietta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_insPezMoietta.Click
        attivaFunzioneOperativaPr(51)
    End Sub

    Private Sub ts_insPezRettangolare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_insPezRettangolare.Click
        attivaFunzioneOperativaPr(52)
    End Sub
#End Region


#Region "COMANDI Gruppo CALCOLO"
    ''' <summary>
    ''' fm1_calProgetto is also called with 1 from m_CalPassoStaffe_Click; the design command passes
    ''' 0.
    ''' </summary>
    Private Sub ts_progetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_progetto.Click
        fm1_calProgetto(0)
    End Sub

    Private Sub ts_verifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_verifica.Click
        ' The state of diagInt_c is passed to the verification routine as its Boolean argument.
        fm1_CalVerifica(diagInt_c.Checked)
    End Sub

#End Region

#Region "Gruppo STAMPA"
    Private Sub m_CampocorrPilastro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_CampocorrPilastro.Click
        fm1_CampocorrPilastro()
    End Sub

    Private Sub ts_CampocorrPilastro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_CampocorrPilastro.Click
        fm1_CampocorrPilastro()
    End Sub

#End Region

#Region "Pannello staffe"
    Private Sub numstaffatipo_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub m_resetStfAstaCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_resetStfAstaCor.Click
        ' Passing astacor_ resets only the current bar, while m_resetStfTutte_Click calls
        ' resetStaffe with no argument; both then rebuild the panel and redraw, passing 1 as the
        ' third argument of disegnoFinestraSX where most handlers pass 0.
        resetStaffe(astacor_)
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0)
        disegnoFinestraSX(-1, -1, 1, 0)
    End Sub

    Private Sub m_resetStfTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_resetStfTutte.Click
        resetStaffe()
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0)
        disegnoFinestraSX(-1, -1, 1, 0)
    End Sub

#End Region

#Region "Pannello calcolo"
    Private Sub instRigNomin_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles instRigNomin_c.CheckedChanged
        metodoinstabilitaClick()
    End Sub

    Private Sub instLamLim_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles instLamLim_c.CheckedChanged
        metodoinstabilitaClick()
    End Sub
#End Region

#Region "Pannello ASTE"
    ''' <summary>
    ''' End stops the whole program at once; forms are not closed and no closing events run.
    ''' </summary>
    Private Sub m_filFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filFine.Click
        End
    End Sub

    Private Sub m_aggAsta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_aggAsta.Click
        Dim com0 As Integer

        ' The new bar goes at index pi2_nroast, after the existing ones: with three bars (0 to 2)
        ' it gets index 3. com0 = 0 from aggiungiAsta skips the panel setup and redraw.
        aggiungiAsta(pi2_nroast, com0)
        If com0 = 0 Then Exit Sub

        impostazioniInizialiPannelli()
        disegnoFinestraDX(-1, -1, 1, com0)
        disegnoFinestraSX(-1, -1, 1, 1, com0)

    End Sub

    Private Sub m_modificaAsta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_modificaAsta.Click
        ' The panels are set up again and both windows redrawn whatever way the dialog is closed.
        ModifAste.ShowDialog()
        impostazioniInizialiPannelli()
        disegnoFinestraDX(-1, -1, 0)
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub m_eliminaAsta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_eliminaAsta.Click
        Dim com0 As Integer

        ' At least one bar always remains. Deleting only lowers the count, so the bar with the
        ' highest index is dropped: from 3 bars, index 2 is no longer reached by loops bounded by
        ' pi2_nroast.
        If pi2_nroast <= 1 Then Exit Sub

        pi2_nroast = pi2_nroast - 1

        impostazioniInizialiPannelli()
        disegnoFinestraDX(-1, -1, 1, com0)
        disegnoFinestraSX(-1, -1, 1, 1, com0)

    End Sub

    Private Sub nrobrYstt_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nrobrYstt_c.KeyDown
        ' Both bar-count text boxes share TbKeyDown for keys and TbValuta for evaluation when
        ' focus leaves.
        TbKeyDown(CType(sender, TextBox), e)
    End Sub

    Private Sub nrobrYstt_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nrobrYstt_c.LostFocus
        TbValuta(CType(sender, TextBox))
    End Sub

    Private Sub nrobrZstt_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nrobrZstt_c.KeyDown
        TbKeyDown(CType(sender, TextBox), e)
    End Sub

    Private Sub nrobrZstt_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nrobrZstt_c.LostFocus
        TbValuta(CType(sender, TextBox))
    End Sub

#End Region

#Region "Finestre DX/SX: Scelte generali"
    Private Sub man_attivo_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles man_attivo_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The check box state is stored as an integer in the fT1 record that pi2_punStT maps to
        ' the current bar and field, then the staffe panel is rebuilt from that record.
        fT1(pi2_punStT(astacor_, campocor_)).man_attivo = InteroDaBooleano_(man_attivo_c.Checked)
        pannelloStaffe(-1, -1, -1)
    End Sub

    Private Sub solscala_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles solscala_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

#End Region

#Region "gestione diag_c SOLLECITAZIONI"
    Private Sub diagInt_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles diagInt_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pannelloSollecitazioniAgenti()
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

#End Region

#Region "Gruppo DIAGRAMMI"

    Private Sub unoDI_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unoDI_c.Click

        ' disattivaclick is set before DIcalc_c.Checked is changed, so DIcalc_c_CheckedChanged
        ' returns without calling it2_disattivoTutto; verification with diagrams runs only when
        ' DIcalc_c was not already checked.
        disattivaclick = 1

        If Not DIcalc_c.Checked Then
            DIcalc_c.Checked = True
            fm1_CalVerifica(True)
        End If

        attivaSoloUnDiagrammaSollecitazioni(10)

    End Sub

    Private Sub DIcalc_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DIcalc_c.CheckedChanged
        Dim caz2sw As Boolean = False

        If disattivaclick = 1 Then Exit Sub

        ' Checking calls it2_disattivoTutto; unchecking instead records whether diagInt_c is
        ' checked, and the left window is redrawn only in that case, after the stress panel is
        ' rebuilt.
        If DIcalc_c.Checked Then
            it2_disattivoTutto()
        Else
            caz2sw = diagInt_c.Checked
        End If

        pannelloSollecitazioniAgenti()

        If caz2sw Then
            disegnoFinestraSX(-1, -1, 0, 0)
        End If

    End Sub

    Private Sub DIpunticontorno_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DIpunticontorno_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub DIpuntiSol_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DIpuntiSol_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub DIscalaDifferenziata_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DIscalaDifferenziata_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        disegnoFinestraSX(-1, -1, 0, 0)

    End Sub

    Private Sub DInorMin_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInorMin_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        ' Minimum and maximum cannot both be off: unchecking the last one checks the other. That
        ' assignment fires the other handler, so the left window is drawn twice. If only max is on
        ' and the user clears it, min is set, its handler redraws, then this redraw follows.
        If Not DInorMin_c.Checked And Not DInorMax_c.Checked Then
            DInorMax_c.Checked = True
        End If

        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub DInorMax_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DInorMax_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub

        If Not DInorMin_c.Checked And Not DInorMax_c.Checked Then
            DInorMin_c.Checked = True
        End If

        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub


#End Region

#Region "COMANDI Gruppo DISEGNO"
    Private Sub m_copiaperCad2d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_copiaperCad2d.Click
        Dim nf As String
        Dim com0 As Integer

        ' The drawing is always written to the same file, appunto.grb, in the program directory,
        ' replacing any earlier copy; com0 = 0 only ends the handler early, with nothing after it.
        nf = gest.Gestionale.ge2_dir.dirpro & "\appunto.grb"
        salvaDisegno(nf, com0)
        If com0 = 0 Then Exit Sub

    End Sub

    Private Sub m_sfondoN_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sfondoN_B.Click
        fm1_sfondoN_B()
    End Sub

    Private Sub ts_sfondoN_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_sfondoN_B.Click
        fm1_sfondoN_B()
    End Sub

    Private Sub m_CalPassoStaffe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_CalPassoStaffe.Click
        fm1_calProgetto(1)
    End Sub

    ''' <summary>
    ''' Only the right window is redrawn for these two options; the text change fires on every
    ''' keystroke.
    ''' </summary>
    Private Sub visDiaFer_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles visDiaFer_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraDX(-1, -1, 0)
    End Sub

    Private Sub coprUtVal_c_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles coprUtVal_c.TextChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraDX(-1, -1, 0)
    End Sub

#End Region

#Region "Pannello INSTABILITA'"

    Private Sub SchedeInstabilitaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchedeInstabilitaToolStripMenuItem.Click
        ' The left window is redrawn after the dialog closes so it shows any changes made there.
        gestInstab.ShowDialog()
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub infagg_nessuna_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infagg_nessuna_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub infagg_staffatipo_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infagg_staffatipo_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

    Private Sub infagg_SchIns_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles infagg_SchIns_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0)
    End Sub

#End Region


#Region "Pannello Relazione"
    Private Sub attivaPanRelaz_c_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles attivaPanRelaz_c.CheckedChanged
        PanRelaz_c.Visible = attivaPanRelaz_c.Checked
    End Sub

    Private Sub m_legRelCal_Click(sender As Object, e As System.EventArgs) Handles m_legRelCal.Click
        Dim nf As String
        Dim r As Long
        nf = gest.Gestionale.ge2_dir.dirHel + "\pi_legendaRelCalcolo.pdf"
        ' The path is wrapped in quotes so a directory with spaces stays one argument; the window
        ' is hidden and the return value is not used.
        r = Shell("EXPLORER.EXE """ & nf & """", vbHide)
    End Sub

#End Region

#Region "bottini"

    Private Sub ts_EliminaPezziPerSewlezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_EliminaPezziPerSewlezione.Click
        attivaFunzioneOperativaPr(13)
    End Sub


    Private Sub lonDis_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lonDis_c.Click
        ' Database information is shown only when the input box holds "dbg", compared after
        ' trimming and in lower case; dgr(0) feeds the longitudinal window and dgr(1) the section
        ' window.
        If LCase(Trim(inptast_c.Text)) = "dbg" Then fg1_infoDatabase(dgr(0), "FINESTRA LONGITUDINALE")
    End Sub

    Private Sub sezdis_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sezdis_c.Click
        If LCase(Trim(inptast_c.Text)) = "dbg" Then fg1_infoDatabase(dgr(1), "FINESTRA SEZIONE")
    End Sub

#End Region

#Region "gestione STILI DI QUOTA"
    Private Sub m_gestFonQuote_Click(sender As Object, e As System.EventArgs) Handles m_gestFonQuote.Click
        Dim jv, ind As Integer
        Dim com0 As Integer
        Dim cstili As String


        ' One row per quote style (dqf.nroslq), nine columns, and four buttons; the Reset button
        ' pairs with the flagChiusura = 2 branch below.
        tll.rd1_impostazioniBase(com0, "Gestione stili quote", 0, dqf.nroslq, 9, 4, 1, "OK", "Annulla", "Applica", "Reset")

        If com0 = 0 Then Exit Sub

        tll.rd2_definisciColonna(0, com0, "DP", , "gestito da DolmenPlan", 3, 31)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, com0, "PDP", , "puntatore a stile di DolmenPlan", 0, 31, , 200, 1, 1, 30)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, com0, "alt.", , "altezza carattere", 11, 29, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(3, com0, "col.testo", , "colore testo", 1, 65, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(4, com0, "col.linee", , "colore linee", 1, 65, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(5, com0, "dia.p.", , "diametro pallino", 11, 29, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(6, com0, "dist.", , "distanza testo-quota", 11, 29, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(7, com0, "dec.", , "numero di decimali", 0, 29, , 100)
        If com0 = 0 Then Exit Sub
        tll.rd2_definisciColonna(8, com0, "Informazioni", , "informazioni aggiuntive", 21, 300)
        If com0 = 0 Then Exit Sub

        tll.rd3_assegnazionePuntatori(com0)
        If com0 = 0 Then Exit Sub

' The table structure is built once; each return to this label only refills the cells from dqf, so
' the dialog shows the values current at that moment.
Again:

        For jv = 0 To dqf.nroslq - 1
            ' Column 0 is 1 only when the drawing link is on (gn1_cad2dconnesso = 1) and the style
            ' has a nonzero ddpslq; this column is display only and never read back.
            If gn1_cad2dconnesso = 1 And dqf.ddpslq(jv) <> 0 Then
                ind = 1
            Else
                ind = 0
            End If

            tll.rd4_assegnaVariabile(jv, 0, ind)
            ' The pointer is shown counting from 1 and reduced by 1 when read back: stored 0 shows
            ' as 1, and an entered 3 is stored as 2.
            tll.rd4_assegnaVariabile(jv, 1, dqf.pdpslq(jv) + 1)

            tll.rd4_assegnaVariabile(jv, 2, dqf.altslq(jv))
            tll.rd4_assegnaVariabile(jv, 3, dqf.cotslq(jv))
            tll.rd4_assegnaVariabile(jv, 4, dqf.copslq(jv))
            tll.rd4_assegnaVariabile(jv, 5, dqf.dipslq(jv))
            tll.rd4_assegnaVariabile(jv, 6, dqf.ditslq(jv))
            tll.rd4_assegnaVariabile(jv, 7, dqf.decslq(jv))
            cstili = decsrizioneStileTestoQuote(dqf.pctslq(jv), dqf.desslq(jv), dqf.ddpslq(jv), dqf.pdpslq(jv))
            tll.rd4_assegnaVariabile(jv, 8, cstili)
        Next
        decsriStileTestoQuoteRiduciCampi(tll.datTaS, dqf.nroslq)
        GestTabelle_cond.ShowDialog()

        ' flagChiusura 2 asks for confirmation. Only a yes answer refills the defaults and, when
        ' linked, reloads the model and its styles; either answer then redraws and reopens the
        ' table.
        If tll.flagChiusura = 2 Then
            ind = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & vbCr & "Si desidera procedere ?", vbYesNo, "Attenzione!")
            If ind = vbYes Then
                riempiStiliQuota(com0)
                If com0 = 0 Then Exit Sub
                If gn1_cad2dconnesso = 1 Then
                    mdp.gr3_legModello(com0)
                    If com0 = 0 Then Exit Sub
                    gr7_aggiornaStiliQuotaDaDolmenplan(mdp)
                End If
            End If
            disegnoFinestraDX(-1, -1, 0)
            disegnoFinestraSX(-1, -1, 0, 0)
            GoTo Again
        ElseIf tll.flagChiusura = 1 Or tll.flagChiusura = 3 Then
            For jv = 0 To dqf.nroslq - 1
                tll.rd5_leggiVariabile(jv, 1, dqf.pdpslq(jv))
                dqf.pdpslq(jv) = dqf.pdpslq(jv) - 1
                tll.rd5_leggiVariabile(jv, 2, dqf.altslq(jv))
                tll.rd5_leggiVariabile(jv, 3, dqf.cotslq(jv))
                tll.rd5_leggiVariabile(jv, 4, dqf.copslq(jv))
                tll.rd5_leggiVariabile(jv, 5, dqf.dipslq(jv))
                tll.rd5_leggiVariabile(jv, 6, dqf.ditslq(jv))
                tll.rd5_leggiVariabile(jv, 7, dqf.decslq(jv))
            Next
            ' With the drawing link on, the model is reloaded after the edits and
            ' gr7_aggiornaStiliQuotaDaDolmenplan applies its styles; a failed load ends the
            ' handler before the redraw.
            If gn1_cad2dconnesso = 1 Then
                mdp.gr3_legModello(com0)
                If com0 = 0 Then Exit Sub
                gr7_aggiornaStiliQuotaDaDolmenplan(mdp)
            End If
            disegnoFinestraDX(-1, -1, 0)
            disegnoFinestraSX(-1, -1, 0, 0)
            If tll.salvaCustom = 1 Then
                fg1_salvaStiliQuota(com0)
            End If
        End If
        ' Value 3 applies the edits and then reopens the table, while value 1 applies them and
        ' closes.
        If tll.flagChiusura = 3 Then GoTo Again

    End Sub

#End Region

End Class
