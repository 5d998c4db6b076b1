' Converts between System.Drawing colors, integers packed like the VB RGB function (red in the low
' byte, then green, then blue) and a fixed palette indexed 0 to 9. ColWinDaDolmen_ holds the
' palette, ColInteroDaDolmen_ feeds it into the packer, and ColDolmenDaWin_ goes back by finding
' the nearest palette entry, unpacking integers first through ColWinDaIntero_.
Imports System.Drawing

Namespace VarBan
Module VarieBanDrawing
    Private Const TITOLOLOC = "DOLMENWIN - VB - Drawing"
    Public Const vbMagenta As Integer = &HFF00FF

    ''' <summary>
    ''' Reads red, green and blue from the low three bytes. For example, 16744512 gives red 16744512
    ''' Mod 256 = 64, green Int(16744512/256) Mod 256 = 128 and blue Int(16744512/65536) Mod 256 =
    ''' 255, so the result is Color(64,128,255).
    ''' </summary>
    Public Function ColWinDaIntero_(ByVal colInt As Integer) As Color
        Dim rosso, verde, blu As Byte
        Dim valColore As Integer

        valColore = colInt Mod 256
        rosso = valColore

        verde = CInt(Int(colInt / 256) Mod 256)
        blu = CInt(Int(colInt / 256 / 256) Mod 256)
        ColWinDaIntero_ = Color.FromArgb(rosso, verde, blu)
    End Function


    Public Function ColInteroDaWin_(ByVal rosso As Integer, ByVal verde As Integer, ByVal blu As Integer) As Integer
        ColInteroDaWin_ = RGB(rosso, verde, blu)
    End Function
    Public Function ColInteroDaWin_(ByVal col As Color) As Integer
        ColInteroDaWin_ = RGB(col.R, col.G, col.B)
    End Function
    ''' <summary>
    ''' Parses an HTML color string with ColorTranslator and repacks it, so "#4080FF" gives 64 +
    ''' 128*256 + 255*65536 = 16744512, which is what ColWinDaIntero_ unpacks back.
    ''' </summary>
    Public Function ColInteroDaWin_(ByVal colHtml As String) As Integer
        Dim col As Color
        col = ColorTranslator.FromHtml(colHtml)
        ColInteroDaWin_ = ColInteroDaWin_(col)
    End Function

    Public Function ColInteroDaDolmen_(ByVal puncol As Integer) As Integer
        'dal nro di colore in dolmenpr ricava il valore interno per l'oggetto color
        ColInteroDaDolmen_ = ColInteroDaWin_(ColWinDaDolmen_(puncol))
    End Function
    Public Function ColWinDaDolmen_(ByVal puncol As Integer) As Color
        ' Index 1 gives white, and so does any value outside 0 to 9.
        Select Case puncol
            Case 1
                ColWinDaDolmen_ = Color.FromArgb(255, 255, 255)
            Case 3
                ColWinDaDolmen_ = Color.FromArgb(255, 0, 128)
            Case 0
                ColWinDaDolmen_ = Color.FromArgb(0, 0, 0)
            Case 2
                ColWinDaDolmen_ = Color.FromArgb(0, 128, 255)
            Case 4
                ColWinDaDolmen_ = Color.FromArgb(0, 255, 0)
            Case 5
                ColWinDaDolmen_ = Color.FromArgb(255, 255, 0)
            Case 6
                ColWinDaDolmen_ = Color.FromArgb(64, 128, 128)
            Case 7
                ColWinDaDolmen_ = Color.FromArgb(255, 0, 255)
            Case 8
                ColWinDaDolmen_ = Color.FromArgb(160, 197, 250)
            Case 9
                ColWinDaDolmen_ = Color.FromArgb(255, 163, 70)
            Case Else
                ColWinDaDolmen_ = Color.FromArgb(255, 255, 255)
        End Select
    End Function

    ''' <summary>
    ''' The distance is the sum of the absolute R, G and B differences, which is at most 765, so the
    ''' first entry always beats the starting 1000. The strict comparison keeps the lower index when
    ''' two entries tie. With the default of 8 entries, indexes 8 and 9 are never returned, and a
    ''' count of zero or less returns 0. For example, (200,10,120) scores 73 against index 3 and 200
    ''' against index 7, so the result is 3.
    ''' </summary>
    Public Function ColDolmenDaWin_(ByVal col As Color, Optional ByVal nrocol As Integer = 8) As Integer
        'restituisce il nro interno di colore utilizzato in dolmenpr cercando
        'un colore analogo a quello passato come parametro
        'i colori gestiti dall'utente sono i primi "nrocol"

        Dim npix As Integer = 1000
        Dim i As Integer
        Dim apo As Integer
        Dim puncol = 0

        For i = 0 To nrocol - 1
            apo = Math.Abs(CInt(col.R) - ColWinDaDolmen_(i).R)
            apo = apo + Math.Abs(CInt(col.G) - ColWinDaDolmen_(i).G)
            apo = apo + Math.Abs(CInt(col.B) - ColWinDaDolmen_(i).B)
            If npix > apo Then
                'il colore è più vicino ed è migliore
                npix = apo
                puncol = i
            End If
        Next
        ColDolmenDaWin_ = puncol
    End Function
    Public Function ColDolmenDaWin_(ByVal colint As Integer, Optional ByVal nrocol As Integer = 8) As Integer
        Dim col As Color = ColWinDaIntero_(colint)
        ColDolmenDaWin_ = ColDolmenDaWin_(col, nrocol)
    End Function


End Module
End Namespace
