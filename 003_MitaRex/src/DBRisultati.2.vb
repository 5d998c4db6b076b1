Imports MideVan

Partial Class DBRisultati

    ''' <summary>
    ''' Punto della traiettoria itra al tempo t dalla partenza (fermo all'ultimo evento dopo la fine):
    ''' pt e' la posizione del masso, ft il punto che la camera segue, lo stesso masso. itrb e itms sono
    ''' gli indici che accompagnano itra nella ricerca della traiettoria massima e non cambiano il punto.
    ''' </summary>
    Friend Sub tr3_traiettoria_masso_posizione2(ByVal itra As Integer, ByVal itrb As Integer, ByVal itms As Integer, ByVal t As Double,
                                                ByRef pt As G3dPunto, ByRef ft As G3dPunto)
        If cm2_da Is Nothing OrElse cm2_da.DatiTraiettorie Is Nothing OrElse itra < 0 OrElse itra >= cm2_da.DatiTraiettorie.NumeroTraiettorie Then Return
        Dim v As G3dVettore
        Dim ene As Double
        Dim ie As Integer
        cm2_da.PuntoSuTraiettoria(itra, Math.Min(Math.Max(t, 0.0), cm2_da.TempoTraiettoria(itra)), pt, v, ene, ie)
        ft = pt
    End Sub

End Class
