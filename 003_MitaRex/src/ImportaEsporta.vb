' Loads terrain files into the global database and turns stored 3D data into 2D sections and
' shapefiles. Each file format has two steps: one sets up and shows an OpenFileDialog through
' ImpostaApriFile, and the other passes the chosen path to a parser object built on g_db; any
' failure becomes a message box and a False result. For sections, CreaProfilo2D cuts the triangle
' mesh in the ve2_ arrays with a vertical plane, and CreaProfilo2DEsporta joins the cut pieces
' into an ordered chain with an x origin. The detachment-zone and barrier builders then place
' their objects on that same x/z axis, using either the profile origin (pori, xori) or the running
' length along a polyline. The shapefile exports write one file or several through ScriviShp,
' scaling coordinates by 0.01, shifting them by the ASC or XYZ data origin, and dividing energies
' by 1000 and velocities and heights by 100.
Imports MideVan.GeoMassi
Imports MideVan
Imports MideVan.G3d
Imports MideVan03.Direttori

Friend Module ImportaEsporta

    ''' <summary>
    ''' Apre un file in formato asc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileAsc(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        ' ImpostaApriFile returns the file name and its folder separately, and they are joined
        ' again below with the platform separator; for example, "dem.asc" chosen in folder F
        ' becomes F, a separator, then "dem.asc".
        Dim nf As String = String.Empty
        Dim dir As String = String.Empty

        ' A cancelled dialog returns False with no message, the same result a parse failure gives
        ' after its message box, so callers cannot tell the two cases apart from the return value.
        If Not ImpostaApriFile(dlgop, "asc", nf, dir) Then Return False
        Try
            ' A False from the parser is reported as a bad format, while an exception such as an
            ' unreadable file is reported with its own message; both paths end in False.
            If Not ApriFileAsc(db, dir & IO.Path.DirectorySeparatorChar & nf) Then
                MessageBox.Show("Formato non corretto nel file " & nf & ".", g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato asc
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileAsc(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        ' The DatiCtmAsc object is built on the global g_db and its ApriFileAsc result is returned
        ' unchanged; any exception it throws reaches the dialog wrapper above.
        Dim ri As New DatiCtmAsc(g_db)
        If Not ri.ApriFileAsc(nf) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato stl formato ASCII
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileStLAsc(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        ' Uses the same dialog, messages and return rules as the ASC wrapper, but with the "stl"
        ' filter.
        Dim nf As String = String.Empty
        Dim dir As String = String.Empty

        ' ASCII and binary STL share the "stl" filter, so which parser runs depends only on which
        ' wrapper the caller invoked, not on the file the user picks.
        If Not ImpostaApriFile(dlgop, "stl", nf, dir) Then Return False
        Try
            If Not ApriFileStLAsc(db, dir & IO.Path.DirectorySeparatorChar & nf) Then
                MessageBox.Show("Formato non corretto nel file " & nf & ".", g_dp.TitoloProg, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato stl formato ASCII
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileStLAsc(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        ' DatiStLAsc reads the file into g_db through ApriFileStl, and its Boolean is passed
        ' straight back.
        Dim ri As New DatiStLAsc(g_db)
        If Not ri.ApriFileStl(nf) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato stl formato binario
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileStLBin(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        ' This is the binary counterpart of ApriFileStLAsc; only the parser type used further down
        ' differs.
        Dim nf As String = String.Empty
        Dim dir As String = String.Empty

        If Not ImpostaApriFile(dlgop, "stl", nf, dir) Then Return False
        Try
            If Not ApriFileStLBin(db, dir & IO.Path.DirectorySeparatorChar & nf) Then
                MessageBox.Show("Formato non corretto nel file " & nf & ".", g_dp.TitoloProg, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato stl formato binario
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileStLBin(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        ' DatiStLBin reads the file through ApriFileStl on g_db; False means the content did not
        ' parse.
        Dim ri As New DatiStLBin(g_db)
        If Not ri.ApriFileStl(nf) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato xyz
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileXyz(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        ' XYZ point files are offered under a "txt" filter rather than an "xyz" one.
        Dim nf As String = String.Empty
        Dim dir As String = String.Empty

        If Not ImpostaApriFile(dlgop, "txt", nf, dir) Then Return False
        Try
            If Not ApriFileXyz(db, dir & IO.Path.DirectorySeparatorChar & nf) Then
                MessageBox.Show("Formato non corretto nel file " & nf & ".", g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato xyz
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function ApriFileXyz(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        ' DatiXyzAsc reads the points into g_db; its result decides whether the wrapper reports a
        ' format error.
        Dim ri As New DatiXyzAsc(g_db)
        If Not ri.ApriFileXyz(nf) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Imposta l'apertura di un file
    ''' </summary>
    ''' <param name="dlgop"></param>
    ''' <param name="nomefile"></param>
    ''' <param name="estfile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ImpostaApriFile(ByVal dlgop As OpenFileDialog, ByVal estfile As String, _
                                     ByRef nomefile As String, ByRef cartella As String) As Boolean
        ' Builds a filter with two entries. For estfile "stl" it reads "File STL
        ' (*.stl)|*.stl|Tutti i file (*.*)|*.*", and FilterIndex 1 preselects the first entry.
        dlgop.Filter = "File " & estfile.ToUpper & " (*." & estfile & ")|*." & estfile & "|Tutti i file (*.*)|*.*"
        dlgop.FilterIndex = 1
        dlgop.DefaultExt = estfile
        ' The dialog always opens in the working directory ddol.dirlav, and the name box is
        ' prefilled with a wildcard such as "*.stl".
        dlgop.InitialDirectory = ddol.dirlav
        dlgop.FileName = "*." & estfile
        ' On OK the full path is split into name and folder through the ByRef parameters. On
        ' cancel both keep what the caller passed in, which every caller here sets to an empty
        ' string.
        If dlgop.ShowDialog() = DialogResult.OK Then
            nomefile = IO.Path.GetFileName(dlgop.FileName)
            cartella = IO.Path.GetDirectoryName(dlgop.FileName)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Imposta il salvataggio di un file
    ''' </summary>
    ''' <param name="dlgop"></param>
    ''' <param name="nomefile"></param>
    ''' <param name="estfile"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ImpostaSalvaFile(ByVal dlgop As SaveFileDialog, ByVal estfile As String, _
                                     ByRef nomefile As String) As Boolean
        ' Unlike the open dialog, this filter lists only the given extension, and AddExtension
        ' appends it when the user types a bare name.
        dlgop.AddExtension = True
        dlgop.Filter = "File " & estfile.ToUpper & " (*." & estfile & ")|*." & estfile
        dlgop.DefaultExt = estfile
        dlgop.FilterIndex = 1
        dlgop.InitialDirectory = ddol.dirlav
        ' The suggested name is inifile followed by "_shape". On OK the full path, not just the
        ' name, is returned through nomefile.
        dlgop.FileName = inifile & "_shape"
        If dlgop.ShowDialog() = DialogResult.OK Then
            nomefile = dlgop.FileName
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Crea un profilo 2D
    ''' </summary>
    ''' <param name="p0p"></param>
    ''' <param name="p1p"></param>
    ''' <param name="pori"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaProfilo2D(ByVal db As DBGeoMassi, ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByRef pori As G3dPunto) As EstGeoMassiDatiProfilo2D
        ' vnp runs along the section line from p0p to p1p. A near-zero vector returns Nothing,
        ' because no cutting plane can be built from it.
        Dim vnp As G3dVettore = New G3dVettore(p0p, p1p)
        If vnp.Modulo2 <= 0.000001 Then Return Nothing
        ' Rotating vnp by pi/2 about Z gives vp, the normal of the vertical cutting plane through
        ' p0p; for a section running along X, the plane normal lies along Y.
        Dim vp As G3dVettore = vnp.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
        vp.Versore()
        Dim lstp0 As SDaTVector(Of G3dPunto) = New SDaTVector(Of G3dPunto)()
        Dim lstp1 As SDaTVector(Of G3dPunto) = New SDaTVector(Of G3dPunto)()
        Dim lstit As SDaTVector(Of Integer) = New SDaTVector(Of Integer)()
        ' ve2_ind holds three vertex indices per triangle, so i steps by 3 and i \ 3 is the
        ' triangle number; ve2_nind is the total number of indices.
        Dim nintfc As Integer = db.ve2_nind - 1
        For i = 0 To nintfc Step 3
            ' Vertices are taken in the order i, i+2, i+1, so the first edge tested in
            ' CreaProfilo2DInterseca joins index i to index i+2.
            Dim pt1 As G3dPunto = New G3dPunto(db.ve2_x(db.ve2_ind(i)), _
                                               db.ve2_y(db.ve2_ind(i)), _
                                               db.ve2_z(db.ve2_ind(i)))
            Dim pt2 As G3dPunto = New G3dPunto(db.ve2_x(db.ve2_ind(i + 2)), _
                                               db.ve2_y(db.ve2_ind(i + 2)), _
                                               db.ve2_z(db.ve2_ind(i + 2)))
            Dim pt3 As G3dPunto = New G3dPunto(db.ve2_x(db.ve2_ind(i + 1)), _
                                               db.ve2_y(db.ve2_ind(i + 1)), _
                                               db.ve2_z(db.ve2_ind(i + 1)))
            Dim nint As Integer
            Dim p0 As G3dPunto
            Dim p1 As G3dPunto
            ' Only triangles cut in exactly two points add a segment; a triangle that only touches
            ' the plane at one point is skipped.
            nint = CreaProfilo2DInterseca(pt1, pt2, pt3, p0p, vp, p0, p1)
            If nint = 2 Then
                ' The sign of the dot product with vnp decides whether to swap the ends, so every
                ' stored segment runs in the direction from p0p toward p1p.
                If vnp * (p1 - p0) < 0 Then
                    Dim p As G3dPunto = p0
                    p0 = p1
                    p1 = p
                End If
                lstp0.Aggiungi(p0)
                lstp1.Aggiungi(p1)
                ' The triangle number is stored next to each segment so the chaining step can
                ' later look up its ve2_iter value.
                lstit.Aggiungi(i \ 3)
            End If
        Next i
        ' CreaProfilo2DEsporta uses up the three lists and also returns the x origin; an xori of 0
        ' makes the profile's first point sit at x = 0.
        Dim tpl As Tuple(Of G2dPunto(), Integer(), G3dPunto) = CreaProfilo2DEsporta(db, p0p, p1p, lstp0, lstp1, lstit, 0.0)
        If tpl Is Nothing Then Return Nothing
        ' Item1 holds pairs of position along the section and elevation, which become VertX and
        ' VertZ; Item2 holds one ve2_iter value per point, stored in Punter.
        Dim prf2d As EstGeoMassiDatiProfilo2D = New EstGeoMassiDatiProfilo2D(tpl.Item1.Length)
        ' pori is handed back so that detachment zones and barriers can later be placed on the
        ' same x axis as this profile.
        pori = tpl.Item3
        For i = 0 To tpl.Item1.Length - 1
            prf2d.Punto(i).VertX = tpl.Item1(i).x
            prf2d.Punto(i).VertZ = tpl.Item1(i).y
            prf2d.Punto(i).Punter = tpl.Item2(i)
        Next
        Return prf2d
    End Function
    ''' <summary>
    ''' Crea un profilo 2D
    ''' </summary>
    ''' <param name="tpl"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaProfilo2D(ByVal tpl As List(Of Tuple(Of G2dPunto(), Integer(), G3dPunto))) As EstGeoMassiDatiProfilo2D
        ' An empty list returns Nothing. Each piece after the first adds points from its second
        ' one onward, so pieces of 3 and 4 points give 3 + 3 = 6 points; the first point of a
        ' later piece is not copied.
        If tpl.Count < 1 Then Return Nothing
        Dim lst2d As List(Of G2dPunto) = New List(Of G2dPunto)
        Dim lsti As List(Of Integer) = New List(Of Integer)
        For i = 0 To tpl.Count - 1
            Dim k As Integer
            ' k is the starting index: 0 for the first piece and 1 for every later piece.
            If i > 0 Then
                k = 1
            Else
                k = 0
            End If
            For j = k To tpl(i).Item1.Length - 1
                lst2d.Add(tpl(i).Item1(j))
                lsti.Add(tpl(i).Item2(j))
            Next j
        Next i

        ' The profile object has to be created with its final point count before Punto(i) can be
        ' filled, so the points are gathered first and copied afterwards.
        Dim prf2d As EstGeoMassiDatiProfilo2D = New EstGeoMassiDatiProfilo2D(lst2d.Count)
        For i = 0 To lst2d.Count - 1
            prf2d.Punto(i).VertX = lst2d(i).x
            prf2d.Punto(i).VertZ = lst2d(i).y
            prf2d.Punto(i).Punter = lsti(i)
        Next
        Return prf2d
    End Function
    ''' <summary>
    ''' Interseca un triangolo con un piano
    ''' </summary>
    ''' <param name="pt1"></param>
    ''' <param name="pt2"></param>
    ''' <param name="pt3"></param>
    ''' <param name="p0p"></param>
    ''' <param name="vnp"></param>
    ''' <param name="ps0"></param>
    ''' <param name="ps1"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaProfilo2DInterseca(ByVal pt1 As G3dPunto, ByVal pt2 As G3dPunto, ByVal pt3 As G3dPunto, _
                                            ByVal p0p As G3dPunto, ByVal vnp As G3dVettore, _
                                            ByRef ps0 As G3dPunto, ByRef ps1 As G3dPunto) As Integer
        ' Walks the three edges in order and collects at most two crossing points in ps0 and ps1,
        ' stopping once two are found. The return value is that count: 0, 1 or 2.
        Dim nint As Integer = 0
        Dim pint As G3dPunto
        ' A result of 1 from IntersecaSegmentoPiano puts a single crossing point in pint. A result
        ' of 2 is handled by taking the edge's own two endpoints as the section segment.
        Dim it As Integer = IntersecaSegmentoPiano(pt1, pt2, p0p, vnp, pint)
        If it = 1 Then
            ps0 = pint
            nint += 1
        ElseIf it = 2 Then
            ps0 = pt1
            ps1 = pt2
            nint = 2
        End If
        ' If one crossing is already stored in ps0, the next single crossing goes into ps1; if
        ' none is stored yet, it goes into ps0.
        If nint < 2 Then
            it = IntersecaSegmentoPiano(pt2, pt3, p0p, vnp, pint)
            If it = 1 Then
                If nint = 0 Then
                    ps0 = pint
                Else
                    ps1 = pint
                End If
                nint += 1
            ElseIf it = 2 Then
                ps0 = pt2
                ps1 = pt3
                nint = 2
            End If
        End If
        ' The last edge closes the triangle from pt3 back to pt1. When the plane passes through a
        ' vertex, two edges can report that same point, giving a segment whose two ends coincide.
        If nint < 2 Then
            it = IntersecaSegmentoPiano(pt3, pt1, p0p, vnp, pint)
            If it = 1 Then
                If nint = 0 Then
                    ps0 = pint
                Else
                    ps1 = pint
                End If
                nint += 1
            ElseIf it = 2 Then
                ps0 = pt3
                ps1 = pt1
                nint = 2
            End If
        End If
        ' ps0 and ps1 are meaningful only when the result is 2, and the caller ignores them in
        ' every other case.
        Return nint
    End Function
    ''' <summary>
    ''' Crea i segmenti per l'esportazione di un profilo 2D
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="p0p"></param>
    ''' <param name="p1p"></param>
    ''' <param name="lstp0"></param>
    ''' <param name="lstp1"></param>
    ''' <param name="lstit"></param>
    ''' <param name="xori"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaProfilo2DEsporta(ByVal db As DBGeoMassi, ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, _
                                          ByVal lstp0 As SDaTVector(Of G3dPunto), ByVal lstp1 As SDaTVector(Of G3dPunto), _
                                          ByVal lstit As SDaTVector(Of Integer), ByVal xori As Double) As Tuple(Of G2dPunto(), Integer(), G3dPunto)
        ' Any empty list returns Nothing. The lists are changed in place: each segment is removed
        ' from them once it has been handled.
        If lstp0.Numero < 1 OrElse lstp1.Numero < 1 OrElse lstit.Numero < 1 Then Return Nothing
        Dim vnp As G3dVettore = New G3dVettore(p0p, p1p)
        If vnp.Modulo2 <= 0.000001 Then Return Nothing
        ' vnp is made unit length so the dot products below measure true distances along the
        ' section line.
        vnp.Versore()
        Dim lstp As SDaTVector(Of G3dPunto) = New SDaTVector(Of G3dPunto)
        Dim lstit1 As SDaTVector(Of Integer) = New SDaTVector(Of Integer)()
        ' x0 and x1 are the positions of the first segment's ends along the line, and the chain
        ' starts with them in increasing order; for example, ends at 7 and 4 are stored as 4 and
        ' then 7.
        Dim x0 As Double = (lstp0.Elemento(0) - G3dPunto.Zero) * vnp
        Dim x1 As Double = (lstp1.Elemento(0) - G3dPunto.Zero) * vnp
        If x1 > x0 Then
            lstp.Aggiungi(lstp0.Elemento(0))
            lstp.Aggiungi(lstp1.Elemento(0))
        Else
            lstp.Aggiungi(lstp1.Elemento(0))
            lstp.Aggiungi(lstp0.Elemento(0))
        End If
        ' lstit1 holds one triangle number per segment in the chain, so while the chain grows it
        ' has exactly one entry fewer than lstp.
        lstit1.Aggiungi(lstit.Elemento(0))
        lstp0.Elimina(0)
        lstp1.Elimina(0)
        lstit.Elimina(0)
        ' Each pass takes the first remaining segment that has an end within 1e-6 of the chain's
        ' tail, or failing that of its head, and extends the chain on that side with the segment's
        ' other end. A segment with both ends at the joint has zero length and is removed without
        ' adding a point.
        While lstp0.Numero > 0
            Dim it As Integer = -1
            For i = 0 To lstp0.Numero - 1
                ' Checks against the last point of the chain; a match appends the segment's far
                ' end and its triangle number at the end.
                Dim d0 As Double = DistanzaPuntoPunto(lstp.Elemento(lstp.Numero - 1), lstp0.Elemento(i))
                Dim d1 As Double = DistanzaPuntoPunto(lstp.Elemento(lstp.Numero - 1), lstp1.Elemento(i))
                If d0 <= 0.000001 AndAlso d1 <= 0.000001 Then
                    'essendo nulla la lunghezza del segmento non posso utilizzarlo
                    'perciò lo elimino
                    it = i
                    Exit For
                ElseIf d0 <= 0.000001 Then
                    lstp.Aggiungi(lstp1.Elemento(i))
                    lstit1.Aggiungi(lstit.Elemento(i))
                    it = i
                    Exit For
                ElseIf d1 <= 0.000001 Then
                    lstp.Aggiungi(lstp0.Elemento(i))
                    lstit1.Aggiungi(lstit.Elemento(i))
                    it = i
                    Exit For
                End If
                ' Checks against the first point of the chain; a match inserts the far end and its
                ' triangle number at position 0, so the chain grows backward.
                d0 = DistanzaPuntoPunto(lstp.Elemento(0), lstp0.Elemento(i))
                d1 = DistanzaPuntoPunto(lstp.Elemento(0), lstp1.Elemento(i))
                If d0 <= 0.000001 AndAlso d1 <= 0.000001 Then
                    'essendo nulla la lunghezza del segmento non posso utilizzarlo
                    'perciò lo elimino
                    it = i
                    Exit For
                ElseIf d0 <= 0.000001 Then
                    lstp.Inserisci(lstp1.Elemento(i), 0)
                    lstit1.Inserisci(lstit.Elemento(i), 0)
                    it = i
                    Exit For
                ElseIf d1 <= 0.000001 Then
                    lstp.Inserisci(lstp0.Elemento(i), 0)
                    lstit1.Inserisci(lstit.Elemento(i), 0)
                    it = i
                    Exit For
                End If
            Next i
            ' When no remaining segment touches either end of the chain, the loop stops and those
            ' segments are left out. The profile then holds only the connected run that contains
            ' the first segment.
            If it < 0 Then
                'Deve esistere almeno un elemento
                Exit While
            End If
            lstp0.Elimina(it)
            lstp1.Elimina(it)
            lstit.Elimina(it)
        End While
        ' Repeating the last triangle number makes lstit1 as long as lstp, so every point,
        ' including the final one, gets a ve2_iter value; a chain of 4 points built from segments
        ' a, b, c gets a, b, c, c.
        lstit1.Aggiungi(lstit1.Elemento(lstit1.Numero - 1))
        ' The origin is the first chain point with z set to 0, and x values are measured from its
        ' horizontal position along vnp.
        Dim p As G3dPunto = New G3dPunto(lstp.Elemento(0).x, lstp.Elemento(0).y, 0.0)
        Dim pilns(lstp.Numero - 1) As G2dPunto
        Dim itlns(lstp.Numero - 1) As Integer
        For i = 0 To lstp.Numero - 1
            ' Example with vnp (1, 0, 0) and first point (10, 5, 3): a point at (13, 5, 7) gets x
            ' = xori + 3 and y = 7, which is its elevation.
            Dim x As Double = (lstp.Elemento(i) - p) * vnp
            pilns(i).x = xori + x
            pilns(i).y = lstp.Elemento(i).z
            ' ve2_iter is indexed by triangle number, and the caller copies this value into
            ' Punter.
            itlns(i) = db.ve2_iter(lstit1.Elemento(i))
        Next i
        Return Tuple.Create(pilns, itlns, p)
    End Function
    ''' <summary>
    ''' Crea un Disgaggio 2D base
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="izd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaDisgaggio2DBase(ByVal db As DBGeoMassi, ByVal izd As Integer, ByVal vpp As Nullable(Of G3dVettore)) As EstGeoMassiDatiDisgaggio2D
        ' Fills the fields shared by both 2D placements from detachment zone izd; the positions
        ' X0, Z0, X1 and Z1 are left for the callers to set.
        Dim dz2 As New EstGeoMassiDatiDisgaggio2D

        ' A TipoDistacco.Punto zone becomes Puntuale, and every other type becomes Areale.
        Select Case db.zd2_tipo(izd)
            Case Is = TipoDistacco.Punto
                dz2.Tipo = EstGeoMassiDatiDisgaggio2D.TipoArea.Puntuale
            Case Else
                dz2.Tipo = EstGeoMassiDatiDisgaggio2D.TipoArea.Areale
        End Select

        dz2.Descrizione = db.zd2_desc(izd)
        dz2.Colore0 = db.zd2_col0(izd)
        dz2.Colore1 = db.zd2_col1(izd)
        dz2.Pv = db.zd2_di_pv(izd)
        dz2.D = db.zd2_di_d(izd)
        dz2.DSdev = db.zd2_di_d_sdev(izd)
        ' An inactive zone is exported with Numero set to 0, while its other data are still
        ' copied.
        If Not db.zd2_att(izd) Then
            dz2.Numero = 0
        Else
            dz2.Numero = db.zd2_di_nro(izd)
        End If
        Dim v As G3dVettore

        ' When a direction is given, the horizontal velocity becomes its signed component
        ' along that unit vector; otherwise it is the horizontal magnitude. Example: velocity
        ' (3, 4) gives 3 with direction (1, 0, 0) and 5 without one. With a direction, the
        ' standard deviation components are combined as independent dispersions along it, so
        ' the value is never negative.
        v = New G3dVettore(db.zd2_di_velx(izd), db.zd2_di_vely(izd), 0.0)
        dz2.VelH = If(vpp.HasValue, v * vpp.Value, v.Modulo)
        v = New G3dVettore(db.zd2_di_velx_sdev(izd), db.zd2_di_vely_sdev(izd), 0.0)
        dz2.VelHSdev = If(vpp.HasValue, Math.Sqrt((v.u * vpp.Value.u) ^ 2 + (v.v * vpp.Value.v) ^ 2), v.Modulo)
        ' Vertical velocity and its spread are copied unchanged, whether or not a direction is
        ' given.
        dz2.VelV = db.zd2_di_velz(izd)
        dz2.VelVSdev = db.zd2_di_velz_sdev(izd)

        Return dz2
    End Function
    ''' <summary>
    ''' Crea un Disgaggio 2D
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="izd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaDisgaggio2D(ByVal db As DBGeoMassi, ByVal izd As Integer, _
                                     ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByVal pori As G3dPunto, ByVal xori As Double) As EstGeoMassiDatiDisgaggio2D
        ' Places zone izd on the section through p0p and p1p, using the same pori and xori as the
        ' profile so that the zone lines up with it.
        Dim vnp As G3dVettore
        Dim vp As G3dVettore

        Dim dz2 As EstGeoMassiDatiDisgaggio2D
        Dim xyz0 As G3dPunto
        Dim xyz1 As G3dPunto

        ' As with the profile, a near-zero section direction returns Nothing, and vp is the normal
        ' of the vertical cutting plane.
        vnp = New G3dVettore(p0p, p1p)
        If vnp.Modulo2 <= 0.000001 Then Return Nothing
        vp = vnp.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
        vnp.Versore()
        vp.Versore()
        ' The unit section direction is passed in, so the horizontal velocity becomes its
        ' component along the section.
        dz2 = CreaDisgaggio2DBase(db, izd, vnp)

        xyz0 = New G3dPunto(db.zd2_x0(izd), db.zd2_y0(izd), db.zd2_z0(izd))
        ' Both end points are projected onto the cutting plane before they are measured; the input
        ' and output arguments are the same variable.
        ProiettaPuntoSuPiano(xyz0, p0p, vp, xyz0)
        xyz1 = New G3dPunto(db.zd2_x1(izd), db.zd2_y1(izd), db.zd2_z1(izd))
        ProiettaPuntoSuPiano(xyz1, p0p, vp, xyz1)
        ' X is xori plus the distance from pori along the section, which is how
        ' CreaProfilo2DEsporta measures the profile's x values.
        dz2.X0 = xori + (xyz0 - pori) * vnp
        dz2.Z0 = xyz0.z
        dz2.X1 = xori + (xyz1 - pori) * vnp
        dz2.Z1 = xyz1.z

        Return dz2
    End Function
    ''' <summary>
    ''' Crea un Disgaggio 2D
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="izd"></param>
    ''' <param name="pi"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaDisgaggio2D(ByVal db As DBGeoMassi, ByVal izd As Integer, _
                                     ByVal pi As G3dPunto()) As EstGeoMassiDatiDisgaggio2D
        ' A polyline with fewer than two points returns Nothing. The horizontal velocity stays a
        ' magnitude here, because no single direction is passed.
        If pi.Length < 2 Then Return Nothing
        Dim d0 As Double = Double.PositiveInfinity
        Dim d1 As Double = Double.PositiveInfinity
        Dim dz2 As EstGeoMassiDatiDisgaggio2D = CreaDisgaggio2DBase(db, izd, Nothing)
        ' l is the polyline length covered before segment i, so X values count from the start of
        ' the whole polyline.
        Dim l As Double = 0.0
        For i = 0 To pi.Length - 2
            Dim v2 As G3dVettore = New G3dVettore(pi(i), pi(i + 1))
            ' A near-zero segment adds its length to l and is skipped, because no plane normal can
            ' be built from it.
            If v2.Modulo2 <= 0.000001 Then
                l += DistanzaPuntoPunto(pi(i), pi(i + 1))
                Continue For
            End If
            Dim vp As G3dVettore = v2.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
            v2.Versore()
            vp.Versore()

            ' Each end of the zone is tested against every segment's vertical plane, and the
            ' segment whose plane is nearest sets that end's X and Z; the two ends can therefore
            ' come from different segments.
            Dim xyz0 As G3dPunto = New G3dPunto(db.zd2_x0(izd), db.zd2_y0(izd), db.zd2_z0(izd))
            Dim pr0 As G3dPunto = xyz0
            ProiettaPuntoSuPiano(xyz0, pi(i), vp, pr0)
            Dim xyz1 As G3dPunto = New G3dPunto(db.zd2_x1(izd), db.zd2_y1(izd), db.zd2_z1(izd))
            Dim pr1 As G3dPunto = xyz1
            ProiettaPuntoSuPiano(xyz1, pi(i), vp, pr1)

            ' Distances are measured to each segment's unbounded vertical plane, not to the
            ' segment itself. Example: polyline (0,0), (10,0), (10,10) and point (12,5): the
            ' second plane is nearer than the first, and X = 10 + 5 = 15.
            Dim dd0 As Double = DistanzaPuntoPunto2(xyz0, pr0)
            Dim dd1 As Double = DistanzaPuntoPunto2(xyz1, pr1)

            ' d0 and d1 start at positive infinity, so the first usable segment always sets both
            ' ends. If every segment is degenerate, X0, Z0, X1 and Z1 keep their default values.
            If dd0 < d0 Then
                d0 = dd0
                dz2.X0 = l + (xyz0 - pi(i)) * v2
                dz2.Z0 = xyz0.z
            End If
            If dd1 < d1 Then
                d1 = dd1
                dz2.X1 = l + (xyz1 - pi(i)) * v2
                dz2.Z1 = xyz1.z
            End If
            l += DistanzaPuntoPunto(pi(i), pi(i + 1))
        Next i
        Return dz2
    End Function
    ''' <summary>
    ''' Crea una barriera 2D mtr
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="ibr"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaBarriera2DBase(ByVal db As DBGeoMassi, ByVal ibr As Integer) As EstGeoMassiDatiBarriera2D
        ' An inactive barrier is exported with Sel and Mel set to 0, while its other fields are
        ' still copied.
        Dim br2 As New EstGeoMassiDatiBarriera2D

        If Not db.ba2_att(ibr) Then
            br2.Sel = 0.0
            br2.Mel = 0.0
        Else
            br2.Sel = db.ba2_Sel(ibr)
            br2.Mel = db.ba2_Mel(ibr)
        End If
        br2.ZonaSup = db.ba2_pzs(ibr)
        br2.CoeSup0 = db.ba2_cs0(ibr)
        br2.CoeSup1 = db.ba2_cs1(ibr)
        br2.Descrizione = db.ba2_desc(ibr)

        Return br2
    End Function
    ''' <summary>
    ''' Crea una Barriera 2D
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="ibr"></param>
    ''' <param name="p0p"></param>
    ''' <param name="p1p"></param>
    ''' <param name="pori"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaBarriera2D(ByVal db As DBGeoMassi, ByVal ibr As Integer, _
                                    ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, _
                                    ByVal pori As G3dPunto, ByVal xori As Double) As EstGeoMassiDatiBarriera2D
        ' Walks the barrier's spans, where ba2_npt points give ba2_npt - 1 spans. Returns the
        ' first span whose base and top segments both cross the cutting plane at a single point;
        ' spans after a match are not examined, and Nothing means no span crosses.
        Dim vnp As G3dVettore
        Dim vp As G3dVettore

        vnp = New G3dVettore(p0p, p1p)
        If vnp.Modulo2 <= 0.000001 Then Return Nothing
        vp = vnp.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
        vnp.Versore()
        vp.Versore()
        For i = 0 To db.ba2_npt(ibr) - 2
            Dim bx0, by0, bz0, bx1, by1, bz1 As Double
            Dim sx0, sy0, sz0, sx1, sy1, sz1 As Double
            ' The top coordinates start as copies of the base span and are then passed to
            ' ba3_sommita_barriera to get the top of the same span.
            db.ba3_base_barriera_(ibr, i, bx0, by0, bz0, bx1, by1, bz1)
            sx0 = bx0
            sy0 = by0
            sz0 = bz0
            sx1 = bx1
            sy1 = by1
            sz1 = bz1
            db.ba3_sommita_barriera(ibr, i, sx0, sy0, sz0, sx1, sy1, sz1)
            'segmento di base della barriera
            Dim pt0 As G3dPunto = New G3dPunto(bx0, by0, bz0)
            Dim pt1 As G3dPunto = New G3dPunto(bx1, by1, bz1)
            Dim p0 As G3dPunto
            ' The base crossing gives the barrier's foot (X0, Z0) and the top crossing gives its
            ' head (X1, Z1) on the section.
            Dim inter0 As Integer = IntersecaSegmentoPiano(pt0, pt1, p0p, vp, p0)
            'presenza intersezione
            If inter0 = 1 Then
                'segmento di sommità della barriera
                Dim pt2 As G3dPunto = New G3dPunto(sx0, sy0, sz0)
                Dim pt3 As G3dPunto = New G3dPunto(sx1, sy1, sz1)
                Dim p1 As G3dPunto
                Dim inter1 As Integer = IntersecaSegmentoPiano(pt2, pt3, p0p, vp, p1)
                If inter1 = 1 Then
                    Dim br2 As EstGeoMassiDatiBarriera2D = CreaBarriera2DBase(db, ibr)
                    ' X uses the same pori and xori as the profile, so the barrier sits on the
                    ' profile's x axis.
                    br2.X0 = xori + (p0 - pori) * vnp
                    br2.Z0 = p0.z
                    br2.X1 = xori + (p1 - pori) * vnp
                    br2.Z1 = p1.z
                    Return br2
                End If
            End If
        Next i
        Return Nothing
    End Function
    ''' <summary>
    ''' Crea una Barriera 2D
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="ibr"></param>
    ''' <param name="pi"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreaBarriera2D(ByVal db As DBGeoMassi, ByVal ibr As Integer, _
                                    ByVal pi As G3dPunto()) As EstGeoMassiDatiBarriera2D()
        ' A polyline with fewer than two points returns Nothing. Otherwise every span is tested
        ' against every polyline segment, so one barrier can give several 2D barriers, and no
        ' match gives an empty array.
        If pi.Length < 2 Then Return Nothing
        Dim lstbr As List(Of EstGeoMassiDatiBarriera2D) = New List(Of EstGeoMassiDatiBarriera2D)

        For i = 0 To db.ba2_npt(ibr) - 2
            Dim bx0, by0, bz0, bx1, by1, bz1 As Double
            Dim sx0, sy0, sz0, sx1, sy1, sz1 As Double
            db.ba3_base_barriera_(ibr, i, bx0, by0, bz0, bx1, by1, bz1)
            sx0 = bx0
            sy0 = by0
            sz0 = bz0
            sx1 = bx1
            sy1 = by1
            sz1 = bz1
            db.ba3_sommita_barriera(ibr, i, sx0, sy0, sz0, sx1, sy1, sz1)
            'segmento di base della barriera
            Dim pt0 As G3dPunto = New G3dPunto(bx0, by0, bz0)
            Dim pt1 As G3dPunto = New G3dPunto(bx1, by1, bz1)
            'segmento di sommità della barriera
            Dim pt2 As G3dPunto = New G3dPunto(sx0, sy0, sz0)
            Dim pt3 As G3dPunto = New G3dPunto(sx1, sy1, sz1)

            ' l restarts at 0 for each span, because it measures distance along the polyline, not
            ' along the barrier.
            Dim l As Double = 0.0
            For j = 0 To pi.Length - 2
                Dim vp As G3dVettore
                Dim v2 As G3dVettore = New G3dVettore(pi(j), pi(j + 1))
                ' Every path that skips a segment still adds its length to l, which keeps X
                ' measured from the start of the polyline.
                If v2.Modulo2 <= 0.000001 Then
                    l += DistanzaPuntoPunto(pi(j), pi(j + 1))
                    Continue For
                End If
                vp = v2.Ruotato(1.5707963267948966, G3dVettore.VersoreKz)
                v2.Versore()
                vp.Versore()

                Dim p0 As G3dPunto
                Dim p1 As G3dPunto
                ' The base and top segments must each cross the segment's vertical plane at one
                ' point; otherwise the segment is skipped.
                Dim inter0 As Integer = IntersecaSegmentoPiano(pt0, pt1, pi(j), vp, p0)
                If inter0 <> 1 Then
                    l += DistanzaPuntoPunto(pi(j), pi(j + 1))
                    Continue For
                End If
                Dim inter1 As Integer = IntersecaSegmentoPiano(pt2, pt3, pi(j), vp, p1)
                If inter1 <> 1 Then
                    l += DistanzaPuntoPunto(pi(j), pi(j + 1))
                    Continue For
                End If

                ' Each crossing is located relative to the planes through the segment's two ends,
                ' whose normal runs along the segment. Opposite signs mean the crossing lies
                ' strictly between the ends; for example, segment (0,0)-(10,0) with a crossing at
                ' x = 4 gives 4 and -6, a product of -24, so it is kept.
                Dim d0 As Double = PosizionePuntoPiano(p0, pi(j), v2)
                Dim d1 As Double = PosizionePuntoPiano(p0, pi(j + 1), v2)
                Dim d2 As Double = PosizionePuntoPiano(p1, pi(j), v2)
                Dim d3 As Double = PosizionePuntoPiano(p1, pi(j + 1), v2)

                If d0 * d1 < 0.0 AndAlso d2 * d3 < 0.0 Then
                    Dim br2 As EstGeoMassiDatiBarriera2D = CreaBarriera2DBase(db, ibr)
                    ' X is l plus the crossing's distance from the segment start, measured along
                    ' the segment.
                    br2.X0 = l + (p0 - pi(j)) * v2
                    br2.Z0 = p0.z
                    br2.X1 = l + (p1 - pi(j)) * v2
                    br2.Z1 = p1.z
                    lstbr.Add(br2)
                End If

                l += DistanzaPuntoPunto(pi(j), pi(j + 1))
            Next j
        Next i

        Return lstbr.ToArray()
    End Function

    ''' <summary>
    ''' persistenza singolo file shape
    ''' </summary>
    ''' <param name="tra"></param>
    ''' <param name="iso"></param>
    ''' <param name="dlgop"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function SalvaFileShpSingolo(ByVal db As DBGeoMassi, ByVal dr As DBRisultati, _
                                        ByVal tra As Boolean, ByVal iso As Boolean, _
                                        ByVal dlgop As SaveFileDialog) As Boolean
        ' Nothing is exported when g_ri has no cm2_da results, and in that case False is returned
        ' without a message.
        If g_ri.cm2_da Is Nothing Then Return False

        Dim nf As String = String.Empty
        ' Cancelling the save dialog also returns False; otherwise nf receives the full chosen
        ' path.
        If Not ImpostaSalvaFile(dlgop, "shp", nf) Then Return False

        Try
            ' Any exception while building or writing the file is shown with its message and
            ' turned into a False result.
            EsportaDatiShpSingolo(g_db, g_ri, tra, iso, nf)
        Catch ex As Exception
            MessageBox.Show("Impossibile salvare il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' esportazione dati file shape singolo
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="dr"></param>
    ''' <param name="tra"></param>
    ''' <param name="iso"></param>
    ''' <param name="nf"></param>
    ''' <remarks></remarks>
    Friend Sub EsportaDatiShpSingolo(ByVal db As DBGeoMassi, ByVal dr As DBRisultati, _
                               ByVal tra As Boolean, ByVal iso As Boolean, ByVal nf As String)
        ' Every feature written to this file shares the two attributes declared next: a text id
        ' and one numeric energy field.
        Dim sh As New ScriviShp()
        'id analisi; 8; concatenazione tra fase risultato
        sh.AggiungiCampoString("id", 10)
        'energia massima [kJ] 
        sh.AggiungiCampoDouble(db.es2_shp_ncene, 14, 6)

        ' Trajectories are written only when DatiTraiettorie exists. Triangles are written only
        ' where that triangle's NumFe is above zero.
        If tra AndAlso dr.cm2_da.DatiTraiettorie IsNot Nothing Then
            'triangoli
            For i = 0 To db.ve2_nind - 1 Step 3
                If dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).NumFe > 0 Then
                    ' ve3_punto_ is called with the factor 0.01, the same factor the trajectory
                    ' vertices get below. The data origin's x/y offset is then added: xlco/ylco
                    ' for ASC data, xmin/ymin for XYZ data, and nothing for any other source.
                    Dim p1 As G3dPunto = db.ve3_punto_(db.ve2_ind(i), 0.01)
                    Dim p2 As G3dPunto = db.ve3_punto_(db.ve2_ind(i + 1), 0.01)
                    Dim p3 As G3dPunto = db.ve3_punto_(db.ve2_ind(i + 2), 0.01)
                    If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                        p1.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        p2.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        p3.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                    ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                        p1.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        p2.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        p3.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                    End If
                    ' Triangles are written with Nothing for both attribute values.
                    sh.AggiungiMultiPatch(p1, p2, p3, Nothing, Nothing)
                End If
            Next
            'linee
            For i = 0 To dr.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                ' Each trajectory becomes a 3D polyline whose vertices are scaled by 0.01 and
                ' shifted by the same origin offset as the triangles.
                Dim poli As G3dPolilinea = dr.cm2_da.LineaTraiettoria(i, 0.1, 10)
                For j = 0 To poli.NumVertici - 1
                    poli.Vertice(j) = New G3dPunto(poli.Vertice(j).x * 0.01, poli.Vertice(j).y * 0.01, poli.Vertice(j).z * 0.01)
                    If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                        poli.Vertice(j) = poli.Vertice(j).Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                    ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                        poli.Vertice(j) = poli.Vertice(j).Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                    End If
                Next j
                ' The maximum energy is divided by 1000 to fill the kJ field, and the ids run
                ' "tr1", "tr2" and onward.
                Dim ene As Double = dr.cm2_da.TraiettoriaEmax(i) / 1000.0
                sh.AggiungiPolyLineZ(poli, String.Format("tr{0}", i + 1), ene)
            Next i
        End If

        ' Each iso line is cloned first, so the scaling and shifting below are applied to the
        ' clone.
        If iso AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            'iso prof
            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    ' The level is divided by 1000 like the energies, and every line of iso
                    ' profile i shares the id "iso" followed by i + 1.
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).Livello / 1000.0
                    sh.AggiungiPolyLineZ(poli, String.Format("iso{0}", i + 1), liv)
                Next j
            Next i
        End If
        ' All triangles, trajectories and iso lines go into the single file nf.
        sh.Salva(nf)
    End Sub
    ''' <summary>
    ''' persistenza shape multi file
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="dr"></param>
    ''' <param name="dlgop"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function SalvaFileShpMulti(ByVal db As DBGeoMassi, ByVal dr As DBRisultati, _
                                      ByVal dlgop As SaveFileDialog) As Boolean
        ' Uses the same guard and dialog handling as the single-file export; which layers get
        ' written is decided by the es2_shp_ge* flags in db.
        If g_ri.cm2_da Is Nothing Then Return False

        Dim nf As String = String.Empty
        If Not ImpostaSalvaFile(dlgop, "shp", nf) Then Return False

        Try
            EsportaDatiShpMulti(g_db, g_ri, nf)
        Catch ex As Exception
            MessageBox.Show("Impossibile salvare il file " & nf & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' esportazione multi file shape
    ''' </summary>
    ''' <param name="db"></param>
    ''' <param name="dr"></param>
    ''' <param name="nf"></param>
    ''' <remarks></remarks>
    Friend Sub EsportaDatiShpMulti(ByVal db As DBGeoMassi, ByVal dr As DBRisultati, ByVal nf As String)
        ' Each layer gets its own file name: the chosen name without its extension, then "_", then
        ' the layer's suffix from db, then the extension. For example, "run.shp" with suffix "tra"
        ' gives "run_tra.shp", and a name with no extension just gets "_tra" appended.
        Dim ext As String = IO.Path.GetExtension(nf)

        'Esportazione traiettorie

        If db.es2_shp_getra AndAlso dr.cm2_da.DatiTraiettorie IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pftra & ext

            'visualizzazione linea traiettoria
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'energia massima [kJ]
            'velocità max [m/s]
            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "max[kJ]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "max[m/s]", 14, 6)

            For i = 0 To dr.cm2_da.DatiTraiettorie.NumeroTraiettorie - 1
                'id traiettoria; concatenazione tra fase risultato e incremento progressivo
                Dim poli As G3dPolilinea = dr.cm2_da.LineaTraiettoria(i, 0.1, 10)
                'dimensione fisica da cm a metro
                For j = 0 To poli.NumVertici - 1
                    poli.Vertice(j) = New G3dPunto(poli.Vertice(j).x * 0.01, poli.Vertice(j).y * 0.01, poli.Vertice(j).z * 0.01)
                    If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                        poli.Vertice(j) = poli.Vertice(j).Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                    ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                        poli.Vertice(j) = poli.Vertice(j).Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                    End If
                Next j
                Dim ide As String = String.Format("tr{0}", i + 1)
                ' Energy is divided by 1000 for the kJ field and velocity by 100 for the m/s
                ' field; the vertices were converted the same way as in the single-file export.
                Dim ene As Double = dr.cm2_da.TraiettoriaEmax(i) / 1000.0
                Dim vel As Double = dr.cm2_da.TraiettoriaVmax(i) / 100.0
                sh.AggiungiPolyLineZ(poli, ide, ene, vel)
            Next i
            sh.Salva(p1)
        End If

        'Esportazione dati medi per triangolo

        If db.es2_shp_getrp AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pftrp & ext

            'visualizzazione dati medi per triangolo
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'energia: sommatoria della energia massima [kJ]
            'velocità massima [m/s]
            'altezza di rimbalzo [m]
            'numero di traiettorie passanti
            'numero di traiettorie che fermano

            Dim sh As New ScriviShp()
            ' After id, the file has the minimum, maximum, mean and "95" value for each of energy,
            ' velocity and height, followed by two integer counts; features must supply their
            ' values in this same order.
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "min[kJ]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "max[kJ]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "avg[kJ]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "095[kJ]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "min[m/s]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "max[m/s]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "avg[m/s]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "095[m/s]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncasp & "min[m]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncasp & "max[m]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncasp & "avg[m]", 14, 6)
            sh.AggiungiCampoDouble(db.es2_shp_ncasp & "095[m]", 14, 6)
            sh.AggiungiCampoInteger(db.es2_shp_ncnmt, 10)
            sh.AggiungiCampoInteger(db.es2_shp_ncnmf, 10)

            Dim e095 As Double
            Dim min, med, max As Double
            Dim hmin, hmed, hmax As Double
            Dim bmin, bmax As Double

            ' Every triangle is written here, unlike the single-file export, which keeps only
            ' triangles with NumFe above zero.
            For i = 0 To db.ve2_nind - 1 Step 3
                Dim pt1 As G3dPunto = db.ve3_punto_(db.ve2_ind(i), 0.01)
                Dim pt2 As G3dPunto = db.ve3_punto_(db.ve2_ind(i + 1), 0.01)
                Dim pt3 As G3dPunto = db.ve3_punto_(db.ve2_ind(i + 2), 0.01)
                If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                    pt1.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                    pt2.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                    pt3.Somma(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                    pt1.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                    pt2.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                    pt3.Somma(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                End If
                ' The id is "tr" plus the triangle number starting from 1, so the third triangle,
                ' at i = 6, becomes "tr3".
                Dim ide As String = String.Format("tr{0}", i \ 3 + 1)
                ' Energy statistics are divided by 1000, while the velocity and height statistics
                ' further down are divided by 100.
                min = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatEtr.IndiciPosizione.Minimo / 1000.0
                max = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatEtr.IndiciPosizione.Massimo / 1000.0
                med = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatEtr.IndiciPosizione.MediaAritmetica / 1000.0
                e095 = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatEtr95 / 1000.0

                bmin = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatVel.IndiciPosizione.Minimo / 100.0
                bmax = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatVel.IndiciPosizione.Massimo / 100.0
                Dim bmed As Double
                bmed = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatVel.IndiciPosizione.MediaAritmetica / 100.0
                Dim b095 As Double
                b095 = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatVel95 / 100.0

                hmin = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatHpr.IndiciPosizione.Minimo / 100.0
                hmax = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatHpr.IndiciPosizione.Massimo / 100.0
                hmed = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatHpr.IndiciPosizione.MediaAritmetica / 100.0
                Dim h095 As Double
                h095 = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).TrStatHpr95 / 100.0

                Dim ntr As Integer = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).NumTr
                Dim nfe As Integer = dr.cm2_da.DatiTriangoli.TriangoloProfilo(i \ 3).NumFe

                ' Arguments follow the field order declared above: id, the four energy values, the
                ' four velocity values, the four height values, then NumTr and NumFe.
                sh.AggiungiMultiPatch(pt1, pt2, pt3, ide, min, max, med, e095, bmin, bmax, bmed, b095, hmin, hmax, hmed, h095, ntr, nfe)
            Next
            sh.Salva(p1)
        End If

        'Esportazione profili energia iniziale

        If db.es2_shp_geien AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            ' Writes the kinetic-energy iso lines; each level is divided by 1000, like the energy
            ' fields.
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pfien & ext

            'visualizzazione linee di livello dell'energia
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'energia massima [kJ]

            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncene & "[kJ]", 14, 6)

            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloEcin - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    Dim ide As String = String.Format("iso{0}", i + 1)
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloEcin(i).Livello / 1000.0
                    sh.AggiungiPolyLineZ(poli, ide, liv)
                Next j
            Next i
            sh.Salva(p1)
        End If

        'Esportazione profili velocità

        If db.es2_shp_geive AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pfive & ext

            'visualizzazione linee di livello della velocita
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'velocità massima [m/s]

            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncvel & "[m/s]", 14, 6)

            ' Writes the velocity iso lines; each level is divided by 100, like the velocity
            ' fields.
            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloVtr - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloVtr(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloVtr(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    Dim ide As String = String.Format("iso{0}", i + 1)
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloVtr(i).Livello / 100.0
                    sh.AggiungiPolyLineZ(poli, ide, liv)
                Next j
            Next i
            sh.Salva(p1)
        End If

        'Esportazione profili altezza

        If db.es2_shp_geiap AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pfiap & ext

            'visualizzazione linee di livello dell'altezza prevista
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'altezza attesa [m]

            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncasp & "[m]", 14, 6)

            ' Writes the height iso lines; each level is divided by 100, like the height fields.
            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloHpr - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloHpr(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloHpr(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    Dim ide As String = String.Format("iso{0}", i + 1)
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloHpr(i).Livello / 100.0
                    sh.AggiungiPolyLineZ(poli, ide, liv)
                Next j
            Next i
            sh.Salva(p1)
        End If

        'Esportazione profili numero di traiettorie

        If db.es2_shp_geint AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pfint & ext

            'visualizzazione linee di livello del numero di traiettorie passanti
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'numero di traiettorie passanti

            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncnmt, 14, 6)

            ' Writes the trajectory-count iso lines; the levels are counts and are written without
            ' scaling.
            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumTr - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    Dim ide As String = String.Format("iso{0}", i + 1)
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloNumTr(i).Livello
                    sh.AggiungiPolyLineZ(poli, ide, liv)
                Next j
            Next i
            sh.Salva(p1)
        End If

        'Esportazione profili numero di fermi
        If db.es2_shp_geinf AndAlso dr.cm2_da.DatiTriangoli IsNot Nothing Then
            Dim p1 As String = nf
            If ext.Length > 0 Then
                p1 = nf.Substring(0, nf.Length - ext.Length)
            End If
            p1 &= "_" & db.es2_shp_pfinf & ext

            'visualizzazione linee di livello del numero di traiettorie fermano
            '************************************************************************
            'id analisi; 8; concatenazione tra fase risultato
            'numero di traiettorie che fermano

            Dim sh As New ScriviShp()
            sh.AggiungiCampoString("id", 10)
            sh.AggiungiCampoDouble(db.es2_shp_ncnmf, 14, 6)

            ' Writes the iso lines for trajectories that stop; the levels are counts and are
            ' written without scaling.
            For i = 0 To dr.cm2_da.DatiTriangoli.NumeroIsoProfiloNumFe - 1
                For j = 0 To dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(i).NumeroLinee - 1
                    Dim poli As G3dPolilinea = dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(i).Linea(j).Clone()
                    For k = 0 To poli.NumVertici - 1
                        Dim v As G3dPunto = poli.Vertice(k)
                        v.Moltiplica(0.01)
                        If db.gr2_orda = Module1Glob.OrigineDati.DaASC Then
                            v = v.Traslato(db.gr2_asc_xlco, db.gr2_asc_ylco, 0.0)
                        ElseIf db.gr2_orda = Module1Glob.OrigineDati.DaXYZ Then
                            v = v.Traslato(db.gr2_xyz_xmin, db.gr2_xyz_ymin, 0.0)
                        End If
                        poli.Vertice(k) = v
                    Next k
                    Dim ide As String = String.Format("iso{0}", i + 1)
                    Dim liv As Double = dr.cm2_da.DatiTriangoli.IsoProfiloNumFe(i).Livello
                    sh.AggiungiPolyLineZ(poli, ide, liv)
                Next j
            Next i
            sh.Salva(p1)
        End If
    End Sub

End Module
