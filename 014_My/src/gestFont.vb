' Lets the user edit up to four text styles held in the dqf arrays, with one row of controls per
' style. On load, costrPannelloFont copies each style into its row and hides the rows past
' dqf.nroslt. The numbered accessor functions turn a row index into that row's designer control,
' so filling, copying back and colour picking can all loop by index. Edits stay in the controls
' until OK copies them into dqf and, if asked, saves. Cancel just closes, and Reset refills dqf
' and redraws the panel.
Option Strict Off
Option Explicit On

Partial Public Class gestFont
    Inherits System.Windows.Forms.Form
    Const TITOLOMSG As String = "Gestione font"
    ''' <summary>
    ''' When set to 1, colvisClick returns at once and the colour swatches ignore clicks; the shown
    ''' code leaves it at 0.
    ''' </summary>
    Dim disattClickLoc As Integer = 0

    ''' <summary>
    ''' Number of control rows on the form; it matches the four controls each accessor can return
    ''' and caps how many styles the panel can show.
    ''' </summary>
    Const GFnumerorighe As Integer = 4

    Private Sub gestFont_Load(sender As Object, e As EventArgs) Handles Me.Load
        costrPannelloFont()
    End Sub

    ' 1) A seconda di indexpunt resituisce la label di indice

    '         0 c_indice00
    '         1 c_indice01
    '         2 c_indice02
    '         3 c_indice03

    Public Function cindice_(ByVal punInd As Integer) As System.Windows.Forms.Label
        ' Only 0, 1 and 2 are tested; any other value, such as -1 or 5, falls to the last row, and
        ' the same holds for every accessor below.
        If punInd = 0 Then
            Return c_indice00
        ElseIf punInd = 1 Then
            Return c_indice01
        ElseIf punInd = 2 Then
            Return c_indice02
        Else
            Return c_indice03
        End If
    End Function

    ' 2) A seconda di indexpunt resituisce la casella di flag di grassetto

    '         0 c_grass00
    '         1 c_grass01
    '         2 c_grass02
    '         3 c_grass03

    Public Function cgrass_(ByVal punInd As Integer) As System.Windows.Forms.CheckBox
        If punInd = 0 Then
            Return c_grass00
        ElseIf punInd = 1 Then
            Return c_grass01
        ElseIf punInd = 2 Then
            Return c_grass02
        Else
            Return c_grass03
        End If
    End Function

    ' 3) A seconda di indexpunt resituisce a textbox con il nome del font

    '         0 c_font00
    '         1 c_font01
    '         2 c_font02
    '         3 c_font03

    Public Function cfont_(ByVal punInd As Integer) As System.Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_font00
        ElseIf punInd = 1 Then
            Return c_font01
        ElseIf punInd = 2 Then
            Return c_font02
        Else
            Return c_font03
        End If
    End Function

    ' 3) A seconda di indexpunt resituisce a textbox con la posizione nella lista

    '         0 c_pct00
    '         1 c_pct01
    '         2 c_pct02
    '         3 c_pct03

    Public Function cpct_(ByVal punInd As Integer) As TextBox
        ' The position is shown 1-based: a stored dqf.pctslt of 2 appears here as 3, and
        ' ok_c_Click subtracts 1 again.
        If punInd = 0 Then
            Return c_pct00
        ElseIf punInd = 1 Then
            Return c_pct01
        ElseIf punInd = 2 Then
            Return c_pct02
        Else
            Return c_pct03
        End If
    End Function

    ' 4) A seconda di indexpunt resituisce a textbox con l'altezza

    '         0 c_altezza00
    '         1 c_altezza01
    '         2 c_altezza02
    '         3 c_altezza03

    Public Function caltezza_(ByVal punInd As Integer) As System.Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_altezza00
        ElseIf punInd = 1 Then
            Return c_altezza01
        ElseIf punInd = 2 Then
            Return c_altezza02
        Else
            Return c_altezza03
        End If
    End Function

    ' 5) A seconda di indexpunt resituisce a textbox con il colore interno

    '         0 c_colint00
    '         1 c_colint01
    '         2 c_colint02
    '         3 c_colint03

    Public Function ccolint_(ByVal punInd As Integer) As System.Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_colint00
        ElseIf punInd = 1 Then
            Return c_colint01
        ElseIf punInd = 2 Then
            Return c_colint02
        Else
            Return c_colint03
        End If
    End Function

    ' 6) A seconda di indexpunt resituisce il label di colore visualizzato

    '         0 c_colvis00
    '         1 c_colvis01
    '         2 c_colvis02
    '         3 c_colvis03

    Public Function ccolvis_(ByVal punInd As Integer) As System.Windows.Forms.Label
        If punInd = 0 Then
            Return c_colvis00
        ElseIf punInd = 1 Then
            Return c_colvis01
        ElseIf punInd = 2 Then
            Return c_colvis02
        Else
            Return c_colvis03
        End If
    End Function

    ' 7) A seconda di indexpunt resituisce la textbox con la descrizione

    '         0 c_descri00
    '         1 c_descri01
    '         2 c_descri02
    '         3 c_descri03

    Public Function cdescri_(ByVal punInd As Integer) As System.Windows.Forms.TextBox
        If punInd = 0 Then
            Return c_descri00
        ElseIf punInd = 1 Then
            Return c_descri01
        ElseIf punInd = 2 Then
            Return c_descri02
        Else
            Return c_descri03
        End If
    End Function

    ''' <summary>
    ''' Opens a colour picker for one row and, on OK, writes the choice both to the swatch label and
    ''' as an integer into the colour textbox. ok_c_Click reads only the textbox, so the two are
    ''' updated together. Cancel changes nothing.
    ''' </summary>
    Public Sub colvisClick(ByVal punrig As Integer)
        If disattClickLoc = 1 Then
            Exit Sub
        End If
        Dim colordialog1 As New ColorDialog
        colordialog1.AllowFullOpen = False
        ' Fills the eight custom-colour slots from VarBan.VarieBanDrawing.ColInteroDaDolmen_ with
        ' indices 0 to 7, while full custom editing is turned off.
        colordialog1.CustomColors = {VarBan.VarieBanDrawing.ColInteroDaDolmen_(0), VarBan.VarieBanDrawing.ColInteroDaDolmen_(1), VarBan.VarieBanDrawing.ColInteroDaDolmen_(2), VarBan.VarieBanDrawing.ColInteroDaDolmen_(3), VarBan.VarieBanDrawing.ColInteroDaDolmen_(4), VarBan.VarieBanDrawing.ColInteroDaDolmen_(5), VarBan.VarieBanDrawing.ColInteroDaDolmen_(6), VarBan.VarieBanDrawing.ColInteroDaDolmen_(7)}
        colordialog1.ShowHelp = False
        ' Preselects the swatch's current colour, so pressing OK without a change keeps it.
        colordialog1.Color = ccolvis_(punrig).BackColor
        If (colordialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ccolvis_(punrig).BackColor = colordialog1.Color
            ccolint_(punrig).Text = VarBan.VarieBanDrawing.ColInteroDaWin_(colordialog1.Color)
        End If
    End Sub

    ''' <summary>
    ''' Each swatch handler passes its own row index, matching the 00 to 03 suffix of its control.
    ''' </summary>
    Private Sub c_colvis00_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_colvis00.Click
        colvisClick(0)
    End Sub
    Private Sub c_colvis01_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_colvis01.Click
        colvisClick(1)
    End Sub
    Private Sub c_colvis02_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_colvis02.Click
        colvisClick(2)
    End Sub
    Private Sub c_colvis03_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_colvis03.Click
        colvisClick(3)
    End Sub

    ''' <summary>
    ''' Closes without reading any control, so edits made in the form are dropped and dqf keeps its
    ''' values.
    ''' </summary>
    Private Sub annulla_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles annulla_c.Click
        Me.Close()
    End Sub

    Private Sub ok_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ok_c.Click
        ' Only the first dqf.nroslt rows are copied back. Hidden rows are never read. With more
        ' styles than rows the panel was never filled, so nothing is copied.
        If dqf.nroslt <= GFnumerorighe Then
            For i As Integer = 0 To dqf.nroslt - 1
                ' Val turns the text into a number, and the 1-based position typed by the user
                ' becomes a 0-based index; for example, "3" is stored as 2.
                dqf.pctslt(i) = Val(cpct_(i).Text) - 1
                dqf.altslt(i) = Val(caltezza_(i).Text)
                dqf.colslt(i) = Val(ccolint_(i).Text)
                dqf.grsslt(i) = cgrass_(i).Checked
                ' The font-name textbox is never read back: the name is only shown, looked up from
                ' dqf.nomcat in costrPannelloFont.
                dqf.desslt(i) = cdescri_(i).Text
            Next i
        End If
        ' Saving runs after the copy-back, so dqf is already updated when fg1_salvaStiliTesto is
        ' called; resSalva is not inspected before closing.
        If (salva_c.Checked) Then
            Dim resSalva As Integer
            fg1_salvaStiliTesto(resSalva)
        End If
        Me.Close()
    End Sub

    Private Sub reimposta_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles reimposta_c.Click
        Dim risg As Integer
        ' Any answer other than Yes leaves both dqf and the panel untouched.
        risg = MsgBox("Tutti i parametri verranno impostati al loro valore di default." & vbCr & "Si desidera procedere ?", MsgBoxStyle.YesNo, "Attenzione!")
        If risg <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Dim resRiemp As Integer
        riempiStiliTesto(resRiemp)
        ' A result of 0 from riempiStiliTesto stops here without redrawing, so the rows keep
        ' showing what they showed before.
        If resRiemp = 0 Then
            Exit Sub
        End If
        ' Redraws every row from dqf, which also discards edits typed in the form but not yet
        ' confirmed with OK.
        costrPannelloFont()
    End Sub

    Sub costrPannelloFont()
        ' With more than four styles, the rows stay as the designer built them, and ok_c_Click
        ' skips its copy because it uses the same test.
        If dqf.nroslt > GFnumerorighe Then
            MsgBox("Numero di righe insufficienti!", MsgBoxStyle.Exclamation, TITOLOMSG)
            Exit Sub
        End If
        For i As Integer = 0 To GFnumerorighe - 1
            ' Row i is filled only for an existing style. With dqf.nroslt = 2, rows 0 and 1 are
            ' filled and rows 2 and 3 are hidden; with 0, all four are hidden.
            If i <= (dqf.nroslt - 1) Then
                ' Assigning a number to Text relies on Option Strict Off for the conversion.
                cpct_(i).Text = dqf.pctslt(i) + 1
                ' The name comes through the style's position, so it is read from dqf.nomcat at
                ' index pctslt(i), not at index i.
                cfont_(i).Text = dqf.nomcat(dqf.pctslt(i))
                caltezza_(i).Text = dqf.altslt(i).ToString
                ccolint_(i).Text = dqf.colslt(i).ToString
                ' The swatch colour is derived from the same integer written to the colour
                ' textbox, so both start out in agreement.
                ccolvis_(i).BackColor = VarBan.VarieBanDrawing.ColWinDaIntero_(dqf.colslt(i))
                cgrass_(i).Checked = dqf.grsslt(i)
                cdescri_(i).Text = dqf.desslt(i)
                cindice_(i).Visible = True
                cpct_(i).Visible = True
                cfont_(i).Visible = True
                caltezza_(i).Visible = True
                ccolint_(i).Visible = True
                ccolvis_(i).Visible = True
                cgrass_(i).Visible = True
                cdescri_(i).Visible = True
            Else
                ' Rows past the style count are only made invisible, not cleared, so their
                ' previous contents stay in the controls.
                cindice_(i).Visible = False
                cpct_(i).Visible = False
                cfont_(i).Visible = False
                caltezza_(i).Visible = False
                ccolint_(i).Visible = False
                ccolvis_(i).Visible = False
                cgrass_(i).Visible = False
                cdescri_(i).Visible = False
            End If
        Next
    End Sub

End Class
