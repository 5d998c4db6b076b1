''' <summary>
''' Scheme of the joint (beam, purlin, plate, gussets and bolts with the names of their
''' dimensions), shown beside the drawing while the data are entered.
''' </summary>
Public Class NA1_00_schemanodo

    Private Sub Bt_chiudi_c_Click(sender As Object, e As System.EventArgs) Handles Bt_chiudi_c.Click
        Me.Close()
    End Sub

End Class
