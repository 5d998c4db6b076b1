Imports System.Drawing

''' <summary>
''' Colour helpers.
''' </summary>
Public NotInheritable Class Col

  Private Sub New()
  End Sub

  ''' <summary>The colour with its alpha multiplied by f (0 transparent, 1 unchanged).</summary>
  Public Shared Function MoltiplicaAlpha(ByVal c As Color, ByVal f As Double) As Color
    Dim a As Integer = CInt(Math.Round(c.A * f))
    Return Color.FromArgb(Math.Max(0, Math.Min(255, a)), c)
  End Function

  ''' <summary>The colour at t along the line from c0 (t = 0) to c1 (t = 1), alpha included.</summary>
  Public Shared Function ColoreMedio(ByVal c0 As Color, ByVal c1 As Color, ByVal t As Single) As Color
    t = Math.Max(0.0F, Math.Min(1.0F, t))
    Return Color.FromArgb(Interpola(c0.A, c1.A, t), Interpola(c0.R, c1.R, t), Interpola(c0.G, c1.G, t), Interpola(c0.B, c1.B, t))
  End Function

  Private Shared Function Interpola(ByVal v0 As Integer, ByVal v1 As Integer, ByVal t As Single) As Integer
    Return CInt(Math.Round(v0 + (v1 - v0) * t))
  End Function

  ''' <summary>
  ''' Colour i of a rainbow of 15, from red (0) to magenta (14); i is taken modulo 15.
  ''' inverso runs the rainbow the other way, scuro gives the colour at half brightness.
  ''' </summary>
  Public Shared Function Arcobaleno15(ByVal i As Integer, Optional ByVal inverso As Boolean = False, Optional ByVal scuro As Boolean = False) As Color
    Dim k As Integer = ((i Mod 15) + 15) Mod 15
    If inverso Then k = 14 - k
    Dim h As Double = 300.0 * k / 14.0 / 60.0
    Dim v As Double = If(scuro, 0.5, 1.0)
    Dim s As Integer = CInt(Math.Floor(h))
    Dim f As Double = h - s
    Dim p As Integer = 0
    Dim q As Integer = CInt(Math.Round(255 * v * (1.0 - f)))
    Dim r As Integer = CInt(Math.Round(255 * v * f))
    Dim m As Integer = CInt(Math.Round(255 * v))
    Select Case s
      Case 0
        Return Color.FromArgb(m, r, p)
      Case 1
        Return Color.FromArgb(q, m, p)
      Case 2
        Return Color.FromArgb(p, m, r)
      Case 3
        Return Color.FromArgb(p, q, m)
      Case 4
        Return Color.FromArgb(r, p, m)
      Case Else
        Return Color.FromArgb(m, p, q)
    End Select
  End Function
End Class
