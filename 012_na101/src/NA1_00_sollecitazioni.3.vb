' Edits the six-component force rows (N, Ty, Tz, Mt, My, Mz plus a description) and the 3D node
' list held in slot 1 of the shared NA1_32_sol array. Each handler changes that slot through an
' NA1_50_ routine and then redraws the affected view: NA1_11_pnn_tabsol for force rows and
' NA1_11_pnn_geometria for nodes. Bulk editing sends the whole list out as tab-separated text to
' the NA1_00_datitesto dialog and parses it back line by line, replacing every entry only after
' OK. The ccasi… and cnome… functions map a row number to one of eight fixed controls, and the
' many KeyDown and LostFocus handlers all forward to TbKeyDown and TbValuta. OK calls
' NA1_50_sol_database_copia before closing, and Cancel just closes.
Imports na101.VarBan

Partial Public Class NA1_00_sollecitazioni
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Round-trips the whole force table through the text dialog. Each row goes out as six
    ''' tab-separated values followed by its description. On OK the text is parsed back and replaces
    ''' every row.
    ''' </summary>
    Private Sub BT_copiaincollamodifica_c_Click(sender As Object, e As System.EventArgs) Handles BT_copiaincollamodifica_c.Click

        '************************************************
        ' Modifica i sestetti agenti nell'arcareccio
        '************************************************


        Dim i, j As Integer
        Dim ii As Integer
        Dim x As Double
        Dim f_stampa As String

        NA1_00_datitesto.Text = "Sollecitazioni agenti"
        '
        NA1_00_datitesto.aiuto_c.Text = "Colonne: N | Ty | Tz | Mt | My | Mz | descrizione"
        NA1_00_datitesto.aiuto_c.Visible = True
        NA1_00_datitesto.testo_c.Text = ""
        '
        For i = 0 To NA1_32_sol(1).Numero - 1
            For j = 0 To 5
                NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_50_sol_valore_(1, i, j) & vbTab
            Next j
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).descr(i) & vbTab & vbCrLf
        Next i
        NA1_00_datitesto.testo_c.SelectionStart = 10
        NA1_00_datitesto.testo_c.SelectionLength = 20
        ' apri maschera per input
        NA1_00_datitesto.ShowDialog()
        ' premutoOK = 0 means the dialog was closed without OK; returning here, before the count
        ' is reset below, is what keeps the existing rows intact.
        If NA1_00_datitesto.premutoOK = 0 Then Exit Sub
        '
        ' verifica dei dati immessi: errori di omissione o di intestazione..


        f_stampa = NA1_00_datitesto.stringariga_()
        ' The count is zeroed before parsing, so the pasted text replaces the table rather than
        ' extending it.
        NA1_32_sol(1).Numero = 0
        Do Until f_stampa = ""
            ' incrIndice_ gets the current count and the NA1_30_MAXSOL limit; the row below is
            ' written at Numero - 1, so the code relies on this call having advanced Numero.
            ii = VarieBanali.incrIndice_(NA1_32_sol(1).Numero, NA1_30_MAXSOL, "sollecitazioni-sestetti", 1, 0)
            ' A zero result empties the whole table and stops, so rows already parsed from this
            ' paste are discarded as well.
            If ii = 0 Then
                NA1_32_sol(1).Numero = 0
                Exit Do
            End If
            '
            '   i-esima riga :
            '
            For j = 0 To 5
                ' Val returns 0 for a token that does not start with a number, so a missing or
                ' textual value becomes 0 rather than an error. Each call reads from f_stampa, and
                ' whatever remains after the six reads becomes the description.
                x = Val(VarieBanali.Valore_(f_stampa, " "))
                NA1_50_sol_assegna_(1, x, NA1_32_sol(1).Numero - 1, j)
            Next j
            NA1_32_sol(1).descr(NA1_32_sol(1).Numero - 1) = Trim(f_stampa)
            f_stampa = NA1_00_datitesto.stringariga_()
        Loop
        ' Every change to the table in this form ends with NA1_50_sol_punmax(1) on slot 1,
        ' followed by the redraw.
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()

    End Sub
    '
    Private Sub bt_convenzioni_c_Click(sender As Object, e As System.EventArgs) Handles bt_convenzioni_c.Click
        NA1_31_form_imm_formtext = "NODO 101 - Convenzioni"
        NA1_31_form_imm_PBattivo = 1
        NA1_00_immagini.ShowDialog()

    End Sub
    '
    Private Sub Bt_spostasu_c_Click(sender As Object, e As System.EventArgs) Handles Bt_spostasu_c.Click
        Dim riga_in_uso As Integer
        ' SelectedIndex is -1 when nothing is selected; neither -1 nor the first row (0) has a row
        ' above it, so both return without change.
        riga_in_uso = tabellasollecitazioni_c.SelectedIndex
        '
        If riga_in_uso <= 0 Then
            Exit Sub
        End If
        NA1_50_sol_scambiaposizione_(1, riga_in_uso, riga_in_uso - 1)
        '
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()
        ' The selection follows the moved row: moving row 3 up leaves row 2 selected.
        tabellasollecitazioni_c.SelectedIndex = riga_in_uso - 1

    End Sub
    '
    Private Sub Bt_spostagiu_c_Click(sender As Object, e As System.EventArgs) Handles Bt_spostagiu_c.Click
        Dim riga_in_uso As Integer
        ' Nothing selected (-1) and the last row (Numero - 1) cannot move down.
        riga_in_uso = tabellasollecitazioni_c.SelectedIndex
        '
        If riga_in_uso = -1 Or riga_in_uso = NA1_32_sol(1).Numero - 1 Then
            Exit Sub
        End If
        NA1_50_sol_scambiaposizione_(1, riga_in_uso, riga_in_uso + 1)
        '
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()
        ' The selection follows the row to its new index.
        tabellasollecitazioni_c.SelectedIndex = riga_in_uso + 1

    End Sub
    '
    Private Sub Bt_cancella_c_Click(sender As Object, e As System.EventArgs) Handles Bt_cancella_c.Click
        Dim riga_in_uso As Integer
        riga_in_uso = tabellasollecitazioni_c.SelectedIndex
        '
        If riga_in_uso = -1 Then
            Exit Sub
        End If
        NA1_50_sol_elimina(1, riga_in_uso)
        '
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()
        ' Clamping keeps the selection on the row that slid into the deleted slot, or on the new
        ' last row. Deleting the only row gives Math.Min(0, -1) = -1, which leaves nothing
        ' selected.
        tabellasollecitazioni_c.SelectedIndex = Math.Min(riga_in_uso, NA1_32_sol(1).Numero - 1)
        '
    End Sub
    '
    Private Sub Bt_duplica_c_Click(sender As Object, e As System.EventArgs) Handles Bt_duplica_c.Click
        Dim riga_in_uso As Integer
        Dim i As Integer
        riga_in_uso = tabellasollecitazioni_c.SelectedIndex
        '
        If riga_in_uso = -1 Then
            Exit Sub
        End If
        ' Duplication adds one row, so it is refused once the count has reached NA1_30_MAXSOL.
        If NA1_32_sol(1).Numero >= NA1_30_MAXSOL Then
            MsgBox("E' stato raggiunto il numero massimo di sestetti.", MsgBoxStyle.Exclamation, "DUPLICA SESTETTO")
            Exit Sub
        End If
        '
        ' tutto a posto, si sfila
        '
        For i = NA1_32_sol(1).Numero - 1 To riga_in_uso Step -1
            ' Rows from the last one down to the selected one are copied one slot up, walking
            ' backwards so no row is overwritten before it has been copied. With 3 rows and row 1
            ' selected, row 2 goes to slot 3, then row 1 goes to slot 2, and the selected row ends
            ' up at both 1 and 2.
            NA1_50_sol_copia_(1, i, i + 1)
        Next i
        ' The count grows only after the shift, which wrote one slot past the old count.
        NA1_32_sol(1).Numero = NA1_32_sol(1).Numero + 1
        '
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()
        ' The new selection is the copy, at riga_in_uso + 1.
        tabellasollecitazioni_c.SelectedIndex = riga_in_uso + 1
        '
    End Sub
    '
    Private Sub Bt_eliminadoppi_c_Click(sender As Object, e As System.EventArgs) Handles Bt_eliminadoppi_c.Click
        Dim riga_in_uso As Integer
        Dim i As Integer
        Dim ii As Integer

        riga_in_uso = tabellasollecitazioni_c.SelectedIndex


        i = 0
        ' Each row i is compared with every later row. On the first match, where
        ' NA1_50_sol_confronto_uguali_ returns 1, row i itself is deleted, so of several equal
        ' rows only the last survives. i is stepped back before the shared increment, so the row
        ' that slid into slot i is checked too. Example: for A, B, A, at i = 0 the third row
        ' matches and row 0 goes, leaving B, A; i stays 0, B has no later match, i becomes 1, and
        ' the loop ends because 1 is not below Numero - 1 = 1.
        Do While i < NA1_32_sol(1).Numero - 1
            For ii = i + 1 To NA1_32_sol(1).Numero - 1
                If NA1_50_sol_confronto_uguali_(1, i, ii) = 1 Then
                    NA1_50_sol_elimina(1, i)
                    i = i - 1
                    Exit For
                End If
            Next ii
            i = i + 1
        Loop
        '
        NA1_50_sol_punmax(1)
        NA1_11_pnn_tabsol()
        ' The old selection is clamped to the shortened table.
        tabellasollecitazioni_c.SelectedIndex = Math.Min(riga_in_uso, NA1_32_sol(1).Numero - 1)
        '
    End Sub
    '
    Private Sub Bt_rimuovitutto_c_Click(sender As Object, e As System.EventArgs) Handles Bt_rimuovitutto_c.Click
        ' Passing 1 makes the shared routine ask for confirmation first.
        fm1_sol_bt_rimuovitutto(1)
    End Sub
    '
    Public Sub fm1_sol_bt_rimuovitutto(dadove As Integer)

        ' Only dadove = 1 asks for confirmation; any other value, such as 0 from the bar rebuild,
        ' clears without asking. Clearing only sets Numero to 0: the row arrays keep their old
        ' contents but fall outside the counted range.
        If dadove = 1 Then
            If MsgBox("Sei sicuro di voler rimuovere tutti i sestetti?", MsgBoxStyle.YesNo, "RIMUOVI TUTTO") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        '
        NA1_32_sol(1).Numero = 0
        NA1_11_pnn_tabsol()
        '
    End Sub
    '
    Private Sub Bt_min_max_c_Click(sender As Object, e As System.EventArgs) Handles Bt_min_max_c.Click
        ' NA1_50_lascia_solo_min_max_ reduces slot 1 in place, and then the list is redrawn.
        NA1_50_lascia_solo_min_max_(1)
        NA1_11_pnn_tabsol()

    End Sub
    '
    Private Sub BT_aggiunginodo_c_Click(sender As Object, e As System.EventArgs) Handles BT_aggiunginodo_c.Click
        Dim ii As Integer
        ' Index -1 with all six fields at 0 adds a blank node. ii comes back 0 when nothing was
        ' added, and then the redraw is skipped.
        NA1_50_aggiungi_nodo_3d(-1, 0, 0, 0, 0, 0, 0, ii)
        If ii = 0 Then Exit Sub
        ' Passes the last node's index, the one just added, as the redraw position.
        NA1_11_pnn_geometria(NA1_32_sol(1).nronod_3d - 1)
    End Sub
    '
    Private Sub bt_agg_elim_c_Click(sender As Object, e As System.EventArgs) Handles bt_agg_elim_c.Click
        ' Only flips the button label between E and A; nothing shown here reads it.
        If bt_agg_elim_c.Text = "E" Then
            bt_agg_elim_c.Text = "A"
        Else
            bt_agg_elim_c.Text = "E"
        End If
    End Sub
    '
    Private Sub BT_eliminanodo_c_Click(sender As Object, e As System.EventArgs) Handles BT_eliminanodo_c.Click
        Dim ii As Integer
        ' Always targets the last node, whatever is shown; ii = 0 skips the redraw.
        NA1_50_elimina_nodo_3d(NA1_32_sol(1).nronod_3d - 1, ii)
        If ii = 0 Then Exit Sub
        NA1_11_pnn_geometria(NA1_32_sol(1).nronod_3d - 1)
    End Sub
    '
    Private Sub BT_cancellanodi_c_Click(sender As Object, e As System.EventArgs) Handles BT_cancellanodi_c.Click
        ' Answering No keeps the nodes. On Yes only the node count is reset.
        If MsgBox("Sei sucuro di voler rimuovere tutti i sestetti?", MsgBoxStyle.YesNo, "RIMUOVI TUTTO") = MsgBoxResult.No Then
            Exit Sub
        End If
        NA1_32_sol(1).nronod_3d = 0
        ' -1 is passed because no node index remains.
        NA1_11_pnn_geometria(-1)
        '
    End Sub
    '
    Private Sub BT_aste_da_nodo3d_c_Click(sender As Object, e As System.EventArgs) Handles BT_aste_da_nodo3d_c.Click

        Dim ii As Integer
        ' Rebuilds the bars from the 3D nodes, then clears the force rows without asking (dadove
        ' 0). The import button turns salmon and stays that colour until Bt_imp3D_c_Click runs.
        NA1_50_aste_da_nodo3d_base(ii)
        NA1_11_pnn_geometria(-1)
        fm1_sol_bt_rimuovitutto(0)
        Bt_imp3D_c.BackColor = Color.Salmon
        '
    End Sub
    '
    Private Sub BT_nodi_copiaincollamodifica_c_Click(sender As Object, e As System.EventArgs) Handles BT_nodi_copiaincollamodifica_c.Click
        Dim i As Integer
        Dim interoritorno As Integer
        Dim riga_arcare As String
        ' interi(5) holds six integers, indices 0 to 5, one per column.
        Dim interi(5) As Integer


        NA1_00_datitesto.Text = "Geometria 3D"
        '
        NA1_00_datitesto.aiuto_c.Text = "Colonne: Nodo |Arcar.|Sbalzo|Raccor.|Trv SX|Trv DX|"
        NA1_00_datitesto.aiuto_c.Visible = True
        NA1_00_datitesto.testo_c.Text = ""
        '
        For i = 0 To NA1_32_sol(1).nronod_3d - 1
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomnod_3d(i) & vbTab
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomarc_3d(i) & vbTab
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomsba_3d(i) & vbTab
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomrac_3d(i) & vbTab
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomtrvSX_3d(i) & vbTab
            NA1_00_datitesto.testo_c.Text = NA1_00_datitesto.testo_c.Text & NA1_32_sol(1).nomtrvDX_3d(i) & vbTab & vbCrLf
        Next i
        NA1_00_datitesto.ShowDialog()
        If NA1_00_datitesto.premutoOK = 0 Then Exit Sub
        '
        ' verifica dei dati immessi: errori di omissione o di intestazione..
        riga_arcare = NA1_00_datitesto.stringariga_()
        ' The node count is reset only after OK, so the pasted lines replace all nodes.
        NA1_32_sol(1).nronod_3d = 0
        Do Until riga_arcare = ""
            For i = 0 To 5
                ' A non-numeric token becomes 0 through Val. A fractional one is rounded by CInt,
                ' with halves going to the even neighbour, so 2.5 becomes 2.
                interi(i) = CInt(Val(VarieBanali.Valore_(riga_arcare, " ")))
            Next i
            ' -1 asks NA1_50_aggiungi_nodo_3d to append. A zero interoritorno empties the node
            ' list and stops, dropping the lines already read.
            NA1_50_aggiungi_nodo_3d(-1, interi(0), interi(1), interi(2), interi(3), interi(4), interi(5), interoritorno)
            If interoritorno = 0 Then
                NA1_32_sol(1).nronod_3d = 0
                Exit Do
            End If

            riga_arcare = NA1_00_datitesto.stringariga_()
        Loop
        '
        NA1_11_pnn_geometria(-1)

    End Sub
    '
    Private Sub c_casiVscroll1_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles c_casiVscroll1.Scroll
        ' Passes the scrollbar's new value straight to the case-panel redraw.
        NA1_11_pnn_casi_di_carico_3d(e.NewValue, True)
    End Sub
    Private Sub c_casi_slu_Click(sender As Object, e As System.EventArgs) Handles c_casi_slu.Click
        ' Reduces slot 1 with NA1_50_solo_casi_slu, then redraws with -1 instead of a scroll
        ' value.
        NA1_50_solo_casi_slu(1)
        NA1_11_pnn_casi_di_carico_3d(-1, True)

    End Sub
    '
    Private Sub Bt_sol_ok_c_Click(sender As Object, e As System.EventArgs) Handles Bt_sol_ok_c.Click

        ' Slot 1 is what every handler here edits. The copy call with 1 and 0 runs only on OK;
        ' Cancel closes without it.
        NA1_02_sollecitazioni.NA1_50_sol_database_copia(1, 0)
        Me.Close()
    End Sub
    '
    Private Sub Bt_sol_annulla_c_Click(sender As Object, e As System.EventArgs) Handles Bt_sol_annulla_c.Click
        Me.Close()
    End Sub
    '
    Private Sub bt_schema_aste_Click(sender As Object, e As System.EventArgs) Handles bt_schema_aste.Click
        ' The title and picture number are shared state, set before ShowDialog so they are in
        ' place when NA1_00_immagini opens; the conventions button uses 1.
        NA1_31_form_imm_formtext = "NODO 101 - Schema aste"
        NA1_31_form_imm_PBattivo = 2
        NA1_00_immagini.ShowDialog()

    End Sub
    '
    Private Sub Bt_imp3D_c_Click(sender As Object, e As System.EventArgs) Handles Bt_imp3D_c.Click
        Dim ritorno As Integer


        ' The colour is reset before the import, whatever its outcome, and the table is redrawn
        ' even when the checks stop the import.
        Bt_imp3D_c.BackColor = Color.Gainsboro

        NA1_11_geometria_e_sollecitazioni_da_3d(ritorno)
        NA1_11_pnn_tabsol()

    End Sub
    '
    Public Sub NA1_11_geometria_e_sollecitazioni_da_3d(ByRef ritorno As Integer)
        ' A zero ritorno from NA1_50_importa_controllivari_3d stops before anything is imported
        ' and reaches the caller through ByRef. Geometry and forces are imported independently,
        ' according to CK_impGeo3D_c and CK_impSol3D_c; with both unchecked, only
        ' NA1_50_sol_punmax runs.
        NA1_50_importa_controllivari_3d(1, ritorno)
        If ritorno = 0 Then Exit Sub
        If CK_impGeo3D_c.Checked = True Then NA1_50_importa_geometria_3d(1)
        If CK_impSol3D_c.Checked = True Then NA1_50_importa_sollecitazioni_3d(1)
        NA1_50_sol_punmax(1)


    End Sub
    '
    Function ccasindice_(ByVal punInd As Integer) As Label
        ' Maps a row number to one of eight fixed labels. Values 0 to 6 pick their own control,
        ' while 7 and any other value, including negative ones, fall to c_casindice07.
        Select Case punInd
            Case 0
                ccasindice_ = c_casindice00
            Case 1
                ccasindice_ = c_casindice01
            Case 2
                ccasindice_ = c_casindice02
            Case 3
                ccasindice_ = c_casindice03
            Case 4
                ccasindice_ = c_casindice04
            Case 5
                ccasindice_ = c_casindice05
            Case 6
                ccasindice_ = c_casindice06
            Case Else
                ccasindice_ = c_casindice07
        End Select
    End Function
    '
    Function ccasinome_(ByVal punInd As Integer) As TextBox
        ' Uses the same 0–7 mapping for the case-name text boxes, with every out-of-range value
        ' going to the last box.
        Select Case punInd
            Case 0
                ccasinome_ = c_casinome00
            Case 1
                ccasinome_ = c_casinome01
            Case 2
                ccasinome_ = c_casinome02
            Case 3
                ccasinome_ = c_casinome03
            Case 4
                ccasinome_ = c_casinome04
            Case 5
                ccasinome_ = c_casinome05
            Case 6
                ccasinome_ = c_casinome06
            Case Else
                ccasinome_ = c_casinome07
        End Select
    End Function
    '
    Function ccasises_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                ccasises_ = c_casises00
            Case 1
                ccasises_ = c_casises01
            Case 2
                ccasises_ = c_casises02
            Case 3
                ccasises_ = c_casises03
            Case 4
                ccasises_ = c_casises04
            Case 5
                ccasises_ = c_casises05
            Case 6
                ccasises_ = c_casises06
            Case Else
                ccasises_ = c_casises07
        End Select
    End Function
    '
    Function ccasides_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                ccasides_ = c_casides00
            Case 1
                ccasides_ = c_casides01
            Case 2
                ccasides_ = c_casides02
            Case 3
                ccasides_ = c_casides03
            Case 4
                ccasides_ = c_casides04
            Case 5
                ccasides_ = c_casides05
            Case 6
                ccasides_ = c_casides06
            Case Else
                ccasides_ = c_casides07
        End Select
    End Function
    '
    Function ccasitiver_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                ccasitiver_ = c_casitiver00
            Case 1
                ccasitiver_ = c_casitiver01
            Case 2
                ccasitiver_ = c_casitiver02
            Case 3
                ccasitiver_ = c_casitiver03
            Case 4
                ccasitiver_ = c_casitiver04
            Case 5
                ccasitiver_ = c_casitiver05
            Case 6
                ccasitiver_ = c_casitiver06
            Case Else
                ccasitiver_ = c_casitiver07
        End Select
    End Function
    '
    Function ccasisel_(ByVal punInd As Integer) As CheckBox
        ' Uses the same mapping and fallback, returning the case selection check boxes.
        Select Case punInd
            Case 0
                ccasisel_ = c_casisel00
            Case 1
                ccasisel_ = c_casisel01
            Case 2
                ccasisel_ = c_casisel02
            Case 3
                ccasisel_ = c_casisel03
            Case 4
                ccasisel_ = c_casisel04
            Case 5
                ccasisel_ = c_casisel05
            Case 6
                ccasisel_ = c_casisel06
            Case Else
                ccasisel_ = c_casisel07
        End Select
    End Function
    '
    Function cindicenodo_(ByVal punInd As Integer) As Label
        ' The node-row lookups from here on use the same eight-slot pattern for each node column.
        Select Case punInd
            Case 0
                cindicenodo_ = c_indicenodo00
            Case 1
                cindicenodo_ = c_indicenodo01
            Case 2
                cindicenodo_ = c_indicenodo02
            Case 3
                cindicenodo_ = c_indicenodo03
            Case 4
                cindicenodo_ = c_indicenodo04
            Case 5
                cindicenodo_ = c_indicenodo05
            Case 6
                cindicenodo_ = c_indicenodo06
            Case Else
                cindicenodo_ = c_indicenodo07
        End Select
    End Function
    '
    Function cnomenodo_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnomenodo_ = c_nomenodo00
            Case 1
                cnomenodo_ = c_nomenodo01
            Case 2
                cnomenodo_ = c_nomenodo02
            Case 3
                cnomenodo_ = c_nomenodo03
            Case 4
                cnomenodo_ = c_nomenodo04
            Case 5
                cnomenodo_ = c_nomenodo05
            Case 6
                cnomenodo_ = c_nomenodo06
            Case Else
                cnomenodo_ = c_nomenodo07
        End Select
    End Function
    '
    Function cnomearcareccio_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnomearcareccio_ = c_nomearcareccio00
            Case 1
                cnomearcareccio_ = c_nomearcareccio01
            Case 2
                cnomearcareccio_ = c_nomearcareccio02
            Case 3
                cnomearcareccio_ = c_nomearcareccio03
            Case 4
                cnomearcareccio_ = c_nomearcareccio04
            Case 5
                cnomearcareccio_ = c_nomearcareccio05
            Case 6
                cnomearcareccio_ = c_nomearcareccio06
            Case Else
                cnomearcareccio_ = c_nomearcareccio07
        End Select
    End Function
    '
    Function cnomesbalzo_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnomesbalzo_ = c_nomesbalzo00
            Case 1
                cnomesbalzo_ = c_nomesbalzo01
            Case 2
                cnomesbalzo_ = c_nomesbalzo02
            Case 3
                cnomesbalzo_ = c_nomesbalzo03
            Case 4
                cnomesbalzo_ = c_nomesbalzo04
            Case 5
                cnomesbalzo_ = c_nomesbalzo05
            Case 6
                cnomesbalzo_ = c_nomesbalzo06
            Case Else
                cnomesbalzo_ = c_nomesbalzo07
        End Select
    End Function
    '
    Function cnomeraccordo_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnomeraccordo_ = c_nomeraccordo00
            Case 1
                cnomeraccordo_ = c_nomeraccordo01
            Case 2
                cnomeraccordo_ = c_nomeraccordo02
            Case 3
                cnomeraccordo_ = c_nomeraccordo03
            Case 4
                cnomeraccordo_ = c_nomeraccordo04
            Case 5
                cnomeraccordo_ = c_nomeraccordo05
            Case 6
                cnomeraccordo_ = c_nomeraccordo06
            Case Else
                cnomeraccordo_ = c_nomeraccordo07
        End Select
    End Function
    '
    Function cnometraveSx_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnometraveSx_ = c_nometraveSX_00
            Case 1
                cnometraveSx_ = c_nometraveSX_01
            Case 2
                cnometraveSx_ = c_nometraveSX_02
            Case 3
                cnometraveSx_ = c_nometraveSX_03
            Case 4
                cnometraveSx_ = c_nometraveSX_04
            Case 5
                cnometraveSx_ = c_nometraveSX_05
            Case 6
                cnometraveSx_ = c_nometraveSX_06
            Case Else
                cnometraveSx_ = c_nometraveSX_07
        End Select
    End Function
    '
    Function cnometraveDx_(ByVal punInd As Integer) As TextBox
        Select Case punInd
            Case 0
                cnometraveDx_ = c_nometraveDX_00
            Case 1
                cnometraveDx_ = c_nometraveDX_01
            Case 2
                cnometraveDx_ = c_nometraveDX_02
            Case 3
                cnometraveDx_ = c_nometraveDX_03
            Case 4
                cnometraveDx_ = c_nometraveDX_04
            Case 5
                cnometraveDx_ = c_nometraveDX_05
            Case 6
                cnometraveDx_ = c_nometraveDX_06
            Case Else
                cnometraveDx_ = c_nometraveDX_07
        End Select
    End Function
    '
    Private Sub tb_sol_deltaX_ass_valore_c_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tb_sol_deltaX_ass_valore_c.KeyDown
        ' KeyDown converts the sender with CType, while LostFocus relies on implicit conversion;
        ' both expect a TextBox and leave the work to TbKeyDown and TbValuta.
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub tb_sol_deltaX_ass_valore_c_LostFocus(sender As Object, e As System.EventArgs) Handles tb_sol_deltaX_ass_valore_c.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nodiScroll_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles c_nodiScroll.Scroll
        ' Passes the new scroll value to NA1_11_pnn_geometria, the same routine the node buttons
        ' call with a node index or -1.
        NA1_11_pnn_geometria(e.NewValue)
    End Sub
    '
    Private Sub c_nomenodo00_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo00.KeyDown
        ' Each node-name box has the same pair of one-line handlers, so a new row control needs
        ' both wired to TbKeyDown and TbValuta.
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo00_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo00.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo01_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo01.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo01_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo01.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo02_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo02.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo02_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo02.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo03_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo03.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo03_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo03.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo04_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo04.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo04_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo04.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo05_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo05.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo05_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo05.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo06_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo06.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo06_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo06.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomenodo07_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomenodo07.KeyDown
        Dim sender1 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender1, e)
    End Sub
    '
    Private Sub c_nomenodo07_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomenodo07.LostFocus
        Dim sender1 As TextBox = sender
        TbValuta(sender1)
    End Sub
    '
    Private Sub c_nomearcareccio00_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio00.KeyDown
        ' The bar-name boxes repeat the same forwarding; only the local name differs.
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio00_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio00.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio01_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio01.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio01_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio01.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio02_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio02.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio02_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio02.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio03_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio03.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio03_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio03.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio04_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio04.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio04_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio04.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio05_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio05.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio05_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio05.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio06_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio06.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio06_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio06.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomearcareccio07_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomearcareccio07.KeyDown
        Dim sender2 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender2, e)
    End Sub
    '
    Private Sub c_nomearcareccio07_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomearcareccio07.LostFocus
        Dim sender2 As TextBox = sender
        TbValuta(sender2)
    End Sub
    '
    Private Sub c_nomesbalzo00_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo00.KeyDown
        ' The cantilever-name boxes follow the same KeyDown and LostFocus forwarding.
        Dim sender4 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender4, e)
    End Sub

    Private Sub c_nomesbalzo00_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomesbalzo00.LostFocus
        Dim sender4 As TextBox = sender
        TbValuta(sender4)
    End Sub
    '
    Private Sub c_nomesbalzo01_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo01.KeyDown
        Dim sender4 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender4, e)
    End Sub
    '
    Private Sub c_nomesbalzo01_LostFocus(sender As Object, e As System.EventArgs) Handles c_nomesbalzo01.LostFocus
        Dim sender4 As TextBox = sender
        TbValuta(sender4)
    End Sub
    '
    Private Sub c_nomesbalzo02_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_nomesbalzo02.KeyDown
        Dim sender4 As TextBox = CType(sender, TextBox)
        TbKeyDown(sender4, e)
    End Sub


End Class
