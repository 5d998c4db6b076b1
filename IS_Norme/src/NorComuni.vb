''' <summary>
''' Formule comuni a EN 1992-1-1 e NTC 2018 (cap. 4.1 e 11.2) per calcestruzzo e taglio.
''' Unita' delle norme: tensioni in N/mm² (MPa), lunghezze in mm.
''' Unita' delle funzioni pubbliche Nor*: tensioni in daN/cm² (= 0,1 N/mm²), lunghezze in cm,
''' forze in daN, deformazioni in percento.
''' </summary>
Friend Module NorComuni

    ''' <summary>Resistenza media a trazione fctm [MPa] da fck [MPa].</summary>
    Friend Function FctmMPa(ByVal fck As Double) As Double
        If fck <= 50 Then
            Return 0.3 * Math.Pow(fck, 2.0 / 3.0)
        End If
        Return 2.12 * Math.Log(1 + (fck + 8) / 10)
    End Function

    ''' <summary>Modulo elastico secante Ecm [MPa] da fck [MPa], con fcm = fck + 8.</summary>
    Friend Function EcmMPa(ByVal fck As Double) As Double
        Return 22000 * Math.Pow((fck + 8) / 10, 0.3)
    End Function

    ''' <summary>Deformazione al picco del diagramma parabola-rettangolo, in percento.</summary>
    Friend Function Epsc2Perc(ByVal fck As Double) As Double
        If fck <= 50 Then Return 0.2
        Return (2.0 + 0.085 * Math.Pow(fck - 50, 0.53)) / 10
    End Function

    ''' <summary>Deformazione ultima del calcestruzzo, in percento.</summary>
    Friend Function Epscu2Perc(ByVal fck As Double) As Double
        If fck <= 50 Then Return 0.35
        Return (2.6 + 35 * Math.Pow((90 - fck) / 100, 4)) / 10
    End Function

    ''' <summary>
    ''' Taglio resistente senza armatura trasversale [daN]:
    ''' VRd = max{[0,18 k (100 rho fck)^(1/3) / gc + 0,15 scp] ; vmin + 0,15 scp} bw d,
    ''' k = 1 + (200/d)^0,5 &lt;= 2, rho = Asl/(bw d) &lt;= 0,02, vmin = 0,035 k^1,5 fck^0,5.
    ''' </summary>
    Friend Function VRdSenzaArmatura(ByVal fck As Double, ByVal gammac As Double, ByVal Asl As Double,
                                     ByVal bw As Double, ByVal d As Double, ByVal sigmacp As Double) As Double
        Dim fckM As Double = fck / 10, dmm As Double = d * 10, scp As Double = sigmacp / 10
        Dim k As Double = Math.Min(1 + Math.Sqrt(200 / dmm), 2.0)
        Dim rho As Double = Math.Min(Asl / (bw * d), 0.02)
        Dim vmin As Double = 0.035 * Math.Pow(k, 1.5) * Math.Sqrt(fckM)
        Dim v As Double = 0.18 * k * Math.Pow(100 * rho * fckM, 1.0 / 3.0) / gammac + 0.15 * scp
        v = Math.Max(v, vmin + 0.15 * scp)
        Return v * 10 * bw * d
    End Function

    ''' <summary>Coefficiente maggiorativo per la compressione media scp (alfa_c, alfa_cw).</summary>
    Friend Function AlfaC(ByVal sigmacp As Double, ByVal fcd As Double) As Double
        If sigmacp <= 0 Then Return 1.0
        If sigmacp <= 0.25 * fcd Then Return 1 + sigmacp / fcd
        If sigmacp <= 0.5 * fcd Then Return 1.25
        Return 2.5 * (1 - sigmacp / fcd)
    End Function

    ''' <summary>Taglio-trazione dell'armatura: 0,9 d Asw/s fywd (cot a + cot t) sin a [daN].</summary>
    Friend Function VRdArmatura(ByVal fywd As Double, ByVal Asw As Double, ByVal s As Double, ByVal d As Double,
                                ByVal alfa As Double, ByVal cotTheta As Double) As Double
        Dim a As Double = alfa * Math.PI / 180
        Return 0.9 * d * Asw / s * fywd * (cotTheta + Math.Cos(a) / Math.Sin(a)) * Math.Sin(a)
    End Function

    ''' <summary>Taglio-compressione del puntone: 0,9 d bw alfac nu fcd (cot a + cot t)/(1 + cot² t) [daN].</summary>
    Friend Function VRdPuntone(ByVal fcd As Double, ByVal nu As Double, ByVal alfac As Double, ByVal bw As Double,
                               ByVal d As Double, ByVal alfa As Double, ByVal cotTheta As Double) As Double
        Dim a As Double = alfa * Math.PI / 180
        Return 0.9 * d * bw * alfac * nu * fcd * (cotTheta + Math.Cos(a) / Math.Sin(a)) / (1 + cotTheta * cotTheta)
    End Function

    ''' <summary>
    ''' Inclinazione del puntone con 1 &lt;= cot(theta) &lt;= 2,5 che rende massimo il minore dei due
    ''' tagli resistenti. Restituisce theta in gradi e i due tagli a quell'inclinazione.
    ''' </summary>
    Friend Function VRdTrallicioVariabile(ByVal fywd As Double, ByVal Asw As Double, ByVal s As Double,
                                          ByVal fcd As Double, ByVal nu As Double, ByVal alfac As Double,
                                          ByVal bw As Double, ByVal d As Double, ByVal alfa As Double,
                                          ByRef theta As Double, ByRef Vs As Double, ByRef Vc As Double) As Double
        Dim migliore As Double = Double.NegativeInfinity
        For i As Integer = 0 To 1500
            Dim ct As Double = 1 + 1.5 * i / 1500
            Dim vsi As Double = VRdArmatura(fywd, Asw, s, d, alfa, ct)
            Dim vci As Double = VRdPuntone(fcd, nu, alfac, bw, d, alfa, ct)
            If Math.Min(vsi, vci) > migliore Then
                migliore = Math.Min(vsi, vci)
                theta = Math.Atan(1 / ct) * 180 / Math.PI
                Vs = vsi
                Vc = vci
            End If
        Next
        Return migliore
    End Function

End Module
