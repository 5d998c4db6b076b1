' Shows a map control, filling its drawing options and data from the global parameters and the
' global database, with Italian or English labels, ESRI shapefile export and a quit command. The
' constructor lays out the controls, loads the map data through CtrImposta and CtrAggiorna, sets
' the labels and then clears m_DisattivaEvento. OFAggiorna repeats the data load with that flag
' raised, and OnKeyDown returns early while it is set.
Imports System.Windows.Forms
Imports MideVan

Public Class FormMappe

    ''' <summary>
    ''' Starts True so key events are ignored during construction. New clears it at the end, and
    ''' OFAggiorna raises it only for the length of its refresh.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' The field initializer reads the window state before the constructor may maximize the window.
    ''' OnResize then overwrites it only when the state has changed.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState


    Public Sub New()

        ' L'inizializzazione è aggiunta dalla chiamata a 
        ' InitializeComponent.
        InitializeComponent()

        If g_dp.ParGlo(0).ParBoolean(1) Then Me.WindowState = FormWindowState.Maximized

        ' Posizionamento Toolbar
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)

        CtrImposta()

        ' False leaves the current texts as they are unless the language code is en.
        CtrAggiornaLingua(False)

        m_DisattivaEvento = False

        'Scalatura font dipendente dalla risoluzione dello schermo
        If g_dp.ParGlo(0).ParBoolean(2) Then WGui.ScalaFontDpi(Me, 96)

    End Sub
    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property
    ''' <summary>
    ''' Gestione Dati\Opzioni
    ''' </summary>
    Friend Sub OFAggiorna()
        ' The flag is raised before CtrAggiorna and lowered after it, so OnKeyDown skips its work
        ' during the reload.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    Private m_prc As Principale

    Private Sub CtrImposta()

        CtrAggiorna()

    End Sub

    Private Sub CtrAggiorna()

        ' The drawing options are set before MasImpostaDati receives the data.
        c_map.MasOpzioniDisegnoProfilo.UsaColoriTerreno = g_dp.ParGlo(0).ParBoolean(11)


        c_map.MasOpzioniDisegnoProfilo.ColoreNeutro = g_dp.ParGlo(0).ParColor(29)
        c_map.MasOpzioniDisegnoProfilo.ColoreIsoipse = g_dp.ParGlo(0).ParColor(30)

        c_map.MasOpzioniDisegnoProfilo.DisegnaDisgaggio = g_dp.ParGlo(0).ParBoolean(12)
        c_map.MasOpzioniDisegnoProfilo.ColoreDisgaggio = g_dp.ParGlo(0).ParColor(33)

        c_map.MasOpzioniDisegnoIsolinee.ColoreMin = g_dp.ParGlo(0).ParColor(25)
        c_map.MasOpzioniDisegnoIsolinee.ColoreMax = g_dp.ParGlo(0).ParColor(26)

        ' A new profile, terrain list and point list are built from g_db on every call, so each
        ' refresh replaces the data the map held before.
        Dim dpr As New GeoCadutaMassi3D.DatiProfilo
        CalcoliGlob.ImpostaProfilo(g_db, dpr)

        Dim dte As New List(Of GeoCadutaMassi3D.DatiTerreno)
        CalcoliGlob.ImpostaTerreni(g_db, dte)

        Dim listpunti As New List(Of GeoCadutaMassi3D.DatiPuntoDisgaggio)
        CalcoliGlob.ImpostaPuntiDisgaggio(g_db, listpunti, Fis.gn * 100)

        c_map.MasImpostaDati(dpr, dte, listpunti, g_ri.cm2_da)

    End Sub

    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        ' The comparison ignores case, so "EN" also selects English.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
        ' The map control gets the language code whichever branch ran.
        c_map.CodiceLingua = g_dp.CodiceLingua
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        Me.m_stru.Text = "Strumenti"
        Me.m_stru_espshp.Text = "Esporta ESRI Shapefile"
        Me.m_stru_esci.Text = "Esci"
        Me.c_tool_esci.Text = "Esci"
        Me.Text = "Mappe"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        Me.m_stru.Text = "Tools"
        Me.m_stru_espshp.Text = "Export ESRI Shapefile"
        Me.m_stru_esci.Text = "Quit"
        Me.c_tool_esci.Text = "Quit"
        Me.Text = "Maps"
    End Sub
    Private Sub CtrEsportaShp()
        ' Export is skipped when cm2_da is Nothing. This is the same object that CtrAggiorna
        ' passes to the map.
        If g_ri.cm2_da Is Nothing Then Exit Sub
        ImportaEsporta.SalvaFileShpSingolo(g_db, g_ri, False, True, c_salvafile)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If Me.WindowState = m_wsold Then Exit Sub
        m_wsold = Me.WindowState
    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_DisattivaEvento Then Exit Sub
    End Sub
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub
    Private Sub m_stru_espshp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_espshp.Click
        CtrEsportaShp()
    End Sub

    Private Sub m_stru_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_esci.Click
        ' The menu Quit item reuses the toolbar handler, so both commands close the form the same
        ' way.
        c_tool_esci_Click(sender, e)
    End Sub
    Private Sub c_tool_esci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub

End Class
