Partial Module WinCtr
    ''' <summary>
    ''' Disegna img al centro di rf, ridotta se serve a stare nel rettangolo con le proporzioni
    ''' dell'immagine.
    ''' </summary>
    Private Sub ImmagineCentrataMm(ByVal g As Graphics, ByVal img As Image, ByVal rf As RectangleF)
        If img Is Nothing OrElse img.Width <= 0 OrElse img.Height <= 0 OrElse rf.Width <= 0 OrElse rf.Height <= 0 Then Exit Sub
        Dim sc As Single = Math.Min(1.0F, Math.Min(rf.Width / img.Width, rf.Height / img.Height))
        Dim w As Single = img.Width * sc, h As Single = img.Height * sc
        g.DrawImage(img, rf.X + (rf.Width - w) / 2, rf.Y + (rf.Height - h) / 2, w, h)
    End Sub

    ''' <summary>
    ''' Contorno del testo s con il carattere f, allineato in rf secondo sf.
    ''' </summary>
    Private Function PathDaString(ByVal s As String, ByVal g As Graphics, ByVal rf As RectangleF,
                                  ByVal f As Font, ByVal sf As StringFormat) As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath
        path.AddString(s, f.FontFamily, CInt(f.Style), f.Size, rf, sf)
        Return path
    End Function
End Module
