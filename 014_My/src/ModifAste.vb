' Shows and edits the data of one member (asta) at a time, held in the shared pi2_ arrays indexed
' by the member chosen in c_punast. aggiornaPannelloDatiAsta copies the stored values into the
' controls. TbValuta copies one edited text box back into its slot and then calls
' Principale.disegnoFinestraSX. Text boxes commit on Enter or on losing focus. Check boxes and the
' member selector commit at once and refill the whole panel, so enabled states follow the new
' values. The shared flag disattivaclick is 1 while the panel is being filled, so change events
' raised by the filling return without writing anything back.
Imports VarBan.VarieBanali

Public Class ModifAste
    ''' <summary>
    ''' Called once from the Load handler, before the panel is first filled.
    ''' </summary>
    Sub imposta_canarini()
        ToolTip1.SetToolTip(c_punsez, "Puntatore alle sezione")
    End Sub
    ''' <summary>
    ''' past is the 0-based member index and defaults to 0, the first member, as used by the Load
    ''' handler. Every handler that changes a check box or the selector calls this again with
    ''' c_punast.SelectedIndex, so the panel always mirrors the stored data.
    ''' </summary>
    Sub aggiornaPannelloDatiAsta(Optional past As Integer = 0)
        '
        'routine che aggiorna tutti i parametri del pannello a seguito di una variazione
        '
        disattivaclick = 1
        '
        'aggiorna i dati generali e del plinto
        '
        c_nroast.Text = pi2_nroast
        ' The selector lists the members as 1 to pi2_nroast while the arrays stay 0-based, so item
        ' k is member k-1; for example, 3 members give items "1", "2", "3" at indices 0, 1, 2.
        c_punast.Items.Clear()
        For jjnas = 0 To pi2_nroast - 1
            c_punast.Items.Add(CStr(jjnas + 1))
        Next
        '
        'aggiorna i dati dei puntatori all'asta corrente ed ai punti da considerare
        '
        c_punast.SelectedIndex = past
        cpanc_(pi2_punanc).Checked = True
        '
        'aggiorna i dati sull'ancoraggio
        '
        c_DZanc.Text = pi2_DZanc(past)
        c_DYanc.Text = pi2_DYanc(past)
        ' The anchor offsets are editable only when pi2_punanc is 0 and the member is not the
        ' first; for example, with pi2_punanc = 0 the fields are enabled for past = 2 but disabled
        ' for past = 0.
        If pi2_punanc <> 0 Or past = 0 Then
            c_DZanc.Enabled = False
            c_DYanc.Enabled = False
        Else
            c_DZanc.Enabled = True
            c_DYanc.Enabled = True
        End If
        '
        'aggiorna le quote dei piani inferiore e superiore
        '
        c_psetraS.Text = pi2_psetra(past + 1) + 1
        c_psetraI.Text = pi2_psetra(past) + 1
        '
        'aggiorna il puntatore alla sezione da considerare e dell'incasso della asta corrente
        '
        c_punsez.Text = pi2_punsez(past) + 1
        c_punins.Text = pi2_punins(past) + 1

        '
        'aggiorna la Lp per gerarchia manuale della asta corrente
        '

        c_lp_man.Checked = BooleanoDaIntero_(pi2_lp_man(past))
        ' The manual Lp value can be typed only while the manual flag is set;
        ' c_lp_man_CheckedChanged refills the panel so this follows the box.
        c_lp_ger.Enabled = c_lp_man.Checked

        c_lp_ger.Text = pi2_lp_ger(past)


        '
        'aggiorna la lunghezza della asta e dei controventi
        '
        c_lunast.Text = cr2_lunLiberaAsta_(past)
        ' Column 1 of pi2_luncri holds the upper value and column 0 the lower one.
        c_luncriS.Text = pi2_luncri(past, 1)
        c_luncriI.Text = pi2_luncri(past, 0)
        '
        'aggiorna le distanze verso la sezione inferiore
        '
        c_dxtraS.Text = pi2_dxtra(past + 1)
        c_dxtraI.Text = pi2_dxtra(past)

        '
        'aggiorna i dati della fondazione
        '
        c_prepli.Checked = BooleanoDaIntero_(pi2_prepli)
        c_laZpli.Text = pi2_laZpli
        c_laYpli.Text = pi2_laYpli
        c_spepli.Text = pi2_spepli
        c_dxpli.Text = pi2_dxpli
        c_dypli.Text = pi2_dypli
        c_dzpli.Text = pi2_dzpli

        ' The foundation fields are editable only when the foundation flag is 1; any other value
        ' leaves them disabled but still showing their stored values.
        If pi2_prepli = 1 Then
            c_laZpli.Enabled = True
            c_laYpli.Enabled = True
            c_spepli.Enabled = True
            c_dxpli.Enabled = True
            c_dypli.Enabled = True
            c_dzpli.Enabled = True
        Else
            c_laZpli.Enabled = False
            c_laYpli.Enabled = False
            c_spepli.Enabled = False
            c_dxpli.Enabled = False
            c_dypli.Enabled = False
            c_dzpli.Enabled = False
        End If

        ' Events are honoured again only from here on, so this must stay the last step after all
        ' controls are set.
        disattivaclick = 0

    End Sub
    ''' <summary>
    ''' The routine reads the buttons rather than the event sender, so it takes the first checked
    ''' button in index order at the time of the call, whichever button raised the event. If none is
    ''' checked, pi2_punanc keeps its previous value.
    ''' </summary>
    Sub assegnaPuntoDiancoraggioDaPannello()
        '
        'assegna il punto di ancoraggio selezionato nel pannello
        '
        For j = 0 To 8
            If (cpanc_(j).Checked) Then
                pi2_punanc = j
                Exit For
            End If
        Next j

        ' Same redraw call as in TbValuta except that the third argument is 1 instead of 0.
        Principale.disegnoFinestraSX(-1, -1, 1, 0, 1)

    End Sub
    ''' <summary>
    ''' Maps anchor indices 0 to 8 onto c_panc00 to c_panc08; any other index, negative or above 8,
    ''' falls through to c_panc08.
    ''' </summary>
    Function cpanc_(punInd As Integer) As RadioButton
        'assegna i contenitori radio button del pannello di selezione in relazione al punto di indice punInd
        '0,     1,      2,      3,      4, 5,    6,    7,    8
        '------------------------------------------------------------------
        If punInd = 0 Then Return c_panc00
        If punInd = 1 Then Return c_panc01
        If punInd = 2 Then Return c_panc02

        If punInd = 3 Then Return c_panc03
        If punInd = 4 Then Return c_panc04
        If punInd = 5 Then Return c_panc05

        If punInd = 6 Then Return c_panc06
        If punInd = 7 Then Return c_panc07

        Return c_panc08
    End Function
    ''' <summary>
    ''' Keys other than Enter are ignored, so a value is committed only on Enter or, through the
    ''' LostFocus handlers, when the box loses focus. A value committed with Enter is therefore
    ''' evaluated again on leaving the box.
    ''' </summary>
    Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        '
        ' routine operata al premere un qualsiasi tasto
        '
        If e.KeyCode = Keys.Enter Then TbValuta(Tb)

    End Sub
    ''' <summary>
    ''' The target slot is chosen by comparing the box reference against each known box, and the
    ''' member index comes from c_punast. Every branch ends in the redraw call, including boxes that
    ''' match no branch. Val reads the leading number of the text, so text with no number stores 0.
    ''' </summary>
    Sub TbValuta(ByVal Tb As TextBox)
        '
        ' routine che assegna il valore della casella di testo al dato corrispondente e ridisegna
        '
        If disattivaclick = 1 Or Tb.ReadOnly Then Exit Sub
        ' Val returns a Double, and assigning it to this Integer rounds it, so a typed "2.6" is
        ' checked as 3.
        Dim jas As Integer


        Dim past = c_punast.SelectedIndex

        ' The sismica pointers below are stored as the typed value minus 1 without a range check,
        ' so typing 0 stores -1.
        If Tb Is c_DZanc Then
            '
            'DZ ancoraggio
            pi2_DZanc(past) = Val(c_DZanc.Text)
        ElseIf Tb Is c_DYanc Then
            '
            'DY ancoraggio
            pi2_DYanc(past) = Val(c_DYanc.Text)
        ElseIf Tb Is c_laZpli Then
            '
            'larghezza plinto Z
            pi2_laZpli = Val(c_laZpli.Text)
        ElseIf Tb Is c_laYpli Then
            '
            'altezza plinto Y
            pi2_laYpli = Val(c_laYpli.Text)
        ElseIf Tb Is c_spepli Then
            '
            'spessore plinto
            pi2_spepli = Val(c_spepli.Text)
        ElseIf Tb Is c_dxpli Then
            '
            'DX plinto rispetto all'ancoraggio
            pi2_dxpli = Val(c_dxpli.Text)
        ElseIf Tb Is c_dypli Then
            '
            'DY plinto rispetto all'ancoraggio
            pi2_dypli = Val(c_dypli.Text)
        ElseIf Tb Is c_dzpli Then
            '
            'DZ plinto rispetto all'ancoraggio
            pi2_dzpli = Val(c_dzpli.Text)

        ElseIf Tb Is c_psetraS Then
            '
            'puntatore setto superiore per sismica
            pi2_psetra(past + 1) = CInt(Val(c_psetraS.Text)) - 1
        ElseIf Tb Is c_psetraI Then
            '
            'puntatore setto inferiore per sismica
            pi2_psetra(past) = CInt(Val(c_psetraI.Text)) - 1
        ElseIf Tb Is c_punsez Then
            '
            'puntatore alla sezione
            jas = Val(c_punsez.Text)
            ' A section pointer outside 1..pi3_nrosez is replaced by "1" in the box and stored as
            ' 0; for example, with pi3_nrosez = 4, typing 7 stores pointer 0 and the box shows 1.
            If jas < 1 Or jas > pi3_nrosez Then c_punsez.Text = "1"
            pi2_punsez(past) = CInt(Val(c_punsez.Text)) - 1
        ElseIf Tb Is c_punins Then
            '
            'puntatore alla scheda di instabilita'
            jas = Val(c_punins.Text)
            ' Same rule against insh1_nrosch: an out-of-range entry resets the box to "1" and
            ' stores 0.
            If jas < 1 Or jas > insh1_nrosch Then c_punins.Text = "1"
            pi2_punins(past) = CInt(Val(c_punins.Text)) - 1
        ElseIf Tb Is c_lp_ger Then
            '
            'lp per gerarchia manuale
            pi2_lp_ger(past) = Val(c_lp_ger.Text)

        ElseIf Tb Is c_lunast Then
            '
            'distanza fra i ritegni nella asta corrente (differenza rispetto al valore precedente)
            pi2_lunast(past) = Val(c_lunast.Text) + pi2_lunast(past) - cr2_lunLiberaAsta_(past)
        ElseIf Tb Is c_luncriS Then
            '
            'distanza libera fra le aste sup
            pi2_luncri(past, 1) = Val(c_luncriS.Text)
        ElseIf Tb Is c_luncriI Then
            '
            'distanza libera fra le aste inf
            pi2_luncri(past, 0) = Val(c_luncriI.Text)

        ElseIf Tb Is c_dxtraS Then
            '
            'distanza fra conci di aste superiore
            pi2_dxtra(past + 1) = Val(c_dxtraS.Text)
        ElseIf Tb Is c_dxtraI Then
            '
            'distanza fra conci di aste inferiore
            pi2_dxtra(past) = Val(c_dxtraI.Text)
        End If
        '
        ' ridisegna i dati
        '
        Principale.disegnoFinestraSX(-1, -1, 0, 0, 1)
    End Sub

    ''' <summary>
    ''' Tooltip first, then the panel is filled for member 0.
    ''' </summary>
    Private Sub ModifAste_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_canarini()
        aggiornaPannelloDatiAsta()


    End Sub

    ''' <summary>
    ''' Stores the box as 0 or 1, then refills the panel so the foundation fields become enabled or
    ''' disabled.
    ''' </summary>
    Private Sub c_prepli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_prepli.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pi2_prepli = InteroDaBooleano_(c_prepli.Checked)
        aggiornaPannelloDatiAsta(c_punast.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Choosing another member, also through the step buttons, reloads every control from that
    ''' member's slots.
    ''' </summary>
    Private Sub c_punast_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles c_punast.SelectedIndexChanged
        If disattivaclick = 1 Then Exit Sub
        aggiornaPannelloDatiAsta(c_punast.SelectedIndex)
    End Sub
    ''' <summary>
    ''' The nine anchor radio handlers are identical; each defers to
    ''' assegnaPuntoDiancoraggioDaPannello, which rescans all buttons.
    ''' </summary>
    Private Sub c_panc01_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc01.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc05_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc05.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc02_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc02.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc08_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc08.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc00_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc00.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc06_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc06.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc04_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc04.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc07_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc07.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    Private Sub c_panc03_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_panc03.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        assegnaPuntoDiancoraggioDaPannello()
    End Sub
    ''' <summary>
    ''' Every text box has this pair of handlers: KeyDown commits on Enter and LostFocus commits
    ''' unconditionally, both through TbValuta.
    ''' </summary>
    Private Sub c_DZanc_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_DZanc.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_DZanc_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_DZanc.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_laZpli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_laZpli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_laZpli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_laZpli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_laYpli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_laYpli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_laYpli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_laYpli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_spepli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_spepli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_spepli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_spepli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_dxpli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_dxpli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_dxpli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_dxpli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_dypli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_dypli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_dypli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_dypli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_dzpli_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_dzpli.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_dzpli_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_dzpli.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_psetraS_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_psetraS.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_psetraS_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_psetraS.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_dxtraS_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_dxtraS.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_dxtraS_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_dxtraS.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_luncriS_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_luncriS.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_luncriS_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_luncriS.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_lunast_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_lunast.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_lunast_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_lunast.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_punsez_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_punsez.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_punsez_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_punsez.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_punins_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_punins.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_punins_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_punins.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_lp_ger_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_lp_ger.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_lp_ger_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_lp_ger.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_luncriI_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_luncriI.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_luncriI_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_luncriI.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_dxtraI_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_dxtraI.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_dxtraI_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_dxtraI.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_psetraI_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_psetraI.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_psetraI_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_psetraI.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    Private Sub c_chiudi_Click(sender As System.Object, e As System.EventArgs) Handles c_chiudi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Moves to the next member only when one exists; the index change raises SelectedIndexChanged,
    ''' which refills the panel.
    ''' </summary>
    Private Sub c_paspiu_Click(sender As System.Object, e As System.EventArgs) Handles c_paspiu.Click
        If c_punast.SelectedIndex < c_punast.Items.Count - 1 Then c_punast.SelectedIndex += 1
    End Sub

    ''' <summary>
    ''' Moves to the previous member but never below index 0.
    ''' </summary>
    Private Sub c_pasmen_Click(sender As System.Object, e As System.EventArgs) Handles c_pasmen.Click
        If c_punast.SelectedIndex > 0 Then c_punast.SelectedIndex -= 1
    End Sub
    Private Sub c_DYanc_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_DYanc.KeyDown
        Dim tb As TextBox = sender
        TbKeyDown(tb, e)
    End Sub
    Private Sub c_DYanc_LostFocus(sender As System.Object, e As System.EventArgs) Handles c_DYanc.LostFocus
        Dim tb As TextBox = sender
        TbValuta(tb)
    End Sub
    ''' <summary>
    ''' Stores the manual flag for the current member as 0 or 1, then refills the panel so c_lp_ger
    ''' is enabled or disabled to match.
    ''' </summary>
    Private Sub c_lp_man_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_lp_man.CheckedChanged
        If disattivaclick = 1 Then Exit Sub
        pi2_lp_man(c_punast.SelectedIndex) = InteroDaBooleano_(c_lp_man.Checked)
        aggiornaPannelloDatiAsta(c_punast.SelectedIndex)
    End Sub


End Class
