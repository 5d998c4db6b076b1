''' <summary>
''' Shows a form hosting the c_zod control, whose drawing options and language follow the global
''' parameter set g_dp.ParGlo(0) and whose data comes from g_ri.cm2_da. The constructor reads the
''' window-state and font-scaling flags, places the toolbar, loads the control through CtrImposta
''' and CtrAggiorna, then sets the menu texts. Other code can hand the form a Principale through
''' FormPrincipale and can call OFAggiorna to push changed parameters into the control again. While
''' m_DisattivaEvento is True, OnKeyDown returns early; the flag is raised during construction and
''' during each OFAggiorna refresh.
''' </summary>
Public Class FormDistacco
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Holds the last window state seen; OnResize overwrites it only when the state has changed.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    Private m_prc As Principale
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If g_dp.ParGlo(0).ParBoolean(1) = True Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' Puts the toolbar directly below the menu strip, at the menu's left edge.
        Me.c_tool.Location = New Point(Me.c_menu.Location.X, Me.c_menu.Location.Y + Me.c_menu.Height)
        CtrImposta()
        CtrAggiornaLingua(False)

        ' Cleared only after the control and texts are set up, so work done during initialization
        ' runs with the flag still raised.
        m_DisattivaEvento = False

        If g_dp.ParGlo(0).ParBoolean(2) = True Then
            ' Runs last, so font scaling applies to the finished layout and texts, with 96 DPI as
            ' the base.
            MideVan.WGui.ScalaFontDpi(Me, 96)
        End If

    End Sub
    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property
    Friend Sub OFAggiorna()

        ' Raised around the refresh so that OnKeyDown returns early while the control is being
        ' reloaded.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False

    End Sub
    ' **************************************************
    ' Funzioni per il controllo
    ' **************************************************
    Private Sub CtrImposta()

        CtrAggiorna()

    End Sub
    Private Sub CtrAggiorna()

        ' Every drawing option is copied from the global parameters before MasImpostaDati, so the
        ' options are already set when the data is handed over.
        With Me.c_zod
            .MasOpzioniDisegnoProfilo.AttivaLuceTerreno = g_dp.ParGlo(0).ParBoolean(19)
            .MasOpzioniDisegnoProfilo.UsaColoriTerreno = g_dp.ParGlo(0).ParBoolean(11)
            .MasOpzioniDisegnoProfilo.ColoreNeutro = g_dp.ParGlo(0).ParColor(29)
            .MasOpzioniDisegnoProfilo.DisegnaBordi = g_dp.ParGlo(0).ParBoolean(17)
            .MasOpzioniDisegnoProfilo.ColoreBordi = g_dp.ParGlo(0).ParColor(39)
            .MasOpzioniDisegnoProfilo.DisegnaIsoipse = g_dp.ParGlo(0).ParBoolean(16)
            .MasOpzioniDisegnoProfilo.ColoreIsoipse = g_dp.ParGlo(0).ParColor(30)
            .MasOpzioniDisegnoProfilo.DisegnaDisgaggio = g_dp.ParGlo(0).ParBoolean(12)
            .MasOpzioniDisegnoProfilo.ColoreDisgaggio = g_dp.ParGlo(0).ParColor(33)
            .MasOpzioniDisegnoZonazione.DisegnaPuntoMedioDistacco = g_dp.ParGlo(0).ParBoolean(21)
            .MasOpzioniDisegnoZonazione.ColorePuntoMedioDistacco = g_dp.ParGlo(0).ParColor(47)
            .MasOpzioniDisegnoZonazione.DisegnaPuntoMedioArresto = g_dp.ParGlo(0).ParBoolean(22)
            .MasOpzioniDisegnoZonazione.ColorePuntoMedioArresto = g_dp.ParGlo(0).ParColor(48)
            .MasOpzioniDisegnoZonazione.DisegnaPuntiArresto = g_dp.ParGlo(0).ParBoolean(23)
            .MasOpzioniDisegnoZonazione.ColorePuntiArresto = g_dp.ParGlo(0).ParColor(51)
            .MasOpzioniDisegnoZonazione.ColoreMin = g_dp.ParGlo(0).ParColor(49)
            .MasOpzioniDisegnoZonazione.ColoreMax = g_dp.ParGlo(0).ParColor(50)
            .MasImpostaDati(g_ri.cm2_da)
        End With
    End Sub
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The third argument makes the comparison ignore case, so "EN" also selects English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            ' The Italian texts are written only when forced; the constructor passes False, so a
            ' non-English language keeps the designer texts.
            If forza = True Then
                CtrAggiornaLinguaIt()
            End If
        End If
        ' Runs in every branch, so the control follows the language code even when no form text
        ' was changed.
        Me.c_zod.CodiceLingua = g_dp.CodiceLingua

    End Sub
    Private Sub CtrAggiornaLinguaIt()

        m_stru.Text = "Strumenti"
        m_stru_espshp.Text = "Esporta ESRI Shapefile"
        m_stru_esci.Text = "Esci"
        c_tool_esci.Text = "Esci"

        Me.Text = "Mappe"

    End Sub
    Private Sub CtrAggiornaLinguaEn()

        m_stru.Text = "Tools"
        m_stru_espshp.Text = "Export ESRI Shapefile"
        m_stru_esci.Text = "Quit"
        c_tool_esci.Text = "Quit"

        Me.Text = "Maps"

    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)

        MyBase.OnResize(e)
        If Me.WindowState <> m_wsold Then
            m_wsold = Me.WindowState
        End If

    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_DisattivaEvento = True Then Exit Sub

    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

    End Sub

    Private Sub m_stru_espshp_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_espshp.Click
    End Sub

    Private Sub m_stru_esci_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_esci.Click
        ' The menu item calls the toolbar handler, so both close the form through the same path.
        Me.c_tool_esci_Click(sender, e)
    End Sub

    Private Sub c_tool_esci_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub
End Class
