Imports System.IO
Imports System.Text
Imports p_gest.gest
Imports Xunit

''' <summary>
''' Verifiche, schemi, salvataggio e simmetria sul pilastro di prova di PilastroTests (stessa
''' classe, per avviarlo una volta sola e non in parallelo).
''' </summary>
Partial Public Class PilastroTests

    ''' <summary>Ogni asta con 4 ferri d 12 agli spigoli (z, y = +-12), poi la verifica col metodo d'instabilita' dato.</summary>
    Private Shared Sub ArmaEVerifica(ByVal N As Double, ByVal metodo As Integer)
        Dim ritorno As Integer = 1
        PilastroDiProva(N)
        nr1_metInstabilita = metodo
        For punast As Integer = 0 To pi2_nroast - 1
            fse(punast).nroFer = 0
            fer_aggiungiFerro(punast, -1, -12, -12, 1.2)
            fer_aggiungiFerro(punast, -1, 12, -12, 1.2)
            fer_aggiungiFerro(punast, -1, 12, 12, 1.2)
            fer_aggiungiFerro(punast, -1, -12, 12, 1.2)
        Next
        Pr.verificaTutto(ritorno)
        Assert.Equal(1, ritorno)
    End Sub

    <Fact>
    Public Sub RigidezzaNominaleConK1DaFckInMPa()
        ' C25/30: k1 = sqrt(25 / 20) = 1.118. Caso slu N 60000 su 30x30, l0 250, fi eff 3:
        ' nu = 60000 / (900 * 141.67) = 0.4706, lambda = 28.87, k2 = 0.0799, kc = 0.02234,
        ' EI = kc * 314758 / 1.2 * 67500 + 2100000 * 651.4 = 1.7635E9,
        ' NB = pi^2 * EI / 250^2 = 278477, moltiplicatore 1 / (1 - 60000 / 278477) = 1.2746
        ArmaEVerifica(-60000, 1)
        Dim righe() As String = File.ReadAllLines(nomeFileInst_().Replace("\", "/"))
        Dim k As Integer = Array.FindIndex(righe, Function(r) r.StartsWith("l0 Y |"))
        Assert.Equal("1.118", righe(k + 1).Split("|"c)(4).Trim)
        Assert.Equal(1.2746, sn2_moltMom(0, 0), 4)
        Assert.Equal(1.2746, sn2_moltMom(1, 0), 4)
    End Sub

    <Fact>
    Public Sub FessurazioneGiudicaLaTensioneStampata()
        ' asta 1, campo 0, caso rara (riga 2): sigma_s di fessurazione 30 contro 25 ammessi;
        ' la riga 0 (caso slu della stessa asta) ne ha 0
        ArmaEVerifica(-15000, 0)
        Dim vute111 As Integer = pr1.VuteI(111)
        po1_fes_St_max(0, 0) = 0
        po1_fes_St_max(2, 0) = 30
        po1_fes_St_amm(0, 0) = 25
        pr1.VuteI(111) = 1
        Using ms As New MemoryStream, sw As New StreamWriter(ms)
            relazEsercizioCampo(sw, 0, 0, "rara")
            sw.Flush()
            pr1.VuteI(111) = vute111
            Assert.Contains("|  30. |NO|", Encoding.UTF8.GetString(ms.ToArray))
        End Using
    End Sub

    <Fact>
    Public Sub EsercizioRaraStampaIlPuntoDellAcciaioPiuSfruttato()
        ' un secondo caso rara (il 5) a trazione: l'acciaio vi e' sfruttato piu' del cls nel caso 2
        Dim ritorno As Integer = 1
        ArmaEVerifica(-15000, 0)
        Caso("rara", 20000, 0, 0, 0)
        pc2_splitta_infagg()
        Pr.verificaTutto(ritorno)
        Assert.Equal(1, ritorno)
        Using ms As New MemoryStream, sw As New StreamWriter(ms)
            relazEsercizioCampo(sw, 0, 0, "rara")
            sw.Flush()
            Assert.StartsWith(" 1 ", Encoding.UTF8.GetString(ms.ToArray))
            Assert.Contains("|  5- 1|", Encoding.UTF8.GetString(ms.ToArray))
        End Using
    End Sub

    <Fact>
    Public Sub DeformazioniVerificateSoloSeLoSonoEntrambe()
        PilastroDiProva(-15000)
        For punsol As Integer = 0 To po1_nrosol - 1
            For puncam As Integer = 0 To 2
                po1_veri_defocls(punsol, puncam) = True
                po1_veri_defoacc(punsol, puncam) = True
            Next
        Next
        Assert.True(po2_vertuttopfd_())
        ' un punto con l'acciaio oltre il limite e il cls entro
        po1_veri_defoacc(1, 2) = False
        Assert.False(po2_vertuttopfd_())
    End Sub

    <Fact>
    Public Sub SchemaConfrontaColMaggioreEColMinore()
        Dim ritorno As Integer
        Using ChiudeMessaggi()
            Assert.Equal(1, sf3_valutatest_("3>2", ritorno))
            Assert.Equal(1, ritorno)
            Assert.Equal(0, sf3_valutatest_("2>=3", ritorno))
            Assert.Equal(1, sf3_valutatest_("3<=3", ritorno))
            Assert.Equal(0, sf3_valutatest_("3<2", ritorno))
            Assert.Equal(1, ritorno)
        End Using
    End Sub

    <Fact>
    Public Sub SchemaTestColPrimoMembroErratoRestaInErrore()
        Dim ritorno As Integer
        ' parentesi aperta e non chiusa nel primo membro
        Avvio()
        Using ChiudeMessaggi()
            sf3_valutatest_("(2>1", ritorno)
        End Using
        Assert.Equal(0, ritorno)
    End Sub

    <Fact>
    Public Sub SchemaIfSenzaEndIfSiFerma()
        Dim nomfil As String = Path.GetTempFileName()
        Dim ritorno As Integer
        PilastroDiProva(-15000)
        ' IF senza END IF: la riga non si esegue e lo schema si ferma
        File.WriteAllLines(nomfil, {"dim a", "if a = 1 then", "a = 5"})
        Using ChiudeMessaggi()
            sf3_esegui(nomfil, 0, 1, 0, ritorno)
        End Using
        File.Delete(nomfil)
        Assert.Equal(0, ritorno)
        Assert.Equal(0.0, sf2_var_valore(0))
    End Sub

    <Fact>
    Public Sub SchemaConLaVirgolaDecimaleNonTroncaIValori()
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim ritorno As Integer
        PilastroDiProva(-15000)
        ' parentesi, variabili e pi greco entrano nel testo col punto decimale anche in italiano
        sf2_var_numero = 1
        sf2_var_nome(0) = "d" : sf2_var_valore(0) = 12.5
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Assert.Equal(5.0, sf3_valutaespressione_("(5/2)*2", ritorno), 6)
            Assert.Equal(25.0, sf3_valutaespressione_("d*2", ritorno), 6)
            Assert.Equal(Math.PI, sf3_valutaespressione_("math.pi", ritorno), 6)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
            sf2_var_numero = 0
        End Try
    End Sub

    <Fact>
    Public Sub SchemaSostituisceUnNomeDentroUnAltro()
        ' d = 12.5 e dz = 10, con d sostituito per primo
        sf2_var_numero = 2
        sf2_var_nome(0) = "d" : sf2_var_valore(0) = 12.5
        sf2_var_nome(1) = "dz" : sf2_var_valore(1) = 10
        Dim testo As String = "dz+d*2"
        Dim ritorno As Integer
        sf3_SostituzioneVariabiliUtente(testo, ritorno)
        Assert.Equal("10+12.5*2", testo)
        ' un nome di una lettera in fondo
        testo = "dz+2*d"
        sf3_SostituzioneVariabiliUtente(testo, ritorno)
        Assert.Equal("10+2*12.5", testo)
        sf2_var_numero = 0
    End Sub

    <Fact>
    Public Sub SalvaERiapreGerarchiaESpostamenti()
        PilastroDiProva(-15000)
        Dim nomfil As String = Gestionale.ge2_dir.dirlav.Replace("\", "/") & "/gerarchia.pls"
        ' lunghezza per la gerarchia immessa a mano: 200 sull'asta alta 250
        pi2_lp_man(0) = 1
        pi2_lp_ger(0) = 200
        po1_sponod3d_X_valore(0, 1) = 1.2
        po1_sponod3d_Y_valore(0, 1) = 0.4
        Using Sceglie(nomfil)
            Pr.m_filSalvConNome.PerformClick()
        End Using
        ' un lavoro nuovo non li azzera
        Pr.fm1_nuovolavoro(1)
        Array.Clear(pi2_lp_man, 0, pi2_lp_man.Length)
        Array.Clear(po1_sponod3d_X_valore, 0, po1_sponod3d_X_valore.Length)
        Array.Clear(po1_sponod3d_Y_valore, 0, po1_sponod3d_Y_valore.Length)
        Using Sceglie(nomfil)
            Pr.m_filApri.PerformClick()
        End Using

        Assert.Equal(1, pi2_lp_man(0))
        Assert.Equal(200.0, cr2_lunGerarchiaAsta_(0))
        Assert.Equal(1.2, po1_sponod3d_X_valore(0, 1))
        Assert.Equal(0.4, po1_sponod3d_Y_valore(0, 1))
    End Sub

    <Fact>
    Public Sub TreFerriNonSonoSimmetrici()
        PilastroDiProva(-15000)
        fse(0).nroFer = 0
        fer_aggiungiFerro(0, -1, -12, -12, 1.6)
        fer_aggiungiFerro(0, -1, 12, -12, 1.6)
        fer_aggiungiFerro(0, -1, 12, 12, 1.6)
        fer_aggiungiFerro(0, -1, -12, 12, 1.6)
        Assert.Equal(2, sg7_sezioneSimmetrica_(0))
        ' tolto il quarto, restano tre spigoli: nessuna simmetria
        fer_eliminaFerro(0, 3)
        Assert.Equal(-1, sg7_sezioneSimmetrica_(0))
    End Sub

    <Fact>
    Public Sub StaffaCircolareHaILimitiDelCerchio()
        ' due archi di raggio 10 da (10, 0) a (-10, 0) e ritorno: i limiti sono quelli del cerchio
        Dim stf As New pilStaffeTipo
        Dim zmin, zmax, ymin, ymax As Double
        stf.nroPzz = 1
        stf.nroVeS(0) = 3
        stf.Zstf(0, 0) = 10 : stf.Zstf(0, 1) = -10 : stf.Zstf(0, 2) = 10
        stf.Rstf(0, 0) = 10 : stf.Rstf(0, 1) = 10
        stf_pezzo_limiti(stf, 0, zmin, zmax, ymin, ymax)
        Assert.Equal(-10.0, zmin, 6)
        Assert.Equal(10.0, zmax, 6)
        Assert.Equal(-10.0, ymin, 6)
        Assert.Equal(10.0, ymax, 6)
    End Sub

    <Fact>
    Public Sub StaffeEsportateColDiametroDelCampoCentrale()
        ' senza zona critica il campo inferiore rinvia al centrale: diametro e passo sono i suoi
        Dim diastf, passoZC, passoFZC, passoNodo As Double
        Dim nrobrX, nrobrY As Integer
        Dim ritorno As Integer = 1
        PilastroDiProva(-15000)
        Pr.progettoPilastro(ritorno)
        Assert.Equal(1, ritorno)
        pi2_diaStC(0, 0) = 0.6
        pi2_diaStC(0, 1) = 1.0
        sierc2_rett_datistaffe(0, diastf, nrobrX, nrobrY, passoZC, passoFZC, passoNodo)
        Assert.Equal(1.0, diastf)
        Assert.Equal(pi2_pasStC(0, 1), passoZC)
    End Sub

    <Fact>
    Public Sub SchemaRettangolareNonAvanzaIlLivelloCircolare()
        ' lo schema 1 per le sezioni rettangolari e per le circolari; le due aste sono rettangolari
        PilastroDiProva(-15000)
        Using f As New schema_f
            f.Show()
            Assert.Equal(0, f.c_schemaRettLivelli.SelectedIndex)
            Assert.Equal(0, f.c_schemaCircLivelli.SelectedIndex)
            f.c_inserisci.PerformClick()
            Assert.Equal(1, f.c_schemaRettLivelli.SelectedIndex)
            Assert.Equal(0, f.c_schemaCircLivelli.SelectedIndex)
            f.Close()
        End Using
    End Sub

End Class
