'
'  Trasformazione affine del piano:
'     x' = a11 x + a12 y + tx
'     y' = a21 x + a22 y + ty
'  Appena creata e' l'identita'.
'
<Serializable()> Public Class G2dTrasf
   Private m_a11 As Double = 1.0
   Private m_a12 As Double = 0.0
   Private m_a21 As Double = 0.0
   Private m_a22 As Double = 1.0
   Private m_tx As Double = 0.0
   Private m_ty As Double = 0.0

   Public Sub New()
   End Sub

   Public Sub New(ByVal a11 As Double, ByVal a12 As Double, ByVal a21 As Double, ByVal a22 As Double, ByVal tx As Double, ByVal ty As Double)
      m_a11 = a11 : m_a12 = a12 : m_a21 = a21 : m_a22 = a22 : m_tx = tx : m_ty = ty
   End Sub

   '  Imposta la scalatura sx, sy con centro (cx, cy)
   Public Sub ImpScala(ByVal sx As Double, ByVal sy As Double, ByVal cx As Double, ByVal cy As Double)
      m_a11 = sx : m_a12 = 0.0
      m_a21 = 0.0 : m_a22 = sy
      m_tx = cx - sx * cx
      m_ty = cy - sy * cy
   End Sub

   Public Function Trasforma(ByVal p As G2dPunto) As G2dPunto
      Return New G2dPunto(m_a11 * p.x + m_a12 * p.y + m_tx, m_a21 * p.x + m_a22 * p.y + m_ty)
   End Function

   '  I vettori non risentono della traslazione
   Public Function Trasforma(ByVal v As G2dVettore) As G2dVettore
      Return New G2dVettore(m_a11 * v.u + m_a12 * v.v, m_a21 * v.u + m_a22 * v.v)
   End Function

   '  Scrive in tri la trasformazione inversa; restituisce False (tri invariata) se non esiste
   Public Function Inversa(ByVal tri As G2dTrasf) As Boolean
      Dim det As Double = m_a11 * m_a22 - m_a12 * m_a21
      If det = 0.0 Then Return False
      Dim b11 As Double = m_a22 / det
      Dim b12 As Double = -m_a12 / det
      Dim b21 As Double = -m_a21 / det
      Dim b22 As Double = m_a11 / det
      tri.m_a11 = b11 : tri.m_a12 = b12 : tri.m_a21 = b21 : tri.m_a22 = b22
      tri.m_tx = -(b11 * m_tx + b12 * m_ty)
      tri.m_ty = -(b21 * m_tx + b22 * m_ty)
      Return True
   End Function
End Class
