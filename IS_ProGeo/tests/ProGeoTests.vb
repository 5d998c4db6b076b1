Imports System.IO
Imports System.Xml
Imports MideVan
Imports MideVan.Geo
Imports MideVan.ProGeo
Imports Xunit

' Casi controllati a mano; unita' coerenti (kN, m) salvo dove detto.
Public Class PendioTests

    Private Shared Function Poligono(ParamArray xy As Double()) As G2dPoligono
        Dim p As New G2dPoligono
        For i As Integer = 0 To xy.Length - 1 Step 2
            p.Aggiungi(xy(i), xy(i + 1))
        Next
        Return p
    End Function

    <Fact>
    Public Sub ScavoVerticaleInArgilla_QuartoDiCerchio()
        ' Terreno y <= 0 per x <= 0 e y <= -5 per x > 0; centro sul ciglio, raggio 5: la massa che
        ' scivola e' un quarto di cerchio. Peso gamma pi R²/4 con braccio 4R/(3 pi): momento
        ' gamma R³/3; resistenza c (pi R/2) R. Fs = 3 pi c / (2 gamma R) = 0,9425 per c = 20,
        ' gamma = 20, R = 5; con fi = 0 Bishop coincide con Fellenius.
        Dim pnd As New GeoStabilitaPendioStrisce
        pnd.AggiungiStrato(New GeoStabilitaPendioStrisce.DatiStrato With {.Coe = 20, .Fi = 0, .Gd = 20, .Gt = 20,
                           .PoligonoStrato = Poligono(-20, -30, 20, -30, 20, -5, 0, -5, 0, 0, -20, 0)})
        pnd.SuperficiScivolamento.MagliaCentri.AggiungiCentro(New G2dPunto(0, 0))
        pnd.SuperficiScivolamento.MagliaCentri.RaggioIniziale = 5
        pnd.LarghezzaMaxStriscia = 0.05
        Dim an As GeoStabilitaPendioStrisce.DatiAnalisi =
            pnd.CalcolaFattoriSicurezza(New MCalPendioEquLimite() {MCalPendioEquLimite.Fellenius, MCalPendioEquLimite.Bishop})
        Assert.Equal(1, an.NumeroSuperfici)
        Dim atteso As Double = 3 * Math.PI * 20 / (2 * 20 * 5)
        For Each m As MCalPendioEquLimite In {MCalPendioEquLimite.Fellenius, MCalPendioEquLimite.Bishop}
            Dim f As GeoStabilitaPendioStrisce.ForzeIncogniteSuperficie = an.DatiSuperficie(0).ForzeIncognite(m)
            Assert.Equal(GeoStabilitaPendioStrisce.EsitoAnalisiSuperficie.Ok, f.EsitoAnalisi)
            Assert.Equal(atteso, f.FattoreDiSicurezza, 2)
        Next
        Assert.Null(an.DatiSuperficie(0).ForzeIncognite(MCalPendioEquLimite.CpTauMedio))
        ' sisma con kv 0,1 positivo verso l'alto (kh nullo): il peso che muove e' (1 - kv) W,
        ' Fs = atteso / 0,9 = 1,0472
        pnd.Azioni.SismaAttivo = True
        pnd.Azioni.SismaKv = 0.1
        Assert.Equal(atteso / 0.9, pnd.CalcolaFattoriSicurezza(MCalPendioEquLimite.Fellenius).DatiSuperficie(0).ForzeIncognite(MCalPendioEquLimite.Fellenius).FattoreDiSicurezza, 2)
        ' estremi della superficie: dal ciglio a monte (-5; 0) al piede dello scavo (0; -5)
        Dim n As Integer = an.DatiPendio.SuperficieNumeroStrisce(0)
        Assert.Equal(-5, an.DatiPendio.SuperficiePuntoInf0(0, 0).x, 2)
        Assert.Equal(-5, an.DatiPendio.SuperficiePuntoInf1(0, n - 1).y, 2)
        ' un segmento vietato che la superficie taglia la esclude
        pnd.SuperficiScivolamento.VincoliSuperfici.AggiungiSegmentoVietato(New G2dPunto(-2, 0), New G2dPunto(-2, -10))
        an = pnd.CalcolaFattoriSicurezza(MCalPendioEquLimite.Fellenius)
        Assert.Equal(GeoStabilitaPendioStrisce.EsitoAnalisiSuperficie.NonApplicabile,
                     an.DatiSuperficie(0).ForzeIncognite(MCalPendioEquLimite.Fellenius).EsitoAnalisi)
    End Sub

    <Fact>
    Public Sub CerchioCheEsceDalTerreno_NonSiConta()
        ' Lo scavo di sopra con il terreno solo fino a y = -8 e i raggi 5 e 10 dal ciglio: il cerchio
        ' di raggio 10 scende a -10, con basi fuori da ogni strato, e non si conta. Resta il quarto
        ' di cerchio di raggio 5, Fs = 3 pi c / (2 gamma R) = 0,9425.
        Dim pnd As New GeoStabilitaPendioStrisce
        pnd.AggiungiStrato(New GeoStabilitaPendioStrisce.DatiStrato With {.Coe = 20, .Fi = 0, .Gd = 20, .Gt = 20,
                           .PoligonoStrato = Poligono(-20, -8, 20, -8, 20, -5, 0, -5, 0, 0, -20, 0)})
        pnd.SuperficiScivolamento.MagliaCentri.AggiungiCentro(New G2dPunto(0, 0))
        pnd.SuperficiScivolamento.MagliaCentri.RaggioIniziale = 5
        pnd.SuperficiScivolamento.MagliaCentri.IncrementoRaggi = 5
        pnd.SuperficiScivolamento.MagliaCentri.NumeroPassi = 2
        pnd.LarghezzaMaxStriscia = 0.05
        Dim an As GeoStabilitaPendioStrisce.DatiAnalisi = pnd.CalcolaFattoriSicurezza(MCalPendioEquLimite.Fellenius)
        Dim i0, i1 As Integer, f0, f1 As Double
        Assert.True(an.FsMinMax(MCalPendioEquLimite.Fellenius, i0, f0, i1, f1))
        Assert.Equal(3 * Math.PI * 20 / (2 * 20 * 5), f0, 2)
        Assert.Equal(1, an.NumeroSuperfici)
    End Sub

    <Fact>
    Public Sub PendioAsciuttoIncoerente_TendeAlPendioIndefinito()
        ' Pendio 1:2 (tan beta = 0,5) in sabbia asciutta fi = 30: per superfici superficiali
        ' Fs -> tan fi / tan beta = 1,155 e non scende sotto. Centri lontani sulla normale al pendio.
        Dim pnd As New GeoStabilitaPendioStrisce
        pnd.AggiungiStrato(New GeoStabilitaPendioStrisce.DatiStrato With {.Coe = 0, .Fi = 30, .Gd = 18, .Gt = 20,
                           .PoligonoStrato = Poligono(-100, -200, 400, -200, 400, -100, 200, -100, 0, 0, -100, 0)})
        Dim nx As Double = 1 / Math.Sqrt(5), ny As Double = 2 / Math.Sqrt(5)
        ' un solo raggio per centro: 0,3 oltre la distanza dalla faccia del pendio
        Dim an As GeoStabilitaPendioStrisce.DatiAnalisi = Nothing
        Dim fsMin As Double = Double.MaxValue
        For Each dd As Double In {100.0, 200.0, 400.0}
            Dim p As New GeoStabilitaPendioStrisce
            p.AggiungiStrato(pnd.Strato(0))
            p.SuperficiScivolamento.MagliaCentri.AggiungiCentro(New G2dPunto(100 + dd * nx, -50 + dd * ny))
            p.SuperficiScivolamento.MagliaCentri.RaggioIniziale = dd + 0.3
            p.LarghezzaMaxStriscia = 0.5
            an = p.CalcolaFattoriSicurezza(New MCalPendioEquLimite() {MCalPendioEquLimite.Bishop, MCalPendioEquLimite.Fellenius})
            Dim i0, i1 As Integer, f0, f1 As Double
            Assert.True(an.FsMinMax(MCalPendioEquLimite.Bishop, i0, f0, i1, f1))
            fsMin = Math.Min(fsMin, f0)
            Assert.True(an.DatiSuperficie(0).ForzeIncognite(MCalPendioEquLimite.Fellenius).FattoreDiSicurezza >= 1.155 * 0.99)
        Next
        Assert.InRange(fsMin, 1.155 * 0.99, 1.155 * 1.05)
        ' strisce della superficie critica divise in poligoni di terreno
        Assert.True(an.DatiPendio.SuddivisioneTerreno.NumeroStrisce > 0)
    End Sub

