Option Strict On
Imports System.Math

Namespace matrBan
Module MatrBanali

    Const TITOLOMSG = "MATRICI BAN"
    Const MB1_NULLO As Double = 0.000001

    ' procedura che copia un vettore origine
    ' in un vettore destinazione
    Sub copiaVettore(vetori() As Double, vetdes() As Double, _
                            Optional pi As Integer = 0, Optional pf As Integer = -1)
        ' -1 means up to the last index of the source; the destination must reach index pf too.
        If pf = -1 Then pf = UBound(vetori)
        For k = pi To pf
            vetdes(k) = vetori(k)
        Next
    End Sub

    ' procedura che copia una matrice quadrata origine
    ' in una matrice quadrata destinazione
    Sub copiaQuadrata(matori(,) As Double, matdes(,) As Double, _
                      Optional pi As Integer = 0, Optional pf As Integer = -1)
        ' The bound comes from the first dimension and is reused for the columns, so both matrices
        ' are taken as square.
        If pf = -1 Then pf = UBound(matori)
        For i = pi To pf
            For j = pi To pf
                matdes(i, j) = matori(i, j)
            Next
        Next
    End Sub

    ' funzione per calcolo complemento algebrico di matrice di Double
    ' di dimensioni 3x3 (tramite il determinante del minore 2x2)
    Function complementoalgebrico3_(mt1(,) As Double, rig As Integer, _
                        col As Integer, Optional pi As Integer = 0) As Double
        Dim c As Integer
        Dim k As Double
        Dim m(1, 1) As Double
        Dim r As Integer = -1
        ' Builds the 2x2 minor by skipping row rig and column col; r and c start at -1 so the kept
        ' entries land at indices 0 and 1.
        For i = pi To pi + 2
            If i <> rig Then
                r += 1
                c = -1
                For j = pi To pi + 2
                    If j <> col Then
                        c += 1
                        m(r, c) = mt1(i, j)
                    End If
                Next j
            End If
        Next
        ' Turns rig and col into 1-based positions inside the 3x3 block starting at pi; their sum
        ' keeps the same parity either way.
        rig += 1 - pi
        col += 1 - pi
        k = m(0, 0) * m(1, 1) - m(0, 1) * m(1, 0)
        ' Sign is (-1)^(row+col); for example rig=0, col=1 with pi=0 gives positions 1 and 2, so
        ' the minor is negated.
        If (rig + col) Mod 2 <> 0 Then k = -k
        complementoalgebrico3_ = k
    End Function

    ' funzione per calcolo determinante di matrice di Double
    ' di dimensioni 3x3 (richiamando i complementi algebrici)
    Public Function determinante3_(mt1(,) As Double, Optional pi As Integer = 0) As Double
        Dim k As Double = 0
        For j = pi To pi + 2
            ' Laplace expansion along row index 1: each entry of that row times its cofactor,
            ' summed.
            k += mt1(1, j) * complementoalgebrico3_(mt1, 1, j, pi)
        Next
        determinante3_ = k
    End Function

    ' funzione per calcolo inversa matrice di Double di dimensioni 3x3
    ' nota: se restituisce un valore diverso da 1 (matrice non invertibile)
    ' non verra' modificata la matrice mt2 (che necessita, percio',
    ' di essere cmq istanziata)
    Public Function inversa3_(mt1(,) As Double, mt2(,) As Double, _
                                Optional pi As Integer = 0) As Integer
        Dim det As Double
        ' 1 means the inverse was written; it is changed to 0 only for a near-zero determinant.
        inversa3_ = 1
        det = determinante3_(mt1, pi)
        ' Below this threshold the matrix is treated as singular and mt2 is left exactly as the
        ' caller passed it.
        If System.Math.Abs(det) < 0.00000000000000000001 Then
            inversa3_ = 0
        Else
            For i = pi To pi + 2
                For j = pi To pi + 2
                    ' Writing the cofactor of (i,j) into (j,i) transposes the cofactors into the
                    ' adjugate, and dividing by det gives the inverse; for example diag(2,2,2) has
                    ' det 8 and diagonal cofactors 4, so each diagonal becomes 0.5.
                    mt2(j, i) = complementoalgebrico3_(mt1, i, j, pi) / det
                Next
            Next
        End If
    End Function

    ' funzione che, date due matrici, ritorna il prodotto
    ' della riga rig della prima per la colonna col della seconda
    Public Function rigapercolonna_(mt1(,) As Double, mt2(,) As Double, _
                    rig As Integer, col As Integer, _
                    Optional pi As Integer = 0, Optional pf As Integer = -1) As Double
        Dim k As Double = 0
        ' By default the inner index runs to the last column of mt1.
        If pf = -1 Then pf = UBound(mt1, 2)
        ' The inner index must also exist as a row of mt2; otherwise a message is shown and 0 is
        ' returned.
        If pf > UBound(mt2, 1) Then
            MsgBox("Errore grave in rigapercolonna_ !", MsgBoxStyle.Critical)
        Else
            For m = pi To pf
                k += mt1(rig, m) * mt2(m, col)
            Next
        End If
        rigapercolonna_ = k
    End Function

    Sub matricepervettore(mt1(,) As Double, vt1() As Double, vt2() As Double, _
                          Optional pi As Integer = 0, Optional ifr As Integer = -1, _
                          Optional ifc As Integer = -1)
        If ifr = -1 Then ifr = UBound(mt1, 1)
        If ifc = -1 Then ifc = UBound(mt1, 2)
        For i = pi To ifr
            ' vt2 must be a different array from vt1, because vt2(i) is cleared and overwritten
            ' while vt1 is still being read.
            vt2(i) = 0
            For j = pi To ifc
                vt2(i) += mt1(i, j) * vt1(j)
            Next
        Next
    End Sub

    ' metodi di azzeramento matrici e vettori
    ' per tipo/dimensioni distinti
    '
    ' procedure per vettori Double
    Public Sub azzera(mat() As Double, Optional ByVal valore As Double = 0.0)
        ' Unlike the other overloads, this one always clears from the lower bound and takes no
        ' start index.
        For i = LBound(mat) To UBound(mat)
            mat(i) = valore
        Next
    End Sub
    ' procedure per matrici Double
    Public Sub azzera(mat(,) As Double, Optional ByVal valore As Double = 0.0, _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                mat(i, j) = valore
            Next
        Next
    End Sub
    ' procedure per array Double
    Public Sub azzera(mat(,,) As Double, Optional ByVal valore As Double = 0.0, _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                For k = pi To UBound(mat, 3)
                    mat(i, j, k) = valore
                Next
            Next
        Next
    End Sub
    ' procedure per vettori Integer
    Sub azzera(mat() As Integer, Optional ByVal valore As Integer = 0, _
               Optional pi As Integer = 0, Optional pf As Integer = -1)
        If pf = -1 Then pf = UBound(mat)
        For i = pi To pf
            mat(i) = valore
        Next
    End Sub
    ' procedure per matrici Integer
    Sub azzera(mat(,) As Integer, Optional ByVal valore As Integer = 0, _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                mat(i, j) = valore
            Next
        Next
    End Sub
    ' procedure per array Integer
    Sub azzera(mat(,,) As Integer, Optional ByVal valore As Integer = 0, _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                For k = pi To UBound(mat, 3)
                    mat(i, j, k) = valore
                Next
            Next
        Next
    End Sub
    ' procedure per vettori String
    Sub azzera(mat() As String, Optional ByVal stringa As String = "", _
               Optional pi As Integer = 0)
        For i = pi To UBound(mat)
            mat(i) = stringa
        Next
    End Sub
    ' procedure per matrici String
    Sub azzera(mat(,) As String, Optional ByVal stringa As String = "", _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                mat(i, j) = stringa
            Next
        Next
    End Sub
    ' procedure per array String
    Sub azzera(mat(,,) As String, Optional ByVal stringa As String = "", _
                        Optional pi As Integer = 0)
        For i = pi To UBound(mat, 1)
            For j = pi To UBound(mat, 2)
                For k = pi To UBound(mat, 3)
                    mat(i, j, k) = stringa
                Next
            Next
        Next
    End Sub

    ' funzione delta di Kronecker
    Function kronecker_(i As Integer, j As Integer) As Double
        If i = j Then
            kronecker_ = 1
        Else
            kronecker_ = 0
        End If
    End Function

    ' procedura per copiare un vettore su una colonna di una matrice
    Sub copiaVettoreSuColonna(vettore() As Double, matrice(,) As Double, _
                    col As Integer, Optional pi As Integer = 0, Optional pf As Integer = -1)
        If pf = -1 Then pf = UBound(vettore)
        For i = pi To pf
            matrice(i, col) = vettore(i)
        Next
    End Sub

    ' procedura per moltiplicazione tra 2 matrici quadrate
    ' con risultato su matrice quadrata (gia' istanziata)
    Sub prodottoQuadrate(m1(,) As Double, m2(,) As Double, mp(,) As Double, _
                         Optional pi As Integer = 0, Optional pf As Integer = -1)
        ' The bound comes from the first dimension of m1 and is used for rows, columns and the
        ' inner index.
        If pf = -1 Then pf = UBound(m1)
        For i = pi To pf
            For j = pi To pf
                ' mp must not be the same array as m1 or m2, since each cell is cleared and then
                ' accumulated while the inputs are still read.
                mp(i, j) = 0
                For k = pi To pf
                    mp(i, j) += m1(i, k) * m2(k, j)
                Next
            Next
        Next
    End Sub

    ' procedura per somma tra 2 matrici quadrate
    ' con risultato su matrice quadrata (gia' istanziata)
    Sub sommaQuadrate(m1(,) As Double, m2(,) As Double, mdest(,) As Double, _
                      Optional pi As Integer = 0, Optional pf As Integer = -1)
        If pf = -1 Then pf = UBound(m1)
        For i = pi To pf
            For j = pi To pf
                mdest(i, j) = m1(i, j) + m2(i, j)
            Next
        Next
    End Sub

End Module
End Namespace
