Imports System.Drawing.Drawing2D

''' <summary>
''' Superficie su cui le funzioni di Cad tracciano, in pixel, le primitive (linee, aree, archi,
''' testi). Se e' attivo un registratore (esportazione DXF) ogni primitiva vi e' anche annotata in
''' coordinate reali.
''' </summary>
Friend NotInheritable Class CadTela
   Friend ReadOnly G As Graphics
   ''' <summary>
   ''' Real-to-sheet transform; P applies it first.
   ''' </summary>
   Private ReadOnly m_rf As G2dTrasf
   ''' <summary>
   ''' Sheet-to-device transform, applied after m_rf.
   ''' </summary>
   Private ReadOnly m_fd As G2dTrasf
   ''' <summary>
   ''' Built only when a recorder is present; otherwise it stays Nothing, so Reale is usable only
   ''' while Reg is set.
   ''' </summary>
   Private ReadOnly m_inv As G2dTrasf
   Friend ReadOnly Reg As CadRegistratore
   '  pixel per unita' reale
   Friend ReadOnly PxReale As Double

   Friend Sub New(ByVal dis As WGdiDisegnatore, ByVal tr_rf As G2dTrasf, ByVal tr_fd As G2dTrasf)
      G = dis.Grafica
      m_rf = tr_rf
      m_fd = tr_fd
      Reg = Cad.Registratore
      PxReale = Cad.ScalaTr(tr_rf) * Cad.ScalaTr(tr_fd)
      If Reg IsNot Nothing Then
         Dim i1 As New G2dTrasf, i2 As New G2dTrasf
         tr_rf.Inversa(i1)
         tr_fd.Inversa(i2)
         m_inv = New G2dTrasf
         '  composizione delle inverse: prima dal dispositivo al foglio, poi dal foglio al reale
         Dim o As G2dPunto = i1.Trasforma(i2.Trasforma(G2dPunto.Zero))
         ' The images of the origin and of the unit vectors (1,0) and (0,1) under the composed
         ' inverse fix that map, which is then rebuilt as coefficients plus offset.
         Dim ex As G2dVettore = i1.Trasforma(i2.Trasforma(New G2dVettore(1, 0)))
         Dim ey As G2dVettore = i1.Trasforma(i2.Trasforma(New G2dVettore(0, 1)))
         m_inv = New G2dTrasf(ex.u, ey.u, ex.v, ey.v, o.x, o.y)
      End If
   End Sub

   Friend Function P(ByVal pr As G2dPunto) As PointF
      ' Real to sheet to device, then narrowed to Single as GDI+ needs.
      Dim pd As G2dPunto = m_fd.Trasforma(m_rf.Trasforma(pr))
      Return New PointF(CSng(pd.x), CSng(pd.y))
   End Function
   Friend Function Reale(ByVal pf As PointF) As G2dPunto
      Return m_inv.Trasforma(New G2dPunto(pf.X, pf.Y))
   End Function
   Private Function Reali(ByVal pts() As PointF) As G2dPunto()
      Return pts.Select(Function(q) Reale(q)).ToArray()
   End Function

   Friend Sub Linee(ByVal pts() As PointF, ByVal chiusa As Boolean, ByVal pn As Pen, ByVal col As Color)
      ' With fewer than two points nothing is drawn or recorded.
      If pts.Length < 2 Then Return
      If chiusa Then
         G.DrawPolygon(pn, pts)
      Else
         G.DrawLines(pn, pts)
      End If
      ' The recorder gets the col argument, not the pen's colour, and points mapped back to real
      ' units.
      If Reg IsNot Nothing Then Reg.Linee(Reali(pts), chiusa, col)
   End Sub

   Friend Sub Riempi(ByVal pts() As PointF, ByVal br As Brush, ByVal col As Color)
      ' Fewer than three points, or no brush, means no fill and no record.
      If pts.Length < 3 OrElse br Is Nothing Then Return
      G.FillPolygon(br, pts)
      If Reg IsNot Nothing Then Reg.Area(Reali(pts), col)
   End Sub

   '  Cerchio di centro c e raggio r (pixel)
   Friend Sub Cerchio(ByVal c As PointF, ByVal r As Single, ByVal pn As Pen, ByVal br As Brush, ByVal col As Color, ByVal colRiemp As Color)
      Dim rt As New RectangleF(c.X - r, c.Y - r, 2 * r, 2 * r)
      If br IsNot Nothing Then G.FillEllipse(br, rt)
      If pn IsNot Nothing Then G.DrawEllipse(pn, rt)
      If Reg IsNot Nothing Then
         ' The radius is divided by PxReale to get real units; a fill is recorded as a 36-point
         ' polygon, because Area is the recorder's only filled kind, while the outline is recorded
         ' as an exact circle.
         Dim rr As Double = r / PxReale
         If br IsNot Nothing Then Reg.Area(Poligono(Reale(c), rr, 0, 2 * Math.PI, 36), colRiemp)
         If pn IsNot Nothing Then Reg.Cerchio(Reale(c), rr, col)
      End If
   End Sub

   '  Arco di centro c e raggio r (pixel) da a0 ad a1 (radianti, antiorari sul disegno)
   Friend Sub Arco(ByVal c As PointF, ByVal r As Single, ByVal a0 As Double, ByVal a1 As Double, ByVal pn As Pen, ByVal col As Color)
      If r <= 0 Then Return
      Dim sweep As Double = a1 - a0
      ' Brings sweep into (0, 2π]; for example a0 = 3π/2 and a1 = π/2 give -π, which becomes π,
      ' and equal angles give a full circle.
      While sweep <= 0 : sweep += 2 * Math.PI : End While
      ' GDI+ measures degrees clockwise with y pointing down, so starting at -(a0+sweep) and
      ' sweeping clockwise covers the counterclockwise arc from a0; with a0 = 0 and sweep = π/2,
      ' it runs from -90° to 0°.
      G.DrawArc(pn, c.X - r, c.Y - r, 2 * r, 2 * r, CSng(-(a0 + sweep) * 180 / Math.PI), CSng(sweep * 180 / Math.PI))
      ' The recorded end is a0+sweep, so it is always greater than the start and may exceed 2π.
      If Reg IsNot Nothing Then Reg.Arco(Reale(c), r / PxReale, a0, a0 + sweep, col)
   End Sub

   ''' <summary>
   ''' Returns n points from a0 towards a1, never including a1 itself; n = 4 over 0 to 2π gives 0,
   ''' π/2, π and 3π/2, and n = 0 gives an empty array.
   ''' </summary>
   Friend Shared Function Poligono(ByVal c As G2dPunto, ByVal r As Double, ByVal a0 As Double, ByVal a1 As Double, ByVal n As Integer) As G2dPunto()
      Dim v(n - 1) As G2dPunto
      For i = 0 To n - 1
         Dim a As Double = a0 + (a1 - a0) * i / n
         v(i) = New G2dPunto(c.x + r * Math.Cos(a), c.y + r * Math.Sin(a))
      Next
      Return v
   End Function

   '
   '  Testo: il rettangolo del testo e' posto rispetto al punto pa (pixel) secondo l'allineamento, e
   '  ruotato di ang gradi (antiorari sul disegno) attorno a pa. Sfondo e bordo sono facoltativi.
   '
   Friend Sub Testo(ByVal s As String, ByVal fnt As Font, ByVal br As Brush, ByVal pa As PointF, ByVal al As G2d.Allineamento, ByVal ang As Double,
                    ByVal col As Color, ByVal brSfondo As Brush, ByVal pnBordo As Pen, ByVal dimensioni As SizeF)
      ' An empty dimensioni means the text is measured with the current font.
      Dim sz As SizeF = If(dimensioni.IsEmpty, G.MeasureString(s, fnt), dimensioni)
      Dim x0 As Single = 0, y0 As Single = 0
      ' A centred text 80 pixels wide gets x0 = -40, so pa sits mid-width; Sinistra leaves it at
      ' 0.
      Select Case al.Oriz
         Case G2d.AllinOriz.Centro : x0 = -sz.Width / 2
         Case G2d.AllinOriz.Destra : x0 = -sz.Width
      End Select
      ' Sotto puts pa on the bottom edge; values not listed leave y0 at 0, which is the top edge.
      Select Case al.Vert
         Case G2d.AllinVert.Centro : y0 = -sz.Height / 2
         Case G2d.AllinVert.Sotto : y0 = -sz.Height
      End Select
      Dim rt As New RectangleF(x0, y0, sz.Width, sz.Height)
      ' Save and Restore keep the translation and rotation from affecting later drawing on G.
      Dim st As GraphicsState = G.Save()
      G.TranslateTransform(pa.X, pa.Y)
      ' Negated because GDI+ rotates clockwise on screen, while ang runs counterclockwise.
      G.RotateTransform(CSng(-ang))
      If brSfondo IsNot Nothing Then G.FillRectangle(brSfondo, rt)
      If pnBordo IsNot Nothing Then G.DrawRectangle(pnBordo, rt.X, rt.Y, rt.Width, rt.Height)
      Using sf As New StringFormat()
         ' Sets only horizontal alignment inside rt, so lines start at the top of the rectangle.
         sf.Alignment = If(al.Oriz = G2d.AllinOriz.Sinistra, StringAlignment.Near, If(al.Oriz = G2d.AllinOriz.Centro, StringAlignment.Center, StringAlignment.Far))
         G.DrawString(s, fnt, br, rt, sf)
      End Using
      G.Restore(st)
      If Reg IsNot Nothing Then
         '  angoli del rettangolo ruotato, in pixel
         Dim ca As Double = Math.Cos(-ang * Math.PI / 180), sa As Double = Math.Sin(-ang * Math.PI / 180)
         Dim rot = Function(x As Single, y As Single) New PointF(CSng(pa.X + x * ca - y * sa), CSng(pa.Y + x * sa + y * ca))
         Dim rett() As PointF = {rot(rt.Left, rt.Top), rot(rt.Right, rt.Top), rot(rt.Right, rt.Bottom), rot(rt.Left, rt.Bottom)}
         ' The background is recorded as a white area whatever the brush's colour is.
         If brSfondo IsNot Nothing Then Reg.Area(Reali(rett), Color.White)
         If pnBordo IsNot Nothing Then Reg.Linee(Reali(rett), True, pnBordo.Color)
         ' Each line takes an equal band of the rectangle, and its base point is the bottom-left
         ' of that band; with a height of 30 and three lines, hr is 10 and the bases sit 10, 20
         ' and 30 below the top.
         Dim righe() As String = s.Replace(vbCr, "").Split(ControlChars.Lf)
         Dim hr As Single = rt.Height / Math.Max(righe.Length, 1)
         For i = 0 To righe.Length - 1
            Dim pb As PointF = rot(rt.Left, rt.Top + hr * (i + 1))
            ' Height is the font size divided by PxReale; empty lines are dropped by Reg.Testo.
            Reg.Testo(Reale(pb), fnt.Size / PxReale, ang, righe(i), col)
         Next
      End If
   End Sub
End Class
