' STAND-IN for dol2d.exe, the 2D CAD program of the suite, which is not part of this repository.
' A module starts it as "dol2d.exe |diroot=<root>|...|fileinp=<spool file>|" after writing the
' spool file in the root folder (for 014: the drawings of the columns to lay out, with their
' offsets). This stand-in takes that file and lists the drawings it names, with their offsets and
' whether each file is there, in dol2d.txt beside it. Exit code 0 when every drawing is there,
' 1 when one is missing, 2 when the spool file can't be read.
Imports System.IO

Module Dol2d

    Private Function campo(ByVal testo As String, ByVal chiave As String) As String
        For Each parte As String In testo.Split("|"c)
            If parte.StartsWith(chiave & "=", StringComparison.OrdinalIgnoreCase) Then Return parte.Substring(chiave.Length + 1)
        Next
        Return ""
    End Function

    ''' <summary>The value of the record "nome = valore" in the spool lines, "" when absent.</summary>
    Private Function valore(ByVal righe() As String, ByVal nome As String) As String
        For Each riga As String In righe
            Dim i As Integer = riga.IndexOf("="c)
            If i > 0 AndAlso riga.Substring(0, i).Trim() = nome Then Return riga.Substring(i + 1).Trim()
        Next
        Return ""
    End Function

    Function Main(ByVal args() As String) As Integer
        Dim comando As String = String.Join(" ", args)
        Dim diroot As String = campo(comando, "diroot")
        Dim spool As String = Path.Combine(diroot, campo(comando, "fileinp"))
        Dim righe() As String
        Dim esito As Integer = 0

        Try
            righe = File.ReadAllLines(spool)
        Catch ex As Exception
            Console.Error.WriteLine("dol2d: " & ex.Message)
            Return 2
        End Try
        Using sw As New StreamWriter(Path.Combine(Path.GetDirectoryName(spool), "dol2d.txt"))
            sw.WriteLine(righe(0))
            For i As Integer = 0 To CInt(Val(valore(righe, "NumeroFiles"))) - 1
                Dim nome As String = valore(righe, "NomeFile " & i)
                Dim presente As Boolean = File.Exists(nome)
                If Not presente Then esito = 1
                sw.WriteLine(nome & " " & valore(righe, "DeltaX " & i) & " " & valore(righe, "DeltaY " & i) & " " & If(presente, "presente", "mancante"))
            Next
        End Using
        Return esito
    End Function

End Module
