' A modal dialog for editing five percentages held in the shared g_db object, one per hazard zone.
' Each edit is checked against its neighbouring values and written straight into g_db. A snapshot
' of the five values is taken on opening and written back on any close that is not OK. During
' construction a flag makes the control handlers do nothing, so loading the controls neither
' vetoes nor stores anything.
Option Compare Text
Option Strict Off
Option Explicit On
Imports MideVan
Imports VB = Microsoft.VisualBasic

Public Class DlgZonazioneLong
    ''' <summary>
    ''' Starts True so the handlers ignore events raised while the constructor fills the controls;
    ''' the constructor sets it to False once they are loaded.
    ''' </summary>
    Dim m_DisattivaEvento As Boolean = True

    Public Sub New()
        MyBase.New()
        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' The order matters: the snapshot is taken before any edit can reach g_db, and the flag is
        ' cleared only after CtrImposta has loaded the controls. Clearing it earlier would let the
        ' loading step run the checks on partly loaded neighbours.
        BackupCrea()
        CtrImposta()
        m_DisattivaEvento = False

        ' With False, only English text is applied; for any other language the control texts stay
        ' as InitializeComponent set them.
        CtrAggiornaLingua(False)

        'Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
    End Sub

#Region " Gestione "

    ''' <summary>
    ''' Sets no unit quantity and no rounding on the five controls, so each value is shown
    ''' unchanged, then loads them from g_db.
    ''' </summary>
    Private Sub CtrImposta()
        Me.c_zd_zls_pc0.NumGrandezza = UMisGrandezza.Nessuna
        Me.c_zd_zls_pc0.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_zd_zls_pc1.NumGrandezza = UMisGrandezza.Nessuna
        Me.c_zd_zls_pc1.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_zd_zls_pc2.NumGrandezza = UMisGrandezza.Nessuna
        Me.c_zd_zls_pc2.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_zd_zls_pc3.NumGrandezza = UMisGrandezza.Nessuna
        Me.c_zd_zls_pc3.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        Me.c_zd_zls_pc4.NumGrandezza = UMisGrandezza.Nessuna
        Me.c_zd_zls_pc4.NumOpzioni.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno

        CtrAggiorna()
    End Sub

#End Region

#Region " Aggiorna "

    ''' <summary>
    ''' Copies g_db into the controls. Its only shown caller is CtrImposta, which runs while
    ''' m_DisattivaEvento is True, so these assignments trigger no checks or writes.
    ''' </summary>
    Private Sub CtrAggiorna()
        Me.c_zd_zls_pc0.NumValore = g_db.zd_zls_pc0
        Me.c_zd_zls_pc1.NumValore = g_db.zd_zls_pc1
        Me.c_zd_zls_pc2.NumValore = g_db.zd_zls_pc2
        Me.c_zd_zls_pc3.NumValore = g_db.zd_zls_pc3
        Me.c_zd_zls_pc4.NumValore = g_db.zd_zls_pc4
    End Sub

    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The last argument makes the comparison case-insensitive, so "EN" also selects English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()

        Else
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        Me.c_bt_canc.Text = "    Annulla"
        Me.c_bt_ok.Text = "OK"
        Me.Label1.Text = "Percentuale massi transitati e fermi, zona 1"
        Me.Label2.Text = "Percentuale massi transitati e fermi, zona 2"
        Me.Label3.Text = "Percentuale massi transitati e fermi, zona 3"
        Me.Label4.Text = "Percentuale massi transitati e fermi, zona 4"
        Me.Label5.Text = "Percentuale massi transitati e fermi, zona 5"
        Me.Text = "Coefficienti di sicurezza barriere"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        Me.c_bt_canc.Text = "    Cancel"
        Me.c_bt_ok.Text = "OK"
        Me.Label1.Text = "Percentage of blocks passing through and stopped, hazard zone 1"
        Me.Label2.Text = "Percentage of blocks passing through and stopped, hazard zone 2"
        Me.Label3.Text = "Percentage of blocks passing through and stopped, hazard zone 3"
        Me.Label4.Text = "Percentage of blocks passing through and stopped, hazard zone 4"
        Me.Label5.Text = "Percentage of blocks passing through and stopped, hazard zone 5"
        Me.Text = "Design coefficients for Barriers"
    End Sub

#End Region

