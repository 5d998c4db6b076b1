' Dialog for editing eight positive numbers stored at index 0 of g_db arrays; its labels call them
' partial safety factors for barriers. On construction it copies the eight values into backup
' fields. It then sets up and fills the numeric controls while events are muted, unmutes them, and
' switches the labels to English when the language code is en. For each control, the changing
' handler rejects values at or below zero, and the changed handler writes the accepted value
' straight into g_db, so edits take effect live. Cancel, or any close without an OK result, copies
' the backup back into g_db.
Imports MideVan

Public Class DlgFsBarriere

    ''' <summary>
    ''' Mute flag, True from construction until the controls are filled. While it is set, every
    ''' handler exits at once, so the NumValore assignments in CtrAggiorna are neither validated nor
    ''' written back into g_db.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    '' valori (backup)
    Dim ba2_fs_grt As Double
    ''' <summary>
    ''' With ba2_fs_grt above, these fields hold the snapshot taken in BackupCrea. Each backup field
    ''' matches one control and one g_db array in the same order: grt/dp, gdb/rb, gvb/vo, gpb/ga,
    ''' gmo/tr, gei/r, gba/h, gbr/e.
    ''' </summary>
    Dim ba2_fs_gdb As Double
    Dim ba2_fs_gvb As Double
    Dim ba2_fs_gpb As Double
    Dim ba2_fs_gmo As Double
    Dim ba2_fs_gei As Double
    Dim ba2_fs_gba As Double
    Dim ba2_fs_gbr As Double

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackupCrea()
        ' BackupCrea runs first so the snapshot holds g_db as it was before any edit. CtrImposta
        ' fills the controls while m_DisattivaEvento is still True, so no handler writes those
        ' values back.
        CtrImposta()
        ' From here on, user edits are validated and copied into g_db.
        m_DisattivaEvento = False
        ' Passing False leaves the current label texts alone unless the language code is en.
        CtrAggiornaLingua(False)
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub CtrImposta()

        ' The display options (NumGrandezza Nessuna and Tronca rounding) are set on every control
        ' before CtrAggiorna assigns any value, so they apply from the first value shown.
        c_bar_fs_grt.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_grt.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca

        c_bar_fs_gdb.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gdb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca
        c_bar_fs_gvb.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gvb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca
        c_bar_fs_gpb.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gpb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca
        c_bar_fs_gmo.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gmo.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca
        c_bar_fs_gei.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gei.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca

        c_bar_fs_gba.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gba.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca
        c_bar_fs_gbr.NumGrandezza = UMisGrandezza.Nessuna
        c_bar_fs_gbr.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Tronca

        ' The controls are filled here, under the mute flag the constructor still has set.
        CtrAggiorna()

    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub CtrAggiorna()

        ' Only index 0 of each g_db array is read. BackupCrea, BackupRipristina and the changed
        ' handlers use the same eight arrays at the same index.
        c_bar_fs_grt.NumValore = g_db.ba2_fsb_dp(0)

        c_bar_fs_gdb.NumValore = g_db.ba2_fsb_rb(0)
        c_bar_fs_gvb.NumValore = g_db.ba2_fsb_vo(0)
        c_bar_fs_gpb.NumValore = g_db.ba2_fsb_ga(0)
        c_bar_fs_gmo.NumValore = g_db.ba2_fsb_tr(0)
        c_bar_fs_gei.NumValore = g_db.ba2_fsb_r(0)

        c_bar_fs_gba.NumValore = g_db.ba2_fsb_h(0)
        c_bar_fs_gbr.NumValore = g_db.ba2_fsb_e(0)

    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so en and EN both select English. Any other code gives
        ' Italian texts only when forza is True; otherwise the labels keep their current text.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza = True Then
                CtrAggiornaLinguaIt()
            End If
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        ' The cancel text starts with spaces in both the Italian and the English routine.
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"

        Label1.Text = "Coefficiente sicurezza per rilievo topografico"
        Label2.Text = "Coefficiente sicurezza per diametro dei blocchi"
        Label3.Text = "Coefficiente sicurezza per volume dei blocchi"
        Label4.Text = "Coefficiente sicurezza per peso di volume dei blocchi"
        Label5.Text = "Coefficiente sicurezza per modello di calcolo"
        Label6.Text = "Coefficiente sicurezza per energia di impatto"
        Label7.Text = "Coefficiente sicurezza per altezza barriera"
        Label8.Text = "Coefficiente sicurezza per resistenza barriera"

        Me.Text = "Coefficienti di sicurezza barriere"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"

        ' Same eight labels and window title as the Italian routine, set in the same order.
        Label1.Text = "Partial factor for topographic survey's quality"
        Label2.Text = "Partial factor for the diameter of blocks"
        Label3.Text = "Partial factor for the volume of blocks"
        Label4.Text = "Partial factor for the unit weight of blocks"
        Label5.Text = "Partial factor for the analysis reliability"
        Label6.Text = "Partial factor for the impact energy"
        Label7.Text = "Partial factor for barrier height"
        Label8.Text = "Partial factor for barrier capacity"

        Me.Text = "Design coefficients for Barriers"
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub BackupCrea()
        ' Called once, from New, before any handler can change g_db. The snapshot is never
        ' refreshed, so every later restore returns to the values at opening.
        ba2_fs_grt = g_db.ba2_fsb_dp(0)
        ba2_fs_gdb = g_db.ba2_fsb_rb(0)
        ba2_fs_gvb = g_db.ba2_fsb_vo(0)
        ba2_fs_gpb = g_db.ba2_fsb_ga(0)
        ba2_fs_gmo = g_db.ba2_fsb_tr(0)
        ba2_fs_gei = g_db.ba2_fsb_r(0)
        ba2_fs_gba = g_db.ba2_fsb_h(0)
        ba2_fs_gbr = g_db.ba2_fsb_e(0)
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub BackupRipristina()
        ' Writes the snapshot back field by field. Running it twice, as the Cancel path does
        ' through FormClosing, leaves the same values.
        g_db.ba2_fsb_dp(0) = ba2_fs_grt
        g_db.ba2_fsb_rb(0) = ba2_fs_gdb
        g_db.ba2_fsb_vo(0) = ba2_fs_gvb
        g_db.ba2_fsb_ga(0) = ba2_fs_gpb
        g_db.ba2_fsb_tr(0) = ba2_fs_gmo
        g_db.ba2_fsb_r(0) = ba2_fs_gei
        g_db.ba2_fsb_h(0) = ba2_fs_gba
        g_db.ba2_fsb_e(0) = ba2_fs_gbr
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_grt_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_grt.ISNumTextChanging
        ' While muted, the handler returns without setting ConsentiModifica, so the event args
        ' keep whatever value they already carried.
        If m_DisattivaEvento = True Then Exit Sub

        ' Only positive values pass: a new value of 0 or -1.5 gets ConsentiModifica False, while
        ' 0.01 or 1.3 is allowed.
        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_grt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_grt.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        ' Every accepted change is written into g_db at once, so there is no separate commit step.
        ' OK just keeps what is already there, and cancelling must undo it from the backup.
        g_db.ba2_fsb_dp(0) = c_bar_fs_grt.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gdb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gdb.ISNumTextChanging
        ' Same mute check and positivity rule as the grt pair. This control maps to ba2_fsb_rb.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gdb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gdb.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_rb(0) = c_bar_fs_gdb.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gvb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gvb.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_vo.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gvb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gvb.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_vo(0) = c_bar_fs_gvb.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gpb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gpb.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_ga.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gpb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gpb.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_ga(0) = c_bar_fs_gpb.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gmo_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gmo.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_tr.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gmo_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gmo.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_tr(0) = c_bar_fs_gmo.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gei_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gei.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_r.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gei_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gei.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_r(0) = c_bar_fs_gei.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gba_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gba.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_h.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gba_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gba.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_h(0) = c_bar_fs_gba.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bar_fs_gbr_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_fs_gbr.ISNumTextChanging
        ' Same rule as above. This control maps to ba2_fsb_e.
        If m_DisattivaEvento = True Then Exit Sub

        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_bar_fs_gbr_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_fs_gbr.ISNumTextChanged
        If m_DisattivaEvento = True Then Exit Sub

        g_db.ba2_fsb_e(0) = c_bar_fs_gbr.NumValore
    End Sub

    '' --------------------------------------------------------------------------------
    '' --------------------------------------------------------------------------------
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' No copying is needed because g_db already holds the edited values. The OK result also
        ' stops FormClosing from restoring the backup.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' Restores before closing. FormClosing then sees the Cancel result and restores again,
        ' with the same values.
        BackupRipristina()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on every close, including the Me.Close calls from both buttons, and checks DialogResult
    ''' to decide whether edits survive.
    ''' </summary>
    Private Sub DlgFsBarriere_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than OK, including the title-bar button, leaves g_db as it was on opening.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then BackupRipristina()
    End Sub


End Class
