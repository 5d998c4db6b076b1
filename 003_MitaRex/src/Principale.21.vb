Imports MideVan

Partial Public Class Principale

    ''' <summary>Fattore di velocita' dell'animazione dei massi (c_an_st: 1 normale, 0 pausa, negativo all'indietro).</summary>
    Private Function tempo() As Double
        Return c_an_st.NumValore
    End Function

    ''' <summary>Vero per gli elementi il cui riferimento contiene s (per esempio "|pid=barriera|").</summary>
    Private Function FiltroElementiPerStringa(ByVal el As XnaElemento, ByVal s As String) As Boolean
        Return el.IdRif IsNot Nothing AndAlso el.IdRif.IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0
    End Function

    ''' <summary>Riferimento degli elementi temporanei della vista 3D, come "|vid=temporaneo|pid=percorso|sn=0|".</summary>
    Private Function FormattaIdElementoTemp(ByVal pid As String, ByVal sn As Integer) As String
        Return String.Format("|vid=temporaneo|pid={0}|sn={1}|", pid, sn)
    End Function

End Class
