' Extracts a marked block of lines from a text file and records it in a shared table of up to 10
' blocks of at most 50 lines each, reusing an existing entry when the same text is already stored.
' The row at index RD1_34_Bloc_nroblocchi serves as a scratch slot: RD1_10_blocco_nucleo fills it,
' and RD1_10_cercapuntatorealblocco_ then either matches it against the committed rows or commits
' it by raising the count. RD1_10_blocchi_reset empties the committed rows and sets the count back
' to zero.
Imports System.IO
Partial Public Class RD1_00_tabulati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies lines into the scratch row, starting at the first line that ends in "-&gt;" and
    ''' stopping after the first line that ends in "&lt;-", with both marker lines included; returns
    ''' the block index in punblocco (-1 if none) and ritorno 0 on a read error or overflow.
    ''' </summary>
    Sub RD1_10_blocco_nucleo(ByVal nomefile As String, _
                                          ByRef punblocco As Integer, _
                                          ByRef inizioblocco As Integer, _
                                          ByRef fineblocco As Integer, _
                                          ByRef ritorno As Integer)
        Dim i As Integer
        Dim xs As StreamReader = Nothing
        Dim stringa As String = ""
        ritorno = 1
        inizioblocco = -1
        fineblocco = -1
        punblocco = -1


        'azzera numero righe blocco corrente
        RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) = 0
        i = 0
        Try
            xs = New StreamReader(nomefile)
            Do
                stringa = xs.ReadLine
                ' Lines shorter than two characters cannot carry a marker, so they skip the suffix
                ' checks.
                If stringa.Length >= "->".Length Then
                    If Strings.Right(stringa, 2) = "->" Then inizioblocco = i
                    If Strings.Right(stringa, 2) = "<-" Then fineblocco = i
                End If
                If inizioblocco <> -1 Then
                    ' When the limit is reached, the 50 lines already stored still go through the
                    ' lookup after the loop.
                    If RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) >= 50 Then
                        ritorno = 0
                        MsgBox("Superato il numero massimo di righe: " + (50).ToString, _
                               MsgBoxStyle.Information, "GESTIONE BLOCCHI")

                        Exit Do
                    End If

                    RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) = RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) + 1
                    RD1_34_Bloc_testo(RD1_34_Bloc_nroblocchi, RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) - 1) = stringa
                End If
                ' The closing line is stored before leaving, so it becomes part of the block.
                If fineblocco <> -1 Then Exit Do
                i = i + 1
            Loop Until xs.EndOfStream
            xs.Close()
        Catch ex As Exception
            If xs IsNot Nothing Then xs.Close()
            ritorno = 0
            MsgBox("nome file : " + nomefile + Chr(13) + "Try: " + ex.Message, MsgBoxStyle.Information, "ERRORE IN LETTURA FILE")
            Exit Sub
        End Try

        punblocco = RD1_10_cercapuntatorealblocco_()

    End Sub
    Sub RD1_10_blocchi_reset()
        Dim i As Integer
        For i = 0 To RD1_34_Bloc_nroblocchi - 1
            ' Array.Clear sees the 2-D array as flat row-major data, so row i begins at i times
            ' the row width; for example block 2 with 7 lines and width W clears flat indices 2W
            ' to 2W+6.
            Array.Clear(RD1_34_Bloc_testo, i * RD1_34_Bloc_testo.GetLength(1), RD1_34_Bloc_nrorighe(i))
            RD1_34_Bloc_nrorighe(i) = 0
        Next

        RD1_34_Bloc_nroblocchi = 0
    End Sub
    ''' <summary>
    ''' Returns the first committed row whose line count and every line equal the scratch row;
    ''' otherwise commits the scratch row as a new block and returns its index, or -1 when 10 blocks
    ''' exist or the scratch row is empty.
    ''' </summary>
    Function RD1_10_cercapuntatorealblocco_() As Integer


        Dim i As Integer
        Dim j As Integer
        For i = 0 To RD1_34_Bloc_nroblocchi - 1
            If RD1_34_Bloc_nrorighe(i) = RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) Then
                For j = 0 To RD1_34_Bloc_nrorighe(i) - 1
                    ' A mismatch jumps to the next candidate row without returning.
                    If RD1_34_Bloc_testo(i, j) <> RD1_34_Bloc_testo(RD1_34_Bloc_nroblocchi, j) Then GoTo xxx
                Next
                Return i
            End If
xxx:
        Next


        'blocco nuovo

        If RD1_34_Bloc_nroblocchi >= 10 Then
            Return -1
        ElseIf RD1_34_Bloc_nrorighe(RD1_34_Bloc_nroblocchi) <> 0 Then
            ' With 3 committed blocks and no match, the scratch row at index 3 becomes block 3 and
            ' the count becomes 4.
            RD1_34_Bloc_nroblocchi = RD1_34_Bloc_nroblocchi + 1
            Return RD1_34_Bloc_nroblocchi - 1

        Else
            Return -1
        End If

    End Function
End Class
