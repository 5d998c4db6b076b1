'
'  Punto del piano
'
<Serializable()> Public Structure G2dPunto
   ''' <summary>
   ''' The coordinates are public mutable fields of a value type, so assigning a point copies both
   ''' of them.
   ''' </summary>
   Public x As Double
   Public y As Double

   Public Shared ReadOnly Zero As New G2dPunto(0.0, 0.0)

   Public Sub New(ByVal x As Double, ByVal y As Double)
      Me.x = x
      Me.y = y
   End Sub

   '  Punto spostato di dx, dy
   Public Function Traslato(ByVal dx As Double, ByVal dy As Double) As G2dPunto
      Return New G2dPunto(x + dx, y + dy)
   End Function

   '  Punto spostato del vettore v
   Public Function Traslato(ByVal v As G2dVettore) As G2dPunto
      Return New G2dPunto(x + v.u, y + v.v)
   End Function

   '  Punto con le coordinate arrotondate a ndec decimali
   Public Function Arrotondato(ByVal ndec As Integer) As G2dPunto
      ' Math.Round uses round-half-to-even by default, so with ndec = 1 a coordinate of 0.25
      ' becomes 0.2.
      Return New G2dPunto(Math.Round(x, ndec), Math.Round(y, ndec))
   End Function

   ''' <summary>
   ''' Somma and Sottrai change this instance, so calling them on a point read from a list or a
   ''' property changes only that copy.
   ''' </summary>
   Public Sub Somma(ByVal dx As Double, ByVal dy As Double)
      x += dx
      y += dy
   End Sub

   Public Sub Sottrai(ByVal dx As Double, ByVal dy As Double)
      x -= dx
      y -= dy
   End Sub

   Public Overrides Function ToString() As String
      ' String.Format uses the current culture, so where the decimal separator is a comma the text
      ' looks like (1,5; 2).
      Return String.Format("({0}; {1})", x, y)
   End Function

   Public Overrides Function Equals(ByVal obj As Object) As Boolean
      If Not TypeOf obj Is G2dPunto Then Return False
      ' The comparison is exact and has no tolerance.
      Return Me = CType(obj, G2dPunto)
   End Function

   Public Overrides Function GetHashCode() As Integer
      ' Shifting y's hash means swapped coordinates such as (1; 2) and (2; 1) usually give
      ' different hashes.
      Return x.GetHashCode() Xor (y.GetHashCode() << 1)
   End Function

   Public Shared Operator =(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As Boolean
      Return p1.x = p2.x AndAlso p1.y = p2.y
   End Operator

   Public Shared Operator <>(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As Boolean
      Return Not p1 = p2
   End Operator

   '  Vettore che va da p2 a p1
   Public Shared Operator -(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto) As G2dVettore
      Return New G2dVettore(p1.x - p2.x, p1.y - p2.y)
   End Operator

   Public Shared Operator +(ByVal p As G2dPunto, ByVal v As G2dVettore) As G2dPunto
      Return New G2dPunto(p.x + v.u, p.y + v.v)
   End Operator

   Public Shared Operator -(ByVal p As G2dPunto, ByVal v As G2dVettore) As G2dPunto
      Return New G2dPunto(p.x - v.u, p.y - v.v)
   End Operator
End Structure
