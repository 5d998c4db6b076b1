''' <summary>
''' A modal dialog that asks whether to create a specific terrain type for each embankment and for
''' each rocktrap, and which existing terrain type each one is based on. The constructor fills both
''' combo boxes from the g_db terrain list, selects the first entry in each, enables the flag that
''' stops handler work and then localises the captions. The checkbox handlers use m_DisattivaEvento
''' to avoid re-entry around CtrAggiorna. The caller reads the choices through the properties after
''' OK.
''' </summary>
Public Class DlgTerRilevati
    'Eventi da disattivare o no
    Private m_DisattivaEvento As Boolean = True

    Public Sub New()

        ' Aggiunta la chiamata richiesta da Progettazione Windows Form.

        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        CtrImposta()

        m_DisattivaEvento = False
        CtrAggiornaLingua(False)
    End Sub

#Region "Proprietà"
    '
    '   Proprietà
    '
    Public ReadOnly Property RilApplicaRilevati() As Boolean
        Get
            Return c_tipter_ril_app.Checked
        End Get
    End Property
    Public ReadOnly Property RilBaseRilevati() As Integer
        Get
            ' SelectedIndex is zero-based while the item labels are numbered from 1, so the item
            ' "1 - desc" returns 0. The result is -1 if g_db.te2_nro was 0 and nothing was
            ' selected.
            Return c_tipter_ril.SelectedIndex
        End Get
    End Property
    Public ReadOnly Property RilApplicaFossati() As Boolean
        Get
            Return c_tipter_fos_app.Checked
        End Get
    End Property
    Public ReadOnly Property RilBaseFossati() As Integer
        Get
            Return c_tipter_fos.SelectedIndex
        End Get
    End Property
#End Region

#Region "Controllo manuale"
    '
    '   Imposta il controllo
    '
    Private Sub CtrImposta()
        '
        '   Imposta
        '
        c_tipter_ril_app.Checked = True
        c_tipter_fos_app.Checked = True
        '
        '   Inserisce i tipi terreno
        '
        Dim i As Integer
        c_tipter_ril.BeginUpdate()
        c_tipter_ril.Items.Clear()
        ' Each entry reads "n - description", with n = i + 1. For example, with te2_nro = 3 the
        ' items are labelled 1 to 3 and map to indexes 0 to 2.
        For i = 0 To g_db.te2_nro - 1
            c_tipter_ril.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
        Next
        ' The first entry is selected only when at least one terrain type exists, because setting
        ' index 0 on an empty list would throw.
        If c_tipter_ril.Items.Count > 0 Then
            c_tipter_ril.SelectedIndex = 0
        End If
        c_tipter_ril.EndUpdate()
        '
        '   Inseirsce i tipi terreno fossati
        '
        c_tipter_fos.BeginUpdate()
        c_tipter_fos.Items.Clear()
        ' The rocktrap list is built exactly like the embankment list, so both combo boxes index
        ' the same terrain types.
        For i = 0 To g_db.te2_nro - 1
            c_tipter_fos.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
        Next
        If c_tipter_fos.Items.Count > 0 Then
            c_tipter_fos.SelectedIndex = 0
        End If
        c_tipter_fos.EndUpdate()
        '
        '   Aggiorna
        '
        CtrAggiorna()
    End Sub

    '
    '   Aggiorna il controllo
    '
    Private Sub CtrAggiorna()
    End Sub

    '
    '   Aggiorna lingua
    '
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The English captions are applied on a case-insensitive match with en; otherwise the
        ' Italian ones are applied only when forza is True.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        c_desc.Text = "Crea un tipo di terreno specifico" & vbCrLf & "per ciascun rilevato/fossato."
        c_tipter_ril_app.Text = "Rilevati - tipo di terreno base:"
        c_tipter_fos_app.Text = "Fossati - tipo di terreno base:"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        Me.Text = "Crea tipi terreno per rilevati"
    End Sub
    Private Sub CtrAggiornaLinguaEn()
        c_desc.Text = "Create a specific terrain type" & vbCrLf & "for each embankment/rocktrap."
        c_tipter_ril_app.Text = "Embankments - base terrain type:"
        c_tipter_fos_app.Text = "Rocktraps - base terrain type:"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        Me.Text = "Create Terrain Types for Embankments"
    End Sub

#End Region

#Region "Eventi check"
    '
    '   Tipo terreno
    '
    Private Sub c_tipter_ril_app_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tipter_ril_app.CheckedChanged
        ' This guard skips the handler while the constructor is still setting defaults and while
        ' CtrAggiorna is running.
        If m_DisattivaEvento Then
            Exit Sub
        End If
        ' The flag is raised around CtrAggiorna so that any Checked change it makes does not call
        ' this handler again.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    '
    '   Tipo terreno
    '
    Private Sub c_tipter_fos_app_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tipter_fos_app.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
#End Region

#Region "Eventi click"
    '
    '   OK
    '
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' DialogResult is set before Close so that ShowDialog returns OK and the caller knows the
        ' properties hold confirmed choices.
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    '
    '   ANNULLA
    '
    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        Me.DialogResult = DialogResult.Cancel
        Close()
    End Sub
#End Region

End Class
