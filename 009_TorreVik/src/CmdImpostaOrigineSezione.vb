' Moves section m_psez so that the point picked on the CtrMiniCad becomes its origin, then calls
' se3_sezione_limiti on the section.
Imports MideVan


Class CmdImpostaOrigineSezione
    Inherits AppComandoPuntoMinicad

    Private m_psez As Integer

    Friend Sub New(ByVal psez As Integer, ByVal c As CtrMiniCad)
        MyBase.New(c, False, False)
        m_psez = psez
    End Sub

    Public Overrides ReadOnly Property Nome() As String
        Get
            Return "Imposta origine sezione"
        End Get
    End Property

    Protected Overrides Function OnEsegui() As String
        Dim p As G2dPunto, dX, dY As Double
        p = PuntoReale
        ' Negating the picked coordinates gives the shift. Picking (3, -2) translates the section
        ' by (-3, 2).
        dX = -p.x
        dY = -p.y
        se3_trasla_sezione(m_psez, dX, dY)
        se3_sezione_limiti(m_psez, String.Empty, "", 0)
        Return String.Empty
    End Function
End Class
