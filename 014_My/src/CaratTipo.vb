''' <summary>
''' Shows up to four rows of text boxes, one row per category held in the dqf arrays, and fills them
''' when the form loads. Each accessor function maps a row index 0 to 3 to that row's control, so
''' costrPannelloCat can fill a whole row in one loop. Rows beyond dqf.nrocat are hidden. If there
''' are more categories than rows, a message is shown and nothing is filled.
''' </summary>
Public Class CaratTipo


    Private Const TITOLOMSG As String = "Caratteri-tipo"

    Private disattClickLoc As Integer = 0

    ''' <summary>
    ''' Number of rows of controls on the form. It must match the four branches in each accessor
    ''' function, because any index above 2 falls through to the row-3 control.
    ''' </summary>
    Private Const CTnumerorighe As Integer = 4

    ''' <summary>
    ''' The fields are filled once, on load. Later changes to dqf are not shown unless
    ''' costrPannelloCat is called again.
    ''' </summary>
    Private Sub CaratTipo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        costrPannelloCat()

    End Sub

    ''' <summary>
    ''' Indices 0, 1 and 2 each map to their own control. Any other value, including negative ones
    ''' or values above 3, returns the row-3 control. The other accessor functions follow the same
    ''' rule.
    ''' </summary>
    Public Function cindice_(ByVal punInd As Integer) As Label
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

    Public Function cfont_(ByVal punInd As Integer) As TextBox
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

    Public Function cdxo_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_dxo00
        ElseIf punInd = 1 Then
            Return c_dxo01
        ElseIf punInd = 2 Then
            Return c_dxo02
        Else
            Return c_dxo03
        End If
    End Function

    Public Function cdyo_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_dyo00
        ElseIf punInd = 1 Then
            Return c_dyo01
        ElseIf punInd = 2 Then
            Return c_dyo02
        Else
            Return c_dyo03
        End If
    End Function
    Public Function cdxc_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_dxc00
        ElseIf punInd = 1 Then
            Return c_dxc01
        ElseIf punInd = 2 Then
            Return c_dxc02
        Else
            Return c_dxc03
        End If
    End Function
    Public Function cric_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_ric00
        ElseIf punInd = 1 Then
            Return c_ric01
        ElseIf punInd = 2 Then
            Return c_ric02
        Else
            Return c_ric03
        End If
    End Function
    Public Function crac_(ByVal punInd As Integer) As TextBox
        If punInd = 0 Then
            Return c_rac00
        ElseIf punInd = 1 Then
            Return c_rac01
        ElseIf punInd = 2 Then
            Return c_rac02
        Else
            Return c_rac03
        End If
    End Function
    Public Sub costrPannelloCat()

        ' With nrocat = 5 the check fails against 4 rows, so the message is shown and every
        ' control keeps its current text and visibility.
        If dqf.nrocat > CTnumerorighe Then
            MsgBox("Numero di righe insufficienti!", MsgBoxStyle.Exclamation, TITOLOMSG)
            Exit Sub
        End If

        Dim indFor As Integer

        For indFor = 0 To CTnumerorighe - 1
            ' With nrocat = 2, rows 0 and 1 are filled and shown, and rows 2 and 3 are hidden.
            ' Hidden rows keep whatever text they already had.
            If indFor <= dqf.nrocat - 1 Then
                ' Row indInd reads element indFor of each dqf array, so each array needs at least
                ' nrocat elements.
                cfont_(indFor).Text = dqf.nomcat(indFor)
                cdxo_(indFor).Text = dqf.DxOcat(indFor)
                cdyo_(indFor).Text = dqf.DyOcat(indFor)
                cdxc_(indFor).Text = dqf.DxCcat(indFor)
                cric_(indFor).Text = dqf.RiCcat(indFor)
                crac_(indFor).Text = dqf.RaCcat(indFor)
                cindice_(indFor).Visible = True
                cfont_(indFor).Visible = True
                cdxo_(indFor).Visible = True
                cdyo_(indFor).Visible = True
                cdxc_(indFor).Visible = True
                cric_(indFor).Visible = True
                crac_(indFor).Visible = True
            Else
                cindice_(indFor).Visible = False
                cfont_(indFor).Visible = False
                cdxo_(indFor).Visible = False
                cdyo_(indFor).Visible = False
                cdxc_(indFor).Visible = False
                cric_(indFor).Visible = False
                crac_(indFor).Visible = False
            End If
        Next indFor
    End Sub

    Private Sub c_dx01_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dxo01.TextChanged

    End Sub

    Private Sub c_dy00_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dyo00.TextChanged

    End Sub
End Class
