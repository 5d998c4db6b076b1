' Loads the rockfall impact-model parameters from the global g_db into the c_imp control, and
' copies the edited values back into g_db when the form closes. The constructor runs CtrImposta,
' then CtrAggiorna. CtrAggiorna builds a terrain list, six model data objects (each with an Attivo
' flag) and a list of terrain ids, and passes them all to c_imp.MasImpostaDati. OFAggiorna reloads
' the same way while m_DisattivaEvento is raised. That shared flag starts True, so the key and
' data-changed handlers ignore events until the constructor finishes.
Imports MideVan

Public Class FormRilevati

    '-------------------------------------
    '-------------------------------------
    '---- MEMBRI PRIVATI DELLA CLASSE ----
    '-------------------------------------
    '-------------------------------------
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Captured when the field is initialised, before the constructor body may maximise the form,
    ''' so OnResize sees a change of state on the first resize after that.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState
    ''' <summary>
    ''' Set from outside through FormPrincipale; the shown code only stores and returns it.
    ''' </summary>
    Private m_prc As Principale
    '-------------------------------------
    Sub New()


        '' This call is required by the Windows Form Designer.
        InitializeComponent()

        '
        '' Add any initialization after the InitializeComponent() call.
        If g_dp.ParGlo(0).ParBoolean(enum_ParGeo.PxTuttaLaSchermata) = True Then
            ' A global display parameter opens the form maximised; otherwise the designer's window
            ' state is kept.
            Me.WindowState = FormWindowState.Maximized
        End If

        '' Sposto la toolstrip a sotto l menu
        c_tool.Location = New Point(c_menu.Location.X, c_menu.Location.Y + c_menu.Height)
        '
        ''
        CtrImposta()
        ''
        CtrAggiornaLingua(False)
        '
        m_DisattivaEvento = False
        '
        If g_dp.ParGlo(0).ParBoolean(enum_ParGeo.PxScalare125) = True Then
            ' Runs after the controls are loaded and captioned, so the font scaling applies to the
            ' final layout.
            WGui.ScalaFontDpi(Me, 96)
        End If
    End Sub

    ''' <summary>
    ''' Form principale
    ''' </summary>
    Friend Property FormPrincipale() As Principale
        Get
            '
            Return m_prc
            '
        End Get
        Set(ByVal value As Principale)
            '
            m_prc = value
            '
        End Set
    End Property
    '------------------------------------------------
    Friend Sub OFAggiorna()
        '
        m_DisattivaEvento = True
        ''
        CtrAggiorna()
        ''
        m_DisattivaEvento = False
        '
    End Sub
    ''' <summary>
    ''' Called only from the constructor, while m_DisattivaEvento is still True, so loading data
    ''' cannot trigger the change handlers.
    ''' </summary>
    Private Sub CtrImposta()
        CtrAggiorna()
    End Sub
    Private Sub CtrAggiorna()
        '
        Dim s_terr As New List(Of GeoCadutaMassi3D.DatiTerreno)
        ' One object per impact model. Each is rebuilt from g_db on every refresh, so c_imp always
        ' starts from the stored values.
        Dim m_kart As GeoImpattiMassi.DatiKarTerreno
        Dim m_karc As GeoImpattiMassi.DatiKarCls
        Dim m_bert As GeoImpattiMassi.DatiBerezanTerreno
        Dim m_youngt As GeoImpattiMassi.DatiYoungTerreno
        Dim m_youngr As GeoImpattiMassi.DatiYoungRoccia
        Dim m_youngc As GeoImpattiMassi.DatiYoungCls
        Dim s_terr_id As List(Of Integer)
        ''
        CalcoliGlob.ImpostaTerreni(g_db, s_terr)
        ''
        m_kart = New GeoImpattiMassi.DatiKarTerreno(g_db.rp2_dkt_n, g_db.rp2_dkt_y, g_db.rp2_dkt_e, g_db.rp2_dkt_es)
        m_kart.Attivo = g_db.rp2_dkt_mcat
        m_karc = New GeoImpattiMassi.DatiKarCls(g_db.rp2_dkc_n, g_db.rp2_dkc_y, g_db.rp2_dkc_e, g_db.rp2_dkc_es)
        m_karc.Attivo = g_db.rp2_dkc_mcat
        m_bert = New GeoImpattiMassi.DatiBerezanTerreno(g_db.rp2_dbt_csi, g_db.rp2_dbt_gam)
        m_bert.Attivo = g_db.rp2_dbt_mcat
        m_youngt = New GeoImpattiMassi.DatiYoungTerreno(g_db.rp2_dyt_ks)
        m_youngt.Attivo = g_db.rp2_dyt_mcat
        m_youngr = New GeoImpattiMassi.DatiYoungRoccia(g_db.rp2_dyr_qc, g_db.rp2_dyr_kq)
        m_youngr.Attivo = g_db.rp2_dyr_mcat
        m_youngc = New GeoImpattiMassi.DatiYoungCls(g_db.rp2_dyc_carm, g_db.rp2_dyc_fc, g_db.rp2_dyc_b, g_db.rp2_dyc_tc, g_db.rp2_dyc_kd)
        m_youngc.Attivo = g_db.rp2_dyc_mcat
        ''
        s_terr_id = New List(Of Integer)(g_db.te3_lista_terreni_da_rilevati_())
        ''
        c_imp.MasImpostaDati(s_terr, s_terr_id, g_ri.cm2_da, m_kart, m_karc, m_bert, m_youngt, m_youngr, m_youngc)
        '
    End Sub
    ''' <summary>
    ''' When CodiceLingua is "en" (any case), English captions are always applied. For any other
    ''' code, the Italian captions are written only when forza is True; the constructor passes
    ''' False, so the designer texts stay. c_imp gets the language code in every case.
    ''' </summary>
    Private Sub CtrAggiornaLingua(ByVal forza As Boolean)
        '
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            '
            CtrAggiornaLinguaEn()
            '
        Else
            '
            If forza = True Then
                '
                CtrAggiornaLinguaIt()
                '
            End If
            '
        End If
        ''
        c_imp.CodiceLingua = g_dp.CodiceLingua
        ''
    End Sub
    Private Sub CtrAggiornaLinguaIt()
        '
        m_stru.Text = "Strumenti"
        m_stru_esci.Text = "Esci"
        c_tool_esci.Text = "Esci"
        '
        Me.Text = "Rilevati"
        '

    End Sub
    Private Sub CtrAggiornaLinguaEn()
        '
        m_stru.Text = "Tools"
        m_stru_esci.Text = "Quit"
        c_tool_esci.Text = "Quit"
        '
        Me.Text = "Embankments"
        '

    End Sub
    '-----------------------------------------------------------
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        '
        MyBase.OnResize(e)
        '
        If Me.WindowState <> m_wsold Then
            '
            m_wsold = Me.WindowState
            '

        End If

    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        '
        MyBase.OnResizeEnd(e)
        '

    End Sub
    ''' <summary>
    ''' Returns early while events are disabled.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        '
        MyBase.OnKeyDown(e)
        '
        If (m_DisattivaEvento = True) Then Exit Sub
        '


    End Sub
    ''' <summary>
    ''' Runs after the base handler and copies each model's current values from c_imp back into
    ''' g_db, group by group, in the same order CtrAggiorna reads them.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        '
        MyBase.OnClosing(e)

        '
        g_db.rp2_dkt_mcat = c_imp.MasDatiImpattiKarTerreno.Attivo
        g_db.rp2_dkt_n = c_imp.MasDatiImpattiKarTerreno.N
        g_db.rp2_dkt_y = c_imp.MasDatiImpattiKarTerreno.Y
        g_db.rp2_dkt_e = c_imp.MasDatiImpattiKarTerreno.E
        g_db.rp2_dkt_es = c_imp.MasDatiImpattiKarTerreno.Es

        g_db.rp2_dkc_mcat = c_imp.MasDatiImpattiKarCls.Attivo
        g_db.rp2_dkc_n = c_imp.MasDatiImpattiKarCls.N
        g_db.rp2_dkc_y = c_imp.MasDatiImpattiKarCls.Y
        g_db.rp2_dkc_e = c_imp.MasDatiImpattiKarCls.E
        g_db.rp2_dkc_es = c_imp.MasDatiImpattiKarCls.Es

        g_db.rp2_dbt_mcat = c_imp.MasDatiImpattiBerezanTerreno.Attivo
        g_db.rp2_dbt_csi = c_imp.MasDatiImpattiBerezanTerreno.Csi
        g_db.rp2_dbt_gam = c_imp.MasDatiImpattiBerezanTerreno.Gamma

        g_db.rp2_dyt_mcat = c_imp.MasDatiImpattiYoungTerreno.Attivo
        g_db.rp2_dyt_ks = c_imp.MasDatiImpattiYoungTerreno.Ks

        g_db.rp2_dyr_mcat = c_imp.MasDatiImpattiYoungRoccia.Attivo
        g_db.rp2_dyr_qc = c_imp.MasDatiImpattiYoungRoccia.Qc
        g_db.rp2_dyr_kq = c_imp.MasDatiImpattiYoungRoccia.Kq

        g_db.rp2_dyc_mcat = c_imp.MasDatiImpattiYoungCls.Attivo
        ' The Armato property is stored in the carm field.
        g_db.rp2_dyc_carm = c_imp.MasDatiImpattiYoungCls.Armato
        g_db.rp2_dyc_fc = c_imp.MasDatiImpattiYoungCls.Fc
        g_db.rp2_dyc_b = c_imp.MasDatiImpattiYoungCls.B
        g_db.rp2_dyc_tc = c_imp.MasDatiImpattiYoungCls.Tc
        g_db.rp2_dyc_kd = c_imp.MasDatiImpattiYoungCls.Kd


    End Sub

    ''' <summary>
    ''' Raised by c_imp when a value changes; ignored during loading or refresh because of
    ''' m_DisattivaEvento.
    ''' </summary>
    Private Sub c_bar_ISDatoCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_imp.ISDatoCambiato
        '
        If (m_DisattivaEvento = True) Then Exit Sub
        '

    End Sub

    ''' <summary>
    ''' The menu Quit item routes through the toolbar handler, so both close the form the same way
    ''' and both pass through OnClosing, which saves the values.
    ''' </summary>
    Private Sub m_stru_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_esci.Click
        c_tool_esci_Click(sender, e)
    End Sub

    Private Sub c_tool_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_esci.Click
        Me.Close()
    End Sub

End Class
