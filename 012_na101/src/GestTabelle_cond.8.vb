' Routes events from a grid of numbered text boxes, twenty tab labels and a row of command buttons
' to shared routines of the form, so the handlers here hold no logic of their own. Each text box
' handler casts the sender back to a TextBox and passes it on: Click goes to TbClick, KeyDown goes
' to TbKeyDown with the original event arguments, and LostFocus goes to TbValuta. Each tab label
' click goes to lIndClick with the label that was clicked. The add and remove buttons change a row
' through tll, read back a status, and refill the panel from tll.nrorig minus one only when that
' status is nonzero. The other buttons each pass a fixed number to tb3_attivaFunzione, and that
' number decides the mode.
Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The KeyEventArgs is passed through unchanged, so anything TbKeyDown sets on it, such as
    ''' Handled or SuppressKeyPress, applies to this box's own event. Assigning sender, typed
    ''' Object, to a TextBox variable is an implicit narrowing conversion. It compiles only with
    ''' Option Strict Off, and it throws InvalidCastException at run time if the sender is not a
    ''' TextBox.
    ''' </summary>
    Private Sub c_tb1707_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1707.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    ''' <summary>
    ''' LostFocus is raised whenever focus leaves the box, whether by keyboard, by code or by a
    ''' mouse click on another control. TbValuta therefore runs on every exit, including when the
    ''' text was not edited.
    ''' </summary>
    Private Sub c_tb1707_LostFocus(sender As Object, e As EventArgs) Handles c_tb1707.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    ''' <summary>
    ''' Every numbered box is wired to the same three handlers, routing Click to TbClick, KeyDown to
    ''' TbKeyDown and LostFocus to TbValuta. A Handles clause needs the control to be a WithEvents
    ''' field of the class. A new box therefore needs that field and three handlers like these, or
    ''' it gets none of the shared behaviour.
    ''' </summary>
    Private Sub c_tb1708_Click(sender As Object, e As EventArgs) Handles c_tb1708.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1708_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1708.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1708_LostFocus(sender As Object, e As EventArgs) Handles c_tb1708.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1709_Click(sender As Object, e As EventArgs) Handles c_tb1709.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1709_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1709.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1709_LostFocus(sender As Object, e As EventArgs) Handles c_tb1709.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    ''' <summary>
    ''' The 1800 series starts here and uses the same wiring. The shared routines receive only the
    ''' TextBox object and not the number in the handler's name, so any per-box behaviour they have
    ''' must be worked out from that object.
    ''' </summary>
    Private Sub c_tb1800_Click(sender As Object, e As EventArgs) Handles c_tb1800.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1800_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1800.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1800_LostFocus(sender As Object, e As EventArgs) Handles c_tb1800.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1801_Click(sender As Object, e As EventArgs) Handles c_tb1801.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1801_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1801.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1801_LostFocus(sender As Object, e As EventArgs) Handles c_tb1801.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1802_Click(sender As Object, e As EventArgs) Handles c_tb1802.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1802_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1802.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1802_LostFocus(sender As Object, e As EventArgs) Handles c_tb1802.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1803_Click(sender As Object, e As EventArgs) Handles c_tb1803.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1803_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1803.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1803_LostFocus(sender As Object, e As EventArgs) Handles c_tb1803.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1804_Click(sender As Object, e As EventArgs) Handles c_tb1804.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1804_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1804.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1804_LostFocus(sender As Object, e As EventArgs) Handles c_tb1804.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1805_Click(sender As Object, e As EventArgs) Handles c_tb1805.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1805_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1805.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1805_LostFocus(sender As Object, e As EventArgs) Handles c_tb1805.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1806_Click(sender As Object, e As EventArgs) Handles c_tb1806.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1806_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1806.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1806_LostFocus(sender As Object, e As EventArgs) Handles c_tb1806.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1807_Click(sender As Object, e As EventArgs) Handles c_tb1807.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1807_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1807.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1807_LostFocus(sender As Object, e As EventArgs) Handles c_tb1807.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1808_Click(sender As Object, e As EventArgs) Handles c_tb1808.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1808_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1808.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1808_LostFocus(sender As Object, e As EventArgs) Handles c_tb1808.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1809_Click(sender As Object, e As EventArgs) Handles c_tb1809.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1809_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1809.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1809_LostFocus(sender As Object, e As EventArgs) Handles c_tb1809.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    ''' <summary>
    ''' The 1900 series starts here, again with identical routing. With WithEvents and Handles, the
    ''' handlers are attached when the field is assigned, so no explicit AddHandler calls are needed
    ''' for these boxes.
    ''' </summary>
    Private Sub c_tb1900_Click(sender As Object, e As EventArgs) Handles c_tb1900.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1900_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1900.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1900_LostFocus(sender As Object, e As EventArgs) Handles c_tb1900.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1901_Click(sender As Object, e As EventArgs) Handles c_tb1901.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1901_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1901.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1901_LostFocus(sender As Object, e As EventArgs) Handles c_tb1901.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1902_Click(sender As Object, e As EventArgs) Handles c_tb1902.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1902_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1902.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1902_LostFocus(sender As Object, e As EventArgs) Handles c_tb1902.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1903_Click(sender As Object, e As EventArgs) Handles c_tb1903.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1903_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1903.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1903_LostFocus(sender As Object, e As EventArgs) Handles c_tb1903.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1904_Click(sender As Object, e As EventArgs) Handles c_tb1904.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1904_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1904.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1904_LostFocus(sender As Object, e As EventArgs) Handles c_tb1904.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1905_Click(sender As Object, e As EventArgs) Handles c_tb1905.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1905_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1905.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1905_LostFocus(sender As Object, e As EventArgs) Handles c_tb1905.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1906_Click(sender As Object, e As EventArgs) Handles c_tb1906.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1906_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1906.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1906_LostFocus(sender As Object, e As EventArgs) Handles c_tb1906.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1907_Click(sender As Object, e As EventArgs) Handles c_tb1907.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1907_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1907.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1907_LostFocus(sender As Object, e As EventArgs) Handles c_tb1907.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    Private Sub c_tb1908_Click(sender As Object, e As EventArgs) Handles c_tb1908.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1908_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1908.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1908_LostFocus(sender As Object, e As EventArgs) Handles c_tb1908.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub

    ''' <summary>
    ''' Last box of the grid, with the same three routes. Renaming a control means updating its
    ''' Handles clauses too, because the wiring is by field name.
    ''' </summary>
    Private Sub c_tb1909_Click(sender As Object, e As EventArgs) Handles c_tb1909.Click
        Dim tbox As TextBox = sender
        TbClick(tbox)
    End Sub

    Private Sub c_tb1909_KeyDown(sender As Object, e As KeyEventArgs) Handles c_tb1909.KeyDown
        Dim tbox As TextBox = sender
        TbKeyDown(tbox, e)
    End Sub

    Private Sub c_tb1909_LostFocus(sender As Object, e As EventArgs) Handles c_tb1909.LostFocus
        Dim tbox As TextBox = sender
        TbValuta(tbox)
    End Sub


