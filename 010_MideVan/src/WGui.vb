Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Helpers of the user interface.
''' </summary>
Public NotInheritable Class WGui

  Private Sub New()
  End Sub

  ''' <summary>
  ''' Scales the fonts of a control and of the controls in it so that text takes the size it has
  ''' at dpirif dots per inch, whatever the resolution of the screen.
  ''' </summary>
  Public Shared Sub ScalaFontDpi(ByVal ctl As Control, ByVal dpirif As Single)
    Dim dpi As Single
    Using gr As Graphics = ctl.CreateGraphics()
      dpi = gr.DpiY
    End Using
    If dpi <= 0 OrElse dpi = dpirif Then Return
    ' The fonts are read before any is changed: a control whose font is the one of its
    ' container follows the container and is not scaled twice.
    Dim fnt As New List(Of KeyValuePair(Of Control, Font))
    RaccogliFont(ctl, Nothing, fnt)
    Dim f As Single = dpirif / dpi
    For Each cf As KeyValuePair(Of Control, Font) In fnt
      Dim ft As Font = cf.Value
      cf.Key.Font = New Font(ft.FontFamily, ft.Size * f, ft.Style, ft.Unit, ft.GdiCharSet, ft.GdiVerticalFont)
    Next
  End Sub

  Private Shared Sub RaccogliFont(ByVal ctl As Control, ByVal ftpad As Font, ByVal fnt As List(Of KeyValuePair(Of Control, Font)))
    Dim ft As Font = ctl.Font
    If ftpad Is Nothing OrElse Not ft.Equals(ftpad) Then fnt.Add(New KeyValuePair(Of Control, Font)(ctl, ft))
    For Each c As Control In ctl.Controls
      RaccogliFont(c, ft, fnt)
    Next
  End Sub

  ''' <summary>Horizontal text flags of a content alignment.</summary>
  Public Shared Function AllOrTestoDaContenuto(ByVal al As ContentAlignment) As TextFormatFlags
    Select Case WGdi.AllOrStringaDaContenuto(al)
      Case StringAlignment.Center
        Return TextFormatFlags.HorizontalCenter
      Case StringAlignment.Far
        Return TextFormatFlags.Right
      Case Else
        Return TextFormatFlags.Left
    End Select
  End Function

  ''' <summary>Vertical text flags of a content alignment.</summary>
  Public Shared Function AllVeTestoDaContenuto(ByVal al As ContentAlignment) As TextFormatFlags
    Select Case WGdi.AllVeStringaDaContenuto(al)
      Case StringAlignment.Center
        Return TextFormatFlags.VerticalCenter
      Case StringAlignment.Far
        Return TextFormatFlags.Bottom
      Case Else
        Return TextFormatFlags.Top
    End Select
  End Function

  ''' <summary>Draws a button with a text in the middle.</summary>
  Public Shared Sub DisegnaTasto(ByVal gr As Graphics, ByVal ft As Font, ByVal testo As String, ByVal r As Rectangle)
    ControlPaint.DrawButton(gr, r, ButtonState.Normal)
    TextRenderer.DrawText(gr, testo, ft, r, SystemColors.ControlText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
  End Sub

  ''' <summary>Draws the button that opens downward.</summary>
  Public Shared Sub DisegnaTastoApriGiu(ByVal gr As Graphics, ByVal r As Rectangle)
    ControlPaint.DrawScrollButton(gr, r, ScrollButton.Down, ButtonState.Normal)
  End Sub

  ''' <summary>Draws the button that closes upward.</summary>
  Public Shared Sub DisegnaTastoChiudiSu(ByVal gr As Graphics, ByVal r As Rectangle)
    ControlPaint.DrawScrollButton(gr, r, ScrollButton.Up, ButtonState.Normal)
  End Sub
End Class
