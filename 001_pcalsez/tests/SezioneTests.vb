Imports p_calsez.calcoli_CA
Imports p_calsez.materialiCA08_funzioniedati
Imports p_calsez.pfd_classePrincipale
Imports Xunit

Public Class SezioneTests

    <Fact>
    Public Sub MomentoResistenteSezioneRettangolare()
        ' Sezione 30 x 50 cm, 10 cm2 di armatura a 4 cm dal lembo teso, C25/30 e B450C (daN, cm).
        ' A mano: fcd = 0.85*250/1.5 = 141.67, fyd = 4500/1.15 = 3913.0, ftd = 4500 a eud = 0.0675.
        ' Rottura del calcestruzzo (ecu = 0.0035), parabola-rettangolo: risultante 17/21 b x fcd
        ' a 99/238 x dal lembo compresso. Con es = 0.0035 (46 - x)/x sul ramo incrudente
        ' l'equilibrio da' x = 11.595, es = 0.01038, ss = 3989.2 e
        ' MRd = 10 * 3989.2 * (46 - 0.416 * 11.595) = 1.6426e6 daN cm.
        Dim pfd As New PfdEc2()
        Dim mat As New materiali08_dati()
        Dim ritorno As Integer
        Dim mr As Double = calcoliFacilitatiCA.CA3_pfRettaMomRotSezRettSLU_(pfd, mat, 1, 30, 50, 4, 10, 4, 0, ritorno)
        Assert.Equal(1, ritorno)
        Assert.InRange(mr, 1642600 * 0.998, 1642600 * 1.002)
        ' deformazione al lembo compresso (y = 50) pari a -ecu
        Assert.Equal(-0.0035, pfd.defoeq_ec2(1) * 50 + pfd.defoeq_ec2(3), 6)
    End Sub

    <Fact>
    Public Sub ReazioniPoligonoConIlMassimoDeiVertici()
        ' Poligono regolare di 50 vertici (il massimo di New PfdEc2()), raggio 20, un vertice in
        ' alto e uno in basso. Il piano di deformazione lascia fuori dalla fascia del tratto
        ' parabolico (-ec2 .. 0) solo i due vertici estremi: la sottozona ha 48 vertici piu' 4
        ' intersezioni, piu' la copia di chiusura.
        Dim pfd As New PfdEc2()
        Dim ritorno As Integer = 1
        For k As Integer = 0 To 49
            Dim a As Double = Math.PI / 2 - k * 2 * Math.PI / 50
            calcoliFacilitatiCA.CA2_InserisciVertice(pfd, 20 * Math.Cos(a), 20 * Math.Sin(a), 0, ritorno)
        Next
        calcoliFacilitatiCA.CA2_inserDatiFissiSezione(pfd)
        calcoliFacilitatiCA.CA2_inserisciMaterialiSLU(pfd, New materiali08_dati(), ritorno)
        ' eps = -0.001 - 0.0000502 y: -0.002004 in cima, -0.001996 al vertice seguente
        pfd.defoeq_ec2(1) = -0.0000502 : pfd.defoeq_ec2(3) = -0.001
        pfd.Ec2_calcoloreazioni(ritorno, 1, 0)
        Assert.Equal(1, ritorno)
        Assert.Equal(25 * 400 * Math.Sin(2 * Math.PI / 50), pfd.arcls_ec2, 6)
    End Sub

    <Fact>
    Public Sub LegamiCalcestruzzoEAcciaio()
        Dim mat As New materiali08_dati()
        ' C25/30: parabola fino a ec2 = 0.002, poi -fcd; nulla in trazione
        Assert.Equal(250.0, mat.m82_fck_(-1), 6)
        Assert.Equal(-0.75 * mat.m82_fcd_(), mat.m86_SigmaClsDaEpsilonSL_(-0.001), 6)
        Assert.Equal(-mat.m82_fcd_(), mat.m86_SigmaClsDaEpsilonSL_(-0.003), 6)
        Assert.Equal(0.0, mat.m86_SigmaClsDaEpsilonSL_(0.001), 6)
        ' B450C: elastico fino a fyd, incrudente fino a ftd = 4500 a euk = 0.075, simmetrico
        Assert.Equal(2100.0, mat.m86_SigmaAcciaioDaEpsilonSL_(0.001), 6)
        Dim eyd As Double = 4500 / 1.15 / 2100000.0
        Dim fud As Double = 4500 / 1.15 + (4500 - 4500 / 1.15) * (0.0675 - eyd) / (0.075 - eyd)
        Assert.Equal(fud, mat.m82_fud_(), 6)
        Assert.Equal(-fud, mat.m86_SigmaAcciaioDaEpsilonSL_(-0.0675), 6)
        ' classi oltre C50/60 (C70/85): ec2 = 0.2% + 0.0085% (fck-50)^0.53, ecu = 0.26% + 3.5% ((90-fck)/100)^4
        mat.m81_puncla = 12
        Assert.Equal(0.002 + 0.000085 * 20 ^ 0.53, mat.m82_ec2_(), 9)
        Assert.Equal(0.0026 + 0.035 * 0.2 ^ 4, mat.m82_ecu_(), 9)
        ' classe "Altra": valori dell'utente
        mat.m81_puncla = module1.m81_NROCLA
        mat.m81_ClAfck = 300 : mat.m81_ClAecu = 0.003
        Assert.Equal(0.85 * 300 / 1.5, mat.m82_fcd_(), 6)
        Assert.Equal(0.003, mat.m82_epsLimiteCls_(0), 9)
        ' fessure (Tab. 4.1.IV): ordinarie w3/w2, molto aggressive w1/w1
        Assert.Equal(module1.m81_fessura_w3, mat.m82_WdFrequenteMax_())
        mat.m81_ambiente = 2
        Assert.Equal(module1.m81_fessura_w1, mat.m82_WdQPMax_())
    End Sub

    <Fact>
    Public Sub MaterialiSalvatiERiletti()
        Dim nomfil As String = IO.Path.GetTempFileName()
        Dim dt1 As New materiali08_dati()
        Dim dt2 As New materiali08_dati()
        Dim ritorno As Integer
        dt1.m81_puncla = 15 : dt1.m81_ambiente = 1 : dt1.m81_TipAcc = 2
        dt1.m81_AcADes = "B500 speciale" : dt1.m81_AcAfyk = 5000 : dt1.m81_AccK(2) = 1.2
        module1.m84_SalvaFile(dt1, nomfil, "materiali", ritorno)
        Assert.Equal(1, ritorno)
        module1.m84_LeggiFile(dt2, nomfil, ritorno)
        Assert.Equal(1, ritorno)
        Assert.Equal(15, dt2.m81_puncla)
        Assert.Equal(1, dt2.m81_ambiente)
        Assert.Equal("B500 speciale", dt2.m81_AcADes)
        Assert.Equal(1.2, dt2.m81_AccK(2), 9)
        Assert.Equal(6000.0, dt2.m82_ftk_(), 6)
        ' record nel vecchio formato: CLS_Classe con l'indice della vecchia numerazione (5 = C28/35)
        Dim beccato As Integer
        module1.m84_LeggiDati(dt2, "CLS_Classe = 5", beccato)
        Assert.Equal(1, beccato)
        Assert.Equal(15, dt2.m81_puncla)
        IO.File.Delete(nomfil)
    End Sub
End Class
