Imports MideVan
Imports MideVan03.Direttori

Partial Module ImportaEsportaGlob

#Region "Creazione"

    ''' <summary>
    ''' Apre un file in formato ASC che contine cartografia ed esplosioni ed inizializza tutto il progetto
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="dlgop">Finestra di gestione apertura file</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileAsc(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        Dim nomefile As String = String.Empty
        Dim cartella As String = String.Empty
        ' A cancelled dialog returns False without a message, the same result as a failed read. A
        ' caller cannot tell the two cases apart.
        If Not ImpostaApriFile(dlgop, "asc", nomefile, cartella) Then Return False
        Try
            ' A False result from the reader is reported as a wrong format. An exception is
            ' reported with its own message. Both cases return False.
            If Not ApriFileAsc(db, cartella & IO.Path.DirectorySeparatorChar & nomefile) Then
                MessageBox.Show("Formato non corretto nel file " & nomefile & ".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nomefile & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato ASC che contine cartografia ed esplosioni ed inizializza tutto il progetto 
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="nf">Nome del file ASC</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileAsc(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        Dim dAsc As New DatiCtmAsc(db)
        If Not dAsc.ApriFileAsc(nf) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Apre un file in formato STL in forma ASCII ed inizializza tutto il progetto 
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="dlgop">Finestra di gestione apertura file</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileStlAsc(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        Dim nomefile As String = String.Empty
        Dim cartella As String = String.Empty
        If Not ImpostaApriFile(dlgop, "stl", nomefile, cartella) Then Return False
        Try
            If Not ApriFileStlAsc(db, cartella & IO.Path.DirectorySeparatorChar & nomefile) Then
                MessageBox.Show("Formato non corretto nel file " & nomefile & ".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nomefile & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato STL in forma ASCII ed inizializza tutto il progetto 
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="nf">Nome del file STL</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileStlAsc(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        Dim dStl As New DatiStlAsc(db)
        If Not dStl.ApriFileStl(nf) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Apre un file in formato STL in forma binaria ed inizializza tutto il progetto 
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="dlgop">Finestra di gestione apertura file</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileStlBin(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        Dim nomefile As String = String.Empty
        Dim cartella As String = String.Empty
        ' The binary reader uses the same "stl" filter as the text one. The chosen menu entry, not
        ' the file, decides which reader runs.
        If Not ImpostaApriFile(dlgop, "stl", nomefile, cartella) Then Return False
        Try
            If Not ApriFileStlBin(db, cartella & IO.Path.DirectorySeparatorChar & nomefile) Then
                MessageBox.Show("Formato non corretto nel file " & nomefile & ".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nomefile & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato STL in forma binariaed inizializza tutto il progetto 
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="nf">Nome del file binario STL</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileStlBin(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        Dim dStl As New DatiStlBin(db)
        If Not dStl.ApriFileStl(nf) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato XYZ che contine cartografia ed esplosioni ed inizializza tutto il progetto
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="dlgop">Finestra di gestione apertura file</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileXyz(ByVal db As DBGeoMassi, ByVal dlgop As OpenFileDialog) As Boolean
        Dim nomefile As String = String.Empty
        Dim cartella As String = String.Empty
        ' XYZ data is looked for under the "txt" extension.
        If Not ImpostaApriFile(dlgop, "txt", nomefile, cartella) Then Return False
        Try
            If Not ApriFileXyz(db, cartella & IO.Path.DirectorySeparatorChar & nomefile) Then
                MessageBox.Show("Formato non corretto nel file " & nomefile & ".", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show("Impossibile aprire il file " & nomefile & "." & Environment.NewLine & ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Apre un file in formato XYZ che contine cartografia ed esplosioni ed inizializza tutto il progetto
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="nf">Nome del file XYZ</param>
    ''' <returns>Falso in caso di errore, Vero in caso contrario</returns>
    Friend Function ApriFileXyz(ByVal db As DBGeoMassi, ByVal nf As String) As Boolean
        Dim dXyz As New DatiXyzAsc(db)
        If Not dXyz.ApriFileXyz(nf) Then Return False
        Return True
    End Function


#End Region

#Region "Varie"

    ''' <summary>
    ''' Lancia la finestra per l'apertura del file e ne restituisce il nome e il percorso
    ''' </summary>
    ''' <param name="dlgop">Finestra di gestione apertura file</param>
    ''' <param name="estfile">Estensione del file</param>
    ''' <param name="nomefile">Nome del file</param>
    ''' <param name="cartella">Cartella del file</param>
    ''' <returns>Falso in caso di annullamento, Vero in caso contrario</returns>
    Friend Function ImpostaApriFile(ByVal dlgop As OpenFileDialog, ByVal estfile As String, ByRef nomefile As String, ByRef cartella As String) As Boolean
        With dlgop
            ' For "asc" this gives "File ASC (*.asc)|*.asc|Tutti i file (*.*)|*.*". FilterIndex 1
            ' selects the typed entry.
            .Filter = "File " & estfile.ToUpper & " (*." & estfile & ")|*." & estfile & "|Tutti i file (*.*)|*.*"
            .FilterIndex = 1
            .DefaultExt = estfile
            .InitialDirectory = g_dp.CartellaFile
            ' The file name box starts with the wildcard pattern of the extension.
            .FileName = "*." & estfile
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The path is split so the caller can show only the name in messages. The caller
                ' joins the two parts again with DirectorySeparatorChar.
                nomefile = IO.Path.GetFileName(.FileName)
                cartella = IO.Path.GetDirectoryName(.FileName)
                Return True
            End If
        End With
        ' On cancel, the ByRef arguments are left as the caller passed them.
        Return False
    End Function
    ''' <summary>
    ''' Lancia la finestra per la scelta della cartella di destinazione
    ''' </summary>
    ''' <param name="dlgop">Finestra di gestione sceta cartella</param>
    ''' <param name="cartella">Nome della cartella scelta</param>
    ''' <returns>Falso in caso di annullamento, Vero in caso contrario</returns>
    Friend Function ImpostaScegliCartella(ByVal dlgop As FolderBrowserDialog, ByRef cartella As String) As Boolean
        With dlgop
            .SelectedPath = g_dp.CartellaFile
            .ShowNewFolderButton = True
            ' A blank selection is treated as a cancel even when the user pressed OK.
            If .ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrWhiteSpace(.SelectedPath) Then
                cartella = .SelectedPath
                Return True
            End If
        End With
        Return False
    End Function
    ''' <summary>
    ''' Lancia la finestra per il savataggio del file e ne restituisce il nome e il percorso
    ''' </summary>
    ''' <param name="dlgop">Finestra di selezione del file</param>
    ''' <param name="estfile">Estensione del file</param>
    ''' <param name="nomefile">Nome del file scelto</param>
    ''' <returns>Falso in caso di annullamento, Vero in caso contrario</returns>
    Friend Function ImpostaSalvaFile(ByVal dlgop As SaveFileDialog, ByVal estfile As String, ByRef nomefile As String) As Boolean
        ' AddExtension appends DefaultExt when the typed name has no extension.
        dlgop.AddExtension = True
        With dlgop
            .Filter = "File " & estfile.ToUpper & " (*." & estfile & ")|*." & estfile
            .DefaultExt = estfile
            .FilterIndex = 1
            .InitialDirectory = g_dp.CartellaFile
            ' The proposed name is inifile followed by "_shape". The folder comes from
            ' g_dp.CartellaFile.
            .FileName = inifile & "_shape"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Unlike ImpostaApriFile, the full path is returned in a single string.
                nomefile = .FileName
                Return True
            End If
        End With
        Return False
    End Function

#End Region

#Region "Dati2D"

#Region "Profilo"

    ''' <summary>
    ''' Crea un profilo 3D a partire da un piano qualsiasi perpendicolare al piano XY.
    ''' Questa routine si occupa di trovare i triangoli intersecati e i relativi punti di intersezione,
    ''' per passare il controllo alla routine specifica.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="p0p">Punto inziale del piano</param>
    ''' <param name="p1p">Punto finale del piano (deve essere perpendicolare al piano XY)</param>
    ''' <returns>NULL in caso di errore, il profilo in ogni caso</returns>
    Private Function CreaProfilo2D(ByVal db As DBGeoMassi, ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByRef pori As G3dPunto) As GeoMassi.EstGeoMassiDatiProfilo2D
        ' Creo il piano orientato
        Dim vp0p1p As New G3dVettore(p0p, p1p)
        ' Errore, il piano non è definito correttamente
        If vp0p1p.Modulo2 <= 0.000001 Then Return Nothing
        ' Find the right vector
        Dim vpr As G3dVettore = vp0p1p.Ruotato(Math.PI / 2, G3dVettore.VersoreKz)
        ' Normalizzazione
        vpr.Versore()

        Dim lstp0 As New SDatVector(Of G3dPunto)        ' vertice i
        Dim lstp1 As New SDatVector(Of G3dPunto)        ' vertice l
        Dim lstit As New SDatVector(Of Integer)         ' numero triangolo
        ' Ciclo sui triangoli per verificare quali sono quelli interessati
        For i1 As Integer = 0 To db.ve2_nind - 1 Step 3
            ' Vertice i del triangolo
            Dim p0T As New G3dPunto(db.ve2_x(db.ve2_ind(i1)), db.ve2_y(db.ve2_ind(i1)), db.ve2_z(db.ve2_ind(i1)))
            ' Vertice l del triangolo
            Dim p2T As New G3dPunto(db.ve2_x(db.ve2_ind(i1 + 2)), db.ve2_y(db.ve2_ind(i1 + 2)), db.ve2_z(db.ve2_ind(i1 + 2)))
            ' Vertice j
            Dim p1T As New G3dPunto(db.ve2_x(db.ve2_ind(i1 + 1)), db.ve2_y(db.ve2_ind(i1 + 1)), db.ve2_z(db.ve2_ind(i1 + 1)))
            ' Cerco le intersezioni
            Dim p0ps As G3dPunto = Nothing
            Dim p1ps As G3dPunto = Nothing
            ' vpr is the plane direction rotated 90 degrees about Z, so it is the normal of the
            ' cutting plane. Only results of exactly 2 points become a segment. A plane that only
            ' touches a single vertex adds nothing.
            Dim nv As Integer = CreaProfilo2DInterseca(p0T, p2T, p1T, p0p, vpr, p0ps, p1ps)
            ' Aggiungo l'eventuale segmento intersecato
            If nv = 2 Then
                ' Verifico il corretto orientamento del segmento intersecato 
                If vp0p1p * (p1ps - p0ps) < 0 Then
                    Dim tmp As G3dPunto = p0ps
                    p0ps = p1ps
                    p1ps = tmp
                End If
                ' Aggiungo
                lstp0.Aggiungi(p0ps)
                lstp1.Aggiungi(p1ps)
                ' i1 steps through ve2_ind in groups of three, so i1 \ 3 is the triangle number.
                ' ve2_nind is read as a multiple of 3, because i1 + 2 is indexed directly.
                lstit.Aggiungi(i1 \ 3)
            End If
        Next
        ' Creo il profilo vero e proprio
        Dim tplPrf As Tuple(Of G2dPunto(), Integer(), G3dPunto) = CreaProfilo2DEsporta(db, p0p, p1p, lstp0, lstp1, lstit, 0.0#)
        ' Nothing here means no triangle was crossed, or the plane endpoints coincide.
        If tplPrf Is Nothing Then Return Nothing
        ' Creo la struttura
        Dim est2D As New GeoMassi.EstGeoMassiDatiProfilo2D(tplPrf.Item1.Length)
        ' Setto la  coordinata di origine (da sottrarre)
        pori = tplPrf.Item3
        ' Copio i dati
        For i1 As Integer = 0 To tplPrf.Item1.Length - 1
            ' Punter receives the ve2_iter value of the triangle under each point, not the
            ' triangle number.
            est2D.Punto(i1).VertX = tplPrf.Item1(i1).x
            est2D.Punto(i1).VertZ = tplPrf.Item1(i1).y
            est2D.Punto(i1).Punter = tplPrf.Item2(i1)
        Next
        Return est2D
    End Function
    ''' <summary>
    ''' Concatena i profili in un'unica struttura gestendo i punti di intersezione
    ''' </summary>
    ''' <param name="tpl">Lista dei profili da concatenare</param>
    ''' <returns>NULL in caso di errore, il profilo in ogni caso</returns>
    Private Function CreaProfilo2D(ByVal tpl As List(Of Tuple(Of G2dPunto(), Integer(), G3dPunto))) As GeoMassi.EstGeoMassiDatiProfilo2D
        ' Nessun profilo
        If tpl.Count < 1 Then Return Nothing
        ' Elenco i punti i triangoli
        Dim lstp0 As New List(Of G2dPunto)
        ' An empty list returns Nothing before any allocation.
        Dim lstit As New List(Of Integer)
        ' Ciclo linee profilo
        For i1 As Integer = 0 To tpl.Count - 1
            ' Se non è il primo profilo salto il primo punto (si sovrappone col precedente (non identico))
            Dim kst As Integer = If(i1 > 0, 1, 0)
            ' From the second piece onward the first point is skipped, because it repeats the last
            ' point of the previous piece. The x values are copied unchanged, so each piece must
            ' already carry its own offset along the line.
            For i2 As Integer = kst To tpl(i1).Item1.Length - 1
                lstp0.Add(tpl(i1).Item1(i2))
                lstit.Add(tpl(i1).Item2(i2))
            Next
        Next
        ' Creo il profilo vero e proprio
        Dim est2D As New GeoMassi.EstGeoMassiDatiProfilo2D(lstp0.Count)
        ' Copio i dati
        For i2 As Integer = 0 To lstp0.Count - 1
            est2D.Punto(i2).VertX = lstp0(i2).x
            est2D.Punto(i2).VertZ = lstp0(i2).y
            est2D.Punto(i2).Punter = lstit(i2)
        Next
        Return est2D
    End Function
    ''' <summary>
    ''' Cerca, su di un triangolo, le intersezioni con un piano
    ''' </summary>
    ''' <param name="pt1">Punto 1 del triangolo</param>
    ''' <param name="pt2">Punto 2 del triangolo</param>
    ''' <param name="pt3">Punto 3 del triangolo</param>
    ''' <param name="p0p">Punto iniziale del piano</param>
    ''' <param name="vnp">Versore normale al piano</param>
    ''' <param name="ps0">Primo punto trovato (Output)</param>
    ''' <param name="ps1">Secondo punto trovato (Output)</param>
    ''' <returns>Il numero di intersezioni 0..2</returns>
    Private Function CreaProfilo2DInterseca(ByVal pt1 As G3dPunto, ByVal pt2 As G3dPunto, ByVal pt3 As G3dPunto, _
                                            ByVal p0p As G3dPunto, ByVal vnp As G3dVettore, _
                                            ByRef ps0 As G3dPunto, ByRef ps1 As G3dPunto) As Integer
        ' Da ritornare
        Dim nI As Integer = 0
        ' Cerco segmento per segmento
        Dim ii As Integer = 0
        Dim ps As G3dPunto = Nothing
        ' Segmento 12
        ii = G3d.IntersecaSegmentoPiano(pt1, pt2, p0p, vnp, ps)
        ' A result of 2 is taken as the whole edge lying on the plane. Its two vertices become the
        ' segment and the remaining edges are not tested.
        If ii = 1 Then
            ps0 = ps
            nI += 1
        ElseIf ii = 2 Then
            ps0 = pt1
            ps1 = pt2
            nI = 2
        End If
        ' Se non ho ancora finito
        If nI < 2 Then
            ' Segmento 23
            ii = G3d.IntersecaSegmentoPiano(pt2, pt3, p0p, vnp, ps)
            ' The second single hit fills ps1, and the first always fills ps0. When fewer than two
            ' hits are found, ps1 keeps the value the caller passed in.
            If ii = 1 Then
                If nI = 0 Then
                    ps0 = ps
                Else
                    ps1 = ps
                End If
                nI += 1
            ElseIf ii = 2 Then
                ps0 = pt2
                ps1 = pt3
                nI = 2
            End If
        End If
        ' Se non ho ancora finito
        If nI < 2 Then
            ' Segmento 31
            ii = G3d.IntersecaSegmentoPiano(pt3, pt1, p0p, vnp, ps)
            If ii = 1 Then
                If nI = 0 Then
                    ps0 = ps
                Else
                    ps1 = ps
                End If
                nI += 1
            ElseIf ii = 2 Then
                ps0 = pt3
                ps1 = pt1
                nI = 2
            End If
        End If
        ' At most two points are reported. The third edge is tested only while fewer than two were
        ' found.
        Return nI
    End Function
    ''' <summary>
    ''' Crea un profilo 3D a partire da un piano qualsiasi perpendicolare al piano XY sui vertici intersecati
    ''' ed i relativi punti
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="p0p">Punto inziale del piano</param>
    ''' <param name="p1p">Punto finale del piano (deve essere perpendicolare al piano XY)</param>
    ''' <param name="lstp0">Lista dei vertici iniziali dei segmenti intersecati</param>
    ''' <param name="lstp1">Lista dei vertici finali dei segmenti intersecati</param>
    ''' <param name="lstit">Lista degli indici dei triangoli intersecati</param>
    ''' <param name="xori">Valore dell'origine sull'asse X</param>
    ''' <returns>NULL in caso di errore, il profilo in ogni caso</returns>
    Private Function CreaProfilo2DEsporta(ByVal db As DBGeoMassi, ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, _
                                          ByVal lstp0 As SDatVector(Of G3dPunto), ByVal lstp1 As SDatVector(Of G3dPunto), ByVal lstit As SDatVector(Of Integer), _
                                          ByVal xori As Double) As Tuple(Of G2dPunto(), Integer(), G3dPunto)
        ' Ho eventualmente finito
        If lstp0.Numero < 1 Then Return Nothing
        If lstp1.Numero < 1 Then Return Nothing
        If lstit.Numero < 1 Then Return Nothing
        ' Ceck sulle coordinate massime
        Dim vp0p1p As New G3dVettore(p0p, p1p)
        ' Errore, il piano non è definito correttamente
        If vp0p1p.Modulo2 <= 0.000001 Then Return Nothing
        ' Versore di avanzamento
        vp0p1p.Versore()
        ' uniformo la linea
        Dim lstp As New SDatVector(Of G3dPunto)
        Dim lstis As New SDatVector(Of Integer)
        ' Inserisco primo elemento come verso avanzamento
        Dim app1 As Double = (lstp0.Elemento(0) - G3dPunto.Zero) * vp0p1p
        Dim app2 As Double = (lstp1.Elemento(0) - G3dPunto.Zero) * vp0p1p
        If app2 > app1 Then
            lstp.Aggiungi(lstp0.Elemento(0))
            lstp.Aggiungi(lstp1.Elemento(0))
        Else
            lstp.Aggiungi(lstp1.Elemento(0))
            lstp.Aggiungi(lstp0.Elemento(0))
        End If
        lstis.Aggiungi(lstit.Elemento(0))
        lstp0.Elimina(0)
        lstp1.Elimina(0)
        lstit.Elimina(0)
        ' Ciclo sugli altri fino ad esaurimento
        While lstp0.Numero > 0
            ' Setto come vuoto (non dovrebbe accadere)
            Dim id1 As Integer = -1
            ' Ciclo linee profilo
            For i1 As Integer = 0 To lstp0.Numero - 1
                ' Calcolo la distanza dai punti
                Dim d01 As Double = G3d.DistanzaPuntoPunto(lstp.Elemento(lstp.Numero - 1), lstp0.Elemento(i1))
                Dim d02 As Double = G3d.DistanzaPuntoPunto(lstp.Elemento(lstp.Numero - 1), lstp1.Elemento(i1))
                ' A segment whose two endpoints both touch the tail has zero length. It is dropped
                ' without adding a point, but it still counts as a match, so the loop goes on.
                If d01 <= 0.000001 AndAlso d02 <= 0.000001 Then
                    ' Elimina un eventuale doppione
                    id1 = i1
                    Exit For
                ElseIf d01 <= 0.000001 Then
                    ' Aggiunge il punto finale
                    lstp.Aggiungi(lstp1.Elemento(i1))
                    lstis.Aggiungi(lstit.Elemento(i1))
                    id1 = i1
                    Exit For
                ElseIf d02 <= 0.000001 Then
                    ' Aggiunge il punto iniziale
                    lstp.Aggiungi(lstp0.Elemento(i1))
                    lstis.Aggiungi(lstit.Elemento(i1))
                    id1 = i1
                    Exit For
                End If
                ' Calcolo la distanza dai punti
                d01 = G3d.DistanzaPuntoPunto(lstp.Elemento(0), lstp0.Elemento(i1))
                d02 = G3d.DistanzaPuntoPunto(lstp.Elemento(0), lstp1.Elemento(i1))
                If d01 <= 0.000001 AndAlso d02 <= 0.000001 Then
                    ' Elimina un eventuale doppione
                    id1 = i1
                    Exit For
                ElseIf d01 <= 0.000001 Then
                    ' Aggiunge il punto finale
                    lstp.Inserisci(lstp1.Elemento(i1), 0)
                    lstis.Inserisci(lstit.Elemento(i1), 0)
                    id1 = i1
                    Exit For
                ElseIf d02 <= 0.000001 Then
                    ' Aggiunge il punto iniziale
                    lstp.Inserisci(lstp0.Elemento(i1), 0)
                    lstis.Inserisci(lstit.Elemento(i1), 0)
                    id1 = i1
                    Exit For
                End If
            Next
            ' Se non trovo strade d'un colpo per tutti abbandono il profilo (in uscita sarà troncato, pazienza!)
            If id1 < 0 Then Exit While
            ' Elimino dalla lista temporanea
            lstp0.Elimina(id1)
            lstp1.Elimina(id1)
            lstit.Elimina(id1)
        End While
        ' Devo tornare a zero per chiudere meglio il profilo (addendo in punta il punto di partenza)
        lstis.Aggiungi(lstis.Elemento(lstis.Numero - 1))
        ' Carico le strutture del profilosu informazioni da passare per esterni (la coordinata X incrementale dalla linea profilo)
        Dim ps0 As New G3dPunto(lstp.Elemento(0).x, lstp.Elemento(0).y, 0.0#)
        ' lstp holds one point more than the segments used, while lstis holds one triangle per
        ' segment. The last triangle index was repeated just above so both arrays have the same
        ' length. Entry i then refers to the segment that starts at point i.
        Dim ps() As G2dPunto = New G2dPunto(lstp.Numero - 1) {}
        Dim pi() As Integer = New Integer(lstp.Numero - 1) {}
        For i1 As Integer = 0 To lstp.Numero - 1
            ' x is the distance along the unit direction from the first chain point, taken at z =
            ' 0, plus xori. For example, start (100, 200), point (103, 204, 50) and direction
            ' (0.6, 0.8, 0) give Dloc = 1.8 + 3.2 = 5. The 2D y holds the elevation z.
            Dim Dloc As Double = (lstp.Elemento(i1) - ps0) * vp0p1p
            ps(i1).x = xori + Dloc
            ps(i1).y = lstp.Elemento(i1).z
            pi(i1) = db.ve2_iter(lstis.Elemento(i1))
        Next
        ' Ritorno la tupla
        Return Tuple.Create(Of G2dPunto(), Integer(), G3dPunto)(ps, pi, ps0)
    End Function

#End Region

#Region "Distacchi"

    ''' <summary>
    ''' Crea un distacco 2D partendo dalla struttura di base.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="izd">Indice del distacco</param>
    ''' <param name="vpp">Versore principale</param>
    ''' <returns>Il distacco costruito parzialmente</returns>
    Private Function CreaDisgaggio2DBase(ByVal db As DBGeoMassi, ByVal izd As Integer, ByVal vpp As G3dVettore?) As GeoMassi.EstGeoMassiDatiDisgaggio2D
        Dim disg As New GeoMassi.EstGeoMassiDatiDisgaggio2D
        ' Tipo distacco
        Select Case db.zd2_tipo(izd)
            Case Module1Glob.TipoDistacco.Punto
                disg.Tipo = GeoMassi.EstGeoMassiDatiDisgaggio2D.TipoArea.Puntuale
            Case Else
                disg.Tipo = GeoMassi.EstGeoMassiDatiDisgaggio2D.TipoArea.Areale
        End Select
        ' Attivo
        disg.Attivo = db.zd2_att(izd)
        ' Descrizione
        disg.Descrizione = db.zd3_nome_zona_(izd)
        ' Colore 0
        disg.Colore0 = db.zd2_col0(izd)
        ' Colore 1
        disg.Colore1 = db.zd2_col1(izd)
        ' Punto rappresentativo
        disg.Pv = db.zd2_di_pv(izd)
        ' Media del diametro
        disg.D = db.zd2_di_d(izd)
        ' Sdev del diametro
        disg.DSdev = db.zd2_di_d_sdev(izd)
        ' Numero
        If Not db.zd2_att(izd) Then
            ' An inactive zone keeps all its other data but gets a block count of zero.
            disg.Numero = 0
        Else
            disg.Numero = db.zd2_di_nro(izd)
        End If
        ' Velocità orizzontale media
        Dim gvel As New G3dVettore(db.zd2_di_velx(izd), db.zd2_di_vely(izd), 0.0) ' Solo la componente XY nel piano
        ' With a direction, VelH is the signed component of the horizontal velocity along the
        ' profile, negative when the velocity points backward. Without one, it is the horizontal
        ' magnitude. For example, velocity (3, 4) and direction (1, 0) give 3, and with no
        ' direction they give 5.
        If vpp.HasValue Then
            disg.VelH = gvel * vpp.Value
        Else
            disg.VelH = gvel.Modulo
        End If
        ' Sdev Velocità orizzontale 
        gvel = New G3dVettore(db.zd2_di_velx_sdev(izd), db.zd2_di_vely_sdev(izd), 0.0) ' Solo la componente XY nel piano
        ' With a direction, the standard deviation components are combined as independent
        ' dispersions along the profile, so the value is never negative.
        If vpp.HasValue Then
            Dim vdx As Double = vpp.Value * New G3dVettore(1.0, 0.0, 0.0)
            Dim vdy As Double = vpp.Value * New G3dVettore(0.0, 1.0, 0.0)
            disg.VelHSdev = Math.Sqrt((db.zd2_di_velx_sdev(izd) * vdx) ^ 2 + (db.zd2_di_vely_sdev(izd) * vdy) ^ 2)
        Else
            disg.VelHSdev = gvel.Modulo
        End If
        ' Velocità verticale media
        disg.VelV = db.zd2_di_velz(izd)
        ' Sdev Velocità verticale 
        disg.VelVSdev = db.zd2_di_velz_sdev(izd)
        Return disg
    End Function
    ''' <summary>
    ''' Crea un distacco 2D partendo da un Profilo (già creato) e dai dati del distacco.
    ''' Il distacco è proiettato sul profilo giacendo su di un piano parallelo e può essere volant.
    ''' Il distacco deve essere attivo per poter essere rappresentato e importato.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="izd">Indice del distacco</param>
    ''' <param name="p0p">Punto inziale del piano</param>
    ''' <param name="p1p">Punto finale del piano (deve essere perpendicolare al piano XY)</param>
    ''' <param name="pori">Punto di origine del profilo</param>
    ''' <returns>Il distacco o NULL se il distacco giace su di un piano non orientato correttamente</returns>
    Private Function CreaDisgaggio2D(ByVal db As DBGeoMassi, ByVal izd As Integer, _
                                     ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByVal pori As G3dPunto, _
                                     ByVal xori As Double) As GeoMassi.EstGeoMassiDatiDisgaggio2D
        ' Calcolo le coordinate del distacco
        ' Creo il piano orientato
        Dim vp0p1p As New G3dVettore(p0p, p1p)
        ' Errore, il piano non è definito correttamente
        If vp0p1p.Modulo2 <= 0.000001 Then Return Nothing
        ' Find the right vector
        Dim vpr As G3dVettore = vp0p1p.Ruotato(Math.PI / 2, G3dVettore.VersoreKz)
        ' Normalizzazione
        vp0p1p.Versore() ' Direzioni
        ' Both vectors are normalized before the base structure is built. VelH is projected on
        ' vp0p1p, and the projections below use vpr as a unit normal.
        vpr.Versore() ' Normale
        ' Struttura
        Dim disg As GeoMassi.EstGeoMassiDatiDisgaggio2D = CreaDisgaggio2DBase(db, izd, vp0p1p)
        ' Distacco p0
        Dim p0 As New G3dPunto(db.zd2_x0(izd), db.zd2_y0(izd), db.zd2_z0(izd))
        ' The zone ends are projected onto the cutting plane. Their x is measured in the same
        ' frame as the profile, from pori plus xori, so they line up with the terrain points.
        G3d.ProiettaPuntoSuPiano(p0, p0p, vpr, p0)
        ' Distacco p1
        Dim p1 As New G3dPunto(db.zd2_x1(izd), db.zd2_y1(izd), db.zd2_z1(izd))
        G3d.ProiettaPuntoSuPiano(p1, p0p, vpr, p1)
        ' Vettori finali
        disg.X0 = xori + (p0 - pori) * vp0p1p
        disg.Z0 = p0.z
        disg.X1 = xori + (p1 - pori) * vp0p1p
        disg.Z1 = p1.z
        Return disg
    End Function
    ''' <summary>
    ''' Crea un distacco 2D partendo da un insieme di Punti 3D calcolati.
    ''' Il distacco è proiettato sul profilo giacendo su di un piano parallelo e può essere volant.
    ''' Il distacco deve essere attivo per poter essere rappresentato e importato.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="izd">Indice del distacco</param>
    ''' <param name="pi">Insieme dei punti 3D</param>
    ''' <returns>Il distacco o NULL se il distacco giace su di un piano non orientato correttamente</returns>
    Private Function CreaDisgaggio2D(ByVal db As DBGeoMassi, ByVal izd As Integer, _
                                     ByVal pi() As G3dPunto) As GeoMassi.EstGeoMassiDatiDisgaggio2D
        ' Ho eventualmente finito
        If pi.Length < 2 Then Return Nothing
        ' Struttura
        Dim disg As GeoMassi.EstGeoMassiDatiDisgaggio2D = CreaDisgaggio2DBase(db, izd, Nothing)
        ' Cerco i due punti rappresentativi
        Dim dist0 As Double = Double.PositiveInfinity
        Dim dist1 As Double = Double.PositiveInfinity
        Dim Sloc As Double = 0
        ' Ciclo sui punti
        For i1 As Integer = 0 To pi.Length - 2
            ' Creo il piano per ciascun segmento
            Dim gvel As New G3dVettore(pi(i1), pi(i1 + 1))
            ' A degenerate segment still adds its length to Sloc, so later x values stay measured
            ' along the full polyline.
            If gvel.Modulo2 <= 0.000001 Then
                Sloc += G3d.DistanzaPuntoPunto(pi(i1), pi(i1 + 1)) : Continue For
            End If
            Dim vpr As G3dVettore = gvel.Ruotato(Math.PI / 2, G3dVettore.VersoreKz)
            ' Normalizzazione
            gvel.Versore()
            vpr.Versore()
            ' Punto prima distacco
            Dim p0 As New G3dPunto(db.zd2_x0(izd), db.zd2_y0(izd), db.zd2_z0(izd))
            Dim pz0 As G3dPunto = p0
            G3d.ProiettaPuntoSuPiano(p0, pi(i1), vpr, pz0)
            ' Punto seconda distacco
            Dim p1 As New G3dPunto(db.zd2_x1(izd), db.zd2_y1(izd), db.zd2_z1(izd))
            Dim pz1 As G3dPunto = p1
            G3d.ProiettaPuntoSuPiano(p1, pi(i1), vpr, pz1)
            ' Approssimazioni
            Dim d0 As Double = G3d.DistanzaPuntoPunto2(p0, pz0)
            Dim d1 As Double = G3d.DistanzaPuntoPunto2(p1, pz1)
            ' Elementi finali
            If d0 < dist0 Then
                dist0 = d0
                disg.X0 = Sloc + ((p0 - pi(i1)) * gvel)
                disg.Z0 = p0.z
            End If
            If d1 < dist1 Then
                dist1 = d1
                disg.X1 = Sloc + ((p1 - pi(i1)) * gvel)
                disg.Z1 = p1.z
            End If
            Sloc += G3d.DistanzaPuntoPunto(pi(i1), pi(i1 + 1))
        Next
        Return disg
    End Function

#End Region

#Region "Barriere"

    ''' <summary>
    ''' Crea un barriera 2D partendo dalla struttura di base.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="ibr">Indice della barriera</param>
    ''' <returns>La barriera costruita parzialmente</returns>
    Private Function CreaBarriera2DBase(ByVal db As DBGeoMassi, ByVal ibr As Integer) As GeoMassi.EstGeoMassiDatiBarriera2D
        Dim barr As New GeoMassi.EstGeoMassiDatiBarriera2D
        ' Attivo
        barr.Attiva = db.ba2_att(ibr)
        ' Indici
        If Not db.ba2_att(ibr) Then
            ' An inactive barrier is still built, but with Sel and Mel set to zero.
            barr.Sel = 0
            barr.Mel = 0
        Else
            barr.Sel = db.ba2_Sel(ibr)
            barr.Mel = db.ba2_Mel(ibr)
        End If
        ' Zona superiore
        barr.ZonaSup = db.ba2_pzs(ibr)
        barr.CoeSup0 = db.ba2_cs0(ibr)
        barr.CoeSup1 = db.ba2_cs1(ibr)
        ' Descrizione
        barr.Descrizione = db.ba3_nome_barriera_(ibr)
        ' Verifica
        barr.Verifica = CInt(db.ba2_veri(ibr))
        ' Indice della tabella dei coefficienti correnti
        barr.IndCoeff = db.ba2_ifs(ibr)
        Return barr
    End Function
    ''' <summary>
    ''' Crea una barriera 2D partendo da un Profilo (già creato) e dai dati della barriera.
    ''' La barriera è proiettata sul profilo giacendo su di un piano parallelo e può essere volante.
    ''' La barriera deve essere attiva per poter essere rappresentata e importata.
    ''' </summary>
    ''' <param name="db">Progetto</param>
    ''' <param name="ibr">Indice della barriera</param>
    ''' <param name="p0p">Punto inziale del piano</param>
    ''' <param name="p1p">Punto finale del piano (deve essere perpendicolare al piano XY)</param>
    ''' <param name="pori">Punto di origine del profilo</param>
    ''' <returns>La barriera o NULL se la barriera non interseca il profilo</returns>
    Private Function CreaBarriera2D(ByVal db As DBGeoMassi, ByVal ibr As Integer, _
                                    ByVal p0p As G3dPunto, ByVal p1p As G3dPunto, ByVal pori As G3dPunto, _
                                    ByVal xori As Double) As GeoMassi.EstGeoMassiDatiBarriera2D
        ' Calcolo le coordinate della barriera
        ' Creo il piano orientato
        Dim vp0p1p As New G3dVettore(p0p, p1p)
        ' Errore, il piano non è definito correttamente
        If vp0p1p.Modulo2 <= 0.000001 Then Return Nothing
        ' Find the right vector
        Dim vpr As G3dVettore = vp0p1p.Ruotato(Math.PI / 2, G3dVettore.VersoreKz)
        ' Normalizzazione
        vp0p1p.Versore() ' Direzioni
        vpr.Versore() ' Normale
        ' Ciclo sui segmenti che compongono la barriera
        For i1 As Integer = 0 To db.ba2_npt(ibr) - 2
            ' Segmento della base
            Dim x0, y0, z0 As Double
            Dim x1, y1, z1 As Double
            db.ba3_base_barriera_(ibr, i1, x0, y0, z0, x1, y1, z1)
            ' Segmento della sommità
            Dim xs0 As Double = x0, ys0 As Double = y0, zs0 As Double = z0
            Dim xs1 As Double = x1, ys1 As Double = y1, zs1 As Double = z1
            db.ba3_sommita_barriera(ibr, i1, xs0, ys0, zs0, xs1, ys1, zs1)
            ' Primo vertice base
            Dim p0b As New G3dPunto(x0, y0, z0)
            ' Secondo vertice  base
            Dim p1b As New G3dPunto(x1, y1, z1)
            ' Intersecassione dell'oggetto
            Dim p0s As G3dPunto = Nothing
            ' Only a single crossing counts. A base segment lying in the plane, which gives 2, is
            ' skipped.
            Dim nI As Integer = G3d.IntersecaSegmentoPiano(p0b, p1b, p0p, vpr, p0s)
            If nI = 1 Then
                Dim p0bs As New G3dPunto(xs0, ys0, zs0)
                Dim p1bs As New G3dPunto(xs1, ys1, zs1)
                Dim p1s As G3dPunto = Nothing
                Dim nIs As Integer = G3d.IntersecaSegmentoPiano(p0bs, p1bs, p0p, vpr, p1s)
                If nIs = 1 Then
                    Dim barr As GeoMassi.EstGeoMassiDatiBarriera2D = CreaBarriera2DBase(db, ibr)
                    ' X0/Z0 come from the base crossing and X1/Z1 from the top crossing. Both use
                    ' the profile frame: distance from pori along the direction, plus xori.
                    barr.X0 = xori + (p0s - pori) * vp0p1p
                    barr.Z0 = p0s.z
                    barr.X1 = xori + (p1s - pori) * vp0p1p
                    barr.Z1 = p1s.z
                    Return barr
                End If
            End If
        Next
        Return Nothing
    End Function

#End Region

#End Region

End Module
