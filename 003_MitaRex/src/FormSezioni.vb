' Displays and edits the section data held in g_ri.cm2_da through the c_sez control, and keeps the
' main form's temporary 3D preview showing the active section. When a section is selected in code
' or edited by the user, the Principale form set through FormPrincipale clears the temporary
' drawing and draws that section. m_DisattivaEvento mutes c_sez change events while the code
' itself loads data or changes the selection. FormPrincipale must be set before any selection or
' edit, because m_prc is used without a check.
Imports MideVan

Public Class FormSezioni
    ''' <summary>
    ''' Starts True so that change events raised while the constructor fills c_sez are ignored, and
    ''' goes False only after setup.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' The field initializer captures the window state before the constructor body may maximize the
    ''' form.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    Private m_prc As Principale

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        If g_dp.ParGlo(0).ParBoolean(1) Then
            Me.WindowState = FormWindowState.Maximized
        End If
        ' Il tool si posiziona sotto il menu
        c_tool.Location = New System.Drawing.Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)

        ' Imposta ctrmassi
        CtrImposta()
        ' With False, the designer texts stay unless the language is English, because the Italian
        ' texts are only written when forced.
        CtrAggiornaLingua(False)
        m_DisattivaEvento = False
        ' Adatta i font alla risoluzione dpi
        If g_dp.ParGlo(0).ParBoolean(2) Then
            MideVan.WGui.ScalaFontDpi(Me, 96)
        End If
    End Sub

    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(value As Principale)
            m_prc = value
        End Set
    End Property

    Friend Sub OFAggiorna()
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' The event is muted during selection so the preview is redrawn once here, not a second time
    ''' by c_sez_ISDatoCambiato.
    ''' </summary>
    Friend Sub OFSelezionaSezione(ByVal isez As Integer)
        m_DisattivaEvento = True
        c_sez.MasAttivaSezione(isez)
        m_DisattivaEvento = False

        m_prc.CtrDisegnaCad3DTempCancella()
        m_prc.CtrDisegnaCad3DTempSezione(isez)

    End Sub

    Private Sub CtrImposta()
        CtrAggiorna()

    End Sub
    Private Sub CtrAggiorna()
        c_sez.MasImpostaDati(g_ri.cm2_da)
    End Sub
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" also selects English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
        c_sez.CodiceLingua = g_dp.CodiceLingua
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        m_stru.Text = "Strumenti"
        m_stru_esci.Text = "Esci"
        c_tool_esci.Text = "Esci"
        ' ---------------------------------------------------
        Me.Text = "Sezioni"

    End Sub
    Private Sub CtrAggiornaLinguaEn()
        m_stru.Text = "Tools"
        m_stru_esci.Text = "Quit"
        c_tool_esci.Text = "Quit"
        ' ---------------------------------------------------
        Me.Text = "Sections"

    End Sub
    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        If Me.WindowState <> m_wsold Then
            m_wsold = Me.WindowState
        End If
    End Sub

    Protected Overrides Sub OnResizeEnd(e As EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Protected Overrides Sub OnClosing(e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

    ''' <summary>
    ''' Handles user edits only; programmatic updates are filtered out by the flag.
    ''' </summary>
    Private Sub c_sez_ISDatoCambiato(sender As Object, e As System.EventArgs) Handles c_sez.ISDatoCambiato
        If m_DisattivaEvento Then Exit Sub
        m_prc.CtrDisegnaCad3DTempCancella()
        m_prc.CtrDisegnaCad3DTempSezione(c_sez.MasSezioneAttiva)
    End Sub

    Private Sub m_stru_esci_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_esci.Click
        c_tool_esci_Click(sender, e)
    End Sub

    Private Sub c_tool_esci_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub

End Class
