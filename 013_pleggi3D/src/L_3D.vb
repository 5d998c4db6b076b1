Imports p_leggi3D.VarBan

''' <summary>
''' Holds the support reactions read from a "reav" file. After a call to e, the arrays are parallel
''' and hold valid entries at indexes 0 to nroele-1.
''' </summary>
Public Class LegRea
    Private Const TITOLOMSG As String = "REAZIONI VINCOLARI 3D"
    Public nombin As String
    Public nronod As Integer
    Public nroele As Integer
    Public descr As String
    Public nroses As Integer, nomnod() As Integer, punses() As Integer, forx() As Double, fory() As Double, forz() As Double, momx() As Double, momy() As Double, momz() As Double

    ''' <summary>
    ''' Reads the file twice: the first pass counts the records with a positive node name, and the
    ''' second sizes the arrays and fills them.
    ''' </summary>
    Public Sub e(ByVal dirlav As String, ByVal tipo As Byte, ByVal nome As Integer, Optional ByRef ritorno As Integer = 1)

        'legge un blocco del file reav (file delle reazioni vincolari) ritorna il vettore del nomenodo, l'indice della parete a ,
        'execcel' e gli indici dei punti dele sestetto da p(0) a p(nroses-1), il numero di pareti, il numero di sestetti

        'reav.txt
        'gson REAV
        'numan   0
        'numand  (numero intero)
        'numanp  (numero intero)
        'numan6  (numero intero)
        'numanw  (numero intero)
        'gson SCARTO

        ' blocco relativo a ciascun analisi
        ' nsest 4
        ' nemat -4
        ' descr 20 caratteri
        ' numesp 0 per l'elemento scartato
        '     1 per l'elemento aderente

        '  LINEE DEL FILE
        ' nome nodo  (numero intero) uno per ciscun sestetto
        ' forx(p)   (numero reale) p = 0...nsest-1
        ' fory(p) ""
        ' forz(p) ""
        ' momx(p) ""
        ' momy(p) ""
        ' momz(p)  ""

        'dichiarazioni delle variabili
        Dim i As Integer, j As Integer, k As Integer, n As Integer, LUnpunt As Integer

        'inizio il lavoro
        ritorno = 1
        Call p_leggi3D.utl.Utili_private.ComponiNomeFileBin(dirlav, "reav", nome, nombin, tipo)

        'ingombro = 52 = lungh dei dati da leggere per la stampa di ciscun punto della sestetto
        ' ingombro1 = 48 = lungh dei dati relativi a tutto il sestetto compreso i 4 byte relativi al numesp
        ' lungh = numero di byte gia letti
        ' noveg = numero intero piccolo messo a 4
        ' nan = numero lungo messo a 4

        Dim FHAND_ As System.IO.FileStream = Nothing
        Try
            FHAND_ = New System.IO.FileStream(nombin, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim FREADB As New System.IO.BinaryReader(FHAND_)

            ' Header: Int32 k, 4 skipped bytes, Int32 nroses, 4 skipped bytes, 20 characters of
            ' descr, 20 skipped bytes. That makes 56 bytes, but only while descr is 20 single-byte
            ' characters under the reader's default UTF-8 decoding.
            k = FREADB.ReadInt32
            FREADB.ReadBytes(4)
            nroses = FREADB.ReadInt32
            ' This check also keeps nroses away from zero in the division below. GoTo may leave
            ' the Try block, so the streams are closed first.
            If nroses < 1 Then
                FREADB.Close()
                FHAND_.Close()
                GoTo ErrNumSestNull
            Else
                FREADB.ReadBytes(4)
                descr = (FREADB.ReadChars(20))
                FREADB.ReadBytes(20)
            End If
            n = 0
            ' There are k groups of nroses records. Each record is an Int32 node name followed by
            ' 52 bytes: 4 skipped bytes and six Doubles.
            For i = 0 To k - 1
                For j = 0 To nroses - 1
                    LUnpunt = FREADB.ReadInt32
                    If LUnpunt > 0 Then
                        n = n + 1
                    End If
                    FREADB.ReadBytes(52)
                Next j
            Next i
            ' Integer division. Example: 8 valid records with nroses = 4 give nronod = 2.
            nronod = n \ nroses

            FREADB.Close()
            FHAND_.Close()

        Catch Err As Exception
            'Lo logico sarebbe: catch ritorno = 0
            If FHAND_ IsNot Nothing Then FHAND_.Close()
            MsgBox("Errore in lettura del file " + nombin + Chr(13) + "Try: " & Err.Message, vbExclamation, TITOLOMSG)
            ritorno = 0
            Exit Sub
        End Try

        Dim FHAND As System.IO.FileStream = Nothing
        Try
            FHAND = New System.IO.FileStream(nombin, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim FREADB As New System.IO.BinaryReader(FHAND)

            ' This skips the 56-byte header counted in the first pass.
            FREADB.ReadBytes(56)

            Dim newskipp As Integer
            newskipp = n
            ' ReDim sets the upper bound, so each array has one slot per valid record counted in
            ' the first pass, plus one. The extra slot
            ' can take the name of a skipped record that is read after the last stored one.
            ReDim nomnod(newskipp), punses(newskipp), forx(newskipp), fory(newskipp), forz(newskipp), momx(newskipp), momy(newskipp), momz(newskipp)
            n = -1
            For i = 0 To k - 1
                For j = 0 To nroses - 1
                    nomnod(n + 1) = FREADB.ReadInt32
                    If nomnod(n + 1) > 0 Then
                        n = n + 1
                        ' punses keeps the record's position within its group, from 0 to nroses-1.
                        punses(n) = j
                        FREADB.ReadBytes(4)
                        forx(n) = FREADB.ReadDouble
                        fory(n) = FREADB.ReadDouble
                        forz(n) = FREADB.ReadDouble
                        momx(n) = FREADB.ReadDouble
                        momy(n) = FREADB.ReadDouble
                        momz(n) = FREADB.ReadDouble
                    Else
                        FREADB.ReadBytes(52)
                    End If
                Next j
            Next i
            nroele = n + 1

            FREADB.Close()
            FHAND.Close()

        Catch Err As Exception
            If FHAND IsNot Nothing Then FHAND.Close()
            MsgBox("Errore nella lettura del file " + nombin + Chr(13) + "Try: " & Err.Message, vbExclamation, TITOLOMSG)
            ritorno = 0
        End Try

        Exit Sub

ErrNumSestNull:
        MsgBox("Errore nella lettura del file " + nombin + Chr(13) + "Numero di sestetti = 0 ", vbExclamation, TITOLOMSG)
        ritorno = 0
        Exit Sub

    End Sub

End Class

''' <summary>
''' Holds the nodal displacements and rotations read from a "defo" file. The layout and the two-pass
''' reading are the same as in LegRea.
''' </summary>
Public Class LegSpo
    Private TITOLOMSG As String = "SPOSTAMENTI NODALI 3D"

    Public nombin As String
    Public nronod As Integer
    Public nroele As Integer
    Public descr As String

    Public nroses As Integer, nomnod() As Integer, punses() As Integer
    Public spox() As Double, spoy() As Double, spoz() As Double, rotx() As Double, roty() As Double, rotz() As Double

    ''' <summary>
    ''' Linear scan over the first nroele entries. The first entry that matches both the node name
    ''' and the position in its group wins.
    ''' </summary>
    Public Function punPosSol_(ByVal nomenodo As Integer, ByVal puntsestetto As Integer, Optional ByRef ritorno As Integer = 0) As Integer
        Dim i As Integer
        ritorno = 1
        For i = 0 To nroele - 1
            If nomnod(i) = nomenodo And punses(i) = puntsestetto Then
                punPosSol_ = i : Exit Function
            End If
        Next i
        ritorno = 0
    End Function

    Public Sub LegSpo(ByVal dirlav As String, ByVal tipo As Byte, ByVal nome As Integer, Optional ByRef ritorno As Integer = 1)
        f(dirlav, tipo, nome, ritorno)
    End Sub

    Public Sub f(ByVal dirlav As String, ByVal tipo As Byte, ByVal nome As Integer, Optional ByRef ritorno As Integer = 1)
        ' è identico a leggebin a parte i nomi di file
        'legge il file degli spostamenti nodali
        'legge un blocco del file deff (file degli spostamenti) ritorna il vettore del nomenodo, l'indice della parete e
        ' gli indici dei punti dele sestetto da p(0) a p(nsest-1), il numero di pareti, il numero di sestetti

        'defo.txt
        'gson DEFO
        'numan  0
        'numand (numero intero)
        'numanp (numero intero)
        'numan6 (numero intero)
        'numanw (numero intero)
        'gson SCARTO

        ' blocco relativo a ciascun analisi
        ' nsest 4
        ' nemat -4
        ' descr 20 caratteri
        ' numesp 0 per l'elemento scartato
        '     1 per l'elemento aderente

        '  LINEE DEL FILE
        ' nome nodo  (numero intero) uno per ciscun sestetto
        ' spox(p)   (numero reale) p = 0...nsest-1
        ' spoy(p) ""
        ' spoz(p) ""
        ' rotx(p)  ""
        ' roty(p)  ""
        ' rotz(p)  ""

        'dichiarazioni delle variabili
        Dim i As Integer, j As Integer, k As Integer, n As Integer, LUnpunt As Integer

        'inizio il lavoro
        ritorno = 1
        Call p_leggi3D.utl.Utili_private.ComponiNomeFileBin(dirlav, "defo", nome, nombin, tipo)

        'ingombro = 52 = lungh dei dati da leggere per la stampa di ciscun punto della sestetto
        ' ingombro1 = 48 = lungh dei dati relativi a tutto il sestetto compreso i 4 byte relativi al numesp
        ' lungh = numero di byte gia letti
        ' noveg = numero intero piccolo messo a 4
        ' nan = numero lungo messo a 4

        Dim FHAND_ As System.IO.FileStream = Nothing
        Try
            FHAND_ = New System.IO.FileStream(nombin, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim FREADB As New System.IO.BinaryReader(FHAND_)

            ' Header: Int32 k, 4 bytes, Int32 nroses, 4 bytes, 20 characters of descr, 20 bytes.
            ' The second pass skips this as 56 bytes.
            k = FREADB.ReadInt32
            FREADB.ReadBytes(4)
            nroses = FREADB.ReadInt32
            ' This keeps nroses above zero for the division that computes nronod.
            If nroses < 1 Then
                FREADB.Close()
                FHAND_.Close()
                GoTo ErrNumSestNull
            Else
                FREADB.ReadBytes(4)
                descr = (FREADB.ReadChars(20))
                FREADB.ReadBytes(20)
            End If
            n = 0
            For i = 0 To k - 1
                For j = 0 To nroses - 1
                    ' Each record is an Int32 node name plus 52 bytes: 4 skipped bytes and six
                    ' Doubles.
                    LUnpunt = FREADB.ReadInt32
                    If LUnpunt > 0 Then
                        n = n + 1
                    End If
                    FREADB.ReadBytes(52)
                Next j
            Next i
            nronod = n \ nroses

            FREADB.Close()
            FHAND_.Close()

        Catch Err As Exception
            'Lo logico sarebbe: catch ritorno = 0
            If FHAND_ IsNot Nothing Then FHAND_.Close()
            MsgBox("Errore in lettura del file " + nombin + Chr(13) + "Try: " & Err.Message, vbExclamation, TITOLOMSG)
            ritorno = 0
            Exit Sub
        End Try

        Dim FHAND As System.IO.FileStream = Nothing
        Try
            FHAND = New System.IO.FileStream(nombin, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim FREADB As New System.IO.BinaryReader(FHAND)

            FREADB.ReadBytes(56)

            Dim newskipp As Integer
            newskipp = n
            ' Upper bound equal to the count of valid records from the first pass, one slot beyond
            ' it, for the name of a skipped
            ' record read after the last stored one.
            ReDim nomnod(newskipp), punses(newskipp), spox(newskipp), spoy(newskipp), spoz(newskipp), rotx(newskipp), roty(newskipp), rotz(newskipp)
            n = -1
            For i = 0 To k - 1
                For j = 0 To nroses - 1
                    nomnod(n + 1) = FREADB.ReadInt32
                    If nomnod(n + 1) > 0 Then
                        n = n + 1
                        ' Position of the record within its group of nroses.
                        punses(n) = j
                        FREADB.ReadBytes(4)
                        spox(n) = FREADB.ReadDouble
                        spoy(n) = FREADB.ReadDouble
                        spoz(n) = FREADB.ReadDouble
                        rotx(n) = FREADB.ReadDouble
                        roty(n) = FREADB.ReadDouble
                        rotz(n) = FREADB.ReadDouble
                    Else
                        FREADB.ReadBytes(52)
                    End If
                Next j
            Next i
            nroele = n + 1

            FREADB.Close()
            FHAND.Close()

        Catch Err As Exception
            If FHAND IsNot Nothing Then FHAND.Close()
            MsgBox("Errore nella lettura del file " + nombin + Chr(13) + "Try: " & Err.Message, vbExclamation, TITOLOMSG)
            ritorno = 0
        End Try
        Exit Sub

ErrNumSestNull:
        MsgBox("Errore nella lettura del file " + nombin + Chr(13) + "Numero di sestetti = 0 ", vbExclamation, TITOLOMSG)
        ritorno = 0
        Exit Sub

    End Sub

End Class
