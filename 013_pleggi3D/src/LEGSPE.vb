' Loads thickness records from the file spessori in the given folder. Each record puts a material
' pointer and three values into punmat, spemem, spepia and winkler at the same index, with nrospe
' as the count. ritorno is 1 after a full read and 0 after a failure, which also resets nrospe and
' shows a message.
Imports System
Imports System.IO

Public Class legSpe
    '------------------
    'LEGGE SPESSORI_ 
    '------------------
    Private TITOLOMSG As String = "SPESSORI DA 3D"
    Public Const LESPE001 = 100
    Public nrospe As Integer
    Public punmat(LESPE001) As Integer
    Public spemem(LESPE001) As Double
    Public spepia(LESPE001) As Double
    Public winkler(LESPE001) As Double

    Sub legspe(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer, riga As String, errore As String = ""
        'LETTURA DEI SPESSORI DA FILE 3D
        '*******************************
        ritorno = 1
        Try
            Using sr As New StreamReader(dirlav & "\spessori")
                riga = sr.ReadLine
                nrospe = VarBan.VarieBanali.Valore_(riga, " ")
                ' UBound of punmat is 100, so at most 100 records (slots 0 to 99) are read; a
                ' count of 101 goes to ERRORE.
                If nrospe > UBound(punmat) Then
                    sr.Close()
                    GoTo ERRORE
                End If
                For i = 0 To nrospe - 1
                    ' Each record takes three lines; this first one is read only to skip it.
                    riga = sr.ReadLine
                    riga = sr.ReadLine
                    punmat(i) = VarBan.VarieBanali.Valore_(riga, " ")
                    ' The third line carries three values, stored in the order spemem, spepia,
                    ' winkler.
                    riga = sr.ReadLine
                    spemem(i) = VarBan.VarieBanali.Valore_(riga, " ")
                    spepia(i) = VarBan.VarieBanali.Valore_(riga, " ")
                    winkler(i) = VarBan.VarieBanali.Valore_(riga, " ")
                Next
            End Using
            Exit Sub
        Catch ex As Exception
            nrospe = 0 : ritorno = 0
            MsgBox("Errore in lettura del file SPESSORI ." & Chr(13) & "Try: " & ex.Message, vbInformation, TITOLOMSG)
            Exit Sub
        End Try
ERRORE:
        nrospe = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo per le SPESSORI, il numero massimo ammesso e' : " _
               & Str(UBound(punmat)) & ".", 48, TITOLOMSG)
        Exit Sub

    End Sub
End Class
