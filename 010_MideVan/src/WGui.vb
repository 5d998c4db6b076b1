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
    ScalaFont(ctl, dpirif / dpi, Nothing)
  End Sub

  ''' <summary>A control's font is scaled unless it is the one of its container, scaled already.</summary>
  Private Shared Sub ScalaFont(ByVal ctl As Control, ByVal f As Single, ByVal ftpad As Font)
    Dim ft As Font = ctl.Font
    If ftpad Is Nothing OrElse Not ft.Equals(ftpad) Then
      ctl.Font = New Font(ft.FontFamily, ft.Size * f, ft.Style, ft.Unit, ft.GdiCharSet, ft.GdiVerticalFont)
    End If
    For Each c As Control In ctl.Controls
      ScalaFont(c, f, ft)
    Next
  End Sub

  ''' <summary>Horizontal text flags of a content alignment.</summary>
  Public Shared Function AllOrTestoDaContenuto(ByVal al As ContentAlignment) As TextFormatFlags
    Select Case al
      Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
        Return TextFormatFlags.HorizontalCenter
      Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
        Return TextFormatFlags.Right
      Case Else
        Return TextFormatFlags.Left
    End Select
  End Function

  ''' <summary>Vertical text flags of a content alignment.</summary>
  Public Shared Function AllVeTestoDaContenuto(ByVal al As ContentAlignment) As TextFormatFlags
    Select Case al
      Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
        Return TextFormatFlags.VerticalCenter
      Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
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
