' Handles clicks and key presses on the cells of a table editing form, where each text box, check
' box or link label on screen is mapped back to a data column of tll and a row index shown in
' cindice_. The shared flag tb2_disattClickLoc is set to 1 while a handler works and reset to 0
' before leaving, so handlers ignore events raised during that time. tb2_funattOperativa selects a
' pending operation: 1 deletes a row, 2 adds a row, and 3 copies a clicked value down a column.
' Most changes end with tb3_riempiPannello so the panel shows the stored data again.
Imports System.Drawing

Partial Public Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    Sub lIndClick(ByVal lInd As Label)
        If tb2_disattClickLoc = 1 Or tb2_funattOperativa = 0 Then Exit Sub
        Dim i As Integer
        Dim nra As Integer

        lIndCercaCella(lInd, nra)
        ' The index label shows a 1-based row number, so subtracting 1 gives the 0-based row
        ' passed to tll.
        i = CInt(cindice_(nra).Text) - 1

        Dim ret As Integer
        If tb2_funattOperativa = 1 Then
            Call tll.eliminaRiga(i, ret)
            ' A ret of 0 means the row operation did not happen, so the panel is left as it is.
            If ret = 0 Then Exit Sub
            Call tb3_riempiPannello(i)
        ElseIf tb2_funattOperativa = 2 Then
            Call tll.aggiungiRiga(i, ret)
            If ret = 0 Then Exit Sub
            Call tb3_riempiPannello(i)
        End If

    End Sub

    Sub LkLClick(ByVal LkL As LinkLabel)

        If tb2_disattClickLoc = 1 Then Exit Sub

        Dim ret, tcol, pcol, p As Integer
        Dim tit As String

        LkLcercaCella(LkL, tcol, p)

        ' A tcol of 0 means the header belongs to the text box columns, and 1 means the check box
        ' columns; each group has its own map to data columns.
        If tcol = 0 Then
            pcol = tll.tb_punCoT(p)
        Else
            pcol = tll.cb_punCoT(p)
        End If

        tit = "Colonna             : " & (pcol + 1).ToString
        tit = tit & vbCr & "Titolo colonna      : " & tll.titCol(pcol).ToString
        tit = tit & vbCr & "unita' di misura    : " & tll.uniCol(pcol).ToString
        tit = tit & vbCr & "Descrizione colonna : " & tll.desCol(pcol).ToString
        tit = tit & vbCr & "Tipo dato           : "
        If tll.tipo(pcol) = 0 Then
            tit = tit & "intero"
            If tll.appLimt(pcol) = 1 Then
                tit = tit & vbCr & "Valore minimo       : " & tll.minimoI(pcol)
                tit = tit & vbCr & "Valore massimo      : " & tll.massimI(pcol)
            End If
        ElseIf tll.tipo(pcol) = 1 Then
            tit = tit & "colore windows"
        ElseIf tll.tipo(pcol) = 2 Then
            tit = tit & "colore dolmen"
        ElseIf tll.tipo(pcol) = 3 Then
            tit = tit & "check box"
        ElseIf tll.tipo(pcol) = 11 Then
            tit = tit & "double"
            If tll.appLimt(pcol) = 1 Then
                tit = tit & vbCr & "Valore minimo       : " & tll.minimoD(pcol)
                tit = tit & vbCr & "Valore massimo      : " & tll.massimD(pcol)
            End If
        ElseIf tll.tipo(pcol) = 21 Then
            tit = tit & "string"
        End If
        tit = tit & vbCr & "Operativita'        : "
        If tll.colLet(pcol) = 1 Then
            tit = tit & "solo lettura"
        ElseIf tll.colLet(pcol) >= 100 And tll.colLet(pcol) < 200 Then
            tit = tit & "libera se il valore della colonna " & (tll.colLet(pcol) - 99) & " =0"
        ElseIf tll.colLet(pcol) >= 200 And tll.colLet(pcol) < 300 Then
            tit = tit & "libera se il valore della colonna " & (tll.colLet(pcol) - 199) & " =1"
        Else
            tit = tit & "libera"
        End If
        Call mg3_messaggio(tit, "", 1, Nothing, "OK", "", -1, -1, -1, "CheckBox", vbCr)

    End Sub

    Sub TbClick(ByVal Tb As TextBox)

        If tb2_disattClickLoc = 1 Then Exit Sub
        tb2_disattClickLoc = 1

        Dim t As Double
        Dim s As String
        Dim ret, tcol, pcol, p, ncol, nind As Integer

        ' ncol is the panel row of the clicked box and pcol its panel column; p is the matching
        ' data column.
        TBcercaCella(Tb, ncol, pcol)

        p = tll.tb_punCoT(pcol)
        ret = Val(Tb.Text)
        t = Val(Tb.Text)
        s = Tb.Text
        nind = CInt(Val(cindice_(ncol).Text)) - 1
        ' The cell's position in the flat data arrays is the column start punvet_(p, 0) plus the
        ' row.
        tcol = tll.punvet_(p, 0) + nind

        If tb2_funattOperativa <> 0 Then
            ' In mode 3, the clicked cell's value is written to every row of its column, and then
            ' the mode is reset to 0. A read-only cell, or any other nonzero mode, ignores the
            ' click.
            If tb2_funattOperativa = 3 And Not Tb.ReadOnly Then
                tcol = tll.punvet_(p, 0)
                For i As Integer = 0 To tll.nrorig - 1
                    If tll.tipo(p) = 0 Then
                        tll.datTaI(tcol) = ret
                    ElseIf tll.tipo(p) = 11 Then
                        tll.datTaD(tcol) = t
                    ElseIf tll.tipo(p) = 21 Then
                        tll.datTaS(tcol) = s
                    End If
                    tcol = tcol + 1
                Next

                Call tb3_attivaFunzione(0)
                GoTo 100
            Else
                tb2_disattClickLoc = 0
                Exit Sub
            End If

        End If

        ' With no mode active, only Windows-color cells react to a click. They open a color dialog
        ' unless the cell is read-only, and a cancelled dialog (-1) leaves the value unchanged.
        If tll.tipo(p) = 1 Then
            If tll.cellaSoloLettura_(nind, p) <> 1 Then
                Dim nc As Integer
                nc = scegliColore_(ret)
                If nc >= 0 Then
                    tll.datTaI(tcol) = nc
                    GoTo 100
                End If
            End If
        End If

        tb2_disattClickLoc = 0

        Exit Sub

