Imports p_calsez.materialiCA08_funzioniedati
Imports p_calsez.materialiCA08_funzioniedati.module1

''' <summary>
''' Materiali del pilastro: classe del calcestruzzo, tipo di acciaio e condizioni ambientali di
''' mt1. Con OK i dati passano in mt1, sono salvati nel file materiali del lavoro (mat_nomefileL)
''' e mat_accettato vale 1; con Annulla mt1 resta com'era e mat_accettato vale 0.
''' </summary>
Public Class P00_materiali

    Private Sub P00_materiali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim tmp As New materiali08_dati

        mat_accettato = 0

        classeCls_c.Items.Clear()
        For i = 0 To m81_NROCLA
            classeCls_c.Items.Add(m85_NomCla_(i))
        Next
        tipoAcc_c.Items.Clear()
        For i = 0 To 2
            tipoAcc_c.Items.Add(m85_NomAcc_(i))
        Next
        ambiente_c.Items.Clear()
        For i = 0 To 2
            tmp.m81_ambiente = i
            ambiente_c.Items.Add(tmp.m82_AmbienDes_())
        Next

        classeCls_c.SelectedIndex = Math.Min(Math.Max(mt1.m81_puncla, 0), m81_NROCLA)
        tipoAcc_c.SelectedIndex = Math.Min(Math.Max(mt1.m81_TipAcc, 0), 2)
        ambiente_c.SelectedIndex = Math.Min(Math.Max(mt1.m81_ambiente, 0), 2)
    End Sub

    Private Sub Bt_mat_ok_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_mat_ok_c.Click
        Dim ritorno As Integer

        mt1.m81_puncla = classeCls_c.SelectedIndex
        mt1.m81_TipAcc = tipoAcc_c.SelectedIndex
        mt1.m81_ambiente = ambiente_c.SelectedIndex

        m84_SalvaFile(mt1, mat_nomefileL, varieGest_cond.vg4_salvaFilePrimaRiga_("materiali_pilastro", "non_presente", 0.0), ritorno)
        If ritorno = 0 Then Exit Sub

        mat_accettato = 1
        Me.Close()
    End Sub

    Private Sub Bt_mat_annulla_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_mat_annulla_c.Click
        mat_accettato = 0
        Me.Close()
    End Sub

End Class
