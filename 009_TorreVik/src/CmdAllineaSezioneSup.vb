' Reads a typed height and shifts section m_psez vertically so that the value returned by
' se3_estradosso_sup_ equals it. OnEsegui depends on the m_y that VerificaTesto parsed earlier, so
' the text has to be checked before execution.
Imports MideVan


Class CmdAllineaSezioneSup
    Inherits AppComandoTesto

    Private m_psez As Integer
    Private m_y As Double

    Friend Sub New(ByVal psez As Integer)
        MyBase.New(False)
        m_psez = psez
        m_y = 0
    End Sub

    Public Overrides ReadOnly Property Nome() As String
        Get
            Return "Allinea sezione superiormente"
        End Get
    End Property

    Protected Overrides ReadOnly Property RichiestaTesto() As String
        Get
            RichiestaTesto = "Inserire la quota di allineamento per l'estradosso superiore."
        End Get
    End Property

    Protected Overrides Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean
        Try
            ' Parsing is culture-sensitive. Text that cannot be parsed returns False, and m_y
            ' keeps its old value.
            m_y = Double.Parse(txtint)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Protected Overrides Function OnEsegui() As String
        Dim trasY, y As Double
        y = se3_estradosso_sup_(m_psez, False)
        ' The shift is the target minus the current value. A target of 10 with a current value of
        ' 12 gives trasY = -2, moving the section down by 2.
        trasY = m_y - y
        se3_trasla_sezione(m_psez, 0, trasY)
        se3_sezione_limiti(m_psez, String.Empty, "", 0)
        Return String.Empty
    End Function
End Class
