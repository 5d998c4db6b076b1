' Builds a 2D slope-stability model from the global data g_db, draws it on the c_cad control, and
' offers toolbar actions to recompute it (optionally mirrored), shift the section plane, export
' the section to IS GeoRocce or save it as DXF. The constructor sets up the CAD layer and the
' texts, then builds the model without analysis and draws it. Every rebuild goes through
' CtrCreaModello followed by CtrDisegnaCad, so the drawing always reflects the current m_mod and
' m_dap pair. The shift buttons also call back the main form through m_prc, so FormPrincipale must
' be set before they are used.
Option Explicit On
Option Strict On

Public Class FormProfilo
    ''' <summary>
    ''' Starts True so that handlers ignore events during construction; the constructor clears it
    ''' after setup, and OFAggiorna raises it again around CtrAggiorna.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Last known window state, refreshed by OnResize whenever the state changes.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    Private m_prc As Principale

    ''' <summary>
    ''' Current profile model; Nothing when creation failed or returned no model.
    ''' </summary>
    Private m_mod As MideVan.GeoStabilitaPendioStrisce
    ''' <summary>
    ''' Analysis results for m_mod; Nothing unless CtrCreaModello ran with calc True and the
    ''' calculation succeeded.
    ''' </summary>
    Private m_dap As MideVan.GeoStabilitaPendioStrisce.DatiAnalisi

    '============================================================================
    ' FUNZIONI GENERALI
    '----------------------------------------------------------------------------
    '============================================================================
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ' placeholder delle proprietà
        m_mod = Nothing
        m_dap = Nothing

        ' massimizza se richiesto
        If g_dp.ParGlo(0).ParBoolean(1) Then
            Me.WindowState = FormWindowState.Maximized
        Else
            ' soltanto per ridisegnare la toolstrip
            Me.WindowState = FormWindowState.Normal
            Me.WindowState = FormWindowState.Maximized
            Me.WindowState = FormWindowState.Normal
        End If

        'Allinea la toolbar
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)

        ' aggiorna i controlli
        CtrImposta()

        ' lingue
        CtrAggiornaLingua(False)
        ' fine setup
        m_DisattivaEvento = False

        If g_dp.ParGlo(0).ParBoolean(2) Then
            ' attiva la scala a 96 dpi
            WGui.ScalaFontDpi(Me, 96)
        End If

        ' disegna lo schema
        CtrCreaModello(False)
        ' The model is built with calc False, so this first drawing receives m_dap as Nothing;
        ' analysis results come only from the toolbar rebuilds, which pass True.
        CtrDisegnaCad(True)
    End Sub

    ''' <summary>
    ''' Setting the main form checks its c_p2d_dis item; assigning Nothing is accepted and touches
    ''' nothing.
    ''' </summary>
    Friend Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
            If Not (m_prc Is Nothing) Then
                m_prc.c_p2d_dis.Checked = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Entry point for the main form to refresh the controls, with events suppressed for the
    ''' duration.
    ''' </summary>
    Friend Sub OFAggiorna()
        ' interruttore
        m_DisattivaEvento = True
        ' imposta i controlli
        CtrAggiorna()
        ' interruttore
        m_DisattivaEvento = False
    End Sub

