' Loads orientation angles from the file orientam in the given folder into angolo_ori, and leaves
' their count in numero_ori. Callers check ritorno: it is 1 after a full read and 0 after any
' failure, in which case numero_ori is reset to 0 and a message box is shown.
Imports System
Imports System.IO

Public Class LegOri
    Dim TITOLOLOC As String = "ORIENTAMENTI DA 3D"
    Public Const LEORI001 = 100
    Public numero_ori As Integer
    Public angolo_ori(LEORI001) As Double

    Sub legori(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer, riga As String, errore As String = ""
        'LETTURA DEGLI ORIENTAMENTI DA FILE 3D
        '*******************************
        ritorno = 1
        Try
            Using sr As New StreamReader(dirlav & "\orientam")
                riga = sr.ReadLine
                numero_ori = VarBan.VarieBanali.Valore_(riga, " ")
                ' UBound of angolo_ori is 100, so up to 100 angles fit in slots 0 to 99; a count
                ' of 101 jumps to ERRORE before any angle is read.
                If numero_ori > UBound(angolo_ori) Then
                    sr.Close()
                    GoTo ERRORE
                End If
                ' One angle per line follows the count line; a count of 0 or less skips the loop.
                For i = 0 To numero_ori - 1
                    riga = sr.ReadLine
                    ' CDbl converts the line to Double, keeping any fractional part.
                    ' Non-numeric text throws and ends in Catch.
                    angolo_ori(i) = CDbl(riga)
                Next
                sr.Close()
            End Using
            Exit Sub
        Catch ex As Exception
            numero_ori = 0 : ritorno = 0
            MsgBox("Errore in lettura del file ORIENTAMENTI ." & Chr(13) & "Try: " & ex.Message, vbInformation, TITOLOLOC)
            Exit Sub
        End Try
ERRORE:
        numero_ori = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo - file ORIENTAMENTI, il numero massimo ammesso e' : " _
               & Str(UBound(angolo_ori)) & ".", 48, TITOLOLOC)
        Exit Sub

    End Sub
End Class
