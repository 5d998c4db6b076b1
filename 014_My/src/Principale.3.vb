' Methods of the main form that handle input on its two drawing windows and a few edit boxes. A
' table dialog collects polar parameters and places a ring or arc of bars on the current member. A
' double-click is converted to real coordinates and matched first against field rectangles, then
' against drawn items; the description string stored with the item selects an operative function
' number and fills the datoOperativo fields it reads. Text boxes write their parsed value into the
' current member/field data, keep the previous text for Escape, and redraw. Throughout, dgr(0)
' belongs to lonDis_c and dgr(1) to sezdis_c.
Imports VarBan.VarieBanali
Imports v2d.op_vett_piani_cond

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds and shows the table dialog, then places nferdafare bars evenly on a circle or arc
    ''' around (Zc,Yc). The tll calls must run in order: setup, columns, pointer assignment,
    ''' defaults, show, read. Any step that returns ritorno = 0 aborts the method. Example: 360°
    ''' with 8 bars gives 45° steps; a 90° arc with 4 bars gives 30° steps, so bars sit at 0, 30, 60
    ''' and 90 degrees and both ends of the arc get one.
    ''' </summary>
    Sub fm1_insferPolari(ByRef ritorno As Int32)
        'crea-modifica ferri
        Dim j, nferdafare As Int32
        Dim Dia, Zc, Yc, raggio, ang_ini, ang_ape, a, b As Double
        Dim pc As Double()
        ' pc is a two-component vector from the centre to the current bar; it starts as the
        ' segment (Zc,Yc)→(Zc+raggio,Yc) and is rotated in place.
        ReDim pc(1)
        j = astacor_()

        ' The title shows the current member number counted from 1, and the dialog carries an
        ' extra option labelled for deleting existing bars.
        tll.rd1_impostazioniBase(ritorno, "INSERISCI FERRI - COORDINATE POLARI - ASTA: " & CStr(astacor_() + 1), 0, 1, 7, 1, 2, "OK", "Annulla", "", "", "Elimina ferri preesistenti", 200, 500)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(0, ritorno, "Diametro", "mm", "Diametro ferri", 11, 60, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(1, ritorno, "Nro ferri", "", "numero ferri da inserire", 0, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(2, ritorno, "Z centro", "cm", "Z centro arco/cerchio", 11, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(3, ritorno, "Y centro", "cm", "Y centro arco/cerchio", 11, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(4, ritorno, "Raggio", "cm", "Raggio arco/cerchio", 11, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(5, ritorno, "Ang. ini", "gradi", "Angolo iniziale in gradi sessadecimali (regola matematica)", 11, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd2_definisciColonna(6, ritorno, "Ang. ape", "gradi", "Angolo totale di apertura arco in gradi sessadecimali (regola matematica)", 11, 40, "", 0, 0, 0, 10, 0.0, 10.0)
        If ritorno = 0 Then Exit Sub
        tll.rd3_assegnazionePuntatori(ritorno)
        If ritorno = 0 Then Exit Sub
        ' Default values: the diameter is shown in mm, so the minimum parameter is multiplied by
        ' 10; 8 bars, centre at the origin, a full 360° turn starting at 0°. The default radius is
        ' derived from the current section's data.
        tll.rd4_assegnaVariabile(0, 0, fer_diametroParametriMinimo_() * 10)
        tll.rd4_assegnaVariabile(0, 1, 8)
        tll.rd4_assegnaVariabile(0, 2, 0.0)
        tll.rd4_assegnaVariabile(0, 3, 0.0)
        tll.rd4_assegnaVariabile(0, 4, pi3(pi2_punsez(j)).zing_() / 2 - pr1.VuteD(24))
        tll.rd4_assegnaVariabile(0, 5, 0.0)
        tll.rd4_assegnaVariabile(0, 6, 360.0)
        GestTabelle_cond.ShowDialog()
        If tll.flagChiusura = 1 Then
            ' When salvaCustom is 1, the member's bar count is reset to 0 before adding, so the
            ' new bars replace the existing ones instead of being appended.
            If tll.salvaCustom = 1 Then fse(j).nroFer = 0
            tll.rd5_leggiVariabile(0, 0, Dia)
            ' The dialog value is in mm and is stored divided by 10, e.g. 16 becomes 1.6.
            Dia /= 10
            tll.rd5_leggiVariabile(0, 1, nferdafare)
            tll.rd5_leggiVariabile(0, 2, Zc)
            tll.rd5_leggiVariabile(0, 3, Yc)
            tll.rd5_leggiVariabile(0, 4, raggio)
            tll.rd5_leggiVariabile(0, 5, ang_ini)
            tll.rd5_leggiVariabile(0, 6, ang_ape)
            ang_ini = angoloDaGradiARad_(ang_ini)
            ang_ape = angoloDaGradiARad_(ang_ape)
            vettore_da_segmento(Zc, Yc, Zc + raggio, Yc, pc)
            ruota_vettore(pc, ang_ini)
            ' A full turn (within 1e-7 rad) divides by n, because the last bar would otherwise
            ' land on the first; an open arc divides by n-1 so both ends are occupied.
            If Math.Abs(ang_ape - 2 * Math.PI) > 0.0000001 Then
                ang_ape /= nferdafare - 1
            Else
                ang_ape /= nferdafare
            End If
            ' Each pass adds the bar at centre plus pc, then rotates pc by one step. A failed add
            ' exits without redrawing and keeps the bars already added.
            For i = 0 To nferdafare - 1
                puntopiuvettore(Zc, Yc, a, b, pc)
                fer_aggiungiFerro(j, -1, a, b, Dia, 0, 1, ritorno)
                If ritorno = 0 Then Exit Sub
                ruota_vettore(pc, ang_ape)
            Next
            ' Both windows are redrawn only after the dialog was confirmed.
            disegnoFinestraDX(-1, -1, 0, 1, 0)
            disegnoFinestraSX(-1, -1, 1, 0, 1)
        End If
    End Sub
    ''' <summary>
    ''' Toggles the background choice, applies it to both drawings, then redraws both windows.
    ''' </summary>
    Sub fm1_sfondoN_B()
        '- colore sfondo nero o bianco -
        coloresfondo = invertiScelta(coloresfondo)
        impostacolsfondo(dgr(0), lonDis_c)
        impostacolsfondo(dgr(1), sezdis_c)
        disegnoFinestraDX(-1, -1, 0, 1, 0)
        disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub
    ''' <summary>
    ''' Sets modalitadisegno to 1 only while the left window is redrawn and written to nomout. On
    ''' success ritorno stays nonzero; otherwise it is forced to 0. Both paths reset the mode.
    ''' </summary>
    Sub salvaDisegno(ByVal nomout As String, ByRef ritorno As Int32)
        modalitadisegno = 1
        disegnoFinestraSX(-1, -1, 0, 0, ritorno)
        If ritorno <> 0 Then
            grLoc_scriviGrb(dgr(0), nomout, ritorno)
            If ritorno <> 0 Then
                modalitadisegno = 0
                Exit Sub
            End If
        End If
        ' Reached when either the redraw or the write reported 0.
        ritorno = 0
        modalitadisegno = 0
    End Sub
