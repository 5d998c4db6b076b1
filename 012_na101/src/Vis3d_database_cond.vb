' Keeps a global, in-memory store of 3D extrusions and their 2D cross-sections in parallel
' fixed-size arrays, with counters that mark how many leading slots are valid. Callers reset the
' store, add extrusions that point at section slots, and fill section slots through shape
' routines. The shape routines check the slot index and the sizes, write vertices and corner
' radii, and may move the section's origin. vis3d_db_50_sezione_puntatore_ reuses an identical
' section that is already stored. Save writes one keyed record per value, and load feeds each line
' through a chain of key matchers. Errors go to message boxes, and a ritorno flag of 1 or 0
' reports success or failure.
Imports System.IO
Imports na101.VarBan
Imports na101.v2d.op_vett_piani_cond

Module Vis3d_database_cond

    '    *********************************************
    '   *          Ver 20.00 del 22-01-2016         *
    '  *    Dimensioni di questo database Vis3d    *
    ' *********************************************
    Public Const VIS3D_DB_30_RELEASE_QUEST_FILE As Double = 1
    Public Const VIS3D_DB_TITOLPROG As String = "VISUALIZZATORE 3D"


    ''' <summary>
    ''' Extrusion arrays use this value as their upper bound, so each has 1001 slots (0..1000). The
    ''' insert routine refuses new extrusions once the count reaches 1000, so it fills slots 0..999
    ''' only.
    ''' </summary>
    Public Const VIS3D_DB_30_MAXESTRUSI As Integer = 1000
    ''' <summary>
    ''' Section arrays have 51 slots (0..50). The shape routines accept only indexes 0..49, while
    ''' the lookup routine compares against index sezioni_numero, which can be 50.
    ''' </summary>
    Public Const VIS3D_DB_30_MAXSEZIONI As Integer = 50
    ''' <summary>
    ''' Also used as the retry bound in the waiting save (i from 0 to 10, eleven attempts) and as
    ''' the edge-midpoint code 10 in the triangle routine, so changing it changes both of those.
    ''' </summary>
    Public Const VIS3D_DB_30_MAXCONTORNI As Integer = 10
    ''' <summary>
    ''' Largest vertex count per contour, checked by the generic and polyline routines. Each vertex
    ''' array has 201 slots per contour because of the inclusive upper bound.
    ''' </summary>
    Public Const VIS3D_DB_30_MAXVERTICI As Integer = 200

    '  ********************************
    ' * Tolleranze e valori di default   *
    '  ********************************
    Public vis3d_db_34_curvi_maxdimen As Double = 10
    Public vis3d_db_34_curvi_maxconci As Integer = 50 'punti massimo concio
    Public vis3d_db_34_curvi_minconci As Integer = 10 'punti minimo concio

    '  ******************************************************************
    ' * SEZIONE 1:                                                     *
    ' * Database generale relativo a tutti gli oggetti, sia estrusi    *
    ' * che esistenti ( a fecontorni) che sagome-sezioni.              *
    ' * Per uno stesso oggetto in genere esistono diversi records      *
    ' * relativi ad esso; ad esempio:                                  *
    ' *  - il generico estruso (che inizia lungo tutta la lunghezza)   *
    ' *  - lo stesso estruso, parzializzato in alcuni tratti           *
    ' *    eventualmente collegati da strutture variabili relative     *
    ' *    ad un estruso.                                              *
    ' *  - zoccoli o porzioni di pareti relative a un estruso         *
    '  ******************************************************************
    Public vis3d_db_34_origine As String 'viene registrato il nomprog del programma chiamante

    ''' <summary>
    ''' View angles and distance of the viewer. vis3d_db_50_reset sets them, by default to 30, 30
    ''' and 5, and they are the first three values saved.
    ''' </summary>
    Public vis3d_db_31_visual_alfa, vis3d_db_31_visual_beta, vis3d_db_31_visual_dist As Double
    ''' <summary>
    ''' Number of valid extrusion slots. Every save loop and every insert uses it, so only indexes
    ''' 0..count-1 are meaningful.
    ''' </summary>
    Public vis3d_db_31_estrusi_numero As Integer

    ''' <summary>
    ''' Per-extrusion integers at the same index. punse1 and punse2 hold the values passed by the
    ''' caller (punse2 defaults to -1), and the three col* fields default to 1 except collat, which
    ''' is required.
    ''' </summary>
    Public vis3d_db_31_estrusi_tipo(VIS3D_DB_30_MAXESTRUSI), vis3d_db_31_estrusi_punse1(VIS3D_DB_30_MAXESTRUSI), vis3d_db_31_estrusi_punse2(VIS3D_DB_30_MAXESTRUSI), vis3d_db_31_estrusi_colini(VIS3D_DB_30_MAXESTRUSI), vis3d_db_31_estrusi_colfin(VIS3D_DB_30_MAXESTRUSI), vis3d_db_31_estrusi_collat(VIS3D_DB_30_MAXESTRUSI) As Integer
    ''' <summary>
    ''' Per-extrusion orientation value, stored as passed and written to the file without any
    ''' conversion.
    ''' </summary>
    Public vis3d_db_31_estrusi_orient(VIS3D_DB_30_MAXESTRUSI) As Double
    ''' <summary>
    ''' Three points per extrusion, with the second index 0..2 for the three coordinates. coord3 is
    ''' all zeros when no third point is given.
    ''' </summary>
    Public vis3d_db_31_estrusi_coord1(VIS3D_DB_30_MAXESTRUSI, 2), vis3d_db_31_estrusi_coord2(VIS3D_DB_30_MAXESTRUSI, 2), vis3d_db_31_estrusi_coord3(VIS3D_DB_30_MAXESTRUSI, 2) As Double
    ''' <summary>
    ''' rotaz1 receives the arguments rotaz0_Z/rotaz0_Y and rotaz2 receives rotaz1_Z/rotaz1_Y, so
    ''' the array names are offset by one from the parameter names.
    ''' </summary>
    Public vis3d_db_31_estrusi_rotaz1(VIS3D_DB_30_MAXESTRUSI, 1), vis3d_db_31_estrusi_rotaz2(VIS3D_DB_30_MAXESTRUSI, 1) As Double ' rotaz ad indice 0=Z , 1=Y

    ''' <summary>
    ''' Free-text description per extrusion. It is saved but plays no part in any comparison.
    ''' </summary>
    Public vis3d_db_31_estrusi_descri(VIS3D_DB_30_MAXESTRUSI) As String

    '  *************************************************************
    ' * SEZIONE 3                                                 *
    ' * Database relativo a Sagome e sezioni.                     *
    ' * Analogamente a quanto fatto sopra una sagoma può essere  *
    ' * composta di piu' forme. Ad ognuno corrisponde un          *
    ' * contorno                                                  *
    '  **************************************************************
    Public vis3d_db_31_sezioni_numero As Integer = 0
    ''' <summary>
    ''' Section description. vis3d_db_51_sezione_uguali_ ignores it, so two sections that differ
    ''' only in description count as the same.
    ''' </summary>
    Public vis3d_db_31_sezioni_descr(VIS3D_DB_30_MAXSEZIONI) As String
    ''' <summary>
    ''' Shape label such as "CASSONE" or "TUBO_CIRCOLARE". It is the first field compared when
    ''' looking for duplicates, so the same geometry under different labels is stored twice.
    ''' </summary>
    Public vis3d_db_31_sezioni_tipo(VIS3D_DB_30_MAXSEZIONI) As String
    ''' <summary>
    ''' Number of contours used by each section, from 1 to the contour maximum. The rectangle-like
    ''' shapes use 1, while the hollow box and the tube use 2.
    ''' </summary>
    Public vis3d_db_31_sezioni_nroCon(VIS3D_DB_30_MAXSEZIONI) As Integer
    ''' <summary>
    ''' Vertex count of each contour of each section. Every loop over vertices stops at this count,
    ''' so leftover values beyond it are ignored.
    ''' </summary>
    Public vis3d_db_31_sezioni_nroVer(VIS3D_DB_30_MAXSEZIONI, VIS3D_DB_30_MAXCONTORNI) As Integer
    ''' <summary>
    ''' Z coordinate of each vertex, indexed by section, contour and vertex.
    ''' </summary>
    Public vis3d_db_31_sezioni_Zver(VIS3D_DB_30_MAXSEZIONI, VIS3D_DB_30_MAXCONTORNI, VIS3D_DB_30_MAXVERTICI) As Double
    ''' <summary>
    ''' Y coordinate of each vertex, with the same indexing as the Z array.
    ''' </summary>
    Public vis3d_db_31_sezioni_Yver(VIS3D_DB_30_MAXSEZIONI, VIS3D_DB_30_MAXCONTORNI, VIS3D_DB_30_MAXVERTICI) As Double
    ''' <summary>
    ''' Radius attached to each vertex. It is 0 for sharp corners, and the tube's inner contour
    ''' stores it negated.
    ''' </summary>
    Public vis3d_db_31_sezioni_Rver(VIS3D_DB_30_MAXSEZIONI, VIS3D_DB_30_MAXCONTORNI, VIS3D_DB_30_MAXVERTICI) As Double

    '  ********************************************
    ' * Tolleranze in geometria                    *
    '  ********************************************
    Private Const NULLOLOC_generico As Double = 0.0000001
    ''' <summary>
    ''' Smallest size accepted for diameters, sides and radii in the shape routines. The smaller
    ''' NULLOLOC_generico (1e-7) is the per-coordinate tolerance when two sections are compared.
    ''' </summary>
    Private Const NULLOLOC_geometria As Double = 0.0001

    '  *****************************************************
    ' *  Salvataggio database: scrive il database          *
    ' *  ritorno=0: errore in scrittura su file           *
    ' *  tentativi:                                       *
    ' *     ritenta fino a 11 volte con pausa di 100      *
    ' *     millisec; all'ultimo tentativo visualizza     *
    ' *     l'errore                                      *
    '  *****************************************************
    Public Sub vis3d_db_50_salvadatabas_conattesa(ByVal nomfil As String, ByRef ritorno As Integer)

        Dim i As Integer
        ' Starts at 0 so that failed attempts stay silent until the last one is reached.
        Dim visualizzaerrore As Integer = 0

        ritorno = 1
        ' Runs i from 0 to 10, eleven attempts in all, and leaves at the first attempt that
        ' returns ritorno = 1.
        For i = 0 To VIS3D_DB_30_MAXCONTORNI
            ' Each call rewrites the whole file from the beginning, so a later attempt never
            ' appends to output left by an earlier one.
            Call vis3d_db_50_salvadatabase(nomfil, ritorno, visualizzaerrore)
            If (ritorno = 1) Then Exit Sub
            ' After the attempt with i = 9 fails, the flag is raised, so only the final attempt (i
            ' = 10) shows its error box. If that attempt also fails, ritorno stays 0.
            If (i = (VIS3D_DB_30_MAXCONTORNI - 1)) Then visualizzaerrore = 1
            ' Waits between attempts. The wait also runs after the last failed attempt, before the
            ' loop ends.
            Call pausa_processo(100)
        Next i
        MsgBox(CStr(i))

    End Sub
    '   **********************************************************
    '  *  Scrittura FILE database 3D a caratteri: scrive tutto  *
    '   **********************************************************
    Public Sub vis3d_db_50_salvadatabase(ByVal nomfil As String, ByRef ritorno As Integer, Optional ByVal visualizzaerrore As Integer = 1)
        ' ia walks sections or extrusions, ib walks coordinates, rotations or contours, and ic
        ' walks vertices.
        Dim ia, ib, ic As Integer
        Try

            ' Set before the file is opened, so any exception caught below turns it into 0.
            ritorno = 1

            ' StreamWriter(path) creates the file or overwrites an existing one, so the saved file
            ' holds only what this call writes.
            Using Writer As New StreamWriter(nomfil)

                '  prima riga di quest base dati
                Writer.WriteLine(Vis3d_db_52_salvaFilePrimaRiga_("file_vis3d", "non_presente", "non_presente", VIS3D_DB_30_RELEASE_QUEST_FILE))

                ' View parameters are written first, one record each, after the header.
                Call SalvaDatoFile(Writer, vis3d_db_31_visual_alfa, "visual_alfa")
                Call SalvaDatoFile(Writer, vis3d_db_31_visual_beta, "visual_beta")
                Call SalvaDatoFile(Writer, vis3d_db_31_visual_dist, "visual_dist")


                ' The count is written before the records it covers, which lets a reader know how
                ' many extrusion slots follow.
                Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_numero, "estrusi_numero")

                ' Writes 21 records per extrusion: 8 scalars, 9 coordinates and 4 rotation angles.
                ' Keys carry the index through Str, which puts a leading space before non-negative
                ' numbers, so index 3 gives "estrusi_tipo 3".
                For ia = 0 To vis3d_db_31_estrusi_numero - 1
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_tipo(ia), "estrusi_tipo" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_punse1(ia), "estrusi_punse1" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_punse2(ia), "estrusi_punse2" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_orient(ia), "estrusi_orient" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_colini(ia), "estrusi_colini" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_colfin(ia), "estrusi_colfin" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_collat(ia), "estrusi_collat" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_descri(ia), "estrusi_descri" & Str(ia))
                    ' Three components for each of the three points. For ia = 3 and ib = 2 the key
                    ' is "estrusi_coord1 3 2".
                    For ib = 0 To 2
                        Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_coord1(ia, ib), "estrusi_coord1" & Str(ia) & Str(ib))
                        Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_coord2(ia, ib), "estrusi_coord2" & Str(ia) & Str(ib))
                        Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_coord3(ia, ib), "estrusi_coord3" & Str(ia) & Str(ib))
                    Next ib

                    ' Two angles per end, index 0 for Z and 1 for Y, in the same layout as the
                    ' rotation arrays.
                    For ib = 0 To 1
                        Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_rotaz1(ia, ib), "estrusi_rotaz1" & Str(ia) & Str(ib))
                        Call SalvaDatoFile(Writer, vis3d_db_31_estrusi_rotaz2(ia, ib), "estrusi_rotaz2" & Str(ia) & Str(ib))
                    Next ib

                Next ia

                '**********************************************
                ' terza sezione
                '**********************************************

                Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_numero, "sezioni_numero")

                ' Each section writes 3 records, then one vertex count per contour and 3 records
                ' per vertex. A rectangle therefore takes 3 + 1 + 4×3 = 16 lines.
                For ia = 0 To vis3d_db_31_sezioni_numero - 1
                    Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_descr(ia), "sezioni_descr" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_tipo(ia), "sezioni_tipo" & Str(ia))
                    Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_nroCon(ia), "sezioni_nroCon" & Str(ia))
                    ' Only contours below nroCon and vertices below nroVer are written. A key
                    ' example is "sezioni_ZVer 2 1 5" for section 2, contour 1, vertex 5.
                    For ib = 0 To (vis3d_db_31_sezioni_nroCon(ia) - 1)
                        Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_nroVer(ia, ib), "sezioni_nroVer" & Str(ia) & Str(ib))
                        For ic = 0 To (vis3d_db_31_sezioni_nroVer(ia, ib) - 1)
                            Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_Zver(ia, ib, ic), "sezioni_ZVer" & Str(ia) & Str(ib) & Str(ic))
                            Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_Yver(ia, ib, ic), "sezioni_YVer" & Str(ia) & Str(ib) & Str(ic))
                            Call SalvaDatoFile(Writer, vis3d_db_31_sezioni_Rver(ia, ib, ic), "sezioni_RVer" & Str(ia) & Str(ib) & Str(ic))
                        Next ic
                    Next ib
                Next ia
                ' Closes the file before the Using block disposes the writer. A second close
                ' through Dispose has no further effect.
                Writer.Close()
            End Using
        Catch ex As System.Exception
            ' The error box appears only when visualizzaerrore is 1 (the default). The waiting
            ' save passes 0 for its early attempts.
            If (visualizzaerrore = 1) Then
                MsgBox("Errore in scrittura del file " & nomfil & vbCr & _
                       "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            End If
            ' 0 tells the caller the write failed. The file may already have been created or
            ' truncated by the writer.
            ritorno = 0
            Exit Sub
        End Try

    End Sub
    '   *******************************
    '  *  Lettura FILE database 3D   *
    '   *******************************
    Public Sub vis3d_db_50_leggidatabase(ByVal nomfil As String, ByRef ritorno As Integer, Optional ByVal visualizzaerrore As Integer = 1)
        ' Starts non-Nothing so the loop body runs at least once.
        Dim riga As String = ""


        ' The store is not cleared first. Counters and array cells keep their earlier values
        ' unless a matching line overwrites them, so fields missing from the file keep their
        ' previous values.
        ritorno = 1

        Try
            ' An exception while opening or reading jumps to the Catch block, which reports it and
            ' sets ritorno to 0.
            Using Reader As New StreamReader(nomfil)
                ' The test runs before ReadLine, so the Nothing returned at end of file also goes
                ' once through the matcher chain before the loop stops.
                Do While Not riga Is Nothing

                    ' Each line is offered to the matchers in order, and the first that returns 1
                    ' handles it. Lines that no key matches, including the header, fall to the
                    ' empty Else and are skipped.
                    riga = Reader.ReadLine

                    'prima sezione

                    If recordfiledatAssegna_(riga, vis3d_db_31_visual_alfa, "visual_alfa") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_visual_beta, "visual_beta") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_visual_dist, "visual_dist") = 1 Then


                        'seconda sezione

                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_numero, "estrusi_numero") = 1 Then

                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_tipo, "estrusi_tipo") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_punse1, "estrusi_punse1") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_punse2, "estrusi_punse2") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_orient, "estrusi_orient") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_colini, "estrusi_colini") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_colfin, "estrusi_colfin") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_collat, "estrusi_collat") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_descri, "estrusi_descri") = 1 Then

                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_coord1, "estrusi_coord1") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_coord2, "estrusi_coord2") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_coord3, "estrusi_coord3") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_rotaz1, "estrusi_rotaz1") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_estrusi_rotaz2, "estrusi_rotaz2") = 1 Then

                        ' terza sezione

                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_numero, "sezioni_numero") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_descr, "sezioni_descr") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_tipo, "sezioni_tipo") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_nroCon, "sezioni_nroCon") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_nroVer, "sezioni_nroVer") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_Zver, "sezioni_ZVer") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_Yver, "sezioni_YVer") = 1 Then
                    ElseIf recordfiledatAssegna_(riga, vis3d_db_31_sezioni_Rver, "sezioni_RVer") = 1 Then

                    Else
                        ' dato non riconosciuto passa oltre
                    End If
                Loop
            End Using
        Catch ex As System.Exception

            ' Shows the error only when visualizzaerrore is 1, in the same way as the save
            ' routine.
            If (visualizzaerrore = 1) Then
                MsgBox("Errore in lettura del file " & nomfil & vbCr & _
                        "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            End If
            ' 0 signals a failed read. Values already assigned from earlier lines stay in the
            ' store.
            ritorno = 0
            Exit Sub
        End Try

    End Sub

    '  *****************************
    ' * Azzera il database         *
    '  *****************************
    Public Sub vis3d_db_50_reset(Optional ByVal alfa As Double = 30, _
                                 Optional ByVal beta As Double = 30, _
                                 Optional ByVal dist As Double = 5, _
                                 Optional ByVal origine As String = "non_definito")

        ' The view parameters take the arguments, or 30, 30 and 5 by default.
        vis3d_db_31_visual_alfa = alfa
        vis3d_db_31_visual_beta = beta
        vis3d_db_31_visual_dist = dist

        ' Records the caller's label. The title of every error box in this module includes it.
        vis3d_db_34_origine = origine

        ' Only the counters are zeroed. Old array contents remain, but every loop is bounded by
        ' the counters, so stale slots are ignored and later overwritten.
        vis3d_db_31_estrusi_numero = 0

        vis3d_db_31_sezioni_numero = 0

    End Sub
    '   *******************************************
    '  *    inserimento di un nuovo estruso      *
    '   *******************************************
    Public Sub vis3d_db_50_estruso_inserisci(ByVal punse1 As Integer, _
                                             ByVal orient As Double, _
                                             ByVal p0() As Double, _
                                             ByVal p1() As Double, _
                                             ByVal collat As Integer, _
                                             ByVal descrizione As String, _
                                             ByRef ritorno As Integer, _
                                             Optional ByVal punse2 As Integer = -1, _
                                             Optional ByVal colini As Integer = 1, _
                                             Optional ByVal colfin As Integer = 1, _
                                             Optional ByVal rotaz0_Z As Double = 0, _
                                             Optional ByVal rotaz0_Y As Double = 0, _
                                             Optional ByVal rotaz1_Z As Double = 0, _
                                             Optional ByVal rotaz1_Y As Double = 0, _
                                             Optional ByVal tipo As Integer = 0, _
                                             Optional ByVal p2() As Double = Nothing)

        ' i walks the three coordinates of each point.
        Dim i As Integer

        ' Stays 1 unless the store is already full.
        ritorno = 1

        ' A count of 1000 means slots 0..999 are taken. The routine then refuses, reports it and
        ' leaves the store unchanged.
        If (vis3d_db_31_estrusi_numero >= VIS3D_DB_30_MAXESTRUSI) Then
            MsgBox("E' stato raggiunto il numero massimo di estrusi (" & VIS3D_DB_30_MAXESTRUSI & ").", _
                  MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub
        End If

        ' The count is raised first, so every assignment below uses count-1 as the index of the
        ' new slot.
        vis3d_db_31_estrusi_numero = vis3d_db_31_estrusi_numero + 1

        ' No check is made that punse1 or punse2 refer to stored sections; the values are copied
        ' as given.
        vis3d_db_31_estrusi_punse1(vis3d_db_31_estrusi_numero - 1) = punse1
        vis3d_db_31_estrusi_punse2(vis3d_db_31_estrusi_numero - 1) = punse2
        vis3d_db_31_estrusi_orient(vis3d_db_31_estrusi_numero - 1) = orient

        vis3d_db_31_estrusi_collat(vis3d_db_31_estrusi_numero - 1) = collat
        vis3d_db_31_estrusi_colini(vis3d_db_31_estrusi_numero - 1) = colini
        vis3d_db_31_estrusi_colfin(vis3d_db_31_estrusi_numero - 1) = colfin

        vis3d_db_31_estrusi_descri(vis3d_db_31_estrusi_numero - 1) = descrizione

        vis3d_db_31_estrusi_tipo(vis3d_db_31_estrusi_numero - 1) = tipo

        ' p0 and p1 must each have at least three elements, since indexes 0..2 are read.
        For i = 0 To 2
            vis3d_db_31_estrusi_coord1(vis3d_db_31_estrusi_numero - 1, i) = p0(i)
            vis3d_db_31_estrusi_coord2(vis3d_db_31_estrusi_numero - 1, i) = p1(i)
            ' When p2 is omitted, the third point is set to zeros, so no values from a previous
            ' extrusion in this slot remain.
            If (Not (p2 Is Nothing)) Then
                vis3d_db_31_estrusi_coord3(vis3d_db_31_estrusi_numero - 1, i) = p2(i)
            Else
                vis3d_db_31_estrusi_coord3(vis3d_db_31_estrusi_numero - 1, i) = 0
            End If
        Next i

        ' The first rotation pair goes to rotaz1 and the second to rotaz2, with index 0 for Z and
        ' 1 for Y.
        vis3d_db_31_estrusi_rotaz1(vis3d_db_31_estrusi_numero - 1, 0) = rotaz0_Z
        vis3d_db_31_estrusi_rotaz1(vis3d_db_31_estrusi_numero - 1, 1) = rotaz0_Y
        vis3d_db_31_estrusi_rotaz2(vis3d_db_31_estrusi_numero - 1, 0) = rotaz1_Z
        vis3d_db_31_estrusi_rotaz2(vis3d_db_31_estrusi_numero - 1, 1) = rotaz1_Y


    End Sub

   '  *******************************************************
   ' * Ottiene il puntatore ad una sezione inserita ed       *
   ' * inserisce una sezione nuova se non ancora inserita.  *
   '  *******************************************************
    Public Function vis3d_db_50_sezione_puntatore_(ByRef ritorno As Integer) As Integer
        ' i walks the stored sections.
        Dim i As Integer

        ' Stays 1 unless a new slot is needed and none is free.
        ritorno = 1

        ' The candidate must already be written into slot sezioni_numero, just past the valid
        ' ones, because each stored section is compared against that slot. With 3 sections stored,
        ' slot 3 is the candidate.
        For i = 0 To vis3d_db_31_sezioni_numero - 1
            ' On a match the existing index is returned and the count is not raised, so the
            ' candidate slot remains free and will be overwritten. For example, slot 1 equal to
            ' slot 3 gives 1.
            If (vis3d_db_51_sezione_uguali_(i, vis3d_db_31_sezioni_numero) = 1) Then
                Return i
            End If
        Next i

        ' With 50 sections stored no slot is free. The routine reports this, sets ritorno to 0 and
        ' returns 0, which is also a valid index, so callers must check ritorno.
        If (vis3d_db_31_sezioni_numero >= VIS3D_DB_30_MAXSEZIONI) Then
            MsgBox("E' stato raggiunto il numero massimo di sezioni inseribili.", _
                          MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0
            Return 0
        Else
            ' No match was found, so the candidate becomes valid: with 3 stored, the count becomes
            ' 4 and index 3 is returned.
            vis3d_db_31_sezioni_numero = vis3d_db_31_sezioni_numero + 1
            Return vis3d_db_31_sezioni_numero - 1
        End If

    End Function
    '  *******************************************************
    ' * Importa tutti i dati per la sezione generica          *
    ' * eventualmente ad un progressivo numerico ad ima       *
    ' * variabile puntatore.                                  *
    '  *******************************************************
    Public Sub vis3d_db_50_sezione_importa( _
                    ByVal punsez As Integer, _
                    ByVal nrocon As Integer, _
                    ByVal nrover() As Integer, _
                    ByVal Zver(,) As Double, _
                    ByVal Yver(,) As Double, _
                    ByVal Rver(,) As Double, _
                    Optional ByVal descrizione As String = "non_presente", _
                    Optional ByVal tipo As String = "GENERICA", _
                    Optional ByVal daprofilario As Integer = 0)

        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' No range check is made on punsez, nrocon or nrover here. The caller's values are used
        ' directly as array indexes.
        vis3d_db_31_sezioni_descr(punsez) = descrizione

        ' When daprofilario is 1, "P_" is added to the type unless it already starts with "P_".
        ' For example, "HEA" becomes "P_HEA", "P_HEA" stays unchanged, and a one-letter "H"
        ' becomes "P_H".
        If ((daprofilario = 1) And (Not Len(tipo) >= 2 Or (Not Left(tipo, 2) = "P_"))) Then
            tipo = "P_" & tipo
        End If

        ' The type is stored after any prefixing, so sections imported with and without
        ' daprofilario do not compare as equal.
        vis3d_db_31_sezioni_tipo(punsez) = tipo
        vis3d_db_31_sezioni_nroCon(punsez) = nrocon

        ' Copies nrocon contours; the input arrays must have at least that many rows.
        For i = 0 To nrocon - 1

            ' The vertex count is stored before its vertices. Later loops on this section stop at
            ' this count.
            vis3d_db_31_sezioni_nroVer(punsez, i) = nrover(i)

            ' Radii are copied together with coordinates, unlike the shape routines that clear
            ' them.
            For j = 0 To nrover(i) - 1

                vis3d_db_31_sezioni_Zver(punsez, i, j) = Zver(i, j)
                vis3d_db_31_sezioni_Yver(punsez, i, j) = Yver(i, j)
                vis3d_db_31_sezioni_Rver(punsez, i, j) = Rver(i, j)

            Next j

        Next i

    End Sub

  '  *********************************************************
  ' * Variazione delll'origine di una sezione già inserita. *
   '  *********************************************************
    Public Sub vis3d_db_50_sezione_origine_imposta( _
                    ByVal punsez As Integer, _
                    ByVal origine As Integer)
        ' Bounding box of the section's used vertices, filled by vis3d_db_51_sezione_limiti.
        Dim zmin, zmax, ymin, ymax As Double


        ' -1 means keep the coordinates as they are.
        If (origine = -1) Then
            Exit Sub
        End If

        ' The box is computed once, before any shift, so every case below moves the section by a
        ' fixed vector.
        Call vis3d_db_51_sezione_limiti(punsez, zmin, zmax, ymin, ymax)

        ' Codes 0..8 pick a point of the box, which then becomes the new origin. 0 is the centre.
        ' For z in [-2,4] and y in [1,3], the shift is (-1,-2).
        If (origine = 0) Then

            Call vis3d_db_51_sezione_sposta(punsez, -(zmin + zmax) / 2, -(ymin + ymax) / 2)

        ElseIf (origine = 1) Then

            ' 1: minimum Z and maximum Y go to the origin.
            Call vis3d_db_51_sezione_sposta(punsez, -zmin, -ymax)

        ElseIf (origine = 2) Then

            ' 2: middle of the maximum-Y edge.
            Call vis3d_db_51_sezione_sposta(punsez, -(zmin + zmax) / 2, -ymax)

        ElseIf (origine = 3) Then

            ' 3: maximum Z and maximum Y.
            Call vis3d_db_51_sezione_sposta(punsez, -zmax, -ymax)

        ElseIf (origine = 4) Then

            ' 4: minimum Z at mid height.
            Call vis3d_db_51_sezione_sposta(punsez, -zmin, -(ymin + ymax) / 2)

        ElseIf (origine = 5) Then

            ' 5: maximum Z at mid height.
            Call vis3d_db_51_sezione_sposta(punsez, -zmax, -(ymin + ymax) / 2)

        ElseIf (origine = 6) Then

            ' 6: minimum Z and minimum Y.
            Call vis3d_db_51_sezione_sposta(punsez, -zmin, -ymin)

        ElseIf (origine = 7) Then

            ' 7: middle of the minimum-Y edge.
            Call vis3d_db_51_sezione_sposta(punsez, -(zmin + zmax) / 2, -ymin)

        Else

            ' Any other code, 8 included, uses maximum Z and minimum Y.
            Call vis3d_db_51_sezione_sposta(punsez, -zmax, -ymin)

        End If


    End Sub
  '  *********************************************************
  ' * Esporta la geometria completa di una sezione già      *
  ' * inserita.                                             *
  '  *********************************************************
    Public Sub vis3d_db_50_sezione_esporta( _
                ByVal punsez As Integer, _
                ByRef nrocon As Integer, _
                ByVal nrover() As Integer, _
                ByVal Zver(,) As Double, _
                ByVal Yver(,) As Double, _
                ByVal Rver(,) As Double, _
                Optional ByRef descrizione As String = "non_presente", _
                Optional ByRef tipo As String = "GENERICA")

        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' The optional ByRef arguments return the stored description and type when the caller
        ' passes variables.
        descrizione = vis3d_db_31_sezioni_descr(punsez)
        tipo = vis3d_db_31_sezioni_tipo(punsez)
        ' nrocon is ByRef, so the caller receives the contour count.
        nrocon = vis3d_db_31_sezioni_nroCon(punsez)

        ' The arrays are passed ByVal, but arrays are reference types, so the elements written
        ' here are seen by the caller. The arrays must be at least nroCon long and hold that many
        ' contours by the largest vertex count.
        For i = 0 To nrocon - 1

            ' Vertex counts are written before the vertices, so the caller can loop with the same
            ' bounds.
            nrover(i) = vis3d_db_31_sezioni_nroVer(punsez, i)

            For j = 0 To nrover(i) - 1
                ' Copies coordinates and radii with no offset, so the result matches exactly what
                ' is stored.
                Zver(i, j) = vis3d_db_31_sezioni_Zver(punsez, i, j)
                Yver(i, j) = vis3d_db_31_sezioni_Yver(punsez, i, j)
                Rver(i, j) = vis3d_db_31_sezioni_Rver(punsez, i, j)
            Next j

        Next i

    End Sub

    '  **************************************************************
    ' * Inserisce una sezione poligonale                           *
    '  **************************************************************
    Public Sub vis3d_db_50_sezione_inserisci_poligono(ByVal punsez As Integer, _
                                                  ByVal diametroesterno As Double, _
                                                  ByVal nrovertici As Integer, _
                                                  ByRef ritorno As Integer, _
                                                  Optional ByVal angoloiniziale As Double = 0.0, _
                                                  Optional ByVal descrizione As String = "non_presente")

        ' i is the vertex index.
        Dim i As Integer
        ' angolo is the angle of the current vertex, and deltangolo is the fixed step between
        ' neighbouring vertices.
        Dim angolo, deltangolo As Double

        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49; otherwise nothing is written.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione poligono: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0
            Exit Sub
        End If

        ' A diameter at or below the tolerance, or fewer than three vertices, is refused before
        ' any field changes.
        If (diametroesterno < NULLOLOC_geometria Or nrovertici < 3) Then

            MsgBox("Inserisci sezione poligonale: dati errati.", _
                 MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub
        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "POLIGONO"
        ' A single contour whose vertices lie on the circumscribed circle.
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        vis3d_db_31_sezioni_nroVer(punsez, 0) = nrovertici

        angolo = angoloiniziale
        ' Equal angular steps. For example, 4 vertices give a step of π/2.
        deltangolo = 2 * Math.PI / nrovertici
        ' With diameter 2, 4 vertices and start angle 0, the vertices are about (1,0), (0,-1),
        ' (-1,0), (0,1). Y is the negated sine, so vertices run clockwise when Z points right and
        ' Y points up.
        For i = 0 To nrovertici - 1
            angolo = angoloiniziale + deltangolo * i
            vis3d_db_31_sezioni_Zver(punsez, 0, i) = diametroesterno / 2 * Math.Cos(angolo)   ' attenzione ad angoli
            vis3d_db_31_sezioni_Yver(punsez, 0, i) = -diametroesterno / 2 * Math.Sin(angolo)  ' rispetto a cab
            ' Polygon corners carry no radius.
            vis3d_db_31_sezioni_Rver(punsez, 0, i) = 0
        Next i

    End Sub
 '  *****************************************************
' *  Inserimento di una sezione tipo  a cassone       *
  '  *****************************************************
    Public Sub vis3d_db_50_sezione_inserisci_cassone(ByVal punsez As Integer, _
                                            ByVal base As Double, _
                                            ByVal altezza As Double, _
                                            ByVal spessore1 As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente", _
                                            Optional ByVal spessore2 As Double = -1, _
                                            Optional ByVal spessore3 As Double = -1, _
                                            Optional ByVal spessore4 As Double = -1)


        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione a cassone: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' Zero or negative outer sizes are refused. The thicknesses are not checked against base
        ' or height.
        If (base < NULLOLOC_geometria Or altezza < NULLOLOC_geometria) Then

            MsgBox("Inserisci sezione a cassone : dati errati.", _
                   MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If
        ' A spessore2 below the tolerance, including the default -1, sets all four walls to
        ' spessore1.
        If (spessore2 < NULLOLOC_geometria) Then
            spessore2 = spessore1
            spessore3 = spessore1
            spessore4 = spessore1
        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "CASSONE"
        ' Two contours: the outer rectangle first, then the hole.
        vis3d_db_31_sezioni_nroCon(punsez) = 2

        ' Outer corners run top-left, top-right, bottom-right, bottom-left, with Z to the right
        ' and Y up.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4
        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = -base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 3) = -base / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = -altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 3) = -altezza / 2

        ' The inner corners are built from the outer ones in the opposite order (top-left,
        ' bottom-left, bottom-right, top-right). spessore1 is the minimum-Z wall, spessore3 the
        ' maximum-Z wall, spessore2 the top wall and spessore4 the bottom wall.
        vis3d_db_31_sezioni_nroVer(punsez, 1) = 4
        ' With base 10, height 6 and every wall 1, the inner corners are (-4,2), (-4,-2), (4,-2),
        ' (4,2).
        vis3d_db_31_sezioni_Zver(punsez, 1, 0) = vis3d_db_31_sezioni_Zver(punsez, 0, 0) + spessore1
        vis3d_db_31_sezioni_Zver(punsez, 1, 1) = vis3d_db_31_sezioni_Zver(punsez, 0, 3) + spessore1
        vis3d_db_31_sezioni_Zver(punsez, 1, 2) = vis3d_db_31_sezioni_Zver(punsez, 0, 2) - spessore3
        vis3d_db_31_sezioni_Zver(punsez, 1, 3) = vis3d_db_31_sezioni_Zver(punsez, 0, 1) - spessore3
        vis3d_db_31_sezioni_Yver(punsez, 1, 0) = vis3d_db_31_sezioni_Yver(punsez, 0, 0) - spessore2
        vis3d_db_31_sezioni_Yver(punsez, 1, 1) = vis3d_db_31_sezioni_Yver(punsez, 0, 3) + spessore4
        vis3d_db_31_sezioni_Yver(punsez, 1, 2) = vis3d_db_31_sezioni_Yver(punsez, 0, 2) + spessore4
        vis3d_db_31_sezioni_Yver(punsez, 1, 3) = vis3d_db_31_sezioni_Yver(punsez, 0, 1) - spessore2

        ' Clears the radii of both contours, so values left in this slot by an earlier round
        ' section do not survive.
        Call vis3d_db_51_sezione_annullaraggi(punsez)

    End Sub

   '  *****************************************************
  ' *  Inserimento di una sezione rettangolare       *
   '  *****************************************************
    Public Sub vis3d_db_50_sezione_inserisci_rettangolo(ByVal punsez As Integer, _
                                            ByVal base As Double, _
                                            ByVal altezza As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")


        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione rettangolare: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' Both sides must exceed the geometric tolerance.
        If (base < NULLOLOC_geometria Or altezza < NULLOLOC_geometria) Then

            MsgBox("Inserisci sezione rettangolare : dati errati.", _
                   MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "RETTANGOLARE"
        ' A single contour of four corners centred on the origin.
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Corners run top-left, top-right, bottom-right, bottom-left. Base 4 and height 2 give
        ' (-2,1), (2,1), (2,-1), (-2,-1).
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4
        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = -base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = base / 2
        vis3d_db_31_sezioni_Zver(punsez, 0, 3) = -base / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = -altezza / 2
        vis3d_db_31_sezioni_Yver(punsez, 0, 3) = -altezza / 2

        ' Clears leftover radii, as for the hollow box.
        Call vis3d_db_51_sezione_annullaraggi(punsez)

    End Sub
    '  ******************************************
    ' *  Inserimento di un generico quadrilatero
     '  *****************************************
    Public Sub vis3d_db_50_sezione_inserisci_quadrilatero(ByVal punsez As Integer, _
                                            ByVal p0() As Double, _
                                            ByVal p1() As Double, _
                                            ByVal p2() As Double, _
                                            ByVal p3() As Double, _
                                            Optional ByVal origine As Integer = -1, _
                                            Optional ByRef ritorno As Integer = 1, _
                                            Optional ByVal descrizione As String = "non_presente")


        ' Set on entry; only a bad slot index turns it into 0.
        ritorno = 1

        ' Only the slot index is checked. The four points are taken as they are.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione quadrilatero: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        ' Each point gives Z from element 0 and Y from element 1, in the order p0..p3.
        vis3d_db_31_sezioni_tipo(punsez) = "QUADRILATERO"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4
        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = p0(0)
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = p1(0)
        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = p2(0)
        vis3d_db_31_sezioni_Zver(punsez, 0, 3) = p3(0)
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = p0(1)
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = p1(1)
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = p2(1)
        vis3d_db_31_sezioni_Yver(punsez, 0, 3) = p3(1)
        ' imposta origine con puntatore concio
        Call vis3d_db_50_sezione_imposta_origine_sucontorno(punsez, origine)

        ' Clears radii that may remain from an earlier section in this slot.
        Call vis3d_db_51_sezione_annullaraggi(punsez)

    End Sub
   '  **********************************************
  ' *  Inserimento di una sezione generica completa
   '  **********************************************
    Public Sub vis3d_db_50_sezione_inserisci_generica_completa(ByVal punsez As Integer, _
                                            ByVal ncon As Integer, _
                                            ByVal nver() As Integer, _
                                            ByVal coorZ(,) As Double, _
                                            ByVal coorY(,) As Double, _
                                            Optional ByVal raggi(,) As Double = Nothing, _
                                            Optional ByVal origine As Integer = -1, _
                                            Optional ByRef ritorno As Integer = 1, _
                                            Optional ByVal descrizione As String = "non_presente")

        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' Set on entry and turned into 0 by either limit check.
        ritorno = 1

        ' Checks the slot and the contour count before writing. Vertex counts are checked one
        ' contour at a time in the loop.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI) Or ncon > VIS3D_DB_30_MAXCONTORNI) Then

            MsgBox("Inserisci sezione generica (completa): puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If

        ' Description, type and contour count are written before the vertex checks, so a later
        ' rejection leaves them set together with any contours already copied.
        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "GENERICA"
        vis3d_db_31_sezioni_nroCon(punsez) = ncon

        For i = 0 To ncon - 1

            ' A contour with more than 200 vertices stops the routine with ritorno = 0. Contours
            ' before it have already been stored.
            If (nver(i) > VIS3D_DB_30_MAXVERTICI) Then
                MsgBox("Inserisci sezione generica (completa): numero vertici fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
                ritorno = 0
                Exit Sub
            End If

            vis3d_db_31_sezioni_nroVer(punsez, i) = nver(i)

            ' coorZ and coorY are read by contour and vertex, so they must be at least ncon by
            ' nver(i) in size.
            For j = 0 To nver(i) - 1
                vis3d_db_31_sezioni_Zver(punsez, i, j) = coorZ(i, j)
                vis3d_db_31_sezioni_Yver(punsez, i, j) = coorY(i, j)
                ' Without a radii array every radius is 0; with one, radii are copied as given.
                If (Not raggi Is Nothing) Then
                    vis3d_db_31_sezioni_Rver(punsez, i, j) = raggi(i, j)
                Else
                    vis3d_db_31_sezioni_Rver(punsez, i, j) = 0
                End If
            Next j

        Next i
        ' imposta origine con puntatore concio
        Call vis3d_db_50_sezione_imposta_origine_sucontorno(punsez, origine)
    End Sub

    '  **************************************
    ' *  Inserim. di una sez. gen. un contorno
     '  *************************************
    Public Sub vis3d_db_50_sezione_inserisci_generica_uncontorno(ByVal punsez As Integer, _
                                            ByVal nver As Integer, _
                                            ByVal coorZ() As Double, _
                                            ByVal coorY() As Double, _
                                            Optional ByVal raggi() As Double = Nothing, _
                                            Optional ByVal origine As Integer = -1, _
                                            Optional ByRef ritorno As Integer = 1, _
                                            Optional ByVal descrizione As String = "non_presente")

        ' j is the vertex index.
        Dim j As Integer

        ' Set on entry; a bad slot or too many vertices turns it into 0.
        ritorno = 1

        ' Both the slot and the vertex count are checked before anything is written.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI) Or (nver > VIS3D_DB_30_MAXVERTICI)) Then

            MsgBox("Inserisci sezione genrica (un contorno): puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "GENERICA"
        ' One contour only, so the vertex arrays are one-dimensional.
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        vis3d_db_31_sezioni_nroVer(punsez, 0) = nver

        ' coorZ and coorY must have at least nver elements.
        For j = 0 To nver - 1
            vis3d_db_31_sezioni_Zver(punsez, 0, j) = coorZ(j)
            vis3d_db_31_sezioni_Yver(punsez, 0, j) = coorY(j)
            ' Without radii every vertex gets 0; with them, each radius is copied.
            If (Not raggi Is Nothing) Then
                vis3d_db_31_sezioni_Rver(punsez, 0, j) = raggi(j)
            Else
                vis3d_db_31_sezioni_Rver(punsez, 0, j) = 0
            End If

        Next j

        ' The origin is moved after all vertices are stored, because its code may refer to any
        ' vertex of contour 0.
        Call vis3d_db_50_sezione_imposta_origine_sucontorno(punsez, origine)

    End Sub
    '  *******************************************************************
    ' *  Inserimento di una sezione generica poligonale(unica poligonale)
     '  *****************************************************************
    Public Sub vis3d_db_50_sezione_inserisci_poligonale(ByVal punsez As Integer, _
                                                        ByVal nver As Integer, _
                                                        ByVal coorZ() As Double, _
                                                        ByVal coorY() As Double, _
                                                        Optional ByVal origine As Integer = -1, _
                                                        Optional ByRef ritorno As Integer = 1, _
                                                        Optional ByVal descrizione As String = "non_presente")

        ' j is the vertex index.
        Dim j As Integer

        ' Set on entry; a bad slot or too many vertices turns it into 0.
        ritorno = 1

        ' Same checks as the single-contour generic routine.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI) Or (nver > VIS3D_DB_30_MAXVERTICI)) Then

            MsgBox("Inserisci sezione poligonale: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        ' Differs from the single-contour generic routine in its type label and in taking no
        ' radii, so the two labels never compare as equal.
        vis3d_db_31_sezioni_tipo(punsez) = "POLIGONALE"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        vis3d_db_31_sezioni_nroVer(punsez, 0) = nver

        ' Only coordinates are copied here. The radii are cleared below.
        For j = 0 To nver - 1
            vis3d_db_31_sezioni_Zver(punsez, 0, j) = coorZ(j)
            vis3d_db_31_sezioni_Yver(punsez, 0, j) = coorY(j)
        Next j

        ' Moves the origin, then clears the radii of the used vertices.
        Call vis3d_db_50_sezione_imposta_origine_sucontorno(punsez, origine)
        Call vis3d_db_51_sezione_annullaraggi(punsez)

    End Sub
 '  *********************************************************************
 ' *  Inserimento di una sezione triangolare senza inserimento geometria*
  '  *********************************************************************
    Public Sub vis3d_db_50_sezione_inserisci_triangolo(ByVal punsez As Integer, _
                                            ByVal p0() As Double, _
                                            ByVal p1() As Double, _
                                            ByVal p2() As Double, _
                                            ByVal origine As Integer, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")


        ' Set on entry; only a bad slot index turns it into 0.
        ritorno = 1

        ' Only the slot index is checked. The three points are not tested for being distinct or
        ' non-collinear.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then


            MsgBox("Inserisci sezione triangolare: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "TRIANGOLO"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Three vertices, in the order p0, p1, p2.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 3

        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = p0(0)
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = p1(0)
        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = p2(0)

        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = p0(1)
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = p1(1)
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = p2(1)


        ' zori and yori receive the chosen origin in the points' original coordinates.
        Dim zori, yori As Double
        ' Codes 0, 1 and 2 pick a vertex. Code 10 (the value of the contour maximum) uses the
        ' p0–p1 edge, 11 uses p1–p2, and any other code uses p2–p0, each through
        ' punto_medio_piano.
        If (origine = 0) Then
            zori = p0(0)
            yori = p0(1)
        ElseIf (origine = 1) Then
            zori = p1(0)
            yori = p1(1)
        ElseIf (origine = 2) Then
            zori = p2(0)
            yori = p2(1)
        ElseIf (origine = VIS3D_DB_30_MAXCONTORNI) Then
            Call punto_medio_piano(p0(0), p0(1), _
                                   p1(0), p1(1), _
                                   zori, yori)
        ElseIf (origine = 11) Then
            Call punto_medio_piano(p1(0), p1(1), _
                                   p2(0), p2(1), _
                                   zori, yori)
        Else
            Call punto_medio_piano(p2(0), p2(1), _
                                   p0(0), p0(1), _
                                   zori, yori)
        End If

        ' porta origine in plotting su punto centrale
        p0(0) = p0(0) - zori
        ' The arrays are passed ByVal but are reference types, so these shifts change the caller's
        ' arrays. The stored vertices are shifted separately, just below.
        p0(1) = p0(1) - yori

        p1(0) = p1(0) - zori
        p1(1) = p1(1) - yori

        p2(0) = p2(0) - zori
        p2(1) = p2(1) - yori

        ' Moves the stored vertices by the same amount. With p0=(0,0), p1=(4,0), p2=(0,3) and
        ' origin 1, they become (-4,0), (0,0), (-4,3).
        Call vis3d_db_50_sezione_imposta_origine_supuntodato(punsez, zori, yori)

        ' Clears leftover radii from earlier use of this slot.
        Call vis3d_db_51_sezione_annullaraggi(punsez)

    End Sub
       '  *****************************************************
  ' *  Inserimento di una sezione circolare       *
   '  *****************************************************
    Public Sub vis3d_db_50_sezione_inserisci_tubocircolare(ByVal punsez As Integer, _
                                            ByVal diamest As Double, _
                                            ByVal diamint As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")

        ' Radius of the contour being built; the outer value is replaced by the inner one.
        Dim raggio As Double
        Dim j As Integer
        ' Angular step between vertices; it changes sign for the inner contour.
        Dim angolo As Double

        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione circolare: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' Both diameters must exceed the tolerance, and the outer must exceed the inner by at
        ' least the tolerance. For example, 10 and 10 is refused.
        If (diamest < NULLOLOC_geometria Or diamint < NULLOLOC_geometria Or _
            diamest < (diamint + NULLOLOC_geometria)) Then
            MsgBox("Inserisci sezione circolare: dati errati.", _
                   MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "TUBO_CIRCOLARE"
        ' Two contours: the outer circle and the inner one.
        vis3d_db_31_sezioni_nroCon(punsez) = 2

        ' Each circle is stored as four vertices, with the curvature held in the radius field.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4

        raggio = diamest / 2
        ' Step of π/2. With Z = r·sin and Y = r·cos, the outer vertices start at (0,r) and go to
        ' (r,0), (0,-r), (-r,0).
        angolo = 2 * Math.PI / vis3d_db_31_sezioni_nroVer(punsez, 0)
        For j = 0 To (vis3d_db_31_sezioni_nroVer(punsez, 0) - 1)
            ' Rounding to three decimals turns the tiny sine and cosine values near the axes into
            ' exact zeros.
            vis3d_db_31_sezioni_Zver(punsez, 0, j) = Math.Round(raggio * Math.Sin(angolo * j), 3)
            vis3d_db_31_sezioni_Yver(punsez, 0, j) = Math.Round(raggio * Math.Cos(angolo * j), 3)
            vis3d_db_31_sezioni_Rver(punsez, 0, j) = raggio
        Next j

        ' The inner contour uses a negative step, so it runs the other way round. With diameters
        ' 10 and 8 it is (0,4), (-4,0), (0,-4), (4,0).
        vis3d_db_31_sezioni_nroVer(punsez, 1) = 4
        raggio = diamint / 2
        angolo = -2 * Math.PI / vis3d_db_31_sezioni_nroVer(punsez, 1)
        For j = 0 To (vis3d_db_31_sezioni_nroVer(punsez, 1) - 1)
            vis3d_db_31_sezioni_Zver(punsez, 1, j) = Math.Round(raggio * Math.Sin(angolo * j), 3)
            vis3d_db_31_sezioni_Yver(punsez, 1, j) = Math.Round(raggio * Math.Cos(angolo * j), 3)
            ' The inner radius is stored negated, here -4. The outer contour stores +5 for the
            ' same example.
            vis3d_db_31_sezioni_Rver(punsez, 1, j) = -raggio
        Next j

    End Sub

    '   *****************************************************
    '  *  Inserimento di una sezione circolare             *
    '   *****************************************************
    Public Sub vis3d_db_50_sezione_inserisci_cerchio(ByVal punsez As Integer, _
                                            ByVal diametro As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")


        ' Radius of the circle.
        Dim raggio As Double
        Dim j As Integer
        ' Angular step between vertices.
        Dim angolo As Double


        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione circolare: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' Only the diameter is checked, against the geometric tolerance.
        If (diametro < NULLOLOC_geometria) Then
            MsgBox("Inserisci sezione circolare: dati errati.", _
                   MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "CIRCOLARE"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Same four-vertex layout as the outer contour of the tube. Diameter 6 gives (0,3), (3,0),
        ' (0,-3), (-3,0), each with radius 3.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4

        raggio = diametro / 2
        angolo = 2 * Math.PI / vis3d_db_31_sezioni_nroVer(punsez, 0)
        For j = 0 To (vis3d_db_31_sezioni_nroVer(punsez, 0) - 1)
            ' Rounded to three decimals so that vertices lying on the axes get exact zero
            ' coordinates.
            vis3d_db_31_sezioni_Zver(punsez, 0, j) = Math.Round(raggio * Math.Sin(angolo * j), 3)
            vis3d_db_31_sezioni_Yver(punsez, 0, j) = Math.Round(raggio * Math.Cos(angolo * j), 3)
            vis3d_db_31_sezioni_Rver(punsez, 0, j) = raggio
        Next j

    End Sub
 '  **************************************************************
 ' *  Inserimento di una sezione ad arco di cerchio             *
  '  **************************************************************
    Public Sub vis3d_db_50_sezione_inserisci_arco_di_cerchio( _
                                            ByVal punsez As Integer, _
                                            ByVal raggio As Double, _
                                            ByVal apertura As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")


        ' Working vector holding Z in element 0 and Y in element 1, handed to ruota_vettore.
        Dim ver(1) As Double


        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione arco di cerchio: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub
        End If
        ' Radius and opening must both exceed the tolerance. The opening has no upper limit.
        If (raggio < NULLOLOC_geometria Or apertura < NULLOLOC_geometria) Then

            MsgBox("Inserisci sezione arco di cerchio: dati errati.", _
                   MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "ARCODICERCHIO"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Three vertices: the centre, the start of the arc and its end.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 3

        ' Vertex 0 is the centre at the origin, with no radius.
        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Rver(punsez, 0, 0) = 0

        ' Vertex 1 at (0, raggio) carries the arc radius.
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = raggio
        vis3d_db_31_sezioni_Rver(punsez, 0, 1) = raggio

        ' The end point starts from the same (0, raggio) vector.
        ver(0) = 0
        ver(1) = raggio
        ' The opening is converted with angoloDaGradiARad_ and negated, then applied to the vector
        ' by ruota_vettore.
        Call ruota_vettore(ver, -angoloDaGradiARad_(apertura))

        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = ver(0)
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = ver(1)
        ' The end point carries no radius, so only vertex 1 holds the curvature.
        vis3d_db_31_sezioni_Rver(punsez, 0, 2) = 0


    End Sub

 '  *******************************************************
' *  Inserimento di una sezione a quarto di cerchio     *
  '  *******************************************************
    Public Sub vis3d_db_50_sezione_inserisci_quarto_di_cerchio(ByVal punsez As Integer, _
                                            ByVal raggio As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")

        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione quarto di cerchio: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' The radius must exceed the geometric tolerance.
        If (raggio < NULLOLOC_geometria) Then

            MsgBox("Inserisci sezione quarto di cerchio: dati errati.", _
                 MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "QUARTODICERCHIO"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Three vertices: centre, top and right.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 3

        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Rver(punsez, 0, 0) = 0

        ' Only the top vertex carries the radius.
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = raggio
        vis3d_db_31_sezioni_Rver(punsez, 0, 1) = raggio

        ' With radius 2, the contour is (0,0), (0,2) with radius 2, and (2,0).
        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = raggio
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = 0
        vis3d_db_31_sezioni_Rver(punsez, 0, 2) = 0

    End Sub
    '  **************************************************
    ' *  Inserimento di una sezione semicircolare        *
    '   **************************************************
    Public Sub vis3d_db_50_sezione_inserisci_semicerchio(ByVal punsez As Integer, _
                                            ByVal raggio As Double, _
                                            ByRef ritorno As Integer, _
                                            Optional ByVal descrizione As String = "non_presente")
        ' Stays 1 unless a check below fails.
        ritorno = 1

        ' Slot must be 0..49.
        If ((punsez < 0) Or (punsez >= VIS3D_DB_30_MAXSEZIONI)) Then

            MsgBox("Inserisci sezione semicircolare: puntatore fuori limite.", _
                    MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())
            ritorno = 0

            Exit Sub

        End If
        ' The radius must exceed the geometric tolerance.
        If (raggio < NULLOLOC_geometria) Then
            MsgBox("Inserisci sezione semicircolare: dati errati.", _
                  MsgBoxStyle.Exclamation, vis3d_db_50_titolo_messaggio_errore_())

            ritorno = 0
            Exit Sub

        End If

        vis3d_db_31_sezioni_descr(punsez) = descrizione

        vis3d_db_31_sezioni_tipo(punsez) = "SEMICIRCOLARE"
        vis3d_db_31_sezioni_nroCon(punsez) = 1

        ' Four vertices: centre, top, right, bottom.
        vis3d_db_31_sezioni_nroVer(punsez, 0) = 4

        vis3d_db_31_sezioni_Zver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 0) = 0
        vis3d_db_31_sezioni_Rver(punsez, 0, 0) = 0

        ' The top and right vertices both carry the radius, which is two rounded corners against
        ' the one of the quarter circle.
        vis3d_db_31_sezioni_Zver(punsez, 0, 1) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 1) = raggio
        vis3d_db_31_sezioni_Rver(punsez, 0, 1) = raggio

        vis3d_db_31_sezioni_Zver(punsez, 0, 2) = raggio
        vis3d_db_31_sezioni_Yver(punsez, 0, 2) = 0
        vis3d_db_31_sezioni_Rver(punsez, 0, 2) = raggio

        ' With radius 2, the contour is (0,0), (0,2) r=2, (2,0) r=2, (0,-2) r=0.
        vis3d_db_31_sezioni_Zver(punsez, 0, 3) = 0
        vis3d_db_31_sezioni_Yver(punsez, 0, 3) = -raggio
        vis3d_db_31_sezioni_Rver(punsez, 0, 3) = 0

    End Sub
    '  *************************************************************************
    ' * Serie di procedure per inserimento geometria varia                    *
     '  ***********************************************************************
    Private Sub vis3d_db_51_sezione_annullaraggi(ByVal punsez As Integer)

        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' Only the used contours and vertices are zeroed. Cells beyond the counts keep whatever
        ' they held.
        For i = 0 To vis3d_db_31_sezioni_nroCon(punsez) - 1
            For j = 0 To vis3d_db_31_sezioni_nroVer(punsez, i) - 1
                vis3d_db_31_sezioni_Rver(punsez, i, j) = 0
            Next j
        Next i

    End Sub

    '  *******************************************************
    ' * Determina se la sezione puntata da punse1 è uguale  *
    ' * alla sezione puntata da punse2.                     *
    ' * Ritorna:                                            *
    ' *    -  1 se sono uguali                              *
    ' *    -  0 se sono diverse.                            *
    '  *******************************************************
    Private Function vis3d_db_51_sezione_uguali_(ByVal punse1 As Integer, _
                                      ByVal punse2 As Integer) As Integer

        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' Types are compared first, as exact strings, so differently labelled sections never
        ' match.
        If (Not (vis3d_db_31_sezioni_tipo(punse1) = vis3d_db_31_sezioni_tipo(punse2))) Then
            Return 0
        End If
        ' Different contour counts rule out equality before any vertex is read.
        If (vis3d_db_31_sezioni_nroCon(punse1) <> vis3d_db_31_sezioni_nroCon(punse2)) Then
            Return 0
        End If

        For i = 0 To vis3d_db_31_sezioni_nroCon(punse1) - 1
            ' Vertex counts must match contour by contour, in the same order.
            If vis3d_db_31_sezioni_nroVer(punse1, i) <> vis3d_db_31_sezioni_nroVer(punse2, i) Then
                Return 0
            End If
            ' Vertices are compared in stored order. The same outline starting from another vertex
            ' counts as different.
            For j = 0 To vis3d_db_31_sezioni_nroVer(punse1, i) - 1
                ' Each Z, Y and radius must agree within 1e-7. A difference of 0.001 therefore
                ' makes two sections different.
                If (Math.Abs(vis3d_db_31_sezioni_Zver(punse1, i, j) _
                            - vis3d_db_31_sezioni_Zver(punse2, i, j)) > NULLOLOC_generico) Then

                    Return 0

                End If
                If (Math.Abs(vis3d_db_31_sezioni_Yver(punse1, i, j) _
                            - vis3d_db_31_sezioni_Yver(punse2, i, j)) > NULLOLOC_generico) Then
                    Return 0

                End If
                If (Math.Abs(vis3d_db_31_sezioni_Rver(punse1, i, j) _
                            - vis3d_db_31_sezioni_Rver(punse2, i, j)) > NULLOLOC_generico) Then
                    Return 0

                End If

            Next j
        Next i

        ' 1 only when every checked field agreed. Descriptions are never compared.
        Return 1
    End Function
 '  ********************************************
 ' * Ottiene i limiti di ingombro di una        *
 ' * sezione già inserita.                      *
  '  ********************************************
    Private Sub vis3d_db_51_sezione_limiti(ByVal punsez As Integer, _
                                            ByRef zmin As Double, _
                                            ByRef zmax As Double, _
                                            ByRef ymin As Double, _
                                            ByRef ymax As Double)

        ' i walks contours and j walks vertices.
        Dim i, j As Integer


        ' Seeds all four limits from vertex 0 of contour 0, so the section must have at least one
        ' vertex there.
        zmin = vis3d_db_31_sezioni_Zver(punsez, 0, 0)
        zmax = vis3d_db_31_sezioni_Zver(punsez, 0, 0)
        ymin = vis3d_db_31_sezioni_Yver(punsez, 0, 0)
        ymax = vis3d_db_31_sezioni_Yver(punsez, 0, 0)

        ' Scans every used vertex of every contour, holes included, though the inner contours
        ' cannot widen the box of a hollow section.
        For i = 0 To vis3d_db_31_sezioni_nroCon(punsez) - 1
            For j = 0 To vis3d_db_31_sezioni_nroVer(punsez, i) - 1
                zmin = Math.Min(zmin, vis3d_db_31_sezioni_Zver(punsez, i, j))
                zmax = Math.Max(zmax, vis3d_db_31_sezioni_Zver(punsez, i, j))
                ymin = Math.Min(ymin, vis3d_db_31_sezioni_Yver(punsez, i, j))
                ymax = Math.Max(ymax, vis3d_db_31_sezioni_Yver(punsez, i, j))
            Next j
        Next i

    End Sub
    '  ********************************************************
    ' * Sposta una sezione gi. inserita di un'entita'          *
    ' * spoZ e spoY lungo le rispettive coordinate.            *
     '  ********************************************************
    Private Sub vis3d_db_51_sezione_sposta(ByVal punsez As Integer, _
                                            ByVal spoZ As Double, _
                                            ByVal spoY As Double)

        ' i walks contours and j walks vertices.
        Dim i, j As Integer


        ' Adds the same offset to every used vertex. Radii are unchanged, since they do not depend
        ' on position.
        For i = 0 To vis3d_db_31_sezioni_nroCon(punsez) - 1
            For j = 0 To vis3d_db_31_sezioni_nroVer(punsez, i) - 1

                vis3d_db_31_sezioni_Zver(punsez, i, j) = vis3d_db_31_sezioni_Zver(punsez, i, j) + spoZ
                vis3d_db_31_sezioni_Yver(punsez, i, j) = vis3d_db_31_sezioni_Yver(punsez, i, j) + spoY

            Next j

        Next i


    End Sub
   '  *****************************************************
  ' *   Salvataggio contenuto database:                 *
   '  *****************************************************
    Private Function Vis3d_db_52_salvaFilePrimaRiga_(Optional ByVal descrizione As String = "non_presente", _
                                                     Optional ByVal titolprogra As String = "non_presente", _
                                                     Optional ByVal oggetto As String = "non_presente", _
                                                     Optional ByVal RelFil As Double = 0) As String


        ' Builds the single header line from fixed labels and the four arguments. The release
        ' number from Val("18") becomes 18, and RelFil 1 is written as "1".
        Return "DOLMENWIN" & _
                    " [QuestoProgramma=" & titolprogra & _
                    "] [Descrizione=" & descrizione & _
                    "] [Oggetto=" & oggetto & _
                    "] [ReleaseDolmen=" & Val("18") & _
                    "] [ReleaseQuestoFile=" & RelFil & _
                    "]"

    End Function
    '  ***********************************************************************
    ' * Titolo di un messaggio d'errore relativo all'io del programmatore.  *
     '  *********************************************************************
    Private Function vis3d_db_50_titolo_messaggio_errore_() As String
        Dim titolo As String

        ' Joins the fixed program label with the caller label set by vis3d_db_50_reset, so every
        ' error box shows which caller owns the store.
        titolo = "VISUALIZZATORE 3D (" & _
                 vis3d_db_34_origine & " )"

        Return titolo

    End Function
    '   *****************************************************************
    '  *  Imposta origine sezioni da sezione il cui puntatore concio   *
    '  *  è noto                                                       *
    '   *****************************************************************
    Private Sub vis3d_db_50_sezione_imposta_origine_sucontorno(ByVal punsez As Integer, _
                                                             ByVal origine As Integer)
        ' puncon is declared but not read. puntip selects vertex (0) or edge (1), and pv0 and pv1
        ' are vertex indexes.
        Dim puncon, puntip, pv0, pv1 As Integer
        ' Origin point to subtract from every vertex.
        Dim y0, z0 As Double


        ' A negative code, such as the default -1 of the inserting routines, leaves the
        ' coordinates unchanged.
        If (origine < 0) Then Exit Sub

        ' Codes from 1000 upward select an edge: code 1002 means the edge starting at vertex 2.
        ' Lower codes select a vertex directly.
        If (origine >= (VIS3D_DB_30_MAXESTRUSI)) Then
            pv0 = origine - (VIS3D_DB_30_MAXESTRUSI)
            puntip = 1
        Else
            pv0 = origine
            puntip = 0
        End If

        ' The index must fall within contour 0. Otherwise a message is shown and the section stays
        ' as it is.
        If (pv0 >= vis3d_db_31_sezioni_nroVer(punsez, 0)) Then
            MsgBox("Puntatore al vertice non corretto.", MsgBoxStyle.Exclamation, "IMPOSTA ORIGINE")
            Exit Sub
        End If

        If (puntip = 0) Then
            ' Vertex case. For the quadrilateral (0,0), (4,0), (4,2), (0,2) with code 2, the
            ' vertices become (-4,-2), (0,-2), (0,0), (-4,0).
            z0 = vis3d_db_31_sezioni_Zver(punsez, 0, pv0)
            y0 = vis3d_db_31_sezioni_Yver(punsez, 0, pv0)
        Else
            ' The last vertex's edge wraps to vertex 0. With 4 vertices, code 1003 uses vertices 3
            ' and 0.
            If (pv0 = (vis3d_db_31_sezioni_nroVer(punsez, 0) - 1)) Then
                pv1 = 0
            Else
                pv1 = pv0 + 1
            End If
            ' The edge's two endpoints go to punto_medio_piano, which returns the origin in z0,
            ' y0.
            Call punto_medio_piano(vis3d_db_31_sezioni_Zver(punsez, 0, pv0), vis3d_db_31_sezioni_Yver(punsez, 0, pv0), _
                                   vis3d_db_31_sezioni_Zver(punsez, 0, pv1), vis3d_db_31_sezioni_Yver(punsez, 0, pv1), _
                                   z0, y0)
        End If

        ' All contours are shifted, not only contour 0, so holes keep their position relative to
        ' the outline.
        Call vis3d_db_50_sezione_imposta_origine_supuntodato(punsez, z0, y0)

    End Sub
    '  ************************************************************************
    ' *   Imposta origine su punto dato                                      *
    '  **********************************************************************
    Private Sub vis3d_db_50_sezione_imposta_origine_supuntodato(ByVal punsez As Integer, _
                                                               ByVal zori As Double, _
                                                               ByVal yori As Double)
        ' i walks contours and j walks vertices.
        Dim i, j As Integer

        ' Subtracts the point from every used vertex of every contour, so the given point lands at
        ' (0,0). Radii are untouched.
        For i = 0 To vis3d_db_31_sezioni_nroCon(punsez) - 1
            For j = 0 To vis3d_db_31_sezioni_nroVer(punsez, i) - 1

                vis3d_db_31_sezioni_Zver(punsez, i, j) = vis3d_db_31_sezioni_Zver(punsez, i, j) - zori
                vis3d_db_31_sezioni_Yver(punsez, i, j) = vis3d_db_31_sezioni_Yver(punsez, i, j) - yori

            Next j
        Next i

    End Sub
End Module
