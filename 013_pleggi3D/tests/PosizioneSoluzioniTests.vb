Imports System.IO
Imports p_leggi3D
Imports Xunit

''' <summary>
''' I risultati del caso 1 del lavoro del programma 3D (astec1: asta 1, progressive 0, 150, 300, due
''' sestetti; defoc1: nodi 1 e 2, due sestetti): un record trovato e uno mancante.
''' </summary>
Public Class PosizioneSoluzioniTests

    Private Shared Function LavoroEsempio() As String
        Dim d As String = AppContext.BaseDirectory
        Do Until Directory.Exists(Path.Combine(d, "stubs", "host", "root"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(d, "stubs", "host", "root", "lavori", "esempio")
    End Function

    <Fact>
    Public Sub LaRicercaMancataArrivaAlChiamante()
        Dim ritorno As Integer = 1
        Dim sas As New LegAst
        sas.LegAst(LavoroEsempio, 1, 1, ritorno)
        Assert.Equal(1, ritorno)
        ' asta 1, sestetto 2, piede: record 1, Mz = -800 * 300
        Assert.Equal(1, sas.punPosSol_(1, 1, 0, ritorno))
        Assert.Equal(1, ritorno)
        Assert.Equal(-240000.0, sas.momz(1))
        ' l'asta 2 non c'e'
        sas.punPosSol_(2, 0, 0, ritorno)
        Assert.Equal(0, ritorno)

        Dim spo As New LegSpo
        ritorno = 1
        spo.LegSpo(LavoroEsempio, 1, 1, ritorno)
        Assert.Equal(1, ritorno)
        ' nodo 2 (testa), sestetto 1: record 2, spostamento X 1.2
        Assert.Equal(2, spo.punPosSol_(2, 0, ritorno))
        Assert.Equal(1, ritorno)
        Assert.Equal(1.2, spo.spox(2))
        ' il nodo 3 non c'e'
        spo.punPosSol_(3, 0, ritorno)
        Assert.Equal(0, ritorno)
    End Sub

End Class
