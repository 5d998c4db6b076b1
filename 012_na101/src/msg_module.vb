''' <summary>
''' Shows messages through one shared msg_cond form that is created on demand and recreated once
''' disposed. The shared fields pass state between the form and its callers: the window position,
''' which carries over from one message to the next, and the button index and checkbox state the
''' form writes on a click, which callers read after a modal call returns.
''' </summary>
Public Module msg_module
    Friend mg1 As msg_cond
    Friend mg2_formtop As Int32 = 100
    Friend mg2_formleft As Int32 = 500
    Friend mg2_scelta As Int32
    Friend mg2_cb0_checked As Boolean

#Region " Routine Pubbliche"
    Public Sub mg3_messaggio(ByVal testo As String, _
                             Optional ByVal titolo As String = "", _
                             Optional ByVal modale As Int32 = 1, _
                             Optional ByVal formPadre As System.Windows.Forms.Form = Nothing, _
                             Optional ByVal strTasto0 As String = "OK", _
                             Optional ByVal strTasto1 As String = "", _
                             Optional ByVal formtop As Int32 = -1, Optional ByVal formleft As Int32 = -1, _
                             Optional ByVal attivaCheckBox_cb0 As Int32 = -1, _
                             Optional ByVal testoCheckBox_cb0 As String = "CheckBox", _
                             Optional ByVal carsepar As String = vbCr)
        '(punto: MSG2)
        If mg1 Is Nothing OrElse mg1.IsDisposed Then
            mg1 = New msg_cond
        End If

        ' Returns without updating a dialog that is already open modally.
        If mg1.Modal Then Exit Sub 'messaggio già visualizzato in modo modale

        mg1.mi2_aggiornaForm(testo, titolo, strTasto0, strTasto1, formtop, formleft, _
                             attivaCheckBox_cb0, testoCheckBox_cb0, carsepar)
        If modale = 1 Then
            If mg1.Visible Then mg1.Hide()
            mg1.ShowDialog(formPadre)
        Else
            If mg1.Visible = False Then mg1.Show(formPadre)
        End If
    End Sub

#End Region

End Module
