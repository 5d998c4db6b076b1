''' <summary>
''' Reads stability records from the instabil text file in dirlav: a count line, then one line per
''' record holding betaZ, betaY, lunasZ and lunasY, optionally followed by betaX and lunasX. A count
''' above 50 or any read error sets nrosch and ritorno to 0 and shows a message.
''' </summary>
Public Class LegIns
    Private TITOLOMSG As String = "LEGGI SCHEDE INSTABILITA DA 3D"

    Public Const LEINS001 As Integer = 50

    Public nrosch As Integer
    Public betaZ(LEINS001), betaY(LEINS001), betaX(LEINS001) As Double
    Public lunasZ(LEINS001), lunasY(LEINS001), lunasX(LEINS001) As Double

    Public Sub legIns(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer
        Dim riga As String
        Dim Opzioni As String = ""
        ritorno = 1
        Try
            Using sr As New System.IO.StreamReader(dirlav & "\instabil")
                riga = sr.ReadLine
                nrosch = VarBan.VarieBanali.Valore_(riga)
                ' The arrays run from 0 to 50, so a count of 50 is accepted and 51 is not.
                If nrosch > UBound(betaZ) Then
                    sr.Close()
                    GoTo superato
                End If
                For i = 0 To nrosch - 1
                    riga = sr.ReadLine
                    betaZ(i) = VarBan.VarieBanali.Valore_(riga)
                    betaY(i) = VarBan.VarieBanali.Valore_(riga)
                    lunasZ(i) = VarBan.VarieBanali.Valore_(riga)
                    lunasY(i) = VarBan.VarieBanali.Valore_(riga)
                    ' When riga is blank at this point the record uses the shorter layout, so
                    ' betaX defaults to 1 and lunasX to -2.
                    If Trim(riga) = "" Then  ' versione precedente
                        betaX(i) = 1
                        lunasX(i) = -2
                    Else
                        betaX(i) = VarBan.VarieBanali.Valore_(riga)
                        lunasX(i) = VarBan.VarieBanali.Valore_(riga)
                    End If
                Next
                sr.Close()
            End Using
        Catch ex As Exception
            nrosch = 0 : ritorno = 0 : MsgBox("Errore in lettura del file INSTABIL ." & vbCr & "Try: " & ex.Message, vbInformation, TITOLOMSG) : Exit Sub
        End Try
        Exit Sub
superato:
        nrosch = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo (INSTABIL), il numero massimo ammesso e' : " & Str(UBound(betaZ)) & ".", MsgBoxStyle.Exclamation, TITOLOMSG)
    End Sub
End Class
