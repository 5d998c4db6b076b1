' Builds and manages longitudinal reinforcement for a sequence of elements laid out along X. Each
' element's section bars live in fse(i) as Z, Y, diameter and id plus a count, and the
' three-dimensional bar model lives in f3d; both are shared globally with the pi3 sections and the
' pr1 parameters. fe3_genera_ferri_esplosi turns the section bars of every element into 3D bars
' with hooks, laps and splices. fe3_genera_catene then groups those bars by plan position into
' contiguous chains, and fe3_accorpa_catene merges chains of identical shape, so the three must
' run in that order. The fer_ routines edit a section's bar list and derive area, inertia, ratios
' and text from it, while the fe3_fessur_ routines measure bar spacing along section sides.
Imports VarBan
Imports VarBan.VarieBanali
Imports v3d
Imports v3d.VettoriSpazio_cond
Imports v2d.op_vett_piani_cond
Imports daltedor
Imports daltedor.sezioni_varie
Imports p_gest.gest

Module moduleFerri

    ''' <summary>
    ''' calcola la lunghezza di ancoraggio data dal massimo fra lunminDia volte il diametro e lunminCm cm
    ''' </summary>
    ''' <param name="lunminDia">numero di diametri minimo: se vale 30, vuol dire 30 diametri</param>
    ''' <param name="lunminCm">lunghezza minima in cm</param>
    Function fe4_lunghezza_ancoraggio_(ByVal diametro As Double, ByVal lunminDia As Double, ByVal lunminCm As Double) As Double
        ' E.g. diameter 1.6 with 30 diameters and a 40 minimum gives max(48, 40) = 48, in the same
        ' length unit as diametro.
        Return Math.Max(lunminDia * diametro, lunminCm)
    End Function

    ''' <summary>
    ''' Collects the one-based numbers of every chain whose punPaT points at puncat,
    ''' comma-separated. After fe3_accorpa_catene merges chains 0, 2 and 5 into chain 0, a call with
    ''' 0 yields "1,3,6". An unmatched puncat yields an empty string.
    ''' </summary>
    Function fe3_stringa_catene_rappresentate_(ByVal puncat As Integer) As String
        Dim i As Integer
        Dim s As String = ""

        For i = 0 To f3d.nroCaT - 1
            If f3d.punPaT(i) = puncat Then
                If s <> "" Then
                    s = s & "," & i + 1
                Else
                    s = s & i + 1
                End If
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Linear search over all 3D bars for the one built from bar punfer of element punast. The
    ''' first match wins and its chain index is returned; -1 means no bar matches.
    ''' </summary>
    Function fe3_puncat_da_ferro_in_sezione_(ByVal punast As Integer, ByVal punfer As Integer) As Integer
        Dim i As Integer

        For i = 0 To f3d.nrofer - 1
            If f3d.punast(i) = punast And f3d.punFSe(i) = punfer Then
                Return f3d.punCat(i)
            End If
        Next

        Return -1

    End Function


    ''' <summary>
    ''' Merges chains with identical geometry. Every chain is first reset to stand alone. Then each
    ''' chain j that is still alive absorbs each later chain i that has the same bar count and whose
    ''' bars match j's bar by bar, in order, through fe3_ferri_simili_. E.g. three identical chains
    ''' 0, 1, 2 end as nroBaT = 3, 0, 0 with punPaT = 0, 0, 0.
    ''' </summary>
    Sub fe3_accorpa_catene()
        Dim i, j, k As Integer

        Dim morto As Integer

        fe3_espandi_catene()

        ' The loop stops at nroCaT - 2 because the last chain has no later chain to absorb; the
        ' reset has already pointed its punPaT at itself.
        For j = 0 To f3d.nroCaT - 2
            ' Absorbed chains (nroBaT 0) are skipped both as absorbers and as candidates, so each
            ' chain joins at most one group.
            If f3d.nroBaT(j) > 0 Then
                f3d.punPaT(j) = j
                For i = j + 1 To f3d.nroCaT - 1
                    If f3d.nroBaT(i) > 0 Then
                        If f3d.nrofeT_(j) = f3d.nrofeT_(i) Then
                            morto = 0
                            ' Bars are paired by their position inside each chain, which
                            ' fe3_genera_catene ordered by Xmin_.
                            For k = 0 To f3d.nrofeT_(j) - 1
                                If fe3_ferri_simili_(f3d.punf1T(j) + k, f3d.punf1T(i) + k) = 0 Then
                                    morto = 1
                                    Exit For
                                End If
                            Next


                            If morto = 0 Then
                                f3d.nroBaT(j) += 1
                                f3d.nroBaT(i) = 0
                                f3d.punPaT(i) = j
                            End If

                        End If
                    End If
                Next
            End If
        Next

        Exit Sub

    End Sub

    ''' <summary>
    ''' Extends one end segment of bar pf1 so that its total length reaches the next multiple of
    ''' lungArr. dove = 1 works on the last segment and any other value on the first. A lungArr
    ''' below 1 disables rounding.
    ''' </summary>
    Sub fe3_arrotonda_ferro(ByVal pf1 As Integer, Optional ByVal lungArr As Double = 0, Optional ByVal dove As Integer = 1)

        Dim dx, lun, larr As Double
        Dim V(2) As Double

        If lungArr < 1 Then Exit Sub

        'Lunghezza del ferro
        lun = f3d.lunfer_(pf1)

        If dove = 1 Then
            larr = f3d.luntra_(pf1, f3d.nroVer(pf1) - 2)
        Else
            larr = f3d.luntra_(pf1, 0)
        End If

        ' Gap to the next multiple. For lun = 430 and lungArr = 50, Int(8.6 + 0.9999) = 9 and 450
        ' - 430 = 20. An exact multiple such as 450 gives Int(9.9999) = 9, so dx = 0 and nothing
        ' changes.
        dx = lungArr * Int(lun / lungArr + 0.9999) - lun

        ' Lengths already on a multiple, within rounding noise, are left as they are.
        If dx < 0.0000001 Then Exit Sub

        ' V is built from the end segment that is being lengthened: for dove = 1 from vertex n-2
        ' to n-1, otherwise from vertex 1 to vertex 0.
        If dove = 1 Then
            VettoriSpazio_cond.vettore_da_segmento(f3d.Xfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Yfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Zfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Xfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), f3d.Yfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), f3d.Zfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), V)
        Else
            VettoriSpazio_cond.vettore_da_segmento(f3d.Xfer(f3d.puncor_(pf1, 1)), f3d.Yfer(f3d.puncor_(pf1, 1)), f3d.Zfer(f3d.puncor_(pf1, 1)), f3d.Xfer(f3d.puncor_(pf1, 0)), f3d.Yfer(f3d.puncor_(pf1, 0)), f3d.Zfer(f3d.puncor_(pf1, 0)), V)
        End If

        ' V is rescaled to larr + dx, the segment's old length plus the gap, before it is applied
        ' from the inner vertex of that segment.
        fissa_lunghezza_vettore_spazio(V, larr + dx, 1)

        If dove = 1 Then
            VettoriSpazio_cond.puntopiuvettore(f3d.Xfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Yfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Zfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 2)), f3d.Xfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), f3d.Yfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), f3d.Zfer(f3d.puncor_(pf1, f3d.nroVer(pf1) - 1)), V)
        Else
            VettoriSpazio_cond.puntopiuvettore(f3d.Xfer(f3d.puncor_(pf1, 1)), f3d.Yfer(f3d.puncor_(pf1, 1)), f3d.Zfer(f3d.puncor_(pf1, 1)), f3d.Xfer(f3d.puncor_(pf1, 0)), f3d.Yfer(f3d.puncor_(pf1, 0)), f3d.Zfer(f3d.puncor_(pf1, 0)), V)
        End If



    End Sub

    ''' <summary>
    ''' Returns 0 at the first difference. A difference is a vertex count, a diameter, or, for any
    ''' segment, the start X, length or inclination beyond 1e-7. Y and Z of the vertices are never
    ''' compared, so bars at different plan positions with the same shape along X count as similar.
    ''' </summary>
    Function fe3_ferri_simili_(ByVal pf1 As Integer, ByVal pf2 As Integer) As Integer
        'rende 1 se i ferri sono simili, 0 altrimenti
        Dim i As Integer
        Dim dx As Double

        If f3d.nroVer(pf1) <> f3d.nroVer(pf2) Then Return 0
        ' Diameters must match exactly here, with no tolerance.
        If f3d.Dfer(pf1) <> f3d.Dfer(pf2) Then Return 0

        For i = 0 To f3d.nroVer(pf1) - 2
            dx = Math.Abs(f3d.Xfer(f3d.puncor_(pf1, i)) - f3d.Xfer(f3d.puncor_(pf2, i)))
            If dx > 0.0000001 Then Return 0
            dx = Math.Abs(f3d.luntra_(pf1, i) - f3d.luntra_(pf2, i))
            If dx > 0.0000001 Then Return 0
            dx = Math.Abs(f3d.inctra_(pf1, i) - f3d.inctra_(pf2, i))
            If dx > 0.0000001 Then Return 0
        Next

        Return 1


    End Function

    ''' <summary>
    ''' Resets the chain grouping so that each chain counts once and points to itself, undoing any
    ''' earlier fe3_accorpa_catene.
    ''' </summary>
    Sub fe3_espandi_catene()
        Dim i As Integer

        For i = 0 To f3d.nroCaT - 1
            f3d.nroBaT(i) = 1
            f3d.punPaT(i) = i
        Next

    End Sub

    ''' <summary>
    ''' Builds the f3d bars from the section bars of every element. First it classifies each section
    ''' bar against the element below (trovati) and the element above (trovatiZoppi). Then it emits
    ''' starter bars for element 0, one main bar per bar of each element and, depending on trovati,
    ''' a hooked lap bar or a straight splice bar. ritorno ends as 0 if an f3d capacity check fails,
    ''' otherwise 1.
    ''' </summary>
    Sub fe3_genera_ferri_esplosi(ByRef ritorno As Integer)
        Dim i, j, k, f, pt As Integer
        Dim xme, xme1, xme2 As Double
        Dim dbar As Double
        Dim ld, lc, ld1, lc1 As Double
        Dim ld2, lc2 As Double


        ritorno = 1

        ' Fixed sizes: 51 elements by 501 bars. New arrays start zero-filled, which is why
        ' trovati(0, j) stays 0 and element 0 never gets lap or splice bars.
        Dim trovati(50, 500) As Integer
        ' trovatiZoppi(i, j) is 2 when bar j of element i lies inside the next element's section,
        ' so it can run straight on. It is 1 when the bar must stop and bend. The top element is
        ' always 1.
        Dim trovatiZoppi(50, 500) As Integer

        For i = 0 To pi2_nroast - 1
            If i > 0 Then
                For j = 0 To fse(i).nroFer - 1
                    trovati(i, j) = 0
                    f = -1
                    ' Looks for a bar of the element below at the same base position, within 1.0
                    ' on both axes, that itself runs straight into this element. This needs
                    ' trovatiZoppi(i - 1, ...), which the previous pass of the outer loop has
                    ' already filled.
                    For k = 0 To fse(i - 1).nroFer - 1
                        If Math.Abs(Carpenteria.cr2_Zbase_(i - 1, fse(i - 1).Zfer(k)) - Carpenteria.cr2_Zbase_(i, fse(i).Zfer(j))) < 1.0 _
                        AndAlso Math.Abs(Carpenteria.cr2_Ybase_(i - 1, fse(i - 1).Yfer(k)) - Carpenteria.cr2_Ybase_(i, fse(i).Yfer(j))) < 1.0 _
                        AndAlso trovatiZoppi(i - 1, k) = 2 Then
                            f = k
                            Exit For
                        End If
                    Next k
                    ' Codes for trovati: 0 means nothing extra; 1 means no continuing bar below
                    ' and the bar is outside the lower section; 2 means no continuing bar below
                    ' but inside it; k + 100 means the continuing lower bar k is thinner. A 2.0
                    ' bar over a continuing 1.6 bar at k = 4 gets 104. Over a 2.0 bar it gets 0.
                    If f = -1 Then
                        If fe3_puntoDentroPilastro_(i - 1, Carpenteria.cr2_Zbase_(i, fse(i).Zfer(j)), Carpenteria.cr2_Ybase_(i, fse(i).Yfer(j))) = 1 Then
                            trovati(i, j) = 2
                        Else
                            trovati(i, j) = 1
                        End If
                    ElseIf fse(i - 1).Dfer(f) > fse(i).Dfer(j) - 0.01 Then
                        trovati(i, j) = 0
                    Else
                        trovati(i, j) = f + 100
                    End If
                Next j
            Else
                For j = 0 To fse(i).nroFer - 1
                    trovati(1, j) = 0
                Next
            End If
            If i < pi2_nroast - 1 Then
                For j = 0 To fse(i).nroFer - 1
                    If fe3_puntoDentroPilastro_(i + 1, Carpenteria.cr2_Zbase_(i, fse(i).Zfer(j)), Carpenteria.cr2_Ybase_(i, fse(i).Yfer(j))) = 1 Then
                        trovatiZoppi(i, j) = 2
                    Else
                        trovatiZoppi(i, j) = 1
                    End If
                Next j
            Else
                For j = 0 To fse(i).nroFer - 1
                    trovatiZoppi(i, j) = 1
                Next
            End If

        Next i

        ' pt is the running vertex total. Each new bar's puncpv is set to pt and pt then grows by
        ' that bar's vertex count, so bars occupy consecutive vertex blocks.
        pt = 0
        f3d.nrofer = 0
        ' Starter anchorage lengths use element 0's largest diameter with parameter pairs (28, 27)
        ' and (30, 29).
        ld = fe4_lunghezza_ancoraggio_(fse(0).diametroMassimo_(), pr1.VuteD(28), pr1.VuteD(27))
        lc = fe4_lunghezza_ancoraggio_(fse(0).diametroMassimo_(), pr1.VuteD(30), pr1.VuteD(29))
        ' Starter bars are tipo 1 with three vertices. The first is offset along Z by ld, the
        ' second is at the foot, and the third is carried past the start of element 0 or element 1
        ' by lc.
        For i = 0 To fse(0).nroFer - 1
            f3d.nrofer += 1

            f3d.Dfer(f3d.nrofer - 1) = fse(0).Dfer(i)

            f3d.punast(i) = 0
            f3d.punFSe(i) = i
            f3d.tipo(i) = 1  ' partenza catena
            f3d.nroVer(f3d.nrofer - 1) = 3
            f3d.puncpv(f3d.nrofer - 1) = pt

            f3d.punFSe(f3d.nrofer - 1) = i

            ' A bar nearer zmin is hooked toward increasing Z, otherwise toward decreasing Z; a
            ' tie takes the - ld branch.
            If Math.Abs(fse(0).Zfer(i) - pi3(pi2_punsez(0)).zmin_) < Math.Abs(fse(0).Zfer(i) - pi3(pi2_punsez(0)).zmax_) Then
                f3d.Zfer(f3d.puncor_(i, 0)) = fse(0).Zfer(i) + ld
            Else
                f3d.Zfer(f3d.puncor_(i, 0)) = fse(0).Zfer(i) - ld
            End If

            f3d.Zfer(f3d.puncor_(i, 1)) = fse(0).Zfer(i)
            f3d.Zfer(f3d.puncor_(i, 2)) = fse(0).Zfer(i)

            f3d.Yfer(f3d.puncor_(i, 0)) = fse(0).Yfer(i)
            f3d.Yfer(f3d.puncor_(i, 1)) = fse(0).Yfer(i)
            f3d.Yfer(f3d.puncor_(i, 2)) = fse(0).Yfer(i)


            f3d.Xfer(f3d.puncor_(i, 0)) = cr2_xminastaNet_(-1) + pr1.VuteD(24)
            f3d.Xfer(f3d.puncor_(i, 1)) = cr2_xminastaNet_(-1) + pr1.VuteD(24)

            ' With VuteI(108) = 0, starters end lc past the start of element 0, and element 0
            ' later gets its own main bars. Otherwise they reach lc past element 1, and the
            ' element loop below begins at 1.
            If pr1.VuteI(108) = 0 Then
                f3d.Xfer(f3d.puncor_(i, 2)) = cr2_xminastaNet_(0) + lc
            Else
                f3d.Xfer(f3d.puncor_(i, 2)) = cr2_xminastaNet_(1) + lc
            End If

            pt = pt + 3

            ' dove = 1 makes the rounding act on the last segment, away from the hook.
            fe3_arrotonda_ferro(f3d.nrofer - 1, pr1.VuteD(34), 1)
        Next i

        'altri punti
        If pr1.VuteI(108) = 0 Then f = 0 Else f = 1
        For i = f To pi2_nroast - 1

            ' Per-element lengths scale with the element's largest diameter: the pairs (30,29),
            ' (32,31) and (41,40) feed lc, lc1 and ld1.
            lc = fe4_lunghezza_ancoraggio_(fse(i).diametroMassimo_(), pr1.VuteD(30), pr1.VuteD(29))
            lc1 = fe4_lunghezza_ancoraggio_(fse(i).diametroMassimo_(), pr1.VuteD(32), pr1.VuteD(31))
            ld1 = fe4_lunghezza_ancoraggio_(fse(i).diametroMassimo_(), pr1.VuteD(41), pr1.VuteD(40))


            xme1 = cr2_xminastaNet_(i)
            xme2 = cr2_xminastaNet_(i + 1)
            ' dbar is the net end of the previous element; for i = 0 this asks for index -1, as
            ' the starter bars do.
            dbar = cr2_xmaxastaNet_(i - 1)

            For j = 0 To fse(i).nroFer - 1
                ' incrIndice_ grows f3d.nrofer against the size of f3d.nroVer. A 0 result stops
                ' the whole generation with ritorno 0, keeping the bars already written.
                ritorno = incrIndice_(f3d.nrofer, UBound(f3d.nroVer), "f3d.nrofer", 1, 0)
                If ritorno = 0 Then Exit Sub

                f3d.Dfer(f3d.nrofer - 1) = fse(i).Dfer(j)

                f3d.nroVer(f3d.nrofer - 1) = 2
                f3d.punast(f3d.nrofer - 1) = i
                f3d.punFSe(f3d.nrofer - 1) = j

                f3d.tipo(f3d.nrofer - 1) = 0

                'se si interseca il pilastro centrale, allora si prolunga in entrambe le direzioni (inf e sup)
                ' altrimenti solo in una direzione.
                f3d.puncpv(f3d.nrofer - 1) = pt

                f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Zfer(j)
                f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Zfer(j)

                f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Yfer(j)
                f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Yfer(j)

                f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 0)) = xme1

                ' A bar that continues into the next element runs straight to lc past that
                ' element's start. Otherwise it ends VuteD(24) short of it. With code 1 it also
                ' gets a third vertex bent along Z by lc1, chosen by the same zmin or zmax rule as
                ' the starters.
                If trovatiZoppi(i, j) = 2 Then
                    ' prolungamento diretto di lc
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 1)) = xme2 + lc
                    f3d.nroVer(f3d.nrofer - 1) = 2
                    fe3_arrotonda_ferro(f3d.nrofer - 1, pr1.VuteD(34), 1)
                ElseIf trovatiZoppi(i, j) = 1 Then
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 1)) = xme2 - pr1.VuteD(24)

                    If Math.Abs(fse(i).Zfer(j) - pi3(pi2_punsez(i)).zmin_) < Math.Abs(fse(i).Zfer(j) - pi3(pi2_punsez(i)).zmax_) Then
                        f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 2)) = fse(i).Zfer(j) + lc1
                    Else
                        f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 2)) = fse(i).Zfer(j) - lc1
                    End If

                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 2)) = fse(i).Yfer(j)

                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 2)) = xme2 - pr1.VuteD(24)

                    f3d.nroVer(f3d.nrofer - 1) = 3
                    fe3_arrotonda_ferro(f3d.nrofer - 1, pr1.VuteD(34), 1)
                Else
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 1)) = xme2 - pr1.VuteD(24)
                    f3d.nroVer(f3d.nrofer - 1) = 2
                End If

                ' Advances by the vertex count just chosen, 2 or 3, so the next bar's block does
                ' not overlap this one.
                pt = pt + f3d.nroVer(f3d.nrofer - 1)

                ' Hooked lap bar, tipo 2. It starts with an ld1 hook at VuteD(24) past the
                ' previous element's net end and reaches lc past this element's start.
                If trovati(i, j) = 1 Then

                    xme = dbar + pr1.VuteD(24)

                    ritorno = incrIndice_(f3d.nrofer, UBound(f3d.nroVer), "f3d.nrofer", 1, 0)
                    If ritorno = 0 Then Exit Sub
                    f3d.Dfer(f3d.nrofer - 1) = fse(i).Dfer(j)


                    f3d.nroVer(f3d.nrofer - 1) = 3
                    f3d.punast(f3d.nrofer - 1) = i
                    f3d.punFSe(f3d.nrofer - 1) = j
                    f3d.tipo(f3d.nrofer - 1) = 2
                    f3d.puncpv(f3d.nrofer - 1) = pt

                    If Math.Abs(fse(i).Zfer(j) - pi3(pi2_punsez(i)).zmin_) < Math.Abs(fse(i).Zfer(j) - pi3(pi2_punsez(i)).zmax_) Then
                        f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Zfer(j) + ld1
                    Else
                        f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Zfer(j) - ld1
                    End If
                    f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Zfer(j)
                    f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 2)) = fse(i).Zfer(j)

                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Yfer(j)
                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Yfer(j)
                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 2)) = fse(i).Yfer(j)

                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 0)) = xme
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 1)) = xme
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 2)) = xme1 + lc

                    pt = pt + 3

                    fe3_arrotonda_ferro(f3d.nrofer - 1, pr1.VuteD(34), 1)
                ElseIf trovati(i, j) = 2 Or trovati(i, j) >= 100 Then

                    ritorno = incrIndice_(f3d.nrofer, UBound(f3d.nroVer), "f3d.nrofer", 1, 0)
                    If ritorno = 0 Then Exit Sub

                    If trovati(i, j) = 2 Then
                        f3d.Dfer(f3d.nrofer - 1) = fse(i).Dfer(j)
                    Else
                        f3d.Dfer(f3d.nrofer - 1) = fer_diametroCompensazione_(fse(i).Dfer(j), fse(i - 1).Dfer(trovati(i, j) - 100))
                    End If

                    ' ld2 and lc2 use this splice bar's own diameter, not the element's largest.
                    ld2 = fe4_lunghezza_ancoraggio_(f3d.Dfer(f3d.nrofer - 1), pr1.VuteD(30), pr1.VuteD(29))
                    lc2 = fe4_lunghezza_ancoraggio_(f3d.Dfer(f3d.nrofer - 1), pr1.VuteD(39), pr1.VuteD(38))


                    f3d.nroVer(f3d.nrofer - 1) = 2
                    f3d.punast(f3d.nrofer - 1) = i
                    f3d.punFSe(f3d.nrofer - 1) = j
                    f3d.tipo(f3d.nrofer - 1) = 3
                    f3d.puncpv(f3d.nrofer - 1) = pt

                    f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Zfer(j)
                    f3d.Zfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Zfer(j)

                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 0)) = fse(i).Yfer(j)
                    f3d.Yfer(f3d.puncor_(f3d.nrofer - 1, 1)) = fse(i).Yfer(j)
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 0)) = dbar - lc2
                    f3d.Xfer(f3d.puncor_(f3d.nrofer - 1, 1)) = xme1 + ld2

                    pt = pt + 2

                    fe3_arrotonda_ferro(f3d.nrofer - 1, pr1.VuteD(34), 1)

                End If
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Groups the f3d bars into chains by base position, with zbasefse_ and ybasefse_ within 1. It
    ''' reorders f3d so that each chain's bars sit contiguously between punf1T and punf2T, sorted by
    ''' Xmin_. With no bars it only sets nroCaT to 0. ritorno is 0 on a capacity overflow or an
    ''' empty group.
    ''' </summary>
    Sub fe3_genera_catene(ByRef ritorno As Integer)
        Dim puat(500) As Integer
        Dim numast As Integer
        Dim i, j, jr, punfe1 As Integer
        Dim xminBasePilDaguardare, yminBasePilDaguardare As Double
        Dim xmaxBasePilDaGuardare, ymaxBasePilDaGuardare As Double
        Dim tolCallineazConFerr As Double

        Dim quanti As Integer
        Dim punferrag(50) As Integer

        tolCallineazConFerr = 1
        ritorno = 1
        If f3d.nrofer = 0 Then
            f3d.nroCaT = 0
            Exit Sub
        End If

        ' First pass: puat keeps one representative bar per distinct position, sorted by z and
        ' then by y.
        numast = 0
        For i = 0 To f3d.nrofer - 1
            xminBasePilDaguardare = f3d.zbasefse_(i)
            yminBasePilDaguardare = f3d.ybasefse_(i)
            ' A bar at a position already listed is skipped.
            For j = 0 To numast - 1
                xmaxBasePilDaGuardare = f3d.zbasefse_(puat(j))
                ymaxBasePilDaGuardare = f3d.ybasefse_(puat(j))
                If (Math.Abs(xminBasePilDaguardare - xmaxBasePilDaGuardare) < tolCallineazConFerr) And (Math.Abs(yminBasePilDaguardare - ymaxBasePilDaGuardare) < tolCallineazConFerr) Then
                    GoTo ferroOK
                End If
            Next j
            ' Inserts before the first representative with larger z, or with the same z and larger
            ' y, shifting the tail up. E.g. positions (0,5) and (10,0) plus a new (0,2) become
            ' (0,2), (0,5), (10,0).
            For j = 0 To numast - 1
                xmaxBasePilDaGuardare = f3d.zbasefse_(puat(j))
                ymaxBasePilDaGuardare = f3d.ybasefse_(puat(j))
                ' And binds tighter than OrElse, so the test reads (same z and smaller y) or
                ' smaller z.
                If (Math.Abs(xminBasePilDaguardare - xmaxBasePilDaGuardare) < tolCallineazConFerr) And yminBasePilDaguardare < ymaxBasePilDaGuardare _
                OrElse xminBasePilDaguardare < xmaxBasePilDaGuardare Then
                    ritorno = incrIndice_(numast, UBound(puat), "numero catene ferri", 1, 0)
                    If ritorno = 0 Then Exit Sub
                    For jr = numast - 1 To j + 1 Step -1
                        puat(jr) = puat(jr - 1)
                    Next jr
                    puat(j) = i
                    GoTo ferroOK
                End If
            Next j
            ' No larger position was found, so the bar is appended at the end.
            ritorno = incrIndice_(numast, UBound(puat), "numero catene ferri", 1, 0)
            If ritorno = 0 Then Exit Sub
            puat(numast - 1) = i
ferroOK:
        Next i


        '' qua sono già state ordinate con la x crescente
        f3d.nroCaT = 0
        For i = 0 To numast - 1
            quanti = 0
            xminBasePilDaguardare = f3d.zbasefse_(puat(i))
            yminBasePilDaguardare = f3d.ybasefse_(puat(i))
            ' Second pass: gathers every bar at this representative's position, limited by the
            ' size of punferrag.
            For j = 0 To f3d.nrofer - 1
                xmaxBasePilDaGuardare = f3d.zbasefse_(j)
                ymaxBasePilDaGuardare = f3d.ybasefse_(j)
                If (Math.Abs(xminBasePilDaguardare - xmaxBasePilDaGuardare) < tolCallineazConFerr) And (Math.Abs(yminBasePilDaguardare - ymaxBasePilDaGuardare) < tolCallineazConFerr) Then
                    ritorno = incrIndice_(quanti, UBound(punferrag), "numero ferri per catena", 1, 0)
                    If ritorno = 0 Then Exit Sub
                    punferrag(quanti - 1) = j
                End If
            Next j

            If quanti < 1 Then
                MsgBox("Errore nella costruzione delle catene.")
                ritorno = 0
                Exit Sub
            End If

            ' Exchange sort of the group by ascending Xmin_.
            For j = 0 To quanti - 2
                For jr = j + 1 To quanti - 1
                    If f3d.Xmin_(punferrag(j)) > f3d.Xmin_(punferrag(jr)) Then
                        scambio(punferrag(j), punferrag(jr))
                    End If
                Next jr
            Next j

            ' Chains are laid out back to back: this one starts right after the previous chain's
            ' last bar.
            If f3d.nroCaT = 0 Then
                punfe1 = 0
            Else
                punfe1 = f3d.punf2T(f3d.nroCaT - 1) + 1
            End If
            ritorno = incrIndice_(f3d.nroCaT, UBound(f3d.punf1T), "numero catene", 1, 0)
            If ritorno = 0 Then Exit Sub
            f3d.punf1T(f3d.nroCaT - 1) = punfe1
            f3d.punf2T(f3d.nroCaT - 1) = punfe1 + quanti - 1
            f3d.nroBaT(f3d.nroCaT - 1) = 1

            ' Moves group bar j into slot punfe1 by swapping whole bars. The bar that sat in
            ' punfe1 moves to punferrag(j). Later entries in punferrag and later representatives
            ' in puat that refer to either slot are therefore redirected first.
            For j = 0 To quanti - 1
                If punferrag(j) <> punfe1 Then
                    For jr = j + 1 To quanti - 1
                        If punferrag(jr) = punfe1 Then punferrag(jr) = punferrag(j)
                    Next

                    For jr = i + 1 To numast - 1
                        If puat(jr) = punfe1 Then
                            puat(jr) = punferrag(j)
                        ElseIf puat(jr) = punferrag(j) Then
                            puat(jr) = punfe1
                        End If
                    Next

                    ' fe3_scambia_ferri swaps puncpv rather than coordinates, so each bar keeps
                    ' its vertex block when it changes slot.
                    fe3_scambia_ferri(punfe1, punferrag(j))
                    punferrag(j) = punfe1
                End If
                ' The chain index is stored once the bar is in its final slot.
                f3d.punCat(punferrag(j)) = f3d.nroCaT - 1
                punfe1 += 1
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Swaps these per-bar attributes of two f3d bars. Vertex coordinates stay in the pool and
    ''' follow through puncpv.
    ''' </summary>
    Sub fe3_scambia_ferri(ByVal pf1 As Integer, ByVal pf2 As Integer)
        scambio(f3d.nroVer(pf1), f3d.nroVer(pf2))
        scambio(f3d.Dfer(pf1), f3d.Dfer(pf2))
        scambio(f3d.puncpv(pf1), f3d.puncpv(pf2))
        scambio(f3d.punast(pf1), f3d.punast(pf2))
        scambio(f3d.tipo(pf1), f3d.tipo(pf2))
        scambio(f3d.punFSe(pf1), f3d.punFSe(pf2))
        scambio(f3d.punCat(pf1), f3d.punCat(pf2))
        scambio(f3d.Zesplo(pf1), f3d.Zesplo(pf2))
    End Sub

    ''' <summary>
    ''' Returns the largest distance between consecutive bars near any side of contour 0 of element
    ''' punast's section, using fe3_fessur_ferrisulato for each side. If any side has fewer than two
    ''' nearby bars, or the maximum is 0, it returns 0 with ritorno 0.
    ''' </summary>
    Function fe3_fessur_distanzaferridipelle_(ByVal punast As Integer, Optional ByRef ritorno As Integer = 1) As Double
        Dim pts As Integer
        Dim i, k, nfer As Integer
        Dim dmax, dl As Double
        Dim punfe(500) As Integer

        pts = pi2_punsez(punast)

        fe3_fessur_distanzaferridipelle_ = 0

        ritorno = 1

        'Esplode la sezione in formato puntuale.
        sezioni_varie.se3_creaSezioEsplosa(pi3(pts), ritorno, 1)
        ' When the explosion reports 0, the function returns 0.
        If ritorno = 0 Then
            fe3_fessur_distanzaferridipelle_ = 0
            Exit Function
        End If

        dmax = 0

        For i = 0 To pi3(pts).se2_NroVer(0) - 1
            fe3_fessur_ferrisulato(punast, 0, i, nfer, punfe)
            ' One sparsely reinforced side aborts the whole result, not just that side.
            If nfer < 2 Then
                GoTo endd
            End If
            ' Pairs follow the order fe3_fessur_ferrisulato returns, by distance from the
            ' contour's first exploded vertex. E.g. bars at 0, 12 and 30 give spacings 12 and 18,
            ' so dmax is 18.
            For k = 0 To nfer - 2
                dl = lunghezza_segmento_piano_(fse(punast).Zfer(punfe(k)), fse(punast).Yfer(punfe(k)), fse(punast).Zfer(punfe(k + 1)), fse(punast).Yfer(punfe(k + 1)))
                If dmax < dl Then dmax = dl
            Next
        Next

        If dmax <> 0 Then
            fe3_fessur_distanzaferridipelle_ = dmax
        Else
            GoTo endd
        End If

        Exit Function