#Region "Controlli"
    ''' <summary>
    ''' Creates the "Disegno" layer while drawing is suspended; CtrDisegnaCad activates the layer by
    ''' this same name, so the two strings must stay in step.
    ''' </summary>
    Private Sub CtrImposta()
        c_cad.CadSospendiDisegno = True
        c_cad.CadLivelli.Crea("Disegno", False)
        c_cad.CadTrappolaAttiva = False
        c_cad.CadSospendiDisegno = False

        CtrAggiorna()
    End Sub

    Private Sub CtrAggiorna()

    End Sub

    ''' <summary>
    ''' Drawing is suspended while the content is cleared and rebuilt, then resumed; with ott True
    ''' the view is refitted to the new drawing.
    ''' </summary>
    Private Sub CtrDisegnaCad(ByVal ott As Boolean)
        c_cad.CadSospendiDisegno = True
        c_cad.CadSvuotaLivelliEStili()
        ' Reactivates the layer created in CtrImposta so the new graphics land on it.
        c_cad.CadLivelli.Attiva("Disegno")

        ' disegna i grafici dello schema
        Disegni.DisegnaStabilitaPendio(c_cad.CadDisegno, m_mod, m_dap, True, True, True, False, True, MideVan.Geo.MCalPendioEquLimite.CpTauMedio)

        c_cad.CadSospendiDisegno = False

        If ott Then
            c_cad.CadVistaOttimizza()
        End If
    End Sub

    ''' <summary>
    ''' The language code is compared case-insensitively, so "EN" also selects English; with forza
    ''' False any other code leaves the texts as set in the designer.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            CtrAggiornaLinguaEn()
        ElseIf forza Then
            CtrAggiornaLinguaIt()
        End If
    End Sub

    Private Sub CtrAggiornaLinguaIt()
        m_stru.Text = "Strumenti"
        m_stru_esci.Text = "Esci"
        c_tool_esci.Text = "Esci"
        c_tool_agg.Text = "Aggiorna"
        c_tool_spec.Text = "Specchia"
        c_tool_tramen.Text = "Trasla SX"
        c_tool_trapiu.Text = "Trasla DX"
        c_tool_esp_georocce.Text = "Esporta in IS GeoRocce"
        c_tool_saldxf.Text = "Salva DXF"
        Me.Text = "Profilo Sezionato"
    End Sub

    Private Sub CtrAggiornaLinguaEn()
        m_stru.Text = "Tools"
        m_stru_esci.Text = "Quit"
        c_tool_esci.Text = "Quit"
        c_tool_agg.Text = "Update"
        c_tool_spec.Text = "Mirror"
        c_tool_tramen.Text = "Translate SX"
        c_tool_trapiu.Text = "Translate DX"
        c_tool_esp_georocce.Text = "Export in IS GeoRocce"
        c_tool_saldxf.Text = "Save as DXF"
        Me.Text = "Sectioned profile"
    End Sub
#End Region
#Region "funzioni di manipolazione e archiviazione dati"
    ''' <summary>
    ''' Both fields are cleared first, so any failure leaves no stale results tied to a new or
    ''' missing model.
    ''' </summary>
    Private Sub CtrCreaModello(ByVal calc As Boolean)
        ' azzera la proprieta
        m_mod = Nothing
        m_dap = Nothing

        ' crea modello
        Try
            ' crea modello con o senza specchiatura
            m_mod = CreaModelloPendio2D(g_db, True, c_tool_spec.Checked)

            ' controlla
            If m_mod Is Nothing Then
                ' esce
                Exit Sub
            End If
        Catch ex As Exception
            ' On an exception the form ends with no model, and the error text is shown to the
            ' user.
            m_mod = Nothing
            m_dap = Nothing

            ' segnala
            MessageBox.Show("Impossibile generare il profilo." & Environment.NewLine & ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' esce
            Exit Sub
        End Try

        ' se deve calcolare
        If calc Then
            ' esegue il calcolo
            Try
                ' calcola i piani equilibrio limite
                Dim pels() As MideVan.Geo.MCalPendioEquLimite =
                    New MideVan.Geo.MCalPendioEquLimite() {MideVan.Geo.MCalPendioEquLimite.CpTauMedio}
                ' calcola
                m_dap = m_mod.CalcolaFattoriSicurezza(pels)
            Catch ex As Exception
                ' A failed analysis keeps m_mod, so the profile can still be drawn without
                ' results.
                m_dap = Nothing
                ' segnala
                MessageBox.Show("Impossibile eseguire l'analisi." & Environment.NewLine & ex.Message,
                                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds the section data from g_db and writes it as XML to a fixed temporary file in the
    ''' program folder, overwriting any previous one. IS GeoRocce is then started with only the file
    ''' name, so that name must match the one used for nfis. Nothing is launched when the data is
    ''' Nothing or the save fails.
    ''' </summary>
    Private Sub CtrEsportaGeoRocce(ByVal dapia As Boolean)
        ' esporta in georocce
        Dim ds As MideVan.GeoMassi.EstGeoMassiDatiSezione2D = EsportaSezione2d(g_db, dapia)
        ' controlla
        If ds Is Nothing Then
            ' segnala e basta
            MessageBox.Show("Impossibile eseguire l'esportazione.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' stop
            Exit Sub
        End If

        ' percorso temporaneo
        Dim nfis As String = g_dp.DirProgra & "\is_georocce_gm.tmp"
        ' salva il file xml
        Try
            ' salva
            MideVan.XmlConv.XmlFileSalvaOggetto(nfis, ds)
        Catch ex As Exception
            ' segnala
            MessageBox.Show("Impossibile salvare il file " & nfis & "." & Environment.NewLine & ex.Message,
                            g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' stop
            Exit Sub
        End Try

        ' apre georocce passando il file temporaneo Gm (senza percorso)
        g_dp.AvviaModuloProtetto("IS_GeoRocce.exe", MideVan03.Chiave.IndiceModulo.GM, "is_georocce_gm.tmp")
    End Sub

    ''' <summary>
    ''' Draws into a separate CadDisegno instead of the on-screen one, with hatching disabled and a
    ''' different set of drawing flags, so the exported file does not depend on the current view.
    ''' </summary>
    Private Sub CtrSalvaDxf()
        Try
            ' opzioni salava
            Dim opz As MideVan.Cad.OpzEsportaDxf = New MideVan.Cad.OpzEsportaDxf
            opz.EsportaRetini = False

            ' cad di lavoro
            Dim cad As MideVan.CadDisegno = New MideVan.CadDisegno
            ' attiva il livello disegno
            cad.Livelli.Crea("Disegno", True)
            ' The "Disegno" layer is made trappable, selectable and readable before drawing.
            cad.Livelli.StatoIntrappolabile("Disegno") = True
            cad.Livelli.StatoSelezionabile("Disegno") = True
            cad.Livelli.StatoLeggibile("Disegno") = True
            ' disegna i grafici
            DisegnaStabilitaPendio(cad, m_mod, m_dap, True, False, False, False, False,
                                   MideVan.Geo.MCalPendioEquLimite.CpTauMedio)

            ' salva
            g_dp.ProgSalvaDXF(c_salvafile, cad, opz)
        Catch ex As Exception
            ' segnala
            MessageBox.Show("Impossibile salvare il file." & Environment.NewLine & ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region "Gestore Eventi"
    ''' <summary>
    ''' Only records window-state changes; sizing itself is left to the base class.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' lascia gestire da default
        MyBase.OnResize(e)
        ' ricava lo stato
        If Not Me.WindowState = m_wsold Then
            ' salva
            m_wsold = Me.WindowState
        End If
    End Sub

    Protected Overrides Sub OnResizeEnd(ByVal e As EventArgs)
        ' lascia gestire da default
        MyBase.OnResizeEnd(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' lascia gestire da default
        MyBase.OnKeyDown(e)
        ' controllo interruttore
        If m_DisattivaEvento Then
            Exit Sub
        End If
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' lascia gestre da default
        MyBase.OnClosing(e)
    End Sub
#End Region

#Region "Controlli eventi"

    Private Sub c_tool_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_agg.Click
        ' rirea il modello e disegna
        CtrCreaModello(True)
        CtrDisegnaCad(True)
    End Sub

    ''' <summary>
    ''' Takes the same path as Aggiorna; CtrCreaModello reads c_tool_spec.Checked to decide whether
    ''' the profile is mirrored.
    ''' </summary>
    Private Sub c_tool_spec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_spec.Click
        ' rirea il modello e disegna
        CtrCreaModello(True)
        CtrDisegnaCad(True)
    End Sub

    ''' <summary>
    ''' Reads a point c and the normal n of the section plane; if that fails, nothing is shifted or
    ''' redrawn. The plane then moves 50 along the horizontal components of n: with n.u = 1 and n.v
    ''' = 0 it shifts by (50, 0).
    ''' </summary>
    Private Sub c_tool_tramen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_tramen.Click
        Dim c As G3dPunto
        Dim n As G3dVettore
        If Not g_db.se3_cpd_piano_(c, n) Then
            ' stop
            Exit Sub
        End If
        ' trasla il profilo verso sinistra di 50 m 
        g_db.se3_cpd_trasla(50 * n.u, 50 * n.v)

        ' rirea il modello e disegna
        CtrCreaModello(True)
        CtrDisegnaCad(True)

        ' aggiorna la geologia
        m_prc.OFAggiorna(Me)
    End Sub

    ''' <summary>
    ''' Mirror of the left shift: with n.u = 1 and n.v = 0 the plane moves by (-50, 0).
    ''' </summary>
    Private Sub c_tool_trapiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_trapiu.Click
        Dim c As G3dPunto
        Dim n As G3dVettore
        If Not g_db.se3_cpd_piano_(c, n) Then
            ' stop
            Exit Sub
        End If
        ' trasla il profilo verso destra di 50 m 
        g_db.se3_cpd_trasla(-50 * n.u, -50 * n.v)

        ' rirea il modello e disegna
        CtrCreaModello(True)
        CtrDisegnaCad(True)

        ' aggiorna la geologia
        m_prc.OFAggiorna(Me)
    End Sub

    Private Sub c_tool_esp_georocce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_esp_georocce.Click
        ' esporta in IS GeoRocce
        CtrEsportaGeoRocce(True)
    End Sub

    Private Sub c_tool_saldxf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_saldxf.Click
        CtrSalvaDxf()
    End Sub

    Private Sub m_stru_esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_stru_esci.Click
        ' The menu item shares the toolbar's exit logic.
        c_tool_esci_Click(sender, e)
    End Sub

    Private Sub c_tool_esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub
#End Region


End Class
