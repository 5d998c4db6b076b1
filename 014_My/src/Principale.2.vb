' Wires the drawing windows' context menu and menu bar to view commands, and adds handlers for StT
' and pezzo editing, calculation runs, and opening and saving files. The context menu runs in two
' steps. cms2_apri records the right-clicked control in cms1_origine, labels the entries and shows
' cmStrip. Each Cms_n click then calls cms2_chiudi(n), which acts only while cms1_origine is still
' lonDis_c or sezdis_c. Most editing handlers call a routine that sets ritorno, stop when it is 0,
' and otherwise refresh pannelloStaffe and redraw both windows. The shared state they work on is
' the pi2_* tables, indexed by astacor_ and campocor_.
Imports VarBan.VarieBanali
Imports p_gest.gest

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

    Protected WithEvents m_infoDuttilita As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Only lonDis_c and sezdis_c get the menu. For any other control the origin is cleared, so a
    ''' later click falls through cms2_chiudi without acting. The menu opens at mouseMoveX and
    ''' mouseMoveY, relative to the clicked control.
    ''' </summary>
    Sub cms2_apri(ByVal nomogg As Control)
        'apre cms x il control in input
        cms1_origine = nomogg
        If nomogg Is lonDis_c Or nomogg Is sezdis_c Then
            ' Only six labels are passed, so cms3_impostatesti hides entries 6 to 9.
            cms3_impostatesti("Ottimizza    CTRL+O", "Zoom in       CTRL+Z", "Zoom out", "Sposta        CTRL+S", "Ridisegna    CTRL+R", "Precedente CTRL+P")
            cmStrip.Show(nomogg, mouseMoveX, mouseMoveY)
        Else
            cms1_origine = Nothing
        End If
    End Sub
    ''' <summary>
    ''' punrig 0 to 5 maps to the six view actions, in the same order as the labels set in
    ''' cms2_apri. Indexes 6 to 9 run nothing but still clear the origin.
    ''' </summary>
    Sub cms2_chiudi(ByVal punrig As Integer)
        'gestisce il rientro dal menu a tendina
        If cms1_origine Is lonDis_c Or cms1_origine Is sezdis_c Then
            If punrig = 0 Then
                fm1_ottimizza()
            ElseIf punrig = 1 Then
                'zoom in
                fm1_zoomin()
            ElseIf punrig = 2 Then
                'zoom out
                fm1_zoomout()
            ElseIf punrig = 3 Then
                'sposta
                fm1_sposta()
            ElseIf punrig = 4 Then
                'ridisegna
                fm1_ridisegna()
            ElseIf punrig = 5 Then
                fm1_precedente()
            End If

            ' Clearing the origin after each action means a second click needs a new cms2_apri
            ' first.
            cms1_origine = Nothing
        End If
    End Sub
    ''' <summary>
    ''' An empty string hides its entry, so a call with fewer arguments hides all the trailing
    ''' entries. For example, three labels show Cms_0 to Cms_2 and hide Cms_3 to Cms_9.
    ''' </summary>
    Sub cms3_impostatesti(Optional ByVal str0 As String = "", Optional ByVal str1 As String = "", Optional ByVal str2 As String = "", Optional ByVal str3 As String = "", Optional ByVal str4 As String = "", Optional ByVal str5 As String = "", Optional ByVal str6 As String = "", Optional ByVal str7 As String = "", Optional ByVal str8 As String = "", Optional ByVal str9 As String = "")
        'imposta i testi del menu contestuale (strip)
        If str0 = "" Then
            cms3_indice_(0).Visible = False
        Else
            cms3_indice_(0).Visible = True
            cms3_indice_(0).Text = str0
        End If
        If str1 = "" Then
            cms3_indice_(1).Visible = False
        Else
            cms3_indice_(1).Visible = True
            cms3_indice_(1).Text = str1
        End If
        If str2 = "" Then
            cms3_indice_(2).Visible = False
        Else
            cms3_indice_(2).Visible = True
            cms3_indice_(2).Text = str2
        End If

        If str3 = "" Then
            cms3_indice_(3).Visible = False
        Else
            cms3_indice_(3).Visible = True
            cms3_indice_(3).Text = str3
        End If

        If str4 = "" Then
            cms3_indice_(4).Visible = False
        Else
            cms3_indice_(4).Visible = True
            cms3_indice_(4).Text = str4
        End If

        If str5 = "" Then
            cms3_indice_(5).Visible = False
        Else
            cms3_indice_(5).Visible = True
            cms3_indice_(5).Text = str5
        End If
        If str6 = "" Then
            cms3_indice_(6).Visible = False
        Else
            cms3_indice_(6).Visible = True
            cms3_indice_(6).Text = str6
        End If
        If str7 = "" Then
            cms3_indice_(7).Visible = False
        Else
            cms3_indice_(7).Visible = True
            cms3_indice_(7).Text = str7
        End If
        If str8 = "" Then
            cms3_indice_(8).Visible = False
        Else
            cms3_indice_(8).Visible = True
            cms3_indice_(8).Text = str8
        End If
        If str9 = "" Then
            cms3_indice_(9).Visible = False
        Else
            cms3_indice_(9).Visible = True
            cms3_indice_(9).Text = str9
        End If
    End Sub
    ''' <summary>
    ''' Any punrig outside 0 to 8, including negative values and values above 9, returns Cms_9.
    ''' </summary>
    Function cms3_indice_(ByVal punrig As Integer) As ToolStripMenuItem
        'in input il numero della riga della strip da restituire
        If punrig = 0 Then
            cms3_indice_ = Cms_0
        ElseIf punrig = 1 Then
            cms3_indice_ = Cms_1
        ElseIf punrig = 2 Then
            cms3_indice_ = Cms_2
        ElseIf punrig = 3 Then
            cms3_indice_ = Cms_3
        ElseIf punrig = 4 Then
            cms3_indice_ = Cms_4
        ElseIf punrig = 5 Then
            cms3_indice_ = Cms_5
        ElseIf punrig = 6 Then
            cms3_indice_ = Cms_6
        ElseIf punrig = 7 Then
            cms3_indice_ = Cms_7
        ElseIf punrig = 8 Then
            cms3_indice_ = Cms_8
        Else
            cms3_indice_ = Cms_9
        End If
    End Function
    ''' <summary>
    ''' Each handler passes its own index, the same index cms3_indice_ uses for that item, so the
    ''' label text and the action stay paired.
    ''' </summary>
    Private Sub Cms_0_Click(sender As Object, e As EventArgs) Handles Cms_0.Click
        cms2_chiudi(0)
    End Sub

    Private Sub Cms_1_Click(sender As Object, e As EventArgs) Handles Cms_1.Click
        cms2_chiudi(1)
    End Sub

    Private Sub Cms_2_Click(sender As Object, e As EventArgs) Handles Cms_2.Click
        cms2_chiudi(2)
    End Sub

    Private Sub Cms_3_Click(sender As Object, e As EventArgs) Handles Cms_3.Click
        cms2_chiudi(3)
    End Sub

    Private Sub Cms_4_Click(sender As Object, e As EventArgs) Handles Cms_4.Click
        cms2_chiudi(4)
    End Sub

    Private Sub Cms_5_Click(sender As Object, e As EventArgs) Handles Cms_5.Click
        cms2_chiudi(5)
    End Sub

    Private Sub Cms_6_Click(sender As Object, e As EventArgs) Handles Cms_6.Click
        cms2_chiudi(6)
    End Sub

    Private Sub Cms_7_Click(sender As Object, e As EventArgs) Handles Cms_7.Click
        cms2_chiudi(7)
    End Sub

    Private Sub Cms_8_Click(sender As Object, e As EventArgs) Handles Cms_8.Click
        cms2_chiudi(8)
    End Sub

    Private Sub Cms_9_Click(sender As Object, e As EventArgs) Handles Cms_9.Click
        cms2_chiudi(9)
    End Sub

    ''' <summary>
    ''' The menu bar items call the same actions directly, with no check on cms1_origine.
    ''' </summary>
    Private Sub OttimizzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OttimizzaToolStripMenuItem.Click
        fm1_ottimizza()
    End Sub

    Private Sub ZoomInToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomInToolStripMenuItem.Click
        fm1_zoomin()
    End Sub

    Private Sub ZoomOutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZoomOutToolStripMenuItem.Click
        fm1_zoomout()
    End Sub

    Private Sub SpostaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostaToolStripMenuItem.Click
        fm1_sposta()
    End Sub

    Private Sub RidisegnaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RidisegnaToolStripMenuItem.Click
        fm1_ridisegna()
    End Sub

    Private Sub PrecedenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrecedenteToolStripMenuItem.Click
        fm1_precedente()
    End Sub

    ''' <summary>
    ''' Identical to fm1_ridisegna except that the fourth argument to disegnoFinestraAttiva is 1
    ''' instead of 0. Both act on the window returned by finCorrente_().
    ''' </summary>
    Sub fm1_ottimizza()
        disegnoFinestraAttiva(finCorrente_(), -1, -1, 1, 1)
    End Sub
    ''' <summary>
    ''' Zoom in, zoom out and sposta select modes 1, 2 and 3 of attivaFunzioneVisualizzaPr.
    ''' fm1_nuovolavoro resets the mode with 0.
    ''' </summary>
    Sub fm1_zoomin()
        attivaFunzioneVisualizzaPr(1)
    End Sub
    Sub fm1_zoomout()
        attivaFunzioneVisualizzaPr(2)
    End Sub
    Sub fm1_sposta()
        attivaFunzioneVisualizzaPr(3)
    End Sub
    Sub fm1_ridisegna()
        disegnoFinestraAttiva(finCorrente_(), -1, -1, 0, 1)
    End Sub
    Sub fm1_precedente()
        Dim i1 As Integer
        ' funattVisualizzaPr 1 is the mode set by fm1_zoomin.
        If funattVisualizzaPr = 1 Then Exit Sub 'non attivo il comando durante zoom in
        i1 = finCorrente_()
        ' Swapping instead of assigning makes the command a toggle: calling it twice restores
        ' xOri, yOri and scala to their values before the first call.
        scambio(dgr(i1).xOri, dgr(i1).xOrPre)
        scambio(dgr(i1).yOri, dgr(i1).yOrPre)
        scambio(dgr(i1).scala, dgr(i1).scalPre)
        ' rb2_spostapuntoform runs after all three swaps and before the redraw, so it sees the
        ' restored values.
        dgr(i1).rb2_spostapuntoform()
        disegnoFinestraAttiva(i1, -1, -1, 0, 1)

    End Sub

    Sub fm1_calProgetto(Optional ByVal soloPassoStaffe As Integer = 0)
        ' The wait cursor wraps progettoPilastro, and soloPassoStaffe is passed through unchanged
        ' (default 0).
        Cursor.Current = Cursors.WaitCursor
        progettoPilastro(1, soloPassoStaffe)
        Cursor.Current = Cursors.Default
    End Sub
    Sub fm1_CalVerifica(ByVal diagrammiInterazione As Boolean)
        Dim ritorno As Integer

        Cursor.Current = Cursors.WaitCursor

        ' it2_principale runs only when it is asked for and po1_nrosol is positive. Otherwise
        ' ritorno keeps its default of 0 until verificaTutto sets it.
        If diagrammiInterazione And po1_nrosol > 0 Then
            it2_principale(ritorno)
        End If
        verificaTutto(ritorno)

        ' Both branches end by restoring the default cursor, so the result of ritorno does not
        ' change what the method does.
        If ritorno = 0 Then
        Else
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Order matters. fse data is copied and the StT pointers are assigned before
    ''' aggiustacampistaffe runs, and only then are the panel and drawings refreshed. This is the
    ''' only left-window redraw here with a third argument of 1.
    ''' </summary>
    Sub fm1_CampocorrPilastro()
        fm1_fercopiaTutte()
        fm1_stt_assegnaAasteTutte()
        aggiustacampistaffe()

        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 1, 0, 1)

    End Sub
    Sub fm1_fercopiaTutte()
        Dim i As Integer
        ' fse(astacor_) is the source, so the current asta is skipped. It is copied only into the
        ' other aste that have the same pi2_punsez value.
        For i = 0 To pi2_nroast - 1
            If i <> astacor_() Then
                If pi2_punsez(astacor_) = pi2_punsez(i) Then
                    fer_copiaDatabase(fse(astacor_), fse(i))
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' With punstt left at -1, both indexes come from the current selection. If punstt is given but
    ''' punpzz is not, punpzz stays -1 when it is passed on.
    ''' </summary>
    Sub fm1_sttPezzo_elimina(Optional ByVal punstt As Integer = -1, Optional ByVal punpzz As Integer = -1)
        Dim ritorno As Integer
        If punstt = -1 Then
            punstt = staffaTipocor_()
            punpzz = staffaPezzocor_()
        End If
        stf_pezzo_elimina(punstt, punpzz, ritorno)
        If ritorno = 0 Then Exit Sub
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    Sub fm1_sttPezzo_duplica()
        Dim ritorno As Integer
        stf_pezzo_duplica(staffaTipocor_(), staffaPezzocor_(), ritorno)
        If ritorno = 0 Then Exit Sub
        ' nroPzz - 1 selects the last pezzo of the current type. For example, with 4 pezzi the
        ' panel gets index 3.
        pannelloStaffe(-1, -1, fT1(staffaTipocor_()).nroPzz - 1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    Sub fm1_sttPezzo_aggVuoto()
        Dim ritorno As Integer
        stf_pezzo_aggiungiVuoto(staffaTipocor_(), ritorno, "", -1)
        If ritorno = 0 Then Exit Sub
        ' Same selection rule as fm1_sttPezzo_duplica: the panel moves to index nroPzz - 1.
        pannelloStaffe(-1, -1, fT1(staffaTipocor_()).nroPzz - 1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    Sub fm1_stt_elimina()
        ' No ritorno is checked, so the panel and both windows are always refreshed.
        stf_eliminaStT(pi2_punStT(astacor_, campocor_), -1)
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub
    Sub fm1_stt_duplica()
        Dim ritorno As Integer
        ' When the current campo has no StT (-1), an empty one is added instead of a copy.
        If pi2_punStT(astacor_, campocor_) = -1 Then
            stf_aggiungiVuota(ritorno)
            If ritorno = 0 Then Exit Sub
        Else
            stf_duplica(pi2_punStT(astacor_, campocor_), ritorno)
            If ritorno = 0 Then Exit Sub
        End If
        ' Either path leaves the current campo pointing at the last index. For example, if
        ' pi2_nroStT is now 3, the pointer becomes 2.
        pi2_punStT(astacor_, campocor_) = pi2_nroStT - 1
        pannelloStaffe(-1, -1, -1)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    Sub fm1_stt_assegnaAcampoDato(ByVal punast As Integer, ByVal puncam As Integer)
        ' The current asta and campo is the source, so it is never overwritten.
        If punast = astacor_ And puncam = campocor_ Then Exit Sub
        pi2_punStT(punast, puncam) = pi2_punStT(astacor_, campocor_)
        ' Step and diameter are copied only when the target's values are unusable: a step below 1
        ' or a diameter under 1e-7. Valid values already on the target are kept.
        If pi2_pasStC(punast, puncam) < 1 Or pi2_diaStC(punast, puncam) < 0.0000001 Then
            pi2_pasStC(punast, puncam) = pi2_pasStC(astacor_, campocor_)
            pi2_diaStC(punast, puncam) = pi2_diaStC(astacor_, campocor_)
        End If

    End Sub
    ''' <summary>
    ''' Passing -1 means the current asta. The loop covers campi 0 to 2.
    ''' </summary>
    Sub fm1_stt_assegnaAcampiAsta(Optional ByVal punast As Integer = -1)
        Dim puncam As Integer
        If punast = -1 Then punast = astacor_()
        For puncam = 0 To 2
            fm1_stt_assegnaAcampoDato(punast, puncam)
        Next
    End Sub
    Sub fm1_stt_assegnaAasteTutte()
        Dim punast As Integer
        ' Only aste whose pi2_punsez matches that of the current asta are changed.
        For punast = 0 To pi2_nroast - 1
            If pi2_punsez(punast) = pi2_punsez(astacor_) Then
                fm1_stt_assegnaAcampiAsta(punast)
            End If
        Next
    End Sub
    Sub fm1_stt_aggVuota()
        Dim ritorno As Integer
        stf_aggiungiVuota(ritorno)
        If ritorno = 0 Then Exit Sub
        ' The new StT goes to the current campo, with diameter pr1.VuteD(19) / 10 and step 10.
        pi2_punStT(astacor_, campocor_) = pi2_nroStT - 1
        pi2_diaStC(astacor_, campocor_) = pr1.VuteD(19) / 10
        pi2_pasStC(astacor_, campocor_) = 10
        pannelloStaffe(-1, -1, -1)
        ' The toggle is checked so that the panel holding the new entry is on.
        attivaPanStaffe_c.Checked = True
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    Sub fm1_stt_pezzo_edita()
        Dim i, j As Integer, i1 As Integer
        Dim ritorno As Integer
        j = staffaTipocor_()
        i1 = staffaPezzocor_()
        ' The last argument, True, is passed to the index check. Any error ends the edit before
        ' the grid is built.
        stf_stt_e_pezzo_controllaIndici(j, i1, ritorno, True)
        If ritorno = 0 Then Exit Sub ' ESCO SE ERRORI NELL UDT
        ' The title uses 1-based numbers: j = 0 and i1 = 2 give "STAFFA TIPO 1 - PEZZO 3". The
        ' grid starts with nroVeS rows and 3 columns.
        tll.rd1_impostazioniBase(ritorno, "COORDINATE STAFFA TIPO " & CStr(j + 1) & _
                                 " - PEZZO " & CStr(i1 + 1), 1, fT1(j).nroVeS(i1), 3, 5, 0, "OK", "Annulla", "", "Applica", _
                                 "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

        If ritorno = 0 Then Exit Sub
        ' The three columns Z, Y and R match the three arrays Zstf, Ystf and Rstf that are loaded
        ' and read back below. Each setup step stops the edit if ritorno is 0.
        tll.rd2_definisciColonna(0, ritorno, "Z", "", "coordinata Z", 11, 50, "", 0, 0, 0, 10, 0, 10)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, ritorno, "Y", "", "coordinata Y", 11, 50, "", 0, 0, 0, 10, 0, 10)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, ritorno, "R", "", "raggio R", 11, 50, "", 0, 0, 0, 10, 0, 10)
        If ritorno = 0 Then Exit Sub
        tll.rd3_assegnazionePuntatori(ritorno)
        If ritorno = 0 Then Exit Sub

        Do
            ' The values are reloaded on every pass, so after a flagChiusura of 2 the dialog
            ' reopens with the data just written back.
            For i = 0 To fT1(j).nroVeS(i1) - 1
                tll.rd4_assegnaVariabile(i, 0, fT1(j).Zstf(i1, i))
                tll.rd4_assegnaVariabile(i, 1, fT1(j).Ystf(i1, i))
                tll.rd4_assegnaVariabile(i, 2, fT1(j).Rstf(i1, i))
            Next
            disegnoFinestraDX(-1, -1, 0, 1, 1)
            'si apre  form certa della griglia
            GestTabelle_cond.ShowDialog()

            If tll.flagChiusura = 1 Or tll.flagChiusura = 2 Then
                ' The row count is taken from tll.nrorig, so the number of points can grow or
                ' shrink. nroVeS is updated before the read-back loop uses it as its bound.
                fT1(j).nroVeS(i1) = tll.nrorig
                For i = 0 To fT1(j).nroVeS(i1) - 1
                    tll.rd5_leggiVariabile(i, 0, fT1(j).Zstf(i1, i))
                    tll.rd5_leggiVariabile(i, 1, fT1(j).Ystf(i1, i))
                    tll.rd5_leggiVariabile(i, 2, fT1(j).Rstf(i1, i))
                Next


                pannelloStaffe(-1, -1, -1)
                disegnoFinestraSX(-1, -1, 0, 0, 1)

            End If
            ' Only flagChiusura 2 repeats the loop. Any other value ends it, and values other than
            ' 1 or 2 leave the data unchanged.
            If Not tll.flagChiusura = 2 Then Exit Do
            disegnoFinestraDX(-1, -1, 0, 1, 1)
        Loop

        ' After the loop the right window is redrawn with a last argument of 0, in place of the 1
        ' used while the dialog is open.
        disegnoFinestraDX(-1, -1, 0, 1, 0)

    End Sub
    ''' <summary>
    ''' ritorno is taken by value and is used only as an argument to both redraws. Order matters:
    ''' the database is reset, then the title is set, then the zoom mode is reset, then both groups
    ''' of initial settings are applied before drawing.
    ''' </summary>
    Sub fm1_nuovolavoro(ByVal ritorno As Integer)
        resetDatabase()
        Me.Text = Gestionale.ge3_intestazioneprogramma_(Gestionale.ge2_dir.dirlav, gn1_nompil, False)
        'imposto zoom in uscita
        attivaFunzioneVisualizzaPr(0)
        impostazioniInizialiFisse()
        impostazioniInizialiPannelli()

        'aggiorna disegni
        disegnoFinestraDX(-1, -1, 1, ritorno, 0)
        disegnoFinestraSX(-1, -1, 1, 1, ritorno)
    End Sub
    Sub fm1_fileapri(ByRef ritorno As Integer)
        Dim dialogApriFile As New System.Windows.Forms.OpenFileDialog
        Dim filestro As String
        filestro = ""
        dialogApriFile.InitialDirectory = Gestionale.ge2_dir.dirlav
        ' The suggested name comes from nomebase_(gn1_nompil, 0) plus ".pls", and the search
        ' starts in the working directory.
        dialogApriFile.FileName = nomebase_(gn1_nompil, 0) + ".pls"
        dialogApriFile.Filter = "PILASTRO  (*.PLS)|*.PLS"
        dialogApriFile.Title = "APRI FILE PILASTRO"
        dialogApriFile.ShowDialog()
        filestro = dialogApriFile.FileName

        ' The dialog result is not read; a name without a folder separator is taken as no file chosen,
        ' since a chosen file comes back as a full path.
        If InStr(filestro, "\") + InStr(filestro, "/") = 0 Then Exit Sub
        apriFilPilastro(filestro, ritorno)
        ' c_pannInfo is hidden once apriFilPilastro returns, whatever value ritorno has.
        c_pannInfo.Visible = False

    End Sub
    Sub fm1_salvatutto(ByRef ritorno As Integer)
        Dim path1, nom1grb, nom2rel As String
        Cursor.Current = Cursors.WaitCursor
        ' path1 is the working directory joined with gn1_nompil.
        path1 = Gestionale.ge2_dir.dirlav + "\" + gn1_nompil
        nom1grb = nomefileGrb_("", 1)
        nom2rel = nomeRelaz_()
        ' The steps run in order: verify, save the drawing, copy the temporary relazione to
        ' nom2rel, save the file, then update pannelloSalvaTutto. A ritorno of 0 at any checked
        ' step jumps to ese_, which only restores the cursor.
        verificaTutto(ritorno)
        If ritorno = 0 Then GoTo ese_
        salvaDisegno(nom1grb, ritorno)
        If ritorno = 0 Then GoTo ese_
        ' FileCopy sets no ritorno, so its result is not checked like the steps around it.
        FileCopy(gn1_relaz_tmp, nom2rel)
        salvafile(path1, ritorno, nom2rel, nom1grb)
        If ritorno = 0 Then GoTo ese_
        pannelloSalvaTutto(path1, nom1grb, nom2rel)
        Cursor.Current = Cursors.Default
        Exit Sub
ese_:
        Cursor.Current = Cursors.Default
        Exit Sub
    End Sub
    Sub fm1_relExnovo(ByRef ritorno As Integer)
        Dim dialogSalva As New System.Windows.Forms.SaveFileDialog
        Dim filestro As String
        filestro = ""
        Cursor.Current = Cursors.WaitCursor

        dialogSalva.InitialDirectory = Gestionale.ge2_dir.dirlav
        dialogSalva.FileName = nomebase_(gn1_nompil, 0) + ".txt"
        dialogSalva.Filter = "RELAZIONE  (*.TXT)|*.TXT"
        dialogSalva.Title = "FILE RELAZIONE DA GENERARE"
        dialogSalva.ShowDialog()
        filestro = dialogSalva.FileName

        ' A name without a folder separator is taken as no file chosen.
        If InStr(filestro, "\") + InStr(filestro, "/") = 0 Then Exit Sub

        ' Verification runs before the copy, so gn1_relaz_tmp holds the verified relazione when it
        ' is copied to the chosen file.
        verificaTutto(ritorno)
        If ritorno = 0 Then GoTo ese_
        FileCopy(gn1_relaz_tmp, filestro)
        ' The copied file is passed to vg3_lanciaBloccoNote only if Dir finds it at the chosen
        ' path.
        If Not Dir(filestro) = "" Then
            vg3_lanciaBloccoNote(filestro, 0)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
ese_:

        Cursor.Current = Cursors.Default
        Exit Sub

    End Sub
    Sub fm1_sezioni()
        ' SezioInp is modal, so both windows are redrawn only after it closes.
        SezioInp.ShowDialog()
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
End Class
