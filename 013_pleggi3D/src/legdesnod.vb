''' <summary>
''' Reads node descriptions from the desnodi text file in dirlav: a count line, then one trimmed
''' description per line, stored in descrNod from index 0. A count above 50 sets nrodesnod and
''' ritorno to 0 and shows a message. An unreadable file does the same, with a message asking to
''' reopen and resave the structure.
''' </summary>
Public Class legdesnod
    Private TITOLOMSG As String = "DESCRIZIONI-NODI DA 3D"

    Public Const LEDESNOD001 As Integer = 50

    Public nrodesnod As Integer
    Public descrNod(LEDESNOD001) As String

    Public Sub legdesnod(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer
        Dim riga As String
        Dim Opzioni As String = ""
        ritorno = 1
        Try
            Using sr As New System.IO.StreamReader(dirlav & "\desnodi")
                riga = sr.ReadLine
                nrodesnod = VarBan.VarieBanali.Valore_(riga)
                ' The count is checked before any line is read, so an oversized count loads
                ' nothing.
                If nrodesnod > UBound(descrNod) Then
                    sr.Close()
                    GoTo superato
                End If
                For i = 0 To nrodesnod - 1
                    riga = sr.ReadLine
                    descrNod(i) = Trim(riga)
                Next
            End Using
        Catch ex As Exception
            nrodesnod = 0 : ritorno = 0 : MsgBox("Occorre aprire la struttura da CAD3D e salvare il file." & vbCr & "Try: " & ex.Message, vbInformation, "FORMATO STRUTTURA NON AGGIORNATO") : Exit Sub
        End Try
        Exit Sub
superato:
        nrodesnod = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo - file DESNODI, il numero massimo ammesso e' : " & Str(UBound(descrNod)) & ".", MsgBoxStyle.Exclamation, TITOLOMSG)
    End Sub
End Class
