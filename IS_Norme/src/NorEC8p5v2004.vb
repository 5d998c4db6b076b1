''' <summary>
''' EN 1998-5 (Eurocodice 8, parte 5): coefficienti sismici pseudostatici delle opere di sostegno
''' (7.3.2.2) e dei pendii (4.1.3.3). Accelerazioni in m/s², alfa = ag / g.
''' </summary>
Public NotInheritable Class NorEC8p5v2004

    Private Const g As Double = 9.81

    Private Sub New()
    End Sub

    ''' <summary>kh = alfa S / r (7.1).</summary>
    Public Shared Function CoefficienteKhMuri(ByVal S As Double, ByVal ag As Double, ByVal r As Double) As Double
        Return ag / g * S / r
    End Function

    ''' <summary>kv = 0,5 kh se avg/ag &gt; 0,6, altrimenti 0,33 kh (7.2).</summary>
    Public Shared Function CoefficienteKvMuri(ByVal ag As Double, ByVal avg As Double, ByVal kh As Double) As Double
        Return RapportoVerticale(ag, avg) * kh
    End Function

    ''' <summary>kh = 0,5 alfa S St (4.1).</summary>
    Public Shared Function CoefficienteKhPendii(ByVal S As Double, ByVal St As Double, ByVal ag As Double) As Double
        Return 0.5 * ag / g * S * St
    End Function

    ''' <summary>kv = 0,5 kh se avg/ag &gt; 0,6, altrimenti 0,33 kh (4.2).</summary>
    Public Shared Function CoefficienteKvPendii(ByVal ag As Double, ByVal avg As Double, ByVal kh As Double) As Double
        Return RapportoVerticale(ag, avg) * kh
    End Function

    Private Shared Function RapportoVerticale(ByVal ag As Double, ByVal avg As Double) As Double
        If ag > 0 AndAlso avg / ag > 0.6 Then Return 0.5
        Return 0.33
    End Function

End Class
