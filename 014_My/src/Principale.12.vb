' Sets up the interactive commands of a form that edits column sections and reacts when control
' comes back from a 3D module. attivaFunzioneOperativaPr and attivaFunzioneVisualizzaPr set the
' shared state codes (funattOperativaPr, funattVisualizzaPr) and the prompt labels that click and
' keyboard handlers elsewhere read. For in-place edits (codes 101-113), the caller must fill
' datoOperativoI1Pr to datoOperativoI5Pr beforehand; datoOperativoS1Pr then holds the text being
' edited. arrivoDa3D runs a single or batch compute/update selected by pilda3d_come. eseguiCad2d
' lays the selected columns out on a grid, writes the offsets to a temporary file and starts an
' external 2D program on it.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.IO

Partial Class Principale
    Inherits System.Windows.Forms.Form

    'dati per salvataggio 'funattOperativaPr = 101 ... 111'

    Public Sub attivaFunzioneOperativaPr(ByVal funzione As Integer, Optional ByVal dadove As String = "")

        ' When pi2_nroast is zero the method returns before disattivaclick is raised, so that flag
        ' is left as it was.
        If pi2_nroast = 0 Then Exit Sub
        ' disattivaclick stays 1 while the command is being set up; the end of the method and
        ' every early exit below put it back to 0.
        disattivaclick = 1

        ' Any message window still open from an earlier command is closed before the new command
        ' takes over.
        If msg_module.mg1 IsNot Nothing Then msg_module.mg1.Close()

        ' The input box starts empty for every command; impostazioniIserisciFerri only writes its
        ' default text when it finds this box empty.
        inptast_c.Text = ""

        'annulla lo stato macchina  e cancella linee attive 

        dgr(0).sp2_annulla() 'anche per la riga info
        dgr(1).sp2_annulla() ' serve anche per cancellare eventuali righe attive dopo evento 
        operazOperativaPr = 0
        ' The previous code is kept so that code 0 can tell whether a command was really active
        ' before redrawing.
        funattOpePrecedPr = funattOperativaPr
        funattOperativaPr = funzione
        ' Entering an operative command also cancels any active view tool (zoom or pan).
        funattVisualizzaPr = 0
        ' Both panes get -1,-1 here; each branch below calls again with 0,1 only on the pane its
        ' command is clicked in.
        dgr(0).rb2_rabberlineattiva(lonDis_c, -1, -1)
        dgr(1).rb2_rabberlineattiva(sezdis_c, -1, -1)

        'funzione disponibili: tutti i tipi di entita
        If funzione = 0 Then
            ' Only an interrupt coming from "InterrComando" while a real command was active
            ' redraws both panes; a reset from idle leaves the drawings as they are.
            If dadove = "InterrComando" And funattOpePrecedPr <> 0 Then
                disegnoFinestraSX(-1, -1, 0, 0, )
                disegnoFinestraDX(-1, -1, 0, )
            End If
            aiuto_c.Text = ""
            informa_c.Text = ""
            azione_c.Text = "Inserisci un comando"
        ElseIf funzione = 1 Then ' inserisci ferri a punti
            ' funattOperativaPr already holds funzione at this point, and the settings routine
            ' reads it to choose between the code 1 and code 2 default text.
            impostazioniIserisciFerri()
            aiuto_c.Text = "INSERISCI FERRO PER PUNTI"
            azione_c.Text = "Inserisci il diametro (mm) e clicca il punto oppure digita il diametro seguito dalle coordinate del ferro [d,z,y] ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 2 Then 'inserisci ferri prolungati per strati
            impostazioniIserisciFerri()
            aiuto_c.Text = "INSERISCI FERRO PER STRATI"
            azione_c.Text = "Inserisci il numero di barre e il diametro in mm [n,d] ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 4 Then 'elimina ferri
            aiuto_c.Text = "ELIMINA FERRI"
            azione_c.Text = "Clicca il ferro da eliminare oppure il primo punto per aprire una finestra ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 5 Then 'modifica ferri
            aiuto_c.Text = "MODIFICA DIAMETRO FERRI"
            azione_c.Text = "Inserisci il diametro (mm) e clicca il ferro oppure il primo punto per aprire una finestra  ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 11 Then 'copia contenuto asta corrente in altre aste
            aiuto_c.Text = "COPIA I FERRI DELL'ASTA CORRENTE"
            azione_c.Text = "Clicca l'asta destinazione  ..."
            inptast_c.Focus()
            dgr(0).rb2_rabberlineattiva(sezdis_c, -1, -1)
        ElseIf funzione = 12 Then 'assegna a campi staffa-tipo corrente
            ' staffaTipocor_ returns -1 when there is no current stirrup type; the command then
            ' falls back to idle (code 0) and leaves the prompt labels unchanged.
            If staffaTipocor_() = -1 Then
                VB.MsgBox("Staffa-tipo corrente inesistente.", MsgBoxStyle.Information, p_gest.gest.Gestionale.ge2_TITOLOPROG)
                funattOperativaPr = 0
                disattivaclick = 0
                Exit Sub
            End If
            aiuto_c.Text = "ASSEGNA STAFFA-TIPO CORRENTE A CAMPI"
            azione_c.Text = "Clicca il campo destinazione  ..."
            inptast_c.Focus()
            dgr(0).rb2_rabberlineattiva(sezdis_c, -1, -1)
        ElseIf funzione = 14 Then 'mostra info sull'asta
            aiuto_c.Text = "INFO SUL CALCOLO DELLA DUTTILITA' IN ZONA CRITICA"
            azione_c.Text = "Clicca il campo  ..."
            inptast_c.Focus()
            dgr(0).rb2_rabberlineattiva(sezdis_c, -1, -1)
        ElseIf funzione = 13 Then 'elimina pezzo-staffa
            aiuto_c.Text = "ELIMINA PEZZO STAFFA-TIPO"
            azione_c.Text = "Clicca il pezzo staffa-tipo da eliminare  ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 51 Then 'inserisci pezzo-staffa moietta in modalita staffe tipo 
            ' presenzaStaffaTipo_ may ask the user or create an empty stirrup type; a 0 result
            ' cancels the command back to idle.
            If presenzaStaffaTipo_() = 0 Then
                funattOperativaPr = 0
                disattivaclick = 0
                Exit Sub
            End If
            impostazioniIserisciStaffe()
            aiuto_c.Text = "INSERISCI PEZZO STAFFA - MOIETTA"
            azione_c.Text = "Clicca il primo ferro longitudinale ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 52 Then 'inserisci pezzo-staffa+tiranti a chiusura rettangolare in modalita staffe tipo 
            If presenzaStaffaTipo_() = 0 Then
                funattOperativaPr = 0
                disattivaclick = 0
                Exit Sub
            End If
            impostazioniIserisciStaffe()
            aiuto_c.Text = "STAFFA RETTANGOLARE PER 2 PUNTI OPPOSTI"
            azione_c.Text = "Clicca il primo punto ..."
            inptast_c.Focus()
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 35 Then 'informazioni disegno
            aiuto_c.Text = "INFORMAZIONI DISEGNO"
            azione_c.Text = "Clicca un'entità del disegno ..."
            dgr(0).rb2_rabberlineattiva(lonDis_c, 0, 1)
            dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 1)
        ElseIf funzione = 101 Then 'modifica altezza piano 
            aiuto_c.Text = "MODIFICA ALTEZZA NETTA PIANO"
            azione_c.Text = "Inserisci la nuova quota ..."
            ' The original row text is saved in datoOperativoS1Pr; datoOperativoI1Pr selects the
            ' row, and I2/I3 index the member and field for the prefilled value.
            datoOperativoS1Pr = dgr(0).strtes(datoOperativoI1Pr)
            ' The input is prefilled with the current value so the user edits it instead of
            ' retyping it.
            inptast_c.Text = Carpenteria.cr2_lunLiberaAsta_(datoOperativoI2Pr)
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0) ' evidenzia 
        ElseIf funzione = 102 Then 'modi.quota campostaffe
            aiuto_c.Text = "MODIFICA QUOTA - CAMPO STAFFATURA"
            azione_c.Text = "Inserisci la nuova quota ..."
            datoOperativoS1Pr = dgr(0).strtes(datoOperativoI1Pr)
            inptast_c.Text = Carpenteria.cr2_lunCampoAsta_(datoOperativoI2Pr, datoOperativoI3Pr)
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0) 'evidenzia 
        ElseIf funzione = 103 Then 'modifica passo staffe
            aiuto_c.Text = "MODIFICA PASSO STAFFE"
            azione_c.Text = "Inserisci il nuovo passo staffe ..."
            ' Codes 103-105 edit only the slice of the row between positions datoOperativoI4Pr and
            ' datoOperativoI5Pr, and the highlight call gets the same bounds.
            datoOperativoS1Pr = servizioParteInternaStringaInModifica()
            inptast_c.Text = pi2_pasStC(datoOperativoI2Pr, datoOperativoI3Pr)
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(datoOperativoI4Pr, datoOperativoI5Pr) 'evidenzia solo passo staffe 
        ElseIf funzione = 104 Then 'modifica diametro campostaffe
            aiuto_c.Text = "MODIFICA DIAMETRO CAMPO-STAFFE"
            azione_c.Text = "Inserisci il nuovo diametro ..."
            datoOperativoS1Pr = servizioParteInternaStringaInModifica()
            ' The stored diameter is multiplied by 10 and rounded by CInt before display, so 0.8
            ' is shown as 8.
            inptast_c.Text = CInt(10 * pi2_diaStC(datoOperativoI2Pr, datoOperativoI3Pr))
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(datoOperativoI4Pr, datoOperativoI5Pr) 'evidenzia solo il diametro campostaffe 
        ElseIf funzione = 105 Then 'modifica diametro ferri catena
            aiuto_c.Text = "MODIFICA DIAMETRO FERRO-CATENA"
            azione_c.Text = "Inserisci il nuovo diametro ..."
            datoOperativoS1Pr = servizioParteInternaStringaInModifica()
            inptast_c.Text = CInt(10 * f3d.Dfer(datoOperativoI2Pr))
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(datoOperativoI4Pr, datoOperativoI5Pr) 'evidenzia solo il diametro della ferro catena 
        ElseIf funzione = 106 Or funzione = 107 Or funzione = 108 Then 'modifica dimensione sezione
            If funzione = 106 Then
                ' Because + binds tighter than &, the index is added to first; datoOperativoI2Pr =
                ' 0 shows "ASTA: 1".
                aiuto_c.Text = "MODIFICA LARGHEZZA SEZIONE - ASTA: " & datoOperativoI2Pr + 1
            ElseIf funzione = 107 Then
                aiuto_c.Text = "MODIFICA ALTEZZA SEZIONE - ASTA: " & datoOperativoI2Pr + 1
            Else
                aiuto_c.Text = "MODIFICA DIAMETRO SEZIONE - ASTA: " & datoOperativoI2Pr + 1
            End If
            azione_c.Text = "Inserisci la nuova dimensione ..."
            ' Codes 106-108 read the row from dgr(1), while 110-112 read it from dgr(0); the
            ' highlight call for this group also passes extra arguments.
            datoOperativoS1Pr = dgr(1).strtes(datoOperativoI1Pr)
            inptast_c.Text = datoOperativoS1Pr
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0, -1, 1, 1) 'evidenzia solo il simbolo della dimensione della sezione 
        ElseIf funzione = 110 Or funzione = 111 Or funzione = 112 Then 'modifica dimensione sezione
            If funzione = 110 Then
                aiuto_c.Text = "MODIFICA LARGHEZZA SEZIONE - ASTE: " & SezioniGenerali.zt2_elencoaste_(datoOperativoI2Pr)
            ElseIf funzione = 111 Then
                aiuto_c.Text = "MODIFICA ALTEZZA SEZIONE - ASTE: " & SezioniGenerali.zt2_elencoaste_(datoOperativoI2Pr)
            Else
                aiuto_c.Text = "MODIFICA DIAMETRO SEZIONE - ASTE: " & SezioniGenerali.zt2_elencoaste_(datoOperativoI2Pr)
            End If
            azione_c.Text = "Inserisci la nuova dimensione ..."
            datoOperativoS1Pr = dgr(0).strtes(datoOperativoI1Pr)
            inptast_c.Text = datoOperativoS1Pr
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0) 'evidenzia solo il simbolo della dimensione della sezione 
        ElseIf funzione = 109 Then 'modifica quota solaio TEST
            aiuto_c.Text = "MODIFICA SPESSORE SOLAIO"
            azione_c.Text = "Inserisci la nuova quota ..."
            datoOperativoS1Pr = dgr(0).strtes(datoOperativoI1Pr)
            inptast_c.Text = datoOperativoS1Pr
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0) 'evidenzia solo il simbolo della dimensione della sezione 
        ElseIf funzione = 113 Then 'modifica descriz pilastro nro 0 di elenco NERVO 
            aiuto_c.Text = "MODIFICA DESCRIZIONE PILASTRO"
            azione_c.Text = "Inserisci la nuova descrizione ..."
            datoOperativoS1Pr = dgr(0).strtes(datoOperativoI1Pr)
            inptast_c.Text = datoOperativoS1Pr
            inptast_c.Focus()
            aggiornaTestoInFaseDiModifica(0)
        End If

        ' Clicks are enabled again only after labels, focus and active lines are all set.
        disattivaclick = 0
    End Sub

    ''' <summary>
    ''' Turns on coprferri_c and redraws the right pane only if it was off. An empty input box is
    ''' filled with a default: code 1 gets pr1.VuteD(16), and code 2 gets "3," in front of the same
    ''' value, which matches the [n,d] prompt.
    ''' </summary>
    Public Sub impostazioniIserisciFerri()
        If coprferri_c.Checked = False Then
            coprferri_c.Checked = True
            disegnoFinestraDX(-1, -1, 0, )
        End If
        If inptast_c.Text = "" Then
            If funattOperativaPr = 1 Then
                inptast_c.Text = pr1.VuteD(16)
            ElseIf funattOperativaPr = 2 Then
                inptast_c.Text = "3" & "," & pr1.VuteD(16)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same switch-and-redraw step as for bars, without any default input.
    ''' </summary>
    Public Sub impostazioniIserisciStaffe()
        If coprferri_c.Checked = False Then
            coprferri_c.Checked = True
            disegnoFinestraDX(-1, -1, 0, )
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 at once when a current stirrup type exists. Otherwise it looks for any field (kcam
    ''' 0..2 of each member) other than the current one whose pi2_punStT is not -1 and that sits on
    ''' the current member or on a member with the same pi2_punsez. If nothing is found, or the user
    ''' answers Yes, fm1_stt_aggVuota creates an empty type and 1 is returned; a No returns 0.
    ''' </summary>
    Public Function presenzaStaffaTipo_() As Integer
        'restituisce 0 se non esiste nessuna staffa-tipo associabile al campo corrente ed 
        'emette un messaggio con la proposta della creazione della staffa-tipo

        If staffaTipocor_() = -1 Then
            Dim contseis As Integer, nrisp As Integer
            Dim kast As Integer, kcam As Integer

            contseis = 0
            For kast = 0 To pi2_nroast - 1
                For kcam = 0 To 2
                    ' The empty Then branch skips the current field itself, which has no type by
                    ' this point.
                    If (kast = astacor_() And kcam = campocor_()) Then
                    ElseIf pi2_punStT(kast, kcam) <> -1 And (kast = astacor_() Or pi2_punsez(kast) = pi2_punsez(astacor_())) Then
                        contseis = 1
                        ' This Exit For only leaves the kcam loop; the test after Next kcam leaves
                        ' the kast loop too.
                        Exit For
                    End If
                Next kcam
                If contseis = 1 Then Exit For
            Next kast
            If contseis = 1 Then
                nrisp = MsgBox("Esiste almeno una staffa-tipo associabile al campo corrente:" & Chr(13) &
                          "dal menu 'Staffe --> Staffe tipo --> Associa' oppure dal pannello 'staffe'." & Chr(13) &
                          "Vuoi comunque porcedere creando una nuova staffa-tipo?", MsgBoxStyle.YesNo, "STAFFA-TIPO")
            End If
            If contseis = 0 Or nrisp = MsgBoxResult.Yes Then
                fm1_stt_aggVuota()
                Return 1
            End If
            Return 0
        Else
            Return 1
        End If
    End Function

    Public Function servizioParteInternaStringaInModifica() As String
        ' Mid is 1-based, so the zero-based start gets +1, and the length counts both ends: I4 = 3
        ' and I5 = 5 returns 3 characters starting at the 4th.
        Return Mid(dgr(0).strtes(datoOperativoI1Pr), datoOperativoI4Pr + 1, datoOperativoI5Pr - datoOperativoI4Pr + 1)
    End Function

    ''' <summary>
    ''' Sets up a view tool (zoom, pan) on top of any operative command without cancelling it,
    ''' saving the prompt texts so they can be put back.
    ''' </summary>
    Public Sub attivaFunzioneVisualizzaPr(ByVal funzione As Integer)

        If pi2_nroast = 0 Then Exit Sub

        ' è solo un visualizza disegno e aiuti: non testo la condizione di nuova funzione con 'funattVisualizzaPr <> funzione 
        'testo prima di azzerare: funattVisualizzaPr 

        operazVisualizzaPr = 0

        ' Code 0 ends the view tool and puts back the prompts saved when it started.
        If funzione = 0 Then
            aiuto_c.Text = aiutoPrecedentePr
            azione_c.Text = azionePrecedentePr
        Else
            'Dati per strumento visualizza corrente
            If funattVisualizzaPr = 0 Then
                aiutoPrecedentePr = aiuto_c.Text
                azionePrecedentePr = azione_c.Text
            Else
                aiutoPrecedentePr = ""
                azionePrecedentePr = "Inserisci un comando"
            End If
        End If

        funattVisualizzaPr = funzione
        'attiva eventuali linee attive
        dgr(0).rb2_rabberlineattiva(lonDis_c, 0, 0, -1, -1, 1) 'linea attiva con dettaglio zpv 
        dgr(1).rb2_rabberlineattiva(sezdis_c, 0, 0, -1, -1, 1) 'linea attiva con dettaglio zpv
        If funzione = 1 Then
            aiuto_c.Text = "ZOOM IN"
            azione_c.Text = "Clicca il 1o punto ..."
        ElseIf funzione = 2 Then
            aiuto_c.Text = "ZOOM OUT"
            azione_c.Text = "Clicca il 1o punto ..."
        ElseIf funzione = 3 Then 'sposta
            aiuto_c.Text = "SPOSTA"
            azione_c.Text = "Clicca il 1o punto ..."
        ElseIf funzione = 4 Then 'sposta dinamico
            aiuto_c.Text = "SPOSTA DINAMICO"
            azione_c.Text = "Muovi il mouse tenendo premuta la rotellina ..."
        End If

        funattVisualizzaPr = funzione

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the 3D settings dialog closes; only then are the panels reset and
    ''' both panes redrawn.
    ''' </summary>
    Public Sub lancia_imp3d()
        imp3d.ShowDialog()
        impostazioniInizialiPannelli()
        disegnoFinestraDX(-1, -1, 1) 'zoom window anche sezione
        disegnoFinestraSX(-1, -1, 1, 1) 'zoom window  elem3D
    End Sub

    ''' <summary>
    ''' Returns 1 only for the batch modes 3 or 4 with more than one column; a single column or any
    ''' other mode gives 0.
    ''' </summary>
    Public Function devolanciare_DolmenPlan_() As Integer
        If (pilda3d_come = 3 Or pilda3d_come = 4) And pilda3d_nropil > 1 Then
            Return 1 'ha senso
        End If
        Return 0 'da non prendere in esame
    End Function

    Public Sub arrivoDa3D(ByVal ritorno As Integer)

        ' leggiidDaTmp is given ritorno first; if ritorno is 0 afterwards, nothing else runs.
        leggiidDaTmp(ritorno)
        If ritorno = 0 Then Exit Sub

        Dim k As Integer
        Dim stringaut As String

        ' pilda3d_come selects the job: 0 computes one column, 1 updates an existing one, 4
        ' updates a list, 3 computes a list, 2 only rereads the saved file.
        If pilda3d_come = 0 Then 'lancia CALCOLA
            stringaut = " ID= " & p3d.ID_ele
            msg_module.mg3_messaggio(stringaut, "PROGETTO PILASTRI", 0, Me)
            msg_module.mg1.Refresh()

            lanciaDa3D(ritorno) ' calcolo per progetto ed in 3d e salva la sezione
            If ritorno = 0 Then GoTo errore
        ElseIf pilda3d_come = 1 Then 'aggiorna sezione la pilastro già esistente
            stringaut = gn1_nompil
            msg_module.mg3_messaggio(stringaut, "AGGIORNA PILASTRO", 0, Me)
            msg_module.mg1.Refresh()

            ' The column file is looked for in the work directory under gn1_nompil.
            apriFilPilastro(p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, ritorno)
            If ritorno = 0 Then GoTo errore
            lanciaDa3D(ritorno, 0, 1)
            If ritorno = 0 Then GoTo errore

        ElseIf pilda3d_come = 4 Then 'aggiorna sezione di più pilastri

            stringaut = ""
            For k = 0 To pilda3d_nropil - 1
                gn1_nompil = VarBan.VarieBanali.nomefilesenzapath_(pilda3d_id(k))
                Dim aggi As String = "(" & k + 1 & "/" & pilda3d_nropil & ") " & gn1_nompil
                ' The progress text starts over when the next entry would go past 245 characters;
                ' with 240 characters shown, a 10-character entry replaces the text instead of
                ' being appended.
                If stringaut.Length + aggi.Length > 245 Then stringaut = ""
                stringaut = stringaut & aggi
                msg_module.mg3_messaggio(stringaut, "AGGIORNA PILASTRI", 0, Me)
                Application.DoEvents()

                apriFilPilastro(p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, ritorno)
                If ritorno = 0 Then GoTo errore
                lanciaDa3D(ritorno, k, 1)
                If ritorno = 0 Then GoTo errore

                ' After each column, " SI" or " NO" is appended according to rl1_verificato,
                ' followed by a carriage return.
                aggi = If(rl1_verificato = 0, " NO", " SI")
                stringaut = stringaut & aggi & vbCr
                msg_module.mg3_messaggio(stringaut, "AGGIORNA PILASTRI", 0, Me)
            Next k
            ' The per-column SI/NO summary is left in datoOperativoS1Pr after the loop.
            datoOperativoS1Pr = stringaut

        ElseIf pilda3d_come = 3 Then 'lancia CALCOLA di una serie di  pilastri

            stringaut = ""
            For k = 0 To pilda3d_nropil - 1
                p3d.ID_ele = pilda3d_id(k)
                Dim aggi As String = "(" & k + 1 & "/" & pilda3d_nropil & ") ID= " & p3d.ID_ele
                If stringaut.Length + aggi.Length > 245 Then stringaut = ""
                stringaut = stringaut & aggi
                msg_module.mg3_messaggio(stringaut, "PROGETTO PILASTRI", 0, Me)
                Application.DoEvents()

                lanciaDa3D(ritorno, k)
                If ritorno = 0 Then GoTo errore

                aggi = If(rl1_verificato = 0, " NO", " SI")
                stringaut = stringaut & aggi & vbCr
                msg_module.mg3_messaggio(stringaut, "PROGETTO PILASTRI", 0, Me)
            Next k
            datoOperativoS1Pr = stringaut

        ElseIf pilda3d_come = 2 Then 'rileggi la sezione cionè i dati salvati su file

            apriFilPilastro(p_gest.gest.Gestionale.ge2_dir.dirlav & "\" & gn1_nompil, ritorno)
            If ritorno = 0 Then GoTo errore
        Else
            MsgBox("arrivoDa3D: errore interno!")
            ritorno = 0
        End If

        ' Batch modes keep pilda3d_come and clear disattivaActivated; every other mode is reset to
        ' -1.
        If pilda3d_come = 3 Or pilda3d_come = 4 Then
            disattivaActivated = 0
        Else
            pilda3d_come = -1 'idealmente inutile ma metterlo cmq
        End If
        Exit Sub
' Every failed step jumps here, so a batch stops at the first failing column and the columns after
' it are not processed.
errore:
        pilda3d_come = -1
        ritorno = 0
    End Sub

    ''' <summary>
    ''' Places pilda3d_nropil columns row by row on a square grid. Each grid column is as wide as
    ''' its widest section and each grid row as tall as its tallest, with 100 units between them.
    ''' The resulting DeltaX/DeltaY per column go to a temporary file that is passed to dol2d.exe.
    ''' </summary>
    Public Sub eseguiCad2d()

        Dim i1, i, j As Integer
        Dim deltaminimo As Double = 100
        Dim nrigrur As Integer

        Dim nomspoolSALVARELAZIONE As String = p_gest.gest.Gestionale.ge2_dir.dirpro & "\pil_risPerCad2d.tmp"
        Dim statoscritturaRrfile As Integer = 1
        Dim record As String = ""

        ' Adding 0.49999 before CInt works as a ceiling: 4 columns give a 2x2 grid, while 5 give
        ' 2.236 + 0.49999, which rounds to 3, so a 3x3 grid.
        nrigrur = CInt((Math.Sqrt(pilda3d_nropil) + 0.49999))

        Dim deltaxar(nrigrur), deltayar(nrigrur), mxar(pilda3d_nropil), myar(pilda3d_nropil) As Double
        matrBan.MatrBanali.azzera(deltaxar)
        matrBan.MatrBanali.azzera(deltayar)

        j = 0
        For i = 0 To nrigrur - 1
            For i1 = 0 To nrigrur - 1
                Dim mx, nx, my, ny As Double
                ' The bounding box of each column is read from the keyed text in pilda3d_info.
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "xmax", record)
                mx = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "xmin", record)
                nx = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "ymax", record)
                my = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "ymin", record)
                ny = Val(record)

                ' deltaxar is indexed by grid column and deltayar by grid row, so each one keeps
                ' the largest width or height seen in that column or row.
                deltaxar(i1) = Max(deltaxar(i1), mx - nx)
                deltayar(i) = Max(deltayar(i), my - ny)

                ' The GoTo leaves both loops once the last column is reached, so the empty cells
                ' of the grid are never read.
                If j >= pilda3d_nropil - 1 Then GoTo fineDimensioni

                j = j + 1
            Next i1
        Next i
fineDimensioni:

        ' Widths become cumulative offsets in place. The loop runs backwards because offset i
        ' reads only the entries before i, which still hold widths: widths 300 and 400 give X
        ' offsets 0 and 400 (300 + 100). Y offsets are subtracted, so rows go downward.
        For i = nrigrur - 1 To 0 Step -1
            deltaxar(i) = 0
            deltayar(i) = 0
            For i1 = 0 To i - 1
                deltaxar(i) += deltaxar(i1) + deltaminimo
                deltayar(i) -= (deltayar(i1) + deltaminimo)
            Next i1
        Next i

        j = 0
        For i = 0 To nrigrur - 1
            For i1 = 0 To nrigrur - 1
                Dim mx, nx, my, ny As Double
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "xmax", record)
                mx = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "xmin", record)
                nx = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "ymax", record)
                my = Val(record)
                VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(j), "ymin", record)
                ny = Val(record)

                ' Each column gets the offset of its grid column and grid row, in the same
                ' row-major order as the first pass.
                mxar(j) = deltaxar(i1)
                myar(j) = deltayar(i)

                If j >= pilda3d_nropil - 1 Then GoTo finePosizioni

                j = j + 1
            Next i1
        Next i
finePosizioni:

        Try 'scrittura file 
            ' The file holds a header line, NumeroFiles, and then NomeFile/DeltaX/DeltaY for each
            ' column. Str adds a leading space to non-negative numbers, so the keys read "NomeFile
            ' 0" and so on.
            Using sw As New StreamWriter(nomspoolSALVARELAZIONE)
                sw.WriteLine(varieGest_cond.vg4_salvaFilePrimaRiga_("Pilastro-DOLMEN-PassaggioDatiDolmenPlan", "GRB_multiplo")) 'prima riga contenente il nome del modulo
                VarBan.VarieBanali.SalvaDatoFile(sw, pilda3d_nropil, "NumeroFiles")
                For i = 0 To pilda3d_nropil - 1
                    VarBan.VarieBanali.estraistringadatesto_(pilda3d_info(i), "nompil", record)
                    VarBan.VarieBanali.SalvaDatoFile(sw, nomefileGrb_(record, 1), "NomeFile" & Str(i))
                    VarBan.VarieBanali.SalvaDatoFile(sw, mxar(i), "DeltaX" & Str(i))
                    VarBan.VarieBanali.SalvaDatoFile(sw, myar(i), "DeltaY" & Str(i))
                Next i
                sw.Close()
            End Using
        Catch exc As Exception
            MsgBox("Errore in scrittura del file " & nomspoolSALVARELAZIONE & Chr(13) &
                  "Messaggio: " & exc.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            statoscritturaRrfile = 0
            Exit Sub
        End Try

        record = varieGest_cond.vg4_StringaLancioModuli_(p_gest.gest.codTempo.idt_tempo_(18), "pilastro")
        ' The launch string ends with the spool file's base name plus ".tmp|".
        record += "fileinp=" & VarBan.VarieBanali.nomebase_(VarBan.VarieBanali.nomefilesenzapath_(nomspoolSALVARELAZIONE)) & ".tmp|"

        ' Process.Start returns at once, without waiting for the external program to finish.
        System.Diagnostics.Process.Start(p_gest.gest.Gestionale.ge2_dir.dirpro & "\dol2d.exe", record)

    End Sub


End Class