#Region " Backup "

    ''' <summary>
    ''' The values g_db held when the dialog opened, used by BackupRipristina.
    ''' </summary>
    Private zd_zls_pc0 As Double
    Private zd_zls_pc1 As Double
    Private zd_zls_pc2 As Double
    Private zd_zls_pc3 As Double
    Private zd_zls_pc4 As Double

    Private Sub BackupCrea()
        Me.zd_zls_pc0 = g_db.zd_zls_pc0
        Me.zd_zls_pc1 = g_db.zd_zls_pc1
        Me.zd_zls_pc2 = g_db.zd_zls_pc2
        Me.zd_zls_pc3 = g_db.zd_zls_pc3
        Me.zd_zls_pc4 = g_db.zd_zls_pc4
    End Sub

    Private Sub BackupRipristina()
        g_db.zd_zls_pc0 = Me.zd_zls_pc0
        g_db.zd_zls_pc1 = Me.zd_zls_pc1
        g_db.zd_zls_pc2 = Me.zd_zls_pc2
        g_db.zd_zls_pc3 = Me.zd_zls_pc3
        g_db.zd_zls_pc4 = Me.zd_zls_pc4
    End Sub

#End Region

#Region "Gestione controlli"

#Region " Gestione pc0 "

    ''' <summary>
    ''' Together the five Changing handlers keep 0 &lt; pc0 &lt; pc1 &lt; pc2 &lt; pc3 &lt; pc4
    ''' &lt;= 100, comparing each proposed value with the current g_db values on either side. Equal
    ''' neighbours are refused. For example, with pc0 = 10 and pc2 = 50, a new pc1 of 50 is rejected
    ''' and 30 is accepted.
    ''' </summary>
    Private Sub c_zd_zls_pc0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_zd_zls_pc0.ISNumTextChanging
        If m_DisattivaEvento Then Return

        ' The lower bound 0 is exclusive, so a zone 1 percentage of exactly 0 is refused.
        If e.ValoreNuovo <= 0 OrElse e.ValoreNuovo >= g_db.zd_zls_pc1 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    ''' <summary>
    ''' Writes through to g_db at once. The neighbours' Changing checks read g_db, so they see the
    ''' new value immediately. g_db therefore changes before OK is pressed, which is why Cancel
    ''' needs the snapshot.
    ''' </summary>
    Private Sub c_zd_zls_pc0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_zd_zls_pc0.ISNumTextChanged
        If m_DisattivaEvento Then Return

        g_db.zd_zls_pc0 = Me.c_zd_zls_pc0.NumValore
    End Sub

#End Region

#Region " Gestione pc1 "

    Private Sub c_zd_zls_pc1_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_zd_zls_pc1.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo <= g_db.zd_zls_pc0 OrElse e.ValoreNuovo >= g_db.zd_zls_pc2 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    Private Sub c_zd_zls_pc1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_zd_zls_pc1.ISNumTextChanged
        If m_DisattivaEvento Then Return

        g_db.zd_zls_pc1 = Me.c_zd_zls_pc1.NumValore
    End Sub

#End Region

#Region " Gestione pc2 "

    Private Sub c_zd_zls_pc2_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_zd_zls_pc2.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo <= g_db.zd_zls_pc1 OrElse e.ValoreNuovo >= g_db.zd_zls_pc3 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    Private Sub c_zd_zls_pc2_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_zd_zls_pc2.ISNumTextChanged
        If m_DisattivaEvento Then Return

        g_db.zd_zls_pc2 = Me.c_zd_zls_pc2.NumValore
    End Sub

#End Region

#Region " Gestione pc3 "

    Private Sub c_zd_zls_pc3_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_zd_zls_pc3.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo <= g_db.zd_zls_pc2 OrElse e.ValoreNuovo >= g_db.zd_zls_pc4 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    Private Sub c_zd_zls_pc3_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_zd_zls_pc3.ISNumTextChanged
        If m_DisattivaEvento Then Return

        g_db.zd_zls_pc3 = Me.c_zd_zls_pc3.NumValore
    End Sub

#End Region

#Region " Gestione pc4 "

    Private Sub c_zd_zls_pc4_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_zd_zls_pc4.ISNumTextChanging
        If m_DisattivaEvento Then Return

        ' Only the top bound is inclusive: 100 is accepted and 100.5 is rejected, while every
        ' other limit is strict.
        If e.ValoreNuovo <= g_db.zd_zls_pc3 OrElse e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    Private Sub c_zd_zls_pc4_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_zd_zls_pc4.ISNumTextChanged
        If m_DisattivaEvento Then Return
        g_db.zd_zls_pc4 = Me.c_zd_zls_pc4.NumValore
    End Sub

#End Region

#End Region

#Region " Bottoni principali "

    ''' <summary>
    ''' Nothing is copied here because the edits are already in g_db. Setting OK before Close makes
    ''' FormClosing skip the restore.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' FormClosing restores the snapshot again because the result is Cancel. Writing the same
        ' values twice leaves g_db as it was on opening.
        BackupRipristina()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgZonazioneLong_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than OK, including the title-bar button, leaves g_db as it was on opening.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then BackupRipristina()
    End Sub

#End Region

End Class