#Region "gestione delle linguette"

    ''' <summary>
    ''' Each tab label sends its click to lIndClick with the label itself as the argument. That
    ''' reference is the only thing that tells the shared routine which of the twenty tabs was
    ''' clicked. The cast from Object follows the same implicit-conversion rule as the text boxes,
    ''' and fails at run time for a sender that is not a Label.
    ''' </summary>
    Private Sub c_indice00_Click(sender As Object, e As EventArgs) Handles c_indice00.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice01_Click(sender As Object, e As EventArgs) Handles c_indice01.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice02_Click(sender As Object, e As EventArgs) Handles c_indice02.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice03_Click(sender As Object, e As EventArgs) Handles c_indice03.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice04_Click(sender As Object, e As EventArgs) Handles c_indice04.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub
    ''' <summary>
    ''' Same routing as the other tabs. Every label from 00 to 19 has its own one-line handler, and
    ''' all of them call the same routine.
    ''' </summary>
    Private Sub c_indice05_Click(sender As Object, e As EventArgs) Handles c_indice05.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice06_Click(sender As Object, e As EventArgs) Handles c_indice06.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice07_Click(sender As Object, e As EventArgs) Handles c_indice07.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice08_Click(sender As Object, e As EventArgs) Handles c_indice08.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice09_Click(sender As Object, e As EventArgs) Handles c_indice09.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice10_Click(sender As Object, e As EventArgs) Handles c_indice10.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice11_Click(sender As Object, e As EventArgs) Handles c_indice11.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice12_Click(sender As Object, e As EventArgs) Handles c_indice12.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice13_Click(sender As Object, e As EventArgs) Handles c_indice13.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice14_Click(sender As Object, e As EventArgs) Handles c_indice14.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice15_Click(sender As Object, e As EventArgs) Handles c_indice15.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice16_Click(sender As Object, e As EventArgs) Handles c_indice16.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice17_Click(sender As Object, e As EventArgs) Handles c_indice17.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    Private Sub c_indice18_Click(sender As Object, e As EventArgs) Handles c_indice18.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

    ''' <summary>
    ''' Last tab label. Adding a tab needs a new WithEvents label and a handler like this one
    ''' calling lIndClick.
    ''' </summary>
    Private Sub c_indice19_Click(sender As Object, e As EventArgs) Handles c_indice19.Click
        Dim bott As Label = sender
        lIndClick(bott)
    End Sub

