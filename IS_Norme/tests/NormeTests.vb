Imports MideVan
Imports Xunit

Public Class NormeTests

    <Fact>
    Public Sub CalcestruzzoC25_30SecondoEC2eNTC()
        Dim fck As Double = NorEC2p1v2010.ClsFck(NorEC2p1v2010.ClasseCLS.C25_30)
        Assert.Equal(250, fck)
        Assert.Equal("C25/30", NorEC2p1v2010.ClsNome(NorEC2p1v2010.ClasseCLS.C25_30))
        ' fcd = alfacc fck / gammac: EC2 raccomanda 1,0, le NTC 0,85
        Assert.Equal(166.67, NorEC2p1v2010.ClsFcd(fck, 1.5, NorEC2p1v2010.ClsAlfacc()), 2)
        Assert.Equal(141.67, NorNTC17gen18.ClsFcd(fck, 1.5, NorNTC17gen18.ClsAlfacc()), 2)
        ' Ecm = 22000 (33/10)^0,3 = 31476 N/mm², fctk,0,05 = 0,7 * 0,3 * 25^(2/3) = 1,80 N/mm²
        Assert.Equal(31476, NorEC2p1v2010.ClsE(fck) / 10, 0)
        Assert.Equal(17.95, NorEC2p1v2010.ClsFctk05(fck), 2)
        ' oltre C50/60 le deformazioni limite cambiano: C90/105 ha eps_cu2 = 2,6 per mille
        Assert.Equal(0.35, NorNTC17gen18.ClsEpscu(fck), 6)
        Assert.Equal(0.26, NorNTC17gen18.ClsEpscu(900), 6)
    End Sub

    <Fact>
    Public Sub ElencoClassiEC2_ValoreUgualeAPosto()
        ' Il programma usa il posto nell'elenco come valore della classe.
        Dim valori As Array = [Enum].GetValues(GetType(NorEC2p1v2010.ClasseCLS))
        For p As Integer = 3 To valori.Length - 1
            Assert.Equal(p, CInt(valori.GetValue(p)))
        Next
        Assert.Equal(NorEC2p1v2010.ClasseCLS.nessuno, CType(0, NorEC2p1v2010.ClasseCLS))
    End Sub

    <Fact>
    Public Sub TaglioSenzaArmatura_GovernaVmin()
        ' C25/30, bw = 1000 mm, d = 500 mm, Asl = 1000 mm²: k = 1,632, rho = 0,002,
        ' 0,12 k (100 rho fck)^(1/3) = 0,335 < vmin = 0,035 k^1,5 fck^0,5 = 0,365 N/mm² -> 182,5 kN
        Dim v As Double = NorEC2p1v2010.SluTagNoArmVrdc(250, 1.5, 10, 100, 50, 0)
        Assert.Equal(18250, v, 0)
        Assert.Equal(v, NorNTC17gen18.SluTagNoArmVrd(250, 1.5, 10, 100, 50, 0), 6)
    End Sub

    <Fact>
    Public Sub TaglioConStaffe_InclinazioneOttimaleEntroLimiti()
        ' Staffe deboli: VRd,s < VRd,max anche a cot theta = 2,5, dunque theta = 21,8° e VRd = VRd,s.
        Dim theta, vs, vc As Double
        Dim v As Double = NorNTC17gen18.SluTagArmVrd(250, 1.5, 4500, 1.15, 1.0, 20, 30, 50, 90, 0, theta, vs, vc)
        Assert.Equal(21.8, theta, 1)
        Assert.Equal(NorNTC17gen18.SluTagArmVrsd(4500, 1.15, 1.0, 20, 50, 90, theta), v, 3)
        ' 0,9 * 50 * 1/20 * 3913 * 2,5 = 22011 daN
        Assert.Equal(22011, v, 0)
        Assert.True(vc >= vs)
        ' Staffe forti: il puntone compresso limita, theta sale fino a cot theta = 1 se serve.
        Dim v2 As Double = NorEC2p1v2010.SluTagArmVrd(250, 1.5, 4500, 1.15, 20, 5, 30, 50, 90, 0, theta, vs, vc)
        Assert.Equal(45, theta, 1)
        Assert.Equal(NorEC2p1v2010.SluTagArmVrdmax(250, 1.5, 4500, 1.15, 20, 5, 30, 50, 90, 45, 0), v2, 3)
    End Sub

    <Fact>
    Public Sub CoefficientiSismici()
        ' EN 1998: terreno C, spettro tipo 1 -> S = 1,15; muro: kh = ag/g S / r, kv = 0,33 kh se avg/ag <= 0,6
        Dim S As Double = NorEC8p1v2009.CoefficienteTerreno(NorEC8p1v2009.TipoSpettro.tipo_1, NorEC8p1v2009.CategoriaSuolo.cat_C)
        Assert.Equal(1.15, S, 6)
        Dim kh As Double = NorEC8p5v2004.CoefficienteKhMuri(S, 2.4525, 2)
        Assert.Equal(0.14375, kh, 6)
        Assert.Equal(0.33 * kh, NorEC8p5v2004.CoefficienteKvMuri(2.4525, 1.0, kh), 6)
        Assert.Equal(0.5 * kh, NorEC8p5v2004.CoefficienteKvMuri(2.4525, 2.0, kh), 6)
        ' NTC: sottosuolo C, T2, Fo = 2,5, ag = 2 m/s²: Ss = 1,7 - 0,6 Fo ag/g = 1,394, St = 1,2
        Dim amax As Double = NorNTC17gen18.AccelerazioneAmaxCap7p11(NorNTC17gen18.CategoriaTopografica.T2,
                                                                    NorNTC17gen18.CategoriaSottosuolo.C, 2.5, 2.0)
        Assert.Equal(3.346, amax, 3)
        ' sottosuolo D con sisma debole: Ss limitato a 1,8
        Assert.Equal(1.8 * 0.5, NorNTC17gen18.AccelerazioneAmaxCap7p11(NorNTC17gen18.CategoriaTopografica.T1,
                                                                      NorNTC17gen18.CategoriaSottosuolo.cat_D, 2.5, 0.5), 6)
        Assert.Equal(0.38 * amax / 9.81, NorNTC17gen18.CoeffKhPendiiCap7p11p3p5p2(NorNTC17gen18.CategoriaTopografica.T2,
                                                                                  NorNTC17gen18.CategoriaSottosuolo.C, 2.5, 2.0), 6)
    End Sub

End Class
