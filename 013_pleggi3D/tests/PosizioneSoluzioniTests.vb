Imports System.IO
Imports p_leggi3D
Imports Xunit

''' <summary>
''' I risultati del caso 1 del lavoro del programma 3D (astec1: asta 1, progressive 0, 150, 300, due
''' sestetti; defoc1: nodi 1 e 2, due sestetti): un record trovato e uno mancante.
''' </summary>
<Collection("Messaggi")>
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

    <Fact>
    Public Sub RecordValidiNonMultipliDelGruppo()
        ' Due gruppi di due sestetti, l'ultimo record scartato (nome 0): tre record validi. Le
        ' reazioni (reavc1) e gli spostamenti (defoc1) hanno lo stesso tracciato.
        Dim dirlav As String = Path.Combine(Path.GetTempPath(), "pleggi3D_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dirlav)
        Using ms As New MemoryStream, bw As New BinaryWriter(ms)
            bw.Write(2) : bw.Write(0) : bw.Write(2) : bw.Write(0)
            bw.Write(New String(" "c, 20).ToCharArray) : bw.Write(New Byte(19) {})
            For Each nome As Integer In {1, 1, 2, 0}
                bw.Write(nome) : bw.Write(0)
                For q As Integer = 1 To 6 : bw.Write(nome * 10.0 + q) : Next
            Next
            File.WriteAllBytes(dirlav & "\reavc1", ms.ToArray)
            File.WriteAllBytes(dirlav & "\defoc1", ms.ToArray)
        End Using
        ' un eventuale messaggio d'errore si chiude da se'
        Dim chiudi As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler chiudi.Tick, Sub() Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList.ForEach(Sub(f) f.Close())
        chiudi.Start()
        Dim ritRea As Integer = 1, ritorno As Integer = 1
        Dim rea As New LegRea
        rea.e(dirlav, 1, 1, ritRea)
        Dim spo As New LegSpo
        spo.LegSpo(dirlav, 1, 1, ritorno)
        chiudi.Stop()
        Assert.Equal(1, ritRea)
        Assert.Equal(3, rea.nroele)
        Assert.Equal(26.0, rea.momz(2))
        Assert.Equal(1, ritorno)
        Assert.Equal(2, spo.punPosSol_(2, 0, ritorno))
        Assert.Equal(21.0, spo.spox(2))
    End Sub

End Class
