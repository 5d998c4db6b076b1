' Lets the user view and edit the table of styles held in dqf through a fixed grid of five rows of
' controls, with a vertical scroll bar choosing which consecutive styles fill those rows.
' riempiPannelloTipQuo copies styles from dqf into the rows, and salvaRighePannello copies the
' rows back into dqf using each row's index label. Scrolling and height validation save the rows
' before redrawing them, and OK saves them before closing. Height boxes are checked on Enter,
' Escape and focus loss, and colour swatches open a colour dialog whose choice goes into the
' matching integer box. The shared flag disattClickLoc is set while rows are refilled or a height
' is validated, and the handlers check it to ignore events raised meanwhile.
Imports VarBan

Public Class gestTipQuo

    Const TITOLOMSG As String = "Gestione tipo-quote"
    ''' <summary>
    ''' Smallest height accepted by TbValuta; a box holding "0", a negative number or text that Val
    ''' reads as 0 is rejected and reverts to its previous text.
    ''' </summary>
    Const NULLOLOC_generico As Double = 0.001

    ''' <summary>
    ''' Number of control rows in the grid; the row accessor functions below map only indices 0 to
    ''' 4, so this count must stay in step with them.
    ''' </summary>
    Const TQ1_RIGPANNELLO = 5

    ''' <summary>
    ''' Re-entrancy flag: 1 while riempiPannelloTipQuo or TbValuta is running, so that focus, scroll
    ''' and colour-click events raised by their own changes do nothing.
    ''' </summary>
    Dim disattClickLoc As Integer = 0
    ''' <summary>
    ''' Text a height box had when it got focus, shared by all five height boxes since only the
    ''' focused one uses it; Escape and rejected values restore it.
    ''' </summary>
    Dim TbPreced As String


    Public Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter validates the box in place; Escape first puts back the text saved on focus and
        ' then validates, so dqf and the redraw match the old value.
        If e.KeyCode = Keys.Enter Then
            TbValuta(Tb)
        ElseIf e.KeyCode = Keys.Escape Then
            Tb.Text = TbPreced
            TbValuta(Tb)
        End If
    End Sub

    Public Sub TbValuta(ByVal Tb As TextBox)
        ' Skipped while a refresh is already running, which also stops the LostFocus that a redraw
        ' can trigger from validating again.
        If disattClickLoc = 1 Or Tb.ReadOnly Then Exit Sub
        disattClickLoc = 1

        Dim indJ As Integer
        Dim riga As Integer

        ' The box is matched by reference against each row's height box to find its row.
        For indJ = 0 To TQ1_RIGPANNELLO - 1
            If Tb Is caltezza_(indJ) Then
                Dim la As Double
                la = Val(caltezza_(indJ).Text)
                ' The style index comes from the row's label, not from indJ, because the rows show
                ' styles starting at the scroll position; label "4" gives style 3.
                riga = CInt(Val(cindice_(indJ).Text)) - 1
                ' Val returns 0 for empty or non-numeric text, so those are rejected here along
                ' with values below 0.001.
                If la < NULLOLOC_generico Then
                    caltezza_(indJ).Text = TbPreced
                Else
                    dqf.altslq(riga) = la
                End If
                ' Keeps the edits in the other boxes of the visible rows before the redraw.
                salvaRighePannello()
                ' Called without an argument, so the start is read from row 0's label and the grid
                ' stays where it was.
                riempiPannelloTipQuo()
                disattClickLoc = 0
                Exit Sub
            End If
        Next

        ' Reached when Tb is not one of the height boxes; the flag is released without touching
        ' dqf.
        disattClickLoc = 0
    End Sub


    ''' <summary>
    ''' Each accessor maps a row number to that row's control; 0 to 3 pick their own row and any
    ''' other value, including negatives or values above 4, returns the row-4 control.
    ''' </summary>
    Public Function cindice_(ByVal punInd As Integer) As Label
        If punInd = 0 Then
            Return c_indice00
        ElseIf punInd = 1 Then
            Return c_indice01
        ElseIf punInd = 2 Then
            Return c_indice02
        ElseIf punInd = 3 Then
            Return c_indice03
        Else
            Return c_indice04
        End If
    End Function
    Public Function cfont_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_font00
        ElseIf punInd = 1 Then
            Return c_font01
        ElseIf punInd = 2 Then
            Return c_font02
        ElseIf punInd = 3 Then
            Return c_font03
        Else
            Return c_font04
        End If
    End Function
    Public Function cpct_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_pct00
        ElseIf punInd = 1 Then
            Return c_pct01
        ElseIf punInd = 2 Then
            Return c_pct02
        ElseIf punInd = 3 Then
            Return c_pct03
        Else
            Return c_pct04
        End If
    End Function
    Public Function caltezza_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_altezza00
        ElseIf punInd = 1 Then
            Return c_altezza01
        ElseIf punInd = 2 Then
            Return c_altezza02
        ElseIf punInd = 3 Then
            Return c_altezza03
        Else
            Return c_altezza04
        End If
    End Function
    Public Function cdiapal_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_diapal00
        ElseIf punInd = 1 Then
            Return c_diapal01
        ElseIf punInd = 2 Then
            Return c_diapal02
        ElseIf punInd = 3 Then
            Return c_diapal03
        Else
            Return c_diapal04
        End If
    End Function
    Public Function cdistes_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_distes00
        ElseIf punInd = 1 Then
            Return c_distes01
        ElseIf punInd = 2 Then
            Return c_distes02
        ElseIf punInd = 3 Then
            Return c_distes03
        Else
            Return c_distes04
        End If
    End Function
    Public Function cdeci_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_deci00
        ElseIf punInd = 1 Then
            Return c_deci01
        ElseIf punInd = 2 Then
            Return c_deci02
        ElseIf punInd = 3 Then
            Return c_deci03
        Else
            Return c_deci04
        End If
    End Function
    Public Function ccotint_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_cotint00
        ElseIf punInd = 1 Then
            Return c_cotint01
        ElseIf punInd = 2 Then
            Return c_cotint02
        ElseIf punInd = 3 Then
            Return c_cotint03
        Else
            Return c_cotint04
        End If
    End Function
    Public Function ccotvis_(ByVal punInd As Integer) As Label
        If punInd = 0 Then
            Return c_cotvis00
        ElseIf punInd = 1 Then
            Return c_cotvis01
        ElseIf punInd = 2 Then
            Return c_cotvis02
        ElseIf punInd = 3 Then
            Return c_cotvis03
        Else
            Return c_cotvis04
        End If
    End Function
    Public Function ccopint_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_copint00
        ElseIf punInd = 1 Then
            Return c_copint01
        ElseIf punInd = 2 Then
            Return c_copint02
        ElseIf punInd = 3 Then
            Return c_copint03
        Else
            Return c_copint04
        End If
    End Function
    Public Function ccopvis_(ByVal punInd As Integer) As Label
        If punInd = 0 Then
            Return c_copvis00
        ElseIf punInd = 1 Then
            Return c_copvis01
        ElseIf punInd = 2 Then
            Return c_copvis02
        ElseIf punInd = 3 Then
            Return c_copvis03
        Else
            Return c_copvis04
        End If
    End Function
    Public Function cdescri_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_descri00
        ElseIf punInd = 1 Then
            Return c_descri01
        ElseIf punInd = 2 Then
            Return c_descri02
        ElseIf punInd = 3 Then
            Return c_descri03
        Else
            Return c_descri04
        End If
    End Function

    ''' <summary>
    ''' The label shows the colour and the text box holds its integer code; only the text box is
    ''' read back by salvaRighePannello.
    ''' </summary>
    Public Sub colvisClick(ByVal tb As TextBox, ByVal lb As Label)
        ' Ignored while the grid is being refilled.
        If disattClickLoc = 1 Then Exit Sub
        Dim dlg As New ColorDialog
        ' The dialog's eight custom-colour slots are filled from
        ' VarieBanDrawing.ColInteroDaDolmen_ with indices 0 to 7.
        dlg.CustomColors = New Integer() _
        {VarieBanDrawing.ColInteroDaDolmen_(0), VarieBanDrawing.ColInteroDaDolmen_(1), VarieBanDrawing.ColInteroDaDolmen_(2), VarieBanDrawing.ColInteroDaDolmen_(3), _
        VarieBanDrawing.ColInteroDaDolmen_(4), VarieBanDrawing.ColInteroDaDolmen_(5), VarieBanDrawing.ColInteroDaDolmen_(6), VarieBanDrawing.ColInteroDaDolmen_(7)}
        dlg.AllowFullOpen = False
        dlg.ShowHelp = False
        ' The dialog opens on the swatch's current colour, so cancelling leaves both controls
        ' unchanged.
        dlg.Color = lb.BackColor
        If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            lb.BackColor = dlg.Color
            ' The code written here is what the next save stores into cotslq or copslq.
            tb.Text = CStr(VarieBanDrawing.ColInteroDaWin_(dlg.Color))
        End If
    End Sub

    ''' <summary>
    ''' Closes without copying the visible rows, but anything already copied into dqf by scrolling
    ''' or height validation stays there.
    ''' </summary>
    Private Sub annulla_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles annulla_c.Click
        Close()
    End Sub

    ''' <summary>
    ''' Copies the visible rows into dqf. Each row is stored in the style named by its index label.
    ''' </summary>
    Private Sub salvaRighePannello()
        Dim j As Integer
        ' With fewer than five styles only the visible rows are read; with nroslq = 3 j runs 0 to
        ' 2 and the hidden rows are skipped.
        For j = 0 To Math.Min(dqf.nroslq, TQ1_RIGPANNELLO) - 1
            Dim riga As Integer = CInt(Val(cindice_(j).Text)) - 1
            ' The pct box shows a 1-based number and dqf keeps it 0-based: a box showing 3 is
            ' stored as 2, the reverse of riempiPannelloTipQuo.
            dqf.pctslq(riga) = Val(cpct_(j).Text) - 1
            dqf.altslq(riga) = Val(caltezza_(j).Text)
            dqf.cotslq(riga) = Val(ccotint_(j).Text)
            dqf.copslq(riga) = Val(ccopint_(j).Text)
            dqf.dipslq(riga) = Val(cdiapal_(j).Text)
            dqf.ditslq(riga) = Val(cdistes_(j).Text)
            dqf.decslq(riga) = Val(cdeci_(j).Text)
            ' The font box is not read back; it is only a display derived from pctslq when the
            ' rows are filled.
            dqf.desslq(riga) = cdescri_(j).Text
        Next j
    End Sub

    Private Sub ok_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ok_c.Click
        Dim ok As Integer
        ' The visible rows are copied first so that a save includes edits made since the last
        ' scroll.
        salvaRighePannello()

        ' The result flag returned in ok is not checked, and the form closes either way.
        If salva_c.Checked Then fg1_salvaStiliQuota(ok)
        Close()

    End Sub

    Private Sub reimposta_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles reimposta_c.Click
        Dim ris As Integer

        ris = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & Chr(13) & _
                "Si desidera procedere ?", MsgBoxStyle.YesNo, "Attenzione!")

        ' Any answer other than Yes leaves dqf and the grid untouched.
        If ris <> MsgBoxResult.Yes Then Exit Sub
        Dim ok As Integer
        riempiStiliQuota(ok)
        ' riempiStiliQuota reports failure with ok = 0, in which case the grid is not redrawn.
        If ok = 0 Then Exit Sub

        ' Redraws from the current scroll position, taken from row 0's label.
        riempiPannelloTipQuo()


    End Sub

    ''' <summary>
    ''' punQuo is the 0-based index of the first style shown; -1 means keep the current start.
    ''' </summary>
    Sub riempiPannelloTipQuo(Optional ByVal punQuo As Integer = -1)
        disattClickLoc = 1

        If punQuo = -1 Then punQuo = Val(cindice_(0).Text) - 1
        ' Clamped so the last page is full: with nroslq = 12 a request for 10 becomes 7, showing
        ' styles 8 to 12; with nroslq = 3 it becomes -2 and the next line raises it to 0.
        If punQuo > dqf.nroslq - TQ1_RIGPANNELLO Then punQuo = dqf.nroslq - TQ1_RIGPANNELLO
        If punQuo < 0 Then punQuo = 0

        Dim indJ As Integer

        For indJ = 0 To TQ1_RIGPANNELLO - 1
            Dim indice As Integer
            indice = punQuo + indJ
            ' punQuo is 0 whenever fewer than five styles exist, so testing indJ here gives the
            ' same rows as testing indice.
            If indJ <= dqf.nroslq - 1 Then
                cindice_(indJ).Text = CStr(indice + 1)
                ' Shown 1-based; the font box below looks its name up in nomcat with the stored
                ' 0-based value.
                cpct_(indJ).Text = dqf.pctslq(indice) + 1
                cfont_(indJ).Text = dqf.nomcat(dqf.pctslq(indice))
                caltezza_(indJ).Text = dqf.altslq(indice).ToString
                ccotint_(indJ).Text = dqf.cotslq(indice).ToString
                ' The swatch colour is rebuilt from the stored integer code through
                ' VarieBanDrawing.ColWinDaIntero_.
                ccotvis_(indJ).BackColor = VarieBanDrawing.ColWinDaIntero_(dqf.cotslq(indice))
                ccopint_(indJ).Text = dqf.copslq(indice).ToString
                ccopvis_(indJ).BackColor = VarieBanDrawing.ColWinDaIntero_(dqf.copslq(indice))
                cdiapal_(indJ).Text = dqf.dipslq(indice).ToString
                cdistes_(indJ).Text = dqf.ditslq(indice).ToString
                cdeci_(indJ).Text = dqf.decslq(indice).ToString
                cdescri_(indJ).Text = dqf.desslq(indice)

                cindice_(indJ).Visible = True
                cpct_(indJ).Visible = True
                cfont_(indJ).Visible = True
                caltezza_(indJ).Visible = True
                ccotint_(indJ).Visible = True
                ccotvis_(indJ).Visible = True
                ccopint_(indJ).Visible = True
                ccopvis_(indJ).Visible = True
                cdiapal_(indJ).Visible = True
                cdistes_(indJ).Visible = True
                cdeci_(indJ).Visible = True
                cdescri_(indJ).Visible = True
            Else
                ' Rows past the last style are hidden rather than cleared, and salvaRighePannello
                ' never reads them.
                cindice_(indJ).Visible = False
                cpct_(indJ).Visible = False
                cfont_(indJ).Visible = False
                caltezza_(indJ).Visible = False
                ccotint_(indJ).Visible = False
                ccotvis_(indJ).Visible = False
                ccopint_(indJ).Visible = False
                ccopvis_(indJ).Visible = False
                cdiapal_(indJ).Visible = False
                cdistes_(indJ).Visible = False
                cdeci_(indJ).Visible = False
                cdescri_(indJ).Visible = False
            End If
        Next

        ' The scroll bar appears only when there are more styles than rows; its Maximum is nroslq
        ' minus 5, so its Value is the first shown 0-based style index, as with 7 for 12 styles.
        If dqf.nroslq > TQ1_RIGPANNELLO Then
            VScrollBar1.Minimum = 0
            VScrollBar1.Maximum = dqf.nroslq - TQ1_RIGPANNELLO
            VScrollBar1.Value = punQuo
            VScrollBar1.Visible = True
        Else
            VScrollBar1.Visible = False
        End If

        ' Released only after all controls and the scroll bar are set.
        disattClickLoc = 0
    End Sub

    Private Sub gestTipQuo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The grid always opens on the first style.
        riempiPannelloTipQuo(0)
    End Sub

    Private Sub gestFont_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub c_cotvis00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cotvis00.Click
        colvisClick(ccotint_(0), ccotvis_(0))
    End Sub
    Private Sub c_cotvis01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cotvis01.Click
        colvisClick(ccotint_(1), ccotvis_(1))
    End Sub
    Private Sub c_cotvis02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cotvis02.Click
        colvisClick(ccotint_(2), ccotvis_(2))
    End Sub
    Private Sub c_cotvis03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cotvis03.Click
        colvisClick(ccotint_(3), ccotvis_(3))
    End Sub
    Private Sub c_cotvis04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cotvis04.Click
        colvisClick(ccotint_(4), ccotvis_(4))
    End Sub
    Private Sub c_copvis00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_copvis00.Click
        colvisClick(ccopint_(0), ccopvis_(0))
    End Sub
    Private Sub c_copvis01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_copvis01.Click
        colvisClick(ccopint_(1), ccopvis_(1))
    End Sub
    Private Sub c_copvis02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_copvis02.Click
        colvisClick(ccopint_(2), ccopvis_(2))
    End Sub
    Private Sub c_copvis03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_copvis03.Click
        colvisClick(ccopint_(3), ccopvis_(3))
    End Sub
    Private Sub c_copvis04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_copvis04.Click
        colvisClick(ccopint_(4), ccopvis_(4))
    End Sub

    Private Sub VScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Ignored while riempiPannelloTipQuo is setting the scroll bar itself.
        If disattClickLoc = 1 Then Exit Sub
        ' The rows are saved before being reused for other styles; without this, edits outside the
        ' height boxes would be lost on scrolling.
        salvaRighePannello()
        ' e.NewValue is the new first 0-based style index, which riempiPannelloTipQuo clamps
        ' again.
        riempiPannelloTipQuo(e.NewValue)
    End Sub


    ''' <summary>
    ''' Each height box records its text on focus, sends Enter and Escape to TbKeyDown and validates
    ''' on focus loss; the four blocks below repeat this for rows 1 to 4.
    ''' </summary>
    Private Sub c_altezza00_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza00.GotFocus
        Dim Tb As TextBox = sender
        TbPreced = Tb.Text
    End Sub

    Private Sub c_altezza00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_altezza00.KeyDown
        Dim Tb As TextBox = sender
        TbKeyDown(Tb, e)
    End Sub
    ''' <summary>
    ''' Leaving the box commits the value just like Enter, so a click elsewhere also stores or
    ''' rejects it.
    ''' </summary>
    Private Sub c_altezza00_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza00.LostFocus
        Dim Tb As TextBox = sender
        TbValuta(Tb)
    End Sub

    Private Sub c_altezza01_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza01.GotFocus
        Dim Tb As TextBox = sender
        TbPreced = Tb.Text
    End Sub

    Private Sub c_altezza01_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_altezza01.KeyDown
        Dim Tb As TextBox = sender
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_altezza01_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza01.LostFocus
        Dim Tb As TextBox = sender
        TbValuta(Tb)
    End Sub

    Private Sub c_altezza02_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza02.GotFocus
        Dim Tb As TextBox = sender
        TbPreced = Tb.Text
    End Sub

    Private Sub c_altezza02_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_altezza02.KeyDown
        Dim Tb As TextBox = sender
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_altezza02_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza02.LostFocus
        Dim Tb As TextBox = sender
        TbValuta(Tb)
    End Sub
    ''' <summary>
    ''' Same focus snapshot as the other rows; TbPreced is overwritten by whichever height box takes
    ''' focus.
    ''' </summary>
    Private Sub c_altezza03_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza03.GotFocus
        Dim Tb As TextBox = sender
        TbPreced = Tb.Text
    End Sub

    Private Sub c_altezza03_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_altezza03.KeyDown
        Dim Tb As TextBox = sender
        TbKeyDown(Tb, e)
    End Sub
    Private Sub c_altezza03_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza03.LostFocus
        Dim Tb As TextBox = sender
        TbValuta(Tb)
    End Sub

    Private Sub c_altezza04_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza04.GotFocus
        Dim Tb As TextBox = sender
        TbPreced = Tb.Text
    End Sub

    Private Sub c_altezza04_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_altezza04.KeyDown
        Dim Tb As TextBox = sender
        TbKeyDown(Tb, e)
    End Sub
    ''' <summary>
    ''' Row 4's box is also what any out-of-range index in caltezza_ resolves to.
    ''' </summary>
    Private Sub c_altezza04_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_altezza04.LostFocus
        Dim Tb As TextBox = sender
        TbValuta(Tb)
    End Sub


    Private Sub c_altezza00_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_altezza00.TextChanged

    End Sub

    Private Sub c_font00_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_font00.TextChanged

    End Sub
End Class
