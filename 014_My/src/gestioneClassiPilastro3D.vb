''' <summary>
''' Copies one pilastro3D's scalar fields and per-member arrays into another existing instance.
''' </summary>
Public Module gestioneClassiPilastro3D

    Private i1, i2 As Integer

    ' Copia del database pil3D
    Public Sub pil3d_copiadatabase(pil3dOri As pilastro3D, pil3dDes As pilastro3D)
        pil3dDes.ID_ele = pil3dOri.ID_ele
        pil3dDes.nroate = pil3dOri.nroate
        pil3dDes.despil = pil3dOri.despil
        pil3dDes.pilpri = pil3dOri.pilpri
        pil3dDes.qsism = pil3dOri.qsism
        pil3dDes.muphi = pil3dOri.muphi
        ' nroate has already been copied, so the source count bounds the loop; destination slots
        ' beyond it keep their old values.
        For i1 = 0 To pil3dDes.nroate - 1
            pil3dDes.nomata(i1) = pil3dOri.nomata(i1)
            pil3dDes.ataBas(i1) = pil3dOri.ataBas(i1)
            pil3dDes.angOri(i1) = pil3dOri.angOri(i1)
            pil3dDes.ataInv(i1) = pil3dOri.ataInv(i1)
            For i2 = 0 To 1
                pil3dDes.nomndo(i2, i1) = pil3dOri.nomndo(i2, i1)
            Next i2
        Next i1
    End Sub

End Module
