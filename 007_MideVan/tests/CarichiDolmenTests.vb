Imports System.IO
Imports MideVan
Imports Xunit

Public Class CarichiDolmenTests

  ' The wall program appends its earth-pressure cards to those read from the job folder and
  ' writes them all back: what is written must be read again as it was.
  <Fact>
  Public Sub SchedeScritteSonoRilette()
    Dim dir As String = Path.Combine(Path.GetTempPath(), "dol_" & Guid.NewGuid().ToString("N"))
    Directory.CreateDirectory(dir)
    Try
      Dim asc As New MsgAscoltaElenco
      Assert.Empty(EstDolmen.LeggiSchedeCaricoGusci(dir, "prova", asc))
      Dim sc As New EstDolmen.SchedaCaricoGusci With {.Nome = 2, .TipoCarico = EstDolmen.TipoCaricoGusci.Lineare,
                                                     .Asse = EstDolmen.IndiceAsseCarichi.Z, .Riferimento = EstDolmen.TipoRiferimentoCarichi.Assoluto,
                                                     .Descrizione = EstDolmen.StringaPerNomeDolmen("Spinta à monte")}
      sc.Dato(0) = -100.5 : sc.Dato(1) = -300 : sc.Dato(2) = 0.125 : sc.Dato(3) = 0.375
      EstDolmen.ScriviSchedeCaricoGusci(dir, New EstDolmen.SchedaCaricoGusci() {sc}, "prova", asc)
      Dim lette As EstDolmen.SchedaCaricoGusci() = EstDolmen.LeggiSchedeCaricoGusci(dir, "prova", asc)
      Assert.Equal(0, asc.Numero)
      Assert.Single(lette)
      Assert.Equal("Spinta a monte", lette(0).Descrizione)
      Assert.Equal(EstDolmen.TipoCaricoGusci.Lineare, lette(0).TipoCarico)
      Assert.Equal(0.375, lette(0).Dato(3))
      Assert.Equal(-100.5, lette(0).Dato(0))
      ' a damaged line is an error for the listener
      File.AppendAllText(Path.Combine(dir, EstDolmen.NomeFileCarichiGusci), "3" & vbTab & "x" & vbCrLf)
      EstDolmen.LeggiSchedeCaricoGusci(dir, "prova", asc)
      Assert.Equal(Msg.TipoMessaggio.Errore, asc.Messaggio(0).Tipo)
    Finally
      Directory.Delete(dir, True)
    End Try
  End Sub

End Class
