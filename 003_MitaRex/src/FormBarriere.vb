' Shows barrier data from g_ri in the c_bar control and, when a barrier is chosen, draws it as a
' temporary shape in the main form's 3D CAD view. The flag m_DisattivaEvento is raised whenever
' code changes c_bar itself, so c_bar's change event redraws only for user picks. FormPrincipale
' must be assigned before a selection or change reaches the drawing calls. The constructor sets up
' the layout, loads the data and applies the language before it enables events.
Imports MideVan

Public Class FormBarriere
    ''' <summary>
    ''' Starts True so that change events raised while the constructor fills c_bar are ignored; the
    ''' constructor clears it at the end.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    Private m_wsold As FormWindowState
    Private m_prc As Principale
#Region "Finestra"
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().
        '       --- configura ---
        m_wsold = Me.WindowState
        ' Maximizes at startup only when this global boolean parameter is set.
        If g_dp.ParGlo(0).ParBoolean(1) Then
            Me.WindowState = FormWindowState.Maximized
        End If
        '       --- configura ---
        c_tool.Location = New Point(c_menu.Location.X, _
                                    c_menu.Location.Y + c_menu.Height)
        '       --- aggiorna ---
        CtrImposta()
        '       --- aggiorna lingua ---
        CtrAggiornaLingua(False)
        '       --- eventi attivi ---
        m_DisattivaEvento = False
        '       --- scala font dpi ---
        If g_dp.ParGlo(0).ParBoolean(2) Then
            WGui.ScalaFontDpi(Me, 96)
        End If

    End Sub
    ''' <summary>
    ''' m_prc is Nothing until this is set, so the drawing calls in OFSelezionaBarriera and the
    ''' change handler need it first.
    ''' </summary>
    Friend Property FormPrincipale As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property
#End Region
    Friend Sub OFAggiorna()
        ' Suppresses redraws from change events that c_bar raises while it reloads data.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Friend Sub OFSelezionaBarriera(ByVal ibr As Integer, ByVal ipt As Integer)
        ' Maps the (barrier, point) pair to a c_bar index; the change handler maps it back with
        ' ba3_modulo_da_indice.
        Dim i As Integer = g_db.ba3_indice_modulo_(ibr, ipt)
        m_DisattivaEvento = True
        c_bar.MasAttivaBarriera(i)
        m_DisattivaEvento = False
        ' Events were suppressed during activation, so the old temporary drawing is cleared and
        ' the new one drawn here.
        m_prc.CtrDisegnaCad3DTempCancella()
        m_prc.CtrDisegnaCad3DTempBarriera(ibr, ipt)
    End Sub
    Private Sub CtrImposta()
        '       --- aggiorna ---
        CtrAggiorna()
    End Sub
    Private Sub CtrAggiorna()
        c_bar.MasImpostaDati(g_ri.cm2_da)
    End Sub
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' English labels are applied for "en" in any case; otherwise Italian labels are set only
        ' when forza is True, which the constructor does not pass.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        Else
            If forza = True Then
                CtrAggiornaLinguaIt()
            End If
        End If
        c_bar.CodiceLingua = g_dp.CodiceLingua
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        '       --- controlli ---
        'info
        m_stru.Text = "Strumenti"
        m_stru_esci.Text = "Esci"
        c_tool_esci.Text = "Esci"
        Me.Text = "Barriere"
    End Sub
    Private Sub CtrAggiornaLinguaEn()
        '       --- controlli ---
        'info
        m_stru.Text = "Tools"
        m_stru_esci.Text = "Quit"
        c_tool_esci.Text = "Quit"
        Me.Text = "Barriers"
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        'modifica
        If Me.WindowState <> m_wsold Then
            m_wsold = Me.WindowState
        End If
    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_DisattivaEvento = True Then
            Exit Sub
        End If
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub
    Private Sub c_bar_ISDatoCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar.ISDatoCambiato
        If m_DisattivaEvento = True Then
            Exit Sub
        End If
        Dim ibr As Integer
        Dim ipt As Integer
        ' Gets the barrier and point of the active c_bar entry.
        g_db.ba3_modulo_da_indice(c_bar.MasBarrieraAttiva, _
                                  ibr, ipt)
        '       --- disegna CAD 3D ---
        m_prc.CtrDisegnaCad3DTempCancella()
        m_prc.CtrDisegnaCad3DTempBarriera(ibr, ipt)
    End Sub

    Private Sub m_stru_esci_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_esci.Click
        ' Routes the menu's quit through the toolbar handler so both close the form the same way.
        c_tool_esci_Click(sender, e)
    End Sub
    Private Sub c_tool_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub
End Class
