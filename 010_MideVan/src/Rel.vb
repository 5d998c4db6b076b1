''' <summary>
''' Report helpers: the standard styles, the standard cover and the RTF output.
''' </summary>
Public Module Rel
  ''' <summary>
  ''' A program's routine that composes its report.
  ''' </summary>
  Public Delegate Function GeneraRelazione() As RelRelazione
  ''' <summary>
  ''' Sets the font and size of the paragraphs, under the style name nome.
  ''' </summary>
  Public Sub AssegnaStileParagrafoStandard(ByVal rel As RelRelazione, ByVal carAltezza As Integer, ByVal carNome As String, ByVal allineamento As RelStilePar.RelAllTesto, ByVal nome As String)
    rel.StilePar = New RelStilePar(nome, carNome, carAltezza, allineamento)
  End Sub
  ''' <summary>
  ''' Sets the font and size of the table text and where tables stand, under the style name nome.
  ''' </summary>
  Public Sub AssegnaStileTabellaStandard(ByVal rel As RelRelazione, ByVal carAltezza As Integer, ByVal carNome As String, ByVal allineamento As RelStileTab.RelAllTabella, ByVal nome As String)
    rel.StileTab = New RelStileTab(nome, carNome, carAltezza, allineamento)
  End Sub
  ''' <summary>
  ''' Sets the font and size of the captions and where pictures stand, under the style name nome.
  ''' </summary>
  Public Sub AssegnaStileImmagineStandard(ByVal rel As RelRelazione, ByVal carAltezza As Integer, ByVal carNome As String, ByVal allineamento As RelStileImg.RelAllImmagine, ByVal nome As String)
    rel.StileImg = New RelStileImg(nome, carNome, carAltezza, allineamento)
  End Sub
  ''' <summary>
  ''' Appends a cover page: the titles large and bold, the subtitles, the authors and the dates
  ''' centred, then the description lines, then a page break. Any array may be Nothing.
  ''' </summary>
  Public Sub CreaCopertinaStandard(ByVal rel As RelRelazione, ByVal titoli() As String, ByVal sottotitoli() As String, ByVal autori() As String, ByVal dateOre() As String, ByVal descrizioni() As String)
    Dim stt As New RelStileTes(True, False)
    stt.CarAltezza = 24
    Dim sts As New RelStileTes(True, False)
    sts.CarAltezza = 16
    Dim par As RelEParagrafo
    For i As Integer = 1 To 6
      par = New RelEParagrafo(rel)
    Next
    CopertinaRighe(rel, titoli, stt, True)
    CopertinaRighe(rel, sottotitoli, sts, True)
    CopertinaRighe(rel, autori, Nothing, True)
    CopertinaRighe(rel, dateOre, Nothing, True)
    par = New RelEParagrafo(rel)
    CopertinaRighe(rel, descrizioni, Nothing, False)
    par = New RelEParagrafo(rel)
    par.SaltoPagina = True
  End Sub
  Private Sub CopertinaRighe(ByVal rel As RelRelazione, ByVal righe() As String, ByVal stile As RelStileTes, ByVal centrato As Boolean)
    If righe Is Nothing Then Exit Sub
    For Each r As String In righe
      Dim par As New RelEParagrafo(rel)
      par.Centrato = centrato
      par.Inserisci(r, stile)
    Next
  End Sub
  ''' <summary>
  ''' Writes the report to nomeFile as an RTF document and, with apri, opens it in the program the
  ''' system has for RTF files, when there is one.
  ''' </summary>
  Public Sub GeneraRtf(ByVal rel As RelRelazione, ByVal nomeFile As String, ByVal apri As Boolean)
    IO.File.WriteAllText(nomeFile, New RelScrittoreRtf(rel).Documento(), Text.Encoding.ASCII)
    If Not apri Then Exit Sub
    ' the report is written: a system with no program for RTF files leaves it unopened
    Try
      Process.Start(nomeFile)
    Catch ex As ComponentModel.Win32Exception
    End Try
  End Sub
  ''' <summary>
  ''' Writes the report to nomeFile as one HTML page (pictures linked by their path).
  ''' </summary>
  Public Sub GeneraHtml(ByVal rel As RelRelazione, ByVal nomeFile As String)
    IO.File.WriteAllText(nomeFile, New RelScrittoreHtml(rel).Documento(), Text.Encoding.UTF8)
  End Sub
End Module
