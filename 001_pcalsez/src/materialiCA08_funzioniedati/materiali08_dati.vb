Namespace materialiCA08_funzioniedati
''' <summary>
''' Dati dei materiali per cemento armato secondo NTC08 / EC2 (tensioni in daN/cm2, deformazioni
''' come numeri puri). m81_* sono i dati, m82_* le grandezze che ne derivano, m86_* i legami
''' costitutivi (trazione positiva, compressione negativa).
''' Classi del calcestruzzo 0..16 come in m85_NomCla_, m81_NROCLA = classe "Altra" con i dati
''' m81_ClA*; acciaio 0 = B450A, 1 = B450C, 2 = "Altro" con i dati m81_AcA*.
''' </summary>
Public Class materiali08_dati
    Public m81_ambiente As Integer = 0             '0 ordinarie, 1 aggressive, 2 molto aggressive (Tab. 4.1.III)
    Public m81_alfa As Double = 0.000012           'coefficiente di dilatazione termica
    Public m81_puncla As Integer = 4               'classe del calcestruzzo (C25/30)
    Public m81_ClAgammaC As Double = 1.5
    Public m81_ClADes As String = "Altra"
    Public m81_ClAfck As Double = 250.0
    Public m81_ClAec2 As Double = 0.002
    Public m81_ClAecu As Double = 0.0035
    Public m81_alfacc As Double = 0.85
    Public m81_cmin As Double = 1.0
    Public m81_TipAcc As Integer = 1               'tipo di acciaio (B450C)
    Public m81_AcAgammaS As Double = 1.15
    Public m81_AcADes As String = "Altro"
    Public m81_AcAfyk As Double = 4500.0
    Public m81_AcAEs As Double = 2100000.0
    Public m81_AcAEuk As Double = 0.075
    Public m81_AcAomog As Double = 15.0
    Public m81_AcASammTA As Double = 2550.0
    Public m81_AccK() As Double = {1.05, 1.15, 1.15} 'rapporto ftk/fyk per B450A, B450C, altro
    Public m81_EoltreLimiteCLS As Double = 1000.0  'modulo oltre la deformazione limite (calcestruzzo)
    Public m81_EoltreLimiteACC As Double = 10000.0 'modulo oltre la deformazione limite (acciaio)

    Public Sub m83_impostaMateriale(ByVal ambiente As Integer, ByVal alfa As Double, ByVal puncla As Integer,
                                    ByVal ClAgammaC As Double, ByVal ClADes As String, ByVal ClAfck As Double,
                                    ByVal ClAec2 As Double, ByVal ClAecu As Double, ByVal alfacc As Double, ByVal cmin As Double,
                                    ByVal TipAcc As Integer, ByVal AcAgammaS As Double, ByVal AcADes As String,
                                    ByVal AcAfyk As Double, ByVal AcAEs As Double, ByVal AcAk As Double, ByVal AcAEuk As Double,
                                    ByVal AcAomog As Double, ByVal AcASammTA As Double)
        m81_ambiente = ambiente : m81_alfa = alfa : m81_puncla = puncla
        m81_ClAgammaC = ClAgammaC : m81_ClADes = ClADes : m81_ClAfck = ClAfck
        m81_ClAec2 = ClAec2 : m81_ClAecu = ClAecu : m81_alfacc = alfacc : m81_cmin = cmin
        m81_TipAcc = TipAcc : m81_AcAgammaS = AcAgammaS : m81_AcADes = AcADes
        m81_AcAfyk = AcAfyk : m81_AcAEs = AcAEs : m81_AccK(2) = AcAk : m81_AcAEuk = AcAEuk
        m81_AcAomog = AcAomog : m81_AcASammTA = AcASammTA
    End Sub

    '------------------------------------------------------------------------------
    ' CALCESTRUZZO
    Private Function altraClasse_() As Boolean
        Return m81_puncla < 0 OrElse m81_puncla >= module1.m81_NROCLA
    End Function

    Public Function m82_fck_(Optional ByVal pcla As Integer = -1) As Double
        'resistenza caratteristica cilindrica: dal nome della classe (C25/30 -> 250)
        If pcla < 0 Then pcla = m81_puncla
        If pcla < 0 OrElse pcla >= module1.m81_NROCLA Then Return m81_ClAfck
        Dim nome As String = module1.m85_NomCla_(pcla)
        Return 10.0 * Val(Mid(nome, 2, InStr(nome, "/") - 2))
    End Function

    Public Function m82_rck_(Optional ByVal pcla As Integer = -1) As Double
        'resistenza caratteristica cubica
        If pcla < 0 Then pcla = m81_puncla
        If pcla < 0 OrElse pcla >= module1.m81_NROCLA Then Return m81_ClAfck / 0.83
        Return module1.m85_rck_(pcla)
    End Function

    Public Function m82_DesCls_() As String
        If altraClasse_() Then Return m81_ClADes
        Return module1.m85_NomCla_(m81_puncla)
    End Function

    Public Function m82_gammac_() As Double
        Return m81_ClAgammaC
    End Function

    Public Function m82_fcd_() As Double
        'fcd = alfacc fck / gammac  [4.1.4]
        Return m81_alfacc * m82_fck_(-1) / m82_gammac_()
    End Function

    Public Function m82_ec2_() As Double
        'deformazione al limite del tratto parabolico [4.1.2.1.2.1]
        If altraClasse_() Then Return m81_ClAec2
        Dim fck As Double = m82_fck_(-1) / 10.0
        If fck <= 50 Then Return 0.002
        Return 0.002 + 0.000085 * (fck - 50) ^ 0.53
    End Function

    Public Function m82_ecu_() As Double
        'deformazione ultima [4.1.2.1.2.1]
        If altraClasse_() Then Return m81_ClAecu
        Dim fck As Double = m82_fck_(-1) / 10.0
        If fck <= 50 Then Return 0.0035
        Return 0.0026 + 0.035 * ((90 - fck) / 100) ^ 4
    End Function

    Private Function esponenteParabola_() As Double
        Dim fck As Double = m82_fck_(-1) / 10.0
        If fck <= 50 Then Return 2.0
        Return 1.4 + 23.4 * ((90 - fck) / 100) ^ 4
    End Function

    Public Function m82_fctm_() As Double
        'resistenza media a trazione [11.2.10.2]
        Dim fck As Double = m82_fck_(-1) / 10.0
        If fck <= 50 Then Return 10.0 * 0.3 * fck ^ (2.0 / 3.0)
        Return 10.0 * 2.12 * Math.Log(1 + (fck + 8) / 10)
    End Function

    Public Function m82_fctk_() As Double
        Return 0.7 * m82_fctm_()
    End Function

    Public Function m82_fctd_() As Double
        Return m82_fctk_() / m82_gammac_()
    End Function

    Public Function m82_fbd_() As Double
        'tensione tangenziale di aderenza di calcolo fbk / gammac, fbk = 2.25 fctk [4.1.2.1.1.4]
        Return 2.25 * m82_fctk_() / m82_gammac_()
    End Function

    Public Function m82_fbdese_() As Double
        'aderenza in esercizio: fbk senza coefficiente di sicurezza
        Return 2.25 * m82_fctk_()
    End Function

    Public Function m82_ecm_() As Double
        'modulo elastico Ecm = 22000 (fcm/10)^0.3 MPa, fcm = fck + 8 MPa [11.2.10.3]
        Return 10.0 * 22000.0 * ((m82_fck_(-1) / 10.0 + 8.0) / 10.0) ^ 0.3
    End Function

    Public Function m82_stff_() As Double
        'tensione di formazione delle fessure fctm / 1.2 [4.1.2.2.4]
        Return m82_fctm_() / 1.2
    End Function

    Public Function m82_SammClsRara_() As Double
        'tensione massima in combinazione caratteristica (rara) [4.1.2.2.5.1]
        Return 0.6 * m82_fck_(-1)
    End Function

    Public Function m82_SammClsQp_() As Double
        'tensione massima in combinazione quasi permanente [4.1.2.2.5.1]
        Return 0.45 * m82_fck_(-1)
    End Function

    Public Function m82_SammClsTA_() As Double
        'tensione ammissibile (metodo delle tensioni ammissibili): 60 + (Rck - 150) / 4
        Return 60.0 + (m82_rck_(-1) - 150.0) / 4.0
    End Function

    Public Function m82_AmbienDes_() As String
        Select Case m81_ambiente
            Case 0 : Return "Condizioni ambientali ordinarie"
            Case 1 : Return "Condizioni ambientali aggressive"
            Case Else : Return "Condizioni ambientali molto aggressive"
        End Select
    End Function

    Public Function m82_WdFrequenteMax_() As Double
        'apertura massima delle fessure in combinazione frequente [Tab. 4.1.IV, armature poco sensibili]
        Select Case m81_ambiente
            Case 0 : Return module1.m81_fessura_w3
            Case 1 : Return module1.m81_fessura_w2
            Case Else : Return module1.m81_fessura_w1
        End Select
    End Function

    Public Function m82_WdQPMax_() As Double
        'apertura massima delle fessure in combinazione quasi permanente [Tab. 4.1.IV]
        Select Case m81_ambiente
            Case 0 : Return module1.m81_fessura_w2
            Case Else : Return module1.m81_fessura_w1
        End Select
    End Function

    Public Function m82_epsLimiteCls_(Optional ByVal limiteElastico As Integer = 0) As Double
        'deformazione limite di compressione (positiva): ultima, o di fine tratto parabolico se limiteElastico=1
        If limiteElastico = 1 Then Return m82_ec2_()
        Return m82_ecu_()
    End Function

    '------------------------------------------------------------------------------
    ' ACCIAIO
    Public Function m82_DesAcc_() As String
        If m81_TipAcc = 0 OrElse m81_TipAcc = 1 Then Return module1.m85_NomAcc_(m81_TipAcc)
        Return m81_AcADes
    End Function

    Public Function m82_fyk_() As Double
        If m81_TipAcc = 0 OrElse m81_TipAcc = 1 Then Return 4500.0
        Return m81_AcAfyk
    End Function

    Public Function m82_ftk_() As Double
        Return m81_AccK(Math.Max(0, Math.Min(2, m81_TipAcc))) * m82_fyk_()
    End Function

    Public Function m82_gsacc_() As Double
        Return m81_AcAgammaS
    End Function

    Public Function m82_fyd_() As Double
        Return m82_fyk_() / m82_gsacc_()
    End Function

    Public Function m82_ftd_() As Double
        Return m82_ftk_() / m82_gsacc_()
    End Function

    Public Function m82_esacc_() As Double
        If m81_TipAcc = 0 OrElse m81_TipAcc = 1 Then Return 2100000.0
        Return m81_AcAEs
    End Function

    Public Function m82_euk_() As Double
        'deformazione caratteristica a carico massimo (Agt)k [11.3.2.1]
        If m81_TipAcc = 0 Then Return 0.025
        If m81_TipAcc = 1 Then Return 0.075
        Return m81_AcAEuk
    End Function

    Public Function m82_eudacc_() As Double
        'deformazione ultima di calcolo 0.9 euk [4.1.2.1.2.2]
        Return 0.9 * m82_euk_()
    End Function

    Public Function m82_eydacc_() As Double
        'deformazione di snervamento di calcolo
        Return m82_fyd_() / m82_esacc_()
    End Function

    Public Function m82_fud_() As Double
        'tensione a eud sul ramo incrudente da (eyd, fyd) a (euk, ftd)
        Return m86_SigmaAcciaioDaEpsilonSL_(m82_eudacc_())
    End Function

    Public Function m82_omog_() As Double
        Return m81_AcAomog
    End Function

    Public Function m82_SammAccRara_() As Double
        'tensione massima in combinazione caratteristica (rara) [4.1.2.2.5.2]
        Return 0.8 * m82_fyk_()
    End Function

    Public Function m82_SammAccTA_() As Double
        Return m81_AcASammTA
    End Function

    Public Function m82_epsLimiteAcc_(Optional ByVal limiteElastico As Integer = 0) As Double
        'deformazione limite dell'acciaio: ultima di calcolo, o di snervamento se limiteElastico=1
        If limiteElastico = 1 Then Return m82_eydacc_()
        Return m82_eudacc_()
    End Function

    '------------------------------------------------------------------------------
    ' LEGAMI COSTITUTIVI
    Public Function m86_SigmaClsDaEpsilonSL_(ByVal eps As Double) As Double
        'parabola-rettangolo [4.1.2.1.2.2]: nulla in trazione, -fcd oltre ec2
        Dim e As Double = -eps
        If e <= 0 Then Return 0
        If e >= m82_ec2_() Then Return -m82_fcd_()
        Return -m82_fcd_() * (1 - (1 - e / m82_ec2_()) ^ esponenteParabola_())
    End Function

    Public Function m86_SigmaAcciaioDaEpsilonSL_(ByVal eps As Double) As Double
        'elastico fino a fyd, poi incrudente fino a ftd a euk [4.1.2.1.2.3]; simmetrico
        Dim e As Double = Math.Abs(eps)
        Dim sig As Double
        Dim eyd As Double = m82_eydacc_()
        If e <= eyd Then
            sig = m82_esacc_() * e
        Else
            sig = m82_fyd_() + (m82_ftd_() - m82_fyd_()) * (Math.Min(e, m82_euk_()) - eyd) / (m82_euk_() - eyd)
        End If
        Return Math.Sign(eps) * sig
    End Function

    Public Function m86_SigmaClsDaEpsilonTA_(ByVal eps As Double, Optional ByVal reagenteTrazione As Integer = 0) As Double
        'elastico lineare con modulo Ecm, reagente solo a compressione se reagenteTrazione=0
        If eps > 0 AndAlso reagenteTrazione = 0 Then Return 0
        Return m82_ecm_() * eps
    End Function

    Public Function m86_SigmaAcciaioDaEpsilonTA_(ByVal eps As Double) As Double
        'elastico lineare con modulo omogeneizzato n Ecm, come la sezione alle tensioni ammissibili
        Return m82_omog_() * m82_ecm_() * eps
    End Function

End Class
End Namespace
