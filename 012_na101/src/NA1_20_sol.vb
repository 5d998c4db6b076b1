Public Class NA1_20_sol
    Public locale As Integer = 0
    Public sbalzo_3d As Integer
    Public raccor_3d As Integer
    Public nronod_3d As Integer
    Public nomnod_3d(NA1_30_MAXNOD_3D) As Integer        'i paletti sono visualizzati con numerazione diverse
    Public nomarc_3d(NA1_30_MAXNOD_3D) As Integer
    Public nomsba_3d(NA1_30_MAXNOD_3D) As Integer
    Public nomrac_3d(NA1_30_MAXNOD_3D) As Integer
    Public nomtrvSX_3d(NA1_30_MAXNOD_3D) As Integer
    Public nomtrvDX_3d(NA1_30_MAXNOD_3D) As Integer
    Public cas_attivo_3d(NA1_30_MAXCAS_3D) As Integer
    'Una sollecitazione permette piu' combinazioni: e' un'area di memoria 2d
    Public Numero As Integer = 0 'numero casi inseriti
    ''' <summary>
    ''' Only indices 0 to Numero - 1 hold load cases. All seven arrays share that index and hold at
    ''' most 3701 entries.
    ''' </summary>
    Public Nr(NA1_30_MAXSOL) As Double
    Public Ty(NA1_30_MAXSOL) As Double
    Public Tz(NA1_30_MAXSOL) As Double
    Public MomT(NA1_30_MAXSOL) As Double
    Public MomY(NA1_30_MAXSOL) As Double
    Public MomZ(NA1_30_MAXSOL) As Double
    Public descr(NA1_30_MAXSOL) As String
End Class
