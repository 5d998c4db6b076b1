' Keeps finite-element node numbering consistent when nodes are reordered. Nodes are tied to wall
' segments and piles through "concio=" and "palo=" tags in f2d.fem_InfoNod, which the helper
' functions parse into indices. fe3_OrdinaPuntiPalo sorts the nodes of one pile by their fem_nod
' column-1 coordinate by swapping nodes in place. Stored pointers such as FEM_pPal, FEM_pSup or
' the foundation pointers name nodes by index, so a swap of nodes p1 and p2 must be followed by
' the matching fe3_ControlloPuntatori* call. That call exchanges any pointer equal to one of them
' for the other.
Imports MideVan2.FemUtl
Imports MideVan03

Partial Module FemLocale

    ''' <summary>
    ''' Exchange sort over nodes 1 to fem_nnod: for each node tagged with pile ip, every later node
    ''' of the same pile with a greater column-1 coordinate is swapped into position i. Those nodes
    ''' end in descending order of that coordinate, and the node at FEM_pPal(ip) is skipped on both
    ''' sides.
    ''' </summary>
    Private Sub fe3_OrdinaPuntiPalo(ip As Integer)
        Dim i, j As Integer
        Dim s_bak As String = ""
        Dim IpP As Integer

        For i = 1 To f2d.fem_nnod
            If i = FEM_pPal(ip) Then       ' palo punto
            Else
                IpP = fe3_PuntPaloDaInfo_(f2d.fem_InfoNod(i))
                If IpP = ip Then
                    For j = i + 1 To f2d.fem_nnod
                        If j = FEM_pPal(ip) Then
                        Else
                            IpP = fe3_PuntPaloDaInfo_(f2d.fem_InfoNod(j))

                            If IpP = ip Then
                                If f2d.fem_nod(i, 1) < f2d.fem_nod(j, 1) Then
                                    ' The pile's head and base pointers are remapped right after
                                    ' the swap, otherwise they would still name the old node
                                    ' indices.
                                    Utili.ScambiaNodo(f2d, i, j)
                                    fe3_ControlloPuntatoriPalo(ip, i, j)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns 1 when PunNod is the segment's FEM_pSup node or carries the tag concio=PunCon, and
    ''' -1 otherwise, including when the tag is absent; a tag value that is not an integer makes
    ''' Int32.Parse throw.
    ''' </summary>
    Private Function fe3_NodoDentroConcio_(PunCon As Integer, PunNod As Integer) As Integer
        Dim PuntoCorrente As Integer

        Dim s_bak As String = ""

        If FEM_pSup(PunCon) = PunNod Then
            Return 1
        End If

        If FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoNod(PunNod), "concio", s_bak, "=") = False Then
            Return -1
        End If
        PuntoCorrente = Int32.Parse(s_bak)
        If PunCon = PuntoCorrente Then
            Return 1
        Else
            Return -1
        End If

    End Function

    ''' <summary>
    ''' Same rule for piles: the FEM_pPal and FEM_pPab nodes count as inside pile PunPal even
    ''' without a palo tag.
    ''' </summary>
    Private Function fe3_NodoDentroPalo_(PunPal As Integer, PunNod As Integer) As Integer
        Dim PuntoCorrente As Integer

        Dim s_bak As String = ""

        If FEM_pPal(PunPal) = PunNod Then
            Return 1
        End If

        If FEM_pPab(PunPal) = PunNod Then
            Return 1
        End If

        If FunzioniBanali.EstraiStringaDaTesto(f2d.fem_InfoNod(PunNod), "palo", s_bak, "=") = False Then
            Return -1
        End If
        PuntoCorrente = Int32.Parse(s_bak)
        If PunPal = PuntoCorrente Then
            Return 1
        Else
            Return -1
        End If

    End Function


    ''' <summary>
    ''' Returns the integer after "concio=" in str1, or -1 when there is no such tag.
    ''' </summary>
    Private Function fe3_PuntConcioDaInfo_(str1 As String) As Integer
        Dim s_bak As String = ""

        If FunzioniBanali.EstraiStringaDaTesto(str1, "concio", s_bak, "=") = False Then
            Return -1
        End If
        Return Int32.Parse(s_bak)

    End Function

    Private Function fe3_PuntPaloDaInfo_(str1 As String) As Integer
        Dim s_bak As String = ""

        If FunzioniBanali.EstraiStringaDaTesto(str1, "palo", s_bak, "=") = False Then
            Return -1
        End If
        Return Int32.Parse(s_bak)

    End Function


    Private Sub fe3_ControlloPuntatoriConcio(ic As Integer, p1 As Integer, p2 As Integer)
        Dim ii As Integer
        Dim iic As Integer

        fe3_ControllaPuntatore(FEM_pSup(ic), p1, p2)
        fe3_ControllaPuntatore(FEM_pInf(ic), p1, p2)
        '
        '   esame puntatori tiranti sul concio
        '
        If ESG1_tirt_si Then
            For ii = 0 To ESG1_tirt_num - 1
                ' A node whose info text is Nothing or empty is skipped, since VB string
                ' comparison treats Nothing as an empty string; only tie-rods tagged with segment
                ' ic are remapped.
                If f2d.fem_InfoNod(FEM_pTir(ii)) <> Nothing Then
                    iic = fe3_PuntConcioDaInfo_(f2d.fem_InfoNod(FEM_pTir(ii)))
                    If iic = ic Then
                        fe3_ControllaPuntatore(FEM_pTir(ii), p1, p2)
                    End If
                End If
            Next
        End If

        '
        ' puntatori spuntoni calzoli superiori
        '
        If CAR1_Spun_si Then
            For ii = 0 To CAR1_Spun_num - 1
                ' Only upper calzolo spuntoni (type 0) belong to a segment; types 1 and 2 are
                ' remapped in fe3_ControlloPuntatoriFond.
                If CAR1_Spun_x_tipo(ii) = 0 Then                ' calzolo superiore
                    If f2d.fem_InfoNod(FEM_pCsc(ii)) <> Nothing Then
                        iic = fe3_PuntConcioDaInfo_(f2d.fem_InfoNod(FEM_pCsc(ii)))
                        If iic = ic Then
                            fe3_ControllaPuntatore(FEM_pCsc(ii), p1, p2)
                        End If
                    End If
                End If
            Next
        End If
        '
        '   esame puntatori vincoli (se necessario)
        '
        If VINC1_Si Then
            For ii = 0 To VINC1_num - 1
                If f2d.fem_InfoNod(FEM_pVin(ii)) <> Nothing Then
                    iic = fe3_PuntConcioDaInfo_(f2d.fem_InfoNod(FEM_pVin(ii)))
                    If iic = ic Then
                        fe3_ControllaPuntatore(FEM_pVin(ii), p1, p2)
                    End If
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Remaps foundation-level pointers, which are not filtered by segment tag: pile heads,
    ''' spuntoni of types 1 and 2, the dente node when enabled, and the five fixed foundation
    ''' points.
    ''' </summary>
    Private Sub fe3_ControlloPuntatoriFond(p1 As Integer, p2 As Integer)
        Dim ii As Integer
        '
        '   puntatori pali
        '
        If ESG1_pali_si Then
            For ii = 0 To ESG1_pali_num - 1
                fe3_ControllaPuntatore(FEM_pPal(ii), p1, p2)
            Next
        End If
        '
        ' puntatori spuntoni calzoli inferiori
        '
        If CAR1_Spun_si Then
            For ii = 0 To CAR1_Spun_num - 1
                Select Case CAR1_Spun_x_tipo(ii)
                    Case 1, 2                           ' calzolo inferiore , profilo intermedio
                        fe3_ControllaPuntatore(FEM_pCsc(ii), p1, p2)
                End Select
            Next
        End If
        If ESG1_dent_si Then
            fe3_ControllaPuntatore(FEM_pDnt_S, p1, p2)
        End If
        '
        fe3_ControllaPuntatore(FEM_pFsx1, p1, p2)
        fe3_ControllaPuntatore(FEM_pFsx0, p1, p2)
        fe3_ControllaPuntatore(FEM_pFc, p1, p2)
        fe3_ControllaPuntatore(FEM_pFdx0, p1, p2)
        fe3_ControllaPuntatore(FEM_pFdx1, p1, p2)

    End Sub

    Private Sub fe3_ControlloPuntatoriPalo(ip As Integer, p1 As Integer, p2 As Integer)
        fe3_ControllaPuntatore(FEM_pPal(ip), p1, p2)
        fe3_ControllaPuntatore(FEM_pPab(ip), p1, p2)
    End Sub


    ''' <summary>
    ''' A pointer equal to i1 becomes i2 and one equal to i2 becomes i1, others are unchanged; e.g.
    ''' puntatore 7 with i1 = 7, i2 = 3 becomes 3.
    ''' </summary>
    Private Sub fe3_ControllaPuntatore(ByRef puntatore As Integer, i1 As Integer, i2 As Integer)

        If puntatore = i1 Then
            puntatore = i2
        ElseIf puntatore = i2 Then
            puntatore = i1
        End If

    End Sub
    '
    '-------------------------------------------------------------
    '       MexErrorePfd_(ind)
    '-------------------------------------------------------------
    '
    Private Function MexErrorePfd_(ind As Integer) As String

        Dim mex As String = ""
        ' Codes 2 to 4 keep their number in the text; any other value, including negatives, gives
        ' the generic error.
        Select Case ind
            Case 0
                mex = "verificato"
            Case 1
                mex = "non verificato"
            Case 2
                mex = "errore(2)"
            Case 3
                mex = "errore(3)"
            Case 4
                mex = "errore(4)"
            Case Else
                mex = "errore generico"
        End Select

        Return mex
    End Function

End Module
