Imports System.IO
Imports p_gest.gest
Imports Xunit

''' <summary>
''' Il programma parte dietro il controllo della password (che rifiuta sempre): Avvio ripete
''' quello che Form1_Load fa prima e dopo il controllo, sulla copia della cartella radice del
''' programma 3D. Il pilastro di prova e' quello di un lavoro nuovo (due aste 30x30, qui alte 250) con un caso
''' per ogni tipo di verifica.
''' </summary>
Public Class PilastroTests

    Private Shared avviato As Boolean

    Private Shared Function Pr() As Principale
        Return Global.My.MyProject.Forms.Principale
    End Function

    Private Shared Sub Avvio()
        Dim k, ris As Integer
        Dim radice As String = Path.Combine(Path.GetTempPath(), "pilastro_" & Guid.NewGuid().ToString("N"))
        Dim sorgente As String = AppContext.BaseDirectory

        If avviato Then Return
        Do Until Directory.Exists(Path.Combine(sorgente, "stubs", "host", "root"))
            sorgente = Path.GetDirectoryName(sorgente.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        sorgente = Path.Combine(sorgente, "stubs", "host", "root")
        For Each d As String In Directory.GetDirectories(sorgente, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(d.Replace(sorgente, radice))
        Next
        For Each f As String In Directory.GetFiles(sorgente, "*", SearchOption.AllDirectories)
            File.Copy(f, f.Replace(sorgente, radice))
        Next

        ' prima del controllo
        dgr(1) = New dbGrafico_cond(0, 1000, 1000, 1000, 1000, 500, 50, 10, 10, 10, 10)
        dgr(0) = New dbGrafico_cond(0, 32000, 32000, 2000, 2000, 1000, 50, 10, 10, 10, 10)
        For k = 0 To 50
            pi3(k) = New daltedor.sezioni_database(10, 100)
        Next
        impostacolsfondo(dgr(0), Pr.lonDis_c)
        impostacolsfondo(dgr(1), Pr.sezdis_c)
        Pr.finImposta(1)
        rl2_messaggiInizializza()
        For k = 0 To UBound(fse)
            fse(k) = New ferriInSezione
        Next
        For k = 0 To UBound(fT1)
            fT1(k) = New pilStaffeTipo
        Next
        DatiCnd = "|diroot=" & radice & "|"
        Assert.Equal(1, Gestionale.ge3_DefinisciGenerali("PILASTRO", "PI", "18"))
        Gestionale.ge3_DefinisciCartelleDefault(DatiCnd, ris)
        Assert.Equal(1, ris)
        gn1_relaz_tmp = Gestionale.ge2_dir.dirTem & "\pi_rel_tmp.txt"
        ' dopo il controllo
        Gestionale.ge4_DatiDaRigaComando(DatiCnd)
        GenparRiempi(ris)
        Assert.Equal(1, ris)
        MaterCA08Riempi(ris)
        Assert.Equal(1, ris)
        mdp = New grbC_modello(Gestionale.ge2_dir.dirCus & "\cad2dmodello.grb")
        riempiStiliTesto(ris)
        fg1_leggiStiliTesto(ris)
        riempiStiliQuota(ris)
        fg1_leggiStiliQuota(1)
        Pr.fm1_nuovolavoro(1)
        avviato = True
    End Sub

    ''' <summary>Un caso di carico con un sestetto uguale per ogni asta e per i tre campi.</summary>
    Private Shared Sub Caso(ByVal tipo As String, ByVal N As Double, ByVal My_ As Double, ByVal Mz As Double, ByVal V As Double)
        Dim punast, puncam As Integer
        pcs_nom3d(pcs_nrocas) = pcs_nrocas + 1
        pcs_nroses(pcs_nrocas) = 1
        pcs_descr(pcs_nrocas) = tipo
        pcs_infagg(pcs_nrocas) = "|TIPOVER=" & tipo & "|"
        For punast = 0 To pi2_nroast - 1
            po1_puncas(po1_nrosol) = pcs_nrocas
            po1_punses(po1_nrosol) = 0
            po1_punast(po1_nrosol) = punast
            For puncam = 0 To 2
                po1_Fx(po1_nrosol, puncam) = N
                po1_Fy(po1_nrosol, puncam) = V
                po1_Fz(po1_nrosol, puncam) = V
                po1_Rx(po1_nrosol, puncam) = 0
                po1_Ry(po1_nrosol, puncam) = My_
                po1_Rz(po1_nrosol, puncam) = Mz
            Next
            po1_nrosol += 1
        Next
        pcs_nrocas += 1
    End Sub

    Private Shared Sub PilastroDiProva(ByVal N As Double)
        Avvio()
        Pr.fm1_nuovolavoro(1)
        nr1_zonasismica = 0
        For punast As Integer = 0 To pi2_nroast - 1
            pi2_lunast(punast) = 250
            pi2_lp_ger(punast) = 250
        Next
        pcs_nrocas = 0
        po1_nrosol = 0
        Caso("slu", N, 2000, 1500, 500)
        Caso("rara", N / 1.4, 1400, 1000, 350)
        Caso("freq", N / 1.5, 1200, 900, 300)
        Caso("qperm", N / 1.6, 1000, 800, 250)
        pc2_splitta_infagg()
        Pr.impostazioniInizialiPannelli()
    End Sub

    <Fact>
    Public Sub ProgettoEVerificaDelPilastro()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        Assert.True(fse(0).nroFer >= 4)
        Assert.True(ra1_presente(0) >= ra1_minimo(0))

        Pr.verificaTutto(ritorno)
        Assert.Equal(1, ritorno)
        Assert.Equal(1, rl1_verificato)

        ' lo stesso pilastro armato come sopra non regge un carico dieci volte maggiore
        For i As Integer = 0 To po1_nrosol - 1
            For puncam As Integer = 0 To 2
                po1_Fx(i, puncam) *= 10
            Next
        Next
        Pr.verificaTutto(ritorno)
        Assert.Equal(1, ritorno)
        Assert.Equal(0, rl1_verificato)
    End Sub

    Private Shared Function EntitaDisegnate() As Integer
        Return dgr(0).nrolin + dgr(0).nrotes
    End Function

    <Fact>
    Public Sub DeformataAccesaESpentaCambiaIlDiagramma()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        Pr.solvis_c.Checked = True
        Pr.solCas_c.SelectedIndex = 0
        Pr.deform_c.Checked = False
        Dim senza As Integer = EntitaDisegnate()

        Pr.deform_c.Checked = True
        Dim con As Integer = EntitaDisegnate()
        Assert.True(con > senza)

        Pr.deform_c.Checked = False
        Assert.Equal(senza, EntitaDisegnate())
    End Sub

    <Fact>
    Public Sub SalvaERiapreGliStessiDati()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        ' il nome come lo danno i dialoghi dei file sotto Mono, con "/" soltanto
        Dim nomfil As String = Gestionale.ge2_dir.dirlav.Replace("\", "/") & "/prova.pls"
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        Dim nroFer As Integer = fse(1).nroFer
        Dim Dfer As Double = fse(1).Dfer(0)
        Dim Zfer As Double = fse(1).Zfer(2)
        Dim passo As Double = pi2_pasStC(0, 1)
        Dim Fx As Double = po1_Fx(po1_nrosol - 1, 2)

        Using Sceglie(nomfil)
            Pr.m_filSalvConNome.PerformClick()
        End Using
        Pr.fm1_nuovolavoro(1)
        pi2_lunast(0) = 350
        po1_nrosol = 0
        Using Sceglie(nomfil)
            Pr.m_filApri.PerformClick()
        End Using

        Assert.Equal(2, pi2_nroast)
        Assert.Equal(250.0, pi2_lunast(0))
        Assert.Equal(4, pcs_nrocas)
        Assert.Equal("qperm", pcs_tipver(3))
        Assert.Equal(8, po1_nrosol)
        Assert.Equal(Fx, po1_Fx(po1_nrosol - 1, 2))
        Assert.Equal(nroFer, fse(1).nroFer)
        Assert.Equal(Dfer, fse(1).Dfer(0))
        Assert.Equal(Zfer, fse(1).Zfer(2))
        Assert.Equal(passo, pi2_pasStC(0, 1))
    End Sub

    <Fact>
    Public Sub ImportaDa3DLeSollecitazioniDelPilastro()
        ' il lavoro del programma 3D: pilastro P1 (ID 1), asta 1 alta 300 dai nodi 1 e 2, caso 1
        ' SLU sismico con due sestetti (sisma + e -), tre progressive (0, 150, 300)
        Avvio()
        Pr.fm1_nuovolavoro(1)
        p3d.ID_ele = 1
        pilda3d_come = 0
        Pr.lancia_imp3d()
        pilda3d_come = -1

        Assert.Equal(1, pi2_nroast)
        Assert.Equal(300.0, pi2_lunast(0))
        Assert.Equal(1, pcs_nrocas)
        Assert.Equal(1, pcs_slusis(0))
        ' una riga per sestetto, con piede, mezzeria e testa
        Assert.Equal(2, po1_nrosol)
        Assert.Equal(-20000.0, po1_Fx(0, 0))
        Assert.Equal(800.0, po1_Fy(0, 1))
        Assert.Equal(500.0, po1_Fz(0, 2))
        Assert.Equal(150000.0, po1_Ry(0, 0))
        Assert.Equal(120000.0, po1_Rz(0, 1))
        Assert.Equal(0.0, po1_Rz(0, 2))
        Assert.Equal(1, po1_punses(1))
        Assert.Equal(-240000.0, po1_Rz(1, 0))
        ' spostamento in X della testa: il maggiore dei due sestetti
        Assert.Equal(1.2, po1_sponod3d_X_valore(0, 1))
        Assert.Equal(0, po1_sponod3d_X_punses(0, 1))
    End Sub

    ''' <summary>Chiude ogni finestra modale (i messaggi) appena si apre.</summary>
    Private Shared Function ChiudeMessaggi() As Windows.Forms.Timer
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList()
                                   If f.Modal Then f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub DopoLaStaffaTipoMancanteICheckBoxRispondonoAncora()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        ' la funzione 12 sul campo corrente senza staffa-tipo esce dopo il messaggio
        pi2_punStT(Pr.astacor_(), Pr.campocor_()) = -1
        Pr.solvis_c.Checked = True
        Pr.solCas_c.SelectedIndex = 0
        Pr.deform_c.Checked = False
        Dim senza As Integer = EntitaDisegnate()
        Using ChiudeMessaggi()
            Pr.attivaFunzioneOperativaPr(12)
        End Using
        Pr.deform_c.Checked = True
        Assert.True(EntitaDisegnate() > senza)
        Pr.deform_c.Checked = False
    End Sub

    <Fact>
    Public Sub SchemiDiDefaultAncheDopoUnaSezioneGenerica()
        Dim nsost As Integer

        PilastroDiProva(-15000)
        ' l'asta 1 (la prima) ha una sezione generica 30x40, senza schema ferri di default
        daltedor.sezioni_varie.se3_inserisciSezioneStandard(pi3(pi3_nrosez), "RETTANGOLARE", nsost, 30, 40, 0, 0, "non_definito")
        pi2_punsez(0) = daltedor.sezioni_varie.se3_punsezCercaAggiungi_(pi3, pi3_nrosez, nsost, 0, 1)
        pi3(pi2_punsez(0)).se2_tipo = "GENERICA"
        Using ChiudeMessaggi()
            Pr.m_inserDefaults.PerformClick()
        End Using
        Assert.Equal(0, fse(0).nroFer)
        Assert.True(fse(1).nroFer > 0)
    End Sub

    <Fact>
    Public Sub DirezioneMancanteNonTogliePiuIDiagrammiDellAsta()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        ' caso slu in due direzioni: l'asta 1 ha soltanto la seconda, l'asta 2 soltanto la prima
        pcs_nroses(0) = 2
        po1_punses(0) = 1
        Pr.solvis_c.Checked = True
        ' cambiare caso riempie la lista delle direzioni; si guarda la seconda
        Pr.solCas_c.SelectedIndex = 1
        Pr.solCas_c.SelectedIndex = 0
        Pr.solsest_c.SelectedIndex = 1
        Dim linee As Integer = 0
        For k As Integer = 0 To dgr(0).nrolin - 1
            If dgr(0).deslin(k).Contains("diagrammaGenerico") AndAlso dgr(0).deslin(k).Contains("|punast=0|") Then linee += 1
        Next
        Assert.True(linee > 0)
    End Sub

    <Fact>
    Public Sub DiagrammaDiInterazioneCentratoNellaSuaFascia()
        Dim ritorno As Integer = 1

        PilastroDiProva(-15000)
        Pr.solvis_c.Checked = True
        Pr.solCas_c.SelectedIndex = 0
        Pr.DIcalc_c.Checked = True
        Pr.diagInt_c.Checked = True
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        ' un ferro in piu' su un lato: il campo di Mz non e' piu' centrato sullo zero
        fer_aggiungiFerro(0, -1, -5, 3, 2.0)
        it2_principale(ritorno)
        Assert.Equal(1, ritorno)
        Pr.disegnoFinestraSX()
        Assert.Equal(zmaxDI - pr1.VuteD(50) / 2, (it1_zmin(0) + it1_zmax(0)) / 2, 6)
        Pr.diagInt_c.Checked = False
        Pr.DIcalc_c.Checked = False
    End Sub

End Class
