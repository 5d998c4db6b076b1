'
'  Vettore dello spazio
'
<Serializable()> Public Structure G3dVettore
   Public u As Double
   Public v As Double
   Public w As Double

   Public Shared ReadOnly Zero As New G3dVettore(0.0, 0.0, 0.0)
   ''' <summary>
   ''' Unit vectors along the x, y and z axes.
   ''' </summary>
   Public Shared ReadOnly VersoreIx As New G3dVettore(1.0, 0.0, 0.0)
   Public Shared ReadOnly VersoreJy As New G3dVettore(0.0, 1.0, 0.0)
   Public Shared ReadOnly VersoreKz As New G3dVettore(0.0, 0.0, 1.0)

   Public Sub New(ByVal u As Double, ByVal v As Double, ByVal w As Double)
      Me.u = u
      Me.v = v
      Me.w = w
   End Sub

   '  Vettore che va da p0 a p1
   Public Sub New(ByVal p0 As G3dPunto, ByVal p1 As G3dPunto)
      ' Takes the same differences as the point subtraction p1 - p0.
      Me.New(p1.x - p0.x, p1.y - p0.y, p1.z - p0.z)
   End Sub

   '  Modulo; impostandolo si cambia la lunghezza del vettore e non la sua direzione
   Public Property Modulo As Double
      Get
         Return Math.Sqrt(Modulo2())
      End Get
      Set(ByVal value As Double)
         ' Each component is scaled by value / m: [3; 4; 0] has m = 5, so setting 10 doubles it to
         ' [6; 8; 0]. A zero vector has no direction and stays zero, and a negative value reverses
         ' the direction.
         Dim m As Double = Math.Sqrt(Modulo2())
         If m = 0.0 Then Return
         u *= value / m
         v *= value / m
         w *= value / m
      End Set
   End Property

   '  Quadrato del modulo
   Public Function Modulo2() As Double
      ' The square is enough to compare lengths without a square root.
      Return u * u + v * v + w * w
   End Function

   '  Rende unitario il vettore, con la stessa direzione, e lo restituisce (il vettore nullo resta nullo)
   Public Function Versore() As G3dVettore
      ' Versore changes this vector in place and also returns it. Since this is a structure,
      ' calling it on a copy, such as a ByVal parameter, changes only that copy.
      Dim m As Double = Modulo()
      If m = 0.0 Then Return Zero
      u /= m
      v /= m
      w /= m
      Return Me
   End Function

   '  Prodotto vettoriale Me x b
   Public Function ProdVett(ByVal b As G3dVettore) As G3dVettore
      ' Cross product: VersoreIx.ProdVett(VersoreJy) gives [0; 0; 1].
      Return New G3dVettore(v * b.w - w * b.v, w * b.u - u * b.w, u * b.v - v * b.u)
   End Function

   '  Ruota il vettore dell'angolo a (radianti, antiorario guardando dalla punta dell'asse)
   Public Sub Ruota(ByVal a As Double, ByVal asse As G3dVettore)
      ' Ruota overwrites this vector with the result of Ruotato.
      Dim r As G3dVettore = Ruotato(a, asse)
      u = r.u
      v = r.v
      w = r.w
   End Sub

   Public Function Ruotato(ByVal a As Double, ByVal asse As G3dVettore) As G3dVettore
      ' asse is a ByVal copy, so normalizing it here leaves the caller's axis unchanged.
      Dim k As G3dVettore = asse.Versore()
      ' Worked case: turning VersoreIx by pi/2 about VersoreKz gives c = 0 and s = 1. k x Me is
      ' [0; 1; 0] and k * Me is 0, so the result is [0; 1; 0].
      Dim c As Double = Math.Cos(a)
      Dim s As Double = Math.Sin(a)
      '  formula di Rodrigues
      Return Me * c + k.ProdVett(Me) * s + k * ((k * Me) * (1.0 - c))
   End Function

   Public Overrides Function ToString() As String
      Return String.Format("[{0}; {1}; {2}]", u, v, w)
   End Function

   Public Shared Operator +(ByVal a As G3dVettore, ByVal b As G3dVettore) As G3dVettore
      Return New G3dVettore(a.u + b.u, a.v + b.v, a.w + b.w)
   End Operator

   Public Shared Operator -(ByVal a As G3dVettore, ByVal b As G3dVettore) As G3dVettore
      Return New G3dVettore(a.u - b.u, a.v - b.v, a.w - b.w)
   End Operator

   Public Shared Operator -(ByVal a As G3dVettore) As G3dVettore
      Return New G3dVettore(-a.u, -a.v, -a.w)
   End Operator

   '  Prodotto scalare
   Public Shared Operator *(ByVal a As G3dVettore, ByVal b As G3dVettore) As Double
      ' Vector times vector gives the dot product as a Double, while vector times Double scales
      ' the vector.
      Return a.u * b.u + a.v * b.v + a.w * b.w
   End Operator

   Public Shared Operator *(ByVal a As G3dVettore, ByVal k As Double) As G3dVettore
      Return New G3dVettore(a.u * k, a.v * k, a.w * k)
   End Operator

   Public Shared Operator *(ByVal k As Double, ByVal a As G3dVettore) As G3dVettore
      Return New G3dVettore(a.u * k, a.v * k, a.w * k)
   End Operator

   Public Shared Operator /(ByVal a As G3dVettore, ByVal k As Double) As G3dVettore
      ' A zero k is not checked, so the Double division gives infinities or NaN.
      Return New G3dVettore(a.u / k, a.v / k, a.w / k)
   End Operator
End Structure
