''' <summary>
''' A modal editor for the shapefile export settings kept in g_db: field names for energy, velocity,
''' height, and the two block counts, plus an on/off flag and a file prefix for each of seven
''' outputs. The constructor snapshots every setting into the private backup fields, then fills the
''' controls while change events are suppressed. Each later edit is written straight into g_db, so
''' the settings change live while the dialog is open. OK keeps those changes. Cancel, or any other
''' non-OK close, copies the snapshot back into g_db.
''' </summary>
Public Class DlgEsportaShp

#Region "Variabili locali per la gestione della Dialog"
    ''' <summary>
    ''' Guard flag read by every change handler. It starts True so that control assignments made
    ''' during construction are not echoed back into g_db. It is set again around each CtrAggiorna
    ''' call made from a handler.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' These 19 fields mirror the g_db settings one to one. They hold the values as they were when
    ''' the dialog opened, and are filled only by BackupCrea.
    ''' </summary>
    Private es2_shp_ncene As String
    Private es2_shp_ncvel As String
    Private es2_shp_ncasp As String
    Private es2_shp_ncnmt As String
    Private es2_shp_ncnmf As String
    Private es2_shp_getra As Boolean
    Private es2_shp_pftra As String
    Private es2_shp_getrp As Boolean
    Private es2_shp_pftrp As String
    Private es2_shp_geien As Boolean
    Private es2_shp_pfien As String
    Private es2_shp_geive As Boolean
    Private es2_shp_pfive As String
    Private es2_shp_geiap As Boolean
    Private es2_shp_pfiap As String
    Private es2_shp_geint As Boolean
    Private es2_shp_pfint As String
    Private es2_shp_geinf As Boolean
    Private es2_shp_pfinf As String
#End Region

