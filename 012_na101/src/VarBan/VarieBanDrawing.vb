' Converts colours between three forms: a System.Drawing.Color, a packed integer with red in the
' low byte, green in the next byte and blue in the third, and a small palette index. The palette
' is fixed in ColWinDaDolmen_. Every conversion toward an index searches that table for the
' nearest entry. Index to integer goes index, then Color, then packed integer.
Imports System.Drawing
Imports System.Drawing.Drawing2D


Namespace VarBan
Module VarieBanDrawing
    Private Const TITOLOLOC As String = "DOLMENWIN - VB - Drawing"
    Function ColWinDaIntero_(ByVal colInt As Integer) As System.Drawing.Color
        Dim colB, colG, colR As Byte

        ' Unpacks by repeated division, the inverse of the RGB packing below: for 66051, R = 66051
        ' Mod 256 = 3, G = Int(258.01) Mod 256 = 2, B = Int(1.008) Mod 256 = 1.
        colR = colInt Mod 256
        colG = Int(colInt / 256) Mod 256
        colB = Int(colInt / 256 / 256) Mod 256

        Return Color.FromArgb(colR, colG, colB)
    End Function
    Function ColInteroDaWin_(ByVal rosso As Integer, ByVal verde As Integer, ByVal blu As Integer) As Integer
        Return RGB(rosso, verde, blu)
    End Function
    Function ColInteroDaWin_(ByVal col As System.Drawing.Color) As Integer
        Return RGB(col.R, col.G, col.B)
    End Function
    Function ColInteroDaWin_(ByVal colHtml As String) As Integer
        Return ColInteroDaWin_(System.Drawing.ColorTranslator.FromHtml(colHtml))
    End Function

    '----------------------------------

    Function ColInteroDaDolmen_(ByVal puncol As Integer) As Integer
        Return ColInteroDaWin_(ColWinDaDolmen_(puncol))
    End Function
    ''' <summary>
    ''' Indices 0 to 9 each have a fixed colour; any other index, negative ones included, falls back
    ''' to the same colour as index 1.
    ''' </summary>
    Function ColWinDaDolmen_(ByVal puncol As Integer) As System.Drawing.Color
        If puncol = 1 Then
            ColWinDaDolmen_ = Color.FromArgb(255, 255, 255)
        ElseIf puncol = 3 Then
            ColWinDaDolmen_ = Color.FromArgb(255, 0, 128)
        ElseIf puncol = 0 Then
            ColWinDaDolmen_ = Color.FromArgb(0, 0, 0)
        ElseIf puncol = 2 Then
            ColWinDaDolmen_ = Color.FromArgb(0, 128, 255)
        ElseIf puncol = 4 Then
            ColWinDaDolmen_ = Color.FromArgb(0, 255, 0)
        ElseIf puncol = 5 Then
            ColWinDaDolmen_ = Color.FromArgb(255, 255, 0)
        ElseIf puncol = 6 Then
            ColWinDaDolmen_ = Color.FromArgb(64, 128, 128)
        ElseIf puncol = 7 Then
            ColWinDaDolmen_ = Color.FromArgb(255, 0, 255)
        ElseIf puncol = 8 Then
            ColWinDaDolmen_ = Color.FromArgb(160, 197, 250)
        ElseIf puncol = 9 Then  ' #FFA346 
            ColWinDaDolmen_ = Color.FromArgb(255, 163, 70)
        Else
            ColWinDaDolmen_ = Color.FromArgb(255, 255, 255)
        End If
        Return ColWinDaDolmen_
    End Function
    ''' <summary>
    ''' Returns the index among 0 to nrocol-1 with the smallest sum of absolute channel differences;
    ''' the default 8 leaves indices 8 and 9 out of the search.
    ''' </summary>
    Function ColDolmenDaWin_(ByVal col As System.Drawing.Color, Optional ByVal nrocol As Integer = 8) As Integer
        ' Starts above the largest possible sum of 765, so index 0 is always taken first; if
        ' nrocol is 0 or less the loop never runs and 0 is returned.
        Dim mindifcol As Integer = 1000
        Dim distacol As Integer
        Dim numcol As Integer

        For j As Integer = 0 To nrocol - 1
            distacol = Math.Abs(CInt(col.R) - ColWinDaDolmen_(j).R)
            distacol = distacol + Math.Abs(CInt(col.G) - ColWinDaDolmen_(j).G)
            distacol = distacol + Math.Abs(CInt(col.B) - ColWinDaDolmen_(j).B)
            ' Strict comparison keeps the lower index on a tie. For (250,250,250), index 1 scores
            ' 5+5+5 = 15 against 750 for index 0, so 1 is returned.
            If mindifcol > distacol Then
                mindifcol = distacol
                numcol = j
            End If
        Next

        Return numcol
    End Function

    ''' <summary>
    ''' Unpacks the integer with ColWinDaIntero_ first, so it expects the same red-low byte order
    ''' that RGB produces.
    ''' </summary>
    Function ColDolmenDaWin_(ByVal colint As Integer, Optional ByVal nrocol As Integer = 8) As Integer
        Dim col As System.Drawing.Color
        col = ColWinDaIntero_(colint)
        Return ColDolmenDaWin_(col, nrocol)

    End Function

End Module
End Namespace
