Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every handler in this file follows the same pattern: it takes the control from sender and
    ''' passes it to TbClick, TbKeyDown or TbValuta. All selection, navigation and checking logic
    ''' lives in those three routines, so a change in behaviour for all cells belongs there and not
    ''' in these handlers.
    ''' </summary>
    Private Sub c_tb0201_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0201.KeyDown
        ' Assigning sender straight to a TextBox is an implicit narrowing conversion, so this file
        ' needs Option Strict Off to compile. The type is checked only at run time. If the control
        ' named in the Handles clause were changed to something that is not a TextBox, this line
        ' would throw InvalidCastException on the first key press rather than failing to compile.
        Dim c_tb0201 As TextBox = sender
        ' Passing e itself, not a copy of the key, means any Handled or SuppressKeyPress flag the
        ' shared routine sets reaches the TextBox before it processes the key.
        TbKeyDown(c_tb0201, e)
    End Sub
    ''' <summary>
    ''' LostFocus fires whenever the box loses keyboard focus. That includes moving to another cell
    ''' with the keyboard or mouse, and also switching to another window. So TbValuta can run even
    ''' when the user has not moved to another cell.
    ''' </summary>
    Private Sub c_tb0201_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0201.LostFocus
        ' If code raised this event with Nothing as sender, the assignment would still succeed and
        ' Nothing would reach TbValuta. Windows Forms raises LostFocus with the control that lost
        ' focus as sender, so in normal use the argument is the cell being left, never the one
        ' gaining focus.
        Dim c_tb0201 As TextBox = sender
        ' If TbKeyDown moves focus to another cell, this handler fires for the cell being left
        ' while that move is in progress. The value is therefore checked before the next cell's
        ' Click or key handling runs.
        TbValuta(c_tb0201)
    End Sub
    ''' <summary>
    ''' Click is raised only by the mouse. A cell reached with Tab or with keys routed through
    ''' TbKeyDown never raises Click, so whatever TbClick does to the cell applies only to mouse
    ''' entry.
    ''' </summary>
    Private Sub c_tb0202_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0202.Click
        ' The local variable has the same name as the form's control field and hides it inside
        ' this handler. The body works through sender, so it would behave the same if copied to
        ' another cell. Only the Handles clause decides which cell is wired to it.
        Dim c_tb0202 As TextBox = sender
        ' The mouse press gives the box focus before the click completes. By the time TbClick
        ' runs, the previously focused cell has already raised LostFocus and been passed to
        ' TbValuta.
        TbClick(c_tb0202)
    End Sub
    ''' <summary>
    ''' Handles requires the control to be declared WithEvents in the other part of this partial
    ''' class. Renaming or removing the field there without updating this clause stops the file from
    ''' compiling.
    ''' </summary>
    Private Sub c_tb0202_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0202.KeyDown
        ' WithEvents attaches this handler when the field is assigned, usually in
        ' InitializeComponent. Before that assignment, or after the field is set to Nothing, key
        ' presses in the box do not reach this code.
        Dim c_tb0202 As TextBox = sender
        ' KeyDown repeats while a key is held, so TbKeyDown can run many times for one press. It
        ' also runs before the character is inserted, so the box's Text does not yet contain the
        ' key being handled.
        TbKeyDown(c_tb0202, e)
    End Sub
    ''' <summary>
    ''' LostFocus comes from any change of focus, including code that calls Focus or Select on
    ''' another control. Moving the caret from code therefore also sends the cell being left through
    ''' TbValuta.
    ''' </summary>
    Private Sub c_tb0202_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0202.LostFocus
        ' The handler passes the box whatever its Text holds, including an empty string. Any rule
        ' about blank or unchanged cells has to be kept inside TbValuta.
        Dim c_tb0202 As TextBox = sender
        ' A cell wired for Click and KeyDown but not LostFocus would let a value be entered and
        ' left without ever reaching TbValuta. Each new cell therefore needs all three handlers.
        TbValuta(c_tb0202)
    End Sub

    ''' <summary>
    ''' When a block is copied for a new cell, all three Handles clauses must be changed. If one
    ''' still names the old cell, that cell gets two handlers for the same event and calls the
    ''' shared routine twice each time it fires.
    ''' </summary>
    Private Sub c_tb0203_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0203.Click
        ' A second click inside a box that already has focus raises Click again with no LostFocus
        ' in between. TbClick can therefore run several times in a row on the same cell.
        Dim c_tb0203 As TextBox = sender
        TbClick(c_tb0203)
    End Sub
    ''' <summary>
    ''' Arrow and character keys reach this event. Tab is normally consumed by the form's focus
    ''' handling before KeyDown is raised, unless the box accepts tabs, so moving with Tab never
    ''' passes through TbKeyDown and follows the form's tab order.
    ''' </summary>
    Private Sub c_tb0203_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0203.KeyDown
        Dim c_tb0203 As TextBox = sender
        TbKeyDown(c_tb0203, e)
    End Sub
    ''' <summary>
    ''' Handlers run one at a time on the form's UI thread. TbValuta for this cell finishes before
    ''' any later event for another cell is processed, unless something it calls pumps messages, as
    ''' a modal dialog does.
    ''' </summary>
    Private Sub c_tb0203_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0203.LostFocus
        Dim c_tb0203 As TextBox = sender
        TbValuta(c_tb0203)
    End Sub

    ''' <summary>
    ''' From here on every cell block repeats the same shape, and only the control name in the
    ''' Handles clause and the local differ. A number mistyped in a Handles clause wires the events
    ''' of a different existing cell and still compiles without warning.
    ''' </summary>
    Private Sub c_tb0204_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0204.Click
        Dim c_tb0204 As TextBox = sender
        TbClick(c_tb0204)
    End Sub
    Private Sub c_tb0204_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0204.KeyDown
        ' Text can reach the box without any KeyDown, for example through paste from the built-in
        ' context menu or assignment from code. TbKeyDown sees only typed keys, while TbValuta
        ' still runs when the cell is left.
        Dim c_tb0204 As TextBox = sender
        TbKeyDown(c_tb0204, e)
    End Sub
    Private Sub c_tb0204_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0204.LostFocus
        ' Setting Text from code does not move focus. Filling cells from code therefore never
        ' calls TbValuta by itself; only a later focus change does.
        Dim c_tb0204 As TextBox = sender
        TbValuta(c_tb0204)
    End Sub

    ''' <summary>
    ''' An exception thrown inside TbClick is not caught here. It propagates out of the event into
    ''' the Windows Forms message loop, where the application's unhandled-exception handling decides
    ''' what happens.
    ''' </summary>
    Private Sub c_tb0205_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0205.Click
        Dim c_tb0205 As TextBox = sender
        TbClick(c_tb0205)
    End Sub
    Private Sub c_tb0205_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0205.KeyDown
        Dim c_tb0205 As TextBox = sender
        TbKeyDown(c_tb0205, e)
    End Sub
    Private Sub c_tb0205_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0205.LostFocus
        Dim c_tb0205 As TextBox = sender
        TbValuta(c_tb0205)
    End Sub

    ''' <summary>
    ''' Click follows the release of the mouse button. A press inside the box that is released
    ''' elsewhere can give the box focus, and so raise LostFocus for the previous cell, without a
    ''' Click ever reaching TbClick.
    ''' </summary>
    Private Sub c_tb0206_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0206.Click
        Dim c_tb0206 As TextBox = sender
        TbClick(c_tb0206)
    End Sub
    Private Sub c_tb0206_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0206.KeyDown
        ' Ctrl+V and other shortcuts reach this handler as ordinary key presses with the modifier
        ' set in e. TbKeyDown sees them before the box acts on them.
        Dim c_tb0206 As TextBox = sender
        TbKeyDown(c_tb0206, e)
    End Sub
    Private Sub c_tb0206_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0206.LostFocus
        Dim c_tb0206 As TextBox = sender
        TbValuta(c_tb0206)
    End Sub

    ''' <summary>
    ''' Click carries only EventArgs, so TbClick cannot tell where in the box the pointer was or
    ''' which character was hit; it receives just the box.
    ''' </summary>
    Private Sub c_tb0207_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0207.Click
        Dim c_tb0207 As TextBox = sender
        TbClick(c_tb0207)
    End Sub
    Private Sub c_tb0207_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0207.KeyDown
        Dim c_tb0207 As TextBox = sender
        TbKeyDown(c_tb0207, e)
    End Sub
    Private Sub c_tb0207_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0207.LostFocus
        Dim c_tb0207 As TextBox = sender
        TbValuta(c_tb0207)
    End Sub

    Private Sub c_tb0208_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0208.Click
        Dim c_tb0208 As TextBox = sender
        TbClick(c_tb0208)
    End Sub
    Private Sub c_tb0208_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0208.KeyDown
        Dim c_tb0208 As TextBox = sender
        TbKeyDown(c_tb0208, e)
    End Sub
    Private Sub c_tb0208_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0208.LostFocus
        Dim c_tb0208 As TextBox = sender
        TbValuta(c_tb0208)
    End Sub

    ''' <summary>
    ''' The run that starts at 0201 ends with 0209, nine cells. The next run starts at 0300 and goes
    ''' to 0309, so it has ten.
    ''' </summary>
    Private Sub c_tb0209_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0209.Click
        Dim c_tb0209 As TextBox = sender
        TbClick(c_tb0209)
    End Sub
    Private Sub c_tb0209_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0209.KeyDown
        Dim c_tb0209 As TextBox = sender
        TbKeyDown(c_tb0209, e)
    End Sub
    Private Sub c_tb0209_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0209.LostFocus
        Dim c_tb0209 As TextBox = sender
        TbValuta(c_tb0209)
    End Sub

    ''' <summary>
    ''' The handlers are grouped three per cell, in the same order as the cell names, so that a
    ''' cell's wiring can be checked in one place.
    ''' </summary>
    Private Sub c_tb0300_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0300.Click
        ' Cells 0300 through 0309 are wired the same way as the earlier run. A cell here differs
        ' from one above only in what the shared routines do with the box they receive, not in how
        ' it is connected.
        Dim c_tb0300 As TextBox = sender
        TbClick(c_tb0300)
    End Sub
    Private Sub c_tb0300_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0300.KeyDown
        Dim c_tb0300 As TextBox = sender
        TbKeyDown(c_tb0300, e)
    End Sub
    Private Sub c_tb0300_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0300.LostFocus
        Dim c_tb0300 As TextBox = sender
        TbValuta(c_tb0300)
    End Sub

    Private Sub c_tb0301_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0301.Click
        Dim c_tb0301 As TextBox = sender
        TbClick(c_tb0301)
    End Sub
    Private Sub c_tb0301_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0301.KeyDown
        ' Modifier keys such as Shift or Ctrl raise KeyDown on their own. TbKeyDown is therefore
        ' also called for presses where only a modifier went down, and e.KeyCode then holds that
        ' modifier.
        Dim c_tb0301 As TextBox = sender
        TbKeyDown(c_tb0301, e)
    End Sub
    Private Sub c_tb0301_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0301.LostFocus
        Dim c_tb0301 As TextBox = sender
        TbValuta(c_tb0301)
    End Sub

    Private Sub c_tb0302_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0302.Click
        Dim c_tb0302 As TextBox = sender
        TbClick(c_tb0302)
    End Sub
    Private Sub c_tb0302_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0302.KeyDown
        Dim c_tb0302 As TextBox = sender
        TbKeyDown(c_tb0302, e)
    End Sub
    Private Sub c_tb0302_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0302.LostFocus
        Dim c_tb0302 As TextBox = sender
        TbValuta(c_tb0302)
    End Sub

    Private Sub c_tb0303_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0303.Click
        Dim c_tb0303 As TextBox = sender
        TbClick(c_tb0303)
    End Sub
    Private Sub c_tb0303_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0303.KeyDown
        Dim c_tb0303 As TextBox = sender
        TbKeyDown(c_tb0303, e)
    End Sub
    Private Sub c_tb0303_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0303.LostFocus
        Dim c_tb0303 As TextBox = sender
        TbValuta(c_tb0303)
    End Sub

    Private Sub c_tb0304_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0304.Click
        Dim c_tb0304 As TextBox = sender
        TbClick(c_tb0304)
    End Sub
    Private Sub c_tb0304_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0304.KeyDown
        Dim c_tb0304 As TextBox = sender
        TbKeyDown(c_tb0304, e)
    End Sub
    Private Sub c_tb0304_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0304.LostFocus
        Dim c_tb0304 As TextBox = sender
        TbValuta(c_tb0304)
    End Sub

    Private Sub c_tb0305_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0305.Click
        Dim c_tb0305 As TextBox = sender
        TbClick(c_tb0305)
    End Sub
    Private Sub c_tb0305_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0305.KeyDown
        Dim c_tb0305 As TextBox = sender
        TbKeyDown(c_tb0305, e)
    End Sub
    Private Sub c_tb0305_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0305.LostFocus
        Dim c_tb0305 As TextBox = sender
        TbValuta(c_tb0305)
    End Sub

    Private Sub c_tb0306_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0306.Click
        Dim c_tb0306 As TextBox = sender
        TbClick(c_tb0306)
    End Sub
    Private Sub c_tb0306_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0306.KeyDown
        Dim c_tb0306 As TextBox = sender
        TbKeyDown(c_tb0306, e)
    End Sub
    Private Sub c_tb0306_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0306.LostFocus
        Dim c_tb0306 As TextBox = sender
        TbValuta(c_tb0306)
    End Sub

    Private Sub c_tb0307_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0307.Click
        Dim c_tb0307 As TextBox = sender
        TbClick(c_tb0307)
    End Sub
    Private Sub c_tb0307_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0307.KeyDown
        Dim c_tb0307 As TextBox = sender
        TbKeyDown(c_tb0307, e)
    End Sub
    Private Sub c_tb0307_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0307.LostFocus
        Dim c_tb0307 As TextBox = sender
        TbValuta(c_tb0307)
    End Sub

    Private Sub c_tb0308_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0308.Click
        Dim c_tb0308 As TextBox = sender
        TbClick(c_tb0308)
    End Sub
    Private Sub c_tb0308_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0308.KeyDown
        Dim c_tb0308 As TextBox = sender
        TbKeyDown(c_tb0308, e)
    End Sub
    Private Sub c_tb0308_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0308.LostFocus
        Dim c_tb0308 As TextBox = sender
        TbValuta(c_tb0308)
    End Sub

    Private Sub c_tb0309_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0309.Click
        Dim c_tb0309 As TextBox = sender
        TbClick(c_tb0309)
    End Sub
    Private Sub c_tb0309_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0309.KeyDown
        Dim c_tb0309 As TextBox = sender
        TbKeyDown(c_tb0309, e)
    End Sub
    Private Sub c_tb0309_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0309.LostFocus
        Dim c_tb0309 As TextBox = sender
        TbValuta(c_tb0309)
    End Sub

    ''' <summary>
    ''' Windows Forms also moves focus when the focused box is disabled or hidden. That raises
    ''' LostFocus on this cell and sends it through TbValuta even though the user did nothing.
    ''' </summary>
    Private Sub c_tb0400_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0400.Click
        Dim c_tb0400 As TextBox = sender
        TbClick(c_tb0400)
    End Sub
    ''' <summary>
    ''' The local and the form's field for this cell refer to the same TextBox object. TbKeyDown can
    ''' therefore compare what it receives with the form's cell fields by reference.
    ''' </summary>
    Private Sub c_tb0400_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0400.KeyDown
        Dim c_tb0400 As TextBox = sender
        TbKeyDown(c_tb0400, e)
    End Sub
    ''' <summary>
    ''' When the user switches away and back, this cell regains focus without a Click. Leaving it
    ''' again raises LostFocus once more, so TbValuta can check the same unchanged value several
    ''' times.
    ''' </summary>
    Private Sub c_tb0400_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0400.LostFocus
        Dim c_tb0400 As TextBox = sender
        TbValuta(c_tb0400)
    End Sub

    Private Sub c_tb0401_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0401.Click
        Dim c_tb0401 As TextBox = sender
        TbClick(c_tb0401)
    End Sub
    Private Sub c_tb0401_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0401.KeyDown
        Dim c_tb0401 As TextBox = sender
        TbKeyDown(c_tb0401, e)
    End Sub
    Private Sub c_tb0401_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0401.LostFocus
        Dim c_tb0401 As TextBox = sender
        TbValuta(c_tb0401)
    End Sub

    Private Sub c_tb0402_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0402.Click
        Dim c_tb0402 As TextBox = sender
        TbClick(c_tb0402)
    End Sub
    Private Sub c_tb0402_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0402.KeyDown
        Dim c_tb0402 As TextBox = sender
        TbKeyDown(c_tb0402, e)
    End Sub
    Private Sub c_tb0402_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0402.LostFocus
        Dim c_tb0402 As TextBox = sender
        TbValuta(c_tb0402)
    End Sub

    Private Sub c_tb0403_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0403.Click
        Dim c_tb0403 As TextBox = sender
        TbClick(c_tb0403)
    End Sub
    Private Sub c_tb0403_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0403.KeyDown
        Dim c_tb0403 As TextBox = sender
        TbKeyDown(c_tb0403, e)
    End Sub
    Private Sub c_tb0403_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0403.LostFocus
        Dim c_tb0403 As TextBox = sender
        TbValuta(c_tb0403)
    End Sub

    Private Sub c_tb0404_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0404.Click
        Dim c_tb0404 As TextBox = sender
        TbClick(c_tb0404)
    End Sub
    Private Sub c_tb0404_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0404.KeyDown
        Dim c_tb0404 As TextBox = sender
        TbKeyDown(c_tb0404, e)
    End Sub
    Private Sub c_tb0404_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0404.LostFocus
        Dim c_tb0404 As TextBox = sender
        TbValuta(c_tb0404)
    End Sub

    Private Sub c_tb0405_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0405.Click
        Dim c_tb0405 As TextBox = sender
        TbClick(c_tb0405)
    End Sub
    Private Sub c_tb0405_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0405.KeyDown
        Dim c_tb0405 As TextBox = sender
        TbKeyDown(c_tb0405, e)
    End Sub
    Private Sub c_tb0405_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0405.LostFocus
        Dim c_tb0405 As TextBox = sender
        TbValuta(c_tb0405)
    End Sub

    Private Sub c_tb0406_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0406.Click
        Dim c_tb0406 As TextBox = sender
        TbClick(c_tb0406)
    End Sub
    Private Sub c_tb0406_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0406.KeyDown
        Dim c_tb0406 As TextBox = sender
        TbKeyDown(c_tb0406, e)
    End Sub
    Private Sub c_tb0406_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0406.LostFocus
        Dim c_tb0406 As TextBox = sender
        TbValuta(c_tb0406)
    End Sub

    Private Sub c_tb0407_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0407.Click
        Dim c_tb0407 As TextBox = sender
        TbClick(c_tb0407)
    End Sub
    Private Sub c_tb0407_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0407.KeyDown
        Dim c_tb0407 As TextBox = sender
        TbKeyDown(c_tb0407, e)
    End Sub
    Private Sub c_tb0407_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0407.LostFocus
        Dim c_tb0407 As TextBox = sender
        TbValuta(c_tb0407)
    End Sub

    Private Sub c_tb0408_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0408.Click
        Dim c_tb0408 As TextBox = sender
        TbClick(c_tb0408)
    End Sub
    Private Sub c_tb0408_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0408.KeyDown
        Dim c_tb0408 As TextBox = sender
        TbKeyDown(c_tb0408, e)
    End Sub
    Private Sub c_tb0408_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0408.LostFocus
        Dim c_tb0408 As TextBox = sender
        TbValuta(c_tb0408)
    End Sub

    Private Sub c_tb0409_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0409.Click
        Dim c_tb0409 As TextBox = sender
        TbClick(c_tb0409)
    End Sub
    Private Sub c_tb0409_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0409.KeyDown
        Dim c_tb0409 As TextBox = sender
        TbKeyDown(c_tb0409, e)
    End Sub
    Private Sub c_tb0409_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0409.LostFocus
        Dim c_tb0409 As TextBox = sender
        TbValuta(c_tb0409)
    End Sub

    ''' <summary>
    ''' Within each run the last two digits of the names step up by one. The shared routines receive
    ''' the box and not its name, so nothing in these handlers depends on the number.
    ''' </summary>
    Private Sub c_tb0500_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0500.Click
        Dim c_tb0500 As TextBox = sender
        TbClick(c_tb0500)
    End Sub
    ''' <summary>
    ''' A ReadOnly box still raises KeyDown, so TbKeyDown is reached for keys pressed in a read-only
    ''' cell as well.
    ''' </summary>
    Private Sub c_tb0500_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0500.KeyDown
        Dim c_tb0500 As TextBox = sender
        TbKeyDown(c_tb0500, e)
    End Sub
    ''' <summary>
    ''' A disabled box cannot take focus or mouse input, so it raises none of these three events.
    ''' None of the shared routines run for such a cell while it stays disabled.
    ''' </summary>
    Private Sub c_tb0500_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0500.LostFocus
        Dim c_tb0500 As TextBox = sender
        TbValuta(c_tb0500)
    End Sub

    Private Sub c_tb0501_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0501.Click
        Dim c_tb0501 As TextBox = sender
        TbClick(c_tb0501)
    End Sub
    Private Sub c_tb0501_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0501.KeyDown
        Dim c_tb0501 As TextBox = sender
        TbKeyDown(c_tb0501, e)
    End Sub
    Private Sub c_tb0501_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0501.LostFocus
        Dim c_tb0501 As TextBox = sender
        TbValuta(c_tb0501)
    End Sub

    Private Sub c_tb0502_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0502.Click
        Dim c_tb0502 As TextBox = sender
        TbClick(c_tb0502)
    End Sub
    Private Sub c_tb0502_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0502.KeyDown
        Dim c_tb0502 As TextBox = sender
        TbKeyDown(c_tb0502, e)
    End Sub
    Private Sub c_tb0502_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0502.LostFocus
        Dim c_tb0502 As TextBox = sender
        TbValuta(c_tb0502)
    End Sub

    Private Sub c_tb0503_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0503.Click
        Dim c_tb0503 As TextBox = sender
        TbClick(c_tb0503)
    End Sub
    Private Sub c_tb0503_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0503.KeyDown
        Dim c_tb0503 As TextBox = sender
        TbKeyDown(c_tb0503, e)
    End Sub
    Private Sub c_tb0503_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0503.LostFocus
        Dim c_tb0503 As TextBox = sender
        TbValuta(c_tb0503)
    End Sub

    Private Sub c_tb0504_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0504.Click
        Dim c_tb0504 As TextBox = sender
        TbClick(c_tb0504)
    End Sub
    Private Sub c_tb0504_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0504.KeyDown
        Dim c_tb0504 As TextBox = sender
        TbKeyDown(c_tb0504, e)
    End Sub
    Private Sub c_tb0504_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0504.LostFocus
        Dim c_tb0504 As TextBox = sender
        TbValuta(c_tb0504)
    End Sub

    Private Sub c_tb0505_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0505.Click
        Dim c_tb0505 As TextBox = sender
        TbClick(c_tb0505)
    End Sub
    Private Sub c_tb0505_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0505.KeyDown
        Dim c_tb0505 As TextBox = sender
        TbKeyDown(c_tb0505, e)
    End Sub
    Private Sub c_tb0505_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0505.LostFocus
        Dim c_tb0505 As TextBox = sender
        TbValuta(c_tb0505)
    End Sub

    Private Sub c_tb0506_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0506.Click
        Dim c_tb0506 As TextBox = sender
        TbClick(c_tb0506)
    End Sub
    Private Sub c_tb0506_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0506.KeyDown
        Dim c_tb0506 As TextBox = sender
        TbKeyDown(c_tb0506, e)
    End Sub
    Private Sub c_tb0506_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0506.LostFocus
        Dim c_tb0506 As TextBox = sender
        TbValuta(c_tb0506)
    End Sub

    Private Sub c_tb0507_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0507.Click
        Dim c_tb0507 As TextBox = sender
        TbClick(c_tb0507)
    End Sub
    Private Sub c_tb0507_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0507.KeyDown
        Dim c_tb0507 As TextBox = sender
        TbKeyDown(c_tb0507, e)
    End Sub
    Private Sub c_tb0507_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0507.LostFocus
        Dim c_tb0507 As TextBox = sender
        TbValuta(c_tb0507)
    End Sub

    Private Sub c_tb0508_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0508.Click
        Dim c_tb0508 As TextBox = sender
        TbClick(c_tb0508)
    End Sub
    Private Sub c_tb0508_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0508.KeyDown
        Dim c_tb0508 As TextBox = sender
        TbKeyDown(c_tb0508, e)
    End Sub
    Private Sub c_tb0508_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0508.LostFocus
        Dim c_tb0508 As TextBox = sender
        TbValuta(c_tb0508)
    End Sub

    Private Sub c_tb0509_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0509.Click
        Dim c_tb0509 As TextBox = sender
        TbClick(c_tb0509)
    End Sub
    Private Sub c_tb0509_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0509.KeyDown
        Dim c_tb0509 As TextBox = sender
        TbKeyDown(c_tb0509, e)
    End Sub
    Private Sub c_tb0509_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0509.LostFocus
        Dim c_tb0509 As TextBox = sender
        TbValuta(c_tb0509)
    End Sub

    ''' <summary>
    ''' The Sub names play no part in the wiring. Only the Handles clause links a Sub to the
    ''' control, so a name such as c_tb0600_Click serves only the reader.
    ''' </summary>
    Private Sub c_tb0600_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0600.Click
        Dim c_tb0600 As TextBox = sender
        TbClick(c_tb0600)
    End Sub
    ''' <summary>
    ''' When the form's KeyPreview is on, the form's own KeyDown handling runs first. If that
    ''' handling marks the key handled, it can stop the key from reaching this handler at all.
    ''' </summary>
    Private Sub c_tb0600_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0600.KeyDown
        Dim c_tb0600 As TextBox = sender
        TbKeyDown(c_tb0600, e)
    End Sub
    Private Sub c_tb0600_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0600.LostFocus
        Dim c_tb0600 As TextBox = sender
        TbValuta(c_tb0600)
    End Sub

    Private Sub c_tb0601_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0601.Click
        Dim c_tb0601 As TextBox = sender
        TbClick(c_tb0601)
    End Sub
    Private Sub c_tb0601_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0601.KeyDown
        Dim c_tb0601 As TextBox = sender
        TbKeyDown(c_tb0601, e)
    End Sub
    Private Sub c_tb0601_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0601.LostFocus
        Dim c_tb0601 As TextBox = sender
        TbValuta(c_tb0601)
    End Sub

    Private Sub c_tb0602_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0602.Click
        Dim c_tb0602 As TextBox = sender
        TbClick(c_tb0602)
    End Sub
    Private Sub c_tb0602_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0602.KeyDown
        Dim c_tb0602 As TextBox = sender
        TbKeyDown(c_tb0602, e)
    End Sub
    Private Sub c_tb0602_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0602.LostFocus
        Dim c_tb0602 As TextBox = sender
        TbValuta(c_tb0602)
    End Sub

    Private Sub c_tb0603_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0603.Click
        Dim c_tb0603 As TextBox = sender
        TbClick(c_tb0603)
    End Sub
    Private Sub c_tb0603_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0603.KeyDown
        Dim c_tb0603 As TextBox = sender
        TbKeyDown(c_tb0603, e)
    End Sub
    Private Sub c_tb0603_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0603.LostFocus
        Dim c_tb0603 As TextBox = sender
        TbValuta(c_tb0603)
    End Sub

    Private Sub c_tb0604_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0604.Click
        Dim c_tb0604 As TextBox = sender
        TbClick(c_tb0604)
    End Sub
    Private Sub c_tb0604_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0604.KeyDown
        Dim c_tb0604 As TextBox = sender
        TbKeyDown(c_tb0604, e)
    End Sub
    Private Sub c_tb0604_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0604.LostFocus
        Dim c_tb0604 As TextBox = sender
        TbValuta(c_tb0604)
    End Sub

    Private Sub c_tb0605_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0605.Click
        Dim c_tb0605 As TextBox = sender
        TbClick(c_tb0605)
    End Sub
    Private Sub c_tb0605_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0605.KeyDown
        Dim c_tb0605 As TextBox = sender
        TbKeyDown(c_tb0605, e)
    End Sub
    Private Sub c_tb0605_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0605.LostFocus
        Dim c_tb0605 As TextBox = sender
        TbValuta(c_tb0605)
    End Sub

    Private Sub c_tb0606_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0606.Click
        Dim c_tb0606 As TextBox = sender
        TbClick(c_tb0606)
    End Sub
    Private Sub c_tb0606_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0606.KeyDown
        Dim c_tb0606 As TextBox = sender
        TbKeyDown(c_tb0606, e)
    End Sub
    Private Sub c_tb0606_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0606.LostFocus
        Dim c_tb0606 As TextBox = sender
        TbValuta(c_tb0606)
    End Sub

    Private Sub c_tb0607_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0607.Click
        Dim c_tb0607 As TextBox = sender
        TbClick(c_tb0607)
    End Sub
    Private Sub c_tb0607_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0607.KeyDown
        Dim c_tb0607 As TextBox = sender
        TbKeyDown(c_tb0607, e)
    End Sub
    Private Sub c_tb0607_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0607.LostFocus
        Dim c_tb0607 As TextBox = sender
        TbValuta(c_tb0607)
    End Sub

    Private Sub c_tb0608_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0608.Click
        Dim c_tb0608 As TextBox = sender
        TbClick(c_tb0608)
    End Sub
    Private Sub c_tb0608_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0608.KeyDown
        Dim c_tb0608 As TextBox = sender
        TbKeyDown(c_tb0608, e)
    End Sub
    Private Sub c_tb0608_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0608.LostFocus
        Dim c_tb0608 As TextBox = sender
        TbValuta(c_tb0608)
    End Sub

    Private Sub c_tb0609_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0609.Click
        Dim c_tb0609 As TextBox = sender
        TbClick(c_tb0609)
    End Sub
    Private Sub c_tb0609_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0609.KeyDown
        Dim c_tb0609 As TextBox = sender
        TbKeyDown(c_tb0609, e)
    End Sub
    Private Sub c_tb0609_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0609.LostFocus
        Dim c_tb0609 As TextBox = sender
        TbValuta(c_tb0609)
    End Sub

    ''' <summary>
    ''' If another handler elsewhere in the class also names this control's Click in its Handles
    ''' clause, both run on every click. TbClick would then be only one of the things that happen.
    ''' </summary>
    Private Sub c_tb0700_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0700.Click
        Dim c_tb0700 As TextBox = sender
        TbClick(c_tb0700)
    End Sub
    ''' <summary>
    ''' The same TbKeyDown call serves every cell. Any key the routine treats specially behaves the
    ''' same in this cell as in the first one.
    ''' </summary>
    Private Sub c_tb0700_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0700.KeyDown
        Dim c_tb0700 As TextBox = sender
        TbKeyDown(c_tb0700, e)
    End Sub
    Private Sub c_tb0700_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0700.LostFocus
        Dim c_tb0700 As TextBox = sender
        TbValuta(c_tb0700)
    End Sub

    Private Sub c_tb0701_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0701.Click
        Dim c_tb0701 As TextBox = sender
        TbClick(c_tb0701)
    End Sub
    Private Sub c_tb0701_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0701.KeyDown
        Dim c_tb0701 As TextBox = sender
        TbKeyDown(c_tb0701, e)
    End Sub
    Private Sub c_tb0701_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0701.LostFocus
        Dim c_tb0701 As TextBox = sender
        TbValuta(c_tb0701)
    End Sub

    Private Sub c_tb0702_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0702.Click
        Dim c_tb0702 As TextBox = sender
        TbClick(c_tb0702)
    End Sub
    ''' <summary>
    ''' Dragged-in text changes the box without raising KeyDown, in the same way as a context-menu
    ''' paste. Only the later LostFocus brings such a value to TbValuta.
    ''' </summary>
    Private Sub c_tb0702_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tb0702.KeyDown
        Dim c_tb0702 As TextBox = sender
        TbKeyDown(c_tb0702, e)
    End Sub
    Private Sub c_tb0702_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0702.LostFocus
        Dim c_tb0702 As TextBox = sender
        TbValuta(c_tb0702)
    End Sub

    ''' <summary>
    ''' Adding a handler here does nothing unless its Handles clause names an existing WithEvents
    ''' TextBox. The body itself never refers to the field.
    ''' </summary>
    Private Sub c_tb0703_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tb0703.Click
        ' Clicking this box and then another cell raises LostFocus here only once, when the cell
        ' is actually left, however many times TbClick ran before that.
        Dim c_tb0703 As TextBox = sender
        ' TbClick returns nothing to this handler, and no step follows the call. Whatever TbClick
        ' changes on the box or the form is the whole effect of a click on this cell.
        TbClick(c_tb0703)
    End Sub

End Class
