''' <summary>
''' Norme tecniche per le costruzioni (D.M. 17 gennaio 2018): materiali (cap. 4.1, 11.2, 11.3),
''' verifiche a taglio allo SLU (4.1.2.3.5), azione sismica (3.2) e coefficienti per opere di
''' sostegno e pendii (7.11). Tensioni in daN/cm², lunghezze in cm, aree in cm², forze in daN,
''' deformazioni in percento, accelerazioni in m/s².
''' </summary>
Public NotInheritable Class NorNTC17gen18

    ''' <summary>Classi di resistenza del calcestruzzo (tab. 4.1.I); i tre nomi di valore 0 sono la classe definita dall'utente.</summary>
    Public Enum ClasseCLS
        Personalizzato = 0
        Nessuna = 0
        nessuno = 0
        C8_10
        C12_15
        C16_20
        C20_25
        C25_30
        C28_35
        C30_37
        C32_40
        C35_45
        C40_50
        C45_55
        C50_60
        C55_67
        C60_75
        C70_85
        C80_95
        C90_105
        fckLeggero_6
        fckLeggero_7
    End Enum

    ''' <summary>Acciai per cemento armato (11.3.2).</summary>
    Public Enum ClasseBar
        Personalizzato = 0
        Nessuna = 0
        B450A
        B450C
    End Enum

    ''' <summary>Acciai dell'elenco dei profilati del programma.</summary>
    Public Enum ClasseAcc
        Personalizzato = 0
        Nessuna = 0
        nessuno = 0
        FeB22k
        FeB32k
        FeB38k
        FeB44k
        B450A
        B450C
        B500C
    End Enum

    ''' <summary>Campo di spessore nominale dell'elemento: t &lt;= 40 mm, 40 mm &lt; t &lt;= 80 mm.</summary>
    Public Enum SpessoreProfiloAcc
        s40mm
        s80mm
    End Enum

    ''' <summary>Coefficienti parziali dell'acciaio (tab. 4.2.V).</summary>
    Public Enum TipoGammaAcc
        M0
    End Enum

    ''' <summary>Categorie di sottosuolo (tab. 3.2.II); A..E e cat_A..cat_E sono gli stessi valori.</summary>
    Public Enum CategoriaSottosuolo
        cat_A
        cat_B
        cat_C
        cat_D
        cat_E
        A = cat_A
        B = cat_B
        C = cat_C
        D = cat_D
        E = cat_E
    End Enum

    ''' <summary>Categorie topografiche (tab. 3.2.III).</summary>
    Public Enum CategoriaTopografica
        T1
        T2
        T3
        T4
    End Enum

    ''' <summary>Stato limite sismico delle opere di sostegno e dei pendii (7.11): di salvaguardia/collasso o di danno.</summary>
    Public Enum TipoSL
        SLD
        SLCS
    End Enum

    Public Enum TipoSLUSismico
        SLV
    End Enum

    Public Enum TipoSLESismico
        SLD
    End Enum

    Private Const g As Double = 9.81

    Private Sub New()
    End Sub

    Private Shared Function FckMPa(ByVal cls As ClasseCLS) As Double
        Select Case cls
            Case ClasseCLS.C8_10 : Return 8
            Case ClasseCLS.C12_15 : Return 12
            Case ClasseCLS.C16_20 : Return 16
            Case ClasseCLS.C20_25 : Return 20
            Case ClasseCLS.C25_30 : Return 25
            Case ClasseCLS.C28_35 : Return 28
            Case ClasseCLS.C30_37 : Return 30
            Case ClasseCLS.C32_40 : Return 32
            Case ClasseCLS.C35_45 : Return 35
            Case ClasseCLS.C40_50 : Return 40
            Case ClasseCLS.C45_55 : Return 45
            Case ClasseCLS.C50_60 : Return 50
            Case ClasseCLS.C55_67 : Return 55
            Case ClasseCLS.C60_75 : Return 60
            Case ClasseCLS.C70_85 : Return 70
            Case ClasseCLS.C80_95 : Return 80
            Case ClasseCLS.C90_105 : Return 90
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Nome della classe, p.es. "C25/30"; vuoto per le classi senza dati.</summary>
    Public Shared Function ClsNome(ByVal cls As ClasseCLS) As String
        If FckMPa(cls) = 0 Then Return ""
        Return cls.ToString.Replace("_", "/")
    End Function

    Public Shared Function ClsFck(ByVal cls As ClasseCLS) As Double
        Return FckMPa(cls) * 10
    End Function

    ''' <summary>fcd = alfacc fck / gammac (4.1.3).</summary>
    Public Shared Function ClsFcd(ByVal fck As Double, ByVal gammac As Double, ByVal alfacc As Double) As Double
        Return alfacc * fck / gammac
    End Function

    ''' <summary>Coefficiente riduttivo per le resistenze di lunga durata (4.1.2.1.1.1).</summary>
    Public Shared Function ClsAlfacc() As Double
        Return 0.85
    End Function

    ''' <summary>Ecm = 22000 (fcm/10)^0,3 N/mm², fcm = fck + 8 (11.2.10.1, 11.2.10.3).</summary>
    Public Shared Function ClsEcm(ByVal fck As Double) As Double
        Return EcmMPa(fck / 10) * 10
    End Function

    ''' <summary>eps_c2 del diagramma parabola-rettangolo (4.1.2.1.2.1), in percento.</summary>
    Public Shared Function ClsEpsc2(ByVal fck As Double) As Double
        Return Epsc2Perc(fck / 10)
    End Function

    ''' <summary>eps_cu (4.1.2.1.2.1), in percento.</summary>
    Public Shared Function ClsEpscu(ByVal fck As Double) As Double
        Return Epscu2Perc(fck / 10)
    End Function

    ''' <summary>fctk = 0,7 fctm (11.2.10.2).</summary>
    Public Shared Function ClsFctk(ByVal fck As Double) As Double
        Return 0.7 * FctmMPa(fck / 10) * 10
    End Function

    ''' <summary>fctd = fctk / gammac (4.1.4).</summary>
    Public Shared Function ClsFctd(ByVal fctk As Double, ByVal gammac As Double) As Double
        Return fctk / gammac
    End Function

    Public Shared Function BarNome(ByVal cl As ClasseBar) As String
        Select Case cl
            Case ClasseBar.B450A, ClasseBar.B450C : Return cl.ToString
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>fy,nom = 450 N/mm² (tab. 11.3.Ia, 11.3.Ib).</summary>
    Public Shared Function BarFyk(ByVal cl As ClasseBar) As Double
        Select Case cl
            Case ClasseBar.B450A, ClasseBar.B450C : Return 4500
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>ftk = k fyk.</summary>
    Public Shared Function BarFtk(ByVal fyk As Double, ByVal k As Double, ByVal cl As ClasseBar) As Double
        Return k * fyk
    End Function

    ''' <summary>eps_ud = 0,9 eps_uk (4.1.2.1.2.2), in percento; eps_uk 7,5% (B450C), 2,5% (B450A).</summary>
    Public Shared Function BarEpsud(ByVal cl As ClasseBar) As Double
        Select Case cl
            Case ClasseBar.B450A : Return 0.9 * 2.5
            Case ClasseBar.B450C : Return 0.9 * 7.5
            Case Else : Return 0
        End Select
    End Function

    Public Shared Function AccNome(ByVal ca As ClasseAcc) As String
        If AccFyk(ca, SpessoreProfiloAcc.s40mm) = 0 Then Return ""
        Return ca.ToString
    End Function

    ''' <summary>Tensione caratteristica di snervamento (la classe non dipende dallo spessore).</summary>
    Public Shared Function AccFyk(ByVal ca As ClasseAcc, ByVal sp As SpessoreProfiloAcc) As Double
        Select Case ca
            Case ClasseAcc.FeB22k : Return 2150
            Case ClasseAcc.FeB32k : Return 3150
            Case ClasseAcc.FeB38k : Return 3750
            Case ClasseAcc.FeB44k : Return 4300
            Case ClasseAcc.B450A, ClasseAcc.B450C : Return 4500
            Case ClasseAcc.B500C : Return 5000
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Tensione caratteristica di rottura.</summary>
    Public Shared Function AccFtk(ByVal ca As ClasseAcc, ByVal sp As SpessoreProfiloAcc) As Double
        Select Case ca
            Case ClasseAcc.FeB22k : Return 3350
            Case ClasseAcc.FeB32k : Return 4900
            Case ClasseAcc.FeB38k : Return 4500
            Case ClasseAcc.FeB44k : Return 5400
            Case ClasseAcc.B450A, ClasseAcc.B450C : Return 5400
            Case ClasseAcc.B500C : Return 5750
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Taglio resistente senza armatura trasversale (4.1.23).</summary>
    Public Shared Function SluTagNoArmVrd(ByVal fck As Double, ByVal gammac As Double, ByVal Asl As Double,
                                          ByVal bw As Double, ByVal d As Double, ByVal sigmacp As Double) As Double
        Return VRdSenzaArmatura(fck, gammac, Asl, bw, d, sigmacp)
    End Function

    ''' <summary>VRsd = 0,9 d Asw/s fyd (cot alfa + cot theta) sin alfa (4.1.28); angoli in gradi.</summary>
    Public Shared Function SluTagArmVrsd(ByVal fyk As Double, ByVal gammas As Double, ByVal Asw As Double, ByVal s As Double,
                                         ByVal d As Double, ByVal alfa As Double, ByVal theta As Double) As Double
        Return VRdArmatura(fyk / gammas, Asw, s, d, alfa, 1 / Math.Tan(theta * Math.PI / 180))
    End Function

    ''' <summary>VRcd = 0,9 d bw alfac nu fcd (cot alfa + cot theta)/(1 + cot² theta), nu = 0,5 (4.1.29).</summary>
    Public Shared Function SluTagArmVrcd(ByVal fck As Double, ByVal gammac As Double, ByVal bw As Double, ByVal d As Double,
                                         ByVal alfa As Double, ByVal theta As Double, ByVal sigmacp As Double) As Double
        Dim fcd As Double = ClsFcd(fck, gammac, ClsAlfacc())
        Return VRdPuntone(fcd, 0.5, AlfaC(sigmacp, fcd), bw, d, alfa, 1 / Math.Tan(theta * Math.PI / 180))
    End Function

    ''' <summary>
    ''' Taglio resistente con armatura a taglio, 1 &lt;= cot theta &lt;= 2,5 (4.1.27): min(VRsd ; VRcd)
    ''' all'inclinazione che lo rende massimo.
    ''' </summary>
    Public Shared Function SluTagArmVrd(ByVal fck As Double, ByVal gammac As Double, ByVal fyk As Double, ByVal gammas As Double,
                                        ByVal Asw As Double, ByVal s As Double, ByVal bw As Double, ByVal d As Double,
                                        ByVal alfa As Double, ByVal sigmacp As Double,
                                        ByRef theta As Double, ByRef Vrsd As Double, ByRef Vrcd As Double) As Double
        Dim fcd As Double = ClsFcd(fck, gammac, ClsAlfacc())
        Return VRdTrallicioVariabile(fyk / gammas, Asw, s, fcd, 0.5, AlfaC(sigmacp, fcd), bw, d, alfa, theta, Vrsd, Vrcd)
    End Function

    ''' <summary>Coefficiente di amplificazione stratigrafica Ss (tab. 3.2.IV); ag in m/s².</summary>
    Private Shared Function CoeffSs(ByVal cs As CategoriaSottosuolo, ByVal Fo As Double, ByVal ag As Double) As Double
        Dim x As Double = Fo * ag / g
        Select Case cs
            Case CategoriaSottosuolo.cat_B : Return Math.Min(Math.Max(1.4 - 0.4 * x, 1.0), 1.2)
            Case CategoriaSottosuolo.cat_C : Return Math.Min(Math.Max(1.7 - 0.6 * x, 1.0), 1.5)
            Case CategoriaSottosuolo.cat_D : Return Math.Min(Math.Max(2.4 - 1.5 * x, 0.9), 1.8)
            Case CategoriaSottosuolo.cat_E : Return Math.Min(Math.Max(2.0 - 1.1 * x, 1.0), 1.6)
            Case Else : Return 1.0
        End Select
    End Function

    ''' <summary>Coefficiente di amplificazione topografica St (tab. 3.2.V).</summary>
    Private Shared Function CoeffSt(ByVal ct As CategoriaTopografica) As Double
        Select Case ct
            Case CategoriaTopografica.T2, CategoriaTopografica.T3 : Return 1.2
            Case CategoriaTopografica.T4 : Return 1.4
            Case Else : Return 1.0
        End Select
    End Function

    ''' <summary>Accelerazione orizzontale massima attesa al sito amax = Ss St ag (7.11.3), in m/s².</summary>
    Public Shared Function AccelerazioneAmaxCap7p11(ByVal ct As CategoriaTopografica, ByVal cs As CategoriaSottosuolo,
                                                    ByVal Fo As Double, ByVal ag As Double) As Double
        Return CoeffSs(cs, Fo, ag) * CoeffSt(ct) * ag
    End Function

    ''' <summary>Coefficiente beta_m dei muri di sostegno (7.11.6.2.1): 0,38 allo SLV, 0,47 allo SLD.</summary>
    Public Shared Function CoefBetaEmmeCap7p11p4(ByVal sl As TipoSL) As Double
        If sl = TipoSL.SLD Then Return 0.47
        Return 0.38
    End Function

    ''' <summary>Coefficiente beta_s dei pendii (7.11.3.5.2): 0,38 allo SLV, 0,47 allo SLD.</summary>
    Public Shared Function CoefBetaEsseCap7p11p4(ByVal sl As TipoSL) As Double
        If sl = TipoSL.SLD Then Return 0.47
        Return 0.38
    End Function

    ''' <summary>Coefficiente sismico orizzontale dei pendii kh = beta_s amax / g allo SLV (7.11.3.5.2).</summary>
    Public Shared Function CoeffKhPendiiCap7p11p3p5p2(ByVal ct As CategoriaTopografica, ByVal cs As CategoriaSottosuolo,
                                                      ByVal Fo As Double, ByVal ag As Double) As Double
        Return CoefBetaEsseCap7p11p4(TipoSL.SLCS) * AccelerazioneAmaxCap7p11(ct, cs, Fo, ag) / g
    End Function

    ''' <summary>Calcestruzzo di una classe: valori della tab. 4.1.I e del cap. 11.2.</summary>
    Public Class DatiCls
        Public Classe As ClasseCLS
        Public Nome As String
        Public Fck As Double
        ''' <summary>Peso per unita' di volume (25 kN/m³ = 0,0025 daN/cm³).</summary>
        Public PesoVol As Double = 0.0025
        Public Gammac As Double = 1.5
        Public Alfacc As Double
        Public Epsc2 As Double
        Public Epscu As Double

        Public Sub New(ByVal cls As ClasseCLS)
            Classe = cls
            Nome = ClsNome(cls)
            Fck = ClsFck(cls)
            Alfacc = ClsAlfacc()
            Epsc2 = ClsEpsc2(Fck)
            Epscu = ClsEpscu(Fck)
        End Sub

        Public Function Fcd() As Double
            Return ClsFcd(Fck, Gammac, Alfacc)
        End Function

        Public Function Ecm() As Double
            Return ClsEcm(Fck)
        End Function
    End Class

    ''' <summary>Barre per c.a. di una classe (11.3.2, 4.1.2.1.2.2).</summary>
    Public Class DatiBar
        Public Classe As ClasseBar
        Public Nome As String
        Public Es As Double = 2000000.0
        Public Fyk As Double
        ''' <summary>Rapporto k = ftk / fyk.</summary>
        Public K As Double = 1.2
        Public Gammas As Double = 1.15

        Public Sub New(ByVal cl As ClasseBar)
            Classe = cl
            Nome = BarNome(cl)
            Fyk = BarFyk(cl)
        End Sub

        Public Function Ftk() As Double
            Return BarFtk(Fyk, K, Classe)
        End Function

        Public Function Fyd() As Double
            Return Fyk / Gammas
        End Function

        Public Function Ftd() As Double
            Return Ftk() / Gammas
        End Function

        ''' <summary>Deformazione di snervamento di progetto fyd / Es, in percento.</summary>
        Public Function Epsyd() As Double
            Return Fyd() / Es * 100
        End Function

        Public Function Epsud() As Double
            Return BarEpsud(Classe)
        End Function
    End Class

    ''' <summary>Acciaio dei profilati di una classe; gammaM0 = 1,05 (tab. 4.2.V).</summary>
    Public Class DatiAcc
        Public Classe As ClasseAcc
        Public Nome As String
        Public E As Double = 2000000.0
        Public GammaM0 As Double = 1.05

        Public Sub New(ByVal ca As ClasseAcc)
            Classe = ca
            Nome = AccNome(ca)
        End Sub

        Public Function Fyk(ByVal sp As SpessoreProfiloAcc) As Double
            Return AccFyk(Classe, sp)
        End Function

        Public Function Ftk(ByVal sp As SpessoreProfiloAcc) As Double
            Return AccFtk(Classe, sp)
        End Function

        Public Function Fyd(ByVal sp As SpessoreProfiloAcc, ByVal tg As TipoGammaAcc) As Double
            Return Fyk(sp) / GammaM0
        End Function

        Public Function Ftd(ByVal sp As SpessoreProfiloAcc, ByVal tg As TipoGammaAcc) As Double
            Return Ftk(sp) / GammaM0
        End Function
    End Class

End Class
