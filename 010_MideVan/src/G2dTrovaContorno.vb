Imports System.Collections.Generic

'
'  Trova il contorno chiuso piu' piccolo, formato dai segmenti aggiunti, che racchiude il punto
'  di calcolo. I segmenti sono spezzati nei loro punti d'incontro; i tratti che non chiudono
'  nessuna regione sono scartati; si parte dal primo tratto che un raggio uscente dal punto
'  incontra e si percorre la regione tenendola sempre a sinistra.
'
Public Class G2dTrovaContorno
   Private m_seg As New List(Of G2dPunto())
   Private m_pol As G2dPoligono

   '  Punto interno al contorno cercato
   Public Property PuntoDiCalcolo As G2dPunto

   '  Distanza sotto la quale due punti sono lo stesso nodo
   Public Property PrecisioneDiCalcolo As Double = 0.000001

   '  Numero massimo dei vertici del contorno: oltre, il calcolo non riesce
   Public Property NumeroMaxPunti As Integer = 1000

   Public Sub Aggiungi(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto)
      m_seg.Add(New G2dPunto() {p0, p1})
   End Sub

   '  Aggiunge i lati della polilinea (anche quello di chiusura se e' un poligono)
   Public Sub Aggiungi(ByVal pl As G2dPolilinea)
      Dim n As Integer = pl.NumVertici
      For i As Integer = 0 To n - 2
         Aggiungi(pl(i), pl(i + 1))
      Next
      If TypeOf pl Is G2dPoligono AndAlso n > 2 Then Aggiungi(pl(n - 1), pl(0))
   End Sub

   Public Sub Svuota()
      m_seg.Clear()
      m_pol = Nothing
   End Sub

   '  Copia del contorno trovato dall'ultimo Calcola riuscito
   Public ReadOnly Property PoligonoCalcolato As G2dPoligono
      Get
         If m_pol Is Nothing Then Return New G2dPoligono()
         Return m_pol.Clone()
      End Get
   End Property

   Public Function Calcola() As Boolean
      m_pol = Nothing
      Dim tol As Double = Math.Max(PrecisioneDiCalcolo, 0.0)
      Dim nodi As New List(Of G2dPunto)
      Dim adia As New List(Of List(Of Integer))

      '  1. spezza i segmenti nei punti d'incontro e costruisce il grafo
      For i As Integer = 0 To m_seg.Count - 1
         Dim a As G2dPunto = m_seg(i)(0)
         Dim b As G2dPunto = m_seg(i)(1)
         Dim ab As G2dVettore = b - a
         Dim l2 As Double = ab * ab
         If Math.Sqrt(l2) <= tol Then Continue For
         Dim ts As New List(Of Double) From {0.0, 1.0}
         For j As Integer = 0 To m_seg.Count - 1
            If j = i Then Continue For
            Dim c As G2dPunto = m_seg(j)(0)
            Dim d As G2dPunto = m_seg(j)(1)
            Dim pint, pint2 As G2dPunto
            Dim r As Integer = G2d.IntersecaSegmentoLinea(a, b, c, d - c, False, pint, pint2)
            If r = 1 Then
               If G2dPolilinea.DistanzaSegmento(pint, c, d, pint2) <= tol Then ts.Add(((pint - a) * ab) / l2)
            ElseIf r = 2 Then
               '  sovrapposti: contano gli estremi dell'altro segmento che cadono su questo
               For Each q As G2dPunto In New G2dPunto() {c, d}
                  Dim t As Double = ((q - a) * ab) / l2
                  If t > 0.0 AndAlso t < 1.0 Then ts.Add(t)
               Next
            End If
         Next
         ts.Sort()
         Dim prec As Integer = -1
         For Each t As Double In ts
            Dim k As Integer = Nodo(nodi, adia, a + ab * Math.Max(0.0, Math.Min(1.0, t)), tol)
            If prec >= 0 AndAlso k <> prec AndAlso Not adia(prec).Contains(k) Then
               adia(prec).Add(k)
               adia(k).Add(prec)
            End If
            prec = k
         Next
      Next

      '  2. scarta i tratti che finiscono nel vuoto
      Dim tolti As Boolean = True
      While tolti
         tolti = False
         For k As Integer = 0 To nodi.Count - 1
            If adia(k).Count = 1 Then
               adia(adia(k)(0)).Remove(k)
               adia(k).Clear()
               tolti = True
            End If
         Next
      End While

      '  3. primo tratto incontrato dal raggio che parte dal punto di calcolo
      Dim p As G2dPunto = PuntoDiCalcolo
      Dim dr As New G2dVettore(Math.Cos(0.1234567), Math.Sin(0.1234567))
      Dim tmin As Double = Double.MaxValue
      Dim e0 As Integer = -1, e1 As Integer = -1
      For k As Integer = 0 To nodi.Count - 1
         For Each h As Integer In adia(k)
            If h < k Then Continue For
            Dim ts, tr As Double
            Dim ed As G2dVettore = nodi(h) - nodi(k)
            Dim den As Double = G2d.ProdVett(dr, ed)
            If den = 0.0 Then Continue For
            Dim w As G2dVettore = nodi(k) - p
            tr = G2d.ProdVett(w, ed) / den
            ts = G2d.ProdVett(w, dr) / den
            If tr > 0.0 AndAlso ts >= 0.0 AndAlso ts <= 1.0 AndAlso tr < tmin Then
               tmin = tr
               '  il lato e' orientato in modo da avere il punto alla sua sinistra
               If den > 0.0 Then
                  e0 = k : e1 = h
               Else
                  e0 = h : e1 = k
               End If
            End If
         Next
      Next
      If e0 < 0 Then Return False

      '  4. percorre la regione tenendola a sinistra: a ogni nodo prende il lato che viene
      '     per primo girando in senso orario dal lato di arrivo
      Dim pol As New G2dPoligono()
      Dim a0 As Integer = e0, a1 As Integer = e1
      Do
         pol.Aggiungi(nodi(a0))
         If pol.NumVertici > NumeroMaxPunti Then Return False
         Dim indietro As Double = Math.Atan2(nodi(a0).y - nodi(a1).y, nodi(a0).x - nodi(a1).x)
         Dim best As Integer = -1
         Dim bestAng As Double = Double.MaxValue
         For Each h As Integer In adia(a1)
            If h = a0 Then Continue For
            Dim ang As Double = Math.Atan2(nodi(h).y - nodi(a1).y, nodi(h).x - nodi(a1).x)
            Dim rot As Double = indietro - ang
            While rot <= 0.0 : rot += 2.0 * Math.PI : End While
            While rot > 2.0 * Math.PI : rot -= 2.0 * Math.PI : End While
            If rot < bestAng Then
               bestAng = rot
               best = h
            End If
         Next
         If best < 0 Then best = a0
         a0 = a1
         a1 = best
      Loop Until a0 = e0 AndAlso a1 = e1

      '  la regione esterna a tutto e' percorsa in senso orario: non e' un contorno
      If Not pol.Antiorario OrElse Not pol.Contiene(p) Then Return False
      m_pol = pol
      Return True
   End Function

   '  Indice del nodo che coincide con p (entro tol), aggiunto se manca
   Private Shared Function Nodo(ByVal nodi As List(Of G2dPunto), ByVal adia As List(Of List(Of Integer)), ByVal p As G2dPunto, ByVal tol As Double) As Integer
      For k As Integer = 0 To nodi.Count - 1
         If G2d.DistanzaPuntoPunto(nodi(k), p) <= tol Then Return k
      Next
      nodi.Add(p)
      adia.Add(New List(Of Integer))
      Return nodi.Count - 1
   End Function
End Class
