Public Class NA1_20_sol
    Public locale As Integer = 0
    Public sbalzo_3d As Integer
    Public raccor_3d As Integer
    Public nronod_3d As Integer
    Public nomnod_3d(100) As Integer        'i paletti sono visualizzati con numerazione diverse
    Public nomarc_3d(100) As Integer
    Public nomsba_3d(100) As Integer
    Public nomrac_3d(100) As Integer
    Public nomtrvSX_3d(100) As Integer
    Public nomtrvDX_3d(100) As Integer
    Public cas_attivo_3d(100) As Integer
    'Una sollecitazione permette piu' combinazioni: e' un'area di memoria 2d
    Public Numero As Integer = 0 'numero casi inseriti
    ''' <summary>
    ''' Only indices 0 to Numero - 1 hold load cases. All seven arrays share that index and hold at
    ''' most 3701 entries.
    ''' </summary>
    Public Nr(3700) As Double
    Public Ty(3700) As Double
    Public Tz(3700) As Double
    Public MomT(3700) As Double
    Public MomY(3700) As Double
    Public MomZ(3700) As Double
    Public descr(3700) As String
End Class
