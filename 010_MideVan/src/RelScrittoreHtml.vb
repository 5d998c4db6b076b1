Imports System.Drawing
Imports System.Text

''' <summary>
''' Writes a report as one HTML page, for a browser control: paragraphs, headings, tables with
''' their cells and borders, pictures linked by their file path.
''' </summary>
Friend NotInheritable Class RelScrittoreHtml
  Private ReadOnly m_rel As RelRelazione
  ''' <summary>
  ''' Documento appends to this buffer, so a second call would add a second page after the first.
  ''' Use one writer per output, as Rel.GeneraHtml does.
  ''' </summary>
  Private ReadOnly m_sb As New StringBuilder
  Public Sub New(ByVal rel As RelRelazione)
    m_rel = rel
  End Sub
  Public Function Documento() As String
    m_sb.Append("<!DOCTYPE html>").AppendLine()
    m_sb.Append("<html><head><meta charset=""utf-8"">").AppendLine()
    ' The font name is HTML-escaped, and a font name of Nothing becomes empty.
    m_sb.Append("<style>body{font-family:'").Append(Escapa(If(m_rel.StilePar.CarNome, ""))).Append("';font-size:")
    ' The body size is at least 6 pt.
    m_sb.Append(Math.Max(6, m_rel.StilePar.CarAltezza)).Append("pt}table{border-collapse:collapse}td{padding:1px 4px}</style>")
    m_sb.Append("</head><body>").AppendLine()
    ' Elements are written in list order, and an element of any other type is skipped.
    For Each e As RelElemento In m_rel.Elementi
      If TypeOf e Is RelETitolo Then
        Dim t As RelETitolo = DirectCast(e, RelETitolo)
        ' HTML has only h1 to h6, so the level is clamped: level 0 gives h1 and level 8 gives h6.
        Dim liv As Integer = Math.Min(6, Math.Max(1, t.Livello))
        m_sb.Append("<h").Append(liv).Append(">").Append(Escapa(t.Testo)).Append("</h").Append(liv).Append(">").AppendLine()
      ElseIf TypeOf e Is RelEParagrafo Then
        Dim p As RelEParagrafo = DirectCast(e, RelEParagrafo)
        m_sb.Append(If(p.Centrato, "<p style=""text-align:center"">", "<p>"))
        Parti(p.Parti)
        m_sb.Append("</p>").AppendLine()
        ' The page break is marked with a horizontal rule after the paragraph.
        If p.SaltoPagina Then m_sb.Append("<hr>").AppendLine()
      ElseIf TypeOf e Is RelETabella Then
        Tabella(DirectCast(e, RelETabella))
      ElseIf TypeOf e Is RelEImmagine Then
        Dim im As RelEImmagine = DirectCast(e, RelEImmagine)
        m_sb.Append("<p style=""text-align:center"">")
        Immagine(im.Immagine)
        ' A caption is written only when it has content, and a line break sets it under the
        ' picture.
        If im.Didascalia.Elenco.Count > 0 Then
          m_sb.Append("<br>")
          Parti(im.Didascalia)
        End If
        m_sb.Append("</p>").AppendLine()
      End If
    Next
    m_sb.Append("</body></html>")
    Return m_sb.ToString
  End Function
  Private Sub Tabella(ByVal t As RelETabella)
    m_sb.Append("<table style=""font-size:").Append(Math.Max(6, m_rel.StileTab.CarAltezza)).Append("pt"">").AppendLine()
    For Each r As RelRiga In t.Righe
      m_sb.Append("<tr>")
      For Each c As RelTabCella In r.Celle
        ' A cell without a style is written with the values of a new RelStileCel.
        Dim s As RelStileCel = If(c.Stile, New RelStileCel)
        Dim st As New StringBuilder
        If s.RigaSup Then st.Append("border-top:1px solid black;")
        If s.RigaSin Then st.Append("border-left:1px solid black;")
        If s.RigaInf Then st.Append("border-bottom:1px solid black;")
        If s.RigaDes Then st.Append("border-right:1px solid black;")
        ' Rebuilding the colour from R, G and B drops alpha and the known-colour name, so ToHtml
        ' gives the hex form, for example (255, 0, 0) becomes #FF0000.
        If Not s.SfoColore.IsEmpty Then st.Append("background-color:").Append(ColorTranslator.ToHtml(Color.FromArgb(s.SfoColore.R, s.SfoColore.G, s.SfoColore.B))).Append(";")
        ' Bit 1 of Allineamento centres the text horizontally. Bit 2, which the RTF writer uses
        ' for vertical centring, has no effect here.
        If (s.Allineamento And 1) <> 0 Then st.Append("text-align:center;")
        m_sb.Append("<td")
        ' colspan is added only for cells spanning more than one column.
        If c.IntervalloColonne > 1 Then m_sb.Append(" colspan=""").Append(c.IntervalloColonne).Append("""")
        If st.Length > 0 Then m_sb.Append(" style=""").Append(st.ToString).Append("""")
        m_sb.Append(">")
        Parti(c.Parti)
        m_sb.Append("</td>")
      Next
      m_sb.Append("</tr>").AppendLine()
    Next
    m_sb.Append("</table>").AppendLine()
  End Sub
  Private Sub Parti(ByVal pp As RelParti)
    For Each o As Object In pp.Elenco
      ' The line-break marker is recognized by reference to the shared object.
      If o Is RelParti.ACapo Then
        m_sb.Append("<br>")
      ElseIf TypeOf o Is RelImmagine Then
        Immagine(DirectCast(o, RelImmagine))
      ElseIf TypeOf o Is RelTesto Then
        Dim t As RelTesto = DirectCast(o, RelTesto)
        Dim s As RelStileTes = t.Stile
        Dim tes As String = Escapa(If(t.Testo, String.Empty))
        ' A run without a style is written bare, with no span.
        If s Is Nothing Then m_sb.Append(tes) : Continue For
        Dim st As New StringBuilder
        If s.Grassetto Then st.Append("font-weight:bold;")
        ' Italic comes from Corsivo or from the Corsiva type.
        If s.Corsivo OrElse s.Tipo = RelStileTes.RelCarTipo.Corsiva Then st.Append("font-style:italic;")
        If Not s.CarColore.IsEmpty Then st.Append("color:").Append(ColorTranslator.ToHtml(Color.FromArgb(s.CarColore.R, s.CarColore.G, s.CarColore.B))).Append(";")
        ' The invariant culture keeps a dot as the decimal separator, so the size is written as
        ' 10.5pt rather than 10,5pt under a comma culture.
        If s.CarAltezza > 0 Then st.Append("font-size:").Append(s.CarAltezza.ToString(Globalization.CultureInfo.InvariantCulture)).Append("pt;")
        ' Greek text is shown in the Symbol font; the RTF writer instead maps the Latin letters to
        ' Greek characters.
        If s.Tipo = RelStileTes.RelCarTipo.Greco Then st.Append("font-family:Symbol;")
        m_sb.Append("<span style=""").Append(st.ToString).Append(""">")
        ' When both superscript and subscript are set, Apice wins.
        If s.Posizione = RelStileTes.RelPosTesto.Apice Then
          m_sb.Append("<sup>").Append(tes).Append("</sup>")
        ElseIf s.Posizione = RelStileTes.RelPosTesto.Pedice OrElse s.Tipo = RelStileTes.RelCarTipo.Pedice Then
          m_sb.Append("<sub>").Append(tes).Append("</sub>")
        Else
          m_sb.Append(tes)
        End If
        m_sb.Append("</span>")
      End If
    Next
  End Sub
  Private Sub Immagine(ByVal img As RelImmagine)
    Dim w As String = String.Empty
    ' Only the width is set, in cm, so the browser keeps the picture's aspect ratio.
    If img.Stile.Larghezza > 0 Then w = " style=""width:" & img.Stile.Larghezza.ToString(Globalization.CultureInfo.InvariantCulture) & "cm"""
    ' GetFullPath resolves a relative name against the current directory, Uri turns the path into
    ' a file URI, and the URI is escaped for the attribute.
    m_sb.Append("<img src=""").Append(Escapa(New Uri(IO.Path.GetFullPath(img.NomeFile)).AbsoluteUri)).Append("""").Append(w).Append(">")
  End Sub
  Private Shared Function Escapa(ByVal s As String) As String
    ' HtmlEncode runs first, so the br tags and em spaces inserted for line feeds and tabs are not
    ' themselves encoded.
    Return Net.WebUtility.HtmlEncode(s).Replace(ControlChars.Lf, "<br>").Replace(ControlChars.Tab, "&emsp;")
  End Function
End Class
