' Event handlers of the main form for text styles, the instability report, the info panel and
' ductility info. The text-style handler loads the style arrays of dqf into a six-column grid of
' tll, one row per style. It then shows GestTabelle_cond and acts on tll.flagChiusura: 2 reloads
' defaults, while 1 or 3 copies the edited columns back. Either path then updates the connected
' CAD model when gn1_cad2dconnesso is 1 and redraws both panes. The other handlers open text files
' in the notepad launcher or start an operational function.
Imports p_leggi3D
Imports System.Math
Imports p_genPar
Imports p_calsez
Imports p_gest

Partial Friend Class Principale
    Inherits System.Windows.Forms.Form

    Private Sub m_gestFonTesti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_gestFonTesti.Click

        Dim n_r As Integer
        ' bStato is reused as the 0/1 value for checkbox columns, both when filling the grid and
        ' when reading bold back.
        Dim r2, ir, ris, bStato As Integer
        Dim decsr As String

        'imposta parametri di lancio finestra
        tll.rd1_impostazioniBase(ris, "Gestione stili testi", n_r, dqf.nroslt, 6, 4, 1, "OK", "Annulla", "Applica", "Reset", "Salva in custom per i nuovi lavori e per i nuovi oggeti del lavoro corrente.", 200, 500)

        ' Every tll setup call reports failure as ris = 0, and each one exits at once so the
        ' dialog never opens half-configured.
        If ris = 0 Then Exit Sub

        ' Each pass rebuilds columns and rows from the current dqf arrays, so a reopened dialog
        ' shows values already applied.
        Do


            tll.rd2_definisciColonna(0, ris, "DP", "", "gestito da DolmenPlan", 3, 31, "", 1, 0, 0, 10, 0, 10)

            If ris = 0 Then Exit Sub

            tll.rd2_definisciColonna(1, ris, "PDP", "", "puntatore a stile di DolmenPlan", 0, 31, "", 200, 1, 1, 30, 0, 10)

            If ris = 0 Then Exit Sub


            tll.rd2_definisciColonna(2, ris, "alt.", "", "altezza carattere", 11, 29, "", 100, 0, 0, 10, 0, 10)
            If ris = 0 Then Exit Sub


            tll.rd2_definisciColonna(3, ris, "col.testo", "", "colore testo", 1, 61, "", 100, 0, 0, 10, 0, 10)
            If ris = 0 Then Exit Sub

            tll.rd2_definisciColonna(4, ris, "grassetto", "", "testo in grassetto", 3, 61, "grass.", 100, 0, 0, 10, 0, 10)
            If ris = 0 Then Exit Sub

            tll.rd2_definisciColonna(5, ris, "Informazioni", "", "informazioni aggiuntive", 21, 300, "", 1, 0, 0, 10, 0, 10)



            If ris = 0 Then Exit Sub

            tll.rd3_assegnazionePuntatori(ris)

            If ris = 0 Then Exit Sub


            For r2 = 0 To dqf.nroslt - 1

                ' Column 0 is checked only when a CAD is connected and the style has a nonzero
                ' ddpslt.
                If gn1_cad2dconnesso = 1 And dqf.ddpslt(r2) <> 0 Then
                    bStato = 1
                Else
                    bStato = 0
                End If

                tll.rd4_assegnaVariabile(r2, 0, bStato)

                ' pdpslt is kept zero-based but shown one-based, for example 0 shows as 1; the
                ' read-back subtracts 1 again.
                tll.rd4_assegnaVariabile(r2, 1, dqf.pdpslt(r2) + 1)
                tll.rd4_assegnaVariabile(r2, 2, dqf.altslt(r2))

                tll.rd4_assegnaVariabile(r2, 3, dqf.colslt(r2))

                ' Bold is stored as Boolean but the grid column takes an integer.
                tll.rd4_assegnaVariabile(r2, 4, InteroDaBooleano_(dqf.grsslt(r2)))

                'estrai la descrizione
                decsr = decsrizioneStileTestoQuote(dqf.pctslt(r2), dqf.desslt(r2), dqf.ddpslt(r2), dqf.pdpslt(r2), 0)

                ' Str$ adds a leading space for non-negative numbers, so label 5 yields "etichetta
                ' 5|".
                decsr = decsr & "etichetta" & Str$(dqf.etcslt(r2)) & "|"

                tll.rd4_assegnaVariabile(r2, 5, decsr)


            Next r2


            ' Runs only after every row is filled and receives the row count.
            decsriStileTestoQuoteRiduciCampi(tll.datTaS, dqf.nroslt)

            ' apertura della maschera di gestione entità

            GestTabelle_cond.ShowDialog()

            If tll.flagChiusura = 2 Then 'reset per default

                ir = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & vbCrLf _
                            & "Si desidera procedere ?", MsgBoxStyle.YesNo, "Attenzione!")

                If ir = vbYes Then


                    'carica stili testi da cfg
                    riempiStiliTesto(ris)
                    ' If reloading the defaults fails, the handler exits before any redraw.
                    If ris = 0 Then Exit Sub

                    'riporta gli stili in Dolmenplan
                    If gn1_cad2dconnesso = 1 Then

                        'aggiorna i dati dello stile
                        mdp.gr3_legModello(ris)
                        If ris = 0 Then Exit Sub

                        gr7_aggiornaStiliTestoDaDolmenplan(mdp, 1)

                    End If

                End If

                'aggiorna disegno dx
                disegnoFinestraDX(-1, -1, 0, 1, 0)

                'aggiorna disegno sx
                disegnoFinestraSX(-1, -1, 0, 0, 1)


            Else
                ' Only columns 1 to 4 are copied back; column 0 and the information column are
                ' display-only.
                If tll.flagChiusura = 1 Or tll.flagChiusura = 3 Then

                    For r2 = 0 To dqf.nroslt - 1

                        tll.rd5_leggiVariabile(r2, 1, dqf.pdpslt(r2))
                        dqf.pdpslt(r2) -= 1
                        tll.rd5_leggiVariabile(r2, 2, dqf.altslt(r2))

                        tll.rd5_leggiVariabile(r2, 3, dqf.colslt(r2))

                        tll.rd5_leggiVariabile(r2, 4, bStato)
                        dqf.grsslt(r2) = VarBan.BooleanoDaIntero_(bStato)

                    Next r2

                    '************************************************************
                    'riporta gli stili in Dolmenplan
                    If gn1_cad2dconnesso = 1 Then

                        'aggiorna i dati dello stile
                        mdp.gr3_legModello(ris)
                        ' A failed model read exits here, skipping the redraw and the custom save.
                        If ris = 0 Then Exit Sub

                        gr7_aggiornaStiliTestoDaDolmenplan(mdp, 1)

                    End If
                    '************************************************************


                    'aggiorna disegno dx
                    disegnoFinestraDX(-1, -1, 0, 1, 0)

                    'aggiorna disegno sx
                    disegnoFinestraSX(-1, -1, 0, 0, 1)


                    ' Saving to custom happens only after the arrays and the model are updated.
                    If tll.salvaCustom = 1 Then

                        'salva gli stili testo in custom
                        fg1_salvaStiliTesto(ris)


                    End If

                End If
            End If

            ' Only closing flag 3 repeats the loop; every other outcome ends the handler.
            If tll.flagChiusura <> 3 Then Exit Do

        Loop

    End Sub

    Private Sub instCurNomin_c_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles instCurNomin_c.CheckedChanged
        ' The checkbox change reuses the same routine as the related click action.
        metodoinstabilitaClick()

    End Sub

    Private Sub m_infoRapportoInstabilita_Click(sender As System.Object, e As System.EventArgs) Handles m_infoRapportoInstabilita.Click

        ' * verifica se esiste il file, se non esiste esce
        If Dir(nomeFileInst_()) = "" Then
            MsgBox("File inesistente.", MsgBoxStyle.Information, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If

        ' *apre blocco note 

        varieGest_cond.vg3_lanciaBloccoNote(nomeFileInst_(), 0)

    End Sub

    Private Sub c_panInfR0_Click(sender As System.Object, e As System.EventArgs) Handles c_panInfR0.Click

    End Sub

    Private Sub c_panInfR0_DoubleClick(sender As Object, e As EventArgs) Handles c_panInfR0.DoubleClick
        Dim fileDaApri As String

        ' The panel text is trimmed and lower-cased and used directly as the file path.
        fileDaApri = LCase(Trim(Me.c_panInfR0.Text))

        ' The length guard ensures three characters exist before the extension test; only names
        ' ending in txt are opened.
        If Len(fileDaApri) > 2 Then
            If LCase(Strings.Right(fileDaApri, 3)) = "txt" Then
                varieGest_cond.vg3_lanciaBloccoNote(fileDaApri, 1)
            End If
        End If
    End Sub

    Private Sub m_infoDuttilita_Click(sender As System.Object, e As System.EventArgs) Handles m_infoDuttilita.Click

        'avvia funzione visualizz info duttilità

        attivaFunzioneOperativaPr(FUT.infoDuttil_ft, "")

    End Sub

End Class
