' Shows a fixed number of panel rows over a longer table held in the shared object tll, with ten
' text-box columns and two check-box columns per row. tb3_riempiPannello copies a window of table
' rows into the control arrays cindice_, ctb_ and ccb_ and sets up VScrollBar1, whose Scroll
' handler calls it again with the new top row. The command buttons store a closing code in
' tll.flagChiusura and close the form, and FormClosing saves the window position in tll. The
' per-control event handlers only cast their sender and pass it to shared routines (TbClick,
' TbKeyDown, TbValuta, CbClick, LkLClick), so one routine serves every cell. The flag
' tb2_disattClickLoc is 1 while the panel is being filled, so the scroll and resize handlers
' ignore events raised by that refill, and tb3_attivaFunzione keeps the current operating mode in
' tb2_funattOperativa.
Imports na101.VarBan
Partial Public Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ' -------------- SUB per operazioni preliminari al caricamento della form -------------------------------------------------------

    Private Sub tb3_riempiPannello(Optional ByVal punDat As Integer = -1)

        ' Raised for the whole refill and lowered at the end; VScrollBar1_Scroll and
        ' GestTabelle_ResizeEnd return at once while it is 1, so the control changes made below
        ' are not treated as user actions.
        tb2_disattClickLoc = 1
        ' Shows the total number of table rows, which does not depend on the window being
        ' displayed.
        c_nrorig.Text = tll.nrorig

        ' With no argument the refill keeps the current window: cindice_(0) shows the 1-based
        ' number of the top visible row, so subtracting 1 gives its 0-based table index. Val gives
        ' 0 for empty or non-numeric text, which becomes -1 here and is raised to 0 further down.
        If punDat = -1 Then
            'aggiorna partendo da dove l'utente ha evidenziato
            punDat = Val(cindice_(0).Text) - 1
        End If

        'se il dato iniziale richiesto è oltre il valore che permette di riempire il pannello lo riporto al massino valore consentito
        If punDat > (tll.nrorig - tll.righePannello) Then
            ' Clamp so the window never runs past the last row: with 25 rows and 10 panel rows the
            ' largest start is 15, so a request for 20 becomes 15 and the panel shows rows 16 to
            ' 25.
            punDat = tll.nrorig - tll.righePannello
        End If

        ' When the table has fewer rows than the panel the upper bound above is negative (4 rows
        ' and 10 panel rows give -6), so this lower bound wins and the window starts at row 0. The
        ' order matters: applying this bound first would let the upper clamp push the start below
        ' zero again.
        If punDat < 0 Then
            punDat = 0
        End If

        Dim i As Integer
        ' i is the panel row and vetDati the table row it shows; after the two clamps vetDati lies
        ' between 0 and nrorig-1 for every panel row that passes the test below.
        For i = 0 To tll.righePannello - 1
            Dim vetDati As Integer
            Dim tipo_ci As Integer
            Dim punDatioBP As Integer
            ' valtestoc is assigned by one of the type branches before it is written to a box, so
            ' no value carries over from the previous column.
            Dim valtestoc As String

            vetDati = punDat + i

            ' Because punDat is 0 whenever the table is shorter than the panel, this test hides
            ' exactly the panel rows past the end of the table, and when the table fills the panel
            ' every i passes. Example: 4 rows and 10 panel rows show i 0 to 3 and hide 4 to 9.
            If i <= tll.nrorig - 1 Then
                'i cas in cui c'è una riga da riempire
                cindice_(i).Text = vetDati + 1
                cindice_(i).Visible = True

                ' Rows whose rigLet value is 1 get a gray index and every other value gives black;
                ' only the label colour changes, while cell editability comes from
                ' cellaSoloLettura_ per cell.
                If tll.rigLet(vetDati) = 1 Then
                    cindice_(i).ForeColor = Color.Gray
                Else
                    cindice_(i).ForeColor = Color.Black
                End If

                Dim i_col As Integer
                ' tb_punCoT maps each of the ten panel columns to a table column; -1 marks an
                ' unused panel column, whose boxes are left as they are rather than hidden.
                For i_col = 0 To 9
                    tipo_ci = tll.tb_punCoT(i_col)
                    If tipo_ci <> -1 Then

                        ' punvet_ turns the pair (table column, table row) into an index into the
                        ' value array chosen by the column type below.
                        punDatioBP = tll.punvet_(tipo_ci, vetDati)

                        Dim tipologia = tll.tipo(tipo_ci)
                        ' The column type selects the storage array: 0, 1 and 2 read integers from
                        ' datTaI, 11 reads datTaD, 21 reads strings from datTaS.
                        If tipologia = 0 Or tipologia = 1 Or tipologia = 2 Then
                            valtestoc = CStr(tll.datTaI(punDatioBP))
                        ElseIf tipologia = 11 Then
                            valtestoc = CStr(tll.datTaD(punDatioBP))
                        ElseIf tipologia = 21 Then
                            valtestoc = tll.datTaS(punDatioBP)
                        Else
                            ' An unknown type still shows its box with this marker text and then
                            ' goes through the read-only branch below like any non-colour column.
                            valtestoc = "erroreTipo"
                        End If

                        ctb_(i, i_col).Text = valtestoc
                        ' Visibility is set for every mapped column, so a box hidden by an earlier
                        ' refill of a shorter table appears again.
                        ctb_(i, i_col).Visible = True

                        ' Types 1 and 2 are shown as colour swatches: the integer just written is
                        ' parsed back from the box text and turned into a background colour by
                        ' ColWinDaIntero_. These columns do not go through the read-only branch,
                        ' so their ReadOnly setting is not changed here.
                        If tipologia = 1 Or tipologia = 2 Then
                            'assegno i colori alle caselle di testo colore
                            ctb_(i, i_col).BackColor = VarieBanDrawing.ColWinDaIntero_(CInt(Val(ctb_(i, i_col).Text)))
                        Else
                            ' Other types take editability per cell: a cellaSoloLettura_ value of
                            ' 1 makes the box read-only on the system control background, and any
                            ' other value makes it editable on white. Both branches set both
                            ' properties because the same box shows different table rows as the
                            ' panel scrolls.
                            If tll.cellaSoloLettura_(vetDati, tipo_ci) = 1 Then
                                ctb_(i, i_col).BackColor = SystemColors.Control
                                ctb_(i, i_col).ReadOnly = True
                            Else
                                ctb_(i, i_col).BackColor = Color.White
                                ctb_(i, i_col).ReadOnly = False
                            End If
                        End If
                    End If
                Next

                ' The two check-box columns map through cb_punCoT the same way and always read
                ' integers from datTaI; only a stored 1 checks the box, so 0 or any other value
                ' shows it unchecked. Changing Checked raises CheckedChanged, so CbClick is
                ' reached during this refill while tb2_disattClickLoc is 1.
                For i_col = 0 To 1
                    tipo_ci = tll.cb_punCoT(i_col)
                    If tipo_ci <> -1 Then
                        punDatioBP = tll.punvet_(tipo_ci, vetDati)
                        If tll.datTaI(punDatioBP) = 1 Then
                            ccb_(i, i_col).Checked = True
                        Else
                            ccb_(i, i_col).Checked = False
                        End If
                        ccb_(i, i_col).Visible = True

                        ' Read-only check boxes are disabled instead, since CheckBox has no
                        ' ReadOnly property; both states are set because the box may have shown a
                        ' different row before this refill.
                        If tll.cellaSoloLettura_(vetDati, tipo_ci) = 1 Then
                            ccb_(i, i_col).Enabled = False
                        Else
                            ccb_(i, i_col).Enabled = True
                        End If

                    End If
                Next
            Else
                'i casi in cui non deve essere presentata alcuna riga: tutto nascosto
                cindice_(i).Visible = False
                ' Past the end of the table the whole panel row is hidden, including columns whose
                ' mapping is -1, so old values left in the reused controls are not visible.
                Dim i_col As Integer
                For i_col = 0 To 9
                    ctb_(i, i_col).Visible = False
                Next
                For i_col = 0 To 1
                    ccb_(i, i_col).Visible = False
                Next
            End If
        Next


        ' gestione dello scroll
        If tll.nrorig > tll.righePannello Then
            ' The scroll bar is offered only when the table has more rows than the panel; its
            ' range 0 to nrorig-righePannello matches the upper clamp above, so assigning punDat
            ' to Value stays inside Minimum and Maximum, outside of which the scroll bar would
            ' throw.
            VScrollBar1.Minimum = 0
            VScrollBar1.Maximum = tll.nrorig - tll.righePannello
            VScrollBar1.Value = punDat
            VScrollBar1.Visible = True
        Else
            ' When every row fits in the panel the start is always 0 and there is nothing to
            ' scroll.
            VScrollBar1.Visible = False
        End If

        ' Lowered last, after every control including the scroll bar has been set.
        tb2_disattClickLoc = 0
    End Sub

    ''' <summary>
    ''' Stores the mode in tb2_funattOperativa and shows the matching instruction in azione_c; a
    ''' value outside 0 to 3 is still stored but leaves the instruction text as it was.
    ''' </summary>
    Private Sub tb3_attivaFunzione(ByVal funzione As Integer)
        'funzione attiva = 0 consulto, 1 togli riga, 2 aggiungo riga intermedia, 3 uguaglio tutte le righe successive
        tb2_funattOperativa = funzione
        If funzione = 0 Then
            azione_c.Text = "Inserisci un comando"
        ElseIf funzione = 1 Then
            azione_c.Text = "Elimina riga selezionata: clicca l'indice della riga da eliminare"
        ElseIf funzione = 2 Then
            azione_c.Text = "Aggiungi riga intermedia: clicca l'indice della riga di insermento"
        ElseIf funzione = 3 Then
            azione_c.Text = "Eguaglia i contenuti della colonna: clicca la cella base"
        End If
    End Sub
    '--------------------------------------------- gestione eventi maschera ----------------------------------------------------------------------

    Private Sub GestTabelle_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'mi annoto la posizione della form
        tll.posiz_top = Me.Top
        ' Both coordinates go into tll on every close, whether it comes from a button or from the
        ' Me.Close in GestTabelle_Load.
        tll.posiz_left = Me.Left
    End Sub

    Private Sub GestTabelle_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape returns to mode 0, dropping any command chosen through tb3_attivaFunzione before
        ' its target row or cell is clicked.
        If e.KeyCode = Keys.Escape Then
            tb3_attivaFunzione(0)
        End If
    End Sub

    Private Sub GestTabelle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared before setup so the handlers that test it are not blocked from the start.
        tb2_disattClickLoc = 0
        ' fine starts at 0; the form stays open only if it is nonzero after
        ' tb3_operazioniPreliminari and still nonzero after tb3_ridimensionaFinestra, and every
        ' other path falls through to Me.Close.
        Dim fine As Integer
        tb3_operazioniPreliminari(fine)
        If fine <> 0 Then
            tb3_ridimensionaFinestra(fine)
            If fine <> 0 Then
                Exit Sub
            End If
        End If
        ' Closing inside Load still runs FormClosing, which records the position, but no button
        ' ran, so tll.flagChiusura keeps whatever value it already had.
        Me.Close()
    End Sub

    Private Sub GestTabelle_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Each Resize lowers tb2_disattivaResize, marking that the size has changed since the last
        ' adjustment made in GestTabelle_ResizeEnd.
        tb2_disattivaResize = 0 'questa è la prima chiamata: setto a 0 per disattivazione
    End Sub

    Private Sub GestTabelle_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' ResizeEnd is also raised when the user only moves the window; with no Resize since the
        ' last adjustment the flag is still 1 and nothing is done. The adjustment is also skipped
        ' while tb3_riempiPannello is filling the panel.
        If tb2_disattClickLoc = 1 Or tb2_disattivaResize = 1 Then
            Exit Sub 'sono arrivato qui pr ul pristino a seguito di un drag: sono conclusi tutti i sistemi: ora aspetto il drop e chiudo
        Else
            ' The flag is raised before tb3_ridimensionaFinestra is called, so a later ResizeEnd
            ' with no Resize in between does not repeat the adjustment.
            tb2_disattivaResize = 1 'drop: ora procedo con gli aggiustamenti richiesti: l'attributo di sesclusione del formMouseClick viene rimesso a 0 alla prox azione 
            tb3_ridimensionaFinestra(1) 'mi faccio aggiustare le cose aggiungendo spazio e scroll
        End If
    End Sub
    '------------------------------------ routine operative di gestione dei singoli controlli ------------------------------------------------------
    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click
        ' Code 1 is the only path that also records the c_salva choice, converted to an integer in
        ' tll.salvaCustom; the other buttons leave salvaCustom unchanged.
        tll.flagChiusura = 1
        tll.salvaCustom = InteroDaBooleano_(c_salva.Checked)
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        ' Code 0; nothing else in tll is changed before closing.
        tll.flagChiusura = 0
        Me.Close()
    End Sub

    Private Sub c_applica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_applica.Click
        ' The four buttons store 1, 0, 3 and 2 in tll.flagChiusura and do nothing else but close
        ' the form, so that code is all that tells them apart.
        tll.flagChiusura = 3
        Me.Close()
    End Sub

    Private Sub c_reimposta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_reimposta.Click
        ' The table data held in tll is not touched by this button; only the stored code differs
        ' from the others.
        tll.flagChiusura = 2
        Me.Close()
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Ignores scroll events raised while the panel is being refilled.
        If tb2_disattClickLoc = 1 Then
            Exit Sub
        End If
        ' Taking focus raises LostFocus on a text box that held it, whose handler in this file
        ' runs TbValuta, before the refill below overwrites the contents of the reused boxes.
        VScrollBar1.Focus()
        ' e.NewValue is the requested top row; tb3_riempiPannello clamps it into range and writes
        ' the clamped start back to the scroll bar.
        tb3_riempiPannello(e.NewValue) 'una routine nasconde tutte le righe e ricrea le conti0ene su essename
    End Sub

    Private Sub c_tcb00_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tcb00.LinkClicked
        Dim sen As LinkLabel
        ' DirectCast requires the sender to be a LinkLabel; here it always is, because Handles
        ' binds this handler to one link label only.
        sen = DirectCast(sender, LinkLabel)
        ' The link arguments are not passed on, so LkLClick receives only the clicked label, the
        ' one thing that distinguishes these twelve handlers from each other.
        LkLClick(sen)
    End Sub

    Private Sub c_tcb01_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tcb01.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    ''' <summary>
    ''' There are two c_tcb labels and ten c_tit labels, the same counts as the check-box and
    ''' text-box columns that tb3_riempiPannello fills per row.
    ''' </summary>
    Private Sub c_tit00_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit00.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit01_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit01.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit02_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit02.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit03_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit03.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit04_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit04.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit05_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit05.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit06_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit06.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit07_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit07.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit08_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit08.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        LkLClick(sen)
    End Sub

    Private Sub c_tit09_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles c_tit09.LinkClicked
        Dim sen As LinkLabel
        sen = DirectCast(sender, LinkLabel)
        ' The last of the ten c_tit handlers; all of them are identical apart from the control
        ' they are bound to, so header behaviour is changed in LkLClick and not here.
        LkLClick(sen)
    End Sub

    ''' <summary>
    ''' Forty handlers follow, c_cb0000 to c_cb1901, in twenty pairs whose names end in 00 and 01,
    ''' and every one forwards its box to CbClick.
    ''' </summary>
    Private Sub c_cb0000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0000.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        ' Only the box is passed on; the EventArgs of CheckedChanged carries no data, so the new
        ' state can only be taken from the control itself.
        CbClick(sen)
    End Sub

    Private Sub c_cb0001_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0001.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0100.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0101_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0101.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0200.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0201_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0201.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0300_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0300.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0301_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0301.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0400.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0401_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0401.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0500_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0500.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0501.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0600.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0601_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0601.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0700_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0700.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0701_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0701.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0800.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0801_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0801.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0900_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0900.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb0901_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb0901.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    ''' <summary>
    ''' Binding is by a Handles clause on each named control, so a check box without such a handler
    ''' raises CheckedChanged with nothing here to forward it.
    ''' </summary>
    Private Sub c_cb1000_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1000.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1001_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1001.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1100_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1100.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1101_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1101.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1200_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1200.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1201_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1201.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1300_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1300.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1301_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1301.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1400_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1400.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1401_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1401.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1500_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1500.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1501.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1600_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1600.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1601_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1601.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1700_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1700.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1701_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1701.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1800.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1801_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1801.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1900_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1900.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        CbClick(sen)
    End Sub

    Private Sub c_cb1901_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cb1901.CheckedChanged
        Dim sen As CheckBox
        sen = DirectCast(sender, CheckBox)
        ' The last check-box handler; like all of the others it runs both for user clicks and for
        ' the Checked changes made during a refill.
        CbClick(sen)
    End Sub

    ''' <summary>
    ''' Every text box gets three handlers: Click goes to TbClick, KeyDown to TbKeyDown and
    ''' LostFocus to TbValuta, always with the box itself as the argument.
    ''' </summary>
    Private Sub c_tb0000_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0000.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0000_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0000.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        ' The KeyEventArgs object is passed on as it is, so any Handled or SuppressKeyPress value
        ' that TbKeyDown sets on it takes effect on this same key press.
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0000_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0000.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        ' LostFocus is raised whenever focus leaves the box, by Tab, by a click on another control
        ' or by VScrollBar1.Focus in the scroll handler; writing Text during a refill does not
        ' raise it.
        TbValuta(sen)
    End Sub

    Private Sub c_tb0001_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0001.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0001_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0001.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0001_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0001.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0002_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0002.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0002_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0002.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0002_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0002.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0003_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0003.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0003_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0003.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0003_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0003.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0004_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0004.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0004_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0004.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0004_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0004.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0005_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0005.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0005_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0005.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0005_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0005.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0006_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0006.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0006_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0006.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0006_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0006.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0007_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0007.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0007_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0007.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0007_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0007.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0008_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0008.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0008_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0008.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0008_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0008.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0009_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0009.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0009_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0009.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0009_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0009.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    ''' <summary>
    ''' c_tb0100 to c_tb0109 repeat the same three-handler wiring for the next group of ten boxes,
    ''' with the last two name digits running from 00 to 09 as in the first group.
    ''' </summary>
    Private Sub c_tb0100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0100.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0100_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0100.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0100_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0100.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0101.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0101_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0101.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0101_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0101.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0102.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0102_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0102.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0102_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0102.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0103.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0103_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0103.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0103_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0103.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0104.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0104_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0104.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0104_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0104.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0105.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0105_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0105.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0105_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0105.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0106.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0106_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0106.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0106_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0106.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0107.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0107_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0107.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0107_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0107.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0108.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0108_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0108.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0108_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0108.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0109.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0109_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0109.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0109_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0109.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    ''' <summary>
    ''' c_tb0200 starts the third group of boxes with the same Click, KeyDown and LostFocus
    ''' forwarding.
    ''' </summary>
    Private Sub c_tb0200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0200.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbClick(sen)
    End Sub

    Private Sub c_tb0200_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0200.KeyDown
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbKeyDown(sen, e)
    End Sub

    Private Sub c_tb0200_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0200.LostFocus
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        TbValuta(sen)
    End Sub

    Private Sub c_tb0201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tb0201.Click
        Dim sen As TextBox
        sen = DirectCast(sender, TextBox)
        ' The click on c_tb0201 is forwarded to TbClick in the same way as for every other box.
        TbClick(sen)
    End Sub
End Class
