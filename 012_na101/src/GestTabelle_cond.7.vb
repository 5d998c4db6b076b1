Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every box on this form gets the same three handlers: Click, KeyDown and LostFocus. Each one
    ''' only forwards to a shared routine. A box added to the form needs all three, each naming it
    ''' in a Handles clause. Without them it takes no part in the selection, navigation or checking
    ''' done through these routines.
    ''' </summary>
    Private Sub c_tb1205_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1205.KeyDown
        ' vtx is declared without New, so no TextBox is created here. The variable starts as
        ' Nothing and is then made to refer to the very box that raised the event. Each call gets
        ' its own fresh local, so nothing from an earlier event survives in it.
        Dim vtx As TextBox
        ' The assignment from Object to TextBox compiles only with Option Strict Off and is
        ' checked at run time. If this handler is ever wired to a control that is not a TextBox,
        ' the assignment throws InvalidCastException before TbKeyDown is reached.
        vtx = sender
        ' The event arguments are passed on unchanged, so anything TbKeyDown sets on them, such as
        ' Handled or SuppressKeyPress, is what the box acts on. KeyDown is raised before the
        ' character is inserted, so the box's Text does not yet include the key being pressed at
        ' this point.
        TbKeyDown(vtx, e)
    End Sub
    ''' <summary>
    ''' LostFocus is raised whenever the box gives up keyboard focus. This includes the user
    ''' switching to another window, so TbValuta can run even though no other box on the form has
    ''' been entered.
    ''' </summary>
    Private Sub c_tb1205_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1205.LostFocus
        Dim vtx As TextBox
        ' sender is the box that is losing focus. The box that gains focus, if there is one, is
        ' not given to this handler, so TbValuta learns only which box was left and never where
        ' focus went next.
        vtx = sender
        ' Tab is normally used by the form to move focus and does not reach KeyDown. This call is
        ' therefore what checks the value when the box is left by Tab, by a mouse click elsewhere,
        ' or by focus being moved away from code.
        TbValuta(vtx)
    End Sub
    ''' <summary>
    ''' Click is raised only by the mouse. Reaching the box by Tab, or by focus being moved to it
    ''' from code, does not call TbClick, so anything TbClick does to the box happens only on a
    ''' mouse click.
    ''' </summary>
    Private Sub c_tb1206_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1206.Click
        Dim vtx As TextBox
        ' The box is taken from sender rather than from the field in the Handles clause. This
        ' keeps the body identical in every handler, and the shared routine always acts on the box
        ' that raised the event.
        vtx = sender
        ' TextBox is a reference type, so TbClick receives the same object that sits on the form,
        ' not a copy. Whatever property TbClick sets on vtx changes the box the user sees.
        TbClick(vtx)
    End Sub
    ''' <summary>
    ''' Handles requires the field to be declared WithEvents. Assigning a new TextBox to that field
    ''' detaches this handler from the old box and attaches it to the new one, with no AddHandler
    ''' call needed.
    ''' </summary>
    Private Sub c_tb1206_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1206.KeyDown
        Dim vtx As TextBox
        ' Holding a key down makes Windows repeat it, and each repeat raises KeyDown again.
        ' TbKeyDown can therefore run many times for one physical press before any KeyUp arrives.
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    ''' <summary>
    ''' The three handlers of one box share no state with each other. Anything carried from a key
    ''' press to the later check has to be kept by the shared routines or in the box itself.
    ''' </summary>
    Private Sub c_tb1206_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1206.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' When the user clicks from one box into another, focus moves as the mouse button goes
        ' down, while Click comes only after it is released. This call for the old box therefore
        ' runs and returns before TbClick runs for the new one.
        TbValuta(vtx)
    End Sub
    ''' <summary>
    ''' The order of handlers in this file has no effect on when they run. Which one runs is decided
    ''' only by the event and the Handles clause, and the method name plays no part in the wiring.
    ''' </summary>
    Private Sub c_tb1207_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1207.Click
        Dim vtx As TextBox
        vtx = sender
        ' Clicking inside a box that already has focus raises Click again with no LostFocus in
        ' between. TbClick can therefore run several times in a row for the same box while the
        ' user stays in it.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1207_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1207.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' Pressing Shift, Ctrl or Alt on its own also raises KeyDown, with the modifier as the key
        ' code. TbKeyDown is reached for these as well as for keys that type a character. A
        ' combination such as Ctrl+V raises KeyDown before the box pastes.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1207_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1207.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' LostFocus carries a plain EventArgs with no data, and the handler passes on only the
        ' box. TbValuta cannot learn from this call whether the box was left by keyboard, by mouse
        ' or by code.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1208_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1208.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1208_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1208.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1208_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1208.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1209_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1209.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1209_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1209.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1209_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1209.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    ''' <summary>
    ''' Names in this file are c_tb followed by a four-digit suffix: 1205 to 1209, then runs 1300 to
    ''' 1309, 1400 to 1409, 1500 to 1509 and 1600 to 1609, and from 1700 upward. Nothing in these
    ''' handlers reads the suffix, so its value has no effect on what they do.
    ''' </summary>
    Private Sub c_tb1300_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1300.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1300_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1300.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' Every box funnels into the same TbKeyDown, so a change made there reaches all the boxes
        ' listed here at once. Behaviour meant for a single box belongs in that box's own handler,
        ' placed around the shared call, where the other boxes are left untouched.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1300_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1300.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' None of these handlers has a Try block. An exception thrown by TbValuta, TbClick or
        ' TbKeyDown leaves the event handler and goes to the application's handling of unhandled
        ' exceptions on the UI thread.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1301_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1301.Click
        Dim vtx As TextBox
        vtx = sender
        ' A box whose Enabled is False raises no mouse events, so clicking it never reaches
        ' TbClick. A box that is only ReadOnly still raises Click, and TbClick runs for it as
        ' usual.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1301_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1301.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' When the form's KeyPreview property is True, the form sees each key before this box
        ' does. A form-level handler that marks the key as handled can then stop it from reaching
        ' this handler at all.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1301_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1301.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' Text changed from code on a box that never takes focus does not pass through this
        ' handler. TbValuta sees a box only when that box itself loses focus. A value set from
        ' code is therefore checked only if the user later enters and leaves that box.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1302_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1302.Click
        Dim vtx As TextBox
        vtx = sender
        ' Clicking a control that does not take focus, such as a Label, leaves keyboard focus
        ' where it was. The focused box then raises no LostFocus and TbValuta is not called for
        ' it, even though the user clicked away.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1302_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1302.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' vtx and sender name the same object here. The local exists only so that TbKeyDown is
        ' called with a TextBox argument rather than an Object.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1302_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1302.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' If a Validating handler on this box cancels, focus stays in the box and LostFocus is not
        ' raised. TbValuta then does not run until the box is left successfully.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1303_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1303.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1303_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1303.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1303_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1303.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1304_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1304.Click
        Dim vtx As TextBox
        vtx = sender
        ' All these events arrive on the form's UI thread, one at a time. TbClick, TbKeyDown and
        ' TbValuta for different boxes therefore never overlap. The exception is a routine that
        ' pumps messages, for example by showing a modal dialog; another box's event can then
        ' start before it returns.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1304_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1304.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1304_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1304.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1305_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1305.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1305_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1305.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1305_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1305.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' Setting Enabled or Visible to False on the box that has focus moves focus away from it,
        ' which raises LostFocus. TbValuta can therefore run as a side effect of code that hides
        ' or disables a box.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1306_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1306.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1306_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1306.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1306_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1306.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' Pasting through the box's right-click menu changes Text without raising KeyDown, so
        ' TbKeyDown never sees that change. This LostFocus call still runs when the box is left.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1307_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1307.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1307_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1307.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1307_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1307.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1308_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1308.Click
        Dim vtx As TextBox
        vtx = sender
        ' Click carries a plain EventArgs, so TbClick gets no mouse position and no button. It
        ' knows only which box was clicked, through vtx.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1308_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1308.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1308_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1308.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1309_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1309.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1309_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1309.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' Keys that TbKeyDown leaves alone go on to KeyPress and only then change the box's Text.
        ' By the time the box loses focus, its Text holds the effect of every key that was not
        ' suppressed along the way.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1309_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1309.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1400_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1400.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1400_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1400.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1400_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1400.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' This handler passes only the box that was left and touches no other box itself. Leaving
        ' one box runs the check for that box alone.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1401_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1401.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1401_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1401.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1401_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1401.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1402_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1402.Click
        Dim vtx As TextBox
        vtx = sender
        ' Renaming one of these Subs changes nothing in how it is wired. Renaming the box's field
        ' does: every Handles clause that names it must be updated, because a Handles clause
        ' naming a field that does not exist will not compile.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1402_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1402.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1402_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1402.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1403_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1403.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1403_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1403.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' Setting the WithEvents field to Nothing detaches all three handlers of that box at once.
        ' Events from the old box then stop reaching the shared routines, even if that box is
        ' still on the form.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1403_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1403.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1404_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1404.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1404_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1404.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1404_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1404.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' These Subs are Private, so only code in this class can call one of them directly. Such a
        ' direct call can pass any TextBox as sender, and because the body uses sender, the shared
        ' routine acts on that box, not on the one named in Handles.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1405_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1405.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1405_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1405.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1405_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1405.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1406_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1406.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1406_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1406.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' KeyDown goes only to the control that has keyboard focus. A box therefore reaches
        ' TbKeyDown only after it has been entered, whether by Tab, by a click or by code.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1406_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1406.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1407_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1407.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1407_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1407.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1407_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1407.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' Switching to another window and back raises LostFocus each time. TbValuta can therefore
        ' run several times for one box without the user having changed its Text in between.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1408_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1408.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1408_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1408.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1408_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1408.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1409_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1409.Click
        Dim vtx As TextBox
        vtx = sender
        ' In a single-line TextBox, focus given by Tab normally selects the whole text, while a
        ' mouse click places the caret. TbClick runs only in the second case.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1409_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1409.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1409_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1409.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1500_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1500.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1500_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1500.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1500_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1500.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' TbValuta receives no other argument, so anything that tells one box from another has to
        ' be read from vtx itself.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1501_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1501.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1501_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1501.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1501_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1501.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1502_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1502.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1502_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1502.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' With Alt+Tab, Windows switches windows and the Tab never reaches this box. The switch
        ' arrives here as LostFocus instead of as a KeyDown.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1502_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1502.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1503_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1503.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1503_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1503.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1503_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1503.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1504_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1504.Click
        Dim vtx As TextBox
        vtx = sender
        ' Click follows a press and a release over the same box. If the button is pressed in the
        ' box and released outside it, no Click is raised and TbClick does not run, even though
        ' the press has already given the box focus.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1504_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1504.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1504_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1504.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1505_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1505.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1505_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1505.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1505_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1505.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' This call can also arrive while TbKeyDown is still running for the same box, if
        ' TbKeyDown moves focus elsewhere. TbValuta then runs and returns before TbKeyDown does.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1506_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1506.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1506_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1506.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1506_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1506.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1507_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1507.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1507_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1507.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1507_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1507.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' Nothing follows this call, so the handler ends when TbValuta returns. Focus has already
        ' moved by then, and this handler does not move it back.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1508_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1508.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1508_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1508.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1508_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1508.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1509_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1509.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1509_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1509.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1509_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1509.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1600_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1600.Click
        Dim vtx As TextBox
        vtx = sender
        ' For each box the three handlers repeat with identical bodies, differing only in the box
        ' named by Handles. A change to one body has to be copied to every box for them all to
        ' keep behaving alike.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1600_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1600.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1600_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1600.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1601_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1601.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1601_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1601.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1601_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1601.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1602_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1602.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1602_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1602.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' e carries both the key code and the state of Shift, Ctrl and Alt, so TbKeyDown receives
        ' the whole combination in this single argument.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1602_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1602.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1603_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1603.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1603_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1603.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1603_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1603.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1604_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1604.Click
        Dim vtx As TextBox
        vtx = sender
        ' A click raises MouseDown, then Click, then MouseUp. By the time TbClick runs, the press
        ' has already given the box focus.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1604_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1604.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1604_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1604.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1605_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1605.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1605_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1605.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1605_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1605.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1606_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1606.Click
        Dim vtx As TextBox
        vtx = sender
        ' TbClick can be the first shared routine to see a box. A click gives the box focus
        ' without any call to TbKeyDown or TbValuta for that box coming before it.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1606_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1606.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1606_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1606.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1607_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1607.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1607_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1607.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1607_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1607.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1608_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1608.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1608_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1608.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' While a modal dialog opened by one of the shared routines is showing, keys go to that
        ' dialog and not to this box, so TbKeyDown does not run for them.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1608_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1608.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1609_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1609.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1609_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1609.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1609_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1609.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1700_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1700.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1700_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1700.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' Enter and Escape can be taken by the form's AcceptButton and CancelButton before the box
        ' sees them. When the form sets neither, they reach TbKeyDown like other keys.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1700_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1700.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1701_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1701.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1701_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1701.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1701_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1701.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1702_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1702.Click
        Dim vtx As TextBox
        vtx = sender
        ' vtx is not checked for Nothing, because a box raising one of its own events always sends
        ' itself as sender.
        TbClick(vtx)
    End Sub
    Private Sub c_tb1702_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1702.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1702_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1702.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1703_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1703.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1703_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1703.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1703_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1703.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1704_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1704.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1704_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1704.KeyDown
        Dim vtx As TextBox
        vtx = sender
        ' TbKeyDown runs while the key is still pending, so the box's caret and selection are
        ' still as they were before the key takes effect.
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1704_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1704.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1705_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1705.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1705_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1705.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1705_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1705.LostFocus
        Dim vtx As TextBox
        vtx = sender
        ' A mnemonic key, Alt with a letter, that moves focus to another control also leaves this
        ' box and raises LostFocus, just as Tab does.
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1706_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1706.Click
        Dim vtx As TextBox
        vtx = sender
        TbClick(vtx)
    End Sub
    Private Sub c_tb1706_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb1706.KeyDown
        Dim vtx As TextBox
        vtx = sender
        TbKeyDown(vtx, e)
    End Sub
    Private Sub c_tb1706_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1706.LostFocus
        Dim vtx As TextBox
        vtx = sender
        TbValuta(vtx)
    End Sub
    Private Sub c_tb1707_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb1707.Click
        Dim vtx As TextBox
        vtx = sender
        ' Like every Click handler above, this one passes only the box. A new box therefore needs
        ' this same body, with nothing changed but the field named in Handles.
        TbClick(vtx)
    End Sub

End Class
