' Keeps the text styles and dimension styles of the graphic database in memory and moves them to
' and from two text files in the custom directory. Each style file is read into the scratch
' instance dqf_tmp; the leggi routines then copy selected attributes into the live instance dqf by
' matching style descriptions. The salva routines write dqf back using the same key names the
' readers look for, so the two sides must change together. A final routine shows per-category
' element counts of a graphic database in a message box.
Imports p_gest
Imports na101.VarBan.VarieBanali

Module dbGrafico_module

    ' crea variabili dati del database grafico
    Friend dqf As New dbquofon
    ''' <summary>
    ''' Scratch instance filled from the style files, so that a partial or failed read does not
    ''' directly alter dqf.
    ''' </summary>
    Friend dqf_tmp As New dbquofon

    ''' <summary>
    ''' Path of the text-style file: the custom directory, a backslash, the INI file name and the
    ''' "_stiliTesto.tx1" suffix.
    ''' </summary>
    Public Function fg1_nomfilfont_() As String

        fg1_nomfilfont_ = gest.Gestionale.ge2_dir.dirCus & "\" & gest.Gestionale.ge2_INIFILE & "_stiliTesto.tx1"
    End Function

    ''' <summary>
    ''' Path of the dimension-style file, built like the text-style path but with the
    ''' "_stiliQuota.tx1" suffix.
    ''' </summary>
    Public Function fg1_nomfiltipquo_() As String

        fg1_nomfiltipquo_ = gest.Gestionale.ge2_dir.dirCus & "\" & gest.Gestionale.ge2_INIFILE & "_stiliQuota.tx1"
    End Function

    Public Sub fg1_leggiStiliTesto(Optional ByRef ritorno As Integer = 1)

        Dim i, j As Integer

        ' Fills dqf_tmp from the file; ritorno is only set to 0 there on an exception, otherwise
        ' it keeps the value the caller passed in.
        fg1_legStilTestoSecco(dqf_tmp, ritorno)

        If ritorno = 0 Then Exit Sub

        ' prendo dolmenplan importato dal  mest
        ' aggiorno dqf.altslt, dqf.colslt, dqf.grsslt, dqf.pdpslt da  dqf_tmp che contiene il mest
        For i = 0 To dqf.nroslt - 1
            For j = 0 To dqf_tmp.nroslt - 1
                If dqf.desslt(i) = dqf_tmp.desslt(j) Then
                    dqf.altslt(i) = dqf_tmp.altslt(j)
                    dqf.colslt(i) = dqf_tmp.colslt(j)
                    dqf.grsslt(i) = dqf_tmp.grsslt(j)
                    dqf.pdpslt(i) = dqf_tmp.pdpslt(j)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Parses the text-style file line by line into qf1; recordfiledati returns 1 when the line
    ''' carries the given key, putting the value text in Str1 and the entry index in vetIndici(0).
    ''' </summary>
    Public Sub fg1_legStilTestoSecco(ByVal qf1 As dbquofon, Optional ByRef ritorno As Integer = 1)

        Dim nomfil As String
        Dim Str1 As String = ""
        Dim vetIndici(1) As Integer

        'carica from mest a dqf_tmp
        nomfil = fg1_nomfilfont_()

        Try
            Using stream_Reader As New System.IO.StreamReader(nomfil)
                Dim linea As String
                ' The body runs before EndOfStream is tested, so at least one ReadLine is always
                ' done.
                Do
                    linea = stream_Reader.ReadLine
                    If recordfiledati(linea, "NroFont", Str1, vetIndici) = 1 Then
                        ' Val turns the value text into a number, giving 0 for text that does not
                        ' start with a number.
                        qf1.nroslt = Val(Str1)
                    ElseIf recordfiledati(linea, "PunCarattereTipo", Str1, vetIndici) = 1 Then
                        qf1.pctslt(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "Altezza", Str1, vetIndici) = 1 Then
                        qf1.altslt(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "Colore", Str1, vetIndici) = 1 Then
                        qf1.colslt(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "Descrizione", Str1, vetIndici) = 1 Then
                        qf1.desslt(vetIndici(0)) = Str1
                    ElseIf recordfiledati(linea, "Grassetto", Str1, vetIndici) = 1 Then
                        ' The bold flag is stored in the file as an integer and turned back into a
                        ' Boolean here.
                        qf1.grsslt(vetIndici(0)) = BooleanoDaIntero_(Val(Str1))
                    ElseIf recordfiledati(linea, "PunDolmenplan", Str1, vetIndici) = 1 Then
                        qf1.pdpslt(vetIndici(0)) = Val(Str1)
                    End If
                Loop Until stream_Reader.EndOfStream
                stream_Reader.Close()
            End Using
        Catch ex As Exception
            ' Any error while opening or parsing ends the read, leaving qf1 with whatever was
            ' already loaded.
            ritorno = 0
        End Try
    End Sub

    Public Sub fg1_salvaStiliTesto(ByRef ritorno As Integer)

        Dim nomfil As String
        Dim i As Integer

        nomfil = fg1_nomfilfont_()
        ' Starts as success; only the Catch block sets it to 0.
        ritorno = 1

        Try
            ' The StreamWriter replaces any existing file of the same name.
            Using stream_write As New System.IO.StreamWriter(nomfil)
                ' Header line written before the data records.
                stream_write.WriteLine(vg4_salvaFilePrimaRiga_("font_caratteri", "non_presente", 0))

                ' The trailing space and the index appended below form keys such as "Altezza 3",
                ' which legStilTestoSecco reads back with recordfiledati.
                SalvaDatoFile(stream_write, dqf.nroslt, "NroFont ", "")
                For i = 0 To dqf.nroslt - 1
                    SalvaDatoFile(stream_write, dqf.pctslt(i), "PunCarattereTipo " & i, "")
                    SalvaDatoFile(stream_write, dqf.altslt(i), "Altezza " & i, "")
                    SalvaDatoFile(stream_write, dqf.colslt(i), "Colore " & i, "")
                    SalvaDatoFile(stream_write, dqf.desslt(i), "Descrizione " & i, "")
                    ' Written as an integer so that the reader's BooleanoDaIntero_ conversion
                    ' restores it.
                    SalvaDatoFile(stream_write, InteroDaBooleano_(dqf.grsslt(i)), "Grassetto " & i, "")
                    SalvaDatoFile(stream_write, dqf.pdpslt(i), "PunDolmenplan " & i, "")
                Next i
                stream_write.Close()
            End Using
        Catch ex As Exception
            ' Unlike the readers, a write failure is reported to the user before returning 0.
            MsgBox("Errore in scrittura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, "DOLMENWIN")
            ritorno = 0
        End Try
    End Sub

    Public Sub fg1_leggiStiliQuota(Optional ByRef ritorno As Integer = 1)

        Dim i, j As Integer

        ' Same pattern as the text styles, applied to the dimension-style file and dqf_tmp.
        fg1_legStilQuotaSecco(dqf_tmp, ritorno)

        If ritorno = 0 Then Exit Sub

        ' prendo dolmenplan importato dal  mest
        ' aggiorno dqf.altslq, dqf.cotslq, dqf.copslq, dqf.dipslq, dqf.ditslq, dqf.decslq, dqf.pdpslq da  dqf_tmp che contiene il mest
        For i = 0 To dqf.nroslq - 1
            For j = 0 To dqf_tmp.nroslq - 1
                If dqf.desslq(i) = dqf_tmp.desslq(j) Then
                    dqf.altslq(i) = dqf_tmp.altslq(j)
                    dqf.cotslq(i) = dqf_tmp.cotslq(j)
                    dqf.copslq(i) = dqf_tmp.copslq(j)
                    dqf.dipslq(i) = dqf_tmp.dipslq(j)
                    dqf.ditslq(i) = dqf_tmp.ditslq(j)
                    dqf.decslq(i) = dqf_tmp.decslq(j)
                    dqf.pdpslq(i) = dqf_tmp.pdpslq(j)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Parser for the dimension-style file, with the same failure handling and index convention as
    ''' legStilTestoSecco.
    ''' </summary>
    Public Sub fg1_legStilQuotaSecco(ByVal qf1 As dbquofon, Optional ByRef ritorno As Integer = 1)

        Dim nomfil As String
        Dim Str1 As String = ""
        Dim vetIndici(1) As Integer

        'carica from mest a dqf_tmp
        nomfil = fg1_nomfiltipquo_()
        Try
            Using stream_Reader As New System.IO.StreamReader(nomfil)
                Dim linea As String
                Do
                    linea = stream_Reader.ReadLine
                    If recordfiledati(linea, "NroTipQuo", Str1, vetIndici) = 1 Then
                        qf1.nroslq = Val(Str1)
                    ElseIf recordfiledati(linea, "PunCarattereTipo", Str1, vetIndici) = 1 Then
                        qf1.pctslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "AltezzaTesto", Str1, vetIndici) = 1 Then
                        qf1.altslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "ColoreTesto", Str1, vetIndici) = 1 Then
                        qf1.cotslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "ColoreLineePallini", Str1, vetIndici) = 1 Then
                        qf1.copslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "DiametroPallini", Str1, vetIndici) = 1 Then
                        qf1.dipslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "DistanzaTestoQuota", Str1, vetIndici) = 1 Then
                        qf1.ditslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "Decimali", Str1, vetIndici) = 1 Then
                        qf1.decslq(vetIndici(0)) = Val(Str1)
                    ElseIf recordfiledati(linea, "Descrizione", Str1, vetIndici) = 1 Then
                        qf1.desslq(vetIndici(0)) = Str1
                    ElseIf recordfiledati(linea, "PunDolmenplan", Str1, vetIndici) = 1 Then
                        qf1.pdpslq(vetIndici(0)) = Val(Str1)
                    End If
                Loop Until stream_Reader.EndOfStream
                stream_Reader.Close()
            End Using
        Catch ex As Exception
            ritorno = 0
        End Try
    End Sub

    ''' <summary>
    ''' Writes every dimension style in dqf under the key names legStilQuotaSecco recognises.
    ''' </summary>
    Public Sub fg1_salvaStiliQuota(ByRef ritorno As Integer)

        Dim nomfil As String
        Dim i As Integer

        nomfil = fg1_nomfiltipquo_()

        ritorno = 1

        Try
            Using stream_write As New System.IO.StreamWriter(nomfil)
                ' Header line, here labelled for dimension types.
                stream_write.WriteLine(vg4_salvaFilePrimaRiga_("tipi-quote", "non_presente", 0))

                SalvaDatoFile(stream_write, dqf.nroslq, "NroTipQuo ", "")
                For i = 0 To dqf.nroslq - 1
                    SalvaDatoFile(stream_write, dqf.pctslq(i), "PunCarattereTipo " & i, "")
                    SalvaDatoFile(stream_write, dqf.altslq(i), "AltezzaTesto " & i, "")
                    SalvaDatoFile(stream_write, dqf.cotslq(i), "ColoreTesto " & i, "")
                    SalvaDatoFile(stream_write, dqf.copslq(i), "ColoreLineePallini " & i, "")
                    SalvaDatoFile(stream_write, dqf.dipslq(i), "DiametroPallini " & i, "")
                    SalvaDatoFile(stream_write, dqf.ditslq(i), "DistanzaTestoQuota " & i, "")
                    SalvaDatoFile(stream_write, dqf.decslq(i), "Decimali " & i, "")
                    SalvaDatoFile(stream_write, dqf.desslq(i), "Descrizione " & i, "")
                    SalvaDatoFile(stream_write, dqf.pdpslq(i), "PunDolmenplan " & i, "")
                Next i
                stream_write.Close()
            End Using
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomfil & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, "DOLMENWIN")
            ritorno = 0
        End Try
    End Sub

    ''' <summary>
    ''' Builds one line per element category of dg1, showing the element count followed by the
    ''' matching DBG value in parentheses, and shows them with descrizione as the title.
    ''' </summary>
    Public Sub fg1_infoDatabase(dg1 As dbGrafico_cond, descrizione As String)
        Dim stamparisposta As String = ""

        ' Lines are separated by vbCr, and the labels are padded with spaces so the values line
        ' up.
        stamparisposta = "Coordinate  : " & dg1.nrcoor & " (" & dg1.DBG001 & ")" & vbCr &
                         "Linee       : " & dg1.nrolin & " (" & dg1.DBG002 & ")" & vbCr &
                         "Cerchi-Archi: " & dg1.nroarc & " (" & dg1.DBG003 & ")" & vbCr &
                         "Testi       : " & dg1.nrotes & " (" & dg1.DBG004 & ")" & vbCr &
                         "Quote       : " & dg1.nroquo & " (" & dg1.DBG005 & ")" & vbCr &
                         "Polilinee   : " & dg1.pl1_nro & " (" & dg1.DBG006 & ")" & vbCr &
                         "Linee spec. : " & dg1.sp1_nrolin & " (" & dg1.DBG008 & ")" & vbCr &
                         "Archi spec. : " & dg1.sp1_nroarc & " (" & dg1.DBG009 & ")" & vbCr &
                         "Testi spec. : " & dg1.sp1_nrotes & " (" & dg1.DBG010 & ")" & vbCr &
                         "Livelli     : " & dg1.numliv & " (" & dg1.DBG011 & ")"

        MsgBox(stamparisposta, MsgBoxStyle.Information, descrizione)

    End Sub

End Module
