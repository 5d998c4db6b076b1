''' <summary>
''' A modal dialog that gathers the options for shaping embankments (rilevati) and rocktraps
''' (fossati): whether to shape each mesh, how many mesh refinements to run and whether to apply
''' terrain types. The constructor sets the defaults and then localises the captions. OK and Cancel
''' set DialogResult and close. The caller then reads the choices through the read-only properties,
''' which query the controls directly.
''' </summary>
Public Class DlgModRilevati
    'Eventi da disattivare o no
    Private m_DisattivaEvento As Boolean = True

    Public Sub New()

        ' Aggiunta la chiamata richiesta da Progettazione Windows Form.

        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        CtrImposta()

        ' The defaults are written while m_DisattivaEvento is still True, and it is cleared only
        ' after CtrImposta has finished.
        m_DisattivaEvento = False
        ' With forza False, the Italian texts are written only when forced, so for any language
        ' code other than en the captions already on the controls stay as they are.
        CtrAggiornaLingua(False)
    End Sub

#Region "Proprietà"
    '
    '   Proprietà
    '
    Public ReadOnly Property RilInfittisciRil() As Boolean
        Get
            Return c_im_app_ril.Checked
        End Get
    End Property
    Public ReadOnly Property RilInfittisciFos() As Boolean
        Get
            Return c_im_app_fos.Checked
        End Get
    End Property
    Public ReadOnly Property RilNumInfittimenti() As Integer
        Get
            ' The control's Value is converted to Integer with CInt, and CtrImposta starts it at
            ' 1.
            Return CInt(c_im_num.Value)
        End Get
    End Property
    Public ReadOnly Property RilAppTerreni() As Boolean
        Get
            Return c_ter_app.Checked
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
        c_im_app_ril.Checked = True
        c_im_app_fos.Checked = True
        c_ter_app.Checked = True
        c_im_num.Value = 1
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
        ' The comparison ignores case, so en or EN selects English, while a code such as en-GB
        ' does not match and falls through to the forza branch.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        c_im_app_txt.Text = "Numero di infittimenti"
        c_im_app_ril.Text = "Modella mesh rilevato"
        c_im_app_fos.Text = "Modella mesh fossato"
        c_ter_app.Text = "Applica i tipi di terreno"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        Me.Text = "Modella rilevati"
    End Sub
    Private Sub CtrAggiornaLinguaEn()
        c_im_app_txt.Text = "Number of mesh refinements"
        c_im_app_ril.Text = "Shape the embankment's mesh"
        c_im_app_fos.Text = "Shape the rocktrap's mesh"
        c_ter_app.Text = "Apply the terrain types"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        Me.Text = "Shape Embankments"
    End Sub

#End Region

#Region "Eventi click"
    '
    '   OK
    '
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        ' DialogResult is set before Close so that the caller of ShowDialog can tell OK from
        ' Cancel before it reads the properties.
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