#Region "FUNZIONI TEXT BOX"

    Sub TbGotFocus(Tb As TextBox, Optional ByVal daDove As Int32 = 0)
        ' Saved so Escape in TbKeyDown can restore it, and updated after each committed edit.
        tbox_testoPrec = Tb.Text
    End Sub
    Sub TbValuta(Tb As TextBox, Optional ByVal daDove As Int32 = 0)
        ' disattivaclick blocks re-entry while a value is written and the window redraws;
        ' read-only boxes are never committed.
        If disattivaclick = 1 Or Tb.ReadOnly Then Exit Sub
        disattivaclick = 1
        Dim num, ritorno As Int32
        If Tb Is diacampo_c Then
            ' Val reads the leading number, and assigning it to the Int32 num rounds it. For
            ' example, "16" stores 1.6, while "12.5" rounds to 12 and stores 1.2.
            num = Val(Tb.Text)
            pi2_diaStC(astacor_(), campocor_()) = num / 10
            tbox_testoPrec = Tb.Text
            disegnoFinestraSX(-1, -1, 0, 0, 1)
        ElseIf Tb Is passoCampo_c Then
            ' The pitch is stored as typed, with no division by 10 and no integer rounding.
            pi2_pasStC(astacor_(), campocor_()) = Val(Tb.Text)
            tbox_testoPrec = Tb.Text
            disegnoFinestraSX(-1, -1, 0, 0, 1)
        ElseIf Tb Is diaPzz_c Then
            num = Val(Tb.Text)
            ' The diameter goes to the current piece of the stirrup set that the current
            ' member/field points to via pi2_punStT.
            fT1(pi2_punStT(astacor_(), campocor_())).Dstf(staffaPezzocor_()) = num / 10
            tbox_testoPrec = Tb.Text
            disegnoFinestraSX(-1, -1, 0, 0, 1)
        ElseIf Tb Is nrobrYstt_c Then
            ' The branch counts are stored without a redraw.
            fT1(pi2_punStT(astacor_(), campocor_())).man_braY = Val(Tb.Text)
            tbox_testoPrec = Tb.Text
        ElseIf Tb Is nrobrZstt_c Then
            fT1(pi2_punStT(astacor_(), campocor_())).man_braZ = Val(Tb.Text)
            tbox_testoPrec = Tb.Text
        End If
        disattivaclick = 0
    End Sub
    Sub TbKeyDown(Tb As TextBox, e As System.Windows.Forms.KeyEventArgs)
        ' Enter commits through TbValuta; Escape only restores the saved text and writes nothing.
        If e.KeyCode = Keys.Enter Then
            TbValuta(Tb)
        ElseIf e.KeyCode = Keys.Escape Then
            Tb.Text = tbox_testoPrec
        End If
    End Sub


