Imports p_genPar

''' <summary>
''' Window of the general parameters: FinPar1 edits the copy gp2_dt; OK accepts it
''' (gp2_accettato = 1) and writes it to the program's parameter file.
''' </summary>
Public Class NA1_00_param

    Private Sub Bt_ok_c_Click(sender As Object, e As System.EventArgs) Handles Bt_ok_c.Click
        Dim ritorno As Integer

        gp3_salvadati(gp2_dt, gp2_nomefilPar, ritorno)
        If ritorno = 0 Then
            MsgBox("Errore in scrittura del file " & gp2_nomefilPar, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            Exit Sub
        End If
        gp2_accettato = 1
        Me.Close()
    End Sub

    Private Sub Bt_annulla_c_Click(sender As Object, e As System.EventArgs) Handles Bt_annulla_c.Click
        gp2_accettato = 0
        Me.Close()
    End Sub

End Class