endd:
        ritorno = 0
        fe3_fessur_distanzaferridipelle_ = 0

    End Function

    ''' <summary>
    ''' Fills punfer with the bars of element punast that lie within 2.5 × VuteD(24) of side punver
    ''' of exploded contour puncon. It then orders them by distance from that contour's vertex 0.
    ''' punfer is an array, so even passed ByVal the caller's array is filled; the caller must size
    ''' it for every bar of the element.
    ''' </summary>
    Sub fe3_fessur_ferrisulato(ByVal punast As Integer, ByVal puncon As Integer, ByVal punver As Integer, ByRef nfer As Integer, ByVal punfer() As Integer)
        Dim dmin, dx, pd As Double
        Dim i, k As Integer
        Dim punp As Integer

        Dim Zp, Yp As Double
        Dim zst, yst As Double
        Dim ZP1, YP1 As Double
        Dim zCentro, YCentro As Double


        punp = pi2_punsez(punast)

        dmin = 2.5 * pr1.VuteD(24)

        nfer = 0

        For i = 0 To fse(punast).nroFer - 1

            ' This start value acts as infinity for the minimum search.
            pd = 9.99999999 * 10 ^ 8

            ' An original side may become several exploded segments. Each exploded vertex whose
            ' source vertex is punver starts one of them, and the nearest counts.
            For k = 0 To se4_nroVeE(puncon) - 1
                If punver = se4_pveOri(puncon, k) Then
                    ZP1 = se4_ZveE(puncon, k)
                    YP1 = se4_YveE(puncon, k)
                    Zp = se4_ZveE(puncon, k + 1)
                    Yp = se4_YveE(puncon, k + 1)

                    zst = fse(punast).Zfer(i)
                    yst = fse(punast).Yfer(i)

                    zCentro = 0
                    YCentro = 0

                    dx = distanza_punto_segmento_(ZP1, YP1, Zp, Yp, zst, yst, zCentro, YCentro)

                    If pd > dx Then pd = dx

                End If
            Next

            If pd <= dmin Then
                nfer += 1
                punfer(nfer - 1) = i
            End If

        Next


        ' Selection sort with the nearest first; pd holds the current best distance for slot i.
        For i = 0 To nfer - 2
            pd = lunghezza_segmento_piano_(fse(punast).Zfer(punfer(i)), fse(punast).Yfer(punfer(i)), se4_ZveE(puncon, 0), se4_YveE(puncon, 0))
            For k = i + 1 To nfer - 1
                dx = lunghezza_segmento_piano_(fse(punast).Zfer(punfer(k)), fse(punast).Yfer(punfer(k)), se4_ZveE(puncon, 0), se4_YveE(puncon, 0))

                If pd > dx Then
                    scambio(punfer(i), punfer(k))
                    pd = dx
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns 1 when base point (zbas, ybas), converted to element punast's local coordinates,
    ''' falls inside its section, and 0 otherwise. With VuteI(105) = 1 the test uses a reduced
    ''' section built with VuteD(23).
    ''' </summary>
    Function fe3_puntoDentroPilastro_(ByVal punast As Integer, ByVal zbas As Double, ByVal ybas As Double) As Integer
        Dim puntoinpil, pts As Integer
        Dim zst, yst As Double


        If pr1.VuteI(105) = 1 Then
            ' pi3(50) is overwritten on every call in this mode, so it cannot hold a real section
            ' while this runs.
            sezioni_varie.se3_sezione_ridotta(pi3(pi2_punsez(punast)), pi3(50), pr1.VuteD(23))
            pts = 50 ' si usa una posizione temporanea della matrice pi3
        Else
            pts = pi2_punsez(punast)
        End If

        zst = Carpenteria.cr2_Zasta_(punast, zbas)
        yst = Carpenteria.cr2_Yasta_(punast, ybas)

        puntoinpil = sezioni_varie.se3_punto_dentro_sezione_(pi3(pts), zst, yst)

        If puntoinpil = 1 Then
            fe3_puntoDentroPilastro_ = 1
        Else
            fe3_puntoDentroPilastro_ = 0
        End If

    End Function

    ''' <summary>
    ''' Copies the count and the Z, Y, D and idfe of the first nroFer bars. fDes's arrays must
    ''' already be large enough, and its entries above the count are left as they were.
    ''' </summary>
    Sub fer_copiaDatabase(ByVal fOri As ferriInSezione, ByVal fDes As ferriInSezione)
        Dim i As Integer
        fDes.nroFer = fOri.nroFer
        For i = 0 To fOri.nroFer - 1
            fDes.Zfer(i) = fOri.Zfer(i)
            fDes.Yfer(i) = fOri.Yfer(i)
            fDes.Dfer(i) = fOri.Dfer(i)
            fDes.idfe(i) = fOri.idfe(i)
        Next
    End Sub
    ''' <summary>
    ''' Builds a description grouped by diameter, largest first: each group is the count, Chr(216)
    ''' and the diameter × 10, joined by "+". E.g. diameters 1.6, 2.0, 1.6 give one bar of 20
    ''' followed by two bars of 16. An empty set gives "".
    ''' </summary>
    Function fer_stringaFerri_(ByVal fer1 As ferriInSezione) As String
        Dim diafe(20) As Double
        Dim stringa As String
        Dim i, j, nrife As Integer
        Dim nfe(20) As Integer

        If fer1.nroFer < 1 Then Return ""

        nrife = 1
        nfe(0) = 1
        diafe(0) = fer1.Dfer(0)
        For i = 1 To fer1.nroFer - 1
            For j = 0 To nrife - 1

                ' Diameters within 1e-7 share a group.
                If Math.Abs(fer1.Dfer(i) - diafe(j)) < 0.0000001 Then
                    nfe(j) += 1
                    GoTo enddo

                End If

            Next j

            ' diafe holds at most 21 distinct diameters; one more returns "****" instead.
            If nrife > UBound(diafe) Then
                Return "****"
            End If  ' per non bloccarsi in loops assurdi

            nrife += 1
            nfe(nrife - 1) = 1
            diafe(nrife - 1) = fer1.Dfer(i)
