''' <summary>
''' A dialog that shows a description and an editable text value and closes with OK or Cancel stored
''' in DialogResult, so the caller can tell which button was pressed and then read Testo. Button
''' captions and the title switch to English when the language code is "en".
''' </summary>
Public Class FormTesto

    Public Sub New()
        InitializeComponent()
        CtrAggiornaLingua(False)
    End Sub

    Friend Property Descrizione() As String
        Get
            Return c_desc.Text
        End Get
        Set(ByVal value As String)
            c_desc.Text = value
        End Set
    End Property

    Friend Property Testo() As String
        Get
            Return c_txt.Text
        End Get
        Set(ByVal value As String)
            c_txt.Text = value
        End Set
    End Property

#Region "Lingua"
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" or "En" also select English; the Italian captions
        ' are set only when forza is True.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        c_bt_ann.Text = "    Annulla"
        c_bt_ok.Text = "    OK"
        Me.Text = "Inserisci valore"
    End Sub
#End Region
    Private Sub CtrAggiornaLinguaEn()
        c_bt_ann.Text = "    Cancel"
        c_bt_ok.Text = "    OK"
        Me.Text = "Insert a value"
    End Sub
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' DialogResult is set before Close so the result is already in place when the form closes.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ann_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ann.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
