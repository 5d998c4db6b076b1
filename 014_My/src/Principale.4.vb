' Routes mouse events from the form's two drawing PictureBoxes: the control named sezdis_c is
' window 1 and any other is window 0, and the mode fields funattVisualizzaPr, operazVisualizzaPr,
' funattOperativaPr and operazOperativaPr decide what each event does. FinMouseMove stores the
' last pixel position in mouseMoveX/Y and its converted coordinates in mouseMovRX/RY, drives
' panning and rubber-band feedback, and writes the coordinate readouts. FinMouseDown mostly reads
' those stored coordinates rather than the event's own, so its operations rely on a mouse move
' having run before the click. The two-click operating modes keep their first point in
' z1OpePr/y1OpePr with the step flag at 1 until the second click completes them and sets it back
' to 0.
Option Strict Off
Option Explicit On

Imports p_gest
Imports VarBan
Imports v2d

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione variabili"

#End Region


#Region "STANDARD PER GESTIONE FINESTRE"
    ''' <summary>
    ''' Handles a move over either drawing, updating the shared position fields, then panning,
    ''' rubber band or snap feedback, then the readouts.
    ''' </summary>
    Sub FinMouseMove(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim IP1, I1 As Integer
        Dim parag, AD1, msg1 As String
        Dim nsel As Integer
        Dim indasta As Integer


        'Tracciamento delle coordinate nella barra di stato
        nsel = solCas_c.SelectedIndex
        msg1 = ""
        ' One-shot flag: the first move after it is set to 1 puts keyboard focus on inptast_c,
        ' then clears it so later moves leave focus alone.
        If mouseMovePrimoPassaggio = 1 Then
            mouseMovePrimoPassaggio = 0
            inptast_c.Focus()
        End If
        ' The same 0/1 index selects the dgr element used below and, further down, the label of
        ' the vertical coordinate.
        If nomogg.Name = "sezdis_c" Then
            mouseMoveF = 1
        Else
            mouseMoveF = 0
        End If
        ' A move to the same pixel returns at once, so nothing is redrawn and the readouts keep
        ' their last text.
        If e.X = mouseMoveX And e.Y = mouseMoveY Then Exit Sub
        mouseMoveX = e.X
        mouseMoveY = e.Y
        ' Converted coordinates are kept in shared fields so FinMouseDown can reuse the position
        ' of the last move.
        mouseMovRX = dgr(mouseMoveF).xReale_(mouseMoveX)
        mouseMovRY = dgr(mouseMoveF).yReale_(mouseMoveY)
        informa_c.Text = ""
        ' Panning only follows the window where it started: the origin shifts by the pixel delta
        ' since the stored press point, which is then advanced so each move adds only its own
        ' step; e.g. press at 100,50 then move to 110,45 shifts the origin by +10,-5.
        If funattVisualizzaPr = 4 And finestrVisualizzaPr = mouseMoveF Then
            dgr(mouseMoveF).xOri = dgr(mouseMoveF).xOri + (e.X - mouseDownX)
            dgr(mouseMoveF).yOri = dgr(mouseMoveF).yOri + (e.Y - mouseDownY)
            mouseDownX = e.X
            mouseDownY = e.Y
            disegnoFinestraAttiva(mouseMoveF, -1, -1, 0, 1)
            ' Returning here skips the coordinate and moment readouts while panning.
            Exit Sub
        End If
        ' Modes 1 to 3 draw the rubber band only in the window of their first click; a move over
        ' the other window falls through to the operating-mode branches.
        If finestrVisualizzaPr = mouseMoveF And (funattVisualizzaPr = 1 Or funattVisualizzaPr = 2 Or funattVisualizzaPr = 3) Then
            dgr(mouseMoveF).rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, 1, 1)
        ElseIf mouseMoveF = 1 And funattOperativaPr = 1 Then
            'AGGANCIO SUL FERRO O SU UN VERTICE DEL PILASTRO
            AD1 = "|centriarchi|verticisegmenti|lungosegmencm=" + CStr(Val(passotrafer_c.Text)) + "|lungosegmenti|"
            ' Snap for mode 1 on window 1: the first keyword list carries the step read from
            ' passotrafer_c, the second lists the entity descriptions to snap to; IP1 and msg1 are
            ' then passed to the rubber band and the info plot.
            dgr(mouseMoveF).rb2_aggancioPunto(mouseMovRX, mouseMovRY, AD1, "|descri=cerchioferro|descri=contornocopriferro|", IP1, mouseMoveX, mouseMoveY, msg1)
            dgr(mouseMoveF).rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, IP1, 0)
            dgr(mouseMoveF).rb2_aggancPuntPlottoInfo(nomogg, mouseMovRX, mouseMovRY, IP1, msg1)
        ElseIf mouseMoveF = 1 And (funattOperativaPr = 2 Or funattOperativaPr = 51 Or funattOperativaPr = 52) Then
            ' Modes 2, 51 and 52 snap with "|tutti|" in both lists and an empty message.
            dgr(mouseMoveF).rb2_aggancioPunto(mouseMovRX, mouseMovRY, "|tutti|", "|tutti|", IP1, mouseMoveX, mouseMoveY, "")
            dgr(mouseMoveF).rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, IP1, 0)
        ElseIf mouseMoveF = 1 And (funattOperativaPr = 4 Or funattOperativaPr = 5 Or funattOperativaPr = 13) Then
            ' Modes 4, 5 and 13 make no snap call, so IP1 still holds its initial 0 here.
            dgr(mouseMoveF).rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, IP1, 0)
        ElseIf funattOperativaPr = 35 Then
            ' Mode 35 is not limited to window 1; the extra plot runs only when mg1 exists and is
            ' visible, the Nothing test coming first so a missing mg1 is never read.
            dgr(mouseMoveF).rb2_rabberlinemove(nomogg, mouseMoveX, mouseMoveY, 1, 0)
            If mg1 IsNot Nothing Then
                If mg1.Visible Then dgr(mouseMoveF).sp2_plotto(nomogg)
            End If
        End If
        ' The horizontal reading is labelled Z in both windows; the vertical one is Y on window 1
        ' and X on window 0.
        If mouseMoveF = 1 Then 'Pianta
            parag = " Y="
        Else 'Prospetto
            parag = " X="
        End If
        ' Str puts a leading space before non-negative values, so a point at 12.3456, -3.1 reads
        ' "Z= 12.35 Y=-3.1".
        coordinate_c.Text = "Z=" + Str(System.Math.Round(mouseMovRX, 2)) + parag + Str(System.Math.Round(mouseMovRY, 2))
        ' The moment readout needs a selected case, both check boxes ticked and it1_attivo set for
        ' that case; AndAlso stops it1_attivo from being indexed with -1 when nothing is selected.
        If nsel <> -1 AndAlso solvis_c.Checked AndAlso it1_attivo(nsel) = 1 AndAlso diagInt_c.Checked Then
            indasta = -1
            ' Takes the first of the pi2_nroast elements whose open box contains the cursor
            ' (zmin..zmax horizontally, xmin..xmax vertically); a point exactly on an edge matches
            ' none.
            For I1 = 0 To pi2_nroast - 1
                If mouseMovRX > it1_zmin(I1) And mouseMovRX < it1_zmax(I1) And mouseMovRY > it1_xmin(I1) And mouseMovRY < it1_xmax(I1) Then
                    indasta = I1
                    Exit For
                End If
            Next
            If indasta <> -1 Then
                ' Each value is the offset from the element's origin divided by its scale, rounded
                ' to an integer; e.g. cursor 25, origin 20, scale 0.01 gives Mz=500.
                informa_c.Text = "Mz=" & System.Math.Round((mouseMovRX - it1_zori(indasta)) / it1_scal(indasta)) & "  My=" & System.Math.Round((mouseMovRY - it1_xori(indasta)) / it1_scal(indasta))
            End If
        End If
    End Sub


    ''' <summary>
    ''' Handles a press on either drawing: visualization modes 1 to 4 first, otherwise the operating
    ''' mode in funattOperativaPr, whose branches are tested in turn.
    ''' </summary>
    Sub FinMouseDown(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim IAG, LADISE, NRFERRO, indasta, nrasta, nrferr, indcam, idcam As Integer
        Dim tiposel As Integer
        Dim a1(1) As Double
        Dim diametro, p1mRx, p2mRx, p2mRY, II1 As Double
        Dim msg1, ADEF As String
        Dim nr1, NSTAFF, nro, I, i2 As Integer
        Dim misur As Double


        msg1 = ""

        ' Any press while mode 4 is active returns before focus, window index or stored press
        ' point change.
        If funattVisualizzaPr = 4 Then Exit Sub

        ' The middle button calls attivaFunzioneVisualizzaPr(4) and the right button cms2_apri;
        ' both still run the setup below, but right presses stop before any mode handling.
        If e.Button = System.Windows.Forms.MouseButtons.Middle Then
            attivaFunzioneVisualizzaPr(4)
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            cms2_apri(nomogg)
        End If
        nomogg.Focus()

        If nomogg.Name = "sezdis_c" Then
            mouseDownF = 1
        Else
            mouseDownF = 0
        End If
        ' finImposta receives the window index before any mode uses the dgr element of that
        ' window.
        finImposta(mouseDownF)


        ' Button and pixel are stored for FinMouseMove, which measures pan deltas from
        ' mouseDownX/Y.
        mouseDownT = e.Button
        mouseDownX = e.X
        mouseDownY = e.Y

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' Mode 1: the first press records the window and starts a type 3 rubber band at the pixel;
        ' the second, in the same window, closes the band, reads its corners back as real
        ' coordinates, rescales through ScalaDaLimiti, redraws and leaves the mode.
        If funattVisualizzaPr = 1 Then
            If operazVisualizzaPr = 0 Then
                finestrVisualizzaPr = mouseDownF
                dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 3, 0, e.X, e.Y, 1, -1, -1, 0)
                azione_c.Text = "Clicca il 2o punto ..." : operazVisualizzaPr = 1
            Else
                ' A second press on the other window is ignored and the first point stays pending.
                If finestrVisualizzaPr = mouseDownF Then 'Fine ridisegno grafico 
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    ' rb2_finestraminima(20) runs before the corners are read, so the limits come
                    ' from the band as it stands after that call.
                    dgr(finestrVisualizzaPr).rb2_finestraminima(20)
                    p1mRx = dgr(finestrVisualizzaPr).xReale_(dgr(finestrVisualizzaPr).rb1_x1(1))
                    p2mRx = dgr(finestrVisualizzaPr).xReale_(dgr(finestrVisualizzaPr).rb1_x2(1))
                    p2mRY = dgr(finestrVisualizzaPr).yReale_(dgr(finestrVisualizzaPr).rb1_y2(1))
                    ' II1 holds the real vertical coordinate of the first corner; the limits go in
                    ' as x1, x2, y2, y1 in that order.
                    II1 = dgr(finestrVisualizzaPr).yReale_(dgr(finestrVisualizzaPr).rb1_y1(1))
                    dgr(finestrVisualizzaPr).ScalaDaLimiti(nomogg, p1mRx, p2mRx, p2mRY, II1)
                    dgr(finestrVisualizzaPr).rb2_spostapuntoform()
                    disegnoFinestraAttiva(finestrVisualizzaPr, -1, -1, 0, 1)
                    attivaFunzioneVisualizzaPr(0)
                End If
            End If
        ElseIf funattVisualizzaPr = 2 Then
            ' Mode 2 follows the same two-press pattern but ends with scalaZoomOut instead of
            ' explicit limits.
            If operazVisualizzaPr = 0 Then
                finestrVisualizzaPr = mouseDownF
                dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 3, 0, e.X, e.Y, 1, -1, -1, 0)
                azione_c.Text = "Clicca il 2o punto ..." : operazVisualizzaPr = 1
            Else
                If finestrVisualizzaPr = mouseDownF Then 'Fine ridisegno grafico 
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    dgr(finestrVisualizzaPr).rb2_finestraminima(20)
                    dgr(finestrVisualizzaPr).scalaZoomOut(nomogg)
                    disegnoFinestraAttiva(finestrVisualizzaPr, -1, -1, 0, 1)
                    attivaFunzioneVisualizzaPr(0)
                End If
            End If
        ElseIf funattVisualizzaPr = 3 Then
            ' Mode 3 starts the band with type 1 instead of 3 and ends by calling spostaFinestra.
            If operazVisualizzaPr = 0 Then
                finestrVisualizzaPr = mouseDownF
                dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 1, 0, e.X, e.Y, 1, -1, -1, 0)
                azione_c.Text = "Clicca il 2o punto ..." : operazVisualizzaPr = 1
            Else
                If finestrVisualizzaPr = mouseDownF Then 'Fine ridisegno grafico 
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 0, e.X, e.Y, 1, -1, -1, 0)
                    dgr(finestrVisualizzaPr).spostaFinestra()
                    disegnoFinestraAttiva(finestrVisualizzaPr, -1, -1, 0, 1)
                    attivaFunzioneVisualizzaPr(0)
                End If
            End If
        ElseIf funattVisualizzaPr = 4 Then
            finestrVisualizzaPr = mouseDownF
            dgr(finestrVisualizzaPr).scalPre = dgr(finestrVisualizzaPr).scala
            dgr(finestrVisualizzaPr).xOrPre = dgr(finestrVisualizzaPr).xOri
            dgr(finestrVisualizzaPr).yOrPre = dgr(finestrVisualizzaPr).yOri
        Else 'FUNZIONI OPERATIVE
            indcam = astacor_()
            IAG = pi2_punsez(indcam)
            If mouseDownF = 1 And funattOperativaPr = 1 Then
                ' Field 1 of the input box is divided by 10 to give cm, e.g. 16 gives 1.6; blank,
                ' zero or negative text is rejected.
                diametro = Val(leggiInptast_(1, nr1)) / 10 'in cm
                If diametro < 0.0000001 Then
                    MsgBox("Diametro non accettabile.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                    Exit Sub
                End If
                ' The point is the last move's; when tastoShift is 1 the user may type exact "x ,
                ' y" values, an empty reply cancels, and the flag is cleared only after a
                ' non-empty reply.
                p2mRx = mouseMovRX : p2mRY = mouseMovRY
                If tastoShift = 1 Then
                    ADEF = InputBox("Inserisci i valori esatti:", "PUNTO CLICCATO", System.Math.Round(p2mRx, 2).ToString & " , " & System.Math.Round(p2mRY, 2).ToString)
                    If ADEF = "" Then Exit Sub
                    p2mRx = Val(VarieBanali.Valore_(ADEF, ","))
                    p2mRY = Val(VarieBanali.Valore_(ADEF, ","))
                    tastoShift = 0
                End If
                clickInserisciSingoloFerro(astacor_(), p2mRx, p2mRY, diametro, 1, 1, 1)
            End If
            ' Mode 51 needs a current stirrup type, otherwise the mode is reset; the first press
            ' stores the point and starts a band from it, the second must not coincide with it.
            If mouseDownF = 1 And funattOperativaPr = 51 Then
                If operazOperativaPr = 0 Then
                    If presenzaStaffaTipo_() = 0 Then
                        attivaFunzioneOperativaPr(0, "") : Exit Sub
                    End If
                    finestrVisualizzaPr = 1
                    z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 1, 1, mouseMoveX, mouseMoveY, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo ferro longitudinale ..." : operazOperativaPr = 1
                Else
                    p2mRx = mouseMovRX : p2mRY = mouseMovRY
                    ' The coincidence test uses the length of the vector between the two points,
                    ' held in diametro here.
                    op_vett_piani_cond.vettore_da_segmento(z1OpePr, y1OpePr, p2mRx, p2mRY, a1)
                    diametro = op_vett_piani_cond.modulo_vettore_(a1)
                    If diametro < 0.0000001 Then
                        MsgBox("Secondo punto coincidente con il primo.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG) : Exit Sub
                    End If
                    staffe.stf_pezzo_inserisciMoietta(staffaTipocor_(), z1OpePr, y1OpePr, p2mRx, p2mRY, nr1, "")
                    ' nr1 of 0 from the insert ends the mode; otherwise the panel moves to the new
                    ' piece, both drawings are redrawn and the next press is a first press again.
                    If nr1 = 0 Then attivaFunzioneOperativaPr(0, "") : Exit Sub
                    ' nroPzz - 1 is the last piece of the current type, e.g. 4 pieces give index
                    ' 3.
                    pannelloStaffe(-1, -1, fT1(staffaTipocor_()).nroPzz - 1)
                    disegnoFinestraDX(-1, -1, 0, 1, 0)
                    disegnoFinestraSX(-1, -1, 0, 0, 1)
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 1, -1, -1, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il primo ferro longitudinale ..." : operazOperativaPr = 0
                End If
            End If
            ' Mode 52 works like 51, but the points must differ in both coordinates because an
            ' equal z or y gives a zero side; e.g. (0,0) then (0,30) is rejected.
            If mouseDownF = 1 And funattOperativaPr = 52 Then
                If operazOperativaPr = 0 Then
                    If presenzaStaffaTipo_() = 0 Then
                        attivaFunzioneOperativaPr(0, "") : Exit Sub
                    End If
                    finestrVisualizzaPr = 1
                    z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 1, 1, mouseMoveX, mouseMoveY, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto ..." : operazOperativaPr = 1
                Else
                    p2mRx = mouseMovRX : p2mRY = mouseMovRY
                    If System.Math.Abs(z1OpePr - p2mRx) < 0.0000001 Or System.Math.Abs(y1OpePr - p2mRY) < 0.0000001 Then
                        MsgBox("Secondo punto non corretto: lato staffa nullo.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                        Exit Sub
                    End If
                    staffe.stf_pezzo_inserisciRettangolare(staffaTipocor_(), z1OpePr, y1OpePr, p2mRx, p2mRY, nr1)
                    If nr1 = 0 Then attivaFunzioneOperativaPr(0, "") : Exit Sub
                    pannelloStaffe(-1, -1, fT1(staffaTipocor_()).nroPzz - 1)
                    disegnoFinestraDX(-1, -1, 0, 1, 0)
                    disegnoFinestraSX(-1, -1, 0, 0, 1)
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 1, -1, -1, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il primo ferro longitudinale ..." : operazOperativaPr = 0
                End If
            End If
            ' Mode 2 places nro bars evenly from the first point to the second; count and diameter
            ' are read only at the second press, and fewer than 2 bars or a non-positive diameter
            ' ends the mode.
            If mouseDownF = 1 And funattOperativaPr = 2 Then
                If operazOperativaPr = 0 Then
                    finestrVisualizzaPr = 1
                    z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 1, 1, mouseMoveX, mouseMoveY, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto ..." : operazOperativaPr = 1
                Else
                    nro = Val(leggiInptast_(1, 0))
                    diametro = Val(leggiInptast_(2, 0)) / 10
                    If nro < 2 Or diametro < 0.0000001 Then
                        MsgBox("Valori non corretti.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                        attivaFunzioneOperativaPr(0, "") : Exit Sub
                    End If
                    p2mRx = mouseMovRX : p2mRY = mouseMovRY
                    op_vett_piani_cond.vettore_da_segmento(z1OpePr, y1OpePr, p2mRx, p2mRY, a1)
                    ' Spacing is the length over nro - 1 gaps; e.g. 60 cm with 4 bars gives 20 cm,
                    ' bars at 60, 40, 20 and 0 from the first point.
                    misur = op_vett_piani_cond.modulo_vettore_(a1) / (nro - 1)
                    For I = nro - 1 To 0 Step -1
                        op_vett_piani_cond.fissa_lunghezza_vettore(a1, misur * I, i2)
                        op_vett_piani_cond.puntopiuvettore(z1OpePr, y1OpePr, p2mRx, p2mRY, a1)
                        clickInserisciSingoloFerro(astacor_(), p2mRx, p2mRY, diametro, 0, 1, i2)
                        If i2 = 0 Then Exit For
                    Next
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 1, -1, -1, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il primo punto ..." : operazOperativaPr = 0
                End If
            End If
            ' A first press on a bar circle deletes that bar at once via the asta and ferro keys
            ' of its description; a press elsewhere opens a box, and the second press deletes the
            ' current element's bars inside it.
            If mouseDownF = 1 And funattOperativaPr = 4 Then 'elimina ferri da selezionati
                If operazOperativaPr = 0 Then
                    finestrVisualizzaPr = 1
                    z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                    dgr(finestrVisualizzaPr).selezioneDiretta(mouseMoveX, mouseMoveY, tiposel, LADISE, 0, i2, 0, 1, 0)
                    ' i2 of 0 from selezioneDiretta ends the press with no change.
                    If i2 = 0 Then Exit Sub
                    If tiposel = 1 Then
                        If VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "descri", "", 0, 0) = "cerchioferro" Then
                            nrasta = Val(VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "asta", "", 0, 0))
                            nrferr = Val(VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "ferro", "", 0, 0))
                            fer_eliminaFerro(nrasta, nrferr)
                            disegnoFinestraDX(-1, -1, 0, 1, 0)
                            disegnoFinestraSX(-1, -1, 1, 0, 1)
                            Exit Sub
                        End If
                    End If
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 3, 0, mouseMoveX, mouseMoveY, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto della finestra ..." : operazOperativaPr = 1
                Else
                    p2mRx = mouseMovRX : p2mRY = mouseMovRY
                    indasta = astacor_()
                    ' Corners are put in ascending order so the box test holds whichever way it
                    ' was dragged.
                    VarieBanali.ordino_crescente(z1OpePr, p2mRx)
                    VarieBanali.ordino_crescente(y1OpePr, p2mRY)
                    NRFERRO = 0
                    ' The index advances only when a bar is kept and nroFer is re-read each pass,
                    ' so after a delete the same index is tested again.
                    Do While NRFERRO <= fse(indasta).nroFer - 1
                        If fer_ferroDentroRettangolo_(z1OpePr, y1OpePr, p2mRx, p2mRY, indasta, NRFERRO) = 1 Then
                            fer_eliminaFerro(indasta, NRFERRO)
                        Else
                            NRFERRO = NRFERRO + 1
                        End If
                    Loop
                    disegnoFinestraDX(-1, -1, 0, 1, 0)
                    disegnoFinestraSX(-1, -1, 1, 0, 1)
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 1, -1, -1, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il ferro da eliminare oppure il primo punto per aprire una finestra ..." : operazOperativaPr = 0
                End If
            End If
            ' Mode 5 mirrors mode 4 but writes the new diameter into Dfer instead of deleting.
            If mouseDownF = 1 And funattOperativaPr = 5 Then 'cambia diametro ferro
                If operazOperativaPr = 0 Then
                    finestrVisualizzaPr = 1
                    z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                    dgr(finestrVisualizzaPr).selezioneDiretta(mouseMoveX, mouseMoveY, tiposel, LADISE, 0, i2, 0, 1, 0)
                    If i2 = 0 Then Exit Sub
                    If tiposel = 1 Then
                        If VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "descri", "", 0, 0) = "cerchioferro" Then
                            diametro = Val(leggiInptast_(1, nr1)) / 10
                            If diametro < 0.0000001 Then
                                MsgBox("Diametro non accettabile.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                                Exit Sub
                            End If
                            nrasta = Val(VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "asta", "", 0, 0))
                            NRFERRO = Val(VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "ferro", "", 0, 0))
                            fse(nrasta).Dfer(NRFERRO) = diametro
                            disegnoFinestraDX(-1, -1, 0, 1, 0)
                            disegnoFinestraSX(-1, -1, 1, 0, 1)
                            Exit Sub
                        End If
                    End If
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 3, 0, mouseMoveX, mouseMoveY, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il secondo punto della finestra ..." : operazOperativaPr = 1
                Else
                    ' A bad diameter here exits with operazOperativaPr still 1, so the first point
                    ' stays pending for another try.
                    diametro = Val(leggiInptast_(1, nr1)) / 10
                    If diametro < 0.0000001 Then
                        MsgBox("Diametro non accettabile.", MsgBoxStyle.Information, gest.Gestionale.ge2_TITOLOPROG)
                        Exit Sub
                    End If
                    'selezione di ferri
                    nrasta = Val(VarieBanali.estraistringadiretto_(dgr(1).desarc(LADISE), "asta", "", 0, 0))
                    p2mRx = mouseMovRX : p2mRY = mouseMovRY
                    indasta = astacor_()
                    ' Every bar of the current element inside the box gets the new diameter in cm.
                    For NRFERRO = 0 To fse(indasta).nroFer - 1
                        If fer_ferroDentroRettangolo_(z1OpePr, y1OpePr, p2mRx, p2mRY, indasta, NRFERRO) = 1 Then fse(indasta).Dfer(NRFERRO) = diametro
                    Next
                    disegnoFinestraDX(-1, -1, 0, 1, 0)
                    disegnoFinestraSX(-1, -1, 1, 0, 1)
                    dgr(finestrVisualizzaPr).rb2_rabberlineattiva(nomogg, 0, 1, -1, -1, 0, -1, -1, 0)
                    azione_c.Text = "Clicca il ferro oppure il primo punto per aprire una finestra ..." : operazOperativaPr = 0
                End If
            End If

            ' Mode 11 on window 0: the element under the press, found by campoAstaDaPunto_, is
            ' passed to fer_copiaDatabase with the current element as first argument; -1 or the
            ' current element itself changes nothing.
            If mouseDownF = 0 And funattOperativaPr = 11 Then
                finestrVisualizzaPr = 0
                z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                campoAstaDaPunto_(z1OpePr, y1OpePr, nrasta, 0)
                If nrasta <> -1 AndAlso nrasta <> astacor_() Then
                    fer_copiaDatabase(fse(astacor_()), fse(nrasta))
                    disegnoFinestraDX(-1, -1, 0, 1, 0)
                    disegnoFinestraSX(-1, -1, 1, 0, 1)
                End If
            End If
            ' Mode 12 assigns when element or field differs from the current ones, and redraws
            ' only the left drawing.
            If mouseDownF = 0 And funattOperativaPr = 12 Then
                finestrVisualizzaPr = 0
                z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                campoAstaDaPunto_(z1OpePr, y1OpePr, nrasta, idcam)
                If nrasta <> -1 Then
                    If nrasta <> astacor_() Or idcam <> campocor_() Then
                        fm1_stt_assegnaAcampoDato(nrasta, idcam)
                        disegnoFinestraSX(-1, -1, 1, 0, 1)
                    End If
                End If
            End If
            ' The second output of campoAstaDaPunto_ is the second index into pi2_pasStC and the
            ' check; its text in msg1 is shown through mg3_messaggio.
            If mouseDownF = 0 And funattOperativaPr = 14 Then ' verifica duttilità
                finestrVisualizzaPr = 0
                z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                campoAstaDaPunto_(z1OpePr, y1OpePr, nrasta, nrferr)
                If nrasta <> -1 Then
                    nr2_duttilitaverifica_(nrasta, nrferr, pi2_pasStC(nrasta, nrferr), msg1)
                    mg3_messaggio(msg1, "DUTTILITA' PILASTRO [NTC18 7.4.6.2.2]", 0, Me, "OK", "", -1, -1, -1, "CheckBox", vbCr)
                End If
            End If

            ' Selection type 0 reads deslin, type 1 above reads desarc; only a line described as
            ' lineastaffa is handled, its punstt and punpzz keys giving the stirrup and piece
            ' passed to fm1_sttPezzo_elimina.
            If mouseDownF = 1 And funattOperativaPr = 13 Then
                finestrVisualizzaPr = 1
                z1OpePr = mouseMovRX : y1OpePr = mouseMovRY
                dgr(finestrVisualizzaPr).selezioneDiretta(mouseMoveX, mouseMoveY, tiposel, LADISE, 0, i2, 1, 0, 0)
                If i2 = 0 Then Exit Sub
                If tiposel = 0 Then
                    If VarieBanali.estraistringadiretto_(dgr(1).deslin(LADISE), "descri", "", 0, 0) = "lineastaffa" Then
                        NSTAFF = Val(VarieBanali.estraistringadiretto_(dgr(1).deslin(LADISE), "punstt", "", 0, 0))
                        nro = Val(VarieBanali.estraistringadiretto_(dgr(1).deslin(LADISE), "punpzz", "", 0, 0))
                        fm1_sttPezzo_elimina(NSTAFF, nro)
                        Exit Sub
                    End If
                End If
            End If
            ' Mode 35 is not tied to a window: grLoc_infoDisegno gets the pressed window's dgr
            ' element and the stored press pixel.
            If funattOperativaPr = 35 Then
                grafica_locale.grLoc_infoDisegno(dgr(mouseDownF), nomogg, mouseDownX, mouseDownY, 1)
            End If
        End If
    End Sub
#End Region


End Class