#Region "Funzioni generiche"
    ''' <summary>
    ''' The order matters. The snapshot is taken before any control can write to g_db, and the guard
    ''' is lowered only after the controls show the stored values. Language is applied last with
    ''' forza False, so only English changes the captions.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        BackupCrea()
        CtrImposta()
        m_DisattivaEvento = False
        CtrAggiornaLingua(False)
    End Sub
    ''' <summary>
    ''' Currently only delegates to CtrAggiorna, so setup and refresh fill the controls identically.
    ''' </summary>
    Private Sub CtrImposta()
        CtrAggiorna()
    End Sub
    ''' <summary>
    ''' Copies all g_db settings into the controls. Each checkbox's Checked value also sets Enabled
    ''' on its prefix textbox, so a prefix can be edited only while its output is switched on.
    ''' Callers must have m_DisattivaEvento set, otherwise these assignments fire the handlers and
    ''' write the same values back.
    ''' </summary>
    Private Sub CtrAggiorna()
        c_ncene.Text = g_db.es2_shp_ncene
        c_ncvel.Text = g_db.es2_shp_ncvel
        c_ncasp.Text = g_db.es2_shp_ncasp
        c_ncnmt.Text = g_db.es2_shp_ncnmt
        c_ncnmf.Text = g_db.es2_shp_ncnmf
        c_pftra_txt.Checked = g_db.es2_shp_getra
        c_pftra.Enabled = g_db.es2_shp_getra
        c_pftra.Text = g_db.es2_shp_pftra
        c_pftrp_txt.Checked = g_db.es2_shp_getrp
        c_pftrp.Enabled = g_db.es2_shp_getrp
        c_pftrp.Text = g_db.es2_shp_pftrp
        c_pfien_txt.Checked = g_db.es2_shp_geien
        c_pfien.Enabled = g_db.es2_shp_geien
        c_pfien.Text = g_db.es2_shp_pfien
        c_pfive_txt.Checked = g_db.es2_shp_geive
        c_pfive.Enabled = g_db.es2_shp_geive
        c_pfive.Text = g_db.es2_shp_pfive
        c_pfiap_txt.Checked = g_db.es2_shp_geiap
        c_pfiap.Enabled = g_db.es2_shp_geiap
        c_pfiap.Text = g_db.es2_shp_pfiap
        c_pfint_txt.Checked = g_db.es2_shp_geint
        c_pfint.Enabled = g_db.es2_shp_geint
        c_pfint.Text = g_db.es2_shp_pfint
        c_pfinf_txt.Checked = g_db.es2_shp_geinf
        c_pfinf.Enabled = g_db.es2_shp_geinf
        c_pfinf.Text = g_db.es2_shp_pfinf
    End Sub
    ''' <summary>
    ''' The comparison ignores case, so "EN" or "En" also selects English. For any other code, the
    ''' Italian texts are applied only when forza is True. The constructor passes False, so a
    ''' non-English language leaves the existing captions as they are.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then
                CtrAggiornaLinguaIt()
            Else
                Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Italian captions mirror the English set label for label. The limit of 4 characters shown
    ''' in the labels is not enforced anywhere in this class.
    ''' </summary>
    Private Sub CtrAggiornaLinguaIt()
        c_ncene_txt.Text = "Nome del campo per Energia (max 4 car.)"
        c_ncvel_txt.Text = "Nome del campo per Velocità (max 4 car.)"
        c_ncasp_txt.Text = "Nome del campo per Altezza su profilo (max 4 car.)"
        c_ncnmt_txt.Text = "Nome del campo per N° massi transitati (max 4 car.)"
        c_ncnmf_txt.Text = "Nome del campo per N° massi fermi (max 4 car.)"
        c_pftra_txt.Text = "Prefisso file per Traiettorie"
        c_pftrp_txt.Text = "Prefisso file per Triangoli profilo"
        c_pfien_txt.Text = "Prefisso file per Isolinee Energia"
        c_pfive_txt.Text = "Prefisso file per Isolinee Velocità"
        c_pfiap_txt.Text = "Prefisso file per Isolinee Altezza su profilo"
        c_pfint_txt.Text = "Prefisso file per N° massi transitati"
        c_pfinf_txt.Text = "Prefisso file per N° massi fermi"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        Me.Text = "Esporta shapefile"
    End Sub
    Private Sub CtrAggiornaLinguaEn()
        c_ncene_txt.Text = "Name of the field for Energy (max 4 char.)"
        c_ncvel_txt.Text = "Name of the field for Speed (max 4 char.)"
        c_ncasp_txt.Text = "Name of the field for Height over slope profile (max 4 char.)"
        c_ncnmt_txt.Text = "Name of the field for N° intercepted blocks (max 4 char.)"
        c_ncnmf_txt.Text = "Name of the field for N° still blocks (max 4 char.)"
        c_pftra_txt.Text = "File prefix for Paths"
        c_pftrp_txt.Text = "File prefix for slope profile's triangles"
        c_pfien_txt.Text = "File prefix for Energy isolines"
        c_pfive_txt.Text = "File prefix for Speed isolines"
        c_pfiap_txt.Text = "File prefix for Height over profile"
        c_pfint_txt.Text = "File prefix for N° of intercepted blocks"
        c_pfinf_txt.Text = "File prefix for N° of still blocks"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        Me.Text = "Export shapefile"
    End Sub
    ''' <summary>
    ''' Takes the snapshot that BackupRipristina later restores. It must run before any handler is
    ''' live, which the constructor guarantees by calling it first.
    ''' </summary>
    Private Sub BackupCrea()
        es2_shp_ncene = g_db.es2_shp_ncene
        es2_shp_ncvel = g_db.es2_shp_ncvel
        es2_shp_ncasp = g_db.es2_shp_ncasp
        es2_shp_ncnmt = g_db.es2_shp_ncnmt
        es2_shp_ncnmf = g_db.es2_shp_ncnmf
        es2_shp_getra = g_db.es2_shp_getra
        es2_shp_pftra = g_db.es2_shp_pftra
        es2_shp_getrp = g_db.es2_shp_getrp
        es2_shp_pftrp = g_db.es2_shp_pftrp
        es2_shp_geien = g_db.es2_shp_geien
        es2_shp_pfien = g_db.es2_shp_pfien
        es2_shp_geive = g_db.es2_shp_geive
        es2_shp_pfive = g_db.es2_shp_pfive
        es2_shp_geiap = g_db.es2_shp_geiap
        es2_shp_pfiap = g_db.es2_shp_pfiap
        es2_shp_geint = g_db.es2_shp_geint
        es2_shp_pfint = g_db.es2_shp_pfint
        es2_shp_geinf = g_db.es2_shp_geinf
        es2_shp_pfinf = g_db.es2_shp_pfinf
    End Sub
    ''' <summary>
    ''' Writes the snapshot back over every g_db setting, undoing all live edits made since the
    ''' dialog opened. It overwrites with the same values each time, so calling it twice (Cancel
    ''' followed by FormClosing) leaves the same result.
    ''' </summary>
    Private Sub BackupRipristina()
        g_db.es2_shp_ncene = es2_shp_ncene
        g_db.es2_shp_ncvel = es2_shp_ncvel
        g_db.es2_shp_ncasp = es2_shp_ncasp
        g_db.es2_shp_ncnmt = es2_shp_ncnmt
        g_db.es2_shp_ncnmf = es2_shp_ncnmf
        g_db.es2_shp_getra = es2_shp_getra
        g_db.es2_shp_pftra = es2_shp_pftra
        g_db.es2_shp_getrp = es2_shp_getrp
        g_db.es2_shp_pftrp = es2_shp_pftrp
        g_db.es2_shp_geien = es2_shp_geien
        g_db.es2_shp_pfien = es2_shp_pfien
        g_db.es2_shp_geive = es2_shp_geive
        g_db.es2_shp_pfive = es2_shp_pfive
        g_db.es2_shp_geiap = es2_shp_geiap
        g_db.es2_shp_pfiap = es2_shp_pfiap
        g_db.es2_shp_geint = es2_shp_geint
        g_db.es2_shp_pfint = es2_shp_pfint
        g_db.es2_shp_geinf = es2_shp_geinf
        g_db.es2_shp_pfinf = es2_shp_pfinf
    End Sub
#End Region

#Region "Funzioni specifiche"

    ''' <summary>
    ''' Each keystroke writes the whole current text into g_db immediately. No trimming or length
    ''' check is done, and an empty text is stored as-is.
    ''' </summary>
    Private Sub c_ncene_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ncene.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_ncene = c_ncene.Text
    End Sub
    Private Sub c_ncvel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ncvel.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_ncvel = c_ncvel.Text
    End Sub
    Private Sub c_ncasp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ncasp.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_ncasp = c_ncasp.Text
    End Sub
    Private Sub c_ncnmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ncnmt.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_ncnmt = c_ncnmt.Text
    End Sub
    Private Sub c_ncnmf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ncnmf.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_ncnmf = c_ncnmf.Text
    End Sub
    ''' <summary>
    ''' Pattern shared by all seven checkboxes. For example, unchecking this box sets
    ''' g_db.es2_shp_getra to False, and the refresh then disables c_pftra. The prefix string
    ''' already in g_db is kept, so re-checking the box brings it back unchanged.
    ''' </summary>
    Private Sub c_pftra_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftra_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_getra = c_pftra_txt.Checked
        ' Raising the guard stops the Checked and Text assignments inside CtrAggiorna from
        ' re-entering this handler or the TextChanged handlers. It is lowered again so that later
        ' user edits are recorded.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' The prefix textbox is disabled while its checkbox is off, so this handler only fires for
    ''' typed edits when that output is enabled.
    ''' </summary>
    Private Sub c_pftra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftra.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pftra = c_pftra.Text
    End Sub
    Private Sub c_pftrp_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftrp_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_getrp = c_pftrp_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pftrp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pftrp.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pftrp = c_pftrp.Text
    End Sub
    Private Sub c_pfien_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfien_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_geien = c_pfien_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pfien_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfien.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pfien = c_pfien.Text
    End Sub
    Private Sub c_pfive_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfive_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_geive = c_pfive_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pfive_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfive.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pfive = c_pfive.Text
    End Sub
    Private Sub c_pfiap_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfiap_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_geiap = c_pfiap_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pfiap_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfiap.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pfiap = c_pfiap.Text
    End Sub
    Private Sub c_pfint_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfint_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_geint = c_pfint_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pfint_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfint.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pfint = c_pfint.Text
    End Sub
    Private Sub c_pfinf_txt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfinf_txt.CheckedChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_geinf = c_pfinf_txt.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_pfinf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pfinf.TextChanged
        If m_DisattivaEvento Then Exit Sub

        g_db.es2_shp_pfinf = c_pfinf.Text
    End Sub

    ''' <summary>
    ''' No copy is needed here, because g_db already holds every edit. Setting DialogResult before
    ''' Close lets FormClosing skip the restore.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' The restore runs before Close. FormClosing then sees Cancel and restores again, which
        ' leaves the same values.
        BackupRipristina()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub DlgEsportaShp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close that is not OK (title-bar button, Escape) also restores the settings from before the dialog opened.
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then BackupRipristina()
    End Sub
#End Region

End Class