enddo:
        Next i

        ' Sorts the groups by descending diameter, moving each count with its diameter.
        For i = 0 To nrife - 2
            For j = i + 1 To nrife - 1
                If diafe(i) < diafe(j) Then
                    scambio(diafe(i), diafe(j))
                    scambio(nfe(i), nfe(j))
                End If
            Next
        Next

        stringa = ""
        For i = 0 To nrife - 1
            If stringa <> "" Then
                stringa = stringa & "+"
            End If
            ' CInt rounds to the nearest integer, with halves going to even; e.g. 1.6 becomes 16.
            stringa = stringa & nfe(i) & Chr(216) & CInt(diafe(i) * 10)
        Next

        fer_stringaFerri_ = stringa

    End Function

    ''' <summary>
    ''' Returns 1 when both sets have the same count and every bar of fer1 has a bar in fer2 within
    ''' 0.001 in Z, Y and diameter. The pairing is not one-to-one, so two fer1 bars may match the
    ''' same fer2 bar.
    ''' </summary>
    Function fer_ferriUguali_(ByVal fer1 As ferriInSezione, ByVal fer2 As ferriInSezione) As Integer
        Dim i, k As Integer

        If fer2.nroFer <> fer1.nroFer Then Return 0

        For i = 0 To fer1.nroFer - 1
            For k = 0 To fer2.nroFer - 1
                If Math.Abs(fer2.Zfer(k) - fer1.Zfer(i)) < 0.001 _
                And Math.Abs(fer2.Yfer(k) - fer1.Yfer(i)) < 0.001 _
                And Math.Abs(fer2.Dfer(k) - fer1.Dfer(i)) < 0.001 Then GoTo enddo
            Next k
            Return 0
enddo:
        Next i

        'uguali
        Return 1

    End Function

    ''' <summary>
    ''' Smallest diameter, seeded with 100, so an element with no bars returns 100.
    ''' </summary>
    Function fer_diamin_(ByVal punast As Integer) As Double
        Dim i As Integer
        Dim diamin As Double

        diamin = 100
        For i = 0 To fse(punast).nroFer - 1
            diamin = Math.Min(diamin, fse(punast).Dfer(i))
        Next

        fer_diamin_ = diamin

    End Function
    ''' <summary>
    ''' Largest diameter; 0 for an element with no bars.
    ''' </summary>
    Function fer_diamax_(ByVal punast As Integer) As Double
        Dim i As Integer
        Dim diamax As Double

        diamax = 0
        For i = 0 To fse(punast).nroFer - 1
            diamax = Math.Max(diamax, fse(punast).Dfer(i))
        Next

        fer_diamax_ = diamax

    End Function
    ''' <summary>
    ''' Smallest of parameter slots 16 to 18, divided by 10, the same scale used elsewhere here
    ''' between Dfer and its × 10 integer form.
    ''' </summary>
    Function fer_diametroParametriMinimo_() As Double
        fer_diametroParametriMinimo_ = minimo_(pr1.VuteD(16), pr1.VuteD(17), pr1.VuteD(18)) / 10
    End Function
    ''' <summary>
    ''' areaRif is the area of diaSopra minus the area of diaSotto. Among the diameters in slots 16
    ''' to 18, it returns the smallest whose area reaches areaRif and that is below diaSopra. If
    ''' none qualifies, it returns diaSopra.
    ''' </summary>
    Function fer_diametroCompensazione_(ByVal diaSopra As Double, ByVal diaSotto As Double) As Double
        Dim iPr1 As Integer
        Dim DiaP1, areaRif As Double

        DiaP1 = diaSopra
        areaRif = areaCerchio_(diaSopra)
        areaRif = areaRif - areaCerchio_(diaSotto)

        For iPr1 = 16 To 18
            If areaCerchio_(pr1.VuteD(iPr1) / 10) >= areaRif _
            And pr1.VuteD(iPr1) < DiaP1 * 10 Then
                DiaP1 = pr1.VuteD(iPr1) / 10
            End If
        Next

        Return DiaP1

    End Function

    ''' <summary>
    ''' Sums bar area times squared distance from the section centroid. punass = 0 uses Z distances
    ''' from seS_zbar; any other value uses Y distances from seS_ybar. The bars' own inertia is not
    ''' added.
    ''' </summary>
    Function fer_inerziaFerri_(ByVal punast As Integer, ByVal punass As Integer) As Double
        Dim i As Integer
        Dim inerFer As Double

        inerFer = 0

        If punass = 0 Then
            For i = 0 To fse(punast).nroFer - 1
                inerFer = inerFer + areaCerchio_(fse(punast).Dfer(i)) * (fse(punast).Zfer(i) - pi3(pi2_punsez(punast)).seS_zbar) ^ 2
            Next

        Else
            For i = 0 To fse(punast).nroFer - 1
                inerFer = inerFer + areaCerchio_(fse(punast).Dfer(i)) * (fse(punast).Yfer(i) - pi3(pi2_punsez(punast)).seS_ybar) ^ 2
            Next

        End If

        fer_inerziaFerri_ = inerFer

    End Function
    ''' <summary>
    ''' Sum of the bar areas; 0 when the element has no bars.
    ''' </summary>
    Function fer_areaferri_(ByVal punast As Integer) As Double
        Dim i As Integer
        Dim asr As Double

        asr = 0
        For i = 0 To fse(punast).nroFer - 1
            asr = asr + areaCerchio_(fse(punast).Dfer(i))
        Next
        fer_areaferri_ = asr
    End Function
    ''' <summary>
    ''' Counts bars whose diameter × 10 rounds to dia_in_mm; e.g. Dfer 1.6 matches 16.
    ''' </summary>
    Function fer_nroferriDiDiametrodato_(ByVal punast As Integer, ByVal dia_in_mm As Integer) As Integer
        Dim i As Integer
        Dim ist As Integer
        ist = 0
        For i = 0 To fse(punast).nroFer - 1
            If CInt(fse(punast).Dfer(i) * 10) = dia_in_mm Then
                ist = ist + 1
            End If
        Next
        fer_nroferriDiDiametrodato_ = ist
    End Function
    ''' <summary>
    ''' Total bar count over all elements.
    ''' </summary>
    Function fer_nroferriTotale_() As Integer
        Dim i As Integer
        Dim istto As Integer
        istto = 0
        For i = 0 To pi2_nroast - 1
            istto = istto + fse(i).nroFer
        Next
        fer_nroferriTotale_ = istto
    End Function

    ''' <summary>
    ''' Lists diameters in increasing order by scanning every integer from min × 10 to max × 10. If
    ''' a piece would push the text past nrocarmax characters, "+ ..." is appended and the scan
    ''' stops. An element with no bars scans from 1000 down to 0, so the loop never runs and the
    ''' result is "".
    ''' </summary>
    Function fer_decrizioneferri_(ByVal punast As Integer, Optional ByVal nrocarmax As Integer = 255) As String

        Dim i As Integer
        Dim j As Integer
        Dim s, st As String
        st = ""
        For i = CInt(fer_diamin_(punast) * 10) To CInt(fer_diamax_(punast) * 10)
            j = fer_nroferriDiDiametrodato_(punast, i)
            If j >= 1 Then
                s = j & Chr(216) & i
                If Len(st) + Len(s) > nrocarmax Then
                    st = st & "+ ..."
                    GoTo endfun
                End If
                st = st & "+" & s
            End If
        Next i
