'
'  Funzioni di supporto per il disegno GDI+
'
Public NotInheritable Class WGdi

   '  Rettangolo di dimensioni dim allineato dentro rt secondo al
   Public Shared Function AllineaRettangolo(ByVal rt As Rectangle, ByVal dimensioni As Size, ByVal al As ContentAlignment) As Rectangle
      ' Starting at the top-left corner means Near, and any value not matched below, keeps the
      ' rectangle on the left and top edges of rt.
      Dim x As Integer = rt.X
      Dim y As Integer = rt.Y
      Select Case AllOrStringaDaContenuto(al)
         Case StringAlignment.Center
            ' Integer division centres the rectangle: rt.X = 10, Width = 100 and a width of 30
            ' give 10 + 35 = 45; a rectangle wider than rt gets a negative offset and overhangs
            ' both sides.
            x = rt.X + (rt.Width - dimensioni.Width) \ 2
         Case StringAlignment.Far
            ' Far puts the right edges together.
            x = rt.Right - dimensioni.Width
      End Select
      Select Case AllVeStringaDaContenuto(al)
         Case StringAlignment.Center
            y = rt.Y + (rt.Height - dimensioni.Height) \ 2
         Case StringAlignment.Far
            y = rt.Bottom - dimensioni.Height
      End Select
      Return New Rectangle(x, y, dimensioni.Width, dimensioni.Height)
   End Function

   '  Allineamento orizzontale di una stringa GDI+ da quello del contenuto
   Public Shared Function AllOrStringaDaContenuto(ByVal al As ContentAlignment) As StringAlignment
      ' Only the Center and Right columns are matched; the Left column and any other value give
      ' Near.
      Select Case al
         Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
            Return StringAlignment.Center
         Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
            Return StringAlignment.Far
         Case Else
            Return StringAlignment.Near
      End Select
   End Function

   '  Allineamento verticale di una stringa GDI+ da quello del contenuto
   Public Shared Function AllVeStringaDaContenuto(ByVal al As ContentAlignment) As StringAlignment
      ' Only the Middle and Bottom rows are matched; the Top row and any other value give Near.
      Select Case al
         Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
            Return StringAlignment.Center
         Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
            Return StringAlignment.Far
         Case Else
            Return StringAlignment.Near
      End Select
   End Function
End Class