End Class

Public Class SpintaTests

    <Fact>
    Public Sub MuroVerticaleTerrapienoOrizzontale_RankineECoulomb()
        ' Muro liscio alto 5, terreno orizzontale gamma 18, fi 30: Pa = 0,5 gamma H² Ka con
        ' Ka = tan²(45 - fi/2) = 1/3 -> 75; passiva Kp = 3 -> 675. Con delta = 20 gradi Coulomb da'
        ' Ka = cos²fi / (cos delta (1 + sqrt(sin(fi+delta) sin fi / cos delta))²) = 0,2973.
        Dim msp As New GeoMuroSpintaCuneo
        msp.ParamentoMuro.Aggiungi(0, 0)
        msp.ParamentoMuro.Aggiungi(0, -5)
        Dim pol As New G2dPoligono
        For Each p As Double() In {New Double() {0, 0}, New Double() {0, -30}, New Double() {60, -30}, New Double() {60, 0}}
            pol.Aggiungi(p(0), p(1))
        Next
        msp.AggiungiStrato(New GeoMuroSpintaCuneo.DatiStrato With {.Fi = 30, .Gd = 18, .Gt = 20, .PoligonoStrato = pol})
        Dim sa As GeoMuroSpintaCuneo.DatiSpinta = msp.CalcolaSpinta(-5, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0)
        Assert.Equal(75, sa.Spinta.Modulo, 1)
        Assert.Equal(-75, sa.Spinta.u, 1)
        Assert.Equal(60, sa.SuperficieScivolamento.Angolo, 0)
        ' distribuzione triangolare: risultante delle forze sul muro uguale alla spinta
        Assert.Equal(75, sa.ForzaRisultante(Nothing, 0.01).Modulo, 1)
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = msp.CalcolaSpinta(-5, GeoMuroSpintaCuneo.TipoSpinta.SpintaPassiva, 0)
        Assert.Equal(675, sp.Spinta.Modulo, 0)
        msp.AngoloAttritoMuro = 20
        Dim fi As Double = Math.PI / 6, de As Double = 20 * Math.PI / 180
        Dim ka As Double = Math.Cos(fi) ^ 2 / (Math.Cos(de) * (1 + Math.Sqrt(Math.Sin(fi + de) * Math.Sin(fi) / Math.Cos(de))) ^ 2)
        Assert.Equal(0.5 * 18 * 25 * ka, msp.CalcolaSpinta(-5, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0).Spinta.Modulo, 1)
        ' sisma, Mononobe-Okabe: kh 0,1 e kv 0,05 positivo verso l'alto danno (1 - kv) KAE con
        ' theta = atan(kh / (1 - kv)) -> 79,09; kv -0,05 (verso il basso) (1 + kv) KAE -> 85,59
        msp.SismaKh = 0.1
        For Each kv As Double In {0.05, -0.05}
            msp.SismaKv = kv
            Dim th As Double = Math.Atan(0.1 / (1 - kv))
            Dim kae As Double = Math.Cos(fi - th) ^ 2 / (Math.Cos(th) * Math.Cos(de + th) * (1 + Math.Sqrt(Math.Sin(fi + de) * Math.Sin(fi - th) / Math.Cos(de + th))) ^ 2)
            Assert.Equal(0.5 * 18 * 25 * (1 - kv) * kae, msp.CalcolaSpinta(-5, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0).Spinta.Modulo, 1)
        Next
    End Sub

    <Fact>
    Public Sub MuroConMensolaDiFondazione_SottoLaMensolaCoulombSullaVerticale()
        ' Fusto alto 3 su una mensola di monte lunga 0,5 e alta 0,6, gamma 18, fi 30, delta 20:
        ' all'attacco la spinta e' di Coulomb sul fusto (H 3: 0,5 gamma H² Ka = 24,08); sotto la
        ' mensola il cuneo ha per parete la verticale per l'estremo della mensola (H 3,6: 34,68).
        Dim msp As New GeoMuroSpintaCuneo With {.AngoloAttritoMuro = 20}
        For Each p As Double() In {New Double() {0, 0}, New Double() {0, -3}, New Double() {0.5, -3}, New Double() {0.5, -3.6}}
            msp.ParamentoMuro.Aggiungi(p(0), p(1))
        Next
        Dim pol As New G2dPoligono
        For Each p As Double() In {New Double() {0, 0}, New Double() {0, -3}, New Double() {0.5, -3}, New Double() {0.5, -30}, New Double() {60, -30}, New Double() {60, 0}}
            pol.Aggiungi(p(0), p(1))
        Next
        msp.AggiungiStrato(New GeoMuroSpintaCuneo.DatiStrato With {.Fi = 30, .Gd = 18, .Gt = 20, .PoligonoStrato = pol})
        Dim fi As Double = Math.PI / 6, de As Double = 20 * Math.PI / 180
        Dim ka As Double = Math.Cos(fi) ^ 2 / (Math.Cos(de) * (1 + Math.Sqrt(Math.Sin(fi + de) * Math.Sin(fi) / Math.Cos(de))) ^ 2)
        Assert.Equal(0.5 * 18 * 9 * ka, msp.CalcolaSpinta(-3, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0).Spinta.Modulo, 2)
        Assert.Equal(0.5 * 18 * 3.6 ^ 2 * ka, msp.CalcolaSpinta(-3.6, GeoMuroSpintaCuneo.TipoSpinta.SpintaAttiva, 0).Spinta.Modulo, 2)
    End Sub

