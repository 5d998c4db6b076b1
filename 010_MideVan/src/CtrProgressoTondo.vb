Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

''' <summary>
''' Round sign that work is going on: a ring of dots, one of them lit, that moves one place at
''' each step (ProPasso).
''' </summary>
Public Class CtrProgressoTondo
  Inherits Control

  Private Const NumPunti As Integer = 12
  Private m_pas As Integer

  Public Sub New()
    SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    Size = New Size(32, 32)
  End Sub

  ''' <summary>Step reached; the lit dot is the step modulo the dots of the ring.</summary>
  Public Property ProPasso() As Integer
    Get
      Return m_pas
    End Get
    Set(ByVal value As Integer)
      m_pas = value
      Invalidate()
    End Set
  End Property

  Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    MyBase.OnPaint(e)
    Dim d As Single = Math.Min(ClientSize.Width, ClientSize.Height)
    If d <= 0 Then Return
    Dim rp As Single = d / 10.0F
    Dim rc As Single = d / 2.0F - rp
    Dim cx As Single = ClientSize.Width / 2.0F
    Dim cy As Single = ClientSize.Height / 2.0F
    Dim acc As Integer = ((m_pas Mod NumPunti) + NumPunti) Mod NumPunti
    e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
    For i As Integer = 0 To NumPunti - 1
      ' The dots behind the lit one fade, as a trail.
      Dim k As Integer = ((acc - i) Mod NumPunti + NumPunti) Mod NumPunti
      Dim a As Integer = Math.Max(40, 255 - k * 50)
      Dim ang As Double = 2.0 * Math.PI * i / NumPunti - Math.PI / 2.0
      Using b As New SolidBrush(Color.FromArgb(a, ForeColor))
        e.Graphics.FillEllipse(b, CSng(cx + rc * Math.Cos(ang) - rp), CSng(cy + rc * Math.Sin(ang) - rp), 2 * rp, 2 * rp)
      End Using
    Next
  End Sub
End Class
