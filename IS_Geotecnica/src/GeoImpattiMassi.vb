''' <summary>
''' Penetrazione e forza d'impatto di un masso su un rilevato o un'opera (terreno, calcestruzzo, roccia)
''' con le formule di Young (Sandia, forma metrica), Kar (NDRC modificata) e Berezantzev.
''' Ingressi: massa [kg], diametro [m], velocità [m/s]; uscite: penetrazione [m], forza media [N].
''' Resistenze e moduli in kg/cm², pesi di volume in kN/m³.
''' </summary>
Public NotInheritable Class GeoImpattiMassi

    Private Sub New()
    End Sub

    Public Class DatiImpatto
        Public Penetrazione As Double
        Public Forza As Double
    End Class

    Private Shared Function Risultato(ByVal massa As Double, ByVal vel As Double, ByVal x As Double) As DatiImpatto
        Dim r As New DatiImpatto With {.Penetrazione = x}
        If x > 0.0 Then r.Forza = 0.5 * massa * vel * vel / x
        Return r
    End Function

    ' Young: penetrazione per indice di penetrabilità s, coefficiente di massa piccola km
    Private Shared Function Young(ByVal s As Double, ByVal massa As Double, ByVal diam As Double, ByVal vel As Double, ByVal km As Double) As DatiImpatto
        Const nNaso As Double = 0.56 ' testa tozza (sfera)
        Dim a As Double = Math.PI * diam * diam / 4.0
        Dim k As Double = If(massa < 182.0, km * massa ^ 0.15, 1.0)
        Dim x As Double
        If vel < 61.0 Then
            x = 0.0008 * s * nNaso * (massa / a) ^ 0.7 * Math.Log(1.0 + 0.000215 * vel * vel)
        Else
            x = 0.000018 * s * nNaso * (massa / a) ^ 0.7 * (vel - 30.5)
        End If
        Return Risultato(massa, vel, k * x)
    End Function

    ''' <summary>Young su terreno: Ks indice di penetrabilità del terreno.</summary>
    Public Class DatiYoungTerreno
        Public Attivo As Boolean
        Public Ks As Double
        Public Sub New(ByVal ks As Double)
            Me.Ks = ks
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Return Young(Ks, massa, diam, vel, 0.46)
        End Function
    End Class

    ''' <summary>Young su roccia: Qc resistenza a compressione [kg/cm²], Kq qualità dell'ammasso (0..1).</summary>
    Public Class DatiYoungRoccia
        Public Attivo As Boolean
        Public Qc As Double
        Public Kq As Double
        Public Sub New(ByVal qc As Double, ByVal kq As Double)
            Me.Qc = qc : Me.Kq = kq
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Dim s As Double = 2.7 * (Qc * 0.0980665 * Kq) ^ -0.3
            Return Young(s, massa, diam, vel, 0.4)
        End Function
    End Class

    ''' <summary>
    ''' Young su calcestruzzo: Armato (1 % d'armatura in volume), Fc [kg/cm²], B spessore [m],
    ''' Tc tempo di maturazione [anni], Kd coefficiente di larghezza del bersaglio.
    ''' </summary>
    Public Class DatiYoungCls
        Public Attivo As Boolean
        Public Armato As Boolean
        Public Fc As Double
        Public B As Double
        Public Tc As Double
        Public Kd As Double
        Public Sub New(ByVal armato As Boolean, ByVal fc As Double, ByVal b As Double, ByVal tc As Double, ByVal kd As Double)
            Me.Armato = armato : Me.Fc = fc : Me.B = b : Me.Tc = tc : Me.Kd = kd
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Dim p As Double = If(Armato, 1.0, 0.0)
            Dim te As Double = Math.Max(0.5, Math.Min(6.0, B / diam))
            Dim tcu As Double = Math.Max(0.05, Math.Min(1.0, Tc))
            Dim s As Double = 0.085 * Kd * (11.0 - p) * (tcu * te) ^ -0.06 * (35.0 / (Fc * 0.0980665)) ^ 0.3
            Return Young(s, massa, diam, vel, 0.4)
        End Function
    End Class

    ' Kar: NDRC modificata in unità inglesi; y resistenza [kg/cm²], e/es moduli del masso e dell'acciaio
    Private Shared Function Kar(ByVal n As Double, ByVal y As Double, ByVal e As Double, ByVal es As Double, ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
        Dim fc As Double = y * 14.2233
        Dim w As Double = massa * 2.20462
        Dim d As Double = diam * 39.3701
        Dim v As Double = vel * 3.28084
        Dim g As Double = 180.0 / Math.Sqrt(fc) * n * (e / es) ^ 1.25 * (w / d) * (v / (1000.0 * d)) ^ 1.8
        Dim xd As Double = If(g <= 1.0, 2.0 * Math.Sqrt(g), g + 1.0)
        Return Risultato(massa, vel, xd * diam)
    End Function

    ''' <summary>Kar su terreno: N fattore di forma, Y resistenza [kg/cm²], E ed Es moduli del masso e dell'acciaio.</summary>
    Public Class DatiKarTerreno
        Public Attivo As Boolean
        Public N As Double
        Public Y As Double
        Public E As Double
        Public Es As Double
        Public Sub New(ByVal n As Double, ByVal y As Double, ByVal e As Double, ByVal es As Double)
            Me.N = n : Me.Y = y : Me.E = e : Me.Es = es
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Return Kar(N, Y, E, Es, massa, diam, vel)
        End Function
    End Class

    ''' <summary>Kar su calcestruzzo: come DatiKarTerreno, Y resistenza del calcestruzzo.</summary>
    Public Class DatiKarCls
        Public Attivo As Boolean
        Public N As Double
        Public Y As Double
        Public E As Double
        Public Es As Double
        Public Sub New(ByVal n As Double, ByVal y As Double, ByVal e As Double, ByVal es As Double)
            Me.N = n : Me.Y = y : Me.E = e : Me.Es = es
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Return Kar(N, Y, E, Es, massa, diam, vel)
        End Function
    End Class

    ''' <summary>
    ''' Berezantzev su terreno: pressione limite q = Csi·Gamma·z alla profondità z (Csi coefficiente di
    ''' capacità portante, Gamma [kN/m³]); il lavoro della forza q·A eguaglia l'energia del masso.
    ''' La forza restituita è quella massima, a fine penetrazione.
    ''' </summary>
    Public Class DatiBerezanTerreno
        Public Attivo As Boolean
        Public Csi As Double
        Public Gamma As Double
        Public Sub New(ByVal csi As Double, ByVal gamma As Double)
            Me.Csi = csi : Me.Gamma = gamma
        End Sub
        Public Function Calcola(ByVal massa As Double, ByVal diam As Double, ByVal vel As Double) As DatiImpatto
            Dim a As Double = Math.PI * diam * diam / 4.0
            Dim k As Double = Csi * Gamma * 1000.0 * a
            Dim r As New DatiImpatto
            If k <= 0.0 Then Return r
            r.Penetrazione = Math.Sqrt(massa * vel * vel / k)
            r.Forza = k * r.Penetrazione
            Return r
        End Function
    End Class

End Class