End Class

Public Class FondazioniTests

    <Fact>
    Public Sub FondazioneNastriforme_DrenataENonDrenata()
        ' B = 2, piano di posa 1 sotto il piano campagna, gamma 18, fi 30, carico verticale
        ' centrato 500 per 1 di lunghezza di una striscia lunga 1000.
        ' Drenata (EC7 App. D): Nq = e^(pi tan30) tan²60 = 18,40, Ngamma = 2 (Nq-1) tan30 = 20,09;
        ' qlim = 18 * 1 * 18,40 + 0,5 * 18 * 2 * 20,09 = 692,8 (forme ~1 con B/L = 0,002).
        ' Non drenata su = 50: qlim = 5,14 * 50 + 18 * 1 = 275,1.
        Dim sf As New ModSuperFond
        With sf.Dati
            .FonBase = 2 : .FonLunghezza = 1000 : .FonZ0 = -1 : .TerZ0 = 0
            .TerGd = 18 : .TerGt = 20 : .TerFi = 30 : .TerCoe = 0 : .TerSu = 50
            .SolNumero = 1 : .SolN(0) = -500 * 1000 : .SolT(0) = 0 : .SolM(0) = 0
        End With
        Assert.True(sf.Calcola(Nothing))
        Dim qa, ql, br, qaN, qlN, brN As Double
        sf.Risultati.RisultatiCapPort(0, qa, ql, br, qaN, qlN, brN)
        Assert.Equal(250, qa, 3)
        Assert.Equal(2, br, 6)
        Assert.Equal(692.8, ql, 0)
        Assert.Equal(275.1, qlN, 0)
        ' eccentricita' 0,25: B' = 1,5; carico inclinato: scorrimento V tan(fi) / gamma_R
        sf.Dati.SolM(0) = 0.25 * 500 * 1000
        sf.Dati.SolT(0) = 100 * 1000
        sf.Dati.NormaNTC18FsResSco = 1.1
        Assert.True(sf.Calcola(Nothing))
        sf.Risultati.RisultatiCapPort(0, qa, ql, br, qaN, qlN, brN)
        Assert.Equal(1.5, br, 6)
        Dim va, vl, vaN, vlN As Double
        sf.Risultati.RisultatiScivolamento(0, va, vl, vaN, vlN)
        Assert.Equal(100000, va, 3)
        Assert.Equal(500000 * Math.Tan(Math.PI / 6) / 1.1, vl, 0)
        Assert.Equal(50 * 1.5 * 1000 / 1.1, vlN, 0)
    End Sub

    <Fact>
    Public Sub PaloTrivellatoInSabbia()
        ' D = 0,6, L = 10, sabbia asciutta gamma 18, fi 30, testa al piano campagna, scala media.
        ' Laterale: K = K0 (0,67 + 0,5 * 0,33) con K0 = 1 - sin30; Qs = pi D K gamma tan30 L²/2.
        ' Base: Nq = 18,40, sq = 1 + tan30, dq = 1 + 2 tan30 (1 - sin30)² atan(L/D); Qb = 180 Nq sq dq pi D²/4.
        Dim pp As New ModPortaPal
        With pp.Dati
            .PalTipologia = ModEsecPalo.trivellato
            .PalDiametro = 0.6 : .PalLunghezza = 10 : .PalP0 = New G2dPunto(0, 0)
            .StrAggiungi()
            .StrZ0(0) = 0 : .StrZ1(0) = -20 : .StrTipo(0) = TipoTerreno.Terreno
            .StrClasseTerreno(0) = GeoClasseTerreno.ClasseSabbiaMedia
            .StrGd(0) = 18 : .StrGt(0) = 20 : .StrFi(0) = 30
            .CasNumero = 1
            .CasSolAggiungi(0)
            .CasSolNor(0, 0) = 1000
        End With
        pp.ProponiMetodiCalcolo(Scala5Valori.media, True)
        Assert.True(pp.Calcola(Nothing))
        Dim t30 As Double = Math.Tan(Math.PI / 6)
        Dim qs As Double = Math.PI * 0.6 * 0.5 * (0.67 + 0.5 * 0.33) * 18 * t30 * 50
        Dim nq As Double = Math.Exp(Math.PI * t30) * 3
        Dim qb As Double = 180 * nq * (1 + t30) * (1 + 2 * t30 * 0.25 * Math.Atan(10 / 0.6)) * Math.PI * 0.09
        Assert.Equal(qs, pp.Risultati.PortQs(0), 0)
        Assert.Equal(qb, pp.Risultati.PortQb(0), 0)
        Assert.Equal(qb + qs, pp.Risultati.PortQtc(0), 0)
        Assert.Equal(-1000, pp.Risultati.VerSolNor(0, 0), 6)
        ' Broms palo corto a testa impedita: 1,5 gamma D L² Kp con Kp = 3
        Assert.Equal(1.5 * 18 * 0.6 * 100 * 3, pp.Risultati.PortTrcTrasl(0), 0)
        ' NTC 2018, approccio 2, trivellati: R3 base 1,35, laterale 1,15, trazione 1,25; xi = 1,70
        pp.Dati.CasImpostaNTC18Approccio2(0, False)
        Assert.True(pp.Calcola(Nothing))
        Assert.Equal(qb / (1.35 * 1.7) + qs / (1.15 * 1.7), pp.Risultati.PortQtc(0), 0)
        Assert.Equal(qs / (1.25 * 1.7), pp.Risultati.PortQtt(0), 0)
    End Sub

