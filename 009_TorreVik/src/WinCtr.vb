Imports MideVan
Imports MideVan.G2dPunto
Imports MideVan.WGdi
Imports MideVan.VarieG
Imports MideVan.Col

''' <summary>
''' Owner-draw handlers for the section and load-case lists, plus loaders for embedded images and
''' template projects.
''' </summary>
Module WinCtr

    ''' <summary>
    ''' Draws one cross-section item: a thumbnail, its 1-based number as large outlined text, and a
    ''' caption with the main dimensions at the bottom. e.Index is used directly as the section
    ''' index, so it must be valid for se2_tipo and the other section arrays.
    ''' </summary>
    Friend Sub sez_drawitem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        Dim i As Integer, sDescr As String
        Dim b As Brush
        Dim f As Font
        Dim sBrush As SolidBrush
        Dim sPen As Pen
        Dim g As Graphics
        Dim path As System.Drawing.Drawing2D.GraphicsPath
        Dim myimagine As Image
        Dim re As Rectangle
        Dim rf As RectangleF
        Dim sf As New StringFormat(StringFormatFlags.NoWrap)


        If e.Index < 0 Then Exit Sub
        'Leggo dati
        i = e.Index
        g = e.Graphics
        re = e.Bounds




        '----------------------------------------
        ' Disegno sfondo e bordo
        '----------------------------------------
        myimagine = Nothing

        ' Format string centered with ellipsis for long strings
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisPath
        b = New SolidBrush(Color.LightGray)
        b.Dispose()

        ' Hihlight back if pressed
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' The background is filled first; the thumbnail, number and caption are painted over
            ' it.
            g.FillRectangle(SystemBrushes.Highlight, re)
        Else
            g.FillRectangle(SystemBrushes.Window, re)
        End If

        'Setto le coordinate
        'Spazio per limmagine
        re.Y = re.Y + 2
        ' Leaves a 2 px gap at the top and bottom between adjacent items.
        re.Height = re.Height - 4
        ' The bottom 15 px are kept free for the caption.
        rf = New RectangleF(re.X, re.Y, re.Width, re.Height - 15)

        ' Highlight Back if Selected
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' The thumbnail background matches the item background so it blends in. Its side is
            ' the smaller of the width and height-15, so it fits in the area above the caption.
            myimagine = Disegni.img_prop_sezione(i, False, False, False, Math.Min(re.Width, re.Height - 15), SystemColors.Highlight)
        Else
            myimagine = Disegni.img_prop_sezione(i, False, False, False, Math.Min(re.Width, re.Height - 15), SystemColors.Window)
        End If

        'Disegno l'immagine
        ImmagineCentrataMm(g, myimagine, rf)
        ' A new image is built on every paint, so it is released right after drawing.
        myimagine.Dispose()

        ' Get the path
        rf = New RectangleF(re.X, re.Y + 15, re.Width, re.Height - 30)
        ' The number area is inset 15 px at the top and bottom. The 40 px size ignores the list
        ' font size; only the font family is reused.
        f = New Font(e.Font.FontFamily.Name, 40, FontStyle.Regular Or FontStyle.Bold, GraphicsUnit.Pixel)

        sDescr = String.Format("{0}", i + 1)

        ' Converted to a path so the number can be both outlined and filled.
        path = PathDaString(sDescr, g, rf, f, sf)

        'Prendo il colore dalla spessori
        sBrush = New SolidBrush(MoltiplicaAlpha(g_dp.ParGlo(0).ParColor(1), 0.75))
        ' The outline is drawn before the fill, so the fill covers the inner half of the 2 px pen.
        ' The fill colour comes from ParColor(1) of g_dp.ParGlo(0).
        sPen = New Pen(MoltiplicaAlpha(Color.Black, 0.75), 2)
        g.DrawPath(sPen, path)
        g.FillPath(sBrush, path)

        ' Clean up
        path.Dispose()
        sPen.Dispose()
        sBrush.Dispose()
        f.Dispose()

        '----------------------------------------
        '----------------------------------------
        ' Disegno il TESTO
        '----------------------------------------
        '----------------------------------------
        rf = New RectangleF(re.X, re.Y + re.Height - 15, re.Width, 15)

        'Disegno la scritta se l'elemento è attivo
        Dim ris_txt As String
        ' The caption shows two dimensions chosen by shape. Polygonal sections get the fixed
        ' "(00x00)" and any other shape gets none. A rectangular section at index 0 with b 30 and
        ' a 50 reads "Sez.1(30x50)". ToString follows the current culture, so decimals may show a
        ' comma.
        ris_txt = ""

        Select Case se2_tipo(i)

            Case FormaSezione.Rettangolare
                ris_txt = "(" & se3_qs_rett_b_(i).ToString & "x" & se3_qs_rett_a_(i).ToString & ")"
            Case FormaSezione.T_Simmetrica
                ris_txt = "(" & se3_qs_tsi_b_(i).ToString & "x" & se3_qs_tsi_c_(i).ToString & ")"
            Case FormaSezione.T_Rovescia_Simmetrica
                ris_txt = "(" & se3_qs_trosi_b_(i).ToString & "x" & se3_qs_trosi_c_(i).ToString & ")"
            Case FormaSezione.T_Doppia_Simmetrica
                ris_txt = "(" & se3_qs_tdosi_e_(i).ToString & "x" & se3_qs_tdosi_a_(i).ToString & ")"
            Case FormaSezione.Poligonale
                ris_txt = "(00x00)"
        End Select
        sDescr = String.Concat("Sez.", (i + 1).ToString, ris_txt)

        'prendo la posizione e la dimensione del testo
        If co3_sezione_utilizzata_(i) Then
            'uso un carattere in grassetto
            f = New Font(e.Font.FontFamily.Name, 10, FontStyle.Bold, GraphicsUnit.Pixel)


            ' Sections in use are drawn bold and always in WindowText, even when the item is
            ' selected.
            g.DrawString(sDescr, f, SystemBrushes.WindowText, rf, sf)
        Else
            'uso un carattere normale
            f = New Font(e.Font.FontFamily.Name, 10, FontStyle.Regular, GraphicsUnit.Pixel)
            'verifico se è selezionato
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                g.DrawString(sDescr, f, SystemBrushes.HighlightText, rf, sf)
            Else
                g.DrawString(sDescr, f, SystemBrushes.WindowText, rf, sf)
            End If
        End If
        ' Releases whichever font the branch above created.
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one load case: a red dot when CAS1_casVer is False, green when True, then "c{n})[name]
    ''' type".
    ''' </summary>
    Friend Sub ris_drawitem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        'Calcolo se è verificato COn
        Dim ver As Boolean
        Dim i As Integer, sDescr As String
        Dim b As Brush
        Dim f As Font
        Dim g As Graphics
        Dim sPen As Pen
        Dim rf As RectangleF
        Dim re As Rectangle
        Dim sf As New StringFormat(StringFormatFlags.NoWrap)

        ' Index is -1 when the list has no item to draw. Exiting here avoids indexing the CAS1
        ' arrays with it.
        If e.Index < 0 Then Exit Sub
        'Leggo dati
        i = e.Index
        g = e.Graphics
        re = e.Bounds


        ' Format string centered with ellipsis for long strings
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisPath
        re.Y = re.Y + 2
        re.Height = re.Height - 4


        ' Hihlight back if pressed
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            ' Selected items use a fixed light blue instead of the system highlight, so the
            ' caption drawn in WindowText stays readable.
            b = New SolidBrush(Color.FromArgb(255, 223, 236, 253))
            g.FillRectangle(b, re)
            b.Dispose()
        Else
            g.FillRectangle(SystemBrushes.Window, re)
        End If


        '-------------------------------------
        'Disegno Pallino
        '-------------------------------------
        sPen = New Pen(Color.Black, 2)
        ' Replaces the width of 2 given to the constructor.
        sPen.Width = 0.1

        ' The dot is a square of side height-3 at the left edge, so it scales with the item
        ' height.
        rf = New RectangleF(re.X + 2, re.Y + 1, re.Height - 3, re.Height - 3)
        ver = CAS1_casVer(e.Index)

        If Not ver Then
            g.FillEllipse(Brushes.Red, rf)
            g.DrawEllipse(sPen, rf)
        Else
            g.FillEllipse(Brushes.LightGreen, rf)
            g.DrawEllipse(sPen, rf)

        End If

        sPen.Dispose()

        '-----------------------------
        'DISEGNO IL TESTO
        '-----------------------------
        rf = New RectangleF(re.X + re.Height, re.Y, re.Width - re.Height, re.Height)
        ' The text starts re.Height to the right, past the dot. Index 2 gives a caption starting
        ' "c3)[".
        sDescr = String.Format("c{0})[{1}] {2}", e.Index + 1, CAS1_nome(e.Index), CAS1_tipo(e.Index))

        f = New Font(e.Font.FontFamily.Name, 10, FontStyle.Regular, GraphicsUnit.Pixel)
        g.DrawString(sDescr, f, SystemBrushes.WindowText, rf, sf)
        f.Dispose()

    End Sub

    Friend Function info_mouse_sez_(ByVal pr As G2dPunto) As String

        ' N1 gives one decimal in the current culture, so 12.345 and -3 read "z=12.3;y=-3.0 [cm]"
        ' with a point separator. The semicolon keeps the two values apart when the decimal
        ' separator is a comma.
        info_mouse_sez_ = String.Format("z={0:N1};y={1:N1} [cm]", pr.x, pr.y)

    End Function
    ''' <summary>
    ''' Prende la Pallina Verde
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function RisPallaVerde() As Image
        ' Manifest names are the root namespace plus the file name. A wrong name makes
        ' GetManifestResourceStream return Nothing, and Image.FromStream then throws. GDI+ needs
        ' the stream for the image's whole lifetime, so it must stay open while the image is in
        ' use.
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.img_palla_verde.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        RisPallaVerde = Image.FromStream(myStream, True)
    End Function


    ''' <summary>
    ''' Palla blu
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function RisPallaBlu() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.img_palla_blu.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        RisPallaBlu = Image.FromStream(myStream, True)
    End Function

    ''' <summary>
    ''' Prende la Pallina Grigia
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function RisPallaGrigia() As Image
        Return Nothing
    End Function

    ''' <summary>
    ''' Same pattern as RisPallaVerde. Each call returns a new Image that the caller must dispose.
    ''' </summary>
    Friend Function AntRel_SI() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.document_find.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        AntRel_SI = Image.FromStream(myStream, True)
    End Function

    Friend Function AntRel_NO() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.document_error.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        AntRel_NO = Image.FromStream(myStream, True)
    End Function

    Friend Function Ris_Pin_red() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.pin_red.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Ris_Pin_red = Image.FromStream(myStream, True)
    End Function


    Friend Function Ris_Pin_green() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.pin_green.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Ris_Pin_green = Image.FromStream(myStream, True)
    End Function

    Friend Function Ris_Pin_grey() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.pin_grey.png"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Ris_Pin_grey = Image.FromStream(myStream, True)
    End Function

    ''' <summary>
    ''' Loads a JPEG resource the same way as the PNG loaders above. The returned image depends on
    ''' its open stream in the same way.
    ''' </summary>
    Friend Function Riv_1() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.riv1.jpg"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Riv_1 = Image.FromStream(myStream, True)
    End Function

    Friend Function Riv_ter() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.ter2.jpg"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Riv_ter = Image.FromStream(myStream, True)
    End Function

    Friend Function Riv_ebr() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.erb.jpg"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Riv_ebr = Image.FromStream(myStream, True)
    End Function

    Friend Function Riv_cls() As Image
        Dim myAssembly As System.Reflection.Assembly  ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.cls1.jpg"
        myStream = myAssembly.GetManifestResourceStream(myFileName)
        Riv_cls = Image.FromStream(myStream, True)
    End Function

    ''' <summary>
    ''' Writes the embedded template mr_001.dbs to nf, creating the file or overwriting an existing
    ''' one. RisSchema002 to RisSchema013 differ only in the resource name.
    ''' </summary>
    Friend Sub RisSchema001(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_001.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        ' Read may return fewer bytes than the buffer holds, so only bytesRead bytes are written.
        ' A result of 0 marks the end of the resource.
        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        ' Closing flushes the last buffered bytes to disk, so the file is complete only after this
        ' line.
        outputStream.Close()
        End Using
        End Using
    End Sub

    ''' <summary>
    ''' Copies mr_002.dbs to nf with the same chunked loop as RisSchema001.
    ''' </summary>
    Friend Sub RisSchema002(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_002.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema003(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_003.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema004(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_004.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema005(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_005.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema006(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_006.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema007(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_007.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema008(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_008.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema009(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_009.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema010(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_010.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema011(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_011.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema012(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_012.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
    Friend Sub RisSchema013(ByVal nf As String)
        Dim myAssembly As System.Reflection.Assembly
        ' Get assembly.
        myAssembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim myStream As System.IO.Stream          ' Name file.
        Dim myFileName As String = "TorreVik.mr_013.dbs"
        myStream = myAssembly.GetManifestResourceStream(myFileName)

        Using myStream
        Using outputStream As IO.FileStream = IO.File.Create(nf)
        Dim buffer(1023) As Byte
        Dim bytesRead As Integer

        Do
            ' Read data from the input stream.  
            bytesRead = myStream.Read(buffer, 0, buffer.Length)
            ' If zero bytes read, then we've reached the end of the stream.  
            If (bytesRead = 0) Then Exit Do
            ' Write the buffer to the output stream.  
            outputStream.Write(buffer, 0, bytesRead)
        Loop

        outputStream.Close()
        End Using
        End Using
    End Sub
End Module
