Imports MideVan
Imports MideVan.Geo
Imports MideVan.ProGeo
Imports TorreVik
Imports Xunit

''' <summary>
''' Le regole del calcolo (Calcolo > Avvio analisi) sul muro di un lavoro nuovo: classe del cls,
''' riduzione di fi, fattori dei pali, peso del muro nella stabilita' globale, esiti delle verifiche.
''' </summary>
Public Class RegoleCalcoloTests

    ''' <summary>
    ''' Un cls C28/35, C32/40 o C90/105 (NTC) entra nella sezione del fusto che il calcolo verifica
    ''' con il suo fck: 280, 320 e 900 daN/cm2.
    ''' </summary>
    <Fact>
    Public Sub ClasseCls_C28eC32_DannoIlLoroFckAllaSezioneDelFusto()
        Avvio()
        Calcola()
        For Each c In {(NorNTC17gen18.ClasseCLS.C28_35, 280.0), (NorNTC17gen18.ClasseCLS.C32_40, 320.0), (NorNTC17gen18.ClasseCLS.C90_105, 900.0)}
            CalcolaValoriCls(ConvertiIndiceClsDaNTC(c.Item1))
            Dim pmat As New p_calsez.materialiCA08_funzioniedati.materiali08_dati
            ModuloCalcolo.prepara_pfd_fusto(RIS_quo_elv(1), 0, False, New p_calsez.pfd_classePrincipale.PfdEc2(50, 200, 20, 4, 10), pmat)
            Assert.Equal(c.Item2, pmat.m82_fck_())
        Next
    End Sub

    ''' <summary>
    ''' Nel caso A2 (M2, gamma fi 1.25) la spinta passiva sul dente prende fi' = atan(tan 35 / 1.25) =
    ''' 29.26 gradi: il momento sul dente sta a quello con gamma fi 1 come Kp(29.26) / Kp(35) = 0.78904.
    ''' </summary>
    <Fact>
    Public Sub DenteNelCasoM2_FiRidottoSullaTangente()
        Avvio()
        ESG1_dent_si = True : ESG1_dent_alt = 40 : ESG1_dent_bas = 30
        TRF1_ter_phi(0) = 35
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        CAS1_num += 1
        ImpostaCasoSluA2(CAS1_num - 1, "GEO", "SLU A2+M2+R2", NormativaUsata.NTC)
        Calcola()
        Dim m2, m1 As Double
        ModuloCalcolo.MomNorm_Dente(CAS1_num - 1, m2, 0)
        NOR_NTC_M2_phi = 1
        ModuloCalcolo.MomNorm_Dente(CAS1_num - 1, m1, 0)
        Assert.Equal(0.78904, m2 / m1, 5)
    End Sub

    ''' <summary>
    ''' Dente in argilla con la resistenza non drenata: nel caso A2 (M2) la su entra nella spinta
    ''' passiva divisa per gamma su 1.4. Il suo contributo al momento e' 2 su / 1.4 su dieci strisce
    ''' di h / 10 con braccio i h / 10: 2 su / 1.4 (h / 10)^2 45 per il modulo.
    ''' </summary>
    <Fact>
    Public Sub DenteNonDrenatoNelCasoM2_SuRidottaDalSuoFattore()
        Avvio()
        ESG1_dent_si = True : ESG1_dent_alt = 40 : ESG1_dent_bas = 30
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        CAS1_num += 1
        ImpostaCasoSluA2(CAS1_num - 1, "GEO", "SLU A2+M2+R2", NormativaUsata.NTC)
        Calcola()
        NOR_NTC_M2_su = 1.4
        TRF1_ter_tipo(0) = Tipo_Ter.coesivo : TRF1_ter_su_si(0) = True
        Dim m0, m1 As Double
        TRF1_ter_su(0) = 0
        ModuloCalcolo.MomNorm_Dente(CAS1_num - 1, m0, 0)
        TRF1_ter_su(0) = 0.5
        ModuloCalcolo.MomNorm_Dente(CAS1_num - 1, m1, 0)
        Assert.Equal(2 * 0.5 / 1.4 * 4 ^ 2 * 45 * ESG1_intmod_val, m1 - m0, 6)
    End Sub

    ''' <summary>Un palo ad elica continua nel caso SLU (NTC, R3) ha il suo fattore di base 1.30, non quello del palo infisso (1.15).</summary>
    <Fact>
    Public Sub PaloElicaContinua_FattoreDiBaseR3()
        Avvio()
        ESG1_pali_tipo(0) = Tipo_Palo.elica_continua
        Dim pp As New ModPortaPal
        Assert.True(ImpostaPortaPalo(pp, 0, 0, 0.0))
        Assert.Equal(1.3, pp.Dati.CasFsPalGammaB(0, ModEsecPalo.elica_continua))
    End Sub

    ''' <summary>
    ''' Il corpo del muro nella stabilita' globale pesa quanto il materiale della norma usata: muratura
    ''' NTC di 0.0020 (0.0025 quella EC), cls EC di 0.0024 (0.0025 quello NTC) daN/cm3.
    ''' </summary>
    <Fact>
    Public Sub StabilitaGlobale_PesoDelMuroDallaSuaNorma()
        Avvio()
        ESG1_tipo = Tipo_Muro.a_muratura
        MAT1_NTC_pie_gamma = 0.002 : MAT1_EC_pie_gamma = 0.0025
        Assert.Equal(0.002, StabPen.ImpostaDatiPendio(0, False).Strato(0).Gd)
        NOR_nor = NormativaUsata.EC
        ESG1_tipo = Tipo_Muro.a_ca
        MAT1_EC_cls_gamma = 0.0024
        Assert.Equal(0.0024, StabPen.ImpostaDatiPendio(0, False).Strato(0).Gd)
    End Sub

    ''' <summary>
    ''' Portanza non drenata nel caso SLU con carico applicato nullo e carico limite positivo
    ''' (fattore infinito, riportato come 100): verifica superata, non "non applicabile".
    ''' </summary>
    <Fact>
    Public Sub PortanzaNonDrenata_SenzaCaricoApplicato_Superata()
        Avvio()
        Calcola()
        RIS_Cp_QappND(0) = 0 : RIS_Cp_QlimND(0) = 1.5 : RIS_Cp_Fs_nd(0) = Double.PositiveInfinity
        Dim fsmin, fsmax As Double
        Assert.Equal(RisultatoVerificaMuro.Superata, RisultatiPerCaso(TipoVerificaMuro.GeoCapacitaPortanteNonDrenata, 0, -1, fsmin, fsmax))
        Assert.Equal(100, fsmin)
    End Sub

    ''' <summary>
    ''' Fusto a T con la verifica delle ali e delle fessure: senza barre nelle ali (nessun tratto) la
    ''' sezione dell'ala non e' fessurata e, come per il fusto, la verifica a fessurazione e' superata
    ''' nelle combinazioni frequente e quasi permanente (fattore infinito, riportato come 100).
    ''' </summary>
    <Fact>
    Public Sub AliCAPNonFessurate_VerificaFessureSuperata()
        Avvio()
        se3_imposta_sezione_predefinita(0, FormaSezione.T_Simmetrica)
        se3_sezione_limiti(0, String.Empty, "", 0)
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        fe_armT_si = True : fe_armT_numTratti = 0
        FEM_temp_verfes_ap = True
        Calcola()
        For Each tipo In {tipo_cas.Frequente, tipo_cas.Quasi_Perm}
            Dim fsmin, fsmax As Double
            Assert.Equal(RisultatoVerificaMuro.Superata, RisultatiPerCaso(TipoVerificaMuro.AliCAPFessure, Array.IndexOf(CAS1_tipo, tipo), -1, fsmin, fsmax))
            Assert.Equal(100, fsmin)
        Next
    End Sub

    ''' <summary>
    ''' Fusto in muratura con la norma EC e lo scorrimento sul letto di malta (scelta EC, anche se
    ''' quella NTC e' l'altra): a 80 cm dalla testa l'eccentricita' e = M / N sta tra h/6 e h/2 del
    ''' fusto di 30 cm, la sezione e' parzializzata e la coesione agisce sulla sola parte compressa,
    ''' 3 (h/2 - e) / h dell'area di 100 x 30: (fvk0 A' + mu |N|) / gamma M.
    ''' </summary>
    <Fact>
    Public Sub MuraturaEC_ScorrimentoSulLettoDiMalta_SezioneReagenteRidotta()
        Avvio()
        ESG1_tipo = Tipo_Muro.a_muratura
        NOR_nor = NormativaUsata.EC
        AssegnaValoriMuratura(NormativaUsata.EC)
        MAT1_NTC_pie_sfrt = 1
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        ' Opzioni: "Fusto: considera l'effetto dello Sforzo Normale", scelta della finestra.
        Dim nfu As Boolean = FEM_temp_vermom_nfu
        FEM_temp_vermom_nfu = True
        Try
            Calcola()
        Finally
            FEM_temp_vermom_nfu = nfu
        End Try
        Dim i As Integer = Array.FindIndex(RIS_quo_elv, Function(q) Math.Abs(q + 80) < 0.01)
        Dim n As Double = -RIS_sol_elv_Nor(i, 0)
        Dim ecc As Double = RIS_sol_elv_Mom(i, 0) / n
        Assert.InRange(ecc, 5, 15)
        Dim a As Double = 3000 * 3 * (15 - ecc) / 30
        Assert.Equal((MAT1_EC_pie_fvk0i * a + MAT1_EC_pie_mui * n) / MAT1_EC_pie_gammaM, RIS_sol_elv_STagRes(i, 0), 6)
    End Sub

    ''' <summary>
    ''' Dati > Sisma (NTC ed EC) aperto e confermato tiene la localita' e le altre descrizioni
    ''' salvate: caricare ag e Fo nelle caselle non le cancella.
    ''' </summary>
    <Fact>
    Public Sub Sisma_ApertoEConfermato_TieneLaLocalita()
        Avvio()
        SSM1_desloc = "Roma" : SSM1_desvno = "50 anni"
        Using f As New SismaNTC
            f.Show()
            f.Button1.PerformClick()
        End Using
        Assert.Equal("Roma", SSM1_desloc)
        Assert.Equal("50 anni", SSM1_desvno)
        SSM1_desloc_ec = "Roma"
        Using f As New SismaEC
            f.Show()
            f.Button1.PerformClick()
        End Using
        Assert.Equal("Roma", SSM1_desloc_ec)
    End Sub

    ''' <summary>
    ''' Un tratto di ferro portato da 100 a 150 misura 150 anche quando il primo vertice scelto e'
    ''' quello di indice maggiore, sia che si sposti l'inizio del ferro sia che se ne sposti la coda.
    ''' </summary>
    <Fact>
    Public Sub TrattoFerro_AllungatoDalVerticeDiIndiceMaggiore()
        Avvio()
        fe1_nrofor = 1 : fe1_nrover(0) = 3
        For k As Integer = 0 To 2
            fe1_Xfor(0, k) = 100 * k : fe1_Yfor(0, k) = 0 : fe1_Zfor(0, k) = 0
        Next
        Module1.Modifica_Ferro_lung(0, 1, 0, 150)
        Assert.Equal(150, fe1_Xfor(0, 1) - fe1_Xfor(0, 0), 6)
        Module1.Modifica_Ferro_lung(0, 2, 1, 150)
        Assert.Equal(150, fe1_Xfor(0, 2) - fe1_Xfor(0, 1), 6)
    End Sub

    ''' <summary>
    ''' Sezione di 100 x 30 con il lato corto arrotondato (raggio 15): l'area e' il rettangolo piu' il
    ''' semicerchio in 20 corde, 3000 + 10 * 15^2 * sin(pi / 20).
    ''' </summary>
    <Fact>
    Public Sub Sezione_LatoAdArco_AreaDelSemicerchio()
        Avvio()
        se3_imposta_sezione_predefinita(0, FormaSezione.Rettangolare)
        se2_rver(0, 0, 1) = 15
        se3_sezione_limiti(0, String.Empty, "", 0)
        Assert.Equal(3000 + 10 * 15 ^ 2 * Math.Sin(Math.PI / 20), se2_AclG(0), 6)
    End Sub

End Class
