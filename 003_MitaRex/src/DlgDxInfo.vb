' Shows the state of the XNA graphics device held by the main form and lets the user change its
' settings and switch the active adapter. The constructor fills five combo boxes with every value
' of five XNA enumerations. Assigning FormPrincipale then loads the current device values into the
' controls through CtrAggiorna. The apply and adapter buttons pass the chosen values to the device
' object and reload the controls afterwards. The flag m_DisattivaEvento makes the handlers ignore
' events while controls are filled by code, so each programmatic refresh is wrapped by setting it
' True and then False.
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics

Public Class DlgDxInfo

    ''' <summary>
    ''' Starts True so that events raised while the constructor fills the controls are ignored.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

    ''' <summary>
    ''' Stays Nothing until FormPrincipale is assigned. Until then CtrAggiorna only blanks the info
    ''' text and the buttons that use the device do nothing.
    ''' </summary>
    Private m_prc As Principale

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Imposta i controlli
        CtrImposta()
        ' Handlers are enabled only after CtrImposta has finished filling the lists.
        m_DisattivaEvento = False
        ' Aggiorna lingua se necessario
        CtrAggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Indica il form principale
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
            ' Suppressing events here stops the refill of c_ada inside CtrAggiorna from firing
            ' c_ada_SelectedIndexChanged and starting a nested refresh.
            m_DisattivaEvento = True
            CtrAggiorna()
            m_DisattivaEvento = False
        End Set
    End Property

    ''' <summary>
    ''' Imposta i controlli
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrImposta()
        '
        c_dev_bbf_val.BeginUpdate()
        Dim evbbf As SurfaceFormat
        ' The items are boxed enum values in GetValues order, so CtrAggiorna can later select one
        ' by assigning the enum value to SelectedItem.
        For Each evbbf In System.Enum.GetValues(GetType(SurfaceFormat))
            c_dev_bbf_val.Items.Add(evbbf)
        Next
        c_dev_bbf_val.EndUpdate()
        '
        c_dev_dsf_val.BeginUpdate()
        Dim evdsf As DepthFormat
        For Each evdsf In System.Enum.GetValues(GetType(DepthFormat))
            c_dev_dsf_val.Items.Add(evdsf)
        Next
        c_dev_dsf_val.EndUpdate()
        '
        c_dev_pi_val.BeginUpdate()
        Dim evpi As PresentInterval
        For Each evpi In System.Enum.GetValues(GetType(PresentInterval))
            c_dev_pi_val.Items.Add(evpi)
        Next
        c_dev_pi_val.EndUpdate()
        '
        c_dev_dor_val.BeginUpdate()
        Dim evdor As DisplayOrientation
        For Each evdor In System.Enum.GetValues(GetType(DisplayOrientation))
            c_dev_dor_val.Items.Add(evdor)
        Next
        c_dev_dor_val.EndUpdate()
        '
        c_dev_rtu_val.BeginUpdate()
        Dim evrtu As RenderTargetUsage
        For Each evrtu In System.Enum.GetValues(GetType(RenderTargetUsage))
            c_dev_rtu_val.Items.Add(evrtu)
        Next
        c_dev_rtu_val.EndUpdate()
        '
        c_dev_msc_val.Value = 2
        '
        CtrAggiorna()

    End Sub

    ''' <summary>
    ''' Aggiorna i controlli con i dati del dispositivo grafico
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiorna()
        '
        If m_prc Is Nothing OrElse m_prc.c_dirx_3d Is Nothing Then
            ' Without a device the combo selections keep whatever they held before.
            c_txt_info.Text = String.Empty
            Exit Sub
        End If
        '
        Dim liade() As String
        Dim deva As Integer
        '
        liade = m_prc.c_dirx_3d.XnaDeviceListaAdapter()
        ' The selection is saved before Items.Clear, which resets SelectedIndex to -1.
        deva = c_ada.SelectedIndex
        '
        c_ada.BeginUpdate()
        c_ada.Items.Clear()
        '
        For k As Integer = 0 To liade.Length - 1
            If System.String.Compare(Module1.g_dp.CodiceLingua, "en", True) = 0 Then
                c_ada.Items.Add(liade(k))
            Else
                c_ada.Items.Add(liade(k))
            End If
        Next
        c_ada.EndUpdate()
        '
        If c_ada.Items.Count > 0 Then
            ' If index 3 was selected but only 2 adapters are now listed, the selection falls back
            ' to 0. An index of -1 (nothing selected) also becomes 0.
            If deva < 0 OrElse deva > c_ada.Items.Count - 1 Then
                deva = 0
            End If
            '
            c_ada.SelectedIndex = deva
            '
        Else
            ' With an empty list, -1 is what gets passed to XnaDeviceInfoAdapter below.
            c_ada.SelectedIndex = -1
        End If
        '
        c_txt_info.Text = m_prc.c_dirx_3d.XnaDeviceInfo()
        c_ada_txt.Text = m_prc.c_dirx_3d.XnaDeviceInfoAdapter(c_ada.SelectedIndex)
        '
        Dim bbf As SurfaceFormat
        Dim dsf As DepthFormat
        Dim pin As PresentInterval
        Dim dor As DisplayOrientation
        Dim rtu As RenderTargetUsage
        Dim msc As Integer
        '
        m_prc.c_dirx_3d.XnaDeviceInfo(bbf, dsf, pin, msc, dor, rtu)
        '
        c_dev_bbf_val.SelectedItem = bbf
        c_dev_dsf_val.SelectedItem = dsf
        c_dev_pi_val.SelectedItem = pin
        c_dev_dor_val.SelectedItem = dor
        c_dev_rtu_val.SelectedItem = rtu
        ' NumericUpDown throws if the value lies outside its Minimum to Maximum range.
        c_dev_msc_val.Value = msc
        '
    End Sub

    ''' <summary>
    ''' Aggiorna traduzione se necessario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" also selects English. Otherwise the Italian
        ' captions are written only when forza is True. The constructor passes False, so in that
        ' case the designer captions stay as they are.
        If System.String.Compare(Module1.g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza = True Then
            '
            CtrAggiornaLinguaIt()
            '
        End If
    End Sub

    ''' <summary>
    ''' Aggiorna traduzione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLinguaIt()
        ' Reached only through CtrAggiornaLingua with forza True.
        c_info.SetToolTip(c_dev_imp, "Applica le impostazioni scelte in questa sezione")
        c_info.SetToolTip(c_bt_ada, "Attiva l'hardware grafico selezionato")
        Label1.Text = "Hardware grafico corrente"
        Label2.Text = "Hardware grafici disponibili"
        c_bt_canc.Text = "    Annulla"
        c_bt_ok.Text = "OK"
        Text = "Opzioni DirectX"
    End Sub

    ''' <summary>
    ''' Traduce le scritte in inglese
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrAggiornaLinguaEn()
        c_info.SetToolTip(c_dev_imp, "Apply the settings you have chosen in this section")
        c_info.SetToolTip(c_bt_ada, "Enable the selected graphics hardware")
        Label1.Text = "Current graphics adapter"
        Label2.Text = "Graphics adapters list"
        c_bt_canc.Text = "    Cancel"
        c_bt_ok.Text = "OK"
        Text = "DirectX settings"
    End Sub

    Private Sub c_dev_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dev_imp.Click
        '
        If m_DisattivaEvento = True Then
            Exit Sub
        End If
        '
        If m_prc Is Nothing OrElse m_prc.c_dirx_3d Is Nothing Then
            Exit Sub
        End If
        '
        Dim bbf As Nullable(Of SurfaceFormat)
        ' Each setting starts empty. It gets a value only when its check box is ticked and an
        ' entry is selected, so unticked settings reach XnaDeviceImposta as empty Nullables.
        bbf = New Nullable(Of SurfaceFormat)
        If c_dev_bbf.Checked = True AndAlso c_dev_bbf_val.SelectedIndex >= 0 Then
            bbf = c_dev_bbf_val.SelectedItem
        End If
        Dim dsf As Nullable(Of DepthFormat)
        dsf = New Nullable(Of DepthFormat)
        If c_dev_dsf.Checked = True AndAlso c_dev_dsf_val.SelectedIndex >= 0 Then
            dsf = c_dev_dsf_val.SelectedItem
        End If
        Dim pin As Nullable(Of PresentInterval)
        pin = New Nullable(Of PresentInterval)
        If c_dev_pi.Checked = True AndAlso c_dev_pi_val.SelectedIndex >= 0 Then
            pin = c_dev_pi_val.SelectedItem
        End If
        Dim dor As Nullable(Of DisplayOrientation)
        dor = New Nullable(Of DisplayOrientation)
        If c_dev_dor.Checked = True AndAlso c_dev_dor_val.SelectedIndex >= 0 Then
            dor = c_dev_dor_val.SelectedItem
        End If
        Dim rtu As Nullable(Of RenderTargetUsage)
        rtu = New Nullable(Of RenderTargetUsage)
        If c_dev_rtu.Checked = True AndAlso c_dev_rtu_val.SelectedIndex >= 0 Then
            rtu = c_dev_rtu_val.SelectedItem
        End If
        Dim msc As Nullable(Of Integer)
        msc = New Nullable(Of Integer)
        ' The decimal Value is converted to an Integer, so a box showing 4 passes 4.
        If c_dev_msc.Checked = True AndAlso c_dev_msc_val.Value >= 0 Then
            msc = Convert.ToInt32(c_dev_msc_val.Value)
        End If
        '
        Dim fl As Boolean
        '
        Try
            ' If this call throws, fl keeps its default of False, so after the error message the
            ' controls are not reloaded.
            fl = m_prc.c_dirx_3d.XnaDeviceImposta(bbf, dsf, pin, msc, dor, rtu)
        Catch ex As Exception
            '
            MessageBox.Show(ex.Message, Module1.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            '
        End Try
        If fl Then
            '
            m_DisattivaEvento = True
            ' The controls are reloaded only after a successful apply, to show the values the
            ' device now reports.
            CtrAggiorna()
            m_DisattivaEvento = False
            '
        End If
        '
    End Sub

    ''' <summary>
    ''' A user choice re-runs CtrAggiorna, which keeps the new index as deva and shows that
    ''' adapter's description.
    ''' </summary>
    Private Sub c_ada_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ada.SelectedIndexChanged
        '
        If m_DisattivaEvento = True Then
            Exit Sub
        End If
        '
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
        '
    End Sub

    Private Sub c_bt_ada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ada.Click
        '
        If m_DisattivaEvento = True Then
            Exit Sub
        End If
        '
        If m_prc Is Nothing OrElse m_prc.c_dirx_3d Is Nothing Then
            Exit Sub
        End If
        '
        Dim fl As Boolean
        '
        Try
            ' Unlike the apply button, the controls below are reloaded whether the switch
            ' succeeded, returned False or threw.
            fl = m_prc.c_dirx_3d.XnaDeviceImpostaAdapter(c_ada.SelectedIndex)
        Catch ex As Exception
            '
            MessageBox.Show(ex.Message, Module1.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            '
        End Try
        '
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
        '
    End Sub

    ''' <summary>
    ''' Re-reads the adapter list and device values on demand, keeping the current adapter selection
    ''' if it is still in range.
    ''' </summary>
    Private Sub c_bt_ref_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bt_ref.Click
        '
        If m_DisattivaEvento Then
            Exit Sub
        End If
        'Aggiorna
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
        '
    End Sub

    ''' <summary>
    ''' Only closes with OK. Settings are sent to the device solely by the apply and adapter
    ''' buttons.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        '
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        '
        Me.Close()
        '
    End Sub

    ''' <summary>
    ''' Closing with Cancel does not undo settings already applied through the apply or adapter
    ''' buttons.
    ''' </summary>
    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        '
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        Me.Close()
        '
    End Sub

End Class
