Imports System.Reflection
Imports Xunit

Public Class DlgNormaN08Tests

    Private Shared Function Ctr(Of T As Control)(dlg As Form, nome As String) As T
        ' Searches child controls at any depth. With no control of that name, the empty result
        ' makes index 0 throw.
        Return DirectCast(dlg.Controls.Find(nome, True)(0), T)
    End Function

    ''' <summary>Types a value in a box and leaves it, as the user does.</summary>
    Private Shared Sub Scrivi(dlg As Form, nome As String, testo As String)
        Dim tb = Ctr(Of TextBox)(dlg, nome)
        tb.Text = testo
        ' OnLostFocus is protected, so it is called by reflection to run whatever the dialog does
        ' when the box loses focus.
        GetType(Control).GetMethod("OnLostFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tb, {EventArgs.Empty})
    End Sub

    Private Shared Function Modifica() As DlgNormaN08
        ' A new DbTrave in the global g_db makes each test start from the same stored values: 7,
        ' 0, 0.0003 and 18600, as the cancel test checks.
        g_db = New DbTrave
        Dim dlg As New DlgNormaN08
        ' Show creates the controls and raises Load before they are edited.
        dlg.Show()
        Ctr(Of ComboBox)(dlg, "c_clstra_classe").SelectedIndex = 9
        Ctr(Of CheckBox)(dlg, "c_parzializzazione").Checked = True
        ' Typed as 0.05 and expected as 0.0005 after OK, so the box is read as a percentage: 0.05
        ' / 100.
        Scrivi(dlg, "c_epsCS", "0.05")
        Scrivi(dlg, "c_cav_fptk", "19000")
        Return dlg
    End Function

    <Fact>
    Public Sub ConfermaScriveIValoriInGdb()
        Dim dlg = Modifica()
        Ctr(Of Button)(dlg, "c_bt_ok").PerformClick()
        Assert.Equal(DialogResult.OK, dlg.DialogResult)
        Assert.Equal(9, g_db.nr2_N08_ClT_Classe(0))
        Assert.Equal(1, g_db.nr2_N08_parzializzazione(0))
        Assert.Equal(0.0005, g_db.pe2_epsCS(0), 10)
        Assert.Equal(19000.0, g_db.nr2_N08_Cav_fptk(0))
        dlg.Dispose()
    End Sub

    <Fact>
    Public Sub AnnullaLasciaIValori()
        Dim dlg = Modifica()
        Ctr(Of Button)(dlg, "c_bt_canc").PerformClick()
        Assert.Equal(DialogResult.Cancel, dlg.DialogResult)
        Assert.Equal(7, g_db.nr2_N08_ClT_Classe(0))
        Assert.Equal(0, g_db.nr2_N08_parzializzazione(0))
        Assert.Equal(0.0003, g_db.pe2_epsCS(0), 10)
        Assert.Equal(18600.0, g_db.nr2_N08_Cav_fptk(0))
        dlg.Dispose()
    End Sub

    <Fact>
    Public Sub ValoreFuoriLimitiRifiutato()
        ' cot(theta) max outside 1 .. 2.5, or a factor gamma of 0: the stored value stays and shows again.
        g_db = New DbTrave
        Using dlg As New DlgNormaN08
            dlg.Show()
            Scrivi(dlg, "tb_tg2_tetamax", "3")
            Scrivi(dlg, "c_cav_gs", "0")
            Assert.Equal(2.5, g_db.tg2_tetamax(1))
            Assert.Equal(1.15, g_db.nr2_N08_Cav_Gammas(1))
            Assert.Equal(2.5, Val(Ctr(Of TextBox)(dlg, "tb_tg2_tetamax").Text))
            ' and the derived values follow an accepted entry: fyd = fyk / gamma s
            Scrivi(dlg, "c_cav_gs", "1.25")
            ' 16700 / 1.25 = 13360 is expected in the fyd box, to one decimal.
            Assert.Equal(16700.0 / 1.25, Val(Ctr(Of TextBox)(dlg, "c_cav_fyd").Text), 1)
        End Using
    End Sub

End Class
