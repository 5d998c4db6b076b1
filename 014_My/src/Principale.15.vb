' Routes the form's check box, list, text box, menu and button events to shared routines that edit
' asta, stirrup-field, StaffaTipo and bar data held in form-level arrays, save or open files, and
' redraw the left and right drawing windows. Most display handlers first test disattivaclick and
' do nothing while it is 1, so controls changed while that flag is raised cause no redraw. The
' three table editors follow one order: rd1 sets up the table, rd2 defines each column, rd3
' assigns pointers, rd4 loads the rows, GestTabelle_cond is shown, and rd5 reads values back. A
' zero status from any setup step ends the handler. Most handlers that change data call
' disegnoFinestraDX before disegnoFinestraSX; those that change bars pass 1 as the third argument
' of disegnoFinestraSX, and those that change stirrups pass 0.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Windows.Forms
Imports System.IO

Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the left window is redrawn; this option changes no data value here.
    ''' </summary>
    Private Sub lamLim_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lamLim_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub tabellaRisultati_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabellaRisultati_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' Unlike the other display toggles in this file, this one passes 1 as the fourth argument
        ' of disegnoFinestraSX.
        disegnoFinestraSX(-1, -1, 0, 1, 1)
    End Sub

    Private Sub percLimArm_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles percLimArm_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub unoNd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unoNd_c.Click
        ' Each of these buttons passes a fixed index to attivaSoloUnDiagrammaSollecitazioni: 0 to
        ' 6 in button order, then 9 for unolambda_c and 8 for unoperarm_c. None of them passes
        ' index 7.
        attivaSoloUnDiagrammaSollecitazioni(0)
    End Sub

    Private Sub unovyd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unovyd_c.Click
        attivaSoloUnDiagrammaSollecitazioni(1)
    End Sub

    Private Sub unovzd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unovzd_c.Click
        attivaSoloUnDiagrammaSollecitazioni(2)
    End Sub

    Private Sub unotd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unotd_c.Click
        attivaSoloUnDiagrammaSollecitazioni(3)
    End Sub

    Private Sub unomyd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unomyd_c.Click
        attivaSoloUnDiagrammaSollecitazioni(4)
    End Sub

    Private Sub unomzd_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unomzd_c.Click
        attivaSoloUnDiagrammaSollecitazioni(5)
    End Sub

    Private Sub unodefor_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unodefor_c.Click
        attivaSoloUnDiagrammaSollecitazioni(6)
    End Sub

    Private Sub unolambda_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unolambda_c.Click
        attivaSoloUnDiagrammaSollecitazioni(9)
    End Sub

    Private Sub unoperarm_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles unoperarm_c.Click
        attivaSoloUnDiagrammaSollecitazioni(8)
    End Sub


    Private Sub astaCor_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles astaCor_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        ' Passes the picked asta index with -1 in the field place, while campoCor_c passes -1 in
        ' the asta place. SelectedIndex is itself -1 when nothing is selected.
        attivaCampo(astaCor_c.SelectedIndex, -1)
    End Sub

    Private Sub campoCor_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles campoCor_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        attivaCampo(-1, campoCor_c.SelectedIndex)
    End Sub
    Private Sub m_calProgetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_calProgetto.Click
        fm1_calProgetto(0)
    End Sub

    Private Sub m_CalVerifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_CalVerifica.Click
        ' The check state of diagInt_c is passed straight through as the only argument of the
        ' check calculation.
        fm1_CalVerifica(diagInt_c.Checked)
    End Sub

    Private Sub vrdcs_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vrdcs_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub vrsd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vrsd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub vrcd_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vrcd_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub


    Private Sub vedgerarchia_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vedgerarchia_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub lamlimTesto_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lamlimTesto_c.Click
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_filNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filNuovo.Click
        fm1_nuovolavoro(0)
    End Sub
    Private Sub m_filSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalva.Click
        Dim st1 As Integer
        ' The target path is the working folder of the shared management object, a backslash and
        ' gn1_nompil, so gn1_nompil must hold a bare file name. The status returned in st1 is not
        ' checked.
        salvafile(p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, st1, "Relaz_Non_Presente", "Esec_Non_Presente")
    End Sub


    Private Sub m_filSalvConNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvConNome.Click
        Dim nomeFile As String = ""
        Dim st1 As Integer
        Dim dialogoSalvaConNome As New SaveFileDialog
        dialogoSalvaConNome.InitialDirectory = p_gest.gest.Gestionale.ge2_dir.dirlav
        ' Suggests nomebase_ of gn1_nompil plus .pls, the only extension the filter offers.
        dialogoSalvaConNome.FileName = VarBan.VarieBanali.nomebase_(gn1_nompil, 0) & ".pls"
        dialogoSalvaConNome.Filter = "PILASTRO  (*.PLS)|*.PLS"
        dialogoSalvaConNome.Title = "SALVA DATI PILASTRO"
        dialogoSalvaConNome.ShowDialog()
        nomeFile = dialogoSalvaConNome.FileName
        ' The dialog result is not read. A file name without a folder separator counts as no choice, and
        ' nothing is saved.
        If InStr(nomeFile, "\") + InStr(nomeFile, "/") = 0 Then Exit Sub
        salvafile(nomeFile, st1, "Relaz_Non_Presente", "Esec_Non_Presente")
    End Sub


    Private Sub m_filApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filApri.Click
        Dim st1 As Integer
        fm1_fileapri(st1)
    End Sub



    Private Sub m_resetSollecitazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_resetSollecitazioni.Click
        ' Both counters are zeroed before setta_solpre runs, so that routine works with both
        ' counts at zero.
        pcs_nrocas = 0
        po1_nrosol = 0 : setta_solpre()
    End Sub

    Private Sub mucima_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mucima_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        ' The check state is stored as an integer in nr1_muCima through InteroDaBooleano_ before
        ' pannelloDatiGenerali runs.
        nr1_muCima = VarBan.VarieBanali.InteroDaBooleano_(mucima_c.Checked)
        pannelloDatiGenerali()
    End Sub

    Private Sub m_campiStaffe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_campiStaffe.Click
        Dim ci1, ci2, di0 As Integer
        Dim st1, st5 As Integer
        ' The table has one row per asta and stirrup field, which is pi2_nroast * 3 rows, and five
        ' columns. A zero st1 after any setup call ends the handler before the table is shown.
        tll.rd1_impostazioniBase(st1, "CAMPI STAFFE", 2, pi2_nroast * 3, 5, 3, 0, "OK", "Annulla", "", "Applica", "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(0, st1, "ASTA", "", "numero asta", 0, 30, "", 1, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, st1, "CAMPO", "", "campo staffe", 21, 50, "", 1, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, st1, "D", "mm", "diametro campo", 0, 30, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(3, st1, "PASSO", "cm", "passo staffe", 11, 50, "", 0, 1, 0, 10, 1, 100)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(4, st1, "STF-TIPO", "", "numero staffa tipo", 0, 50, "", 0, 1, 1, pi2_nroStT, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd3_assegnazionePuntatori(st1)
        If st1 = 0 Then Exit Sub
        ' Repeats while the table closes with flagChiusura 2. Each pass reloads the rows from the
        ' arrays, so values applied in the previous pass reappear in the table.
        Do
            di0 = -1
            ' Rows are filled from the last asta down and, inside each asta, from field 2 down to
            ' field 0. With pi2_nroast = 2, row 0 is asta 2 field 2, row 2 is asta 2 field 0, and
            ' row 3 is asta 1 field 2. The read-back loop below must walk the same order.
            For ci1 = pi2_nroast - 1 To 0 Step -1
                For ci2 = 2 To 0 Step -1
                    di0 = di0 + 1
                    tll.rd4_assegnaVariabile(di0, 0, ci1 + 1)
                    tll.rd4_assegnaVariabile(di0, 1, Carpenteria.cr2_descampo_(ci2, 0))
                    ' Diameters are kept in cm and shown in mm, so 0.8 becomes 8. CInt rounds any
                    ' finer value to a whole mm.
                    tll.rd4_assegnaVariabile(di0, 2, CInt(pi2_diaStC(ci1, ci2) * 10))
                    tll.rd4_assegnaVariabile(di0, 3, pi2_pasStC(ci1, ci2))
                    ' StaffaTipo pointers are 0-based in pi2_punStT and shown 1-based, so pointer
                    ' 0 appears as 1.
                    tll.rd4_assegnaVariabile(di0, 4, pi2_punStT(ci1, ci2) + 1)
                Next
            Next
            GestTabelle_cond.ShowDialog()
            ' Values 1 and 2 of flagChiusura write the table back; any other value leaves the
            ' arrays as they were.
            If tll.flagChiusura = 1 Or tll.flagChiusura = 2 Then
                di0 = -1
                For ci1 = pi2_nroast - 1 To 0 Step -1
                    For ci2 = 2 To 0 Step -1
                        di0 = di0 + 1
                        ' Only columns 2 to 4 are read back. The asta and field columns act as row
                        ' labels, so edits to them have no effect.
                        tll.rd5_leggiVariabile(di0, 2, st5)
                        ' The / operator is floating division, so an entered 8 is stored as 0.8.
                        pi2_diaStC(ci1, ci2) = st5 / 10
                        tll.rd5_leggiVariabile(di0, 3, pi2_pasStC(ci1, ci2))
                        tll.rd5_leggiVariabile(di0, 4, st5)
                        ' Subtracting 1 restores the 0-based pointer, so an entered 1 is stored as
                        ' 0.
                        pi2_punStT(ci1, ci2) = st5 - 1
                    Next
                Next
                disegnoFinestraDX(-1, -1, 0, 1, 0)
                disegnoFinestraSX(-1, -1, 0, 0, 1)
            End If
        Loop While tll.flagChiusura = 2
    End Sub

    Private Sub attivaPanStaffe_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attivaPanStaffe_c.CheckedChanged
        ' Only shows or hides the stirrup panel. Unlike the display toggles, it has no
        ' disattivaclick guard and runs even while that flag is 1.
        PanStaffe_c.Visible = attivaPanStaffe_c.Checked
    End Sub

    Private Sub diacampo_c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles diacampo_c.GotFocus
        ' The three text boxes share TbGotFocus, TbKeyDown and TbValuta, each with 0 as the second
        ' argument where one is taken. Entry handling and evaluation on leaving the box are
        ' therefore the same for the diameter and pitch boxes.
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbGotFocus(tb, 0)
    End Sub

    Private Sub diacampo_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles diacampo_c.KeyDown
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbKeyDown(tb, e)
    End Sub

    Private Sub diacampo_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles diacampo_c.LostFocus
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbValuta(tb, 0)
    End Sub


    Private Sub diaPzz_c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles diaPzz_c.GotFocus
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbGotFocus(tb, 0)
    End Sub

    Private Sub diaPzz_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles diaPzz_c.KeyDown
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbKeyDown(tb, e)
    End Sub

    Private Sub diaPzz_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles diaPzz_c.LostFocus
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbValuta(tb, 0)
    End Sub


    Private Sub passoCampo_c_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles passoCampo_c.GotFocus
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbGotFocus(tb, 0)
    End Sub

    Private Sub passoCampo_c_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles passoCampo_c.KeyDown
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbKeyDown(tb, e)
    End Sub

    Private Sub passoCampo_c_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles passoCampo_c.LostFocus
        Dim tb As TextBox = DirectCast(sender, TextBox)
        TbValuta(tb, 0)
    End Sub

    Private Sub staffatipo_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles staffatipo_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        Dim Ni, Nj, ns As Integer
        ' The asta and field come from astacor_ and campocor_, and the type comes from the list. A
        ' -1 in any of them, such as an empty list selection, stops the handler before pi2_punStT
        ' is indexed.
        Ni = astacor_()
        Nj = campocor_()
        ns = staffatipo_c.SelectedIndex
        If Ni = -1 Or Nj = -1 Or ns = -1 Then Exit Sub
        ' The list index is stored as is, so the list order must match the 0-based StaffaTipo
        ' numbering.
        pi2_punStT(Ni, Nj) = ns
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub modVer_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles modVer_c.Click
        fm1_stt_pezzo_edita()
    End Sub

    Private Sub m_stt_aggVuota_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_aggVuota.Click
        fm1_stt_aggVuota()
    End Sub


    Private Sub m_stt_pezzo_modifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_pezzo_modifica.Click
        fm1_stt_pezzo_edita()
    End Sub

    Private Sub staffaPzz_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles staffaPzz_c.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        ' Changing the piece only refreshes the stirrup panel and the right window. No array is
        ' written and the left window is not redrawn.
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
    End Sub

    Private Sub m_sttPezzo_duplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sttPezzo_duplica.Click
        fm1_sttPezzo_duplica()
    End Sub
    Private Sub aggStT_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aggStT_c.Click
        fm1_stt_aggVuota()
    End Sub

    Private Sub dupStT_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupStT_c.Click
        fm1_stt_duplica()
    End Sub

    Private Sub eliStT_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eliStT_c.Click
        fm1_stt_elimina()
    End Sub
    Private Sub aggPzz_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aggPzz_c.Click
        fm1_sttPezzo_aggVuoto()
    End Sub

    Private Sub dupPzz_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dupPzz_c.Click
        fm1_sttPezzo_duplica()
    End Sub

    Private Sub eliPzz_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eliPzz_c.Click
        fm1_sttPezzo_elimina(-1, -1)
    End Sub

    Private Sub m_stt_insMoietta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_insMoietta.Click
        ' The numeric code selects the operating function that attivaFunzioneOperativaPr starts;
        ' the bar and assignment commands below use the same call with other codes.
        attivaFunzioneOperativaPr(51, "")
    End Sub

    Private Sub m_stt_insRettangolare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_insRettangolare.Click
        attivaFunzioneOperativaPr(52, "")
    End Sub

    Private Sub m_chiaveHard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_chiaveHard.Click
        Dim st00 As Integer = 0
        ' st00 becomes 1 only when inptast_c holds the word command in any letter case. It is
        ' passed with the process command line from VB.Command() to vg4_infoChiave.
        If LCase(inptast_c.Text) = "command" Then st00 = 1
        vg4_infoChiave(VB.Command(), st00)
    End Sub

    Private Sub m_infoSu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_infoSu.Click
        vg4_infosu()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        c_pannInfo.Visible = False
    End Sub

    Private Sub test_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles test_c.Click
        Dim st0 As String = ""
        ' Passes the current asta and field, plus the stirrup pitch of that asta at the column
        ' index that Carpenteria.cr2_pcstf_ returns for them. The text result comes back in st0
        ' and is shown in a message box.
        nr2_duttilitaverifica_(astacor_(), campocor_(), pi2_pasStC(astacor_(), Carpenteria.cr2_pcstf_(astacor_(), campocor_())), st0)
        mg3_messaggio(st0, "DUTTILITA' PILASTRO [NTC18 7.4.6.2.2]", 0, Me, "OK", "", -1, -1, -1, "CheckBox", vbCr)
    End Sub

    Private Sub m_filSalvDisegno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvDisegno.Click
        Dim nomeFile As String = ""
        Dim st12 As Integer
        Dim dialogoSalvaDisegno As New SaveFileDialog
        dialogoSalvaDisegno.InitialDirectory = p_gest.gest.Gestionale.ge2_dir.dirlav
        ' The suggested name comes from nomefileGrb_, and the dialog opens in the working folder.
        dialogoSalvaDisegno.FileName = nomefileGrb_("", 0)
        dialogoSalvaDisegno.Title = "FILE DISEGNO DA GENERARE - DOLMENPLAN"
        dialogoSalvaDisegno.ShowDialog()
        nomeFile = dialogoSalvaDisegno.FileName
        ' Same rule as for the project file: a name without a folder separator stops before salvaDisegno.
        ' A zero st12 ends the handler.
        If InStr(nomeFile, "\") + InStr(nomeFile, "/") = 0 Then Exit Sub
        salvaDisegno(nomeFile, st12)
        If st12 = 0 Then Exit Sub
    End Sub

    Private Sub defmin_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles defmin_c.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_filSalvatutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_filSalvatutto.Click
        Dim st1 As Integer
        ' The status returned in st1 is not read here, nor in fm1_relExnovo below.
        fm1_salvatutto(st1)
    End Sub
    Private Sub m_relExnovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_relExnovo.Click
        Dim st1 As Integer
        fm1_relExnovo(st1)
    End Sub
    Private Sub m_relEsist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_relEsist.Click
        ' Dir returns an empty string when no file matches the report name. In that case an
        ' information box (style 64) is shown and vg3_lanciaBloccoNote is not called.
        If Dir(nomeRelaz_()) = "" Then
            MsgBox("Relazione inesistente.", 64, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If
        vg3_lanciaBloccoNote(nomeRelaz_(), 0)
    End Sub

    Private Sub m_fer_insPerPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_insPerPunti.Click
        attivaFunzioneOperativaPr(1, "")
    End Sub

    Private Sub m_fer_insPerStrati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_insPerStrati.Click
        attivaFunzioneOperativaPr(2, "")
    End Sub

    Private Sub m_fer_insPolar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_insPolar.Click
        Dim st1 As Integer
        fm1_insferPolari(st1)
    End Sub

    Private Sub m_fer_elimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_elimina.Click
        attivaFunzioneOperativaPr(4, "")
    End Sub

    Private Sub m_fer_elimSovrapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_elimSovrapp.Click
        ' Removes overlapping bars across the data, then redraws both windows with 1 as the third
        ' argument of disegnoFinestraSX, as every bar-changing handler here does.
        fer_eliminasovrappostiTutti()
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub
    Private Sub m_fer_modifDia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_fer_modifDia.Click
        attivaFunzioneOperativaPr(5, "")
    End Sub
    Private Sub m_editaFerriAstaCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_editaFerriAstaCor.Click
        Dim ci1, st1 As Integer
        ' The table has one row per bar of the current asta and three columns. astacor_() is
        ' called again at every use, so the current asta must not change while the dialog is open,
        ' or rows would be read into a different asta.
        tll.rd1_impostazioniBase(st1, "FERRI ASTA " & CStr(astacor_() + 1), 1, fse(astacor_()).nroFer, 3, 5, 0, "OK", "Annulla", "", "Applica", "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(0, st1, "Z", "cm", "coordinata Z", 11, 80, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, st1, "Y", "cm", "coordinata Y", 11, 80, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, st1, "D", "mm", "diametro", 11, 30, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd3_assegnazionePuntatori(st1)
        If st1 = 0 Then Exit Sub
        Do
            For ci1 = 0 To fse(astacor_()).nroFer - 1
                tll.rd4_assegnaVariabile(ci1, 0, fse(astacor_()).Zfer(ci1))
                tll.rd4_assegnaVariabile(ci1, 1, fse(astacor_()).Yfer(ci1))
                ' Diameters are held in cm and edited in mm, so 1.6 is shown as 16.
                tll.rd4_assegnaVariabile(ci1, 2, fse(astacor_()).Dfer(ci1) * 10)
            Next
            GestTabelle_cond.ShowDialog()
            If tll.flagChiusura = 1 Or tll.flagChiusura = 2 Then
                ' The bar count is taken from the table's row count after closing. Rows added or
                ' removed in the dialog therefore change nroFer before the coordinates are read.
                fse(astacor_()).nroFer = tll.nrorig
                For ci1 = 0 To fse(astacor_()).nroFer - 1
                    tll.rd5_leggiVariabile(ci1, 0, fse(astacor_()).Zfer(ci1))
                    tll.rd5_leggiVariabile(ci1, 1, fse(astacor_()).Yfer(ci1))
                    ' The value is read in mm into Dfer and then divided by 10 in place, so 16
                    ' becomes 1.6.
                    tll.rd5_leggiVariabile(ci1, 2, fse(astacor_()).Dfer(ci1)) : fse(astacor_()).Dfer(ci1) = fse(astacor_()).Dfer(ci1) / 10
                Next
                disegnoFinestraDX(-1, -1, 0, 1, 0)
                disegnoFinestraSX(-1, -1, 1, 0, 1)
            End If
        Loop While tll.flagChiusura = 2
    End Sub
    Private Sub m_editaFerriTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_editaFerriTutti.Click
        Dim ci1, ci2, ci3, st1 As Integer
        ' Rows cover every bar of every asta, fer_nroferriTotale_() in all, in four columns.
        tll.rd1_impostazioniBase(st1, "FERRI DI TUTTE LE ASTE", 2, fer_nroferriTotale_(), 4, 5, 0, "OK", "Annulla", "", "Applica", "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(0, st1, "ASTA", "", "numero asta", 0, 40, "", 1, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, st1, "Z", "cm", "coordinata Z", 11, 80, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, st1, "Y", "cm", "coordinata Y", 11, 80, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd2_definisciColonna(3, st1, "D", "mm", "diametro", 11, 30, "", 0, 0, 0, 10, 0, 10)
        If st1 = 0 Then Exit Sub
        tll.rd3_assegnazionePuntatori(st1)
        If st1 = 0 Then Exit Sub
        Do
            ' ci3 is a running row index over all aste in order. With 3 bars on asta 1 and 2 on
            ' asta 2, rows 0 to 2 belong to asta 1 and rows 3 and 4 to asta 2.
            ci3 = 0
            For ci1 = 0 To pi2_nroast - 1
                For ci2 = 0 To fse(ci1).nroFer - 1
                    tll.rd4_assegnaVariabile(ci3, 0, ci1 + 1)
                    tll.rd4_assegnaVariabile(ci3, 1, fse(ci1).Zfer(ci2))
                    tll.rd4_assegnaVariabile(ci3, 2, fse(ci1).Yfer(ci2))
                    tll.rd4_assegnaVariabile(ci3, 3, fse(ci1).Dfer(ci2) * 10)
                    ci3 = ci3 + 1
                Next
            Next
            GestTabelle_cond.ShowDialog()
            If tll.flagChiusura = 1 Or tll.flagChiusura = 2 Then
                ' The read-back walks the same order using each asta's existing nroFer. Unlike the
                ' single-asta editor, the table therefore does not change bar counts, and the asta
                ' column is not read back.
                ci3 = 0
                For ci1 = 0 To pi2_nroast - 1
                    For ci2 = 0 To fse(ci1).nroFer - 1
                        tll.rd5_leggiVariabile(ci3, 1, fse(ci1).Zfer(ci2))
                        tll.rd5_leggiVariabile(ci3, 2, fse(ci1).Yfer(ci2))
                        tll.rd5_leggiVariabile(ci3, 3, fse(ci1).Dfer(ci2)) : fse(ci1).Dfer(ci2) = fse(ci1).Dfer(ci2) / 10
                        ci3 = ci3 + 1
                    Next
                Next
                disegnoFinestraDX(-1, -1, 0, 1, 0)
                disegnoFinestraSX(-1, -1, 1, 0, 1)
            End If
        Loop While tll.flagChiusura = 2
    End Sub


    Private Sub m_ferCopiaSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ferCopiaSel.Click
        attivaFunzioneOperativaPr(11, "")
    End Sub

    Private Sub m_ferCopiaTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_ferCopiaTutte.Click
        fm1_fercopiaTutte()
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub m_resetFerAstaCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_resetFerAstaCor.Click
        ' resetFerri gets the current asta index here, while the handler for all aste below passes
        ' -1 instead.
        resetFerri(astacor_())
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub c_resetAstTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_resetAstTutte.Click
        resetFerri(-1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)
    End Sub

    Private Sub m_stt_duplCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_duplCorrente.Click
        fm1_stt_duplica()
    End Sub

    Private Sub m_stt_dupZoneCrit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_dupZoneCrit.Click
        Dim ci1 As Integer
        ' Refuses when more than one StaffaTipo exists. With one or none it duplicates and then
        ' rewires every asta.
        If pi2_nroStT > 1 Then
            MsgBox("Comando effettuabile se e' presente una sola StaffaTipo.", 64, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If
        fm1_stt_duplica()
        ' For every asta, fields 0 and 2 point to StaffaTipo index 1 and field 1 points to index
        ' 0, so fields 0 and 2 share one type and field 1 uses the other.
        For ci1 = 0 To pi2_nroast - 1
            pi2_punStT(ci1, 0) = 1
            pi2_punStT(ci1, 1) = 0
            pi2_punStT(ci1, 2) = 1
        Next
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_stt_elimCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_elimCorrente.Click
        fm1_stt_elimina()
    End Sub

    Private Sub m_stt_elimOrfan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_elimOrfan.Click
        ' After removing StaffaTipo entries, the stirrup panel and both windows are refreshed from
        ' the changed data, as the duplicate-removal handler below also does.
        stf_eliminStTorfane()
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_stt_elimDoppie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_elimDoppie.Click
        stf_eliminStTdoppie()
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_stt_assegnSelezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_assegnSelezione.Click
        attivaFunzioneOperativaPr(12, "")
    End Sub

    Private Sub m_stt_assegnAstCorr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_assegnAstCorr.Click
        ' Passes -1 as the only argument. Only the left window is redrawn afterwards, unlike the
        ' stirrup commands above that also redraw the right one.
        fm1_stt_assegnaAcampiAsta(-1)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    Private Sub m_stt_assegnAstTutte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stt_assegnAstTutte.Click
        fm1_stt_assegnaAasteTutte()
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

End Class
