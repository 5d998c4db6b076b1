' Keeps a list box of instability cards and lets the user add, duplicate, edit and delete them.
' Card data sit in shared arrays indexed by card and by two columns (0 and 1), with insh1_nrosch
' as the card count. Editing is done in the modal gestInsMod: the card index goes in
' infoperformModale0, and infoperformModale1 = 1 after the dialog closes means the list must be
' rebuilt.
Option Explicit On

Imports System.Math
Imports frm
Imports VarBan.VarieBanali

Partial Public Class gestInstab

    Public Sub modifca_scheda_inst()
        infoperformModale0 = schedeinst_c.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, so there is no card to edit.
        If infoperformModale0 < 0 Then Exit Sub
        gestInsMod.ShowDialog()
        If infoperformModale1 = 1 Then aggiorna_pannello_schede_instabilita(infoperformModale0)
    End Sub

    Public Sub dupilca_scheda_inst(ByVal punsch As Integer, _
                                   ByRef ritorno As Integer)
        Dim i As Integer
        ' A zero return means no card was added; otherwise the new card is the last slot,
        ' insh1_nrosch - 1.
        ritorno = incrIndice_(insh1_nrosch, 10, "schede di instabilita'", 1, 0)
        If ritorno = 0 Then Exit Sub

        ' Copies both columns of the source card into the newly added last card.
        For i = 0 To 1
            insh1_beta(insh1_nrosch - 1, i) = insh1_beta(punsch, i)
            insh1_come(insh1_nrosch - 1, i) = insh1_come(punsch, i)
            insh1_lunast(insh1_nrosch - 1, i) = insh1_lunast(punsch, i)
        Next

    End Sub

    Private Sub Instabilita_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        aggiorna_pannello_schede_instabilita(-1)
    End Sub

    Public Sub aggiorna_pannello_schede_instabilita(ByVal punsch As Integer)
        Dim i As Integer
        Dim k As Integer
        Dim linst1 As String
        ' Clamps the requested selection to the last card, e.g. 5 with 3 cards becomes 2; -1 from
        ' Load stays -1, leaving nothing selected.
        punsch = Min(punsch, insh1_nrosch - 1)
        schedeinst_c.Items.Clear()
        For k = 0 To insh1_nrosch - 1
            linst1 = formatta.formatta2_(k + 1, "(FD_04)(NP_1)", 1.0)
            For i = 0 To 1
                linst1 += formatta.formatta2_(insh1_beta(k, i), "(FD_09)(DV_03)", 1.0)
                ' Values 0 and 1 show a fixed label; any other value shows the stored length
                ' instead.
                If insh1_come(k, i) = 0 Then
                    linst1 += formatta.testoformattato_("da membr.", 18, 1, 1, "")
                ElseIf insh1_come(k, i) = 1 Then
                    linst1 += formatta.testoformattato_("lungh. asta", 18, 1, 1, "")
                Else
                    linst1 += formatta.formatta2_(insh1_lunast(k, i), "(FD_13)(DV_02)", 1.0) + "     "
                End If
            Next
            schedeinst_c.Items.Add(linst1)
        Next
        schedeinst_c.SelectedIndex = punsch
    End Sub

    Private Sub modifica_c_Click(sender As System.Object, e As System.EventArgs) Handles modifica_c.Click
        modifca_scheda_inst()
    End Sub

    Private Sub schedeinst_c_DoubleClick(sender As Object, e As System.EventArgs) Handles schedeinst_c.DoubleClick
        modifca_scheda_inst()
    End Sub

    Private Sub duplica_c_Click(sender As System.Object, e As System.EventArgs) Handles duplica_c.Click
        Dim pp As Integer
        Dim kk As Integer
        pp = schedeinst_c.SelectedIndex
        If pp < 0 Then Exit Sub
        dupilca_scheda_inst(pp, kk)
        If kk = 0 Then Exit Sub
        ' Rebuilds the list and selects the copy just appended.
        aggiorna_pannello_schede_instabilita(insh1_nrosch - 1)
    End Sub


    Private Sub nuova_c_Click(sender As System.Object, e As System.EventArgs) Handles nuova_c.Click
        Dim kk As Integer

        ' Appends a card with default values for both columns before opening the editor on it.
        kk = insh2_aggiungi_nuova_scheda_(1.0, 1, 300.0, 1.0, 1, 300.0)
        If kk = 0 Then Exit Sub
        infoperformModale0 = insh1_nrosch - 1
        gestInsMod.ShowDialog()
        If infoperformModale1 = 1 Then
            aggiorna_pannello_schede_instabilita(infoperformModale0)
        Else
            ' The editor was not confirmed, so the appended card is dropped by shrinking the
            ' count; the list was never rebuilt, so it needs no refresh.
            insh1_nrosch = insh1_nrosch - 1
        End If

    End Sub

    Private Sub elimina_c_Click(sender As System.Object, e As System.EventArgs) Handles elimina_c.Click
        Dim ipp As Integer
        Dim ritorno As Integer

        ipp = schedeinst_c.SelectedIndex
        If ipp < 0 Then Exit Sub
        ritorno = insh2_elimina_scheda_(ipp)
        If ritorno = 0 Then Exit Sub
        aggiorna_pannello_schede_instabilita(ipp)
    End Sub

End Class
