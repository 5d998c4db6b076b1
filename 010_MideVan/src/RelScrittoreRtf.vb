Imports System.Drawing
Imports System.Text

''' <summary>
''' Writes a report as an RTF document for an A4 page with 2 cm margins: a style sheet holding the
''' three standard styles, paragraphs, headings with their outline level, tables with their cells
''' and pictures embedded as PNG or JPEG.
''' </summary>
Friend NotInheritable Class RelScrittoreRtf
  Private Const TWIP_CM As Double = 1440 / 2.54
  ''' <summary>
  ''' Width of the text on the page in twips: 21 cm less two margins of 2 cm.
  ''' </summary>
  Private Const LARGHEZZA_TESTO As Integer = 9638
  Private Shared ReadOnly LATINE As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
  Private Shared ReadOnly GRECHE As String = "αβχδεφγηιϕκλμνοπθρστυϖωξψζΑΒΧΔΕΦΓΗΙϑΚΛΜΝΟΠΘΡΣΤΥςΩΞΨΖ"
  Private ReadOnly m_rel As RelRelazione
  Private ReadOnly m_fon As New List(Of String)
  Private ReadOnly m_col As New List(Of Integer)
  Private ReadOnly m_sb As New StringBuilder
  Public Sub New(ByVal rel As RelRelazione)
    m_rel = rel
  End Sub
  ''' <summary>
  ''' The whole document. The body is written first, since it fills the font and colour tables
  ''' that the header lists.
  ''' </summary>
  Public Function Documento() As String
    Dim fp As Integer = Font(m_rel.StilePar.CarNome)
    Dim ft As Integer = Font(m_rel.StileTab.CarNome)
    Dim fi As Integer = Font(m_rel.StileImg.CarNome)
    Dim cop As Integer = -1
    For i As Integer = 0 To m_rel.Elementi.Count - 1
      Dim p As RelEParagrafo = TryCast(m_rel.Elementi(i), RelEParagrafo)
      If p IsNot Nothing AndAlso p.SaltoPagina Then cop = i : Exit For
    Next
    If cop < 0 AndAlso m_rel.OpzioniScrittore.CreaSommario Then Sommario()
    For i As Integer = 0 To m_rel.Elementi.Count - 1
      Dim e As RelElemento = m_rel.Elementi(i)
      If TypeOf e Is RelETitolo Then
        Titolo(DirectCast(e, RelETitolo))
      ElseIf TypeOf e Is RelEParagrafo Then
        Dim p As RelEParagrafo = DirectCast(e, RelEParagrafo)
        m_sb.Append("\pard\plain\s1")
        If p.Centrato Then m_sb.Append("\qc")
        Carattere(fp, m_rel.StilePar.CarAltezza)
        Parti(p.Parti, LARGHEZZA_TESTO)
        m_sb.Append("\par").AppendLine()
        If p.SaltoPagina Then m_sb.Append("\page").AppendLine()
      ElseIf TypeOf e Is RelETabella Then
        Tabella(DirectCast(e, RelETabella), ft)
      ElseIf TypeOf e Is RelEImmagine Then
        Dim im As RelEImmagine = DirectCast(e, RelEImmagine)
        Dim al As String = If(m_rel.StileImg.Allineamento = RelStileImg.RelAllImmagine.Centrato, "\qc", "")
        m_sb.Append("\pard\plain\s3\keepn").Append(al)
        m_sb.Append(Pict(im.Immagine, LARGHEZZA_TESTO)).Append("\par").AppendLine()
        If im.Didascalia.Elenco.Count > 0 Then
          m_sb.Append("\pard\plain\s3").Append(al)
          Carattere(fi, m_rel.StileImg.CarAltezza)
          Parti(im.Didascalia, LARGHEZZA_TESTO)
          m_sb.Append("\par").AppendLine()
        End If
      End If
      If i = cop AndAlso m_rel.OpzioniScrittore.CreaSommario Then Sommario()
    Next
    Dim doc As New StringBuilder
    doc.Append("{\rtf1\ansi\ansicpg1252\deff0\uc1").AppendLine()
    doc.Append("{\fonttbl")
    For i As Integer = 0 To m_fon.Count - 1
      doc.Append("{\f").Append(i).Append("\fnil ").Append(Escapa(m_fon(i))).Append(";}")
    Next
    doc.Append("}").AppendLine()
    doc.Append("{\colortbl;")
    For Each c As Integer In m_col
      Dim k As Color = Color.FromArgb(c)
      doc.Append("\red").Append(k.R).Append("\green").Append(k.G).Append("\blue").Append(k.B).Append(";")
    Next
    doc.Append("}").AppendLine()
    doc.Append("{\stylesheet")
    StileDef(doc, 1, fp, m_rel.StilePar)
    StileDef(doc, 2, ft, m_rel.StileTab)
    StileDef(doc, 3, fi, m_rel.StileImg)
    doc.Append("}").AppendLine()
    doc.Append("\paperw11906\paperh16838\margl1134\margr1134\margt1134\margb1134").AppendLine()
    If m_rel.OpzioniScrittore.InsPubblicita Then
      doc.Append("{\footer\pard\plain\qc")
      doc.Append("\f").Append(fp).Append("\fs16 ").Append(Escapa(m_rel.OpzioniScrittore.Pubblicita)).Append("\par}").AppendLine()
    End If
    doc.Append(m_sb.ToString).Append("}")
    Return doc.ToString
  End Function
  Private Shared Sub StileDef(ByVal doc As StringBuilder, ByVal n As Integer, ByVal f As Integer, ByVal s As RelStileStandard)
    doc.Append("{\s").Append(n).Append("\f").Append(f).Append("\fs").Append(s.CarAltezza * 2).Append(" ").Append(Escapa(s.Nome)).Append(";}")
  End Sub
  Private Sub Carattere(ByVal f As Integer, ByVal altezza As Integer)
    m_sb.Append("\f").Append(f).Append("\fs").Append(altezza * 2).Append(" ")
  End Sub
  ''' <summary>
  ''' A heading: bold, 16 points at level 1 down to 12 from level 3, kept with the next paragraph.
  ''' </summary>
  Private Sub Titolo(ByVal t As RelETitolo)
    Dim liv As Integer = Math.Max(1, t.Livello)
    m_sb.Append("\pard\plain\keepn\sb240\sa120\outlinelevel").Append(liv - 1)
    m_sb.Append("\b\f").Append(Font(m_rel.StilePar.CarNome)).Append("\fs").Append(Math.Max(12, 18 - 2 * liv) * 2).Append(" ")
    m_sb.Append(Escapa(t.Testo)).Append("\par").AppendLine()
  End Sub
  ''' <summary>
  ''' A list of the headings, indented by level, followed by a page break.
  ''' </summary>
  Private Sub Sommario()
    Dim f As Integer = Font(m_rel.StilePar.CarNome)
    m_sb.Append("\pard\plain\sa120\b\f").Append(f).Append("\fs32 Sommario\par").AppendLine()
    For Each e As RelElemento In m_rel.Elementi
      Dim t As RelETitolo = TryCast(e, RelETitolo)
      If t Is Nothing Then Continue For
      m_sb.Append("\pard\plain\li").Append(Math.Max(0, t.Livello - 1) * 360)
      Carattere(f, m_rel.StilePar.CarAltezza)
      m_sb.Append(Escapa(t.Testo)).Append("\par").AppendLine()
    Next
    m_sb.Append("\page").AppendLine()
  End Sub
  ''' <summary>
  ''' A table whose columns share the text width evenly; a cell spanning n columns is n columns wide.
  ''' </summary>
  Private Sub Tabella(ByVal t As RelETabella, ByVal f As Integer)
    Dim ncol As Integer = 1
    For Each r As RelRiga In t.Righe
      Dim n As Integer = 0
      For Each c As RelTabCella In r.Celle
        n += Math.Max(1, c.IntervalloColonne)
      Next
      ncol = Math.Max(ncol, n)
    Next
    Dim lcol As Integer = LARGHEZZA_TESTO \ ncol
    For Each r As RelRiga In t.Righe
      If r.Celle.Count = 0 Then Continue For
      m_sb.Append("\trowd\trgaph70")
      If m_rel.StileTab.Allineamento = RelStileTab.RelAllTabella.Centrato Then m_sb.Append("\trqc")
      Dim x As Integer = 0
      For Each c As RelTabCella In r.Celle
        Dim s As RelStileCel = If(c.Stile, New RelStileCel)
        If s.RigaSup Then m_sb.Append("\clbrdrt\brdrs\brdrw10")
        If s.RigaSin Then m_sb.Append("\clbrdrl\brdrs\brdrw10")
        If s.RigaInf Then m_sb.Append("\clbrdrb\brdrs\brdrw10")
        If s.RigaDes Then m_sb.Append("\clbrdrr\brdrs\brdrw10")
        If Not s.SfoColore.IsEmpty Then m_sb.Append("\clcbpat").Append(Colore(s.SfoColore))
        If (s.Allineamento And 2) <> 0 Then m_sb.Append("\clvertalc")
        x += lcol * Math.Max(1, c.IntervalloColonne)
        m_sb.Append("\cellx").Append(x)
      Next
      m_sb.AppendLine()
      For Each c As RelTabCella In r.Celle
        Dim s As RelStileCel = If(c.Stile, New RelStileCel)
        m_sb.Append("\pard\plain\s2\intbl")
        If (s.Allineamento And 1) <> 0 Then m_sb.Append("\qc")
        Carattere(f, m_rel.StileTab.CarAltezza)
        Parti(c.Parti, lcol * Math.Max(1, c.IntervalloColonne) - 140)
        m_sb.Append("\cell").AppendLine()
      Next
      m_sb.Append("\row").AppendLine()
    Next
    m_sb.Append("\pard\plain").AppendLine()
  End Sub
  ''' <summary>
  ''' Runs of text as groups carrying their own style, line breaks, pictures no wider than larMax.
  ''' </summary>
  Private Sub Parti(ByVal pp As RelParti, ByVal larMax As Integer)
    For Each o As Object In pp.Elenco
      If o Is RelParti.ACapo Then
        m_sb.Append("\line ")
      ElseIf TypeOf o Is RelImmagine Then
        m_sb.Append(Pict(DirectCast(o, RelImmagine), larMax))
      ElseIf TypeOf o Is RelTesto Then
        Dim t As RelTesto = DirectCast(o, RelTesto)
        Dim s As RelStileTes = t.Stile
        Dim tes As String = If(t.Testo, String.Empty)
        If s Is Nothing Then
          m_sb.Append(Escapa(tes))
          Continue For
        End If
        m_sb.Append("{")
        Dim ini As Integer = m_sb.Length
        If s.Grassetto Then m_sb.Append("\b")
        If s.Corsivo OrElse s.Tipo = RelStileTes.RelCarTipo.Corsiva Then m_sb.Append("\i")
        If Not s.CarColore.IsEmpty Then m_sb.Append("\cf").Append(Colore(s.CarColore))
        If s.CarAltezza > 0 Then m_sb.Append("\fs").Append(CInt(s.CarAltezza * 2))
        If s.Posizione = RelStileTes.RelPosTesto.Apice Then m_sb.Append("\super")
        If s.Posizione = RelStileTes.RelPosTesto.Pedice OrElse s.Tipo = RelStileTes.RelCarTipo.Pedice Then m_sb.Append("\sub")
        If s.Tipo = RelStileTes.RelCarTipo.Greco Then tes = Greco(tes)
        If m_sb.Length > ini Then m_sb.Append(" ")
        m_sb.Append(Escapa(tes)).Append("}")
      End If
    Next
  End Sub
  ''' <summary>
  ''' A picture group. PNG and JPEG files go in as they are, any other picture is converted to
  ''' PNG; a file that is not a readable picture gives nothing. The size in twips follows the
  ''' picture's style, at most larMax wide.
  ''' </summary>
  Private Shared Function Pict(ByVal img As RelImmagine, ByVal larMax As Integer) As String
    Dim dati() As Byte
    Dim tipo As String
    Dim w, h As Integer
    Try
      dati = IO.File.ReadAllBytes(img.NomeFile)
      Using ms As New IO.MemoryStream(dati), im As Image = Image.FromStream(ms)
        w = im.Width
        h = im.Height
        If im.RawFormat.Equals(Imaging.ImageFormat.Jpeg) Then
          tipo = "\jpegblip"
        ElseIf im.RawFormat.Equals(Imaging.ImageFormat.Png) Then
          tipo = "\pngblip"
        Else
          Using bm As New Bitmap(im), png As New IO.MemoryStream
            bm.Save(png, Imaging.ImageFormat.Png)
            dati = png.ToArray
          End Using
          tipo = "\pngblip"
        End If
      End Using
    Catch ex As Exception
      Return String.Empty
    End Try
    If w <= 0 OrElse h <= 0 Then Return String.Empty
    Dim r As Double = h / w
    Dim lar As Double = img.Stile.Larghezza * TWIP_CM
    Dim alt As Double = img.Stile.Altezza * TWIP_CM
    Dim gw, gh As Double
    If lar <= 0 OrElse alt <= 0 Then
      gw = w * 15 : gh = h * 15
    ElseIf img.Stile.Dimensione = RelStileImm.RelDimImmagine.DimensAssoluta Then
      gw = lar : gh = alt
    ElseIf img.Stile.Dimensione = RelStileImm.RelDimImmagine.ScalaSuLarghezza Then
      gw = lar : gh = lar * r
    Else
      gw = lar : gh = lar * r
      If gh > alt Then gh = alt : gw = alt / r
    End If
    If gw > larMax Then gh = gh * larMax / gw : gw = larMax
    Dim sb As New StringBuilder
    sb.Append("{\pict").Append(tipo)
    sb.Append("\picw").Append(CInt(gw * 2540 / 1440)).Append("\pich").Append(CInt(gh * 2540 / 1440))
    sb.Append("\picwgoal").Append(CInt(gw)).Append("\pichgoal").Append(CInt(gh)).AppendLine()
    For i As Integer = 0 To dati.Length - 1
      sb.Append(dati(i).ToString("x2"))
      If i Mod 64 = 63 Then sb.AppendLine()
    Next
    sb.Append("}")
    Return sb.ToString
  End Function
  Private Function Font(ByVal nome As String) As Integer
    If String.IsNullOrEmpty(nome) Then nome = "Times New Roman"
    Dim i As Integer = m_fon.IndexOf(nome)
    If i < 0 Then m_fon.Add(nome) : i = m_fon.Count - 1
    Return i
  End Function
  ''' <summary>
  ''' Index in the colour table; entry 0 is the automatic colour.
  ''' </summary>
  Private Function Colore(ByVal c As Color) As Integer
    Dim argb As Integer = Color.FromArgb(c.R, c.G, c.B).ToArgb
    Dim i As Integer = m_col.IndexOf(argb)
    If i < 0 Then m_col.Add(argb) : i = m_col.Count - 1
    Return i + 1
  End Function
  Private Shared Function Greco(ByVal s As String) As String
    Dim sb As New StringBuilder(s.Length)
    For Each c As Char In s
      Dim i As Integer = LATINE.IndexOf(c)
      sb.Append(If(i < 0, c, GRECHE(i)))
    Next
    Return sb.ToString
  End Function
  ''' <summary>
  ''' Text as RTF: backslash and braces escaped, tab and line feed as their control words, every
  ''' character past ASCII as \uN with N the signed 16-bit code and ? for readers without Unicode.
  ''' </summary>
  Friend Shared Function Escapa(ByVal s As String) As String
    Dim sb As New StringBuilder(s.Length)
    For Each c As Char In s
      Dim n As Integer = AscW(c) And &HFFFF
      Select Case c
        Case "\"c, "{"c, "}"c
          sb.Append("\"c).Append(c)
        Case ControlChars.Tab
          sb.Append("\tab ")
        Case ControlChars.Lf
          sb.Append("\line ")
        Case ControlChars.Cr
        Case Else
          If n < 128 Then
            sb.Append(c)
          Else
            sb.Append("\u").Append(If(n > 32767, n - 65536, n)).Append("?"c)
          End If
      End Select
    Next
    Return sb.ToString
  End Function
End Class
