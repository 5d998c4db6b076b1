Imports System.IO
Imports MideVan
Imports Xunit

Public Class FileLavoroTests

  <Fact>
  Public Sub FileLavoro_SalvatoERiletto_DaGliStessiValori()
    ' The same round trip runs on the text format and then on the binary one.
    For Each bin As Boolean In New Boolean() {False, True}
      Dim f As String = Path.GetTempFileName()
      Try
        If bin Then
          AppSalvaFile.IniziaSalvataggioBin(f, "IS Muri", "19")
        Else
          AppSalvaFile.IniziaSalvataggio(f, "IS Muri", "19")
        End If
        ' CR LF, a tab and a backslash must survive the save, as checked on reading.
        AppSalvaFile.SalvaValore("desc", "riga 1" & vbCrLf & "riga" & vbTab & "2 \ fine")
        ' 0.1 + 0.2 is not exactly 0.3, so the exact equality on reading shows that full precision
        ' is kept.
        AppSalvaFile.SalvaValore("h", 0.1 + 0.2)
        AppSalvaFile.SalvaValore("colr", Drawing.Color.Red.ToArgb, 3)
        ' Two indices come back as the array {2, 7}, one as {3}.
        AppSalvaFile.SalvaValore("att", True, 2, 7)
        AppSalvaFile.TerminaSalvataggio()

        Dim ip As New AppApriFile.InfoProgramma
        Dim d As New AppApriFile.InfoDato
        ' A file must be opened with the reader matching the writer that made it; the header gives
        ' back program and version.
        Assert.True(If(bin, AppApriFile.IniziaLetturaBin(f, ip), AppApriFile.IniziaLettura(f, ip)))
        Assert.Equal("IS Muri", ip.Programma)
        Assert.Equal("19", ip.Versione)
        Dim letti As New List(Of String)
        While AppApriFile.LeggiValore(d)
          letti.Add(d.Nome)
          Select Case d.Nome
            Case "desc" : Assert.Equal("riga 1" & vbCrLf & "riga" & vbTab & "2 \ fine", d.Valore)
            Case "h" : Assert.Equal(0.1 + 0.2, d.ValoreDouble)
            Case "colr"
              Assert.Equal(Drawing.Color.Red.ToArgb, d.ValoreInteger)
              Assert.Equal(New Integer() {3}, d.Indice)
            Case "att"
              Assert.True(d.ValoreBoolean)
              Assert.Equal(New Integer() {2, 7}, d.Indice)
          End Select
        End While
        AppApriFile.TerminaLettura()
        ' Values are read in the order they were saved.
        Assert.Equal(New String() {"desc", "h", "colr", "att"}, letti.ToArray())
      Finally
        File.Delete(f)
      End Try
    Next
  End Sub

  <Fact>
  Public Sub FileSenzaIntestazione_NonSiApre()
    Dim f As String = Path.GetTempFileName()
    Try
      ' Text without the header must be refused by both the text and the binary reader.
      File.WriteAllText(f, "non un file di lavoro")
      Assert.False(AppApriFile.IniziaLettura(f, New AppApriFile.InfoProgramma))
      Assert.False(AppApriFile.IniziaLetturaBin(f, New AppApriFile.InfoProgramma))
    Finally
      File.Delete(f)
    End Try
  End Sub

  <Fact>
  Public Sub Sezione2D_SalvataInXml_SiRilegge()
    Dim s As New GeoMassi.EstGeoMassiDatiSezione2D
    s.Profilo = New GeoMassi.EstGeoMassiDatiProfilo2D(2)
    s.Profilo.Punto(1).VertX = 12.5
    s.Profilo.Punto(1).Punter = 1
    Dim dz As New GeoMassi.EstGeoMassiDatiDisgaggio2D With {.Tipo = GeoMassi.EstGeoMassiDatiDisgaggio2D.TipoArea.Puntuale, .Numero = 100, .X0 = 3.0}
    s.Disgaggi.Aggiungi(dz)
    s.Barriere.Aggiungi(New GeoMassi.EstGeoMassiDatiBarriera2D With {.Sel = 500, .Descrizione = "B1"})
    s.TipiTerreno.Imposta(2)
    s.TipiTerreno(1).Rn = 40.0
    Dim f As String = Path.GetTempFileName()
    Try
      ' Saved with an empty namespace; XmlFileLeggiOggetto moves to the root element and lets the
      ' object read itself, nested lists included.
      XmlConv.XmlFileSalvaOggetto(f, s)
      Dim r As New GeoMassi.EstGeoMassiDatiSezione2D
      XmlConv.XmlFileLeggiOggetto(f, r)
      Assert.Equal(2, r.Profilo.NumeroPunti)
      Assert.Equal(12.5, r.Profilo.Punto(1).VertX)
      Assert.Equal(1, r.Profilo.Punto(1).Punter)
      Assert.Equal(1, r.Disgaggi.Numero)
      Assert.Equal(GeoMassi.EstGeoMassiDatiDisgaggio2D.TipoArea.Puntuale, r.Disgaggi(0).Tipo)
      Assert.Equal(100, r.Disgaggi(0).Numero)
      Assert.Equal("B1", r.Barriere(0).Descrizione)
      Assert.Equal(500.0, r.Barriere(0).Sel)
      Assert.Equal(2, r.TipiTerreno.NumeroTipiDiTerreno)
      Assert.Equal(40.0, r.TipiTerreno(1).Rn)
    Finally
      File.Delete(f)
    End Try
  End Sub

End Class
