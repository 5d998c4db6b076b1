''' <summary>
''' Reports whether the program was started with compilation-style parameters: it zeroes the
''' caller's comprote and comdebug through ByRef, may splice a diroot= entry into the pipe-delimited
''' string comdiroot, and returns True when a flag or the working command line is non-empty or when
''' comdiroot differs from the process command line returned by Command().
''' </summary>
Module Compilare_cond
    '
    Public Function parametricompilazione(ByRef comprote As Integer, _
                                          ByRef comdebug As Integer, _
                                          ByRef comdiroot As String) _
                                          As Boolean
        '--------------------------------------------------------------------------------------
        'gestione parametri ca e leggi3D.exe
        '--------------------------------------------------------------------------------------
        '
        Dim cmdLine As String
        Dim ap1 As Integer, pp1 As Integer
        '
        comprote = 0
        comdebug = 0
        ' With cmdLine cleared here and not assigned again, the splice block below is skipped, so
        ' the returned value comes down to comparing comdiroot with Command().
        cmdLine = ""
        '
        '
        '---------------------------------------------------------------------
        ' passa parametri su comdiroot (es:  |debug|prcidx=0|diroot=c:\w\|)
        '---------------------------------------------------------------------
        If cmdLine <> "" Then
            '------------------------------------------------
            'imposta 'diroot'
            '------------------------------------------------
            ap1 = InStr(comdiroot, LCase("|diroot="))
            If ap1 > 0 Then
                pp1 = InStr(ap1 + 1, comdiroot, "|")
                If pp1 > ap1 Then
                    comdiroot = Left(comdiroot, ap1 - 1) & "|diroot=" & Trim(cmdLine) & "|" & Right(comdiroot, Len(comdiroot) - pp1)
                Else
                    pp1 = 0
                End If
            End If
            If pp1 = 0 Then
                If Len(comdiroot) > 0 Then
                    If Right(comdiroot, 1) <> "|" Then
                        comdiroot = comdiroot & "|"
                    End If
                Else
                    comdiroot = "|"
                End If
                comdiroot = comdiroot & "diroot=" & Trim(cmdLine) & "|"
            End If
        End If
        '
        'test compilazione
        If comprote <> 0 Or comdebug <> 0 Or cmdLine <> "" Or comdiroot <> Command() Then
            ' For example, passing the unchanged result of Command() yields False, while any
            ' edited copy of it yields True.
            parametricompilazione = True
        Else
            parametricompilazione = False
        End If
        '
        '
    End Function

End Module