#End Region '  gestione delle linguette

#Region "gestione dei cambi tabella"

    ''' <summary>
    ''' ok is the status read back after the row call. As an Int32 it starts at 0, so if the call
    ''' leaves it unchanged, the zero branch is taken and nothing is redrawn.
    ''' </summary>
    Private Sub c_aggCod_Click(sender As Object, e As EventArgs) Handles c_aggCod.Click
        Dim ok As Int32

        ' The first argument is -1, the same value the remove button passes. ok is passed as the
        ' second argument so that the status can be checked on the next line.
        tll.aggiungiRiga(-1, ok)
        ' A zero status leaves the panel as it was. Any other value, positive or negative, leads
        ' to a refill.
        If ok = 0 Then

        Else
            ' nrorig is read after aggiungiRiga has returned, so it reflects any change the call
            ' made. For example, if nrorig is 6 after the call, the panel is filled with 5.
            tb3_riempiPannello(tll.nrorig - 1)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the add button, calling eliminaRiga with -1 and the same ok status convention. Zero
    ''' skips the refill, and any other value triggers it.
    ''' </summary>
    Private Sub c_eliUlt_Click(sender As Object, e As EventArgs) Handles c_eliUlt.Click
        Dim ok As Int32

        ' ok is again declared fresh at 0 for each click, so a status from an earlier click can
        ' never carry over into this test.
        tll.eliminaRiga(-1, ok)
        If ok = 0 Then

        Else
            ' nrorig is read after the removal. For example, if it goes from 6 to 5, the panel is
            ' filled with 4. If nrorig reaches 0, the argument becomes -1, and tb3_riempiPannello
            ' receives that value as it is.
            tb3_riempiPannello(tll.nrorig - 1)
        End If
    End Sub
    ''' <summary>
    ''' Passes code 1. The four mode buttons use codes 1 here, 2 for c_aggInt, 3 for c_egucol and 0
    ''' for c_interrComando. These literals are the only link between a button and the mode it
    ''' starts, so they must match what tb3_attivaFunzione expects.
    ''' </summary>
    Private Sub c_eliSel_Click(sender As Object, e As EventArgs) Handles c_eliSel.Click
        tb3_attivaFunzione(1)
    End Sub
    ''' <summary>
    ''' Passes code 2. This handler only selects the mode and does not touch tll or refill the panel
    ''' itself.
    ''' </summary>
    Private Sub c_aggInt_Click(sender As Object, e As EventArgs) Handles c_aggInt.Click
        tb3_attivaFunzione(2)
    End Sub
    ''' <summary>
    ''' Passes code 0. This is the value sent by the button whose name marks it as interrupting a
    ''' command, set apart from the nonzero codes the other mode buttons use.
    ''' </summary>
    Private Sub c_interrComando_Click(sender As Object, e As EventArgs) Handles c_interrComando.Click
        tb3_attivaFunzione(0)
    End Sub
    ''' <summary>
    ''' Passes code 3, the highest of the four codes sent from this form's buttons.
    ''' </summary>
    Private Sub c_egucol_Click(sender As Object, e As EventArgs) Handles c_egucol.Click
        tb3_attivaFunzione(3)
    End Sub

#End Region
End Class
