''' <summary>
''' Lets the user edit or add one set of six load values (Nr, Ty, Tz, MomT, MomY, MomZ) plus a
''' description in NA1_32_sol(1), at the index held in NA1_34_solMod_punses. The caller sets that
''' index before opening the form. On load, an index at or past Numero is treated as a new entry and
''' gets zeros. An existing entry has its stored values copied into the text boxes. On confirm, the
''' six texts are checked as numbers, written back, Numero grows for a new entry, and
''' NA1_34_solMod_ritorno becomes 1; cancelling leaves it at 0.
''' </summary>
Public Class NA1_00_sol_modifica

    Private Sub NA1_00_sol_modifica_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' VARIABILE RITORNO A "NO" 
        NA1_34_solMod_ritorno = 0

        ' N° sestetto
        punses_c.Text = "N° sestetto selezionato: " & NA1_34_solMod_punses + 1

        ' ------------ MODIFICO LE SOLLECITAZIONI DEL SESTETTO

        'carico il sestetto selezionato nelle textbox

        If NA1_34_solMod_punses >= NA1_32_sol(1).Numero Then

            ' Numero equal to the upper bound of Nr means the arrays have no free slot for another
            ' entry.
            If NA1_32_sol(1).Numero = UBound(NA1_32_sol(1).Nr) Then
                MsgBox("Numero massimo di sestetti raggiunto", vbExclamation, "AGGIUNGI SESTETTI")
                Me.Close()
            End If

            TB_nr_c.Text = "0"
            TB_ty_c.Text = "0"
            TB_tz_c.Text = "0"
            TB_Mt_c.Text = "0"
            TB_My_c.Text = "0"
            TB_Mz_c.Text = "0"

            ' The label counts from 1, so index 0 gets "Sollecitazione 1".
            TB_descr_c.Text = "Sollecitazione " & NA1_34_solMod_punses + 1

        Else

            TB_nr_c.Text = NA1_32_sol(1).Nr(NA1_34_solMod_punses)
            TB_ty_c.Text = NA1_32_sol(1).Ty(NA1_34_solMod_punses)
            TB_tz_c.Text = NA1_32_sol(1).Tz(NA1_34_solMod_punses)
            TB_Mt_c.Text = NA1_32_sol(1).MomT(NA1_34_solMod_punses)
            TB_My_c.Text = NA1_32_sol(1).MomY(NA1_34_solMod_punses)
            TB_Mz_c.Text = NA1_32_sol(1).MomZ(NA1_34_solMod_punses)

            TB_descr_c.Text = NA1_32_sol(1).descr(NA1_34_solMod_punses)

        End If


    End Sub

    Private Sub annulla_c_Click(sender As System.Object, e As System.EventArgs) Handles annulla_c.Click
        ' CHIUDO LA MASCHERA
        Me.Close()
    End Sub

    Private Sub OK_c_Click(sender As System.Object, e As System.EventArgs) Handles OK_c.Click
        ' FACCIO UNA PRIMA VERIFICA SU COSA ANDARE A MODIFICARE

        ' faccio un primo test 
        On Error GoTo err_iscr
        ' Only used to test each conversion; any text that CDbl rejects jumps to err_iscr before
        ' anything is stored.
        Dim a As Double

        a = CDbl(TB_nr_c.Text)
        a = CDbl(TB_ty_c.Text)
        a = CDbl(TB_tz_c.Text)
        a = CDbl(TB_Mt_c.Text)
        a = CDbl(TB_My_c.Text)
        a = CDbl(TB_Mz_c.Text)

        ' Turns off the handler so that errors in the writes below are not reported as bad input.
        On Error GoTo 0

        ' aumento il contatore dei sestetti se sono ad ultimo record
        If NA1_34_solMod_punses >= NA1_32_sol(1).Numero Then NA1_32_sol(1).Numero = NA1_32_sol(1).Numero + 1

        ' scrivo
        NA1_32_sol(1).Nr(NA1_34_solMod_punses) = CDbl(TB_nr_c.Text)
        ' Example: Numero 3 and index 3 count as a new entry, so Numero becomes 4 before the
        ' values are stored at index 3.
        NA1_32_sol(1).Ty(NA1_34_solMod_punses) = CDbl(TB_ty_c.Text)
        NA1_32_sol(1).Tz(NA1_34_solMod_punses) = CDbl(TB_tz_c.Text)
        NA1_32_sol(1).MomT(NA1_34_solMod_punses) = CDbl(TB_Mt_c.Text)
        NA1_32_sol(1).MomY(NA1_34_solMod_punses) = CDbl(TB_My_c.Text)
        NA1_32_sol(1).MomZ(NA1_34_solMod_punses) = CDbl(TB_Mz_c.Text)

        NA1_32_sol(1).descr(NA1_34_solMod_punses) = Trim(TB_descr_c.Text)

        NA1_34_solMod_ritorno = 1

        Me.Close()

        Exit Sub

' The form stays open and the data stays unchanged, so the user can correct the values.
err_iscr:

        MsgBox("Valori non compatibili.", vbExclamation, "MODIFICA SOLLECITAZIONE")


    End Sub
End Class
