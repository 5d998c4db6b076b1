''' <summary>
''' Sets both flag arguments to zero. When the local diroot text is non-empty, it rewrites comdiroot
''' so it holds one "|diroot=value|" segment, either replacing the text between an existing
''' "|diroot=" and its closing "|" or appending the segment after a separating "|". Returns True
''' when a flag is non-zero, diroot is set, or comdiroot no longer equals Command().
''' </summary>
Module Compilare_cond

    'Parametri di compilazione
    Public Function parametricompilazione(ByRef comprote As Integer,
                                          ByRef comdebug As Integer,
                                          ByRef comdiroot As String) As Boolean

        comprote = 0
        comdebug = 0
        Dim diroot As String = ""
        Dim posini, posfin As Integer

        If diroot <> "" Then
            posini = InStr(comdiroot, LCase("|diroot="))
            If posini > 0 Then
                posfin = InStr(posini + 1, comdiroot, "|")
                If posfin > posini Then
                    comdiroot = Left(comdiroot, posini - 1) & "|diroot=" & Trim(diroot) & "|" & Right(comdiroot, Len(comdiroot) - posfin)
                Else
                    posfin = 0
                End If
            End If
            If posfin = 0 Then
                If Len(comdiroot) > 0 Then
                    If Right(comdiroot, 1) <> "|" Then comdiroot = comdiroot & "|"
                Else
                    comdiroot = "|"
                End If
                comdiroot = comdiroot & "diroot=" & Trim(diroot) & "|"
            End If
        End If

        If comprote <> 0 Or comdebug <> 0 Or diroot <> "" Or comdiroot <> Command() Then
            parametricompilazione = True
        Else
            parametricompilazione = False
        End If

    End Function

End Module