End Class

Public Class FunzioniGeoTests

    <Fact>
    Public Sub TensioniDiBoussinesqEFunzioniDeiPali()
        ' Sotto l'asse di una striscia larga 2 a profondita' 1: alfa = 2 atan(1) = pi/2,
        ' sigma = q/pi (alfa + sin alfa) = 100/pi (pi/2 + 1) = 81,83.
        Assert.Equal(81.83, SigmaZCaricoNastriformeRet(0, 1, 2, 100), 2)
        ' carico lineare P = 10 sulla verticale a 2 m: 2 P / (pi z) = 3,183
        Assert.Equal(3.183, SigmaZCaricoLineare(0, 2, 10), 3)
        ' base rigida: 2 G d / (1 - nu)
        Assert.Equal(2 * 1000 * 0.6 / 0.7, PaloKb(0.6, 1000, 0.3), 6)
        ' Bustamante-Doix: ghiaia con iniezione ripetuta 1,8; argilla con iniezione unica 1,2
        Dim a0, a1, a As Double
        Assert.True(BustDoixAlfa(BustDoixTipoSuolo.Ghiaia, BustDoixTipoIniezione.IRS, a0, a1, a))
        Assert.Equal(1.8, a, 6)
        Assert.True(BustDoixAlfa(BustDoixTipoSuolo.Argilla, BustDoixTipoIniezione.IGU, a0, a1, a))
        Assert.Equal(1.2, a, 6)
        Assert.False(BustDoixAlfa(BustDoixTipoSuolo.Loess, BustDoixTipoIniezione.IGU, a0, a1, a))
        ' rigidezze: la testa incernierata non ha rigidezza rotazionale e cede di piu'
        Dim kh, kr, ka, kar, khc, krc As Double
        PaloElasRigidezza(0.6, 10, 30000000.0, 10000, 0, 0.3, False, kh, kr, ka, kar)
        PaloElasRigidezza(0.6, 10, 30000000.0, 10000, 0, 0.3, True, khc, krc, ka, kar)
        Assert.Equal(0, krc)
        Assert.True(kh > khc AndAlso kr > 0 AndAlso kar > ka AndAlso ka > 0)
        ' Mindlin: l'elemento piu' profondo e' piu' rigido (spostamento minore)
        Dim d1, d2, e1, e2 As Double
        PaloSpostLat(1, 0.6, 0.5, 1, 20000, 0.3, d1, d2)
        PaloSpostLat(5, 0.6, 0.5, 1, 20000, 0.3, e1, e2)
        Assert.True(d1 > 0 AndAlso e1 > 0 AndAlso e1 + e2 < d1 + d2)
    End Sub

