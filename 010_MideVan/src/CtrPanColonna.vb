Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Panel that lays its controls one below the other, in the order they were added, each as wide
''' as the panel: when one of them changes height (a curtain panel that closes), those below move. The anchors the controls carry are not applied.
''' </summary>
Public Class CtrPanColonna
  Inherits Panel

  Public Sub New()
    AutoSizeMode = AutoSizeMode.GrowAndShrink
  End Sub

  Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
    Dim aa As Rectangle = DisplayRectangle
    Dim y As Integer = aa.Top + Padding.Top
    For Each c As Control In Controls
      If Not c.Visible Then Continue For
      Dim m As Padding = c.Margin
      c.SetBounds(aa.Left + Padding.Left + m.Left, y + m.Top, Math.Max(0, aa.Width - Padding.Horizontal - m.Horizontal), c.Height)
      y += m.Vertical + c.Height
    Next
  End Sub

  ''' <summary>The width it has, the height of the controls one below the other.</summary>
  Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
    Dim h As Integer = Padding.Vertical
    For Each c As Control In Controls
      If c.Visible Then h += c.Margin.Vertical + c.Height
    Next
    Return New Size(Width, h)
  End Function

  Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
    MyBase.OnControlAdded(e)
    AddHandler e.Control.SizeChanged, AddressOf Controllo_SizeChanged
  End Sub

  Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
    RemoveHandler e.Control.SizeChanged, AddressOf Controllo_SizeChanged
    MyBase.OnControlRemoved(e)
  End Sub

  Private Sub Controllo_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
    PerformLayout()
  End Sub
End Class
