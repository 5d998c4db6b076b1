''' <summary>
''' Loads the data in g_ri.cm2_da into the c_tra control and keeps the main form's temporary 3D
''' drawing in step with the active trajectory. m_DisattivaEvento is raised whenever the form itself
''' fills or reselects the control, so ISDatoCambiato does not redraw during those changes.
''' OFSelezionaTraiettoria then redraws explicitly once the flag is cleared. FormPrincipale must be
''' assigned before any selection or data-change event, because both paths call into m_prc. The menu
''' also offers shapefile export and quit.
''' </summary>
Public Class FormTraiettorie
    ''' <summary>
    ''' Starts True so that events raised while the constructor fills the control are ignored; the
    ''' constructor clears it once setup is done.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Holds the last seen window state, so OnResize can tell a state change from an ordinary
    ''' resize.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    Private m_prc As Principale

    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        If g_dp.ParGlo(0).ParBoolean(1) Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' Places the toolbar right under the menu strip, for example a menu at Y 0 with height 24
        ' puts the toolbar at Y 24.
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)
        ' Aggiungere le parti dell'inizializzazione dopo la chiamata a InitializeComponent().
        CtrImposta()
        CtrAggiornaLingua(False)
        ' From here on, edits made in c_tra trigger redraws in the main form.
        m_DisattivaEvento = False
        If g_dp.ParGlo(0).ParBoolean(2) Then
            ' Font scaling is requested with 96 as the reference value, and only when the global
            ' option ParBoolean(2) is set.
            MideVan.WGui.ScalaFontDpi(Me, 96)
        End If
    End Sub

    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal p_prc As Principale)
            m_prc = p_prc
        End Set
    End Property

    ''' <summary>
    ''' Reloads the control from g_ri.cm2_da while suppressing ISDatoCambiato, so a refresh does not
    ''' redraw the 3D view.
    ''' </summary>
    Friend Sub OFAggiorna()
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    Friend Sub OFSelezionaTraiettoria(ByVal itr As Integer)
        m_DisattivaEvento = True

        c_tra.MasAttivaTraiettoria(itr)

        m_DisattivaEvento = False
        ' The redraw is done here by hand because the selection change above was made with events
        ' suppressed.
        m_prc.CtrDisegnaCad3DTempCancella()
        m_prc.CtrDisegnaCad3DTempTraiettoria(itr)
    End Sub

    Private Sub CtrImposta()
        CtrAggiorna()
    End Sub

    Private Sub CtrAggiorna()
        c_tra.MasImpostaDati(g_ri.cm2_da)
    End Sub

    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza Then
                CtrAggiornaLinguaIt()
            End If
        End If
        ' The control receives the language code in every case, not only for English.
        c_tra.CodiceLingua = g_dp.CodiceLingua
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        Me.m_stru.Text = "Strumenti"
        Me.m_stru_esci.Text = "Esci"
        Me.c_tool_esci.Text = "Esci"
        Me.Text = "Traiettorie"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        Me.m_stru.Text = "Tools"
        Me.m_stru_esci.Text = "Quit"
        Me.c_tool_esci.Text = "Quit"
        Me.Text = "Paths"
    End Sub

    Private Sub CtrEsportaShp()
        ' With no data loaded there is nothing to export, and the method returns without any
        ' message.
        If g_ri.cm2_da Is Nothing Then
            Exit Sub
        End If
        ImportaEsporta.SalvaFileShpSingolo(g_db, g_ri, True, False, c_salvafile)
    End Sub

#Region " Eventi form "
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Only a change of window state, such as maximizing, updates m_wsold; plain resizes leave
        ' it unchanged.
        If Me.WindowState = m_wsold Then
            Exit Sub
        End If
        m_wsold = Me.WindowState
    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        If m_DisattivaEvento Then
            Exit Sub
        End If


    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

#End Region

#Region " Eventi cntr "

    Private Sub c_tra_ISDatoCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tra.ISDatoCambiato
        If m_DisattivaEvento Then
            Exit Sub
        End If

        m_prc.CtrDisegnaCad3DTempCancella()
        ' Clears the previous temporary drawing first, then draws only the trajectory now active
        ' in the control.
        m_prc.CtrDisegnaCad3DTempTraiettoria(c_tra.MasTraiettoriaAttiva)
    End Sub

#End Region

#Region " Eventi menu' "

    Private Sub m_stru_espshp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_espshp.Click
        CtrEsportaShp()
    End Sub
    Private Sub m_stru_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_esci.Click
        ' The menu quit command reuses the toolbar handler, so both close the form the same way.
        c_tool_esci_Click(sender, e)
    End Sub
    Private Sub c_tool_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub


#End Region


End Class
