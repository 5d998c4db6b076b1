Namespace Global.MideVan
    ''' <summary>
    ''' Tensioni nelle sezioni dei micropali (tubo circolare cavo).
    ''' </summary>
    Friend NotInheritable Class Daltedor

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Tensione normale sig (N/A + M y/I) e tangenziale tau (Jourawski, V S(y) / (I b(y))) alla
        ''' distanza y dal centro di un tubo di diametro esterno de e interno di, con taglio v,
        ''' momento m e sforzo normale n.
        ''' </summary>
        Public Shared Sub CalcolaTauSigSezCircolareCava(ByVal de As Double, ByVal di As Double, ByVal y As Double,
                                                        ByVal v As Double, ByVal m As Double, ByVal n As Double,
                                                        ByRef tau As Double, ByRef sig As Double)
            Dim re As Double = de / 2, ri As Double = Math.Max(di, 0) / 2
            Dim a As Double = Math.PI * (re * re - ri * ri)
            Dim j As Double = Math.PI * (re ^ 4 - ri ^ 4) / 4
            tau = 0 : sig = 0
            If a <= 0 OrElse j <= 0 Then Exit Sub
            sig = n / a + m * y / j
            Dim ce As Double = Math.Max(re * re - y * y, 0), ci As Double = Math.Max(ri * ri - y * y, 0)
            Dim b As Double = 2 * (Math.Sqrt(ce) - Math.Sqrt(ci))
            Dim s As Double = 2.0 / 3.0 * (ce ^ 1.5 - ci ^ 1.5)
            If b > 0 Then tau = v * s / (j * b)
        End Sub

        ''' <summary>
        ''' Tensione ideale di von Mises per uno stato piano: tau tangenziale, sy e sx normali.
        ''' </summary>
        Public Shared Function SigmaId(ByVal tau As Double, ByVal sy As Double, ByVal sx As Double) As Double
            Return Math.Sqrt(sx * sx + sy * sy - sx * sy + 3 * tau * tau)
        End Function
    End Class
End Namespace
