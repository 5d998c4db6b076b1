Imports System.IO

''' <summary>
''' Schede dei vincoli della struttura 3D, lette dal file vincoli della cartella di lavoro.
''' m3d_vinnod di LegStr punta a queste schede.
''' Formato: prima riga il numero di schede; per ogni scheda due righe:
'''   tipo (un carattere: "P" plinto, ...) seguito dalla descrizione
'''   otto valori datvin(i, 0..7): spostamento, rotazione, svincolo, molle x, y, z, molla muro
'''   e molla terreno di fondazione (per il plinto: angolo, dimensioni y e z, spessore,
'''   scostamenti y e z, scostamento x)
''' </summary>
Public Class LegVin
    Private TITOLOMSG As String = "VINCOLI DA 3D"
    Public Const LEVIN001 = 1000
    Public nrovin As Integer
    Public tipvin(LEVIN001) As String
    Public desvin(LEVIN001) As String
    Public datvin(LEVIN001, 7) As Double

    Public Sub LegVin(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i, j As Integer, riga As String
        'LETTURA DEI VINCOLI DA FILE 3D
        '*******************************
        ritorno = 1
        Try
            Using sr As New StreamReader(dirlav & "\vincoli")
                riga = sr.ReadLine
                nrovin = VarBan.VarieBanali.Valore_(riga, " ")
                If nrovin > UBound(tipvin) Then
                    sr.Close()
                    GoTo ERRORE
                End If
                For i = 0 To nrovin - 1
                    riga = sr.ReadLine
                    tipvin(i) = VarBan.VarieBanali.Valore_(riga, " ")
                    desvin(i) = Trim(riga)
                    riga = sr.ReadLine
                    For j = 0 To 7
                        datvin(i, j) = Val(VarBan.VarieBanali.Valore_(riga, " "))
                    Next
                Next
            End Using
            Exit Sub
        Catch ex As Exception
            nrovin = 0 : ritorno = 0
            MsgBox("Errore in lettura del file VINCOLI ." & Chr(13) & "Try: " & ex.Message, vbInformation, TITOLOMSG)
            Exit Sub
        End Try
ERRORE:
        nrovin = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo per i VINCOLI, il numero massimo ammesso e' : " _
               & Str(UBound(tipvin)) & ".", 48, TITOLOMSG)
    End Sub
End Class
