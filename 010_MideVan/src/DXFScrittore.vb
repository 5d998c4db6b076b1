Imports System.Globalization

''' <summary>
''' Scrittura di un file DXF ASCII (versione R12): HEADER con i limiti, TABLES con LTYPE, LAYER e
''' STYLE, ENTITIES con LINE, POLYLINE, CIRCLE, ARC, TEXT e, per i riempimenti, SOLID triangolari.
''' </summary>
Friend NotInheritable Class DXFScrittore

   ''' <summary>
   ''' Text writer the document goes into; it is held, not closed, so the caller keeps owning it.
   ''' </summary>
   Private ReadOnly m_tw As IO.TextWriter

   ''' <summary>
   ''' Only Scrivi builds an instance, so every group goes through the same writer in a single pass.
   ''' </summary>
   Private Sub New(ByVal tw As IO.TextWriter)
      m_tw = tw
   End Sub

   ''' <summary>
   ''' Writes one DXF group as two CRLF-terminated lines: the code right-aligned in three characters
   ''' (0 becomes "  0", 62 becomes " 62") and then the value.
   ''' </summary>
   Private Sub G(ByVal codice As Integer, ByVal valore As String)
      m_tw.Write(codice.ToString().PadLeft(3))
      m_tw.Write(vbCrLf)
      m_tw.Write(valore)
      m_tw.Write(vbCrLf)
   End Sub
   ''' <summary>
   ''' Formats numbers with the invariant culture, so the decimal separator is always a point, with
   ''' at least one and at most ten decimals: 3 is written "3.0" and 2.5 is written "2.5".
   ''' </summary>
   Private Sub G(ByVal codice As Integer, ByVal valore As Double)
      G(codice, valore.ToString("0.0#########", CultureInfo.InvariantCulture))
   End Sub
   ''' <summary>
   ''' Writes a point as three groups with codes cx, cx+10 and cx+20, and a z of 0: cx = 10 gives
   ''' codes 10, 20 and 30.
   ''' </summary>
   Private Sub P(ByVal cx As Integer, ByVal p As G2dPunto)
      G(cx, p.x) : G(cx + 10, p.y) : G(cx + 20, 0.0)
   End Sub

   '  Colore ACI piu' vicino (1..9; il nero e il bianco sono il 7)
   Friend Shared Function ColoreAci(ByVal c As Color) As Integer
      ' Entry i of the table gives ACI number i+1, so black maps to 7. Near-white colours return 7
      ' before the search. Any other colour takes the entry at the smallest squared RGB distance,
      ' and on a tie the earlier entry wins: (250, 10, 10) ends on red, 1.
      Dim tab() As Color = {Color.Red, Color.Yellow, Color.Lime, Color.Cyan, Color.Blue, Color.Magenta, Color.Black, Color.FromArgb(128, 128, 128), Color.FromArgb(192, 192, 192)}
      If c.R > 240 AndAlso c.G > 240 AndAlso c.B > 240 Then Return 7
      Dim best As Integer = 7, dmin As Double = Double.MaxValue
      For i = 0 To tab.Length - 1
         Dim d As Double = (CInt(c.R) - tab(i).R) ^ 2 + (CInt(c.G) - tab(i).G) ^ 2 + (CInt(c.B) - tab(i).B) ^ 2
         If d < dmin Then dmin = d : best = i + 1
      Next
      Return best
   End Function

   ''' <summary>
   ''' Empty or null gives layer "0". Every character other than a letter, digit, underscore or
   ''' hyphen becomes an underscore, so "a b" and "a.b" both become "a_b".
   ''' </summary>
   Private Shared Function NomeLivello(ByVal s As String) As String
      If String.IsNullOrEmpty(s) Then Return "0"
      Dim sb As New Text.StringBuilder
      For Each ch In s
         sb.Append(If(Char.IsLetterOrDigit(ch) OrElse ch = "_"c OrElse ch = "-"c, ch, "_"c))
      Next
      Return sb.ToString()
   End Function

   Friend Shared Sub Scrivi(ByVal tw As IO.TextWriter, ByVal reg As CadRegistratore, ByVal livelli As IList(Of String), ByVal opz As Cad.OpzEsportaDxf)
      Dim w As New DXFScrittore(tw)
      ' Starts from an empty rectangle and widens it with every point of every primitive, which
      ' fills $EXTMIN and $EXTMAX. With no points at all it falls back to a zero rectangle at the
      ' origin.
      Dim lim As G2dRett = G2dRett.Nullo
      For Each pr In reg.Primitive
         For Each q In pr.Punti
            lim.Includi(q)
         Next
      Next
      If lim.EsNullo Then lim = New G2dRett(0, 0, 0, 0)
      w.G(0, "SECTION") : w.G(2, "HEADER")
      w.G(9, "$ACADVER") : w.G(1, "AC1009")
      w.G(9, "$EXTMIN") : w.P(10, lim.PMin)
      w.G(9, "$EXTMAX") : w.P(10, lim.PMax)
      w.G(0, "ENDSEC")

      ' Layer names are cleaned before duplicates are removed, so names that only became equal
      ' after cleaning appear once. The count has to be known here because group 70 of the LAYER
      ' table comes before its entries.
      Dim nomi As New List(Of String)
      For Each l In livelli
         Dim n As String = NomeLivello(l)
         If Not nomi.Contains(n) Then nomi.Add(n)
      Next
      w.G(0, "SECTION") : w.G(2, "TABLES")
      w.G(0, "TABLE") : w.G(2, "LTYPE") : w.G(70, "1")
      w.G(0, "LTYPE") : w.G(2, "CONTINUOUS") : w.G(70, "0") : w.G(3, "Solid line") : w.G(72, "65") : w.G(73, "0") : w.G(40, 0.0)
      w.G(0, "ENDTAB")
      w.G(0, "TABLE") : w.G(2, "LAYER") : w.G(70, nomi.Count.ToString())
      For Each n In nomi
         w.G(0, "LAYER") : w.G(2, n) : w.G(70, "0") : w.G(62, "7") : w.G(6, "CONTINUOUS")
      Next
      w.G(0, "ENDTAB")
      w.G(0, "TABLE") : w.G(2, "STYLE") : w.G(70, "1")
      w.G(0, "STYLE") : w.G(2, "STANDARD") : w.G(70, "0") : w.G(40, 0.0) : w.G(41, 1.0) : w.G(50, 0.0) : w.G(71, "0") : w.G(42, 2.5) : w.G(3, "txt") : w.G(4, "")
      w.G(0, "ENDTAB")
      w.G(0, "ENDSEC")

      w.G(0, "SECTION") : w.G(2, "ENTITIES")
      For Each pr In reg.Primitive
         Dim lv As String = NomeLivello(pr.Livello)
         Dim aci As String = ColoreAci(pr.Colore).ToString()
         Select Case pr.Tipo
            Case CadRegistratore.TipoPrimitiva.Linee
               ' An open primitive with exactly two points becomes a LINE. Anything else becomes a
               ' POLYLINE whose 66 flag announces the VERTEX entities that follow, with 70 = 1
               ' when it is closed, and SEQEND ends the sequence.
               If pr.Punti.Length = 2 AndAlso Not pr.Chiusa Then
                  w.G(0, "LINE") : w.G(8, lv) : w.G(62, aci) : w.P(10, pr.Punti(0)) : w.P(11, pr.Punti(1))
               Else
                  w.G(0, "POLYLINE") : w.G(8, lv) : w.G(62, aci) : w.G(66, "1") : w.P(10, G2dPunto.Zero) : w.G(70, If(pr.Chiusa, "1", "0"))
                  For Each q In pr.Punti
                     w.G(0, "VERTEX") : w.G(8, lv) : w.P(10, q)
                  Next
                  w.G(0, "SEQEND") : w.G(8, lv)
               End If
            Case CadRegistratore.TipoPrimitiva.Area
               For Each t In Triangola(pr.Punti)
                  w.G(0, "SOLID") : w.G(8, lv) : w.G(62, aci)
                  ' A DXF SOLID has four corners, so each triangle repeats its third point as the
                  ' fourth.
                  w.P(10, t(0)) : w.P(11, t(1)) : w.P(12, t(2)) : w.P(13, t(2))
               Next
            Case CadRegistratore.TipoPrimitiva.Cerchio
               w.G(0, "CIRCLE") : w.G(8, lv) : w.G(62, aci) : w.P(10, pr.Punti(0)) : w.G(40, pr.Raggio)
            Case CadRegistratore.TipoPrimitiva.Arco
               w.G(0, "ARC") : w.G(8, lv) : w.G(62, aci) : w.P(10, pr.Punti(0)) : w.G(40, pr.Raggio)
               ' The arc angles are held in radians and are written in degrees.
               w.G(50, pr.Angolo0 * 180 / Math.PI) : w.G(51, pr.Angolo1 * 180 / Math.PI)
            Case CadRegistratore.TipoPrimitiva.Testo
               If opz.EsportaTesti Then
                  w.G(0, "TEXT") : w.G(8, lv) : w.G(62, aci) : w.P(10, pr.Punti(0)) : w.G(40, pr.Altezza)
                  ' Tabs in the text become spaces.
                  w.G(1, pr.Testo.Replace(vbTab, " ")) : w.G(50, pr.Angolo0) : w.G(7, "STANDARD")
               End If
         End Select
      Next
      w.G(0, "ENDSEC")
      w.G(0, "EOF")
      ' Flushes the writer but leaves closing it to the caller.
      tw.Flush()
   End Sub

   '  Triangolazione di un poligono semplice per taglio delle orecchie
   Friend Shared Function Triangola(ByVal pts() As G2dPunto) As List(Of G2dPunto())
      Dim res As New List(Of G2dPunto())
      Dim v As New List(Of G2dPunto)(pts)
      ' Drops a closing vertex that repeats the first, then needs at least three vertices,
      ' otherwise the result is empty.
      If v.Count >= 2 AndAlso v(0) = v(v.Count - 1) Then v.RemoveAt(v.Count - 1)
      If v.Count < 3 Then Return res
      ' The shoelace sum equals twice the signed area; a negative sum means the vertices run
      ' clockwise, so they are reversed to run counterclockwise.
      Dim area As Double = 0
      For i = 0 To v.Count - 1
         Dim j As Integer = (i + 1) Mod v.Count
         area += v(i).x * v(j).y - v(j).x * v(i).y
      Next
      If area < 0 Then v.Reverse()
      ' Cross product of a→b and a→c: positive when c lies to the left of a→b.
      Dim cr = Function(a As G2dPunto, b As G2dPunto, c As G2dPunto) (b.x - a.x) * (c.y - a.y) - (b.y - a.y) * (c.x - a.x)
      Dim guard As Integer = 0
      While v.Count > 3 AndAlso guard < 10000
         guard += 1
         Dim trovato As Boolean = False
         For i = 0 To v.Count - 1
            ' Vertex i is an ear if its corner is convex and no other vertex lies inside or on its
            ' triangle. For the square (0,0),(1,0),(1,1),(0,1) the first ear is (0,1),(0,0),(1,0);
            ' removing (0,0) leaves the second triangle.
            Dim a As G2dPunto = v((i + v.Count - 1) Mod v.Count), b As G2dPunto = v(i), c As G2dPunto = v((i + 1) Mod v.Count)
            If cr(a, b, c) <= 0 Then Continue For
            Dim dentro As Boolean = False
            For Each q In v
               If q = a OrElse q = b OrElse q = c Then Continue For
               If cr(a, b, q) >= 0 AndAlso cr(b, c, q) >= 0 AndAlso cr(c, a, q) >= 0 Then dentro = True : Exit For
            Next
            If dentro Then Continue For
            res.Add({a, b, c})
            v.RemoveAt(i)
            trovato = True
            Exit For
         Next
         ' When no ear is found, the remaining vertices are fanned from the first one and the
         ' function returns at once.
         If Not trovato Then
            '  poligono degenere: ventaglio sui vertici rimasti
            For i = 1 To v.Count - 2
               res.Add({v(0), v(i), v(i + 1)})
            Next
            Return res
         End If
      End While
      If v.Count = 3 Then res.Add({v(0), v(1), v(2)})
      Return res
   End Function
End Class
