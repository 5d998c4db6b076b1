''' <summary>
''' Loads the records of a binary "aste" result file into parallel arrays, looks records up by
''' member, progressive and sextet, and writes edited force and moment values back into the same
''' file. leggiast must run first: it sets nombin, nroele and the arrays that punPosSol_ searches
''' and AggAst writes out. Records come member by member, then progressive, then sextet. So with
''' nropro=3 and nroses=6, member 1, progressive 2, sextet 4 is record 1*18+2*6+4 = 34.
''' </summary>
Public Class LegAst
    Private TITOLOMSG As String = "SOLLECITAZIONI ASTE 3D"
    Public nombin As String
    Public nroast As Integer
    Public nroele As Integer
    Public descr As String
    Public nropro As Integer
    Public nroses As Integer
    Public nomast(), nomas1(), punpro(), punses() As Integer
    Public forx(), fory(), forz(), momx(), momy(), momz() As Double

    ''' <summary>
    ''' Returns the index of the first record matching member, sextet and progressive. With no match
    ''' it also returns 0, so a miss is told by ritorno = 0, which reaches the caller.
    ''' </summary>
    Public Function punPosSol_(ByVal nomeasta As Integer, ByVal puntsestetto As Integer, ByVal puntprogre As Integer, Optional ByRef ritorno As Integer = 0) As Integer
        Dim i As Integer
        ritorno = 1
        ' While nroele is still 0 the loop does not run, so a lookup made before leggiast misses.
        For i = 0 To nroele - 1
            If (nomast(i) = nomeasta And punses(i) = puntsestetto And punpro(i) = puntprogre) Then
                Return i
            End If
        Next
        ritorno = 0 : Return 0
    End Function

    ''' <summary>
    ''' Patches the bytes in memory and then overwrites the whole file named by nombin; a missing
    ''' file sets ritorno to 0 and writes nothing.
    ''' </summary>
    Public Sub AggAst(Optional ByRef ritorno As Integer = 1)
        Dim i As Integer
        Dim byteSollecitaz() As Byte
        Dim puntPos As Integer
        ritorno = 1
        If IO.File.Exists(nombin) = False Then
            ritorno = 0 : MsgBox(nombin, vbExclamation, "FILE INESISTENTE") : Exit Sub
        End If
        byteSollecitaz = My.Computer.FileSystem.ReadAllBytes(nombin)
        ' scrittura con MODIFICA DATI BIN()
        puntPos = 56
        ' Records are 56 bytes each (an Int32 name, 4 skipped bytes, six doubles) and follow a
        ' 56-byte header. So record 0's forx goes to offset 64, its momz to 104, and record 1's
        ' forx to 120.
        For i = 0 To nroele - 1
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, forx(i))
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, fory(i))
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, forz(i))
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, momx(i))
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, momy(i))
            puntPos = puntPos + 8
            modificaDatiBin(byteSollecitaz, puntPos, momz(i))
            ' Steps past momz to the next record's name, which the next pass skips with its first
            ' +8.
            puntPos = puntPos + 8
        Next
        My.Computer.FileSystem.WriteAllBytes(nombin, byteSollecitaz, False)
    End Sub

    Public Sub LegAst(ByVal dirlav As String, ByVal tipo As Byte, ByVal nome As Integer, Optional ByRef ritorno As Integer = 1)
        leggiast(dirlav, tipo, nome, ritorno)
    End Sub

    Public Sub leggiast(ByVal dirlav As String, ByVal tipo As Byte, ByVal nome As Integer, Optional ByRef ritorno As Integer = 1)
        Dim nas, npr, nes, pos, npt As Integer
        Dim rb As System.IO.BinaryReader
        Dim fs As System.IO.FileStream = Nothing

        ritorno = 1

        ' The file opened below is the one named by nombin after this call.
        utl.Utili_private.ComponiNomeFileBin(dirlav, "aste", nome, nombin, tipo)

        Try
            fs = New System.IO.FileStream(nombin, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            rb = New System.IO.BinaryReader(fs)

            nroast = rb.ReadInt32
            nropro = rb.ReadInt32
            nroses = rb.ReadInt32
            ' The check runs before any ReDim, so previously loaded arrays survive a rejected
            ' file.
            If nroses < 1 Or nropro < 1 Then
                rb.Close() : fs.Close()
                GoTo errore
            End If
            ' With single-byte description text the header ends at offset 56, which is where
            ' AggAst begins writing.
            rb.ReadBytes(4)
            descr = New String(rb.ReadChars(20))
            rb.ReadBytes(20)
            npt = nroast * nropro * nroses
            ReDim nomas1(nroast)
            ReDim nomast(npt)
            ReDim punpro(npt)
            ReDim punses(npt)
            ReDim forx(npt)
            ReDim fory(npt)
            ReDim forz(npt)
            ReDim momx(npt)
            ReDim momy(npt)
            ReDim momz(npt)

            pos = -1
            For nas = 0 To nroast - 1
                For npr = 0 To nropro - 1
                    For nes = 0 To nroses - 1
                        pos = pos + 1
                        nomast(pos) = rb.ReadInt32
                        ' Progressive and sextet come from the 0-based loop position; only the
                        ' member name is read from each record.
                        punpro(pos) = npr
                        punses(pos) = nes
                        rb.ReadBytes(4)
                        forx(pos) = rb.ReadDouble
                        fory(pos) = rb.ReadDouble
                        forz(pos) = rb.ReadDouble
                        momx(pos) = rb.ReadDouble
                        momy(pos) = rb.ReadDouble
                        momz(pos) = rb.ReadDouble
                    Next
                Next
                ' nomas1 keeps, for each member, the name read in its last record.
                nomas1(nas) = nomast(pos)
            Next
            nroele = pos + 1
            rb.Close() : fs.Close()
        Catch ex As Exception
            If fs IsNot Nothing Then fs.Close()
            MsgBox("Errore nella lettura del file " & nombin & vbCr & "Try: " & ex.Message, vbExclamation, TITOLOMSG) : ritorno = 0
        End Try
        Exit Sub
errore:
        MsgBox("Errore nella lettura del file " & nombin & vbCr & "Numero di sestetti o numero progressive= 0 ", vbExclamation, TITOLOMSG) : ritorno = 0

    End Sub


End Class
