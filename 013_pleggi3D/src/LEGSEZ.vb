' Loads section records from the file sezioni_ in the given folder into parallel arrays that share
' one index per record, with numero_sez as the count. Each record fills one slot of every array
' from seven lines. Callers read ritorno (1 on success, 0 on failure) to tell whether numero_sez
' can be used.
Option Explicit On
Imports System
Imports System.IO
Public Class LegSez
    '------------------
    'LEGGE SEZIONI_ 
    '------------------
    Private TITOLOMSG As String = "LEGGI SEZIONI DA 3D"
    ''' <summary>
    ''' The arrays are declared up to index LESEZ001, so each one holds slots 0 to 1000.
    ''' </summary>
    Public Const LESEZ001 = 1000
    Public numero_sez As Integer
    Public nome_sez(LESEZ001) As Integer
    Public tipo_sez(LESEZ001) As String
    Public punmat_sez(LESEZ001) As Integer
    Public dimens_sez(LESEZ001, 5) As Double
    Public inerzi_sez(LESEZ001, 5) As Double

    Sub legsez(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer, riga As String, errore As String = ""
        'LETTURA DELLE SEZIONI DA FILE 3D
        '*******************************
        ritorno = 1
        Try
            Using sr As New StreamReader(dirlav & "\sezioni_")
                riga = sr.ReadLine
                numero_sez = VarBan.VarieBanali.Valore_(riga, " ")
                ' A count of 1000 is accepted and fills slots 0 to 999; a count of 1001 or more
                ' jumps to ERRORE.
                If numero_sez > UBound(nome_sez) Then
                    sr.Close()
                    GoTo ERRORE
                End If
                ' Record layout: name, type text, material pointer, two lines of dimensions, then
                ' two lines of inertia values.
                For i = 0 To numero_sez - 1
                    riga = sr.ReadLine
                    nome_sez(i) = CInt(riga)
                    ' The type line is stored exactly as read, with no conversion.
                    tipo_sez(i) = sr.ReadLine
                    riga = sr.ReadLine
                    punmat_sez(i) = CInt(riga)
                    riga = sr.ReadLine
                    ' Three Valore_ calls on one line fill columns 0 to 2, and the next line fills
                    ' columns 3 to 5; the inertia lines follow the same pattern.
                    dimens_sez(i, 0) = VarBan.VarieBanali.Valore_(riga, " ")
                    dimens_sez(i, 1) = VarBan.VarieBanali.Valore_(riga, " ")
                    dimens_sez(i, 2) = VarBan.VarieBanali.Valore_(riga, " ")
                    riga = sr.ReadLine
                    dimens_sez(i, 3) = VarBan.VarieBanali.Valore_(riga, " ")
                    dimens_sez(i, 4) = VarBan.VarieBanali.Valore_(riga, " ")
                    dimens_sez(i, 5) = VarBan.VarieBanali.Valore_(riga, " ")
                    riga = sr.ReadLine
                    inerzi_sez(i, 0) = VarBan.VarieBanali.Valore_(riga, " ")
                    inerzi_sez(i, 1) = VarBan.VarieBanali.Valore_(riga, " ")
                    inerzi_sez(i, 2) = VarBan.VarieBanali.Valore_(riga, " ")
                    riga = sr.ReadLine
                    inerzi_sez(i, 3) = VarBan.VarieBanali.Valore_(riga, " ")
                    inerzi_sez(i, 4) = VarBan.VarieBanali.Valore_(riga, " ")
                    inerzi_sez(i, 5) = VarBan.VarieBanali.Valore_(riga, " ")
                Next
                sr.Close()
            End Using
            Exit Sub
        Catch ex As Exception
            ' Slots filled before the failure keep their values, but with the count at 0 callers
            ' see no sections.
            numero_sez = 0 : ritorno = 0
            MsgBox("Errore in lettura del file SEZIONI_ ." & Chr(13) & "Try: " & ex.Message, vbInformation, TITOLOMSG)
            Exit Sub
        End Try
ERRORE:
        numero_sez = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo per le SEZIONI_, il numero massimo ammesso e' : " _
               & Str(UBound(nome_sez)) & ".", 48, TITOLOMSG)
        Exit Sub

    End Sub
End Class
