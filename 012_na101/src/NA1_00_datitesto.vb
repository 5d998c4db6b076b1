''' <summary>
''' Table of values as text, one row a line and the columns split by tabs or spaces, for pasting
''' or editing the forces and the 3D geometry. The caller fills testo_c and aiuto_c, opens the
''' window, and when premutoOK is 1 reads the rows back with stringariga_.
''' </summary>
Public Class NA1_00_datitesto

    ''' <summary>1 when the window was closed with OK.</summary>
    Public premutoOK As Integer = 0
    ' next line of testo_c given by stringariga_
    Private rigaLetta As Integer = 0

    ''' <summary>The next row that holds something; "" when the rows are over.</summary>
    Public Function stringariga_() As String
        Dim righe() As String = testo_c.Lines
        Do While rigaLetta < righe.Length
            rigaLetta += 1
            If Trim(righe(rigaLetta - 1).Replace(vbTab, " ")) <> "" Then Return righe(rigaLetta - 1)
        Loop
        Return ""
    End Function

    Private Sub NA1_00_datitesto_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then premutoOK = 0
    End Sub

    Private Sub Bt_ok_c_Click(sender As Object, e As System.EventArgs) Handles Bt_ok_c.Click
        premutoOK = 1
        rigaLetta = 0
        Me.Close()
    End Sub

    Private Sub Bt_annulla_c_Click(sender As Object, e As System.EventArgs) Handles Bt_annulla_c.Click
        premutoOK = 0
        Me.Close()
    End Sub

End Class
