Imports IS_MideVanBase
Imports MideVan

''' <summary calificazione='PrAux'>
''' Comando di traslazione di una sezione sulle coordinate x,y rispetto ad un acquisizione di due punti nella view.
''' </summary>
Friend Class CmdTraslaSezione
    Inherits AppComandoSegmentoMinicad
    Private m_psez As Integer

    Friend Sub New(ByVal psez As Integer, ByVal c As CtrMiniCad)
        MyBase.New(c, False, True, False)
        m_psez = psez
    End Sub
    Public Overrides ReadOnly Property Nome() As String
        Get
            Return "Trasla sezione"
        End Get
    End Property

    Protected Overrides Function OnEsegui() As String
        'MEMO: La traslazione è fatta come differenza dei due punti esportati in coordinate reali da minicad
        'al termine del comando.
        Dim dx, dy As Double
        Dim p1 As G2dPunto = PuntoRealeIni
        Dim p2 As G2dPunto = PuntoRealeFin
        ' The offset is end minus start, so picking (1,2) then (4,6) moves the section by dx=3,
        ' dy=4.
        dx = p2.x - p1.x
        dy = p2.y - p1.y
        se3_trasla_sezione(m_psez, dx, dy)
        ' This runs after the move so the bounds match the new position. Swapping the two calls
        ' would leave the bounds of the old location.
        se3_sezione_limiti(m_psez, String.Empty, "", 0)
        Return String.Empty
    End Function

    Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
        ' This command never suspends others, but other commands may still suspend it.
        Return False
    End Function
    Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
        Return True
    End Function
#Region "codice protected da overridare"
    Protected Overrides Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
        Return p.Arrotondato(2)
    End Function
#End Region

End Class
