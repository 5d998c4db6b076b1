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

    ''' <summary>
    ''' Piano verticale del profilo 2D (da se2_p2d_x0, y0 a se2_p2d_x1, y1): c e' il punto medio della
    ''' traccia a quota 0, n la normale orizzontale unitaria, a sinistra andando dal primo al secondo
    ''' punto. Falso se i due punti coincidono in pianta.
    ''' </summary>
    Friend Function se3_cpd_piano_(ByRef c As MideVan.G3dPunto, ByRef n As MideVan.G3dVettore) As Boolean
        Dim dx As Double = se2_p2d_x1 - se2_p2d_x0
        Dim dy As Double = se2_p2d_y1 - se2_p2d_y0
        Dim l As Double = Sqrt(dx * dx + dy * dy)
        If l < 0.000001 Then Return False
        c = New MideVan.G3dPunto((se2_p2d_x0 + se2_p2d_x1) / 2, (se2_p2d_y0 + se2_p2d_y1) / 2, 0.0)
        n = New MideVan.G3dVettore(-dy / l, dx / l, 0.0)
        Return True
    End Function

End Class
