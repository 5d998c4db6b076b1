' Keeps the stress-input form in step with the working data set NA1_32_sol(1) and the list of 3D
' load cases, and can fill them by importing from a 3D model. Each NA1_11_pnn_* method redraws one
' area of the form from the shared data. Each redraw raises NA1_34_disattivaclick, so handlers
' that would write control values back into the data return at once. Event handlers do the
' opposite: they store a control's new state into NA1_32_sol(1), then call the matching redraw.
' The 3D import runs once from Activated when NA1_34_inp3d is 1. It copies the imported set back
' and closes the form.
Imports p_leggi3D, p_calsez, p_gest
Imports na101.VarBan

Partial Public Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------
    Sub NA1_11_imposta_canarini()

        ' Only sets hover text. It is called on every general redraw, so re-registering the same
        ' controls just replaces their tooltips.
        ToolTip1.SetToolTip(Bt_imp3D_c, "Carica dati dal modello 3D (dipende dai checkbox a fianco)")
        ToolTip1.SetToolTip(cmb_sol_deltaX_tipo_c, "Sollecitazioni da 3D: spostamento verticale del sistema di riferimento per le importazioni")
        ToolTip1.SetToolTip(tb_sol_deltaX_ass_valore_c, "Sollecitazioni da 3D: valore dello spostamento verticale assegnato [mm](positivo verso l'alto)")

        ToolTip1.SetToolTip(Bt_duplica_c, "Duplica sestetto selezionato")
        ToolTip1.SetToolTip(BT_aggiungisestetto_c, "Aggiungi un sestetto di sollecitazioni")
        ToolTip1.SetToolTip(BT_copiaincollamodifica_c, "Modifica sestetti - Copia tutti i dati - Incolla da file esterno")
        ToolTip1.SetToolTip(Bt_cancella_c, "Elimina il sestetto selezionato")
        ToolTip1.SetToolTip(Bt_eliminadoppi_c, "Elimina i sestetti doppi")
        ToolTip1.SetToolTip(Bt_rimuovitutto_c, "Cancella tutto")
        ToolTip1.SetToolTip(Bt_min_max_c, "Elimina tutti i sestetti che non contengono un minimo o un massimo")
        ToolTip1.SetToolTip(Bt_spostasu_c, "Sposta verso l'alto il sestetto selezionato")
        ToolTip1.SetToolTip(Bt_spostagiu_c, "Sposta verso il basso il sestetto selezionato")
        ToolTip1.SetToolTip(CK_sol_locale_c, "Inserisci manualmente le sollecitazioni")
        ToolTip1.SetToolTip(ck_sbalzo_3d_c, "Presenza dello sbalzo")
        ToolTip1.SetToolTip(ck_raccor_3d_c, "Presenza dell'asta verticale di raccordo")
        ToolTip1.SetToolTip(c_nometraveSX_00, "Inserire -1 in caso di trave SX assente")
        ToolTip1.SetToolTip(c_nometraveDX_00, "Inserire -1 in caso di trave DX assente")
        ToolTip1.SetToolTip(bt_convenzioni_c, "Visualizza il sistema di riferimento adottato per le sollecitazioni")
        ToolTip1.SetToolTip(bt_schema_aste, "Visualizza la geometria delle aste da importare dal 3D")
        ToolTip1.SetToolTip(BT_aggiunginodo_c, "Aggiungi un nodo in coda")
        ToolTip1.SetToolTip(BT_eliminanodo_c, "Elimina l'ultimo nodo")
        ToolTip1.SetToolTip(BT_nodi_copiaincollamodifica_c, "Modifica nodi - Copia tutti i dati - Incolla da file esterno")
        ToolTip1.SetToolTip(BT_cancellanodi_c, "Cancella tutto")
        ToolTip1.SetToolTip(bt_agg_elim_c, "Premi per cambiare funzione. Doppio click sul nodo per Aggiungere\Eliminare")
        ToolTip1.SetToolTip(BT_aste_da_nodo3d_c, "Riconosci da 3D le aste convergenti nei nodi indicati")
    End Sub

    '------------------------------------------------------------------------------------------------------------------
    Sub NA1_11_pnn_generale()
        ' Raised so that setting Checked and SelectedIndex below cannot fire the handlers further
        ' down, which would write the same values back into the data and start another redraw.
        NA1_34_disattivaclick = 1

        'sollecitazioni
        CK_sol_locale_c.Checked = BooleanoDaIntero_(NA1_32_sol(1).locale)

        'deltax
        If cmb_sol_deltaX_tipo_c.Items.Count <> 3 Then
            cmb_sol_deltaX_tipo_c.Items.Clear()
            cmb_sol_deltaX_tipo_c.Items.Add("Assente")
            cmb_sol_deltaX_tipo_c.Items.Add("Automatico")
            cmb_sol_deltaX_tipo_c.Items.Add("Assegnato")
        End If
        cmb_sol_deltaX_tipo_c.SelectedIndex = NA1_31_sol_deltaX_tipo

        'inattivazione pulsanti
        cmb_sol_deltaX_tipo_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        ck_sbalzo_3d_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        ck_raccor_3d_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        bt_schema_aste.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        BT_aggiunginodo_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        BT_eliminanodo_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        BT_cancellanodi_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        BT_nodi_copiaincollamodifica_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        bt_agg_elim_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        BT_aste_da_nodo3d_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        CK_impGeo3D_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        CK_impSol3D_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)
        Bt_imp3D_c.Enabled = invertiScelta(CK_sol_locale_c.Checked)

        ' Lowered before the sub-redraws because each of them raises and lowers the flag on its
        ' own.
        NA1_34_disattivaclick = 0

        NA1_11_imposta_canarini()

        NA1_11_pnn_geometria()
        NA1_11_pnn_sol_deltaX()
        ' The first argument is left out, so the case panel keeps the scroll position shown in its
        ' first visible row.
        NA1_11_pnn_casi_di_carico_3d(, invertiScelta(CK_sol_locale_c.Checked))
        NA1_11_pnn_tabsol()
    End Sub
    Sub NA1_11_pnn_sol_deltaX()
        ' Only "Assegnato" (index 2) lets the user type the offset. In the other modes the box
        ' just shows the value that NA1_50_sol_deltaX_valore_ returns.
        If NA1_02_Module1.NA1_31_sol_deltaX_tipo = 2 Then
            tb_sol_deltaX_ass_valore_c.ReadOnly = False
        Else
            tb_sol_deltaX_ass_valore_c.ReadOnly = True
        End If
        ' Formatted with the invariant culture so the decimal separator is always a dot, whatever
        ' the system locale.
        tb_sol_deltaX_ass_valore_c.Text = NA1_02_Module1.NA1_50_sol_deltaX_valore_().ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Sub
    ''' <summary>
    ''' Builds the min/max marker text for sestetto punsol from NA1_34_sol_punmax. Row 0 and row 1
    ''' each give six two-character slots in the order N, Ty, Tz, Mt, My, Mz, and each group ends
    ''' with "|". The result is always 26 characters, which keeps the table columns aligned. The
    ''' function returns 1 if punsol appears in any slot, otherwise 0. Example: if punsol is stored
    ''' only at (1,4), the text is twelve spaces, "|", eight spaces, "My", two spaces, "|", and the
    ''' return value is 1.
    ''' </summary>
    Function NA1_11_sol_stringapermax(ByVal punsol As Integer, Optional ByRef stringacoda As String = "") As Integer
        Dim stringa As String = ""
        NA1_11_sol_stringapermax = 0
        If NA1_34_sol_punmax(0, 0) = punsol Then stringa &= "N " : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(0, 1) = punsol Then stringa &= "Ty" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(0, 2) = punsol Then stringa &= "Tz" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(0, 3) = punsol Then stringa &= "Mt" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(0, 4) = punsol Then stringa &= "My" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(0, 5) = punsol Then stringa &= "Mz" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        stringa &= "|"
        If NA1_34_sol_punmax(1, 0) = punsol Then stringa &= "N " : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(1, 1) = punsol Then stringa &= "Ty" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(1, 2) = punsol Then stringa &= "Tz" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(1, 3) = punsol Then stringa &= "Mt" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(1, 4) = punsol Then stringa &= "My" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        If NA1_34_sol_punmax(1, 5) = punsol Then stringa &= "Mz" : NA1_11_sol_stringapermax = 1 Else stringa &= "  "
        stringa &= "|"
        stringacoda = stringa
    End Function
    ''' <summary>
    ''' Shows a window of PANN_CASI_NRORIGHE load cases starting at puncas, and hides the rows left
    ''' over.
    ''' </summary>
    Sub NA1_11_pnn_casi_di_carico_3d(Optional ByVal puncas As Integer = -1, Optional ByVal abilitato As Boolean = True)
        NA1_34_disattivaclick = 1

        'numerazione
        If puncas = -1 Then puncas = Val(ccasindice_(0).Text) - 1
        c_nrocas.Text = NA1_32_casi3d.nrocas_cas
        ' Clamps the start so the window never runs past the end. Example: 25 cases and 10 rows
        ' with a request of 20 gives min(20,15)=15, so cases 16 to 25 are shown. With 4 cases the
        ' min is negative and Max resets it to 0.
        puncas = Math.Min(puncas, NA1_32_casi3d.nrocas_cas - PANN_CASI_NRORIGHE)
        puncas = Math.Max(puncas, 0)

        Dim i As Integer
        Dim i1 As Integer
        Dim ind As Boolean
        For i = 0 To PANN_CASI_NRORIGHE - 1
            i1 = puncas + i
            If i1 < NA1_32_casi3d.nrocas_cas Then
                ' The selection flag comes from the per-case array of NA1_32_sol(1), indexed by
                ' the absolute case number i1, not by the row.
                ccasisel_(i).Checked = BooleanoDaIntero_(NA1_32_sol(1).cas_attivo_3d(i1))
                ccasindice_(i).Text = i1 + 1
                ccasinome_(i).Text = NA1_32_casi3d.nomcas_cas(i1)
                ccasises_(i).Text = NA1_32_casi3d.nroses_cas(i1)
                ccasides_(i).Text = NA1_32_casi3d.descas_cas(i1)
                ' The verification type is read from the TIPOVER entry of the case's extra-info
                ' string. Seismic SLU cases get " (sis)" appended.
                ccasitiver_(i).Text = estraistringadiretto_(NA1_32_casi3d.infagg_cas(i1), "TIPOVER", "", 0, 0)
                If NA1_32_casi3d.casoSluSismico_(i1) = 1 Then ccasitiver_(i).Text &= " (sis)"
                ind = True
            Else
                ind = False
            End If
            ccasisel_(i).Visible = ind
            ccasindice_(i).Visible = ind
            ccasinome_(i).Visible = ind
            ccasises_(i).Visible = ind
            ccasides_(i).Visible = ind
            ccasitiver_(i).Visible = ind

            ccasisel_(i).Enabled = abilitato
            ccasindice_(i).Enabled = abilitato
            ccasinome_(i).Enabled = abilitato
            ccasises_(i).Enabled = abilitato
            ccasides_(i).Enabled = abilitato
            ccasitiver_(i).Enabled = abilitato
        Next
        ' The scrollbar appears only when the cases do not fit. With Maximum at count-1 and
        ' LargeChange at the row count, the highest value a user can scroll to is count minus
        ' rows, which matches the clamp above.
        If NA1_32_casi3d.nrocas_cas > PANN_CASI_NRORIGHE Then
            c_casiVscroll1.Visible = True
            c_casiVscroll1.Minimum = 0
            c_casiVscroll1.Maximum = NA1_32_casi3d.nrocas_cas - 1
            c_casiVscroll1.LargeChange = PANN_CASI_NRORIGHE
            c_casiVscroll1.Value = puncas
        Else
            c_casiVscroll1.Visible = False
        End If
        c_casiVscroll1.Enabled = abilitato
        c_casi_slu.Enabled = abilitato
        c_nrocas.Enabled = abilitato

        NA1_34_disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Fills the node grid with a window of PANN_NODI_NRORIGHE nodes, using the same paging and
    ''' clamping as the load-case panel.
    ''' </summary>
    Sub NA1_11_pnn_geometria(Optional ByVal punnod As Integer = -1)
        NA1_34_disattivaclick = 1

        '3D - geometria
        ck_sbalzo_3d_c.Checked = BooleanoDaIntero_(NA1_32_sol(1).sbalzo_3d)
        ck_raccor_3d_c.Checked = BooleanoDaIntero_(NA1_32_sol(1).raccor_3d)

        'inizio
        If punnod = -1 Then punnod = Val(cindicenodo_(0).Text) - 1
        Dim geo_abilitato, mar_abilitato, raccor_abilitato As Boolean
        geo_abilitato = invertiScelta(BooleanoDaIntero_(NA1_32_sol(1).locale))
        ' The sbalzo and raccordo name cells are editable only when geometry editing is enabled
        ' and their own checkbox flag is also set. The other name cells depend only on
        ' geo_abilitato.
        mar_abilitato = bln_tuttovero_(BooleanoDaIntero_(NA1_32_sol(1).sbalzo_3d), geo_abilitato)
        raccor_abilitato = bln_tuttovero_(BooleanoDaIntero_(NA1_32_sol(1).raccor_3d), geo_abilitato)
        punnod = Math.Min(punnod, NA1_32_sol(1).nronod_3d - PANN_NODI_NRORIGHE)
        punnod = Math.Max(punnod, 0)
        Dim i As Integer
        Dim i1 As Integer
        Dim ind As Boolean
        For i = 0 To PANN_NODI_NRORIGHE - 1
            i1 = punnod + i
            If i1 < NA1_32_sol(1).nronod_3d Then
                cindicenodo_(i).Text = i1 + 1
                cnomenodo_(i).Text = NA1_32_sol(1).nomnod_3d(i1)
                cnomearcareccio_(i).Text = NA1_32_sol(1).nomarc_3d(i1)
                cnomesbalzo_(i).Text = NA1_32_sol(1).nomsba_3d(i1)
                cnomeraccordo_(i).Text = NA1_32_sol(1).nomrac_3d(i1)
                cnometraveSx_(i).Text = NA1_32_sol(1).nomtrvSX_3d(i1)
                cnometraveDx_(i).Text = NA1_32_sol(1).nomtrvDX_3d(i1)
                ind = True
            Else
                ind = False
            End If
            cindicenodo_(i).Visible = ind
            cnomenodo_(i).Visible = ind
            cnomearcareccio_(i).Visible = ind
            cnomesbalzo_(i).Visible = ind
            cnomeraccordo_(i).Visible = ind
            cnometraveSx_(i).Visible = ind
            cnometraveDx_(i).Visible = ind
            cnomenodo_(i).Enabled = geo_abilitato
            cnomearcareccio_(i).Enabled = geo_abilitato
            cnometraveSx_(i).Enabled = geo_abilitato
            cnometraveDx_(i).Enabled = geo_abilitato
            cnomesbalzo_(i).Enabled = mar_abilitato
            cnomeraccordo_(i).Enabled = raccor_abilitato
        Next
        ' Same scroll setup as the case panel, so the top reachable value equals nronod_3d minus
        ' the visible rows.
        If NA1_32_sol(1).nronod_3d > PANN_NODI_NRORIGHE Then
            c_nodiScroll.Visible = True
            c_nodiScroll.Minimum = 0
            c_nodiScroll.Maximum = NA1_32_sol(1).nronod_3d - 1
            c_nodiScroll.LargeChange = PANN_NODI_NRORIGHE
            c_nodiScroll.Value = punnod
        Else
            c_nodiScroll.Visible = False
        End If

        NA1_34_disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Rebuilds the whole sestetto list from NA1_32_sol(1). It must be called after
    ''' NA1_50_sol_punmax(1) has refreshed the extremes, or the min/max markers will be out of date.
    ''' </summary>
    Sub NA1_11_pnn_tabsol()
        Dim abilita As Boolean
        Dim stringa, stringapunmax As String
        stringapunmax = ""
        ' In this method the editing buttons follow the local-input flag directly: manual sestetti
        ' can be changed only in local mode.
        abilita = BooleanoDaIntero_(NA1_32_sol(1).locale)
        BT_aggiungisestetto_c.Enabled = abilita
        BT_copiaincollamodifica_c.Enabled = abilita
        Bt_cancella_c.Enabled = abilita
        Bt_eliminadoppi_c.Enabled = abilita
        Bt_duplica_c.Enabled = abilita
        Bt_spostasu_c.Enabled = abilita
        Bt_spostagiu_c.Enabled = abilita
        Bt_min_max_c.Enabled = abilita
        c_titoloTabella.Visible = True
        c_titoloTabella.Text = " sol       N          Ty          Tz          Mt            My            Mz           Minimi         Massimi          Descrizione"


        c_soltot.Text = Str(NA1_32_sol(1).Numero)
        ' The list is cleared and refilled, so its row index equals the 0-based sestetto index
        ' that the double-click and move handlers rely on.
        tabellasollecitazioni_c.Items.Clear()

        Dim i, punmax As Integer
        For i = 0 To NA1_32_sol(1).Numero - 1
            ' The first column is the 1-based sestetto number. The next six columns are formatted
            ' by formatta2_ with the codes shown, and each ends with the "|" separator.
            stringa = frm.formatta.formatta2_(i + 1, "(FD_04)(NP_1)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).Nr(i), "(FD_08)(DV_01)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).Ty(i), "(FD_08)(DV_01)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).Tz(i), "(FD_08)(DV_01)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).MomT(i), "(FD_10)(DV_01)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).MomY(i), "(FD_10)(DV_01)(SC_|)", 1)
            stringa &= frm.formatta.formatta2_(NA1_32_sol(1).MomZ(i), "(FD_10)(DV_01)(SC_|)", 1)
            punmax = NA1_11_sol_stringapermax(i, stringapunmax)
            stringa &= stringapunmax
            stringa &= NA1_32_sol(1).descr(i)
            tabellasollecitazioni_c.Items.Add(stringa)
        Next

    End Sub
    ''' <summary>
    ''' Stores the new mode and redraws everything, because the checkbox changes which controls are
    ''' enabled in all panels.
    ''' </summary>
    Private Sub CK_sol_locale_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CK_sol_locale_c.CheckedChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        NA1_32_sol(1).locale = InteroDaBooleano_(CK_sol_locale_c.Checked)
        NA1_11_pnn_generale()
    End Sub
    Private Sub CK_sbalzo_3d_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ck_sbalzo_3d_c.CheckedChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' Only the node grid depends on this flag, so only the geometry is redrawn.
        NA1_32_sol(1).sbalzo_3d = InteroDaBooleano_(ck_sbalzo_3d_c.Checked)
        NA1_11_pnn_geometria()
    End Sub
    Private Sub CK_raccor_3d_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ck_raccor_3d_c.CheckedChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        NA1_32_sol(1).raccor_3d = InteroDaBooleano_(ck_raccor_3d_c.Checked)
        NA1_11_pnn_geometria()
    End Sub


    ''' <summary>
    ''' Runs the import steps in order and stops at the first one that sets ritorno to 0. The steps
    ''' are: check the input file, read the node names, switch to 3D mode, derive the bars from the
    ''' nodes, then load geometry and stresses.
    ''' </summary>
    Public Sub NA1_11_da3D_base(ByRef ritorno As Integer)
        ' The input file path is the project directory joined with the file name stored under the
        ' "fileinp" key of DatiCnd.
        Dim fileinp As String = gest.Gestionale.ge2_dir.dirpro & "\" & estraistringadiretto_(DatiCnd, "fileinp", "", 0, 0)

        ritorno = 1
        varieGest_cond.vg4_DatiDaPrimaRiga_(fileinp, 0, 0, "", ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_11_da3D_leggitmp(fileinp, NA1_32_sol(1).nronod_3d, NA1_32_sol(1).nomnod_3d, ritorno)
        If ritorno = 0 Then Exit Sub

        ' Switching to 3D mode must happen before the bar and stress import, because the local
        ' flag decides which data set the form treats as authoritative.
        NA1_32_sol(1).locale = 0

        'importazione delle aste da nodi 3d 
        NA1_50_aste_da_nodo3d_base(ritorno)
        If ritorno = 0 Then Exit Sub

        NA1_11_geometria_e_sollecitazioni_da_3d(ritorno)
        If ritorno = 0 Then Exit Sub

    End Sub
    ''' <summary>
    ''' Reads the node count and node names from the file line by line. Lines with other keys are
    ''' skipped.
    ''' </summary>
    Sub NA1_11_da3D_leggitmp(ByVal nomfil As String, _
                  ByRef nronod As Integer, ByVal nomnod() As Integer, ByRef ritorno As Integer) 'lettura 3d
        Dim recordletto As String = ""
        Dim undato As String = ""
        ' nomnod is passed by value, but arrays are reference types, so its elements can still be
        ' filled by the callee and the caller's node-name array sees the change.
        Dim vetdat(1) As Integer

        ritorno = 1
        Try
            Using sr2 As New IO.StreamReader(nomfil)
                While Not recordletto Is Nothing
                    recordletto = sr2.ReadLine()
                    If recordfiledatAssegna_(recordletto, nronod, "numero_nodi") = 1 Then
                        ' A node count larger than the array's upper bound stops the read, resets
                        ' the count to 0 and reports failure, so later steps never index past the
                        ' array.
                        If controlloDimMax_(nronod, UBound(nomnod, 1), "nodi da verificare", 1) = 0 Then
                            nronod = 0 : ritorno = 0 : Exit Sub
                        End If
                    ElseIf recordfiledatAssegna_(recordletto, nomnod, "nomenodo_nod") = 1 Then
                        'ok
                    Else
                        'scartati tutti gli altri
                    End If
                End While
            End Using
        Catch ex As Exception
            ' Any read error, such as a missing file, is reported to the user and turns into
            ' ritorno = 0 instead of an exception.
            MsgBox("Errore in lettura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub
    Private Sub cmb_sol_deltaX_tipo_c_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_sol_deltaX_tipo_c.SelectedIndexChanged
        If NA1_34_disattivaclick = 1 Then Exit Sub
        ' The combo index is stored as the deltaX mode unchanged, so the item order set in
        ' NA1_11_pnn_generale must stay as it is.
        NA1_31_sol_deltaX_tipo = cmb_sol_deltaX_tipo_c.SelectedIndex
        NA1_11_pnn_sol_deltaX()
    End Sub

    '-------------------------------------------------------------------------------------------------------------------
    Private Sub NA1_00_sollecitazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Geometry import is pre-selected only when the current node name contains "na_nuovo",
        ' compared without regard to case. Stress import is always pre-selected.
        If InStr(LCase(NA1_31_nomenodo), "na_nuovo") > 0 Then CK_impGeo3D_c.Checked = True Else CK_impGeo3D_c.Checked = False
        CK_impSol3D_c.Checked = True

        'aggiungiamo la soll. originale
        NA1_02_sollecitazioni.NA1_50_sol_database_copia(0, 1)
        ' The extremes are recomputed before the first table draw, because
        ' NA1_11_sol_stringapermax reads them.
        NA1_50_sol_punmax(1)

        NA1_11_pnn_generale()
    End Sub

    Private Sub NA1_00_sollecitazioni_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs only when the caller asked for a 3D import (state 1). Moving to state 2 at once
        ' stops a second Activated event during the import from starting it again.
        If NA1_34_inp3d <> 1 Then Exit Sub
        NA1_34_inp3d = 2

        'ricrea vettori sollecitazioni geometria e nomi
        Dim ritorno As Integer
        NA1_11_da3D_base(ritorno)
        ' A failed import closes the form without the reverse copy, and NA1_34_inp3d stays at 2.
        If ritorno = 0 Then Me.Close() : Exit Sub

        'aggiornamento
        NA1_11_pnn_generale()

        'refresh
        Me.Refresh()

        'tempo per la circolazione sulla finestra
        Dim t0, t1 As Double
        Dim uscita As Integer
        ' Busy-waits about two seconds, measured with Timer, so the refreshed results stay on
        ' screen before the form closes itself.
        t0 = DateAndTime.Timer
        uscita = 0
        While uscita = 0
            t1 = DateAndTime.Timer - t0
            If t1 > 2 Then uscita = 1
        End While

        'AGGIORNAMENTO DEL CASOSOL 1 CON QUELLO TEMPORANEO
        NA1_02_sollecitazioni.NA1_50_sol_database_copia(1, 0)

        ' State 3 tells the caller the import finished and the data were copied back.
        NA1_34_inp3d = 3
        Me.Close()
    End Sub

    Private Sub BT_aggiungisestetto_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BT_aggiungisestetto_c.Click
        ' Setting the target index to the current count asks the edit dialog to create a new
        ' sestetto after the last one.
        NA1_34_solMod_punses = NA1_32_sol(1).Numero
        NA1_00_sol_modifica.ShowDialog()
        ' A return of 1 means the dialog saved a change. The extremes are then recomputed and the
        ' table redrawn, and the new last row is selected.
        If NA1_34_solMod_ritorno = 1 Then
            NA1_50_sol_punmax(1)
            NA1_11_pnn_tabsol()
            tabellasollecitazioni_c.SelectedIndex = NA1_32_sol(1).Numero - 1
        End If
    End Sub

    Private Sub tabellasollecitazioni_c_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabellasollecitazioni_c.DoubleClick
        NA1_34_solMod_punses = tabellasollecitazioni_c.SelectedIndex
        ' SelectedIndex is -1 when no row is chosen, so there is nothing to open.
        If NA1_34_solMod_punses = -1 Then Exit Sub
        ' In 3D mode the dialog is only for viewing: every field is read-only and OK and annulla
        ' are disabled. The values shown therefore cannot drift from the imported data.
        If CK_sol_locale_c.Checked = False Then
            NA1_00_sol_modifica.TB_nr_c.ReadOnly = True
            NA1_00_sol_modifica.TB_ty_c.ReadOnly = True
            NA1_00_sol_modifica.TB_tz_c.ReadOnly = True
            NA1_00_sol_modifica.TB_Mt_c.ReadOnly = True
            NA1_00_sol_modifica.TB_My_c.ReadOnly = True
            NA1_00_sol_modifica.TB_Mz_c.ReadOnly = True
            NA1_00_sol_modifica.TB_descr_c.ReadOnly = True
            NA1_00_sol_modifica.OK_c.Enabled = False
            NA1_00_sol_modifica.annulla_c.Enabled = False
        Else
            NA1_00_sol_modifica.TB_nr_c.ReadOnly = False
            NA1_00_sol_modifica.TB_ty_c.ReadOnly = False
            NA1_00_sol_modifica.TB_tz_c.ReadOnly = False
            NA1_00_sol_modifica.TB_Mt_c.ReadOnly = False
            NA1_00_sol_modifica.TB_My_c.ReadOnly = False
            NA1_00_sol_modifica.TB_Mz_c.ReadOnly = False
            NA1_00_sol_modifica.TB_descr_c.ReadOnly = False
            NA1_00_sol_modifica.OK_c.Enabled = True
            NA1_00_sol_modifica.annulla_c.Enabled = True
        End If
        NA1_00_sol_modifica.ShowDialog()
        ' After a saved edit the same row is selected again. This is valid because the redrawn
        ' list keeps the same order and row count.
        If NA1_34_solMod_ritorno = 1 Then
            NA1_50_sol_punmax(1)
            NA1_11_pnn_tabsol()
            tabellasollecitazioni_c.SelectedIndex = NA1_34_solMod_punses
        End If
    End Sub

End Class
