''' <summary>
''' Reads member descriptions from the desaste text file in dirlav: a count line, then one trimmed
''' description per line, stored in descrAst from index 0. A count above 50 sets nrodesast and
''' ritorno to 0 and shows a message. An unreadable file does the same, with a message asking to
''' reopen and resave the structure.
''' </summary>
Public Class legdesast
    Private TITOLOMSG As String = "DESCRIZIONI-ASTE DA 3D"

    Public Const LEDESAST001 As Integer = 50

    Public nrodesast As Integer
    Public descrAst(LEDESAST001) As String


    Public Sub legdesast(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer
        Dim riga As String
        Dim Opzioni As String = ""
        ritorno = 1
        Try
            Using sr As New System.IO.StreamReader(dirlav & "\desaste")
                riga = sr.ReadLine
                nrodesast = VarBan.VarieBanali.Valore_(riga)
                ' The count is checked before any line is read, so an oversized count loads
                ' nothing.
                If nrodesast > UBound(descrAst) Then
                    sr.Close()
                    GoTo superato
                End If
                For i = 0 To nrodesast - 1
                    riga = sr.ReadLine
                    descrAst(i) = Trim(riga)
                Next
            End Using
        Catch ex As Exception
            nrodesast = 0 : ritorno = 0 : MsgBox("Occorre aprire la struttura da CAD3D e salvare il file." & vbCr & "Try: " & ex.Message, vbInformation, "FORMATO STRUTTURA NON AGGIORNATO") : Exit Sub
        End Try
        Exit Sub
superato:
        nrodesast = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo - file DESAST, il numero massimo ammesso e' : " & Str(UBound(descrAst)) & ".", MsgBoxStyle.Exclamation, TITOLOMSG)
    End Sub
End Class
