Public Class pilastro3D

    Public ID_ele As Integer = -1                 'numero identificativo (unico nel progetto)

    Public nroate As Integer = 0                     'numero ricalcolato delle aste del pilastro

    Public despil As String = "PILASTRO"              'descrizione del pilastro

    Public pilpri As Integer = 1

    Public qsism As Double = 1.0

    Public muphi As Double = 1.0

    Public nomata(50) As Integer 'corrispondenza locale asta (0-based) -> originale (0-based) (-1=beton)

    Public nomndo(1, 50) As Integer                          'numero dei 2 nodi all'incastro di ogni asta

    Public ataBas(50) As Integer                          'flag di asta alla base

    Public angOri(50) As Double 'angolo originale delle aste

    Public ataInv(50) As Integer                          'flag di asta invertita

    ''' <summary>
    ''' Rotation of this member's section relative to member 0, snapped to a multiple of 90 in
    ''' 0..270. Example: angOri(punast)=100, angOri(0)=-80 gives 180.
    ''' </summary>
    Function rotasta_(punast As Integer) As Double
        'angolo di rotazione sezione dell'asta punast
        Dim rot As Double

        If punast = 0 Then
            Return 0
        Else
            rot = angOri(punast) - angOri(0)
            If rot < 0 Then rot = rot + 360
            ' Math.Round rounds halves to even, so 45 snaps to 0 and 135 snaps to 180.
            rot = Math.Round(rot / 90) * 90
            ' Differences of 315 or more round up to 360, which is folded back to 0.
            If rot = 360 Then rot = 0
            Return rot
        End If

    End Function

    ''' <summary>
    ''' Absolute section rotation of member 0, snapped the same way as rotasta_.
    ''' </summary>
    Function rotpilastro_() As Double
        'angolo di rotazione sezione del pilastro
        Dim rot As Double

        rot = angOri(0)
        If rot < 0 Then rot = rot + 360
        rot = Math.Round(rot / 90) * 90
        If rot = 360 Then rot = 0
        Return rot

    End Function

    ''' <summary>
    ''' Returns the index of the member where the count of base-flagged members reaches punast.
    ''' Returns 0 if there is no such member.
    ''' </summary>
    Function punatabassa_(punast As Integer) As Integer
        'indice nel vettore generale della punast-esima asta alla base

        Dim K1, cont As Integer
        cont = -1
        For K1 = 0 To nroate - 1
            If ataBas(K1) = 1 Then
                cont = cont + 1
            End If
            If cont = punast Then
                Return K1
            End If
        Next K1
        Return 0

    End Function

    ''' <summary>
    ''' Returns the last member before the next base flag, or the final member for the last group.
    ''' Example: ataBas 1,0,0,1,0 gives 2 for group 0 and 4 for group 1. Returns 0 if not found.
    ''' </summary>
    Function punataalta_(punast As Integer) As Integer
        'indice nel vettore generale della punast-esima asta alla sommità

        Dim K1, cont As Integer

        cont = -1
        For K1 = 0 To nroate - 1
            If ataBas(K1) = 1 Then
                cont = cont + 1
            End If
            If cont > punast Then
                Return K1 - 1
            ElseIf cont = punast And K1 = nroate - 1 Then
                Return K1
            End If
        Next K1
        Return 0

    End Function

    Function nomatabassa_(punast As Integer) As Integer
        'numero originale della punast-esima asta alla base
        Return nomata(punatabassa_(punast))
    End Function

    Function nomataalta_(punast As Integer) As Integer
        'numero originale della punast-esima asta alla sommità
        Return nomata(punataalta_(punast))
    End Function

End Class