endfun:
        ' Drops the leading "+" of the first piece.
        If st <> "" Then st = Right(st, st.Length - 1)
        fer_decrizioneferri_ = st
    End Function
    ''' <summary>
    ''' Ratio of bar area to concrete area. It is 0 when the concrete area is not above 1e-7, which
    ''' avoids dividing by zero.
    ''' </summary>
    Function fer_rapportoArmaturaSezione_(ByVal punast As Integer) As Double
        Dim asr As Double
        If pi3(pi2_punsez(punast)).seS_Acls > 0.0000001 Then
            asr = fer_areaferri_(punast) / pi3(pi2_punsez(punast)).seS_Acls
            fer_rapportoArmaturaSezione_ = asr
        Else
            fer_rapportoArmaturaSezione_ = 0
        End If
    End Function

    'armatura meccanica
    Function fer_omega_(ByVal punast As Integer) As Double
        ' Reinforcement ratio scaled by mt1's fyd over fcd; e.g. a ratio of 0.01 with fyd 391 and
        ' fcd 14.2 gives about 0.275.
        Dim asr As Double
        Dim omega As Double
        asr = fer_rapportoArmaturaSezione_(punast)
        omega = asr * mt1.m82_fyd_() / mt1.m82_fcd_()
        fer_omega_ = omega
    End Function

    ''' <summary>
    ''' Inserts a bar at index punfer, appending by default, and shifts later bars up. With df = 0
    ''' the new bar becomes (0, 0, 1.2) if it is the only bar, copies the previous bar if appended,
    ''' and otherwise keeps the values of the bar it displaced. With sovrapponi = 0, other bars at
    ''' the same position are then deleted.
    ''' </summary>
    Sub fer_aggiungiFerro(ByVal punlon As Integer, Optional ByVal punfer As Integer = -1, Optional ByVal zf As Double = 0, Optional ByVal yf As Double = 0, Optional ByVal df As Double = 0, Optional ByVal ife As Integer = 0, Optional ByVal sovrapponi As Integer = 1, Optional ByRef ritorno As Integer = 1)

        Dim piu As Integer

        ritorno = 1

        If punfer = -1 Then punfer = fse(punlon).nroFer

        ' With Zfer sized to 100, the set can grow to 100 bars at indices 0 to 99.
        If fse(punlon).nroFer + 1 > UBound(fse(punlon).Zfer) Then
            MsgBox("E' stato raggiunto il numero massimo di ferri.", vbInformation, Gestionale.ge2_TITOLOPROG)
            ritorno = 0
            Exit Sub
        End If

        ' Shifts from the top down so that nothing is overwritten before it is copied.
        For piu = fse(punlon).nroFer - 1 To punfer Step -1
            fse(punlon).Zfer(piu + 1) = fse(punlon).Zfer(piu)
            fse(punlon).Yfer(piu + 1) = fse(punlon).Yfer(piu)
            fse(punlon).Dfer(piu + 1) = fse(punlon).Dfer(piu)
            fse(punlon).idfe(piu + 1) = fse(punlon).idfe(piu)
        Next

        fse(punlon).nroFer += 1

        If df = 0 Then
            If fse(punlon).nroFer = 1 Then
                fse(punlon).Zfer(punfer) = 0
                fse(punlon).Yfer(punfer) = 0
                fse(punlon).Dfer(punfer) = 1.2
                fse(punlon).idfe(punfer) = 0
            ElseIf punfer = fse(punlon).nroFer - 1 Then
                fse(punlon).Zfer(punfer) = fse(punlon).Zfer(punfer - 1)
                fse(punlon).Yfer(punfer) = fse(punlon).Yfer(punfer - 1)
                fse(punlon).Dfer(punfer) = fse(punlon).Dfer(punfer - 1)
                fse(punlon).idfe(punfer) = fse(punlon).idfe(punfer - 1)
            End If

        Else
            ' Explicit values are rounded to 3 decimals.
            fse(punlon).Zfer(punfer) = Math.Round(zf, 3)
            fse(punlon).Yfer(punfer) = Math.Round(yf, 3)
            fse(punlon).Dfer(punfer) = Math.Round(df, 3)
            fse(punlon).idfe(punfer) = ife
        End If

        If sovrapponi = 0 Then
            piu = 0
            ' A deletion shifts the following bars down, so piu advances only when nothing was
            ' removed. punfer is decreased when an earlier bar is removed, so it still points at
            ' the new bar.
            Do While piu < fse(punlon).nroFer

                If piu <> punfer And lunghezza_segmento_piano_(fse(punlon).Zfer(piu), fse(punlon).Yfer(piu), fse(punlon).Zfer(punfer), fse(punlon).Yfer(punfer)) < 0.0000001 Then
                    fer_eliminaFerro(punlon, piu)
                    If punfer > piu Then punfer -= 1
                Else
                    piu += 1
                End If
            Loop
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 when the bar lies in the rectangle given by the two corners, borders included. The
    ''' bounds pass through ordino_crescente, and because they are ByVal the caller's variables are
    ''' not changed.
    ''' </summary>
    Function fer_ferroDentroRettangolo_(ByVal z1 As Double, ByVal y1 As Double, ByVal z2 As Double, ByVal y2 As Double, ByVal punlon As Integer, ByVal punfer As Integer) As Integer

        ordino_crescente(z1, z2)
        ordino_crescente(y1, y2)

        If fse(punlon).Zfer(punfer) >= z1 And fse(punlon).Zfer(punfer) <= z2 _
        And fse(punlon).Yfer(punfer) >= y1 And fse(punlon).Yfer(punfer) <= y2 Then
            Return 1
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Removes coincident bars in every element.
    ''' </summary>
    Sub fer_eliminasovrappostiTutti()
        Dim i As Integer
        For i = 0 To pi2_nroast - 1
            fer_eliminasovrappostiAsta(i)
        Next
    End Sub
    ''' <summary>
    ''' For each bar, deletes every later bar within 1e-7 of it, so the first bar of each coincident
    ''' group survives. j is not advanced after a deletion because the next bar shifts into slot j.
    ''' </summary>
    Sub fer_eliminasovrappostiAsta(ByVal punlon As Integer)
        Dim i, j As Integer

        i = 0
        Do While i <= fse(punlon).nroFer - 2
            j = i + 1
            Do While j <= fse(punlon).nroFer - 1
                If lunghezza_segmento_piano_(fse(punlon).Zfer(i), fse(punlon).Yfer(i), fse(punlon).Zfer(j), fse(punlon).Yfer(j)) < 0.0000001 Then
                    fer_eliminaFerro(punlon, j)
                Else
                    j += 1
                End If
            Loop
            i += 1
        Loop

    End Sub

    ''' <summary>
    ''' Shifts the later bars down one slot and decreases the count; the old last slot keeps a stale
    ''' copy beyond nroFer. punfer must be below nroFer.
    ''' </summary>
    Sub fer_eliminaFerro(ByVal punlon As Integer, ByVal punfer As Integer)
        Dim i As Integer

        For i = punfer To fse(punlon).nroFer - 2
            fse(punlon).Dfer(i) = fse(punlon).Dfer(i + 1)
            fse(punlon).idfe(i) = fse(punlon).idfe(i + 1)
            fse(punlon).Zfer(i) = fse(punlon).Zfer(i + 1)
            fse(punlon).Yfer(i) = fse(punlon).Yfer(i + 1)
        Next

        fse(punlon).nroFer -= 1


    End Sub

End Module