100:

        tb2_disattClickLoc = 0
        Call tb3_riempiPannello(-1)

    End Sub

    Sub TbKeyDown(ByVal Tb As TextBox, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call TbValuta(Tb)
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape redraws the panel without storing the typed text.
            Call tb3_riempiPannello(-1)
        End If
    End Sub

    Sub TbValuta(ByVal Tb As TextBox)

        Dim t As Double
        Dim s As String
        Dim ret, tcol, pcol, p, ncol, nind As Integer

        If tb2_disattClickLoc = 1 Then Exit Sub
        If Tb.ReadOnly Then Exit Sub

        tb2_disattClickLoc = 1

        TBcercaCella(Tb, ncol, pcol)

        p = tll.tb_punCoT(pcol)
        ret = Val(Tb.Text)
        t = Val(Tb.Text)
        s = Tb.Text
        nind = CInt(Val(cindice_(ncol).Text)) - 1
        tcol = tll.punvet_(p, 0) + nind

        ' For columns with limits, a value outside the range is not stored, but the panel is still
        ' redrawn. For example, with a range of 0 to 10, typing 12 jumps to label 100 and the old
        ' value is shown again. Types other than integer, double and string are not edited here.
        If tll.tipo(p) = 0 Then
            If tll.appLimt(p) = 1 Then
                If ret < tll.minimoI(p) Or ret > tll.massimI(p) Then GoTo 100
            End If
            tll.datTaI(tcol) = ret
        ElseIf tll.tipo(p) = 11 Then
            If tll.appLimt(p) = 1 Then
                If t < tll.minimoD(p) Or t > tll.massimD(p) Then GoTo 100
            End If
            tll.datTaD(tcol) = t
        ElseIf tll.tipo(p) = 21 Then
            tll.datTaS(tcol) = s
        Else
            tb2_disattClickLoc = 0
            Exit Sub
        End If

100:
        tb2_disattClickLoc = 0
        Call tb3_riempiPannello(-1)

    End Sub


    Sub CbClick(ByVal Cb As CheckBox)

        If tb2_disattClickLoc = 1 Or Not Cb.Enabled Then Exit Sub

        Dim n, p, pcol, tcol, nind, ncol As Integer

        CBcercaCella(Cb, ncol, pcol)

        tb2_disattClickLoc = 1
        ' The check state is stored as an integer in datTaI; this column's cell position comes
        ' from punvet_(p, nind).
        n = VarBan.VarieBanali.InteroDaBooleano_(Cb.Checked)
        p = tll.cb_punCoT(pcol)
        nind = CInt(Val(cindice_(ncol).Text)) - 1
        tcol = tll.punvet_(p, nind)
        tll.datTaI(tcol) = n
        tb2_disattClickLoc = 0
        Call tb3_riempiPannello(-1)

    End Sub

    ''' <summary>
    ''' Opens a color dialog preset to the cell's current color, with the eight custom colors filled
    ''' from ColInteroDaDolmen_. It returns the chosen color as an integer code, or -1 on cancel.
    ''' </summary>
    Function scegliColore_(ByVal colI As Integer) As Integer

        Dim BSD As New ColorDialog
        BSD.AllowFullOpen = False
        Dim CustCol_(7) As Integer

        CustCol_(0) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(0)
        CustCol_(1) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(1)
        CustCol_(2) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(2)
        CustCol_(3) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(3)
        CustCol_(4) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(4)
        CustCol_(5) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(5)
        CustCol_(6) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(6)
        CustCol_(7) = VarBan.VarieBanDrawing.ColInteroDaDolmen_(7)

        BSD.CustomColors = CustCol_
        BSD.ShowHelp = False
        BSD.Color = VarBan.VarieBanDrawing.ColWinDaIntero_(colI)
        If BSD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            scegliColore_ = VarBan.VarieBanDrawing.ColInteroDaWin_(BSD.Color)
            Exit Function
        End If
        scegliColore_ = -1
        Exit Function

    End Function

    ''' <summary>
    ''' Finds the header label by reference among the ten text column headers and then the two check
    ''' box headers. tcol tells which group matched and pcol its position, and both are -1 when
    ''' nothing matches.
    ''' </summary>
    Sub LkLcercaCella(ByVal LkL As LinkLabel, ByRef tcol As Integer, ByRef pcol As Integer)

        Dim i As Integer

        For i = 0 To 9
            If LkL Is ctit_(i) Then
                tcol = 0
                pcol = i
                Exit Sub
            End If
        Next

        For i = 0 To 1
            If LkL Is ctcb_(i) Then
                tcol = 1
                pcol = i
                Exit Sub
            End If
        Next

        tcol = -1
        pcol = -1

    End Sub

End Class
