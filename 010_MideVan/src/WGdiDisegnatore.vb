Imports System.Drawing

''' <summary>
''' Draws on a GDI+ surface: the graphics of a control, a bitmap or a printer page.
''' </summary>
Public Class WGdiDisegnatore
  Private ReadOnly m_gr As Graphics

  Public Sub New(ByVal gr As Graphics)
    m_gr = gr
  End Sub

  Public ReadOnly Property Grafica() As Graphics
    Get
      Return m_gr
    End Get
  End Property

  ''' <summary>Size of a text written in a font on this surface.</summary>
  Public Function MisuraTesto(ByVal testo As String, ByVal ft As Font) As SizeF
    Return m_gr.MeasureString(testo, ft, PointF.Empty, StringFormat.GenericTypographic)
  End Function
End Class
