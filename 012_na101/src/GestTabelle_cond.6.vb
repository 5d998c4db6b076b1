Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KeyDown is raised before the TextBox acts on the key. The same KeyEventArgs object is passed
    ''' on, so if TbKeyDown sets Handled or SuppressKeyPress on it, the TextBox sees that once this
    ''' handler returns.
    ''' </summary>
    Private Sub c_tb0703_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0703.KeyDown
        ' Handles binds this method to one control, so sender is that control. CType throws
        ' InvalidCastException instead of returning Nothing, so a sender that is not a TextBox
        ' fails here and never reaches TbKeyDown.
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' If TbKeyDown moves focus to another cell, this cell's LostFocus fires during that move.
        ' TbValuta for this cell therefore runs before TbKeyDown returns, so anything TbKeyDown
        ' does after moving focus sees the value as TbValuta left it.
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' LostFocus carries plain EventArgs, so nothing here can cancel the focus change. By the time
    ''' TbValuta runs, focus has already left this cell, and this handler cannot keep the user in it
    ''' whatever the check decides.
    ''' </summary>
    Private Sub c_tb0703_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0703.LostFocus
        ' Windows Forms raises LostFocus with the control itself as sender, so no Nothing check is
        ' needed before the call.
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' TbValuta receives the TextBox, not its Text. Whatever it reads or writes goes to this
        ' exact cell, not to a copy of its contents.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' With the mouse, the new cell takes focus on the button press and raises Click on release. So
    ''' when the user clicks from one cell to another, the old cell's LostFocus, and with it
    ''' TbValuta, has already run before TbClick runs for the new cell.
    ''' </summary>
    Private Sub c_tb0704_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0704.Click
        ' Passing sender instead of naming c_tb0704 keeps the three shared routines free of field
        ' names. A handler copied for another cell needs only its Handles clause changed. If that
        ' clause still names the old cell, the old cell gets two handlers for the same event, and
        ' the routine runs twice per event.
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Click comes only from the mouse. A cell reached with Tab, or by TbKeyDown moving focus,
        ' never runs TbClick. A click inside a cell that already has focus runs TbClick again.
        Call TbClick(cur_tb)
    End Sub

    ''' <summary>
    ''' KeyDown is raised again for every auto-repeat while a key is held down. One long press can
    ''' therefore call TbKeyDown many times for this cell before the matching KeyUp arrives, and
    ''' whatever TbKeyDown does per call is repeated that many times.
    ''' </summary>
    Private Sub c_tb0704_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0704.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The pressed key arrives already split up in e. For Shift+A, KeyCode is Keys.A (65),
        ' Modifiers is Keys.Shift (65536) and KeyData is their Or, 65601. TbKeyDown can therefore
        ' read the modifiers from e without querying the keyboard state itself.
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' LostFocus is raised not only when focus moves to another control on this form but also when
    ''' the user switches to a different application window. TbValuta runs in that case too, even
    ''' though no other cell has been chosen.
    ''' </summary>
    Private Sub c_tb0704_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0704.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' LostFocus comes after the user has finished typing in the cell, so TbValuta works on the
        ' final text. Text pasted through the context menu never raised KeyDown, but it is still
        ' in place when this call runs.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' A disabled cell takes no focus and raises no Click, so TbClick never runs for it. A ReadOnly
    ''' cell still takes focus and still raises Click, KeyDown and LostFocus, so all three routines
    ''' keep running for it.
    ''' </summary>
    Private Sub c_tb0705_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0705.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Click is raised on mouse release, after the press has already placed the caret or a drag
        ' selection in the cell. Any selection TbClick sets on cur_tb therefore overrides the one
        ' the mouse made.
        Call TbClick(cur_tb)
    End Sub

    ''' <summary>
    ''' Handles compiles only because c_tb0705 is declared WithEvents. Assigning another TextBox to
    ''' that field moves this handler to the new object and detaches it from the old one. Assigning
    ''' Nothing leaves the handler attached to no control.
    ''' </summary>
    Private Sub c_tb0705_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0705.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Each key press produces its own KeyEventArgs. A Handled or SuppressKeyPress value that
        ' TbKeyDown sets now starts over as False on the next press and never carries over to
        ' another cell.
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' With the keyboard, Windows Forms raises Leave, Validating and Validated before LostFocus.
    ''' With the mouse or a call to Focus, LostFocus comes first and those three follow. Where
    ''' TbValuta falls relative to any validation on this form therefore depends on how the user
    ''' left the cell.
    ''' </summary>
    Private Sub c_tb0705_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0705.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' If TbValuta itself moves focus, the focus events of the controls involved are raised
        ' while this call is still on the stack. They nest inside it instead of running
        ' afterwards.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Clicking a Label or another control that cannot take focus raises no Click on any cell and
    ''' leaves focus where it was. Neither TbClick nor TbValuta runs in that case.
    ''' </summary>
    Private Sub c_tb0706_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0706.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' TbClick receives only the control. Click carries plain EventArgs, so neither the mouse
        ' position nor the button is available to pass on from here.
        Call TbClick(cur_tb)
    End Sub

    ''' <summary>
    ''' Tab is normally taken by the form's focus navigation before the TextBox raises KeyDown.
    ''' TbKeyDown therefore does not see Tab in a single-line cell that does not accept tabs; moving
    ''' with Tab reaches this cell's LostFocus instead.
    ''' </summary>
    Private Sub c_tb0706_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0706.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Setting e.SuppressKeyPress in TbKeyDown also sets e.Handled and stops KeyPress, so the
        ' character never reaches the text. Setting e.Handled alone on KeyDown does not stop a
        ' printable character from being typed into the TextBox.
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' Hiding the focused cell from code moves focus to another control and raises this LostFocus.
    ''' TbValuta can therefore run in the middle of whatever code changed Visible.
    ''' </summary>
    Private Sub c_tb0706_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0706.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Inside TbValuta, cur_tb.Focused is already False because focus has gone. Testing Focused
        ' there cannot pick out the cell being left.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Setting Text from code raises none of Click, KeyDown or LostFocus. Values filled in
    ''' programmatically bypass all three routines until the user next enters and leaves the cell.
    ''' </summary>
    Private Sub c_tb0707_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0707.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0707_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0707.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' KeyDown is raised before the character is inserted. During TbKeyDown the cell's Text
        ' still holds the value without the key being pressed.
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' The e argument of LostFocus is not used and says nothing about where focus went. TbValuta
    ''' gets only the TextBox and its current properties.
    ''' </summary>
    Private Sub c_tb0707_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0707.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Private keeps these handlers out of reach of other classes. They run only when their event
    ''' fires or when code in this class calls them directly.
    ''' </summary>
    Private Sub c_tb0708_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0708.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0708_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0708.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Ctrl+V does raise KeyDown here, as V with Control in e.Modifiers, before the paste
        ' happens. Pasting through the right-click menu raises no KeyDown at all, so TbKeyDown
        ' sees only the keyboard route.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0708_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0708.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Clicking a Button on the form gives it focus on the press. TbValuta for this cell
        ' therefore finishes before that Button's Click handler starts.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' The name after c_tb0709 is c_tb0800, not c_tb0710. Once the last two digits reach 09, the
    ''' first two advance by one and the last two restart at 00.
    ''' </summary>
    Private Sub c_tb0709_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0709.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0709_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0709.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Because sender is cast instead of naming c_tb0709, the same body works for any cell. The
        ' Handles clause above is the only place that ties this handler to one control.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0709_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0709.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' TbValuta is called with exactly one cell per event, and nothing here loops over the
        ' other cells.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Every cell in the grid gets the same three handlers: Click to TbClick, KeyDown to TbKeyDown,
    ''' LostFocus to TbValuta. A cell with only some of them wired skips the missing behaviour
    ''' without any error. Within each group of names the last two digits run from 00 to 09.
    ''' </summary>
    Private Sub c_tb0800_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0800.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Clicking the cell that already has focus changes no focus, so this TbClick is not
        ' preceded by a TbValuta call for another cell.
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0800_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0800.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' When TbKeyDown moves focus, the previous cell's TbValuta runs inside that move. An
        ' exception thrown by TbValuta then travels back up through TbKeyDown and out of this
        ' handler, rather than surfacing on its own.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0800_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0800.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' An exception from TbValuta is not caught here. It leaves this handler and reaches
        ' whatever code caused the focus change, or the application's unhandled-exception handling
        ' when the change came from the user.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0801_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0801.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0801_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0801.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Releasing the key raises KeyUp, which no handler in this file handles, so all keyboard
        ' work for this cell goes through the KeyDown path.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0801_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0801.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The Call keyword changes nothing at run time; TbValuta(cur_tb) alone would make the same
        ' call.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0802_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0802.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0802_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0802.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' KeyDown of this cell has only this one handler. A second Handles c_tb0802.KeyDown would
        ' run both on the same KeyEventArgs, and the one that runs later sees whatever Handled or
        ' SuppressKeyPress the earlier one set.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0802_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0802.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' TbClick runs synchronously inside the Click event. No other input for the form is processed
    ''' until it returns, so a slow TbClick delays every key and click queued behind it.
    ''' </summary>
    Private Sub c_tb0803_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0803.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0803_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0803.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' A LostFocus raised because the form is deactivated still passes this cell. TbValuta cannot
    ''' tell from its argument alone whether the user moved to another cell or left the window.
    ''' </summary>
    Private Sub c_tb0803_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0803.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0804_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0804.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0804_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0804.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Pressing Shift, Control or Alt alone also raises KeyDown, with KeyCode set to that
        ' modifier key. TbKeyDown is therefore called even when no character key has been pressed
        ' yet.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0804_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0804.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0805_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0805.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0805_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0805.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0805_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0805.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Every handler here follows the same two steps: cast sender, then call one routine with
        ' it. Changing what a cell does on an event means changing TbClick, TbKeyDown or TbValuta,
        ' and that change affects every cell at once.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0806_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0806.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0806_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0806.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    ''' <summary>
    ''' A cell's LostFocus and the next cell's Click are separate events. TbValuta for this cell and
    ''' TbClick for the next never share an EventArgs or any value passed from here.
    ''' </summary>
    Private Sub c_tb0806_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0806.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0807_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0807.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0807_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0807.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' KeyDown is raised only for the cell that has focus, so on a key event cur_tb is the
        ' focused control. A LostFocus call, by contrast, gets a cell that no longer has focus.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0807_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0807.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0808_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0808.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0808_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0808.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0808_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0808.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' TbValuta runs on the UI thread inside the focus change, so no further user input reaches
        ' the form until it returns.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0809_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0809.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0809_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0809.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0809_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0809.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Groups 08, 09, 10 and 11 each appear complete in this file. Ten cells times three events
    ''' gives 30 handlers apiece, 120 for those four groups together.
    ''' </summary>
    Private Sub c_tb0900_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0900.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0900_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0900.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Each KeyDown call blocks the UI thread until TbKeyDown returns. Keys pressed meanwhile
        ' queue up and reach this handler one at a time afterwards.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0900_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0900.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0901_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0901.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0901_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0901.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0901_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0901.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' LostFocus is raised even for a cell whose text the user never changed, for example after
        ' Tab passes through it. TbValuta therefore runs on unchanged values as well as edited
        ' ones.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0902_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0902.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0902_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0902.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0902_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0902.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0903_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0903.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0903_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0903.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The same TextBox instance is passed each time this cell raises KeyDown, so any property
        ' TbKeyDown sets on it persists to the next press.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0903_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0903.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0904_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0904.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0904_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0904.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0904_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0904.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0905_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0905.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0905_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0905.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0905_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0905.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' A cell that never receives focus never raises LostFocus, so TbValuta does not run for
        ' cells the user skips over with the mouse.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0906_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0906.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0906_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0906.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0906_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0906.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0907_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0907.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0907_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0907.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0907_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0907.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0908_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0908.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    ''' <summary>
    ''' Arrow keys raise KeyDown in a TextBox because it treats them as input keys for moving the
    ''' caret. If TbKeyDown leaves e.Handled True for an arrow, the TextBox does not move the caret
    ''' for that press.
    ''' </summary>
    Private Sub c_tb0908_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0908.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0908_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0908.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb0909_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0909.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb0909_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0909.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb0909_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0909.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The next name is c_tb1000: the first two digits go from 09 to 10. Names keep four
        ' digits, so they sort as plain text in the same order as in this file.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' Nothing here passes the digits of the name, 10 and 00 for c_tb1000. TbClick gets only the
    ''' control and must find the cell's place from that object.
    ''' </summary>
    Private Sub c_tb1000_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1000.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1000_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1000.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Keys consumed by the form's ProcessCmdKey, such as menu shortcuts, can be handled before
        ' KeyDown reaches this cell. TbKeyDown does not see those keys.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1000_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1000.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1001_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1001.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1001_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1001.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1001_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1001.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1002.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' The focus change happens on the press and Click on the release. Between this cell
        ' gaining focus and this TbClick call, the user can still drag to select text.
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1002_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1002.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1002_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1002.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1003_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1003.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1003_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1003.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1003_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1003.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1004_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1004.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1004_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1004.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1004_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1004.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Suppose a user types 5 and then presses an arrow key, and TbKeyDown suppresses neither.
        ' The 5 raises KeyDown, passes TbKeyDown, then lands in Text; the arrow raises another
        ' KeyDown; TbValuta sees the 5 only when focus leaves.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1005_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1005.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1005_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1005.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1005_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1005.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1006_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1006.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1006_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1006.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1006_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1006.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1007_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1007.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Handles fixes the wiring at compile time and follows the field. A TextBox created at run
        ' time without a matching WithEvents field gets none of these handlers.
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1007_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1007.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1007_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1007.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1008_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1008.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1008_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1008.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1008_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1008.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1009_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1009.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1009_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1009.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1009_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1009.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Switching away with Alt+Tab raises this LostFocus once. Returning to the form gives
        ' focus back to the cell without a Click, so TbClick does not run again on return.
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' The 11 group opens here with the same three events per cell and calls the same three
    ''' routines as the groups before it.
    ''' </summary>
    Private Sub c_tb1100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1100.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1100_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1100.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1100_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1100.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1101_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1101.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1101_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1101.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1101_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1101.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1102_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1102.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1102_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1102.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1102_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1102.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1103_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1103.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1103_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1103.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1103_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1103.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' The cast accepts c_tb1104 if it is a TextBox or derives from TextBox. A MaskedTextBox, which
    ''' derives from TextBoxBase but not from TextBox, would make CType throw here.
    ''' </summary>
    Private Sub c_tb1104_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1104.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1104_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1104.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1104_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1104.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Text changed from code or through the context menu never passes TbKeyDown. Of the three
        ' routines, only TbValuta sees the cell's text after such changes.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1105_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1105.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1105_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1105.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1105_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1105.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1106_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1106.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1106_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1106.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1106_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1106.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1107_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1107.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1107_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1107.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' If TbKeyDown moves focus while a key is held, the following auto-repeats go to whichever
        ' cell now has focus, through that cell's own KeyDown handler.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1107_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1107.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1108_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1108.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1108_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1108.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1108_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1108.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1109_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1109.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1109_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1109.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1109_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1109.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' The 12 group starts here and repeats the pattern. The order of Click, KeyDown and LostFocus
    ''' in the file has no effect on which event fires first.
    ''' </summary>
    Private Sub c_tb1200_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1200.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1200_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1200.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1200_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1200.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' If TbValuta changes cur_tb.Text, no KeyDown is raised for that change, so TbKeyDown does
        ' not react to the corrected value.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1201_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1201.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1201_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1201.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1201_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1201.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' The 12 group's handlers call the same three routines as those of 07 to 11. Nothing passed
    ''' from here lets a routine tell one group from another.
    ''' </summary>
    Private Sub c_tb1202_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1202.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1202_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1202.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1202_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1202.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Leaving this cell, coming back later and leaving again calls TbValuta on each departure,
        ' each time on whatever Text the cell holds then.
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1203_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1203.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1203_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1203.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1203_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1203.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    Private Sub c_tb1204_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1204.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbClick(cur_tb)
    End Sub

    Private Sub c_tb1204_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1204.KeyDown
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' Each cell has its own KeyDown handler, so a key typed into c_tb1204 reaches TbKeyDown
        ' only through this handler. Here sender and the Handles target are the same object.
        Call TbKeyDown(cur_tb, e)
    End Sub

    Private Sub c_tb1204_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1204.LostFocus
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        Call TbValuta(cur_tb)
    End Sub

    ''' <summary>
    ''' c_tb1205 is the last name in this file. Its Click handler works like every other: it casts
    ''' sender and passes it to TbClick.
    ''' </summary>
    Private Sub c_tb1205_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1205.Click
        Dim cur_tb As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)
        ' TbClick returns nothing to this handler. Anything it decides takes effect only through
        ' what it changes on cur_tb or on the form.
        Call TbClick(cur_tb)
    End Sub

End Class
