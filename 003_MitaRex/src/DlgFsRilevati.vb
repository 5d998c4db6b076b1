' Edits six numeric coefficients held in the shared g_db object, one numeric control per value.
' The constructor first snapshots the six g_db values into private fields, then loads them into
' the controls while the event-suppression flag is still set, and only then enables the handlers.
' Once enabled, each accepted edit is written straight into g_db, so g_db always reflects the
' dialog while it is open. OK keeps those live values, while Cancel or any other close copies the
' snapshot back.
Imports ISGeotecnica
Imports MideVan
Public Class DlgFsRilevati
    ''' <summary>
    ''' Starts True so the change handlers ignore the events raised while the constructor fills the
    ''' controls. Without it, loading values would write back into g_db and run the positive-value
    ''' check on the initial data.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    ''' <summary>
    ''' Snapshot of the g_db values taken at construction, used to undo every live edit when the
    ''' dialog is not confirmed.
    ''' </summary>
    Private rp2_fs_grt As Double
    Private rp2_fs_gdb As Double
    Private rp2_fs_gvb As Double
    Private rp2_fs_gpb As Double
    Private rp2_fs_gmo As Double
    Private rp2_fs_gvi As Double

    Public Sub New()
        InitializeComponent()

        ' Must run before the flag is cleared, because after that any edit overwrites g_db and the
        ' original values would be lost.
        BackupCrea()

        CtrImposta()
        ' From here on, every accepted keystroke in a control updates g_db immediately.
        m_DisattivaEvento = False

        ' With False, Italian texts are never assigned, so the designer texts remain unless the
        ' language code is English.
        CtrAggiornaLingua(False)
    End Sub

    Private Sub CtrImposta()

        ' Each control is set to no unit quantity and floor rounding for display, so a shown value
        ' is never rounded upward.
        c_rpa_fs_grt.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_grt.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        c_rpa_fs_gdb.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_gdb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        c_rpa_fs_gvb.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_gvb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        c_rpa_fs_gpb.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_gpb.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        c_rpa_fs_gmo.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_gmo.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        c_rpa_fs_gvi.NumGrandezza = UMisGrandezza.Nessuna
        c_rpa_fs_gvi.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Floor

        ' Runs while m_DisattivaEvento is still True, so these assignments neither trigger the
        ' positive check nor write to g_db.
        CtrAggiorna()
    End Sub
    ''' <summary>
    ''' Copies the current g_db values into the six controls, one field per control.
    ''' </summary>
    Private Sub CtrAggiorna()
        c_rpa_fs_grt.NumValore = g_db.rp2_fs_grt
        c_rpa_fs_gdb.NumValore = g_db.rp2_fs_gdb
        c_rpa_fs_gvb.NumValore = g_db.rp2_fs_gvb
        c_rpa_fs_gpb.NumValore = g_db.rp2_fs_gpb
        c_rpa_fs_gmo.NumValore = g_db.rp2_fs_gmo
        c_rpa_fs_gvi.NumValore = g_db.rp2_fs_gvi
    End Sub
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" or "En" also select English; any other code shows
        ' Italian only when forza is True.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        Label6.Text = "Coefficiente sicurezza per velocità di impatto"
        Label5.Text = "Coefficiente sicurezza per modello di calcolo"
        Label4.Text = "Coefficiente sicurezza per peso di volume dei blocchi"
        Label3.Text = "Coefficiente sicurezza per volume dei blocchi"
        Label2.Text = "Coefficiente sicurezza per diametro dei blocchi"
        Label1.Text = "Coefficiente sicurezza per rilievo topografico"

        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"

        Me.Text = "Coefficienti di sicurezza rilevati"
    End Sub
    Private Sub CtrAggiornaLinguaEn()

        Label6.Text = "Partial factor for the impact speed"
        Label5.Text = "Partial factor for the analysis reliability"
        Label4.Text = "Partial factor for the unit weight of blocks"
        Label3.Text = "Partial factor for the volume of blocks"
        Label2.Text = "Partial factor for the diameter of blocks"
        Label1.Text = "Coefficient for topographic survey's quality"

        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"

        Me.Text = "Design coefficients for Embankments"
    End Sub

    ''' <summary>
    ''' Copies g_db into the backup fields; paired with BackupRipristina, which copies them back
    ''' field for field.
    ''' </summary>
    Private Sub BackupCrea()
        rp2_fs_grt = g_db.rp2_fs_grt
        rp2_fs_gdb = g_db.rp2_fs_gdb
        rp2_fs_gvb = g_db.rp2_fs_gvb
        rp2_fs_gpb = g_db.rp2_fs_gpb
        rp2_fs_gmo = g_db.rp2_fs_gmo
        rp2_fs_gvi = g_db.rp2_fs_gvi
    End Sub
    ''' <summary>
    ''' Restores all six g_db values at once, undoing every edit made since BackupCrea ran.
    ''' </summary>
    Private Sub BackupRipristina()
        g_db.rp2_fs_grt = rp2_fs_grt
        g_db.rp2_fs_gdb = rp2_fs_gdb
        g_db.rp2_fs_gvb = rp2_fs_gvb
        g_db.rp2_fs_gpb = rp2_fs_gpb
        g_db.rp2_fs_gmo = rp2_fs_gmo
        g_db.rp2_fs_gvi = rp2_fs_gvi
    End Sub

    ''' <summary>
    ''' Validates a pending value before the control accepts it.
    ''' </summary>
    Private Sub c_rpa_fs_grt_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_grt.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            ' Zero or a negative value is refused, so 0 or -1.5 leaves the previous value in
            ' place, while 0.8 or 1.2 is accepted.
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Fires only after the change was allowed, so g_db receives only positive values typed by the
    ''' user.
    ''' </summary>
    Private Sub c_rpa_fs_grt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_grt.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_grt = c_rpa_fs_grt.NumValore
    End Sub

    ''' <summary>
    ''' Same positive-only rule as the first control, applied to the second coefficient.
    ''' </summary>
    Private Sub c_rpa_fs_gdb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_gdb.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Writes the accepted value straight into g_db; the backup covers undoing it.
    ''' </summary>
    Private Sub c_rpa_fs_gdb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_gdb.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_gdb = c_rpa_fs_gdb.NumValore
    End Sub
    ''' <summary>
    ''' Values of zero or below are refused here too.
    ''' </summary>
    Private Sub c_rpa_fs_gvb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_gvb.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_rpa_fs_gvb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_gvb.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_gvb = c_rpa_fs_gvb.NumValore
    End Sub
    ''' <summary>
    ''' Same rule for the fourth coefficient: only values greater than zero pass.
    ''' </summary>
    Private Sub c_rpa_fs_gpb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_gpb.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_rpa_fs_gpb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_gpb.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_gpb = c_rpa_fs_gpb.NumValore
    End Sub
    ''' <summary>
    ''' Same positive-only check for the fifth control.
    ''' </summary>
    Private Sub c_rpa_fs_gmo_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_gmo.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    Private Sub c_rpa_fs_gmo_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_gmo.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_gmo = c_rpa_fs_gmo.NumValore
    End Sub
    ''' <summary>
    ''' Same positive-only check for the last control.
    ''' </summary>
    Private Sub c_rpa_fs_gvi_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fs_gvi.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub

        'La variazione dei valori è consentita purchè
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Like the other Changed handlers, this relies on the flag being False after construction to
    ''' store the value.
    ''' </summary>
    Private Sub c_rpa_fs_gvi_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fs_gvi.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        g_db.rp2_fs_gvi = c_rpa_fs_gvi.NumValore
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' The values are already in g_db, so OK only needs to set the result; setting it before
        ' Close keeps FormClosing from restoring the backup.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' Restores before closing. FormClosing then sees Cancel and restores the same snapshot
        ' again, which leaves g_db unchanged.
        BackupRipristina()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DlgFsRilevati_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than OK, including the title-bar button, leaves g_db as it was on opening.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then BackupRipristina()
    End Sub
End Class
