Imports System.Drawing
Imports System.IO
Imports MideVan
Imports Xunit

Public Class RelTests
  ''' <summary>
  ''' Writes the report to a temporary file through Rel.GeneraRtf and returns its text; the Finally
  ''' removes that file even when generation throws.
  ''' </summary>
  Private Shared Function Scrivi(ByVal rl As RelRelazione) As String
    Dim nf As String = Path.GetTempFileName
    Try
      Rel.GeneraRtf(rl, nf, False)
      Return File.ReadAllText(nf)
    Finally
      File.Delete(nf)
    End Try
  End Function

  <Fact>
  Public Sub Relazione_TitoloParagrafoTabellaImmagine_InOrdineNelRtf()
    ' A 400 × 100 bitmap saved as PNG gives the picture a 4 : 1 width to height ratio, which the
    ' size check further down relies on.
    Dim png As String = Path.GetTempFileName
    Using bm As New Bitmap(400, 100)
      bm.Save(png, Imaging.ImageFormat.Png)
    End Using
    Dim rl As New RelRelazione
    Dim tit As New RelETitolo("Verifiche", 1, rl)
    Dim par As New RelEParagrafo(rl)
    par.Inserisci("Testo del paragrafo")
    Dim tab As New RelETabella(rl)
    Dim rig As New RelTabRiga(tab)
    Dim cel As New RelTabCella(rig)
    cel.Inserisci("A1")
    cel = New RelTabCella(rig)
    cel.Inserisci("B1")
    ' Built with no report argument, so its cell text must not reach the RTF.
    Dim fuori As New RelETabella()
    cel = New RelTabCella(New RelTabRiga(fuori))
    cel.Inserisci("Tabella fuori")
    ' At 1440 twips per inch, 8 cm is 8 / 2.54 × 1440 ≈ 4535 twips. The 2 cm height that the 4 : 1
    ' ratio gives is ≈ 1134 twips. These are the two goals checked below.
    Dim img As New RelEImmagine(png, RelImmagine.RelImgFormato.Jpg, RelStileImm.RelDimImmagine.Predefinito, 8, 6, rl)
    img.DidInserisci("Didascalia")
    Dim rtf As String = Scrivi(rl)
    File.Delete(png)

    Assert.StartsWith("{\rtf1", rtf)
    ' Positions of each element's marker in construction order. IndexOf gives -1 for a missing
    ' marker, so presence is checked before order.
    Dim pos() As Integer = {rtf.IndexOf("Verifiche"), rtf.IndexOf("Testo del paragrafo"), rtf.IndexOf("\trowd"),
                            rtf.IndexOf("A1\cell"), rtf.IndexOf("B1\cell"), rtf.IndexOf("\row"),
                            rtf.IndexOf("{\pict\pngblip"), rtf.IndexOf("Didascalia")}
    Assert.DoesNotContain(-1, pos)
    For i As Integer = 1 To pos.Length - 1
      Assert.True(pos(i - 1) < pos(i), "elemento " & i & " fuori ordine")
    Next
    ' The picture keeps its PNG bytes and, 4 wide by 1 high, fills the 8 cm width: 2 cm high.
    Assert.Contains("\picwgoal4535\pichgoal1134", rtf)
    Assert.Contains("89504e470d0a1a0a", rtf)
    ' A table built without the report stays out of it until EleInserisci.
    Assert.DoesNotContain("Tabella fuori", rtf)
    ' Escaped backslashes are dropped first so that a literal backslash before a brace is not
    ' taken as an escape. Split then gives the brace count plus one, so equal results mean as many
    ' unescaped opening braces as closing ones.
    Dim aperte As Integer = rtf.Replace("\\", "").Replace("\{", "").Split("{"c).Length
    Dim chiuse As Integer = rtf.Replace("\\", "").Replace("\}", "").Split("}"c).Length
    Assert.Equal(aperte, chiuse)
  End Sub

  <Fact>
  Public Sub Testo_CaratteriSpecialiAccentatiEGreci_ScrittiComeRtf()
    Dim rl As New RelRelazione
    Dim par As New RelEParagrafo(rl)
    par.Inserisci("{a}\b città" & ChrW(&HFB01))
    par.Inserisci("m", RelStileTes.RelCarTipo.Greco)
    par.Inserisci("2", RelStileTes.RelPosTesto.ApiceNumero)
    Dim rtf As String = Scrivi(rl)
    Assert.Contains("\{a\}\\b citt\u224?\u-1279?", rtf)
    Assert.Contains("{\u956?}", rtf)
    Assert.Contains("{\super 2}", rtf)
  End Sub

  <Fact>
  Public Sub Tabella_CellaSuDueColonne_LargaQuantoDueCelle()
    Dim rl As New RelRelazione
    Dim tab As New RelETabella(rl)
    Dim cel As New RelTabCella(New RelTabRiga(tab))
    cel.IntervalloColonne = 2
    Dim rig As New RelTabRiga(tab)
    cel = New RelTabCella(rig)
    cel = New RelTabCella(rig)
    Dim rtf As String = Scrivi(rl)
    ' Splitting on each row start gives the text before the first row plus one piece per row: 3
    ' pieces for two rows. The spanning cell ends at the full 9638 twips, and the second row's two
    ' cells split that width at 4819, half of it.
    Dim righe() As String = rtf.Split(New String() {"\trowd"}, StringSplitOptions.None)
    Assert.Equal(3, righe.Length)
    Assert.Contains("\cellx9638", righe(1))
    Assert.Contains("\cellx4819", righe(2))
    Assert.Contains("\cellx9638", righe(2))
  End Sub
End Class
