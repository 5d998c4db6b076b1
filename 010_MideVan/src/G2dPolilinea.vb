Imports System.Collections.Generic

'
'  Polilinea aperta del piano: sequenza di vertici
'
<Serializable()> Public Class G2dPolilinea
   Implements IG2dLinea

   Protected m_v As New List(Of G2dPunto)

   Public Sub New()
   End Sub

   '  Polilinea di n vertici, tutti nell'origine
   Public Sub New(ByVal n As Integer)
      For i As Integer = 0 To n - 1
         m_v.Add(G2dPunto.Zero)
      Next
   End Sub

   Public Sub New(ByVal pts As IEnumerable(Of G2dPunto))
      m_v.AddRange(pts)
   End Sub

   Default Public Property Vertice(ByVal i As Integer) As G2dPunto
      Get
         '  in una polilinea chiusa l'indice gira: il vertice n e' il vertice 0
         Return m_v(If(Chiusa AndAlso m_v.Count > 0, i Mod m_v.Count, i))
      End Get
      Set(ByVal value As G2dPunto)
         m_v(If(Chiusa AndAlso m_v.Count > 0, i Mod m_v.Count, i)) = value
      End Set
   End Property

   Public ReadOnly Property NumVertici As Integer
      Get
         Return m_v.Count
      End Get
   End Property

   '  True per i poligoni: il lato che unisce l'ultimo vertice al primo fa parte della linea
   Protected Overridable ReadOnly Property Chiusa As Boolean
      Get
         Return False
      End Get
   End Property

   '  Numero dei lati
   Protected ReadOnly Property NumLati As Integer
      Get
         If m_v.Count < 2 Then Return 0
         Return If(Chiusa, m_v.Count, m_v.Count - 1)
      End Get
   End Property

   '  Estremi del lato i (dal vertice i al successivo)
   Protected Sub Lato(ByVal i As Integer, ByRef p0 As G2dPunto, ByRef p1 As G2dPunto)
      p0 = m_v(i)
      p1 = m_v((i + 1) Mod m_v.Count)
   End Sub

   Public Sub Aggiungi(ByVal p As G2dPunto)
      m_v.Add(p)
   End Sub

   Public Sub Aggiungi(ByVal x As Double, ByVal y As Double)
      m_v.Add(New G2dPunto(x, y))
   End Sub

   Public Sub Svuota()
      m_v.Clear()
   End Sub

   '  Copia con i vertici propri
   Public Function Clone() As G2dPolilinea
      Dim c As G2dPolilinea = CType(MemberwiseClone(), G2dPolilinea)
      c.m_v = New List(Of G2dPunto)(m_v)
      Return c
   End Function

   Public Sub Trasla(ByVal v As G2dVettore)
      For i As Integer = 0 To m_v.Count - 1
         m_v(i) = m_v(i) + v
      Next
   End Sub

   Public Sub Trasla(ByVal dx As Double, ByVal dy As Double)
      Trasla(New G2dVettore(dx, dy))
   End Sub

   Public Sub Trasforma(ByVal tr As G2dTrasf)
      For i As Integer = 0 To m_v.Count - 1
         m_v(i) = tr.Trasforma(m_v(i))
      Next
   End Sub

   '  Ruota di a radianti (antiorario) attorno al punto (cx, cy)
   Public Sub Ruota(ByVal a As Double, ByVal cx As Double, ByVal cy As Double)
      Dim c As Double = Math.Cos(a)
      Dim s As Double = Math.Sin(a)
      For i As Integer = 0 To m_v.Count - 1
         Dim dx As Double = m_v(i).x - cx
         Dim dy As Double = m_v(i).y - cy
         m_v(i) = New G2dPunto(cx + dx * c - dy * s, cy + dx * s + dy * c)
      Next
   End Sub

   '  Rettangolo che contiene tutti i vertici (nullo se non ce ne sono)
   Public Function Limiti() As G2dRett
      Dim r As G2dRett = G2dRett.Nullo
      For Each p As G2dPunto In m_v
         r.Includi(p)
      Next
      Return r
   End Function

   Public Overridable Function Lunghezza() As Double
      Dim l As Double = 0.0
      Dim p0, p1 As G2dPunto
      For i As Integer = 0 To NumLati - 1
         Lato(i, p0, p1)
         l += G2d.DistanzaPuntoPunto(p0, p1)
      Next
      Return l
   End Function

   '  Elimina i vertici che distano da quello precedente meno di tol
   Public Sub EliminaVerticiConsecutiviUguali(ByVal tol As Double)
      Dim i As Integer = 1
      While i < m_v.Count
         If G2d.DistanzaPuntoPunto(m_v(i - 1), m_v(i)) < tol Then
            m_v.RemoveAt(i)
         Else
            i += 1
         End If
      End While
      If Chiusa AndAlso m_v.Count > 1 AndAlso G2d.DistanzaPuntoPunto(m_v(m_v.Count - 1), m_v(0)) < tol Then
         m_v.RemoveAt(m_v.Count - 1)
      End If
   End Sub

   '  Distanza di p dal segmento p0-p1; in pp il punto del segmento piu' vicino
   Friend Shared Function DistanzaSegmento(ByVal p As G2dPunto, ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByRef pp As G2dPunto) As Double
      Dim d As G2dVettore = p1 - p0
      Dim l2 As Double = d * d
      Dim t As Double = 0.0
      If l2 > 0.0 Then t = Math.Max(0.0, Math.Min(1.0, ((p - p0) * d) / l2))
      pp = p0 + d * t
      Return G2d.DistanzaPuntoPunto(p, pp)
   End Function

   '
   '  Lato piu' vicino al punto p: i1 e i2 sono gli indici dei suoi vertici, dist la distanza.
   '  Restituisce False se la linea non ha lati.
   '
   Public Function LatoVicino(ByVal p As G2dPunto, ByRef i1 As Integer, ByRef i2 As Integer, ByRef dist As Double) As Boolean
      Dim p0, p1, pp As G2dPunto
      If NumLati = 0 Then Return False
      dist = Double.MaxValue
      For i As Integer = 0 To NumLati - 1
         Lato(i, p0, p1)
         Dim d As Double = DistanzaSegmento(p, p0, p1, pp)
         If d < dist Then
            dist = d
            i1 = i
            i2 = (i + 1) Mod m_v.Count
         End If
      Next
      Return True
   End Function

   '  Distanza minima di p dalla linea (dal vertice se la linea ne ha uno solo)
   Public Function Distanza(ByVal p As G2dPunto) As Double
      Dim i1, i2 As Integer
      Dim d As Double
      If LatoVicino(p, i1, i2, d) Then Return d
      If m_v.Count = 1 Then Return G2d.DistanzaPuntoPunto(p, m_v(0))
      Return Double.MaxValue
   End Function

   '
   '  Intersezioni della linea con la retta per p di direzione v (con il solo raggio che parte
   '  da p se raggio e' True). I punti trovati sono aggiunti a ip, una sola volta quelli comuni a
   '  due lati consecutivi; restituisce quanti ne sono stati aggiunti.
   '
   Public Function Interseca(ByVal p As G2dPunto, ByVal v As G2dVettore, ByVal ip As G2dInsPunti, ByVal raggio As Boolean) As Integer
      Dim n0 As Integer = ip.Numero
      Dim p0, p1, pi1, pi2 As G2dPunto
      For i As Integer = 0 To NumLati - 1
         Lato(i, p0, p1)
         Dim r As Integer = G2d.IntersecaSegmentoLinea(p0, p1, p, v, raggio, pi1, pi2)
         If r >= 1 Then AggiungiSeNuovo(ip, n0, pi1)
         If r = 2 Then AggiungiSeNuovo(ip, n0, pi2)
      Next
      Return ip.Numero - n0
   End Function

   '  True se la linea incontra la retta per p di direzione v (il solo raggio da p se raggio e' True)
   Public Function Interseca(ByVal p As G2dPunto, ByVal v As G2dVettore, ByVal raggio As Boolean) As Boolean
      Return Interseca(p, v, New G2dInsPunti(), raggio) > 0
   End Function

   '
   '  Intersezioni della linea con il segmento p0-p1: i punti trovati sono aggiunti a ip;
   '  restituisce quanti ne sono stati aggiunti.
   '
   Public Function Interseca(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto, ByVal ip As G2dInsPunti) As Integer
      Dim n0 As Integer = ip.Numero
      Dim ins As New G2dInsPunti()
      Interseca(p0, p1 - p0, ins, True)
      Dim pp As G2dPunto
      For k As Integer = 0 To ins.Numero - 1
         If DistanzaSegmento(ins(k), p0, p1, pp) <= 0.000000001 Then AggiungiSeNuovo(ip, n0, ins(k))
      Next
      Return ip.Numero - n0
   End Function

   Private Shared Sub AggiungiSeNuovo(ByVal ip As G2dInsPunti, ByVal n0 As Integer, ByVal p As G2dPunto)
      For k As Integer = n0 To ip.Numero - 1
         If G2d.DistanzaPuntoPunto(ip.Punto(k), p) <= 0.000000001 Then Return
      Next
      ip.Aggiungi(p)
   End Sub
End Class
