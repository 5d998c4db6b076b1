Option Compare Text
Imports System.Math

Partial Friend Class DBGeoMassi

    ''' <summary>
    ''' Forma del versante di esempio lungo la pendenza (db3_db_reset): t da 0 (piede) a 1 (cima),
    ''' quota relativa da 0 a 1 con andamento sinusoidale, piatta al piede e in cima.
    ''' </summary>
    Friend Function mo3_IsoPar(ByVal t As Double) As Double
        Return (1 - Cos(PI * t)) / 2
    End Function

    ''' <summary>
    ''' Forma del versante di esempio di traverso: t da 0 a 1 sulla larghezza, quota relativa 1 ai
    ''' bordi e 0 al centro, un impluvio sinusoidale che raccoglie i massi.
    ''' </summary>
    Friend Function mo3_IsoVer(ByVal t As Double) As Double
        Return 1 - Sin(PI * t)
    End Function

End Class
