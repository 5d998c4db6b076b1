Imports System.Globalization

''' <summary>
''' Lettore di file DXF ASCII: scorre le coppie codice/valore e passa a LeggiEntita ogni entita'
''' della sezione ENTITIES (una POLYLINE arriva con i codici dei suoi VERTEX). Alla fine chiama
''' ConclusaLettura con l'esito.
''' </summary>
Public Class DXFLettore

   ''' <summary>
   ''' Reads the stream two lines at a time, a group code and then its value, and stops when either
   ''' line is missing. It hands each finished entity of the ENTITIES section to LeggiEntita, calls
   ''' ConclusaLettura with the outcome and returns it.
   ''' </summary>
   Public Function Leggi(ByVal sr As IO.TextReader) As Boolean
      Dim ok As Boolean = False
      Try
         ' sezione holds the name of the open section and is empty between sections; tipo is the
         ' entity being gathered, Nothing when there is none; codici holds that entity's pairs.
         Dim sezione As String = ""
         Dim tipo As String = Nothing
         Dim codici As New List(Of KeyValuePair(Of Integer, String))
         ' While True, a VERTEX record does not close the POLYLINE, so the vertex codes are
         ' appended to the polyline's own list.
         Dim inPolilinea As Boolean = False
         Do
            Dim lc As String = sr.ReadLine()
            If lc Is Nothing Then Exit Do
            Dim lv As String = sr.ReadLine()
            If lv Is Nothing Then Exit Do
            ' A code line that is not an integer throws FormatException, which ends the reading
            ' with False below.
            Dim c As Integer = Integer.Parse(lc.Trim(), CultureInfo.InvariantCulture)
            lv = lv.Trim()
            ' Code 0 starts a new record, so the entity gathered so far is complete and is handed
            ' on before the lists are reset.
            If c = 0 Then
               If lv = "VERTEX" AndAlso inPolilinea Then Continue Do
               ' SEQEND only ends the gathering; tipo stays POLYLINE, and the polyline is handed
               ' on at the next code 0.
               If lv = "SEQEND" AndAlso inPolilinea Then
                  inPolilinea = False
                  Continue Do
               End If
               ' Entities of other sections, such as those inside blocks, are gathered and then
               ' dropped.
               If tipo IsNot Nothing AndAlso sezione = "ENTITIES" Then LeggiEntita(tipo, codici)
               tipo = Nothing
               codici = New List(Of KeyValuePair(Of Integer, String))
               Select Case lv
                  ' Both reset the section; its name arrives with the code 2 that follows SECTION.
                  Case "SECTION", "ENDSEC"
                     sezione = ""
                  ' The entity before EOF has already been handed on at the code 0 of EOF itself.
                  Case "EOF"
                     ok = True
                     Exit Do
                  Case Else
                     tipo = lv
                     inPolilinea = (lv = "POLYLINE")
               End Select
            ElseIf c = 2 AndAlso tipo Is Nothing AndAlso sezione = "" Then
               sezione = lv
            ElseIf tipo IsNot Nothing Then
               codici.Add(New KeyValuePair(Of Integer, String)(c, lv))
            End If
         Loop
         ' A stream that ends without EOF still hands on its last entity, and it is then reported
         ' as read.
         If Not ok AndAlso tipo IsNot Nothing AndAlso sezione = "ENTITIES" Then LeggiEntita(tipo, codici)
         ok = True
      Catch ex As FormatException
         ok = False
      End Try
      ConclusaLettura(ok)
      Return ok
   End Function

   '  Un'entita' letta: tipo (LINE, CIRCLE ...) e le coppie codice/valore nell'ordine del file
   Protected Overridable Sub LeggiEntita(ByVal tipo As String, ByVal codici As IList(Of KeyValuePair(Of Integer, String)))
   End Sub

   '  Fine della lettura; rl indica se e' riuscita
   Protected Overridable Sub ConclusaLettura(ByVal rl As Boolean)
   End Sub

   '  Valore numerico del primo codice c (dopo l'indice da), o def
   Protected Shared Function Numero(ByVal codici As IList(Of KeyValuePair(Of Integer, String)), ByVal c As Integer, Optional ByVal def As Double = 0) As Double
      ' Reads the first pair with code c as a number in the invariant culture, so "1.5" gives 1.5;
      ' a value that is not a number throws FormatException.
      For Each kv In codici
         If kv.Key = c Then Return Double.Parse(kv.Value, CultureInfo.InvariantCulture)
      Next
      Return def
   End Function
   ''' <summary>
   ''' Value of the first pair with code c, or an empty string when there is none.
   ''' </summary>
   Protected Shared Function Stringa(ByVal codici As IList(Of KeyValuePair(Of Integer, String)), ByVal c As Integer) As String
      For Each kv In codici
         If kv.Key = c Then Return kv.Value
      Next
      Return String.Empty
   End Function
End Class

''' <summary>
''' Lettore DXF che raccoglie la geometria piana: segmenti (anche i lati di polilinee e poligoni),
''' polilinee, cerchi, archi, testi e aree piene.
''' </summary>
Public Class DXFLettoreGeometria
   Inherits DXFLettore

   Public Structure Segmento2D
      Public p0 As G2dPunto
      Public p1 As G2dPunto
      Public Sub New(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto)
         Me.p0 = p0 : Me.p1 = p1
      End Sub
   End Structure
   Public Structure Cerchio2D
      Public Centro As G2dPunto
      Public Raggio As Double
   End Structure
   Public Structure Arco2D
      Public Centro As G2dPunto
      Public Raggio As Double
      Public Angolo0 As Double   '  gradi
      Public Angolo1 As Double
   End Structure
   Public Structure Testo2D
      Public Punto As G2dPunto
      Public Altezza As Double
      Public Angolo As Double
      Public Testo As String
   End Structure

   ''' <summary>
   ''' LeggiEntita only adds to these lists, so reading a second file appends to the first unless
   ''' Svuota is called in between.
   ''' </summary>
   Public ReadOnly Property Segmenti2D As New List(Of Segmento2D)
   Public ReadOnly Property Polilinee2D As New List(Of G2dPolilinea)
   Public ReadOnly Property Cerchi2D As New List(Of Cerchio2D)
   Public ReadOnly Property Archi2D As New List(Of Arco2D)
   Public ReadOnly Property Testi2D As New List(Of Testo2D)
   Public ReadOnly Property Aree2D As New List(Of G2dPoligono)

   Public Sub Svuota()
      Segmenti2D.Clear() : Polilinee2D.Clear() : Cerchi2D.Clear() : Archi2D.Clear() : Testi2D.Clear() : Aree2D.Clear()
   End Sub

   ''' <summary>
   ''' Pairs each x (code cx) with the next y (code cx + 10): 10=1, 20=2, 10=3, 20=4 gives (1,2) and
   ''' (3,4). A y with no x before it is dropped, and a second x replaces the first.
   ''' </summary>
   Private Shared Function Punti(ByVal codici As IList(Of KeyValuePair(Of Integer, String)), ByVal cx As Integer) As List(Of G2dPunto)
      Dim l As New List(Of G2dPunto)
      Dim x As Double = Double.NaN
      For Each kv In codici
         If kv.Key = cx Then
            x = Double.Parse(kv.Value, CultureInfo.InvariantCulture)
         ElseIf kv.Key = cx + 10 AndAlso Not Double.IsNaN(x) Then
            l.Add(New G2dPunto(x, Double.Parse(kv.Value, CultureInfo.InvariantCulture)))
            x = Double.NaN
         End If
      Next
      Return l
   End Function

   Protected Overrides Sub LeggiEntita(ByVal tipo As String, ByVal codici As IList(Of KeyValuePair(Of Integer, String)))
      Select Case tipo
         Case "LINE"
            ' Start point from codes 10/20, end point from 11/21; a missing code gives 0.
            Segmenti2D.Add(New Segmento2D(New G2dPunto(Numero(codici, 10), Numero(codici, 20)), New G2dPunto(Numero(codici, 11), Numero(codici, 21))))
         Case "LWPOLYLINE", "POLYLINE"
            Dim v As List(Of G2dPunto) = Punti(codici, 10)
            '  la POLYLINE ha per primo punto quello (fittizio) dell'intestazione
            If tipo = "POLYLINE" AndAlso v.Count > 0 Then v.RemoveAt(0)
            ' Bit 1 of code 70 marks a closed polyline: 1 or 3 is closed, 0 or 2 is open.
            Dim chiusa As Boolean = (CInt(Numero(codici, 70)) And 1) = 1
            ' With fewer than two points, neither a polyline nor any segment is added.
            If v.Count < 2 Then Return
            Polilinee2D.Add(If(chiusa, New G2dPoligono(v), New G2dPolilinea(v)))
            ' n points give n - 1 segments, plus the closing one, so a closed square of 4 points
            ' gives 4 segments.
            For i = 0 To v.Count - 2
               Segmenti2D.Add(New Segmento2D(v(i), v(i + 1)))
            Next
            If chiusa Then Segmenti2D.Add(New Segmento2D(v(v.Count - 1), v(0)))
         Case "CIRCLE"
            Cerchi2D.Add(New Cerchio2D With {.Centro = New G2dPunto(Numero(codici, 10), Numero(codici, 20)), .Raggio = Numero(codici, 40)})
         Case "ARC"
            Archi2D.Add(New Arco2D With {.Centro = New G2dPunto(Numero(codici, 10), Numero(codici, 20)), .Raggio = Numero(codici, 40), .Angolo0 = Numero(codici, 50), .Angolo1 = Numero(codici, 51)})
         Case "TEXT", "MTEXT"
            Testi2D.Add(New Testo2D With {.Punto = New G2dPunto(Numero(codici, 10), Numero(codici, 20)), .Altezza = Numero(codici, 40), .Angolo = Numero(codici, 50), .Testo = Stringa(codici, 1)})
         Case "SOLID"
            Dim v As New List(Of G2dPunto)
            ' Corner k takes its x from code 10 + k and its y from code 20 + k; a missing corner
            ' becomes (0,0).
            For c = 10 To 13
               v.Add(New G2dPunto(Numero(codici, c), Numero(codici, c + 10)))
            Next
            '  ordine dei vertici del SOLID: 1, 2, 4, 3
            Dim pg As New G2dPoligono({v(0), v(1), v(3), v(2)})
            ' A corner given twice in a row counts once, compared with zero tolerance.
            pg.EliminaVerticiConsecutiviUguali(0.0)
            Aree2D.Add(pg)
      End Select
   End Sub
End Class
