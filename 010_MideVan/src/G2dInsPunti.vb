Imports System.Collections.Generic

'
'  Insieme ordinabile di punti del piano
'
<Serializable()> Public Class G2dInsPunti
   Private m_p As New List(Of G2dPunto)

   Public Sub New()
   End Sub

   Default Public Property Punto(ByVal i As Integer) As G2dPunto
      Get
         Return m_p(i)
      End Get
      Set(ByVal value As G2dPunto)
         m_p(i) = value
      End Set
   End Property

   Public ReadOnly Property Numero As Integer
      Get
         Return m_p.Count
      End Get
   End Property

   Public Sub Aggiungi(ByVal p As G2dPunto)
      m_p.Add(p)
   End Sub

   Public Sub Aggiungi(ByVal x As Double, ByVal y As Double)
      m_p.Add(New G2dPunto(x, y))
   End Sub

   Public Sub Svuota()
      m_p.Clear()
   End Sub

   '  Per y crescente, a parita' di y per x crescente
   Public Sub OrdinaYCresXCres()
      m_p.Sort(Function(a, b) If(a.y <> b.y, a.y.CompareTo(b.y), a.x.CompareTo(b.x)))
   End Sub

   '  Per x crescente, a parita' di x per y crescente
   Public Sub OrdinaXCresYCres()
      m_p.Sort(Function(a, b) If(a.x <> b.x, a.x.CompareTo(b.x), a.y.CompareTo(b.y)))
   End Sub

   '  Per x decrescente, a parita' di x per y decrescente
   Public Sub OrdinaXDecrYDecr()
      m_p.Sort(Function(a, b) If(a.x <> b.x, b.x.CompareTo(a.x), b.y.CompareTo(a.y)))
   End Sub

   '  Per distanza crescente dal punto p
   Public Sub OrdinaDistanzaCres(ByVal p As G2dPunto)
      m_p.Sort(Function(a, b) G2d.DistanzaPuntoPunto2(p, a).CompareTo(G2d.DistanzaPuntoPunto2(p, b)))
   End Sub
End Class
