''' <summary>
''' EN 1992-1-1 (Eurocodice 2, parte 1-1): classi di calcestruzzo e barre, loro proprieta'
''' (par. 3.1, 3.2) e verifiche a taglio allo SLU (par. 6.2).
''' Tensioni in daN/cm², lunghezze in cm, aree in cm², forze in daN, deformazioni in percento.
''' </summary>
Public NotInheritable Class NorEC2p1v2010

    ''' <summary>
    ''' Classi di resistenza del prospetto 3.1. I tre nomi della classe definita dall'utente valgono
    ''' 0 e le classi normate partono da 3, cosi' il valore di una classe e' anche il suo posto
    ''' nell'elenco dato da [Enum].GetValues.
    ''' </summary>
    Public Enum ClasseCLS
        Personalizzato = 0
        nessuno = 0
        Nessuna = 0
        C12_15 = 3
        C16_20
        C20_25
        C25_30
        C30_37
        C35_45
        C40_50
        C45_55
        C50_60
        C55_67
        C60_75
        C70_85
        C80_95
        C90_105
    End Enum

    ''' <summary>Barre per c.a. (appendice C, classi A e C da 450 N/mm²); stesso criterio dei valori di ClasseCLS.</summary>
    Public Enum ClasseBar
        Personalizzato = 0
        nessuna = 0
        B450A = 2
        B450C
    End Enum

    Private Sub New()
    End Sub

    Private Shared Function FckMPa(ByVal cls As ClasseCLS) As Double
        Select Case cls
            Case ClasseCLS.C12_15 : Return 12
            Case ClasseCLS.C16_20 : Return 16
            Case ClasseCLS.C20_25 : Return 20
            Case ClasseCLS.C25_30 : Return 25
            Case ClasseCLS.C30_37 : Return 30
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

    ''' <summary>Nome della classe, p.es. "C25/30"; vuoto per la classe definita dall'utente.</summary>
    Public Shared Function ClsNome(ByVal cls As ClasseCLS) As String
        If FckMPa(cls) = 0 Then Return ""
        Return cls.ToString.Replace("_", "/")
    End Function

    ''' <summary>Resistenza caratteristica cilindrica fck.</summary>
    Public Shared Function ClsFck(ByVal cls As ClasseCLS) As Double
        Return FckMPa(cls) * 10
    End Function

    ''' <summary>fcd = alfacc fck / gammac (3.15).</summary>
    Public Shared Function ClsFcd(ByVal fck As Double, ByVal gammac As Double, ByVal alfacc As Double) As Double
        Return alfacc * fck / gammac
    End Function

    ''' <summary>Coefficiente alfacc raccomandato (3.1.6).</summary>
    Public Shared Function ClsAlfacc() As Double
        Return 1.0
    End Function

    ''' <summary>Modulo elastico secante Ecm = 22 (fcm/10)^0,3 GPa (prospetto 3.1).</summary>
    Public Shared Function ClsE(ByVal fck As Double) As Double
        Return EcmMPa(fck / 10) * 10
    End Function

    ''' <summary>Deformazione eps_c2 (prospetto 3.1), in percento.</summary>
    Public Shared Function ClsEpsc2(ByVal fck As Double) As Double
        Return Epsc2Perc(fck / 10)
    End Function

    ''' <summary>Deformazione ultima eps_cu2 (prospetto 3.1), in percento.</summary>
    Public Shared Function ClsEpscu2(ByVal fck As Double) As Double
        Return Epscu2Perc(fck / 10)
    End Function

    ''' <summary>Frattile 5% della resistenza a trazione fctk,0,05 = 0,7 fctm (prospetto 3.1).</summary>
    Public Shared Function ClsFctk05(ByVal fck As Double) As Double
        Return 0.7 * FctmMPa(fck / 10) * 10
    End Function

    ''' <summary>fctd = alfact fctk,0,05 / gammac (3.16).</summary>
    Public Shared Function ClsFctd(ByVal fctk05 As Double, ByVal gammac As Double, ByVal alfact As Double) As Double
        Return alfact * fctk05 / gammac
    End Function

    Public Shared Function BarNome(ByVal cl As ClasseBar) As String
        Select Case cl
            Case ClasseBar.B450A, ClasseBar.B450C : Return cl.ToString
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>Tensione caratteristica di snervamento fyk.</summary>
    Public Shared Function BarFyk(ByVal cl As ClasseBar) As Double
        Select Case cl
            Case ClasseBar.B450A, ClasseBar.B450C : Return 4500
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>Tensione caratteristica di rottura ftk = k fyk.</summary>
    Public Shared Function BarFtk(ByVal fyk As Double, ByVal k As Double, ByVal cl As ClasseBar) As Double
        Return k * fyk
    End Function

    ''' <summary>Deformazione di progetto eps_ud = 0,9 eps_uk (3.2.7), in percento.</summary>
    Public Shared Function BarEpsud(ByVal cl As ClasseBar) As Double
        Select Case cl
            Case ClasseBar.B450A : Return 0.9 * 2.5
            Case ClasseBar.B450C : Return 0.9 * 7.5
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>VRd,c degli elementi senza armatura a taglio (6.2.a, 6.2.b); sigmacp = NEd/Ac.</summary>
    Public Shared Function SluTagNoArmVrdc(ByVal fck As Double, ByVal gammac As Double, ByVal Asl As Double,
                                           ByVal bw As Double, ByVal d As Double, ByVal sigmacp As Double) As Double
        Return VRdSenzaArmatura(fck, gammac, Asl, bw, d, sigmacp)
    End Function

    ''' <summary>VRd,s = Asw/s z fywd (cot theta + cot alfa) sin alfa, z = 0,9 d (6.13); angoli in gradi.</summary>
    Public Shared Function SluTagArmVrds(ByVal fck As Double, ByVal gammac As Double, ByVal fyk As Double, ByVal gammas As Double,
                                         ByVal Asw As Double, ByVal s As Double, ByVal bw As Double, ByVal d As Double,
                                         ByVal alfa As Double, ByVal theta As Double, ByVal sigmacp As Double) As Double
        Return VRdArmatura(fyk / gammas, Asw, s, d, alfa, 1 / Math.Tan(theta * Math.PI / 180))
    End Function

    ''' <summary>VRd,max = alfacw bw z nu1 fcd (cot theta + cot alfa)/(1 + cot² theta), nu1 = 0,6 (1 - fck/250) (6.14).</summary>
    Public Shared Function SluTagArmVrdmax(ByVal fck As Double, ByVal gammac As Double, ByVal fyk As Double, ByVal gammas As Double,
                                           ByVal Asw As Double, ByVal s As Double, ByVal bw As Double, ByVal d As Double,
                                           ByVal alfa As Double, ByVal theta As Double, ByVal sigmacp As Double) As Double
        Dim fcd As Double = ClsFcd(fck, gammac, ClsAlfacc())
        Return VRdPuntone(fcd, Nu1(fck), AlfaC(sigmacp, fcd), bw, d, alfa, 1 / Math.Tan(theta * Math.PI / 180))
    End Function

    ''' <summary>
    ''' Taglio resistente con armatura a taglio e inclinazione del puntone libera tra cot theta = 1 e
    ''' 2,5 (6.7N): restituisce min(VRd,s ; VRd,max) all'inclinazione che lo rende massimo.
    ''' </summary>
    Public Shared Function SluTagArmVrd(ByVal fck As Double, ByVal gammac As Double, ByVal fyk As Double, ByVal gammas As Double,
                                        ByVal Asw As Double, ByVal s As Double, ByVal bw As Double, ByVal d As Double,
                                        ByVal alfa As Double, ByVal sigmacp As Double,
                                        ByRef theta As Double, ByRef Vrds As Double, ByRef Vrdmax As Double) As Double
        Dim fcd As Double = ClsFcd(fck, gammac, ClsAlfacc())
        Return VRdTrallicioVariabile(fyk / gammas, Asw, s, fcd, Nu1(fck), AlfaC(sigmacp, fcd), bw, d, alfa, theta, Vrds, Vrdmax)
    End Function

    ''' <summary>
    ''' Tensione resistente a scorrimento all'interfaccia tra getti (6.25):
    ''' vRdi = c fctd + mu sigman + rho fyd (mu sin alfa + cos alfa) &lt;= 0,5 nu fcd, con sigman &lt; 0,6 fcd.
    ''' </summary>
    Public Shared Function SluTagClsIntVrdi(ByVal c As Double, ByVal mu As Double, ByVal fctd As Double, ByVal fcd As Double,
                                           ByVal fyd As Double, ByVal sigman As Double, ByVal rho As Double,
                                           ByVal alfa As Double, ByVal nu As Double) As Double
        Dim a As Double = alfa * Math.PI / 180
        Dim sn As Double = Math.Min(sigman, 0.6 * fcd)
        Dim v As Double = c * fctd + mu * sn + rho * fyd * (mu * Math.Sin(a) + Math.Cos(a))
        Return Math.Min(v, 0.5 * nu * fcd)
    End Function

    Private Shared Function Nu1(ByVal fck As Double) As Double
        Return 0.6 * (1 - fck / 10 / 250)
    End Function

End Class