#End Region
#Region "FINESTRA DIS"
    ''' <summary>
    ''' Axis names are crossed: the Z value comes from the form x coordinate and the X value from
    ''' the form y coordinate. The SX pair uses dgr(0) and the DX pair uses dgr(1).
    ''' </summary>
    Function ZrealeSX_(ByVal ascisseform As Int32) As Double
        Return dgr(0).xReale_(ascisseform)
    End Function
    Function XrealeSX_(ByVal ordinataform As Int32) As Double
        Return dgr(0).yReale_(ordinataform)
    End Function
    Function ZrealeDX_(ByVal ascisseform As Int32) As Double
        Return dgr(1).xReale_(ascisseform)
    End Function
    Function XrealeDX_(ByVal ordinataform As Int32) As Double
        Return dgr(1).yReale_(ordinataform)
    End Function
#End Region
    '================================================================= LONDIS E SEZDIS
    Sub finImposta(ByVal punfin As Int32)
        '0=ldis; 1=sez; da finestre elevazione e sezione: dimostra su quale finestra si sta lavorando
        If punfin = 0 Then
            ' The cyan label marks the active window. finCorrente_ reads the state back from this
            ' colour, so it is kept nowhere else.
            lonlab_c.BackColor = Color.Cyan
            sezlab_c.BackColor = Color.White
        Else
            lonlab_c.BackColor = Color.White
            sezlab_c.BackColor = Color.Cyan
        End If
    End Sub
    Function finCorrente_() As Int32
        If lonlab_c.BackColor = Color.Cyan Then
            finCorrente_ = 0
        Else
            finCorrente_ = 1
        End If
    End Function
    Function finNome_(ByVal punfin As Int32) As PictureBox
        ' Index 1 maps to sezdis_c; any other value maps to lonDis_c.
        If punfin = 1 Then
            finNome_ = sezdis_c
        Else
            finNome_ = lonDis_c
        End If
    End Function
    Sub finMouseUp(ByVal nomogg As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' While funattVisualizzaPr is 4, only a middle-button release ends that mode through
        ' attivaFunzioneVisualizzaPr(0); other buttons are ignored.
        If funattVisualizzaPr = 4 And Not e.Button = Windows.Forms.MouseButtons.Middle Then Exit Sub
        If funattVisualizzaPr = 4 Then attivaFunzioneVisualizzaPr(0)
    End Sub
    ''' <summary>
    ''' Linear search over every member and its fields 0 to 2 with inclusive bounds, so the first
    ''' match wins on shared edges. With no match, punast is -1 and puncam is 0.
    ''' </summary>
    Sub campoAstaDaPunto_(ByVal zmR As Double, ByVal xmR As Double, ByRef punast As Int32, Optional ByRef puncam As Int32 = 0)
        '   trova asta campo
        For j As Int32 = 0 To pi2_nroast - 1
            Dim zmi As Double = cr2_ZminBase_(j)
            Dim zma As Double = cr2_ZmaxBase_(j)
            For i As Int32 = 0 To 2
                Dim xmi As Double = cr2_xminCampo_(j, i)
                Dim xma As Double = cr2_xmaxCampo_(j, i)
                If zmR >= zmi AndAlso zmR <= zma AndAlso xmR >= xmi AndAlso xmR <= xma Then
                    punast = j
                    puncam = i
                    Exit Sub
                End If
            Next
        Next
        punast = -1
        puncam = 0
    End Sub
    Sub finDoubleClick(ByVal nomogg As System.Windows.Forms.PictureBox, ByVal e As System.EventArgs)
        ' The first mouseDownT value only redraws the window under the mouse. The second value
        ' starts the item lookup below.
        If mouseDownT = 4194304 Then
            Call disegnoFinestraAttiva(mouseMoveF, -1, -1, 1, 1)
        ElseIf mouseDownT = 1048576 Then
            Dim puntCat, punast, puncmp, aPre, passoPre, sal, distanza, ritorno As Int32
            Dim nomcat, dovequota, explodeTras As String
            Dim zm, xm, tolleranza As Double
            ' *** trovo le coordinate reali del punto di pressione sul disegno ***
            ' *** ricerco l'elemento costruttivo, la sua tipologia e i suoi dati specifici ***
            If nomogg Is lonDis_c Then
                zm = ZrealeSX_(mouseDownX)
                xm = XrealeSX_(mouseDownY)
                ' *** ricerco se click su campo ***
                campoAstaDaPunto_(zm, xm, punast, puncmp)
                ' A click inside a field rectangle activates that field and stops, so drawn items
                ' are considered only outside every field.
                If punast <> -1 Then
                    attivaCampo(punast, puncmp)
                    Exit Sub
                End If
                ' selezioneDiretta returns the nearest item's kind in sal, its index in puntCat
                ' and a distanza value. The sal 0 branch reads the line arrays and the sal 2
                ' branch reads the text arrays.
                dgr(0).selezioneDiretta(mouseDownX, mouseDownY, sal, puntCat, distanza, ritorno, 1, 1, 1)
                If ritorno = 0 Then Exit Sub
                If sal = 0 Then
                    If dgr(0).grulin(puntCat) = 1 Then
                        explodeTras = dgr(0).desquo(dgr(0).grplin(puntCat))
                        nomcat = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "descri", "", 0, 0), 0)
                        ' The extracted value, with spaces removed, must equal the lower-case
                        ' literal.
                        If nomcat = LCase("quotaInterpiano") Then
                            aPre = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                            tolleranza = 10
                            ' The tolerance is 10% of the member's free length. With length 300 it
                            ' is 30, so a click above xmax−30 acts on the upper entry aPre+1 and a
                            ' click below xmin+30 acts on entry aPre. Each change happens only
                            ' while the entry is -1, setting it to 0.
                            tolleranza = cr2_lunLiberaAsta_(aPre) * (tolleranza / 100)
                            If xm > cr2_xmaxastaNet_(aPre) - tolleranza AndAlso pi2_psetra(aPre + 1) = -1 Then
                                pi2_psetra(aPre + 1) = 0
                                disegnoFinestraSX(-1, -1, 0, 0, 1)
                            ElseIf xm < cr2_xminastaNet_(aPre) + tolleranza AndAlso pi2_psetra(aPre) = -1 Then
                                pi2_psetra(aPre) = 0
                                disegnoFinestraSX(-1, -1, 0, 0, 1)
                            End If
                        End If
                    Else
                        ' A line whose grulin is not 1 gets the info display for the click point.
                        funzioneinfodirett(mouseDownX, mouseDownY)
                    End If
                ElseIf sal = 2 Then
                    If dgr(0).grutes(puntCat) = 0 Then
                        nomcat = stringaSenzaSpazi_(estraistringadiretto_(dgr(0).destes(puntCat), "descri", "", 0, 0), 0)
                        If nomcat = LCase("despil") Then
                            datoOperativoI1Pr = puntCat
                            attivaFunzioneOperativaPr(113, "")
                        End If
                    ElseIf dgr(0).grutes(puntCat) = 1 Then
                        explodeTras = dgr(0).desquo(dgr(0).grptes(puntCat))
                        nomcat = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "descri", "", 0, 0), 0)
                        If nomcat = LCase("quotaInterpiano") Then
                            datoOperativoI1Pr = puntCat
                            datoOperativoI2Pr = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                            attivaFunzioneOperativaPr(101, "")
                        ElseIf nomcat = LCase("quotaStaffeNumero") Then
                            datoOperativoI1Pr = puntCat
                            datoOperativoI2Pr = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                            datoOperativoI3Pr = estraistringadiretto_(explodeTras, "campo", "", 0, 0)
                            attivaFunzioneOperativaPr(102, "")
                        ElseIf nomcat = LCase("quotaStaffeTesto") Then
                            datoOperativoI1Pr = puntCat
                            ' passoPre is the 1-based position of "/" and is compared with
                            ' distanza to tell which part of the text was clicked. Example: "/" at
                            ' 4 means distanza 0–3 sends characters 1..2 to function 104; a larger
                            ' distanza sends the span from "/" to two before "(" to function 103.
                            passoPre = InStr(dgr(0).strtes(puntCat), "/")
                            datoOperativoI2Pr = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                            datoOperativoI3Pr = estraistringadiretto_(explodeTras, "campo", "", 0, 0)
                            If distanza > passoPre - 1 Then
                                datoOperativoI4Pr = passoPre
                                datoOperativoI5Pr = InStr(dgr(0).strtes(puntCat), "(") - 2
                                attivaFunzioneOperativaPr(103, "")
                            Else
                                datoOperativoI4Pr = 1
                                datoOperativoI5Pr = passoPre - 2
                                attivaFunzioneOperativaPr(104, "")
                            End If
                        ElseIf nomcat = LCase("ferri_esplosi_totale") Then
                            datoOperativoI1Pr = puntCat
                            ' Only clicks strictly between the Chr(216) marker and "L" trigger
                            ' function 105, with positions passoPre..aPre−3. Texts whose tipf3d is
                            ' nonzero are refused with a message.
                            passoPre = InStr(dgr(0).strtes(puntCat), Chr(216))
                            aPre = InStr(dgr(0).strtes(puntCat), "L")
                            datoOperativoI2Pr = estraistringadiretto_(explodeTras, "punf3d", "", 0, 0)
                            If distanza > passoPre - 1 And distanza < aPre - 1 Then
                                datoOperativoI4Pr = passoPre
                                datoOperativoI5Pr = aPre - 3
                                passoPre = estraistringadiretto_(explodeTras, "tipf3d", "", 0, 0)
                                If passoPre <> 0 Then
                                    MsgBox("Spezzone di ripresa per il ferro superiore: modifica non consentita.", MsgBoxStyle.Information, "MODIFICA DIAMETRO FERRO")
                                    Exit Sub
                                End If
                                attivaFunzioneOperativaPr(105, "")
                            End If
                        ElseIf nomcat = LCase("quotaMarcapiano") Then
                            datoOperativoI1Pr = puntCat
                            datoOperativoI2Pr = estraistringadiretto_(explodeTras, "nodo", "", 0, 0)
                            attivaFunzioneOperativaPr(109, "")
                        ElseIf nomcat = LCase("disegnosezionesx") Then
                            nomcat = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "tipsez", "", 0, 0), 0)
                            dovequota = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "dovequota", "", 0, 0), 0)
                            ' Section type and dovequota choose the function. A rectangular
                            ' section uses 110 or 111 by side; a circular one reacts only when
                            ' dovequota is "orizzontale".
                            If nomcat = "rettangolare" Then
                                datoOperativoI1Pr = puntCat
                                datoOperativoI2Pr = estraistringadiretto_(explodeTras, "punzt1", "", 0, 0)
                                If dovequota = "orizzontale" Then
                                    attivaFunzioneOperativaPr(110, "")
                                ElseIf dovequota = "verticale" Then
                                    attivaFunzioneOperativaPr(111, "")
                                End If
                            ElseIf nomcat = "circolare" Then
                                datoOperativoI1Pr = puntCat
                                datoOperativoI2Pr = estraistringadiretto_(explodeTras, "punzt1", "", 0, 0)
                                If dovequota = "orizzontale" Then
                                    attivaFunzioneOperativaPr(112, "")
                                End If
                            End If

                        End If
                    End If
                End If
            ElseIf nomogg Is sezdis_c Then
                zm = ZrealeDX_(mouseDownX)
                xm = XrealeDX_(mouseDownY)
                ' In the right window only text items whose description matches the right-hand
                ' section drawing are handled, using functions 106–108.
                dgr(1).selezioneDiretta(mouseDownX, mouseDownY, sal, puntCat, distanza, ritorno, 1, 1, 1)
                If ritorno = 0 Then Exit Sub
                If sal = 2 Then
                    If dgr(1).grutes(puntCat) = 1 Then
                        explodeTras = dgr(1).desquo(dgr(1).grptes(puntCat))
                        nomcat = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "descri", "", 0, 0), 0)
                        If nomcat = LCase("disegnosezionedx") Then
                            nomcat = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "tipsez", "", 0, 0), 0)
                            dovequota = stringaSenzaSpazi_(estraistringadiretto_(explodeTras, "dovequota", "", 0, 0), 0)
                            If nomcat = "rettangolare" Then
                                datoOperativoI1Pr = puntCat
                                datoOperativoI2Pr = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                                If dovequota = "orizzontale" Then
                                    attivaFunzioneOperativaPr(106, "")
                                ElseIf dovequota = "verticale" Then
                                    attivaFunzioneOperativaPr(107, "")
                                End If
                            ElseIf nomcat = "circolare" Then
                                datoOperativoI1Pr = puntCat
                                datoOperativoI2Pr = estraistringadiretto_(explodeTras, "asta", "", 0, 0)
                                If dovequota = "orizzontale" Then
                                    attivaFunzioneOperativaPr(108, "")
                                End If
                            End If

                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Sub finMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim xii, xfi, yii, yfi As Int32
        ' The bounds come from the window the mouse last moved over (mouseMoveF). The wheel is
        ' forwarded to that drawing only when the pointer is strictly inside them.
        If mouseMoveF = 1 Then
            posizioneSezdis(xii, yii, xfi, yfi)
        Else
            posizioneLondis(xii, yii, xfi, yfi)
        End If
        If e.X > xii And e.X < xfi And e.Y > yii And e.Y < yfi Then
            dgr(mouseMoveF).mouserotellina(finNome_(mouseMoveF), e.Delta, mouseMoveX, mouseMoveY, tastoShift, 1)
        End If
    End Sub

End Class
