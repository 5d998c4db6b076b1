' Dialog that edits shapefile export settings kept in g_db: three on/off options, each paired with
' a file prefix text box. The constructor first snapshots the six values, then fills the controls
' while handlers are muted, and finally applies English labels when the language code is "en".
' Check box and text handlers write straight into g_db, and a check box change redraws the
' controls so the matching text box is enabled or disabled. Run returns OK, Close returns Cancel
' and keeps the edits, and Cancel restores the snapshot before returning Cancel.
Option Compare Text

Public Class DlgEsportaShpDati
    ''' <summary>
    ''' Starts True so the Changed events raised while the constructor fills the controls do not
    ''' write back into g_db; every handler exits while it is set.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Values of g_db at opening, written back only by the Cancel button.
    ''' </summary>
    Private es2_shp_d_getrp As Boolean
    Private es2_shp_d_pftrp As String
    Private es2_shp_d_gel2d As Boolean
    Private es2_shp_d_pfl2d As String
    Private es2_shp_d_gea2d As Boolean
    Private es2_shp_d_pfa2d As String

    Public Sub New()
        InitializeComponent()
        'backup
        BackupCrea()
        'aggiorna la finestra in base ai dati correnti 
        CtrImposta()
        ' Handlers become active only once the controls already hold the g_db values.
        m_DisattivaEvento = False
        ' With False, a non-English code leaves the designer labels untouched; only "en" replaces
        ' them.
        CtrAggiornaLingua(False)
    End Sub

    Private Sub CtrImposta()
        CtrAggiorna()
    End Sub

    ''' <summary>
    ''' Each text box is enabled only while its check box is ticked; unticking greys the box but
    ''' leaves its prefix stored in g_db.
    ''' </summary>
    Private Sub CtrAggiorna()
        c_pftrp_txt.Checked = g_db.es2_shp_d_getrp
        c_pftrp.Enabled = g_db.es2_shp_d_getrp
        c_pftrp.Text = g_db.es2_shp_d_pftrp
        c_pfl2d_txt.Checked = g_db.es2_shp_d_gel2d
        c_pfl2d.Enabled = g_db.es2_shp_d_gel2d
        c_pfl2d.Text = g_db.es2_shp_d_pfl2d
        c_pfa2d_txt.Checked = g_db.es2_shp_d_gea2d
        c_pfa2d.Enabled = g_db.es2_shp_d_gea2d
        c_pfa2d.Text = g_db.es2_shp_d_pfa2d
    End Sub

    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The True argument ignores case, so "EN" also selects English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then CtrAggiornaLinguaIt()
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        c_pftrp_txt.Text = "Prefisso file per Triangoli profilo"
        c_pfl2d_txt.Text = "Prefisso file per Sequenza piani verticali"
        c_pfa2d_txt.Text = "Prefisso file per Cilindri verticali"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "    Chiudi"
        c_bt_exe.Text = "    Esegui"
        Me.Text = "Esporta shapefile"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        c_pftrp_txt.Text = "File prefix for slope profile's triangles"
        c_pfl2d_txt.Text = "File prefix for sequence of vertical planes"
        c_pfa2d_txt.Text = "File prefix for vertical cylinders"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "    Close"
        c_bt_exe.Text = "    Run"
        Me.Text = "Export shapefile"
    End Sub

    Private Sub BackupCrea()
        'memorizza impostazioni prima dell'estrazione per permettere l'annullamento
        es2_shp_d_getrp = g_db.es2_shp_d_getrp
        es2_shp_d_pftrp = g_db.es2_shp_d_pftrp
        es2_shp_d_gel2d = g_db.es2_shp_d_gel2d
        es2_shp_d_pfl2d = g_db.es2_shp_d_pfl2d
        es2_shp_d_gea2d = g_db.es2_shp_d_gea2d
        es2_shp_d_pfa2d = g_db.es2_shp_d_pfa2d
    End Sub

    Private Sub BackupRipristina()
        'ribaltta il backup
        g_db.es2_shp_d_getrp = es2_shp_d_getrp
        g_db.es2_shp_d_pftrp = es2_shp_d_pftrp
        g_db.es2_shp_d_gel2d = es2_shp_d_gel2d
        g_db.es2_shp_d_pfl2d = es2_shp_d_pfl2d
        g_db.es2_shp_d_gea2d = es2_shp_d_gea2d
        g_db.es2_shp_d_pfa2d = es2_shp_d_pfa2d
    End Sub

    Private Sub c_pftrp_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftrp_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_getrp = c_pftrp_txt.Checked
        'aggiorna
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_pftrp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftrp.TextChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_pftrp = c_pftrp.Text
    End Sub

    Private Sub c_pfl2d_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfl2d_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_gel2d = c_pfl2d_txt.Checked
        'aggiorna
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_pfl2d_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfl2d.TextChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_pfl2d = c_pfl2d.Text
    End Sub

    Private Sub c_pfa2d_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfa2d_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_gea2d = c_pfa2d_txt.Checked
        'aggiorna
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_pfa2d_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfa2d.TextChanged
        If m_DisattivaEvento Then Exit Sub
        'leggi controllo scrivi dato
        g_db.es2_shp_d_pfa2d = c_pfa2d.Text
    End Sub


    Private Sub c_bt_exe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_exe.Click
        ' Settings are already in g_db, so only the result needs setting.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' Returns Cancel without restoring the backup, so the edits made in the dialog stay in
        ' g_db.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' Restored before closing, so g_db again holds the values read in the constructor.
        BackupRipristina()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
