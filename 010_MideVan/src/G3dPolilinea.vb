Imports System.Collections.Generic

'
'  Polilinea dello spazio: sequenza di vertici
'
<Serializable()> Public Class G3dPolilinea
   ''' <summary>
   ''' Clone gives the copy its own list, so adding or removing vertices in one polyline does not
   ''' change the other.
   ''' </summary>
   Private m_v As New List(Of G3dPunto)

   Public Sub New()
   End Sub

   '  Polilinea di n vertici, tutti nell'origine
   Public Sub New(ByVal n As Integer)
      For i As Integer = 0 To n - 1
         m_v.Add(G3dPunto.Zero)
      Next
   End Sub

   Default Public Property Vertice(ByVal i As Integer) As G3dPunto
      Get
         ' The index must be from 0 to NumVertici - 1. There is no wrap-around, and the list
         ' throws for any other value.
         Return m_v(i)
      End Get
      Set(ByVal value As G3dPunto)
         m_v(i) = value
      End Set
   End Property

   Public ReadOnly Property NumVertici As Integer
      Get
         Return m_v.Count
      End Get
   End Property

   Public Sub Aggiungi(ByVal p As G3dPunto)
      m_v.Add(p)
   End Sub

   Public Sub Svuota()
      m_v.Clear()
   End Sub

   '  Copia con i vertici propri
   Public Function Clone() As G3dPolilinea
      Dim c As New G3dPolilinea()
      c.m_v.AddRange(m_v)
      Return c
   End Function

   Public Sub Trasla(ByVal v As G3dVettore)
      For i As Integer = 0 To m_v.Count - 1
         m_v(i) = m_v(i) + v
      Next
   End Sub

   Public Function Lunghezza() As Double
      Dim l As Double = 0.0
      ' Sums the distances between consecutive vertices with no closing side, so fewer than two
      ' vertices give 0. For example, (0,0,0), (3,4,0), (3,4,12) gives 5 + 12 = 17.
      For i As Integer = 1 To m_v.Count - 1
         l += G3d.DistanzaPuntoPunto(m_v(i - 1), m_v(i))
      Next
      Return l
   End Function
End Class