End Class

Public Class StratigrafiaTests

    <Fact>
    Public Sub StratigrafiaSbancataERiletta()
        Dim s As New CtlStratigrafia With {.z0 = 0}
        s.StrAggiungi()
        s.Strato(0).Altezza = 300 : s.Strato(0).Nome = "Sabbia" : s.Strato(0).Fi = 32 : s.Strato(0).Gd = 0.0018
        s.Strato(0).Classe = TipoTerreno.Terreno : s.Strato(0).ClasseTerreno = GeoClasseTerreno.ClasseSabbiaMedia
        s.StrAggiungi()
        s.Strato(1).Altezza = 500 : s.Strato(1).Su = 0.5
        s.Strato(1).Classe = TipoTerreno.Terreno : s.Strato(1).ClasseTerreno = GeoClasseTerreno.ClasseArgillaMedia
        s.FalAggiungi()
        s.Falda(0).z0 = -200
        ' scavo fino a -400: resta solo l'argilla, alta 400
        s.Sbanca(-400)
        Assert.Equal(1, s.StrNumero)
        Dim zt, zb As Double
        s.QuoteStrato(0, zt, zb)
        Assert.Equal(-400, zt)
        Assert.Equal(-800, zb)
        Assert.Equal(2, s.Strato(0).ClasseTerreno.Categoria)
        Assert.False(s.Strato(0).CoeDef)
        ' scrittura e rilettura XML
        Dim sw As New StringWriter
        Using w As XmlWriter = XmlWriter.Create(sw)
            s.ConvertiInXml(w, String.Empty)
        End Using
        Dim r As New CtlStratigrafia
        Using rd As XmlReader = XmlReader.Create(New StringReader(sw.ToString()))
            rd.MoveToContent()
            r.ConvertiDaXml(rd, String.Empty)
        End Using
        Assert.Equal(-400, r.z0)
        Assert.Equal(400, r.Strato(0).Altezza)
        Assert.True(r.Strato(0).SuDef)
        Assert.Equal(0.5, r.Strato(0).Su)
        Assert.Equal(2, r.Strato(0).ClasseTerreno.Categoria)
        Assert.Equal(-200, r.Falda(0).z0)
        ' prova SPT copiata nel dato di calcolo
        Dim spt As New CtlProvaSpt With {.Nome = "S1"}
        spt.SptAggiungi(-100, 12)
        spt.SptAggiungi(-200, 20)
        Dim g As New GeoProvaSPT
        g.CopiaDatiDaCtl(spt)
        Assert.Equal(16, GeoProvaSPT.NMedio(g, 0, -300))
    End Sub

End Class
