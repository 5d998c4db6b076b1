''' <summary>
''' Viewer of a picture (a table or figure of the code) with a title; the picture sits at the
''' given margin from the window's corner.
''' </summary>
Public Class VM1_vis_immagini_cond

    ''' <summary>Shows img titled titolo, margin x, y pixels, and waits until the window is closed.</summary>
    Public Sub VM2_carica_da_image(ByVal img As System.Drawing.Image, ByVal titolo As String, ByVal x As Integer, ByVal y As Integer)
        Me.Text = titolo
        immagine_c.Image = img
        immagine_c.Location = New System.Drawing.Point(x, y)
        If img IsNot Nothing Then Me.ClientSize = New System.Drawing.Size(img.Width + 2 * x, img.Height + 2 * y)
        Me.ShowDialog()
    End Sub

End Class
