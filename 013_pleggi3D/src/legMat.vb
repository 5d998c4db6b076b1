''' <summary>
''' Reads material properties from the material text file in dirlav: a count line, then three lines
''' per material. The first of the three is skipped. The second gives young, poisson and moduloG,
''' with descrAggiuntiva holding that line trimmed after those reads. The third gives alfa and
''' pesoSpecifico, with nome taken the same way.
''' </summary>
Public Class legMat
    Private TITOLOMSG As String = "MATERIALI DA 3D"

    Public Const LEMAT001 As Integer = 50

    Public nromat As Integer
    Public young(LEMAT001), poisson(LEMAT001), moduloG(LEMAT001) As Double
    Public descrAggiuntiva(LEMAT001) As String
    Public alfa(LEMAT001), pesoSpecifico(LEMAT001) As Double
    Public nome(LEMAT001) As String

    Public Sub legmat(ByVal dirlav As String, Optional ByRef ritorno As Integer = 1)
        Dim i As Integer
        Dim riga As String
        Dim Opzioni As String = ""
        ritorno = 1
        Try
            Using sr As New System.IO.StreamReader(dirlav & "\material")
                riga = sr.ReadLine
                nromat = VarBan.VarieBanali.Valore_(riga)
                ' A count of 50 fits the upper bound of 50; a count of 51 is rejected before any
                ' record is read, leaving nromat and ritorno at 0.
                If nromat > UBound(young) Then
                    sr.Close()
                    GoTo superato
                End If
                For i = 0 To nromat - 1
                    riga = sr.ReadLine
                    riga = sr.ReadLine
                    young(i) = VarBan.VarieBanali.Valore_(riga)
                    poisson(i) = VarBan.VarieBanali.Valore_(riga)
                    moduloG(i) = VarBan.VarieBanali.Valore_(riga)
                    descrAggiuntiva(i) = Trim(riga)
                    riga = sr.ReadLine
                    alfa(i) = VarBan.VarieBanali.Valore_(riga)
                    pesoSpecifico(i) = VarBan.VarieBanali.Valore_(riga)
                    nome(i) = Trim(riga)
                Next
            End Using
        Catch ex As Exception
            nromat = 0 : ritorno = 0 : MsgBox("Errore in lettura del file SPESSORI ." & vbCr & "Try: " & ex.Message, vbInformation, TITOLOMSG) : Exit Sub
        End Try
        Exit Sub
superato:
        nromat = 0 : ritorno = 0
        MsgBox("E' stato superato il dimensionamento massimo - file MATERIAL, il numero massimo ammesso e' : " & Str(UBound(young)) & ".", MsgBoxStyle.Exclamation, TITOLOMSG)
    End Sub

End Class
