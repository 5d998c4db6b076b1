Option Strict Off
Option Explicit On

Imports System.Math
Imports p_calsez.VarBan
Imports p_calsez.matrBan
Imports p_calsez.v3d
Namespace pfd_classePrincipale
Partial Public Class PfdEc2


    ''' <summary>
    ''' Integrates stresses over the reacting concrete, the bars and the hole points for the current
    ''' defoeq_ec2. It fills solrea_ec2, jacobiana, arcls_ec2 and the centroid. MolIma scales the
    ''' imposed contour strains (0 ignores them, 1 applies them fully); bar imposed strains are
    ''' always applied in full. GestisciNpnt = 1 moves the moments to the point of application of N.
    ''' ritorno = 0 with errore_ec2 = 4 means zero reacting area.
    ''' </summary>
    Public Sub Ec2_calcoloreazioni(ByRef ritorno%, Optional MolIma# = 1, Optional GestisciNpnt% = 1)
        '  ritorno%: =1  --> nessun problema nella soluzione
        '            =0 --> ritorno forzato perchè l'area del cls reagente è nulla
        '
        'NOTE: 7-9-2011

        Dim csig_local#(), ceps_local#()
        Dim eps1#, eps2#  ' kappa = a*eps*eps+b*eps+c
        Dim Puntocorrente%, puntivalidi%, puntotratto%, k%
        ReDim ceps_local(EC2002)  'devono contenere le coord. dei punti significativi
        ReDim csig_local(EC2002)  '                      in cui cambia il tratto di matr.
        Dim kappyneutro#(3, 6) 'yneutro: caratteristiche inerziali con asse
        'baricentrico y neutro 

        Dim pkk#(6, 3) 'perc_k : contributo della singola funzione a kappyneutro#()
        Dim zbcls_local#, ybcls_local#
        Dim k1 As Integer
        Dim k2 As Integer
        Dim momz_k As Double
        Dim momy_k As Double
        Dim norm_k As Double

        ritorno = 1
        errore_ec2 = 0
        matrBan.MatrBanali.azzera(jacobiana, 0.0#, 1)


        'CALCOLO AREA COMPRESSA: arcls_ec2#, zbcls_ec2#, ybcls_ec2# *****************
        arcls_ec2 = 0
        ybcls_local = 0
        zbcls_local = 0
        solrea_ec2(1) = 0
        solrea_ec2(2) = 0
        solrea_ec2(3) = 0
        ' Pure bending: the z curvature is forced to zero before any strain is evaluated.
        If tipoflex_ec2 = 1 Then defoeq_ec2(2) = 0

        '------------------------------------------------------------------------------
        'calcoli punto successivo
        For Puntocorrente = 0 To nrocon_ec2 - 1
            For k = 1 To 3
                ' Elastic plane = equilibrium plane minus the imposed plane scaled by MolIma. With
                ' defoeq(3) = -0.002, defima(3) = 0.0005 and MolIma = 0.5, the constant term is
                ' -0.00225.
                defela_ec2(Puntocorrente, k) = defoeq_ec2(k) - defima_ec2(Puntocorrente, k) * MolIma
            Next k
        Next Puntocorrente
        '------------------------------------------------------------------------------

        For Puntocorrente = 0 To nrocon_ec2 - 1

            ' The band sweep walks eps1..eps2 between consecutive breakpoints. Starting at
            ' -9999999 and writing +9999999 into the slot past the last breakpoint makes segment 0
            ' and the last segment cover the unbounded tails. This writes into the shared
            ' epsmat_ec2 array.
            eps1 = -9999999.0#    '-EC2_EpsInfinito
            epsmat_ec2(punmaa_ec2(Puntocorrente), npumat_ec2(punmaa_ec2(Puntocorrente))) = 9999999.0#     '=epsmax_ec2
            '------------------------------------------------------------------------------
            ' ****> eps a sinistra è =-epsmat_ec2#(punmaa_ec2%(Puncon%),0)
            '       eps a destra è =-epsmat_ec2#(punmaa_ec2%(Puncon%),2)
            '------------------------------------------------------------------------------
            For puntotratto = 0 To npumat_ec2(punmaa_ec2(Puntocorrente))
                'if puntotratto=0 then eps1=eps1 --> (definito sopra)
                eps2 = epsmat_ec2(punmaa_ec2(Puntocorrente), puntotratto)

                ' A repeated breakpoint gives an empty band, which is skipped.
                If eps1 = eps2 Then ' Il ciclo passa più volte su eps1.
                    puntivalidi = 0
                ElseIf defela_ec2(Puntocorrente, 1) = 0 And _
                       defela_ec2(Puntocorrente, 2) = 0 Then
                    ' With zero curvature the whole contour sits at one strain. If that strain
                    ' equals a breakpoint, only one band may take the area: a value >= 0 goes to
                    ' the band ending there, a negative one to the band starting there.
                    ' Utl_TrattoMateriale_ follows the same rule.
                    If eps1 = defela_ec2(Puntocorrente, 3) And eps1 >= 0.0# Then
                        puntivalidi = 0
                    ElseIf eps2 = defela_ec2(Puntocorrente, 3) And eps2 < 0.0# Then
                        puntivalidi = 0
                    Else
                        puntivalidi = 1
                    End If
                Else
                    puntivalidi = 1
                End If
                'eps1 (eps di partenza) viene sostituito con eps2
                'eps2 non può valere eps1 perchè il ciclo passa due volte
                'sullo stesso valore di eps1 (eps1=eps2)

                If puntivalidi = 1 Then
                    'Cerca nel contorno Puntocorrente% i vertici della sottozona
                    'compresa tra eps1 ed eps2
                    Ec2_sottozona(Puntocorrente, eps1, eps2, puntivalidi, csig_local, ceps_local)
                    ' Ec2_sottozona clips the contour to the band. z coordinates land in
                    ' csig_local and y coordinates in ceps_local, with a closing copy at index
                    ' puntivalidi. Fewer than two vertices enclose no area.
                    If puntivalidi > 1 Then
                        matrBan.MatrBanali.azzera(kappyneutro, 0, 1)

                        ' Edge k1 runs to k1+1, so the last edge uses the closing copy.
                        For k1 = 0 To puntivalidi - 1
                            Ec2_inerziearea(csig_local(k1), ceps_local(k1), csig_local(k1 + 1), _
                                            ceps_local(k1 + 1), kappyneutro)
                        Next k1

                        ' Summed before the pure-bending zeroing below, so the centroid always
                        ' uses both static moments.
                        arcls_ec2 = arcls_ec2 + kappyneutro(3, 6)
                        ybcls_local = ybcls_local + kappyneutro(1, 6)
                        zbcls_local = zbcls_local + kappyneutro(2, 6)

                        ' Drops the integrals that contain z: (1,3)=∫z*y², (2,2)=∫z³, (2,4)=∫z*y
                        ' and (2,6)=∫z. The mirrored entries are filled afterwards, so the zeros
                        ' carry over.
                        If tipoflex_ec2 = 1 Then
                            kappyneutro(1, 3) = 0
                            kappyneutro(2, 2) = 0
                            kappyneutro(2, 4) = 0
                            kappyneutro(2, 6) = 0
                        End If
                        Ec2_inerzievaloriuguali(kappyneutro)

                        ' Stress coefficients of this band's material segment, over the contour's
                        ' elastic plane.
                        Ec2_coefficientiKarea(Puntocorrente, puntotratto, pkk)

                        '1 spostamento (deformaz.qualunque)
                        momz_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 1, 0, 1, -1)
                        momy_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 2, 0, 1, -1)
                        norm_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 3, 0, 1, -1)

                        '2 Cerca le soll. di reaz:
                        solrea_ec2(1) = solrea_ec2(1) - momz_k
                        ' Both moments enter with reversed sign and the axial force as it is; the
                        ' Newton step in Ec2_CalcoloDefIterazioni relies on this convention.
                        solrea_ec2(2) = solrea_ec2(2) - momy_k
                        solrea_ec2(3) = solrea_ec2(3) + norm_k

                        '3 Cerca [jacobiana#]
                        For k1 = 1 To 3
                            For k2 = 1 To 3
                                jacobiana(k1, k2) = jacobiana(k1, k2) + _
                                                    matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, k1, k2, 0, -1)
                            Next k2
                        Next k1

                    End If
                End If

                eps1 = eps2
            Next puntotratto
        Next Puntocorrente
        'CALCOLO MOMENTI STATICI, AREA, BARICENTRO
        If arcls_ec2 > EC2_NulloGenerico Then
            zbcls_ec2 = zbcls_local / arcls_ec2
            ybcls_ec2 = ybcls_local / arcls_ec2
        Else
            ' Zero area is an error when contours exist, or when N acts at the centroid, which is
            ' then undefined. With no contours and another point of N, the centroid is set to the
            ' origin and the bars are still integrated.
            If nrocon_ec2 > 0 Or (GestisciNpnt = 1 And npnt_ec2 = 0) Then
                If msgerr_ec2 = 1 Then
                    MsgBox("Errore! Area nulla.", vbCritical, "EC2 CALCOLO REAZIONI")
                End If
                errore_ec2 = 4
                ritorno = 0
            Else
                zbcls_ec2 = 0
                ybcls_ec2 = 0
            End If
        End If

        '---------------------------------------------------------------------------
        'Ferri
        '---------------------------------------------------------------------------

        For Puntocorrente = 0 To nrofer_ec2 - 1

            ' Bars and hole points are integrated as point areas.
            matrBan.MatrBanali.azzera(kappyneutro, 0, 0)

            Ec2_inerzieferro(Puntocorrente, kappyneutro)

            If tipoflex_ec2 = 1 Then
                kappyneutro(1, 3) = 0
                kappyneutro(2, 2) = 0
                kappyneutro(2, 4) = 0
                kappyneutro(2, 6) = 0
            End If
            Ec2_inerzievaloriuguali(kappyneutro)
            ' The bar strain is the full equilibrium plane minus the bar's own imposed strain.
            ' Contour imposed strains and MolIma do not affect bars.
            Ec2_coefficientiKferro(Puntocorrente, pkk)

            '1 spostamento (deformaz.qualunque)
            momz_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 1, 0, 1, -1)
            momy_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 2, 0, 1, -1)
            norm_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 3, 0, 1, -1)

            '2 Cerca le soll. di reaz: RICHIAMO: SOMMA
            solrea_ec2(1) = solrea_ec2(1) - momz_k
            solrea_ec2(2) = solrea_ec2(2) - momy_k
            solrea_ec2(3) = solrea_ec2(3) + norm_k

            '3 Cerca [jacobiana#]
            For k1 = 1 To 3
                For k2 = 1 To 3
                    jacobiana(k1, k2) = jacobiana(k1, k2) + matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, k1, k2, 1, -1)
                Next k2
            Next k1

            '------------------------------------

            If puncof_ec2(Puntocorrente) >= 0 Then
                ' A bar inside a contour also subtracts the concrete stress at its position over
                ' its own area, so the concrete under the bar is not counted twice.
                Ec2_coefficientiKbucoFerro(Puntocorrente, pkk)
                '1 spostamento (deformaz.qualunque)
                momz_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 1, 0, 1, -1)
                momy_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 2, 0, 1, -1)
                norm_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 3, 0, 1, -1)

                '2 Cerca le soll. di reaz: RICHIAMO: SOMMA
                solrea_ec2(1) = solrea_ec2(1) - momz_k
                solrea_ec2(2) = solrea_ec2(2) - momy_k
                solrea_ec2(3) = solrea_ec2(3) + norm_k

                '3 Cerca [jacobiana#]
                For k1 = 1 To 3
                    For k2 = 1 To 3
                        jacobiana(k1, k2) = jacobiana(k1, k2) + matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, k1, k2, 1, -1)
                    Next k2
                Next k1

            End If
        Next Puntocorrente

        '-Ferri dei fori
        '-----------------------------------------------------------------------------
        For Puntocorrente = 0 To nrofor_ec2 - 1
            If puncfr_ec2(Puntocorrente) >= 0 Then
                matrBan.MatrBanali.azzera(kappyneutro, 0, 0)

                Ec2_inerzieforo(Puntocorrente, kappyneutro)

                If tipoflex_ec2 = 1 Then
                    kappyneutro(1, 3) = 0
                    kappyneutro(2, 2) = 0
                    kappyneutro(2, 4) = 0
                    kappyneutro(2, 6) = 0
                End If
                Ec2_inerzievaloriuguali(kappyneutro)
                Ec2_coefficientiKForo(Puntocorrente, pkk)

                '1 spostamento (deformaz.qualunque)
                momz_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 1, 0, 1, -1)
                momy_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 2, 0, 1, -1)
                norm_k = matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, 3, 0, 1, -1)

                '2 Cerca le soll. di reaz: RICHIAMO: SOMMA
                solrea_ec2(1) = solrea_ec2(1) - momz_k
                solrea_ec2(2) = solrea_ec2(2) - momy_k
                solrea_ec2(3) = solrea_ec2(3) + norm_k

                '3 Cerca [jacobiana#]
                For k1 = 1 To 3
                    For k2 = 1 To 3
                        jacobiana(k1, k2) = jacobiana(k1, k2) + matrBan.MatrBanali.rigapercolonna_(kappyneutro, pkk, k1, k2, 1, -1)
                    Next k2
                Next k1

            End If
        Next Puntocorrente

        ' Inverse of the shift in Ec2_calcolodeformazioni: M = M' + N*e. With Mz' = 90, N = 50 and
        ' e = 0.2, Mz = 100.
        If GestisciNpnt = 1 Then
            If npnt_ec2 = 1 Then
                solrea_ec2(1) = solrea_ec2(1) + solrea_ec2(3) * ysn_ec2
                solrea_ec2(2) = solrea_ec2(2) + solrea_ec2(3) * zsn_ec2
            ElseIf npnt_ec2 = 0 Then
                solrea_ec2(1) = solrea_ec2(1) + solrea_ec2(3) * ybcls_ec2
                solrea_ec2(2) = solrea_ec2(2) + solrea_ec2(3) * zbcls_ec2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends (z1, y1) unless it matches the last stored vertex within EC2_NulloGenerico; the
    ''' first vertex is not compared. Arrays are reference types, so writes through zv and yv reach
    ''' the caller's buffers.
    ''' </summary>
    Private Sub Ec2_aggiungivertice(ByRef z1#, ByRef y1#, ByRef nv%, ByVal zv#(), ByVal yv#())
        Dim agg As Integer
        agg = 1
        If nv > 0 Then
            If Abs(z1 - zv(nv - 1)) < EC2_NulloGenerico And Abs(y1 - yv(nv - 1)) < EC2_NulloGenerico Then agg = 0
        End If
        If agg = 1 Then
            nv = nv + 1
            zv(nv - 1) = z1
            yv(nv - 1) = y1
        End If
    End Sub

    Private Sub Ec2_inerzieferro(ByRef punfer%, ByVal rig#(,))
        Ec2_inerziepuntuali(zfer_ec2(punfer), yfer_ec2(punfer), afer_ec2(punfer), rig)
    End Sub

    Private Sub Ec2_inerzieforo(ByRef punfor%, ByVal rig#(,))
        Ec2_inerziepuntuali(zfor_ec2(punfor), yfor_ec2(punfor), afor_ec2(punfor), rig)
    End Sub

    ''' <summary>
    ''' Layout of rig: (3,6)=A, (1,6)=∫y, (2,6)=∫z, (1,4)=∫y², (2,5)=∫z², (2,4)=∫zy, (2,3)=∫z²y,
    ''' (1,3)=∫zy², (2,2)=∫z³, (1,1)=∫y³. Ec2_inerziearea fills the same slots.
    ''' </summary>
    Private Sub Ec2_inerziepuntuali(ByRef zpun#, ByRef ypun#, ByRef apun#, ByVal rig#(,))
        rig(3, 6) = rig(3, 6) + apun
        rig(1, 6) = rig(1, 6) + apun * ypun
        rig(2, 6) = rig(2, 6) + apun * zpun
        rig(1, 4) = rig(1, 4) + apun * ypun * ypun
        rig(2, 5) = rig(2, 5) + apun * zpun * zpun
        rig(2, 4) = rig(2, 4) + apun * zpun * ypun

        rig(2, 3) = rig(2, 3) + apun * zpun * zpun * ypun
        rig(1, 3) = rig(1, 3) + apun * zpun * ypun * ypun

        rig(2, 2) = rig(2, 2) + apun * zpun * zpun * zpun
        rig(1, 1) = rig(1, 1) + apun * ypun * ypun * ypun
    End Sub

    ''' <summary>
    ''' Fills the remaining slots from the primary ones. Row 3 then reads ∫y², ∫z², ∫zy, ∫y, ∫z, A,
    ''' and rows 1 and 2 hold the same terms times y and times z. This matches the term order of the
    ''' Ec2_coefficientiKappa rows. It must run after any zeroing.
    ''' </summary>
    Private Sub Ec2_inerzievaloriuguali(ByVal rig#(,))
        rig(1, 2) = rig(2, 3)
        rig(1, 5) = rig(2, 4)
        rig(2, 1) = rig(1, 3)

        rig(3, 1) = rig(1, 4)
        rig(3, 2) = rig(2, 5)
        rig(3, 3) = rig(2, 4)

        rig(3, 4) = rig(1, 6)
        rig(3, 5) = rig(2, 6)
    End Sub

    ''' <summary>
    ''' Adds the contribution of edge (z1,y1)-(z2,y2); summing over a closed contour gives the
    ''' polygon integrals. The area term is (z2-z1)*(y1+y2)/2. The square (0,0),(1,0),(1,1),(0,1)
    ''' taken in that order sums to -1, and in reverse order to +1, so the vertex order fixes the
    ''' sign of every integral.
    ''' </summary>
    Private Sub Ec2_inerziearea(ByRef z1#, ByRef y1#, ByRef z2#, ByRef y2#, ByVal rig#(,))
        '
        'Jan 2004
        '
        Dim y1_2#, y1_3#, y1_4#
        Dim y2_2#, y2_3#, y2_4#

        ' Every term carries the factor (z2-z1), so an edge with constant z adds nothing.
        If Abs(z2 - z1) < 0.000000000001 Then Exit Sub

        'Potenze delle coordinate dei vertici del lato
        Dim z1_2# = z1 * z1
        Dim z1_3# = z1_2 * z1
        Dim z1_4# = z1_3 * z1
        y1_2 = y1 * y1
        y1_3 = y1_2 * y1
        y1_4 = y1_3 * y1
        Dim z2_2# = z2 * z2
        Dim z2_3# = z2_2 * z2
        Dim z2_4# = z2_3 * z2
        y2_2 = y2 * y2
        y2_3 = y2_2 * y2
        y2_4 = y2_3 * y2

        '---------------------------------------------------------------------------
        'Contributi inerziali del lato (z1,y1)-(z2,y2), calcolati con
        'la sequenza ricorsiva.

        rig(3, 6) = rig(3, 6) + (-z1 * y2 - y1 * z1 + z2 * y2 + _
                    y1 * z2) / 2.0#
        rig(1, 6) = rig(1, 6) + (-z1 * y2_2 - z1 * y2 * y1 - _
                    z1 * y1_2 + y2_2 * z2 + _
                    y2 * y1 * z2 + y1_2 * z2) / 6.0#
        rig(2, 6) = rig(2, 6) + (-z1_2 * y2 - 2.0# * z1_2 * y1 + _
                    y1 * z2 * z1 - z1 * y2 * z2 + _
                    2.0# * z2_2 * y2 + z2_2 * y1) / 6.0#
        rig(1, 4) = rig(1, 4) + (-z1 * y2_3 - z1 * y2_2 * y1 - _
                    z1 * y2 * y1_2 - z1 * y1_3 + y2_3 * z2 + _
                    y2_2 * y1 * z2 + y1_2 * z2 * y2 + y1_3 * z2) / 12.0#
        rig(2, 5) = rig(2, 5) + (-z1_3 * y2 - 3.0# * z1_3 * y1 + _
                    z1_2 * y1 * z2 - z1_2 * z2 * y2 + _
                    z1 * z2_2 * y1 - z2_2 * z1 * y2 + _
                    3.0# * z2_3 * y2 + z2_3 * y1) / 12.0#
        rig(2, 4) = rig(2, 4) - 0.08333333333333333 * z1_2 * y2 * y1 _
                    - 0.041666666666666664 * z1_2 * y2_2 - _
                    0.125 * z1_2 * y1_2 + 0.08333333333333333 * _
                    z1 * y1_2 * z2 - 0.08333333333333333 * _
                    y2_2 * z2 * z1 + 0.125 * y2_2 * z2_2 + _
                    0.041666666666666664 * y1_2 * z2_2 + _
                    0.08333333333333333 * y1 * z2_2 * y2
        rig(2, 3) = rig(2, 3) - 0.05 * z1_3 * y2 * y1 - _
                    0.016666666666666666 * z1_3 * y2_2 - _
                    0.1 * z1_3 * y1_2 + _
                    0.05 * z1_2 * y1_2 * z2 - _
                    0.016666666666666666 * z1_2 * y2 * y1 * z2 - _
                    0.03333333333333333 * z1_2 * y2_2 * z2 + _
                    0.03333333333333333 * y1_2 * z2_2 * z1 + _
                    0.016666666666666666 * z2_2 * y1 * z1 * y2 - _
                    0.05 * y2_2 * z2_2 * z1 + _
                    0.1 * z2_3 * y2_2 + _
                    0.016666666666666666 * z2_3 * y1_2 + _
                    0.05 * z2_3 * y2 * y1
        rig(1, 3) = rig(1, 3) - 0.016666666666666666 * y2_3 * z1_2 _
                    - 0.06666666666666667 * z1_2 * y1_3 _
                    - 0.03333333333333333 * y1 * z1_2 * y2_2 _
                    - 0.05 * z1_2 * y2 * y1_2 _
                    + 0.016666666666666666 * y1_2 * z2 * z1 * y2 _
                    - 0.016666666666666666 * y2_2 * y1 * z2 * z1 _
                    + 0.05 * z1 * y1_3 * z2 _
                    - 0.05 * z1 * z2 * y2_3 _
                    + 0.06666666666666667 * z2_2 * y2_3 _
                    + 0.03333333333333333 * y1_2 * z2_2 * y2 _
                    + 0.016666666666666666 * y1_3 * z2_2 _
                    + 0.05 * y1 * z2_2 * y2_2
        rig(2, 2) = rig(2, 2) + (-z1_4 * y2 - 4.0# * z1_4 * y1 + _
                    z1_3 * y1 * z2 - z1_3 * z2 * y2 + _
                    z1_2 * z2_2 * y1 - z1_2 * z2_2 * y2 + _
                    z1 * z2_3 * y1 - z2_3 * z1 * y2 + _
                    4.0# * z2_4 * y2 + z2_4 * y1) / 20.0#
        rig(1, 1) = rig(1, 1) + (-z1 * y2_3 * y1 - z1 * y2_4 - _
                    z1 * y1_4 - z1 * y2_2 * y1_2 - _
                    z1 * y2 * y1_3 + y2_3 * y1 * z2 + _
                    y2_4 * z2 + y1_4 * z2 + _
                    y2_2 * y1_2 * z2 + y2 * y1_3 * z2) / 20.0#


    End Sub

    ''' <summary>
    ''' Returns the part of contour puncon whose elastic strain lies between eps1 and eps2. Vertices
    ''' inside the band are kept, and on each edge the crossings of eps1 and eps2 are added in the
    ''' order met along the edge. Needs the closing vertex at column nrover.
    ''' </summary>
    Private Sub Ec2_sottozona(ByRef puncon%, ByRef eps1#, ByRef eps2#, ByRef nv%, ByVal zv#(), ByVal yv#())
        '
        'Jan 2004
        'Questa funzione restituisce i vertici della sottozona compresa tra eps1 ed eps2.
        Dim epsilon1 As Double
        Dim epsilon2 As Double
        Dim i As Integer
        Dim j As Integer
        Dim epsilondicalcolo As Double
        Dim peso1 As Double
        Dim peso2 As Double
        Dim ysegmtemp As Double
        Dim zsegmtemp As Double

        nv = 0
        For i = 0 To nrover_ec2(puncon) - 1
            epsilon1 = Ec2_epsela_(puncon, zsez_ec2(puncon, i), ysez_ec2(puncon, i))
            epsilon2 = Ec2_epsela_(puncon, zsez_ec2(puncon, i + 1), _
                                   ysez_ec2(puncon, i + 1))
            If epsilon1 >= eps1 And epsilon1 <= eps2 Then
                Ec2_aggiungivertice(zsez_ec2(puncon, i), ysez_ec2(puncon, i), nv, zv, yv)
            End If
            For j = 0 To 1
                ' On an edge of increasing strain eps1 is met first; on a decreasing one eps2
                ' comes first.
                If (j = 0 And epsilon1 < epsilon2) Or (j = 1 And epsilon1 > epsilon2) Then
                    epsilondicalcolo = eps1
                Else
                    epsilondicalcolo = eps2
                End If

                ' Strict inequalities: a crossing at an edge end is already kept as a vertex.
                If (epsilon1 < epsilondicalcolo And epsilon2 > epsilondicalcolo) Or (epsilon1 > _
                        epsilondicalcolo And epsilon2 < epsilondicalcolo) Then
                    ' Linear interpolation along the edge. With strains -0.002 and 0.001 at the
                    ' ends and level 0, peso1 = 2/3 and peso2 = 1/3. The point therefore lies two
                    ' thirds of the way from vertex i.
                    peso1 = (epsilondicalcolo - epsilon1) / (epsilon2 - epsilon1)
                    peso2 = (epsilon2 - epsilondicalcolo) / (epsilon2 - epsilon1)
                    zsegmtemp = zsez_ec2(puncon, i) * peso2 + zsez_ec2(puncon, i + 1) * peso1
                    ysegmtemp = ysez_ec2(puncon, i) * peso2 + ysez_ec2(puncon, i + 1) * peso1
                    Ec2_aggiungivertice(zsegmtemp, ysegmtemp, nv, zv, yv)
                End If
            Next j
        Next i
        ' Closing copy, so the caller's edge loop can read index nv.
        zv(nv) = zv(0)
        yv(nv) = yv(0)
    End Sub

    ''' <summary>
    ''' Only the contour imposed planes count; bar imposed strains do not trigger the ramped
    ''' solution.
    ''' </summary>
    Public Function Ec2_EsistonoDefImpAree_%()
        '
        'OUTPUT:
        '=1 -->esistono deformaz.impos.
        '=0 -->non esistono
        Dim Puncon%, k%
        Ec2_EsistonoDefImpAree_ = 0
        For Puncon = 0 To nrocon_ec2 - 1
            For k = 1 To 3
                If Abs(defima_ec2(Puncon, k)) > EC2_NulloEpsilon Then
                    Ec2_EsistonoDefImpAree_ = 1
                    Exit For
                End If
            Next k
        Next Puncon

    End Function

    ''' <summary>
    ''' Column 1 multiplies y and column 2 multiplies z.
    ''' </summary>
    Public Function Ec2_epsela_#(ByVal puncon%, ByVal z1#, ByVal y1#)
        'Restituisce la deforma elastica nel punto di coordinate z1#, y1#
        'nel contorno [puncon%]
        Ec2_epsela_ = defela_ec2(puncon, 1) * y1 + defela_ec2(puncon, 2) * z1 + _
                   defela_ec2(puncon, 3)
    End Function

    Public Function Ec2_equilibrio_#(ByVal z1#, ByVal y1#)
        'Restituisce la deforma nel punto di coordinate z1#, y1#
        'di equilibrio
        Ec2_equilibrio_ = defoeq_ec2(1) * y1 + defoeq_ec2(2) * z1 + defoeq_ec2(3)
    End Function

    ''' <summary>
    ''' Contour imposed strains are not subtracted here, only the bar's own.
    ''' </summary>
    Public Function Ec2_EpselaFerro_#(ByVal punfer%)
        'Restituisce la deforma di equilibrio nel ferro [punfer%]
        'al netto della deformazione impressa al ferro
        Ec2_EpselaFerro_ = Ec2_equilibrio_(zfer_ec2(punfer), _
                                yfer_ec2(punfer)) - defimf_ec2(punfer)
    End Function

    ''' <summary>
    ''' Signed force from the bar's stress under the current equilibrium plane.
    ''' </summary>
    Public Function utl_ForzaFerro_#(ByVal punfer%)
        utl_ForzaFerro_ = utl_sigmaFerro_(punfer) * afer_ec2(punfer)
    End Function

    Public Function utl_ForzaImpressaFerro_#(ByVal punfer%)
        utl_ForzaImpressaFerro_ = utl_sigmaImpressaFerro_(punfer) * afer_ec2(punfer)
    End Function

    Public Sub Ec2_annulladeformazioni()
        'OUTPUT:
        '   annulla le deformazioni
        defoeq_ec2(1) = 0
        defoeq_ec2(2) = 0
        defoeq_ec2(3) = 0
    End Sub

    Private Sub Ec2_coefficientiKarea(ByRef puncon%, ByRef puntra%, ByVal kappa#(,))
        Call Ec2_coefficientiKappa(coemat_ec2(punmaa_ec2(puncon), puntra, 0), _
                                   coemat_ec2(punmaa_ec2(puncon), puntra, 1), _
                                   coemat_ec2(punmaa_ec2(puncon), puntra, 2), _
                                   defela_ec2(puncon, 1), defela_ec2(puncon, 2), _
                                   defela_ec2(puncon, 3), kappa)
    End Sub

    ''' <summary>
    ''' Expands stress = aa*eps² + bb*eps + cc, with eps = muz*y + muy*z + lambda, into coefficients
    ''' of y², z², zy, y, z, 1 (rows 1..6). Column 0 holds the stress; columns 1..3 hold its
    ''' derivatives with respect to muz, muy and lambda, used for the Jacobian. For a linear law (aa
    ''' = 0, bb = E, cc = 0), column 0 is (0, 0, 0, E*muz, E*muy, E*lambda).
    ''' </summary>
    Private Sub Ec2_coefficientiKappa(ByRef aa#, ByRef bb#, ByRef cc#, ByRef muz#, _
                                      ByRef muy#, ByRef lambda#, ByVal kappa#(,))
        'OUTPUT
        ' kappa#        : dim 6x3
        kappa(1, 0) = aa * muz * muz
        kappa(2, 0) = aa * muy * muy
        kappa(3, 0) = 2 * aa * muz * muy
        kappa(4, 0) = muz * (bb + 2 * aa * lambda)
        kappa(5, 0) = muy * (bb + 2 * aa * lambda)
        kappa(6, 0) = aa * lambda * lambda + bb * lambda + cc

        kappa(1, 1) = 2 * aa * muz
        kappa(2, 1) = 0
        kappa(3, 1) = 2 * aa * muy
        kappa(4, 1) = bb + 2 * aa * lambda
        kappa(5, 1) = 0
        kappa(6, 1) = 0

        kappa(1, 2) = 0
        kappa(2, 2) = 2 * aa * muy
        kappa(3, 2) = 2 * aa * muz
        kappa(4, 2) = 0
        kappa(5, 2) = bb + 2 * aa * lambda
        kappa(6, 2) = 0

        kappa(1, 3) = 0
        kappa(2, 3) = 0
        kappa(3, 3) = 0
        kappa(4, 3) = 2 * aa * muz
        kappa(5, 3) = 2 * aa * muy
        kappa(6, 3) = 2 * aa * lambda + bb
    End Sub

    ''' <summary>
    ''' Segment picked from the bar strain; the plane is the equilibrium plane with the bar's
    ''' imposed strain in the constant term.
    ''' </summary>
    Private Sub Ec2_coefficientiKferro(ByRef punfer%, ByVal kappa#(,))
        Dim puntra As Integer
        Dim lambda As Double

        puntra = Utl_TrattoMateriale_(Ec2_EpselaFerro_(punfer), punmaf_ec2(punfer))
        lambda = defoeq_ec2(3) - defimf_ec2(punfer)
        Call Ec2_coefficientiKappa(coemat_ec2(punmaf_ec2(punfer), puntra, 0), _
                                   coemat_ec2(punmaf_ec2(punfer), puntra, 1), _
                                   coemat_ec2(punmaf_ec2(punfer), puntra, 2), _
                                   defoeq_ec2(1), defoeq_ec2(2), _
                                   lambda, kappa)
    End Sub

    ''' <summary>
    ''' Negated coefficients subtract the concrete stress at the bar. The segment is chosen from the
    ''' concrete elastic strain there, with the contour material. A negative pointer shows a message
    ''' and leaves kappa as it was.
    ''' </summary>
    Private Sub Ec2_coefficientiKbucoFerro(ByRef punfer%, ByVal kappa#(,))
        Dim puntra As Integer
        Dim punmaatemp As Integer
        Dim puncontempertore As Integer
        punmaatemp = puncof_ec2(punfer)
        If punmaatemp < 0 Then
            MsgBox("Ferro: puntatore a contorno non corretto.", vbCritical)
            Exit Sub
        End If
        puncontempertore = punmaa_ec2(punmaatemp)
        puntra = Utl_TrattoMateriale_(Ec2_epsela_(punmaatemp, zfer_ec2(punfer), _
                 yfer_ec2(punfer)), puncontempertore)

        Call Ec2_coefficientiKappa(-coemat_ec2(puncontempertore, puntra, 0), _
                                    -coemat_ec2(puncontempertore, puntra, 1), _
                                    -coemat_ec2(puncontempertore, puntra, 2), _
                                    defela_ec2(punmaatemp, 1), _
                                    defela_ec2(punmaatemp, 2), _
                                    defela_ec2(punmaatemp, 3), kappa)
    End Sub

    ''' <summary>
    ''' Same as Ec2_coefficientiKbucoFerro, for a hole point and its contour.
    ''' </summary>
    Private Sub Ec2_coefficientiKForo(ByRef punfor%, ByVal kappa#(,))
        Dim puntra As Integer
        Dim punmaatemp As Integer
        Dim puncontempertore As Integer ' (=punmaa_ec2(punmaatemp))
        punmaatemp = puncfr_ec2(punfor)
        If punmaatemp < 0 Then
            MsgBox("Foro: puntatore a contorno non corretto.", vbCritical)
            Exit Sub
        End If
        puncontempertore = punmaa_ec2(punmaatemp)
        puntra = Utl_TrattoMateriale_(Ec2_epsela_(punmaatemp, zfor_ec2(punfor), _
            yfor_ec2(punfor)), puncontempertore)

        Call Ec2_coefficientiKappa(-coemat_ec2(puncontempertore, puntra, 0), _
                                   -coemat_ec2(puncontempertore, puntra, 1), _
                                   -coemat_ec2(puncontempertore, puntra, 2), _
                                   defela_ec2(punmaatemp, 1), _
                                   defela_ec2(punmaatemp, 2), _
                                   defela_ec2(punmaatemp, 3), kappa)
    End Sub

    Public Function Utl_ymaxver_#(Optional ByVal puncon% = -1, _
                                    Optional ByRef pconmax% = 0, _
                                    Optional ByRef pvermax% = 0)
        'Valore massimo della coordinata y del contorno [puncon%](se 
        'puncon% = -1 per tutti i contorni).
        'Ritorna inoltre in [pconmax%] il puntatore al contorno e in 
        '[pvermax%] il puntatore al vertice
        Utl_ymaxver_ = Utl_MaxoMinCoorVert_(puncon, ysez_ec2, 1, pconmax, pvermax)
    End Function

    Public Function Utl_yminver_#(Optional ByVal puncon% = -1, _
                                    Optional ByRef pconmax% = 0, _
                                    Optional ByRef pvermax% = 0)
        'Valore minimo della coordinata y del contorno [puncon%](se 
        'puncon% = -1 per tutti i contorni).
        'Ritorna inoltre in [pconmax%] il puntatore al contorno e in 
        '[pvermax%] il puntatore al vertice
        Utl_yminver_ = Utl_MaxoMinCoorVert_(puncon, ysez_ec2, -1, pconmax, pvermax)
    End Function

    Public Function Utl_zmaxver_#(Optional ByVal puncon% = -1, _
                                    Optional ByRef pconmax% = 0, _
                                    Optional ByRef pvermax% = 0)
        'Valore massimo della coordinata z del contorno [puncon%](se 
        'puncon% = -1 per tutti i contorni).
        'Ritorna inoltre in [pconmax%] il puntatore al contorno e in 
        '[pvermax%] il puntatore al vertice
        Utl_zmaxver_ = Utl_MaxoMinCoorVert_(puncon, zsez_ec2, 1, pconmax, pvermax)
    End Function

    Public Function Utl_zminver_#(Optional ByVal puncon% = -1, _
                                    Optional ByRef pconmax% = 0, _
                                    Optional ByRef pvermax% = 0)
        'Valore minimo della coordinata z del contorno [puncon%](se 
        'puncon% = -1 per tutti i contorni).
        'Ritorna inoltre in [pconmax%] il puntatore al contorno e in 
        '[pvermax%] il puntatore al vertice
        Utl_zminver_ = Utl_MaxoMinCoorVert_(puncon, zsez_ec2, -1, pconmax, pvermax)
    End Function

    Public Function utl_larghezzaSezione_#()
        utl_larghezzaSezione_ = Utl_zmaxver_() - Utl_zminver_()
    End Function

    Public Function utl_altezzaSezione_#()
        utl_altezzaSezione_ = Utl_ymaxver_() - Utl_yminver_()
    End Function

    ''' <summary>
    ''' Needs at least one bar, since index 0 is read regardless of nrofer_ec2. punfer changes only
    ''' when a later bar is lower.
    ''' </summary>
    Public Function Utl_yminfer_#(Optional ByRef punfer% = 0)
        'Restituisce il ferro con la minima coordinata y nella variabile [punfer%]
        Dim i As Integer
        Utl_yminfer_ = yfer_ec2(0)
        For i = 1 To nrofer_ec2 - 1
            If Utl_yminfer_ > yfer_ec2(i) Then
                punfer = i
                Utl_yminfer_ = yfer_ec2(i)
            End If
        Next i
    End Function

    Public Function Utl_ymaxfer_#(Optional ByRef punfer% = 0)
        'Restituisce il ferro con la massima coordinata y nella variabile [punfer%]
        Dim i As Integer
        Utl_ymaxfer_ = yfer_ec2(0)
        For i = 1 To nrofer_ec2 - 1
            If Utl_ymaxfer_ < yfer_ec2(i) Then
                punfer = i
                Utl_ymaxfer_ = yfer_ec2(i)
            End If
        Next i
    End Function

    Public Function Utl_zminfer_#(Optional ByRef punfer% = 0)
        'Restituisce il ferro con la minima coordinata z nella variabile [punfer%]
        Dim i As Integer
        Utl_zminfer_ = zfer_ec2(0)
        For i = 1 To nrofer_ec2 - 1
            If Utl_zminfer_ > zfer_ec2(i) Then
                punfer = i
                Utl_zminfer_ = zfer_ec2(i)
            End If
        Next i
    End Function

    Public Function Utl_zmaxfer_#(Optional ByRef punfer% = 0)
        'Restituisce il ferro con la massima coordinata z nella variabile [punfer%]
        Dim i As Integer
        Utl_zmaxfer_ = zfer_ec2(0)
        For i = 1 To nrofer_ec2 - 1
            If Utl_zmaxfer_ < zfer_ec2(i) Then
                punfer = i
                Utl_zmaxfer_ = zfer_ec2(i)
            End If
        Next i
    End Function

    ''' <summary>
    ''' segno = 1 finds the maximum and -1 the minimum, by comparing value*segno. Between 3 and -2
    ''' with segno = -1, -3 &lt; 2 picks -2. puncon = -1 scans all contours; the closing column is
    ''' not scanned.
    ''' </summary>
    Private Function Utl_MaxoMinCoorVert_#(ByVal puncon As Integer, ByVal coordinata As Double(,), _
                     ByVal segno As Integer, ByRef pcon As Integer, ByRef pver As Integer)
        Dim contini As Integer
        Dim puncon_int As Integer
        Dim contfin As Integer
        Dim k_ver As Integer

        If puncon = -1 Then
            contini = 0
            contfin = nrocon_ec2 - 1
        Else
            contini = puncon
            contfin = puncon
        End If
        Utl_MaxoMinCoorVert_ = coordinata(contini, 0)
        pcon = contini
        'Per le sezioni miste semplici (nrover=2) va preso il 1.
        pver = 0

        For puncon_int = contini To contfin
            For k_ver = 0 To nrover_ec2(puncon_int) - 1
                If Utl_MaxoMinCoorVert_ * segno < coordinata(puncon_int, k_ver) * _
                        segno Then
                    Utl_MaxoMinCoorVert_ = coordinata(puncon_int, k_ver)
                    pcon = puncon_int
                    pver = k_ver
                End If
            Next k_ver
        Next puncon_int

    End Function

    ''' <summary>
    ''' Ratio of strain to the material limit of the same sign; within the limits it lies in 0..1.
    ''' For example, -0.0021 against minmat -0.0035 gives 0.6. A zero limit on a contour leaves the
    ''' current maximum unchanged.
    ''' </summary>
    Public Sub utl_rapportiepsilon(Optional ByVal conini% = 0, Optional ByVal confin% = -1, _
                                   Optional ByVal ferini% = 0, Optional ByVal ferfin% = -1)
        'ritorna il massimo valore (in condiz.soll. di calcolo) di 
        '      - eps_ser_(i,j)/eps_min_ser(mat(i)) per eps_ser_(i,j)<0
        '      - eps_ser_(i,j)/eps_max_ser(mat(i)) per eps_ser_(i,j)>=0
        'PARAMETRI:
        '  conini------- Primo contorno da considerare
        '  confin------- Ultimo contorno da considerare
        '                (Se < 0, allora si considerano tutti
        '                 i contorni)
        '  ferini------- Primo ferro da considerare
        '  ferfin------- Ultimo ferro da considerare
        '                (Se < 0, allora si considerano tutti
        '                 i ferri)
        Dim puncorrente As Integer
        Dim privert As Integer
        Dim eps_local As Double

        If confin < 0 Then confin = nrocon_ec2 - 1
        If ferfin < 0 Then ferfin = nrofer_ec2 - 1
        rapeps_ec2 = -1.0#
        For puncorrente = conini To confin
            For privert = 0 To nrover_ec2(puncorrente) - 1
                'valutazioni locali
                eps_local = Ec2_epsela_(puncorrente, zsez_ec2(puncorrente, _
                                        privert), ysez_ec2(puncorrente, privert))
                If eps_local < 0 Then
                    If minmat_ec2(punmaa_ec2(puncorrente)) <> 0 Then
                        eps_local = eps_local / minmat_ec2(punmaa_ec2(puncorrente))
                    Else
                        eps_local = rapeps_ec2
                    End If
                Else
                    If maxmat_ec2(punmaa_ec2(puncorrente)) <> 0 Then
                        eps_local = eps_local / maxmat_ec2(punmaa_ec2(puncorrente))
                    Else
                        eps_local = rapeps_ec2
                    End If
                End If
                rapeps_ec2 = Math.Max(rapeps_ec2, eps_local)
            Next privert
        Next puncorrente

        'Ferri
        For puncorrente = ferini To ferfin
            eps_local = Ec2_EpselaFerro_(puncorrente)
            If eps_local < 0 Then
                eps_local = eps_local / minmat_ec2(punmaf_ec2(puncorrente))
            Else
                eps_local = eps_local / maxmat_ec2(punmaf_ec2(puncorrente))
            End If
            rapeps_ec2 = Math.Max(rapeps_ec2, eps_local)
        Next puncorrente

    End Sub

    ''' <summary>
    ''' Ties in absolute value return the positive extreme. Bars are always all scanned, whatever
    ''' conini and confin are.
    ''' </summary>
    Public Sub utl_DeforMassime(ByRef dmincls#, ByRef dmaxcls#, ByRef dabscls#, ByRef dminfer#, _
                ByRef dmaxfer#, ByRef dabsfer#, ByRef opzioni$, Optional ByVal conini% = 0, _
                Optional ByVal confin% = -1)
        '
        'Jun 2004
        'Calcola, nella sezione cls delimitata da [conini%] e [confin%],
        'la deformazione minima (dmincls#) e massima (dmaxcls#) e quella
        'di modulo massimo (dabscls#); analogamente per i ferri.
        'Se non esistono deformazioni positive dmaxcls#=0, perchè min{} e max{}
        'partono da zero e sono presi con il segno algebrico.
        '[confin%]=-1 (default) indica di considerare tutti i contorni
        'nella sezione.
        Dim puncon_i As Integer
        Dim vertcont As Integer
        Dim deloc As Double

        If confin = -1 Then confin = nrocon_ec2 - 1

        dmincls = 0
        dmaxcls = 0
        For puncon_i = conini To confin
            For vertcont = 0 To nrover_ec2(puncon_i) - 1
                deloc = Ec2_epsela_(puncon_i, zsez_ec2(puncon_i, vertcont), _
                                    ysez_ec2(puncon_i, vertcont))
                If dmincls > deloc Then dmincls = deloc
                If dmaxcls < deloc Then dmaxcls = deloc
            Next vertcont
        Next puncon_i

        If Math.Abs(dmincls) > Math.Abs(dmaxcls) Then
            dabscls = dmincls
        Else
            dabscls = dmaxcls
        End If

        'ferri
        dminfer = 0
        dmaxfer = 0
        For puncon_i = 0 To nrofer_ec2 - 1
            deloc = Ec2_EpselaFerro_(puncon_i)
            If dminfer > deloc Then dminfer = deloc
            If dmaxfer < deloc Then dmaxfer = deloc
        Next puncon_i

        If Math.Abs(dminfer) > Math.Abs(dmaxfer) Then
            dabsfer = dminfer
        Else
            dabsfer = dmaxfer
        End If

    End Sub

    ''' <summary>
    ''' Resets counts and vectors only. Array sizes, geometry and materials stay stored, unused by
    ''' the zeroed counts.
    ''' </summary>
    Public Sub utl_annullaDataBase()
        'Inizializza le variabili della base dati della classe
        Dim i As Integer
        nrocon_ec2 = 0
        nrofer_ec2 = 0
        nrofor_ec2 = 0
        npnt_ec2 = 0
        opzion_ec2 = ""
        For i = 1 To 3
            solage_ec2(i) = 0
            tolsol_ec2(i) = 0
            defoeq_ec2(i) = 0
        Next i
        tipoflex_ec2 = 0
        nromat_ec2 = 0

    End Sub

    ''' <summary>
    ''' Overwrites nomfil (append = False). The eps-sigma table is written only with punti = 1 and
    ''' nrodiv &gt; 5.
    ''' </summary>
    Public Sub utl_stampamateriali(ByVal nomfil$, ByVal nrodiv As Integer, ByRef ritorno As Integer, _
                    Optional ByVal cifre% = 6, Optional ByVal punti% = 1)
        Dim puncon%, i%, j%, vert%, numdiv%
        Dim epsmin#, epsmax#, delta#
        Dim vectste#(500) 'Vettore temp di eps per tabella sigma-eps
        Dim stringa As String

        ritorno = 1

        Dim scrivi As IO.StreamWriter
        scrivi = My.Computer.FileSystem.OpenTextFileWriter(nomfil$, False)
        Try
        scrivi.WriteLine("Elenco materiali -" & Date.Now)
        scrivi.WriteLine("")
        scrivi.WriteLine("Equazione       : S = a*eps^2 + b*eps + c")
        scrivi.WriteLine("Numero materiali:" & Str(nromat_ec2))

        '  Ciclo ripetuto per ognuno dei materiali
        For puncon = 0 To nromat_ec2 - 1
            scrivi.WriteLine("")
            scrivi.WriteLine("Materiale   : " & Str(puncon) & " ----------------------------------------------------------------------------------")
            scrivi.WriteLine("Descrizione : " & desmat_ec2(puncon))
            scrivi.WriteLine("Numero punti: " & npumat_ec2(puncon))
            scrivi.WriteLine("Limiti      : " & Str(minmat_ec2(puncon)) & " -" & Str(maxmat_ec2(puncon)))
            scrivi.WriteLine("Punto              |  eps              |  a                |  b                |  c                |")

            '   Ciclo ripetuto per ognuno dei punti
            '-----------------------------------------------
            '
            For i = 0 To npumat_ec2(puncon) - 1
                stringa = VarBan.VarieBanali.StringaLungFissa_(i, 19) & "|"
                stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(epsmat_ec2(puncon, i), 19) & "|"
                For j = 0 To 2
                    stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(coemat_ec2(puncon, i, j), 19) & "|"
                Next j
                scrivi.WriteLine(stringa)
            Next i
        Next puncon

        '------------------------------------
        'Stampa tabelline eps-sigma

        If punti = 1 And nrodiv > 5 Then
            For puncon = 0 To nromat_ec2 - 1
                scrivi.WriteLine("")
                stringa = "Materiale   :" & Str(puncon) & " - " & desmat_ec2(puncon) & " --------------------"
                scrivi.WriteLine(stringa)
                scrivi.WriteLine("Epsilon            |  sigma            |")
                If npumat_ec2(puncon) < 1 Then
                    scrivi.WriteLine("")
                Else

                    ' The sampling range is widened by 10% of the breakpoint span on each side:
                    ' breakpoints -0.002..0.002 give -0.0024..0.0024.
                    epsmin = epsmat_ec2(puncon, 0) - (epsmat_ec2(puncon, npumat_ec2(puncon) - 1) - epsmat_ec2(puncon, 0)) * 0.1
                    epsmax = epsmat_ec2(puncon, npumat_ec2(puncon) - 1) + (epsmat_ec2(puncon, npumat_ec2(puncon) - 1) - epsmat_ec2(puncon, 0)) * 0.1
                    delta = (epsmax - epsmin) / (nrodiv - 1)
                    ' nrodiv+1 samples at step range/(nrodiv-1), so the last sample lies one step
                    ' past epsmax. Samples plus breakpoints must fit in the 501 slots of vectste.
                    numdiv = nrodiv + 1
                    For i = 0 To numdiv - 1
                        vectste(i) = epsmin + delta * i
                    Next i

                    For i = 0 To npumat_ec2(puncon) - 1
                        numdiv = numdiv + 1
                        vectste(numdiv - 1) = epsmat_ec2(puncon, i)
                    Next i

                    ' Exchange sort, ascending, so the breakpoints fall among the samples.
                    For i = 0 To numdiv - 2
                        For vert = i + 1 To numdiv - 1
                            If vectste(i) > vectste(vert) Then VarBan.VarieBanali.scambio(vectste(i), vectste(vert))
                        Next vert
                    Next i

                    j = 0
                    For vert = 0 To numdiv - 1
                        ' Rounded to 6 decimals before evaluating, so the printed strain and its
                        ' stress agree.
                        epsmin = Math.Round(vectste(vert), 6)
                        stringa = frm.formatta.formatta2_(epsmin, "(DV_15)(FD_19)(SC_|)", 1.0#)
                        stringa = stringa & frm.formatta.formatta2_(Utl_SigmaMateriale_(epsmin, puncon), "(DV_05)(FD_19)(SC_|)", 1.0#)
                        ' Tags rows equal to the next breakpoint; relies on breakpoints stored
                        ' ascending.
                        If vectste(vert) = epsmat_ec2(puncon, j) Then
                            stringa = stringa & "----------  " & Str(epsmat_ec2(puncon, j))
                            j = j + 1
                        End If

                        scrivi.WriteLine(stringa)
                    Next vert
                End If          'If npumat_ec2%(puncon%)<1 then
            Next puncon
        End If                  'If punti=1 And nrodiv>5 then
        Finally
            scrivi.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites nomfil; ritorno is always 1.
    ''' </summary>
    Public Sub utl_stampadatabase(ByVal nomfil$, ByRef ritorno As Integer)
        'Stampa il "database" della classe PfdEc2
        '
        'Jul 2004
        '
        Dim puncon_i As Integer
        Dim puncon_j As Integer
        Dim stringa As String
        ritorno = 1

        Dim scrivi As IO.StreamWriter
        scrivi = My.Computer.FileSystem.OpenTextFileWriter(nomfil$, False)
        scrivi.WriteLine("PfdEc2 - Database -" & Date.Now)
        scrivi.WriteLine("")
        scrivi.WriteLine("Numero contorni [nrocon_ec2%](I): " & nrocon_ec2)

        '100: contorni
        '-------------
        For puncon_i = 0 To nrocon_ec2 - 1
            scrivi.WriteLine(" ------------------------------- Contorno" & Str(puncon_i))

            '.punmaa_ec2%(i)
            scrivi.WriteLine("Puntatatore al materiale [punmaa_ec2](I) : " & punmaa_ec2(puncon_i))
            '.defima_ec2#(i,k)
            scrivi.WriteLine("Def.impr. (muz,muy,lam)  [defima_ec2#](I): " & _
                                Str(defima_ec2(puncon_i, 1)) & Str(defima_ec2(puncon_i, 2)) & Str(defima_ec2(puncon_i, 3)))
            '.defela_ec2#
            scrivi.WriteLine("Def.elas. (muz,muy,lam)  [defela_ec2#](O): " & _
                                Str(defela_ec2(puncon_i, 1)) & Str(defela_ec2(puncon_i, 2)) & Str(defela_ec2(puncon_i, 3)))
            '.nrover_ec2%(i)
            scrivi.WriteLine("Numero vertici           (I): " & nrover_ec2(puncon_i))
            scrivi.WriteLine("(cont,vert)        |  Z   [zsez_ec2#]  |  Y   [ysez_ec2#]  |")

            '.zsez_ec2#(i,j),.ysez_ec2#(i,j)
            For puncon_j = 0 To nrover_ec2(puncon_i) - 1
                stringa = VarBan.VarieBanali.StringaLungFissa_(puncon_i & "-" & puncon_j, 19) & "|"
                stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(zsez_ec2(puncon_i, puncon_j), 19) & "|"
                stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(ysez_ec2(puncon_i, puncon_j), 19) & "|"
                scrivi.WriteLine(stringa)
            Next puncon_j
        Next puncon_i

        '200: ferri
        '-----------
        scrivi.WriteLine(" ------------------------------- Numero ferri (I): " & nrofer_ec2)
        scrivi.WriteLine("ferro              |  Z    [zfer_ec2#] |  Y   [yfer_ec2#]  |  Af   [afer_ec2#] |  punmaf_ec2%      |  defimf_ec2#      |")

        For puncon_i = 0 To nrofer_ec2 - 1
            stringa = VarBan.VarieBanali.StringaLungFissa_(puncon_i, 19) & "|"
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(zfer_ec2(puncon_i), 19) & "|"
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(yfer_ec2(puncon_i), 19) & "|"
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(afer_ec2(puncon_i), 19) & "|"
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(punmaf_ec2(puncon_i), 19) & "|"
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(defimf_ec2(puncon_i), 19) & "|"
            scrivi.WriteLine(stringa)
        Next puncon_i

        '400: sollecitazioni
        '-------------------
        scrivi.WriteLine(" ------------------------------- ")
        scrivi.WriteLine("Punto di applicazione di N (I): " & Str(npnt_ec2) & "           (=1 --> N in zsn, ysn ; =0 --> baricentro CLS; 3 --> origine assi utente)")
        scrivi.WriteLine("  [zsn_ec2#-ysn_ec2#]      (I): " & Str(zsn_ec2) & " -" & Str(ysn_ec2))
        scrivi.WriteLine("  [zbcls_ec2#-ybcls_ec2#]  (O): " & Str(zbcls_ec2) & " -" & Str(ybcls_ec2))
        scrivi.WriteLine("  [errore_ec2%]            (O): " & Str(errore_ec2) & "         (0=OK; 1=conv.non ragg.; 2=jacobiana sing.; 3=sist.divergente; 4=Area CLS nulla; 99=non identificato)")
        scrivi.WriteLine("  [tipoflex_ec2%]          (I): " & Str(tipoflex_ec2) & "         (=0 --> Pressoflessione deviata; =1 --> Pressoflessione retta)")
        scrivi.WriteLine("                   |  Mz               |  My               |  N                |")
        stringa = "[solage_ec2#]  (I) |"
        For puncon_i = 1 To 3
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(solage_ec2(puncon_i), 19) & "|"
        Next puncon_i
        scrivi.WriteLine(stringa)

        stringa = "[tolsol_ec2#]  (I) |"
        For puncon_i = 1 To 3
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(tolsol_ec2(puncon_i), 19) & "|"
        Next puncon_i
        scrivi.WriteLine(stringa)

        stringa = "[defoeq_ec2#](I/O) |"
        For puncon_i = 1 To 3
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(defoeq_ec2(puncon_i), 19) & "|"
        Next puncon_i
        scrivi.WriteLine(stringa)

        stringa = "[solrea_ec2#]  (O) |"
        For puncon_i = 1 To 3
            stringa = stringa & VarBan.VarieBanali.StringaLungFissa_(solrea_ec2(puncon_i), 19) & "|"
        Next puncon_i
        scrivi.WriteLine(stringa)
        scrivi.Close()
    End Sub

    ''' <summary>
    ''' Builds the segments of material punmat from the polyline points. Segment 0 is the line
    ''' through (xm(0), ym(0)) with slope Eini. Segment i+1 is the parabola through (xm(i),ym(i)),
    ''' (xm(i+1),ym(i+1)) and (xp(i+1),yp(i+1)). Segment Nropun is the line from the last point with
    ''' slope Efin. Segment i+1 spans breakpoints i..i+1, as Utl_TrattoMateriale_ expects.
    ''' </summary>
    Public Sub utl_ParametriMateriale(ByRef punmat%, ByRef Nropun%, ByRef Eini#, ByVal xm#(), ByVal ym#(), _
            ByVal xp#(), ByVal yp#(), ByRef Efin#, ByRef ritorno%)
        'INPUT (dim è riferita al numero di punti Nropun)
        'xp#(1+dim)   : ascisse del punto della poligonale (lato +_)
        '               I(1) I(2) I(3) ... I(nropun-1) C(nropun-1) C(nropun-2) .. C(1)
        '               xpX(i)=xp#(i+1) è il punto successivo alla cuspide (punto i)
        '               xp#(1) e xp#(nropun-1) non servono
        'yp#(1+dim)   : ordinate del punto della poligonale (lato +_)
        '               I(1) I(2) I(3) ... I(nropun-1) C(nropun-1) C(nropun-2) .. C(1)
        '               yp#(1) e yp#(nropun-1) non servono
        'xm#(1+dim)   : ascisse del punto della poligonale (lato -_)
        '               C(1) C(2) C(3) ... C(nropun-2) C(nropun-1) I(nropun-1) .. I(1)
        '               xm#(nropun-1) è la cuspide. xm#(1+dim) non servono
        'ym#(1+dim)   : ordinate del punto della poligonale (lato _+)
        '               C(1) C(2) C(3) ... C(nropun-2) C(nropun-1) I(nropun-1) .. I(1)
        '               ym#(nropun-1) è la cuspide. ym#(1+dim) non servono
        'OUTPUT (dim è riferita al numero di punti che definiscono la poligonale del materiale)
        'ritorno%      => =1 si è risolto
        '               => =0 non si è risolto perchè non si è saputo
        '                  determinare le poligonali di estremità della curva 
        '                  che si è voluto rappresentare.
        Dim xpx#(2), ypx#(2), coe#(2), i%

        ' Repeating the second point makes utl_parametriparabola fit a straight line. With Eini =
        ' 0 the stress stays at ym(0) below xm(0).
        xpx(0) = xm(0) - 1.0#
        ypx(0) = ym(0) - Eini

        xpx(1) = xm(0)
        ypx(1) = ym(0)
        xpx(2) = xpx(1)
        ypx(2) = ypx(1)

        utl_parametriparabola(xpx, ypx, coe, ritorno)
        coemat_ec2(punmat, 0, 0) = coe(0)
        coemat_ec2(punmat, 0, 1) = coe(1)
        coemat_ec2(punmat, 0, 2) = coe(2)

        For i = 0 To Nropun - 2
            'Il tratto inizia al valore i
            'e termina al valore i+1
            '
            xpx(0) = xm(i)
            ypx(0) = ym(i)
            xpx(1) = xm(i + 1)
            ypx(1) = ym(i + 1)
            xpx(2) = xp(i + 1)
            ypx(2) = yp(i + 1)
            utl_parametriparabola(xpx, ypx, coe, ritorno)
            epsmat_ec2(punmat, i) = xm(i)
            coemat_ec2(punmat, i + 1, 0) = coe(0)
            coemat_ec2(punmat, i + 1, 1) = coe(1)
            coemat_ec2(punmat, i + 1, 2) = coe(2)
        Next i

        npumat_ec2(punmat) = Nropun
        epsmat_ec2(punmat, Nropun - 1) = xm(Nropun - 1)

        xpx(0) = xm(Nropun - 1)
        ypx(0) = ym(Nropun - 1)

        xpx(1) = xm(Nropun - 1) + 1.0#
        ypx(1) = ym(Nropun - 1) + Efin
        xpx(2) = xpx(1)
        ypx(2) = ypx(1)

        utl_parametriparabola(xpx, ypx, coe, ritorno)
        coemat_ec2(punmat, Nropun, 0) = coe(0)
        coemat_ec2(punmat, Nropun, 1) = coe(1)
        coemat_ec2(punmat, Nropun, 2) = coe(2)

    End Sub

    ''' <summary>
    ''' Through (0,0), (1,1), (2,4) it gives a = 1, b = 0, c = 0. When points 1 and 2 coincide, the
    ''' line through points 0 and 1 is returned with a = 0. ritorno stays 0 if those two share an
    ''' abscissa or the 3x3 system is singular.
    ''' </summary>
    Private Sub utl_parametriparabola(ByVal x1#(), ByVal y1#(), ByVal par#(), ByRef ritorno%)
        'Calcola i parametri a,b,c della parabola y=a*x^2+b*x+c passante
        'per tre punti le cui coordinate sono contenute in x1() e y1().
        'Qualora la parabola non esistesse ma esistesse la retta y=bx+c
        'passante per due punti coincidenti tra quelli dati (in x1(),y1())
        'allora il risultato viene ritornato in un vettore a 3 coordinate
        'di cui una nulla ("a" nel caso della retta).
        '-------------------------------------------
        'INPUT:
        'x1#(2)       ! coordinate x dei tre punti (x(0)=ascissa primo punto)
        'y1#(2)       ! coordinate y dei tre punti 
        '             ! (y1#(0)=ordinata primo punto)
        'OUTPUT:
        'par#(2)      ! contiene i parametri della parabola
        '             ! (par(0)=coeff.a, par(1)=coeff.b, par(2)=coeff.c).
        'ritorno%     ! = 1 --> si è risolto
        '             ! = 0 --> non si è risolto perchè non si è saputo
        '                      determinare il vettore c.
        '-------------------------------------------
        Dim h%
        Dim coeemat#(2, 2)
        Dim coeinv#(2, 2)

        ritorno = 0

        If Math.Abs(x1(1) - x1(2)) < EC2_NulloEpsilon And Math.Abs(y1(1) - y1(2)) < EC2_NulloGenerico Then
            'Trova b e c 
            If Math.Abs(x1(1) - x1(0)) < EC2_NulloEpsilon Then Exit Sub
            par(0) = 0
            par(1) = (y1(1) - y1(0)) / (x1(1) - x1(0))
            par(2) = -x1(0) * par(1) + y1(0)
        Else
            'Trova a, b, c
            For h = 0 To 2
                coeemat(h, 0) = x1(h) * x1(h)
                coeemat(h, 1) = x1(h)
                coeemat(h, 2) = 1.0#
            Next h
            If matrBan.MatrBanali.inversa3_(coeemat, coeinv, 0) = 0 Then Exit Sub
            matrBan.MatrBanali.matricepervettore(coeinv, y1, par, 0, -1, -1)

        End If
        ritorno = 1
    End Sub
    '
    Public Sub Utl_InserMaterElastCompress(Optional ByVal epsmin# = -0.01, Optional ByVal Yang# = 300000.0#, _
                        Optional ByVal punmat% = -2, Optional ByVal descri$ = "elastico_solocompressione")
        'punmat% =-1 ==> Alla fine si ritrova anche la posizione dove è stato inserito
        'punmat% =-2 ==> Materiale nell'elemento 0
        'punmat% = >=0 ==> Materiale nell'elemento di cui si scrive il puntatore
        '                  Questa possibilità va presa in considerazione
        '                  visto che garantisce allineamento tra i materiali

        If punmat = -1 Then
            nromat_ec2 += 1
            punmat = nromat_ec2 - 1
        ElseIf punmat = -2 Then
            nromat_ec2 = 1
            punmat = 0
        End If
        ' punmat = -1 has appended a material; -2 has reset the count to 1 and writes slot 0; a
        ' value >= 0 overwrites that slot without changing nromat_ec2. Segments 0 and 1 are linear
        ' with slope Yang; segment 2, above zero strain, carries no stress. Below epsmin the line
        ' continues.
        npumat_ec2(punmat) = 2
        epsmat_ec2(punmat, 0) = epsmin
        epsmat_ec2(punmat, 1) = 0.0#
        coemat_ec2(punmat, 0, 0) = 0.0#
        coemat_ec2(punmat, 0, 1) = Yang
        coemat_ec2(punmat, 0, 2) = 0.0#

        coemat_ec2(punmat, 1, 0) = 0.0#
        coemat_ec2(punmat, 1, 1) = Yang
        coemat_ec2(punmat, 1, 2) = 0.0#

        coemat_ec2(punmat, 2, 0) = 0.0#
        coemat_ec2(punmat, 2, 1) = 0.0#
        coemat_ec2(punmat, 2, 2) = 0.0#
        minmat_ec2(punmat) = epsmat_ec2(punmat, 0)
        maxmat_ec2(punmat) = EC2_EpsInfinito
        desmat_ec2(punmat) = descri
    End Sub

    ''' <summary>
    ''' All four segments share slope Yang, so the law stays linear beyond epsmin and epsmax; these
    ''' only set the limits used by utl_rapportiepsilon.
    ''' </summary>
    Public Sub Utl_InserMaterElastico(Optional ByVal epsmin# = -0.01, Optional ByVal epsmax# = 0.01, _
                        Optional ByVal Yang# = 2050000.0#, Optional ByVal punmat% = -2, _
                        Optional ByVal descri$ = "elastico_trazioneecompressione")

        'punmat% =-1 ==> Alla fine si ritrova anche la posizione dove è stato inserito
        'punmat% =-2 ==> Materiale nell'elemento 0
        'punmat% = >=0 ==> Materiale nell'elemento di cui si scrive il puntatore
        '                  Questa possibilità va presa in considerazione
        '                  visto che garantisce allineamento tra i materiali
        If punmat = -1 Then
            nromat_ec2 = nromat_ec2 + 1
            punmat = nromat_ec2 - 1
        ElseIf punmat = -2 Then
            nromat_ec2 = 1
            punmat = 0
        End If
        npumat_ec2(punmat) = 3
        epsmat_ec2(punmat, 0) = epsmin
        epsmat_ec2(punmat, 1) = 0.0#
        epsmat_ec2(punmat, 2) = epsmax
        coemat_ec2(punmat, 0, 0) = 0.0#
        coemat_ec2(punmat, 0, 1) = Yang
        coemat_ec2(punmat, 0, 2) = 0.0#

        coemat_ec2(punmat, 1, 0) = 0.0#
        coemat_ec2(punmat, 1, 1) = Yang
        coemat_ec2(punmat, 1, 2) = 0.0#

        coemat_ec2(punmat, 2, 0) = 0.0#
        coemat_ec2(punmat, 2, 1) = Yang
        coemat_ec2(punmat, 2, 2) = 0.0#

        coemat_ec2(punmat, 3, 0) = 0.0#
        coemat_ec2(punmat, 3, 1) = Yang
        coemat_ec2(punmat, 3, 2) = 0.0#
        minmat_ec2(punmat) = epsmat_ec2(punmat, 0)
        maxmat_ec2(punmat) = epsmat_ec2(punmat, 2)
        desmat_ec2(punmat) = descri
    End Sub

    Public Sub Utl_InserSolage(ByVal momz As Double, ByVal momy As Double, ByVal norm As Double)
        solage_ec2(1) = momz
        solage_ec2(2) = momy
        solage_ec2(3) = norm
    End Sub

    Public Function Utl_SigmaMateriale_(ByVal eps As Double, ByVal punmat As Integer) As Double
        'Restituisce il valore relativo al materiale [punmat%] nella variabile
        'di deformazione specificata in [eps#]
        Dim trattomat As Integer
        trattomat = Utl_TrattoMateriale_(eps, punmat)
        Utl_SigmaMateriale_ = Utl_SigmaMateriale_(eps, punmat, trattomat)
    End Function

    Public Function Utl_SigmaMateriale_(ByVal eps As Double, ByVal punmat As Integer, ByVal puntra As Integer) As Double
        'Restituisce il valore relativo al materiale [punmat%] e al tratto [puntra%]
        'nella variabile di deformazione specificata in [eps#]
        Utl_SigmaMateriale_ = coemat_ec2(punmat, puntra, 0) * eps * eps + _
                             coemat_ec2(punmat, puntra, 1) * eps + _
                             coemat_ec2(punmat, puntra, 2)
    End Function

    Public Function Utl_SigmaMateriale_(ByVal punmat As Integer, ByVal puntra As Integer, ByVal estremo As Integer) As Double
        'Restituisce il valore relativo al materiale [punmat%] e al tratto [puntra%]
        'all'estremo specificato dal parametro [estremo] (valore 0 o 1).
        Dim eps As Double
        If estremo = 1 Then
            eps = epsmat_ec2(punmat, puntra + 1)
        Else
            eps = epsmat_ec2(punmat, puntra)
        End If
        Utl_SigmaMateriale_ = Utl_SigmaMateriale_(eps, punmat, puntra)
    End Function

    ''' <summary>
    ''' Segment t covers epsmat(t-1)..epsmat(t); segment 0 lies below the first breakpoint and
    ''' segment npumat above the last. At a breakpoint a negative value takes the segment above and
    ''' a non-negative one the segment below. With breakpoints -0.0035, -0.002, 0: -0.002 gives
    ''' segment 2, 0 gives segment 2, and -0.004 gives segment 0.
    ''' </summary>
    Public Function Utl_TrattoMateriale_(ByVal eps As Double, ByVal punmat As Integer) As Integer
        'Data una variabile di deformazione (epsilon) determina il "tratto
        'di materiale" relativo. Il tratto di materiale è compreso 
        'tra 0 e [npumat_ec2#(punmat%)]. Il corrispondente intervallo
        'di valori di [eps#] va da [epsmat_ec2#(punmat%,puntra%-1)]
        'a [epsmat_ec2#(punmat%,puntra%)]
        Dim epsprec As Double
        Dim repsilon As Double
        Dim puntra As Integer

        epsprec = -9999999.0#
        ' The sentinel in the slot past the last breakpoint closes the last segment; this writes
        ' into the shared material table.
        epsmat_ec2(punmat, npumat_ec2(punmat)) = 9999999.0#

        For puntra = 0 To npumat_ec2(punmat)
            repsilon = epsmat_ec2(punmat, puntra)
            If eps < epsprec Or eps > repsilon Then
                'No, il tratto non è giusto
            ElseIf eps > epsprec And eps < repsilon Then
                GoTo 1000      'Trovato: occorre dichiarare [puntra]
            Else
                'Siamo a cavallo di una delle epsilon che descrivono
                'il materiale
                If epsprec = repsilon Then
                    'Non dà informazione perchè in un punto
                    'di cambio di curvatura.
                    'Va saltata
                    GoTo 20
                ElseIf eps = epsprec And epsprec < 0.0# Then
                    GoTo 1000  'Trovata
                ElseIf eps = repsilon And repsilon >= 0.0# Then
                    GoTo 1000  'Trovata
                Else
                    'Non è la prima: si analizza quella dopo.
                End If
            End If
20:         epsprec = repsilon
        Next puntra

        'Eccesso o difetto: si passa comunque
        'nel tratto puntra
        If eps > 9999999.0 Then
            puntra = npumat_ec2(punmat)
        Else
            puntra = 0
        End If
1000:   Utl_TrattoMateriale_ = puntra

    End Function

    ''' <summary>
    ''' The first pass compares, at each breakpoint, the stresses of the segments on either side. If
    ''' sig lies between them (within EC2_NulloGenerico) the breakpoint matches, and among matches
    ''' the smallest |eps| wins, with supunto = 1. On a continuous law this means sig equals the
    ''' breakpoint stress; at a jump, any sig inside the jump matches.
    ''' </summary>
    Public Function Utl_TrattoDaSigma_%(ByVal sig#, ByVal punmat%, ByRef supunto%, ByRef ritorno%)
        '-------------------------------------------------
        'NOTA (inserita il 10-5-04): 
        'Vedere la funzione Utl_TrattoMateriale_
        '-------------------------------------------------
        'supunto% =1 --> La sig% corrisponde esattamente ad un'epsilon
        '                caratteristica di una congiunzione.
        'supunto% =0 --> La sig% non corrisponde esattamente ad un'epsilon
        '                caratteristica di una congiunzione
        'Modifica (22-11-06): Non sempre il tratto migliore è
        'quello con minor epsilon tra quelle con cui si è 
        'raggiunta la sigma
        Dim percsig1#, percsig2#, perceps#, puntra%
        Dim puntrap%
        ritorno = 1
        supunto = 0

        puntrap = -1
        For puntra = 0 To npumat_ec2(punmat) - 1
            percsig1 = Utl_SigmaMateriale_(epsmat_ec2(punmat, puntra), _
                                punmat, puntra)
            percsig2 = Utl_SigmaMateriale_(epsmat_ec2(punmat, puntra), _
                                punmat, puntra + 1)
            If (sig > percsig1 - EC2_NulloGenerico And sig < percsig2 + EC2_NulloGenerico) _
            Or (sig < percsig1 + EC2_NulloGenerico And sig > percsig2 - EC2_NulloGenerico) Then
                If puntrap <> -1 Then
                    If Math.Abs(epsmat_ec2(punmat, puntra)) < Math.Abs(epsmat_ec2(punmat, puntrap)) Then _
                                puntrap = puntra
                Else
                    puntrap = puntra
                End If
            End If
        Next puntra
        If puntrap <> -1 Then
            supunto = 1
            Utl_TrattoDaSigma_ = puntrap
            Exit Function
        End If

        'Codice precedente alla modifica
        percsig1 = -9999999.0#
        epsmat_ec2(punmat, npumat_ec2(punmat)) = 9999999.0#

        ' Second pass: returns the first segment whose end stresses strictly bracket sig, or 0 if
        ' none does.
        For puntra = 0 To npumat_ec2(punmat)
            perceps = epsmat_ec2(punmat, puntra)
            percsig1 = Utl_SigmaMateriale_(percsig1, punmat, puntra)
            percsig2 = Utl_SigmaMateriale_(perceps, punmat, puntra)

            If sig > percsig1 And sig < percsig2 Or sig < percsig1 And sig > percsig2 Then
                Utl_TrattoDaSigma_ = puntra
                Exit Function
            End If
            percsig1 = perceps
        Next puntra
        Utl_TrattoDaSigma_ = 0
    End Function

    ''' <summary>
    ''' Returns the breakpoint itself when supunto = 1. A linear segment gives (sig - c)/b: b =
    ''' 200000, c = 0, sig = 400 gives 0.002. A quadratic with no real root returns 0 with ritorno =
    ''' 0.
    ''' </summary>
    Public Function Utl_EpsilonDaSigma_#(ByVal sig#, ByVal punmat%, ByRef ritorno%)
        'Dà il valore di eps# corrispondente al valore sig# per il materiale punmat%
        '----------------------------------------------------------------------
        'NOTA (inserita il 10-5-04): 
        'Vedere la funzione Utl_TrattoMateriale_
        '----------------------------------------------------------------------
        'ritorno% = 1 --> Trovato
        'ritorno% = 0 --> Non è stato trovato il tratto corrispondente

        Dim at#, bt#, ct#, radice_t#, deltaeps_t#, puntra%
        Dim supunto_%

        ritorno = 1
        puntra = Utl_TrattoDaSigma_(sig, punmat, supunto_, ritorno)
        If ritorno = 0 Then Exit Function
        If supunto_ = 1 Then
            'Si è proprio in corrispondenza
            Utl_EpsilonDaSigma_ = epsmat_ec2(punmat, puntra)
            Exit Function   '------------------------------------------------------------------> USCITA
        End If
        at = coemat_ec2(punmat, puntra, 0)
        bt = coemat_ec2(punmat, puntra, 1)
        ct = coemat_ec2(punmat, puntra, 2)

        ' A constant segment has no inverse, so the segment end nearer zero strain is returned.
        If Math.Abs(at) < EC2_NulloGenerico And Math.Abs(bt) < EC2_NulloGenerico Then
            '--------------------------------------------------Ramo "a=0 e b=0"
            'Non trovo eps#. Un valore "caratteristico" va bene:
            'Il più piccolo tra l'estremo di sin e di dx del tratto trovato.
            If puntra = 0 Then
                Utl_EpsilonDaSigma_ = epsmat_ec2(punmat, 0)

            ElseIf puntra = npumat_ec2(punmat) Then
                Utl_EpsilonDaSigma_ = epsmat_ec2(punmat, npumat_ec2(punmat) - 1)
            Else
                If Math.Abs(epsmat_ec2(punmat, puntra)) < Math.Abs(epsmat_ec2(punmat, puntra - 1)) Then
                    Utl_EpsilonDaSigma_ = epsmat_ec2(punmat, puntra)
                Else
                    Utl_EpsilonDaSigma_ = epsmat_ec2(punmat, puntra - 1)
                End If
            End If
        ElseIf Math.Abs(at) < EC2_NulloGenerico Then
            '-------------------------------------------------Ramo "a=0 (b <> 0)"
            'Di secondo ordine non può essere.
            Utl_EpsilonDaSigma_ = (sig - ct) / bt
        Else
            '------------------------------------------------Ramo generico
            deltaeps_t = bt * bt - 4.0# * at * (ct - sig)
            If deltaeps_t < 0.0# Then
                ritorno = 0
                Utl_EpsilonDaSigma_ = 0.0#
                Exit Function   '------------------------------------------------------------------> USCITA
            End If
            radice_t = Math.Sqrt(deltaeps_t)
            ' Takes the + root unless the - root lies within the segment. For a = 1, b = 0, c = 0
            ' and sig = 4 the roots are 2 and -2, and a segment from -3 to -1 returns -2.
            Utl_EpsilonDaSigma_ = (-bt + radice_t) / (2 * at)
            deltaeps_t = (-bt - radice_t) / (2 * at)

            If deltaeps_t >= epsmat_ec2(punmat, puntra - 1) And _
                        deltaeps_t <= epsmat_ec2(punmat, puntra) Then _
                    Utl_EpsilonDaSigma_ = deltaeps_t
        End If

    End Function

    Public Function Utl_SigmaVertice_#(ByVal puncon As Integer, ByVal punver As Integer)
        'Calcola la tensione nel vertice [punver] del contorno [puncon].
        'Abbreviazione di:
        '   Utl_SigmaMateriale_#(Ec2_epsela_#(puncon%, zsez_ec2#(puncon%,punver%) ...
        Utl_SigmaVertice_ = Utl_SigmaMateriale_(Ec2_epsela_(puncon, _
           zsez_ec2(puncon, punver), ysez_ec2(puncon, punver)), _
           punmaa_ec2(puncon))
    End Function

    Public Function Utl_SigmaPunto_#(ByVal puncon As Integer, ByVal zp#, ByVal yp#)
        'Calcola la tensione nel punto di coordinate [zp#, yp#] nel contorno
        '[puncon], con il materiale del contorno.
        Utl_SigmaPunto_ = Utl_SigmaMateriale_(Ec2_epsela_(puncon, zp, yp), _
                punmaa_ec2(puncon))
    End Function

    Public Function utl_sigmaFerro_#(ByVal punfer As Integer)
        'Calcola la tensione nel ferro [punfer]
        utl_sigmaFerro_ = Utl_SigmaMateriale_(Ec2_EpselaFerro_(punfer), _
                punmaf_ec2(punfer))
    End Function

    ''' <summary>
    ''' Strain -defimf is the bar strain when the equilibrium plane is zero.
    ''' </summary>
    Public Function utl_sigmaImpressaFerro_#(ByVal punfer As Integer)
        'Calcola la tensione impressa nel Ferro [punfer]
        utl_sigmaImpressaFerro_ = Utl_SigmaMateriale_(-defimf_ec2(punfer), _
                    punmaf_ec2(punfer))
    End Function

    Public Function utl_sigmaMaxFerModulo_#(Optional ByRef fermax As Integer = 0)
        'Dà la massima tensione in modulo esistente tra tutti i ferri.
        Dim perfer As Integer       'Variabile locale Puntatore corrente armatura
        Dim sigaus As Double


        utl_sigmaMaxFerModulo_ = Math.Abs(utl_sigmaFerro_(0))
        fermax = 0
        For perfer = 1 To nrofer_ec2 - 1
            sigaus = Math.Abs(Me.utl_sigmaFerro_(perfer))
            If Math.Abs(utl_sigmaMaxFerModulo_) < sigaus Then
                utl_sigmaMaxFerModulo_ = sigaus
                fermax = perfer
            End If
        Next
    End Function

    Public Function utl_sigmaMaxFerro_#(Optional ByRef fermax As Integer = 0)
        'Dà la massima tensione esistente tra tutti i ferri.
        Dim perfer As Integer
        Dim sigaus As Double        'Variabile locale di massimo con segno

        utl_sigmaMaxFerro_ = utl_sigmaFerro_(0)
        fermax = 0
        For perfer = 1 To nrofer_ec2 - 1
            sigaus = Me.utl_sigmaFerro_(perfer)
            If utl_sigmaMaxFerro_ < sigaus Then
                utl_sigmaMaxFerro_ = sigaus
                fermax = perfer
            End If
        Next
    End Function

    Public Function utl_sigmaMinFerro_#(Optional ByRef fermin As Integer = 0)
        'Dà la minima tensione esistente tra tutti i ferri.
        Dim perfer As Integer
        Dim sigaus As Double        'Variabile locale di minimo con segno

        utl_sigmaMinFerro_ = Me.utl_sigmaFerro_(0)
        fermin = 0
        For perfer = 1 To nrofer_ec2 - 1
            sigaus = Me.utl_sigmaFerro_(perfer)
            If utl_sigmaMinFerro_ > sigaus Then
                utl_sigmaMinFerro_ = sigaus
                fermin = perfer
            End If
        Next
    End Function

    Public Function Utl_SigmaMaxContorno_#(ByVal Puncon%, Optional ByRef verMax% = 0)
        'Dà la massima tensione esistente nel contorno [Puncon%].
        'Il puntatore al vertice con tensione massima lo ritorna in verMax%
        'Attenzione: massimo con segno (non in modulo)
        Dim perver%
        Dim sigaus#
        Utl_SigmaMaxContorno_ = Utl_SigmaVertice_(Puncon, 0)
        verMax = 0
        For perver = 1 To nrover_ec2(Puncon) - 1
            sigaus = Utl_SigmaVertice_(Puncon, perver)
            If Utl_SigmaMaxContorno_ < sigaus Then
                Utl_SigmaMaxContorno_ = sigaus
                verMax = perver
            End If
        Next perver
    End Function

    Public Function Utl_SigmaMinContorno_#(ByVal Puncon%, Optional ByRef verMin% = 0)
        'Dà la minima tensione esistente nel contorno [Puncon%].
        'Il puntatore al vertice con tensione minima lo ritorna in verMin%
        'Attenzione: minimo con segno (non in modulo)
        Dim perver%
        Dim sigaus#
        Utl_SigmaMinContorno_ = Utl_SigmaVertice_(Puncon, 0)
        verMin = 0
        For perver = 1 To nrover_ec2(Puncon) - 1
            sigaus = Utl_SigmaVertice_(Puncon, perver)
            If Utl_SigmaMinContorno_ > sigaus Then
                Utl_SigmaMinContorno_ = sigaus
                verMin = perver
            End If
        Next perver
    End Function

    ''' <summary>
    ''' Integrates whole contours about the axis origin, without clipping by strain, so bars and
    ''' hole points are excluded. Iz = ∫y², Iy = ∫z², Izy = ∫zy. With area at or below
    ''' EC2_NulloGenerico the centroid outputs keep their incoming values.
    ''' </summary>
    Public Sub Utl_CarattInerzialiSezioneIntera(Optional ByRef Ar# = 1.0#, _
            Optional ByRef Iz# = 1.0#, Optional ByRef Iy# = 1.0#, Optional ByRef Izy# = 1.0#, _
            Optional ByRef zBar# = 0.0#, Optional ByRef yBar# = 0.0#)
        'Restituisce le caratteristiche inerziali della sezione
        'cls intera, rispetto all'origine degli assi, e le
        'coordinate del baricentro.
        Dim puncon%, verc%
        Dim kappaarea#(3, 6)

        '---------------------------------------------------------------
        'Sezione cls
        matrBan.MatrBanali.azzera(kappaarea, 0.0#, 1)

        'Calcolo kappaarea
        For puncon = 0 To nrocon_ec2 - 1
            For verc = 0 To nrover_ec2(puncon) - 1
                Ec2_inerziearea(zsez_ec2(puncon, verc), ysez_ec2(puncon, verc), _
                    zsez_ec2(puncon, verc + 1), ysez_ec2(puncon, verc + 1), kappaarea)
            Next verc
        Next puncon

        'Area e inerzie
        Ar = kappaarea(3, 6)
        Iz = kappaarea(1, 4)
        Iy = kappaarea(2, 5)
        Izy = kappaarea(2, 4)

        'Coordinate baricentro
        If Ar > EC2_NulloGenerico Then
            zBar = kappaarea(2, 6) / Ar
            yBar = kappaarea(1, 6) / Ar
        End If
    End Sub
    '
    Public Function Utl_tiroImpressoFerri_#()
        'Calcola il tiro impresso nei ferri. Vi contribuiscono le deformazioni impresse solo ai ferri.
        'Il contributo delle deformazioni impresse al calcestruzzo essendo rilevante
        'nella fase di prima messa in tensione, ma trascurabile nella fase di 
        'esercizio, viene calcolato (volendo la prima) valorizzando le defoeq_ec2#() con 
        'i relativi defima_ec2#().
        Dim perfer%
        ' Sum over all bars of the stress at strain -defimf times the bar area.
        Utl_tiroImpressoFerri_ = 0
        For perfer = 0 To nrofer_ec2 - 1
            Utl_tiroImpressoFerri_ = Utl_tiroImpressoFerri_ + utl_ForzaImpressaFerro_(perfer)
        Next
    End Function
    '
End Class
End Namespace
