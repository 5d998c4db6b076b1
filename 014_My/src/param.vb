Imports p_genPar.GenPar

''' <summary>
''' Parametri generali del programma: FinPar1 modifica gp2_dt. Con OK gp2_accettato vale 1 e i
''' parametri sono salvati nel file gp2_nomefilPar; il chiamante li copia poi in pr1.
''' </summary>
Public Class param

    Private Sub Bt_ok_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_ok_c.Click
        Dim ritorno As Integer

        gp3_salvadati(gp2_dt, gp2_nomefilPar, ritorno)
        If ritorno = 0 Then
            MsgBox("File " & gp2_nomefilPar, MsgBoxStyle.Critical, "ERRORE DI SCRITTURA!")
            Exit Sub
        End If

        gp2_accettato = 1
        Me.Close()
    End Sub

    Private Sub Bt_annulla_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_annulla_c.Click
        gp2_accettato = 0
        Me.Close()
    End Sub

End Class
