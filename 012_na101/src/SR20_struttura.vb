''' <summary>
''' Holds a frame R1 as a 3x3 matrix whose columns are R1's unit vectors in R0 coordinates, plus
''' R1's origin in R0, and maps points, directions and force/moment pairs between R0 and R1. The
''' setters fill the matrix, either from three vectors or from Euler angles, and the origin. The
''' conversion methods then compute R0 = A0·R1 + Xo1 and the inverse R1 = A0ᵀ·(R0 − Xo1). Set the
''' axes before SR33_imposta_Xo1_daX1o, because it reads the current matrix.
''' </summary>
Friend Class SR20_struttura
    Private SR31_A0(2, 2) As Double 'matrice dei versori del sistema R1 riferiti a R0 (per colonne)
    Private SR31_Xo1(2) As Double 'coordinate in R0 dell'origine di R1

    ''' <summary>
    ''' Starts as the identity frame, so R1 coincides with R0 and every transform returns its input
    ''' unchanged.
    ''' </summary>
    Public Sub New()
        For i As Int32 = 0 To 2
            SR31_Xo1(i) = 0
            For j As Int32 = 0 To 2
                If i = j Then
                    SR31_A0(i, j) = 1
                Else
                    SR31_A0(i, j) = 0
                End If
            Next
        Next
    End Sub

    Public Sub SR33_imposta_A0(ByVal versore_i1() As Double, ByVal versore_j1() As Double, ByVal versore_k1() As Double)
        For i As Int32 = 0 To 2
            SR31_A0(i, 0) = versore_i1(i)
            SR31_A0(i, 1) = versore_j1(i)
            SR31_A0(i, 2) = versore_k1(i)
        Next
    End Sub

    ''' <summary>
    ''' Angles are in degrees and build a z-x-z Euler rotation; for example psi = 90, teta = 0, fi =
    ''' 0 gives the first column (0, 1, 0), so R1's x axis lies on R0's y axis.
    ''' </summary>
    Public Sub SR33_imposta_A0(ByVal psi As Double, ByVal teta As Double, ByVal fi As Double)
        'angoli di Eulero in gradi
        psi = psi * Math.PI / 180
        teta = teta * Math.PI / 180
        fi = fi * Math.PI / 180
        SR31_A0(0, 0) = Math.Cos(fi) * Math.Cos(psi) - Math.Sin(fi) * Math.Cos(teta) * Math.Sin(psi)
        SR31_A0(1, 0) = Math.Cos(fi) * Math.Sin(psi) + Math.Sin(fi) * Math.Cos(teta) * Math.Cos(psi)
        SR31_A0(2, 0) = Math.Sin(fi) * Math.Sin(teta)
        SR31_A0(0, 1) = -Math.Sin(fi) * Math.Cos(psi) - Math.Cos(fi) * Math.Cos(teta) * Math.Sin(psi)
        SR31_A0(1, 1) = -Math.Sin(fi) * Math.Sin(psi) + Math.Cos(fi) * Math.Cos(teta) * Math.Cos(psi)
        SR31_A0(2, 1) = Math.Cos(fi) * Math.Sin(teta)
        SR31_A0(0, 2) = Math.Sin(teta) * Math.Sin(psi)
        SR31_A0(1, 2) = -Math.Sin(teta) * Math.Cos(psi)
        SR31_A0(2, 2) = Math.Cos(teta)
    End Sub

    Public Sub SR33_imposta_Xo1_diretto(ByVal xo1 As Double, ByVal yo1 As Double, ByVal zo1 As Double)
        SR31_Xo1(0) = xo1
        SR31_Xo1(1) = yo1
        SR31_Xo1(2) = zo1
    End Sub

    ''' <summary>
    ''' Any nonzero cambiasegno stores the negated vector, so the caller can pass a point whose
    ''' opposite is the origin.
    ''' </summary>
    Public Sub SR33_imposta_Xo1_diretto(ByVal vet_Xo1() As Double, Optional ByVal cambiasegno As Int32 = 0)
        Dim i As Int32
        If cambiasegno = 0 Then
            For i = 0 To 2
                SR31_Xo1(i) = vet_Xo1(i)
            Next
        Else
            For i = 0 To 2
                SR31_Xo1(i) = -vet_Xo1(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Takes the R0 origin as seen from R1 and stores Xo1 = −A0·X1o, the inverse of SR32_X1o_; it
    ''' uses whatever axes are currently set.
    ''' </summary>
    Public Sub SR33_imposta_Xo1_daX1o(ByVal x1o As Double, ByVal y1o As Double, ByVal z1o As Double)
        SR31_Xo1(0) = -(SR31_A0(0, 0) * x1o + SR31_A0(0, 1) * y1o + SR31_A0(0, 2) * z1o)
        SR31_Xo1(1) = -(SR31_A0(1, 0) * x1o + SR31_A0(1, 1) * y1o + SR31_A0(1, 2) * z1o)
        SR31_Xo1(2) = -(SR31_A0(2, 0) * x1o + SR31_A0(2, 1) * y1o + SR31_A0(2, 2) * z1o)
    End Sub

    ''' <summary>
    ''' The transpose serves as the inverse rotation, which holds only while the matrix is
    ''' orthonormal.
    ''' </summary>
    Public Function SR32_AT_(ByVal ri As Int32, ByVal co As Int32) As Double
        'elemento della matrice trasposta
        Return SR31_A0(co, ri)
    End Function

    Public Function SR32_X1o_(ByVal asse As Int32) As Double
        'coordinata in R1 dell'origine di R0
        Return -(SR32_AT_(asse, 0) * SR31_Xo1(0) + SR32_AT_(asse, 1) * SR31_Xo1(1) + SR32_AT_(asse, 2) * SR31_Xo1(2))
    End Function

    ''' <summary>
    ''' Forces are only rotated, while the moment is rotated and then moved to R0's origin by adding
    ''' Xo1 × F; for example Xo1 = (1,0,0) and F = (0,1,0) add (0,0,1) to the moment.
    ''' </summary>
    Public Sub SR32_forzeR0(ByVal forR1() As Double, ByVal momR1() As Double, ByVal forR0() As Double, ByVal momR0() As Double)
        SR32_coordR0(forR1, forR0, 0)
        SR32_coordR0(momR1, momR0, 0)
        momR0(0) = momR0(0) - forR0(1) * SR31_Xo1(2) + forR0(2) * SR31_Xo1(1)
        momR0(1) = momR0(1) + forR0(0) * SR31_Xo1(2) - forR0(2) * SR31_Xo1(0)
        momR0(2) = momR0(2) + forR0(1) * SR31_Xo1(0) - forR0(0) * SR31_Xo1(1)
    End Sub

    ''' <summary>
    ''' Any somma_Xo1 other than 1 skips the origin, which suits directions and forces; CooR0 is
    ''' overwritten before CooR1 is fully read, so the two must be different arrays.
    ''' </summary>
    Public Sub SR32_coordR0(ByVal CooR1() As Double, ByVal CooR0() As Double, Optional ByVal somma_Xo1 As Int32 = 1)
        Dim i As Int32
        If somma_Xo1 = 1 Then
            For i = 0 To 2
                CooR0(i) = SR31_Xo1(i)
            Next
        Else
            For i = 0 To 2
                CooR0(i) = 0
            Next
        End If
        For i = 0 To 2
            For j As Int32 = 0 To 2
                CooR0(i) = CooR0(i) + SR31_A0(i, j) * CooR1(j)
            Next
        Next
    End Sub

    Public Function SR32_X0_(ByVal R1_x As Double, ByVal R1_y As Double, ByVal R1_z As Double, ByVal asse As Int32) As Double
        Return SR31_A0(asse, 0) * R1_x + SR31_A0(asse, 1) * R1_y + SR31_A0(asse, 2) * R1_z + SR31_Xo1(asse)
    End Function

    ''' <summary>
    ''' Mirror of SR32_forzeR0: rotates by the transpose and adds X1o × F in R1 coordinates.
    ''' </summary>
    Public Sub SR32_forzeR1(ByVal forR0() As Double, ByVal momR0() As Double, ByVal forR1() As Double, ByVal momR1() As Double)
        SR32_coordR1(forR0, forR1, 0)
        SR32_coordR1(momR0, momR1, 0)
        momR1(0) = momR1(0) - forR1(1) * SR32_X1o_(2) + forR1(2) * SR32_X1o_(1)
        momR1(1) = momR1(1) + forR1(0) * SR32_X1o_(2) - forR1(2) * SR32_X1o_(0)
        momR1(2) = momR1(2) + forR1(1) * SR32_X1o_(0) - forR1(0) * SR32_X1o_(1)
    End Sub

    Public Sub SR32_coordR1(ByVal CooR0() As Double, ByVal CooR1() As Double, Optional ByVal somma_X1o As Int32 = 1)
        Dim i As Int32
        ' As in SR32_coordR0, any value other than 1 treats the input as a direction, and the
        ' input and output arrays must differ.
        If somma_X1o = 1 Then
            For i = 0 To 2
                CooR1(i) = SR32_X1o_(i)
            Next
        Else
            For i = 0 To 2
                CooR1(i) = 0
            Next
        End If
        For i = 0 To 2
            For j As Int32 = 0 To 2
                CooR1(i) = CooR1(i) + SR32_AT_(i, j) * CooR0(j)
            Next
        Next
    End Sub

    Public Function SR32_X1_(ByVal R0_x As Double, ByVal R0_y As Double, ByVal R0_z As Double, ByVal asse As Int32) As Double
        Return SR32_AT_(asse, 0) * R0_x + SR32_AT_(asse, 1) * R0_y + SR32_AT_(asse, 2) * R0_z + SR32_X1o_(asse)
    End Function

End Class
