''' <summary>
''' Reports whether the build is conditioned by its parameters. It sets both integer flags to zero
''' and, when mdir holds a value, writes a "|diroot=value|" entry into comdiroot. An existing entry
''' is replaced in place: "|a=1|diroot=x|b=2|" becomes "|a=1|diroot=value|b=2|". If there is no
''' entry, one is appended after a "|" separator. The function returns True when a flag is nonzero,
''' mdir is set, or comdiroot no longer equals Command().
''' </summary>
Module Compilare_cond
    '0_Main_progetto.vb
    Function parametricompilazione(ByRef comprote As Integer, ByRef comdebug As Integer, ByRef comdiroot As String) As Boolean
        'restituisce true se esiste un condizionamento nella compilazione
        Dim mdir$, grotta%, grotinib%
        comprote = 0
        comdebug = 0

        mdir = ""
        'sezione roottare
        If mdir <> "" Then
            grotta = InStr(comdiroot, LCase("|diroot="))
            If grotta > 0 Then
                grotinib = InStr(grotta + 1, comdiroot, "|")
                If grotinib > grotta Then
                    comdiroot = Left(comdiroot, grotta - 1) & "|diroot=" & Trim(mdir) & "|" & Right(comdiroot, Len(comdiroot) - grotinib)
                Else
                    grotinib = 0
                End If
            End If
            If grotinib = 0 Then
                If Len(comdiroot) > 0 Then
                    If Right(comdiroot, 1) <> "|" Then
                        comdiroot = comdiroot & "|"
                    End If
                Else
                    comdiroot = "|"
                End If
                comdiroot = comdiroot & "diroot=" & Trim(mdir) & "|"
            End If
        End If


        'restituisce il valore
        If comprote <> 0 Or comdebug <> 0 Or mdir <> "" Or comdiroot <> Command() Then
            Return (True)
        Else
            Return (False)
        End If
    End Function

End Module
