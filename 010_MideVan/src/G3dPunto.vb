'
'  Punto dello spazio
'
<Serializable()> Public Structure G3dPunto
   Public x As Double
   Public y As Double
   Public z As Double

   ''' <summary>
   ''' The origin, as a shared read-only value.
   ''' </summary>
   Public Shared ReadOnly Zero As New G3dPunto(0.0, 0.0, 0.0)

   Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
      Me.x = x
      Me.y = y
      Me.z = z
   End Sub

   ''' <summary>
   ''' Traslato returns a new point and leaves this one as it is, while Somma and Moltiplica change
   ''' this point's own coordinates.
   ''' </summary>
   Public Function Traslato(ByVal dx As Double, ByVal dy As Double, ByVal dz As Double) As G3dPunto
      Return New G3dPunto(x + dx, y + dy, z + dz)
   End Function

   Public Function Traslato(ByVal v As G3dVettore) As G3dPunto
      Return New G3dPunto(x + v.u, y + v.v, z + v.w)
   End Function

   Public Sub Somma(ByVal dx As Double, ByVal dy As Double, ByVal dz As Double)
      x += dx
      y += dy
      z += dz
   End Sub

   '  Moltiplica le coordinate per k (per esempio per cambiare l'unita' di misura)
   Public Sub Moltiplica(ByVal k As Double)
      x *= k
      y *= k
      z *= k
   End Sub

   Public Overrides Function ToString() As String
      Return String.Format("({0}; {1}; {2})", x, y, z)
   End Function

   Public Overrides Function Equals(ByVal obj As Object) As Boolean
      If Not TypeOf obj Is G3dPunto Then Return False
      ' Equality compares the three coordinates exactly, with no tolerance, through the = operator
      ' below.
      Return Me = CType(obj, G3dPunto)
   End Function

   Public Overrides Function GetHashCode() As Integer
      ' Shifting y by 1 and z by 2 makes points with swapped coordinates, such as (1; 2; 3) and
      ' (2; 1; 3), tend to get different hashes.
      Return x.GetHashCode() Xor (y.GetHashCode() << 1) Xor (z.GetHashCode() << 2)
   End Function

   Public Shared Operator =(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As Boolean
      Return p1.x = p2.x AndAlso p1.y = p2.y AndAlso p1.z = p2.z
   End Operator

   Public Shared Operator <>(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As Boolean
      Return Not p1 = p2
   End Operator

   '  Vettore che va da p2 a p1
   Public Shared Operator -(ByVal p1 As G3dPunto, ByVal p2 As G3dPunto) As G3dVettore
      ' Subtracting two points gives the vector from p2 to p1: (3; 4; 0) - (1; 1; 0) = [2; 3; 0].
      Return New G3dVettore(p1.x - p2.x, p1.y - p2.y, p1.z - p2.z)
   End Operator

   Public Shared Operator +(ByVal p As G3dPunto, ByVal v As G3dVettore) As G3dPunto
      ' Point plus vector gives the same result as Traslato(v).
      Return New G3dPunto(p.x + v.u, p.y + v.v, p.z + v.w)
   End Operator

   Public Shared Operator -(ByVal p As G3dPunto, ByVal v As G3dVettore) As G3dPunto
      Return New G3dPunto(p.x - v.u, p.y - v.v, p.z - v.w)
   End Operator
End Structure
