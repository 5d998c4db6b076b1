'
'  Vettore del piano
'
<Serializable()> Public Structure G2dVettore
   Public u As Double
   Public v As Double

   Public Shared ReadOnly Zero As New G2dVettore(0.0, 0.0)
   Public Shared ReadOnly VersoreIx As New G2dVettore(1.0, 0.0)
   Public Shared ReadOnly VersoreJy As New G2dVettore(0.0, 1.0)

   Public Sub New(ByVal u As Double, ByVal v As Double)
      Me.u = u
      Me.v = v
   End Sub

   '  Vettore che va da p0 a p1
   Public Sub New(ByVal p0 As G2dPunto, ByVal p1 As G2dPunto)
      u = p1.x - p0.x
      v = p1.y - p0.y
   End Sub

   '  Vettore con la direzione di (u, v) e modulo m
   Public Sub New(ByVal u As Double, ByVal v As Double, ByVal m As Double)
      Me.New(u, v)
      Modulo = m
   End Sub

   '  Vettore con la direzione di d e modulo m
   Public Sub New(ByVal d As G2dVettore, ByVal m As Double)
      Me.New(d.u, d.v, m)
   End Sub

   '  Modulo; impostandolo si cambia la lunghezza del vettore e non la sua direzione
   Public Property Modulo As Double
      Get
         Return Math.Sqrt(u * u + v * v)
      End Get
      Set(ByVal value As Double)
         Dim m As Double = Math.Sqrt(u * u + v * v)
         If m = 0.0 Then Return
         u *= value / m
         v *= value / m
      End Set
   End Property

   '  Rende unitario il vettore, con la stessa direzione, e lo restituisce (il vettore nullo resta nullo)
   Public Function Versore() As G2dVettore
      Dim m As Double = Modulo()
      If m = 0.0 Then Return Zero
      u /= m
      v /= m
      Return Me
   End Function

   '  Ruota il vettore dell'angolo a (radianti, positivo in senso antiorario)
   Public Sub Ruota(ByVal a As Double)
      Dim c As Double = Math.Cos(a)
      Dim s As Double = Math.Sin(a)
      Dim nu As Double = u * c - v * s
      v = u * s + v * c
      u = nu
   End Sub

   Public Function Ruotato(ByVal a As Double) As G2dVettore
      Dim r As G2dVettore = Me
      r.Ruota(a)
      Return r
   End Function

   '  Rotazione di 90 gradi in senso antiorario
   Public Sub Ruota90a()
      Dim nu As Double = -v
      v = u
      u = nu
   End Sub

   Public Function Ruotato90a() As G2dVettore
      Return New G2dVettore(-v, u)
   End Function

   '  Rotazione di 270 gradi in senso antiorario
   Public Sub Ruota270a()
      Dim nu As Double = v
      v = -u
      u = nu
   End Sub

   Public Overrides Function ToString() As String
      Return String.Format("[{0}; {1}]", u, v)
   End Function

   Public Shared Operator +(ByVal v1 As G2dVettore, ByVal v2 As G2dVettore) As G2dVettore
      Return New G2dVettore(v1.u + v2.u, v1.v + v2.v)
   End Operator

   Public Shared Operator -(ByVal v1 As G2dVettore, ByVal v2 As G2dVettore) As G2dVettore
      Return New G2dVettore(v1.u - v2.u, v1.v - v2.v)
   End Operator

   Public Shared Operator -(ByVal v1 As G2dVettore) As G2dVettore
      Return New G2dVettore(-v1.u, -v1.v)
   End Operator

   '  Prodotto scalare
   Public Shared Operator *(ByVal v1 As G2dVettore, ByVal v2 As G2dVettore) As Double
      Return v1.u * v2.u + v1.v * v2.v
   End Operator

   Public Shared Operator *(ByVal v1 As G2dVettore, ByVal k As Double) As G2dVettore
      Return New G2dVettore(v1.u * k, v1.v * k)
   End Operator

   Public Shared Operator *(ByVal k As Double, ByVal v1 As G2dVettore) As G2dVettore
      Return New G2dVettore(v1.u * k, v1.v * k)
   End Operator

   Public Shared Operator /(ByVal v1 As G2dVettore, ByVal k As Double) As G2dVettore
      Return New G2dVettore(v1.u / k, v1.v / k)
   End Operator
End Structure
