Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports MideVan
Imports TorreVik
Imports Xunit

''' <summary>
''' La scheda dei risultati della finestra principale dopo Calcolo > Avvio analisi sul muro di un
''' lavoro nuovo (con i ferri dello schema 1 e la spinta attiva, cosi' che l'analisi non chieda
''' nulla).
''' </summary>
Public Class RisultatiTests

    ''' <summary>
    ''' La finestra aperta (senza il benvenuto), analizzata dal menu, sulla scheda dei risultati;
    ''' prima dell'analisi, se data, un'azione sui dati del lavoro.
    ''' </summary>
    Private Shared Function Analizzata(Optional ByVal prima As Action = Nothing) As Principale
        Dim prc As Principale = FinestraPrincipale()
        Using sch As New SchemiInseriscii
            sch.FormPrincipale = prc
            sch.Show()
            sch.c_lstsch.SelectedIndex = 0
            sch.Button1.PerformClick()
        End Using
        If prima IsNot Nothing Then prima()
        FEM_temp_ka = True
        prc.AvvioAnalisiToolStripMenuItem.PerformClick()
        prc.TabControl1.SelectedTab = prc.TabPage10
        Return prc
    End Function

    ''' <summary>Quanti elementi ha il livello del disegno della finestra principale.</summary>
    Private Shared Function Elementi(ByVal prc As Principale, ByVal livello As String) As Integer
        Dim dis As ICadDisegno = prc.cad_principale.CadDisegno
        Dim il As Integer = dis.Livelli.IndiceDi(livello)
        Return dis.Elementi.Where(Function(el) el.Livello = il).Count()
    End Function

    Private Shared Sub Chiudi(ByVal prc As Principale)
        prc.Timer1.Stop()
        prc.Timer2.Stop()
        prc.Dispose()
    End Sub

    ''' <summary>Dopo l'analisi la casella delle forze sul fusto si sceglie e ne disegna il grafico.</summary>
    <Fact>
    Public Sub VistaForze_DopoLAnalisi_SiSceglieESiDisegna()
        Dim prc As Principale = Analizzata()
        Try
            Assert.True(prc.cb_ris_elv_F.CanSelect)
            Dim n As Integer = Elementi(prc, "Ris")
            prc.cb_ris_elv_F.Checked = True
            Assert.True(Elementi(prc, "Ris") > n)
        Finally
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' La sezione del fusto si apre dal bottone della barra degli strumenti, col puntatore sul
    ''' bottone e quindi fuori dai profili del muro: la sezione si disegna senza il segno della quota
    ''' sul disegno principale.
    ''' </summary>
    <Fact>
    Public Sub SezioneFusto_DalBottone_SiApre()
        Dim prc As Principale = Analizzata()
        ' un errore in un evento di una finestra arriva qui invece che al dialogo degli errori
        Dim errore As Exception = Nothing
        Dim th As Threading.ThreadExceptionEventHandler = Sub(s, e) errore = e.Exception
        AddHandler Application.ThreadException, th
        Try
            Dim b As Drawing.Rectangle = prc.bt_visualizza.Bounds
            Cursor.Position = prc.ToolStrip1.PointToScreen(New Drawing.Point(b.X + b.Width \ 2, b.Y + b.Height \ 2))
            prc.bt_visualizza.PerformClick()
            Assert.Null(errore)
            Dim mv As Menu_Vis = prc.OwnedForms.OfType(Of Menu_Vis)().Single()
            Assert.True(mv.Visible)
            Assert.True(mv.cad.CadDisegno.Elementi.Count > 0)
            Assert.Equal(0, Elementi(prc, "Temporaneo"))
        Finally
            RemoveHandler Application.ThreadException, th
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' Con la maglia dei centri data nel suo dialogo, il bottone della stabilita' globale dei
    ''' risultati disegna le superfici di scorrimento.
    ''' </summary>
    <Fact>
    Public Sub StabilitaGlobale_DalBottoneDeiRisultati_SiDisegna()
        Dim prc As Principale = Analizzata()
        Try
            Using f As New StabPendio
                f.FormPrincipale = prc
                f.Show()
                f.bt_crea.PerformClick()
                f.bt_proponi.PerformClick()
                f.bt_cnf.PerformClick()
            End Using
            prc.cb_ris_stab.PerformClick()
            Assert.True(Elementi(prc, "StabPendio") > 0)
        Finally
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' Le deformazioni animate partono dal loro bottone e ridisegnano la deformata anche con la
    ''' spinta a riposo senza vincolo, il cui avviso esce solo all'analisi.
    ''' </summary>
    <Fact>
    Public Sub DeformazioniAnimate_PartonoESiDisegnano()
        Dim prc As Principale = Analizzata()
        Try
            FEM_temp_ka = False
            prc.cad_principale.CadLivelli.Attiva("DEF")
            prc.cad_principale.CadSvuotaLivelloAttivo()
            prc.Button17.PerformClick()
            Assert.True(timer_defo)
            Assert.True(Elementi(prc, "DEF") > 0)
            prc.Button21.PerformClick()
            Assert.False(timer_defo)
        Finally
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' Il bottone che compare sul riassunto delle verifiche apre la sua tabella, con le verifiche
    ''' che l'analisi ha fatto.
    ''' </summary>
    <Fact>
    Public Sub RiassuntoVerifiche_SiApreConLeVerifiche()
        Dim prc As Principale = Analizzata()
        Try
            ' il bottone compare quando il puntatore e' sul riassunto
            prc.Timer1.Stop()
            prc.bt_riassverpiu.Visible = True
            prc.bt_riassverpiu.PerformClick()
            Dim rv As RiassVer = prc.OwnedForms.OfType(Of RiassVer)().Single()
            Assert.True(rv.Visible)
            ' la pagina che la tabella mostra (il browser di Mono non la carica)
            Dim testo As String = File.ReadAllText(Path.Combine(Path.GetTempPath(), String.Format("rel_{0}_{1}.html", Process.GetCurrentProcess().Id, rv.WebBrowser1.GetHashCode())))
            Assert.Contains("scorrimento", testo)
            Assert.Contains("Fusto(presso-flessione)", testo)
        Finally
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' Il sisma dato nel suo dialogo (Dati > Sisma: attivo, kh e kv manuali, kh = 0.1, Conferma)
    ''' entra nell'analisi del menu: ai casi proposti in automatico si aggiungono quelli sismici, e
    ''' la spinta del caso SLV supera quella del caso caratteristico.
    ''' </summary>
    <Fact>
    Public Sub Sisma_DalDialogo_DaICasiSismiciEUnaSpintaMaggiore()
        Dim prc As Principale = Analizzata(Sub()
                                               Using f As New SismaNTC
                                                   f.Show()
                                                   f.Cb_sisma_si.Checked = True
                                                   f.rbeta_1.Checked = True
                                                   f.rb_2.Checked = True
                                                   f.c_khv.Text = "0.1"
                                                   f.Button1.PerformClick()
                                               End Using
                                           End Sub)
        Try
            Dim slv As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.SLV)
            Dim rara As Integer = Array.IndexOf(CAS1_tipo, tipo_cas.Caratteristica)
            Assert.InRange(slv, 0, CAS1_num - 1)
            Assert.True(RIS_FT_att_H(slv) > RIS_FT_att_H(rara))
        Finally
            Chiudi(prc)
        End Try
    End Sub

    ''' <summary>
    ''' La relazione delle verifiche strutturali scrive le resistenze nell'unita' delle intestazioni
    ''' (kN, kN·m), una volta per casella: quelle a taglio del fusto con le staffe e quelle della
    ''' fondazione (momento negativo e taglio), non i valori interni in daN e daN·cm.
    ''' </summary>
    <Fact>
    Public Sub RelazioneVerifiche_ResistenzeNellUnitaDelleIntestazioni()
        Avvio()
        ' staffe nel fusto: un tratto alto quanto il fusto, 4 bracci di 8 mm a passo 20
        fe_stf_si = True
        fe_stf_numTratti = 1
        fe_stf_altTratti(0) = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        fe_stf_numB_T(0) = 4
        fe_stf_pasS_T(0) = 20
        fe_stf_diam_T(0) = 0.8
        Calcola()
        Dim rl As New RelRelazione
        Relazione.Cap_VerStr(rl, "it", g_dp.UnitaMisura)
        Dim f As String = Path.Combine(m_dir, "verifiche_resistenze.html")
        Rel.GeneraHtml(rl, f)
        Dim testo As String = File.ReadAllText(f)
        Dim mNeg As Double = Enumerable.Range(0, RIS_num_fnd).Min(Function(r) RIS_sol_fnd_SMomResNeg(r, 0))
        For Each v As KeyValuePair(Of Double, UMisConvenzioni.Tipologia) In {
                New KeyValuePair(Of Double, UMisConvenzioni.Tipologia)(RIS_sol_elv_STagVrcd(1, 0), UMisConvenzioni.Tipologia.Forza),
                New KeyValuePair(Of Double, UMisConvenzioni.Tipologia)(RIS_sol_elv_STagVrsd(1, 0), UMisConvenzioni.Tipologia.Forza),
                New KeyValuePair(Of Double, UMisConvenzioni.Tipologia)(RIS_sol_fnd_STagRes(1, 0), UMisConvenzioni.Tipologia.Forza),
                New KeyValuePair(Of Double, UMisConvenzioni.Tipologia)(mNeg, UMisConvenzioni.Tipologia.Momento)}
            Assert.DoesNotContain(Math.Round(v.Key, 1).ToString, testo)
            Assert.Contains(g_dp.UnitaMisura.TestoNumero(v.Key, v.Value, UMis.OpzTesto.Predefinito.OpzioniNumero), testo)
        Next
    End Sub

    ''' <summary>
    ''' Il riquadro del grafico del taglio sul fusto e' largo quanto il passo tra i grafici
    ''' (larghezza piu' distanza delle opzioni) anche con valori diversi da quelli di partenza.
    ''' </summary>
    <Fact>
    Public Sub GraficoTaglioFusto_IlRiquadroSegueLaLarghezzaDeiGrafici()
        Avvio()
        Calcola()
        opz_larg_grafici = 60
        opz_dist_grafici = 20
        Try
            Dim dis As New CadDisegno
            PreparaTuttiILayerDelMinicad(dis)
            Disegni.DisegnaSollecitazioni_elv_Tag(dis, 0, 0, "it", False)
            Dim riquadro As CadElemento = dis.Elementi.Single(Function(el) el.Colore.ToArgb() = Drawing.Color.Red.ToArgb())
            Assert.Equal(80, riquadro.Limiti().Base, 6)
        Finally
            opz_larg_grafici = 100
            opz_dist_grafici = 50
        End Try
    End Sub

End Class
