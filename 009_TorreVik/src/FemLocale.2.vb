' Builds and thins lists of entries kept in module-level RIS_ arrays: one elv list, one fnd list
' and, when ESG1_pali_si is set and FEM_temp_pali_mod is 2, one pal list per index.
' fe3_AssegnaSezioniVerifica walks the two-node elements of f2d, appends one entry per end node
' with a quota and a PDo flag, then sorts the elv and pal lists by descending quota.
' fe3_EliminaSezioniInutili then drops adjacent entries that match in quota and results, through
' the three fer_EliminaSezione routines. Those routines shift every parallel array down one slot
' and lower the count. The thinning pass reads the RIS_sol_ arrays at the indices the assignment
' pass lays out, so those arrays must hold per-entry values when it runs.
Option Strict Off
Option Explicit On

Imports MideVan03.FunzioniBanali
Imports p_leggi3D
Partial Module FemLocale

    ''' <summary>
    ''' Scans each list from its end back to index 1 and removes entry i, keeping entry i-1. Entry i
    ''' goes when its quota exactly equals that of i-1 and, for every case 0..CAS1_num-1, Mom, Tag
    ''' and Nor differ by no more than 0.1; the fnd list also compares Pre. With CAS1_num at zero
    ''' the inner loop never runs, irip stays 1, and every equal-quota pair is merged. ritorno is
    ''' always left at 1.
    ''' </summary>
    Public Sub fe3_EliminaSezioniInutili(ByRef ritorno As Int32)
        ritorno = 1

        Dim i, iElv, iElv2, iFnd, iFnd2, iPal, itemp As Int32
        Dim irip As Int32

        ' Removals lower RIS_num_elv during the loop. Example: quotas 10, 5, 5, 0 with matching
        ' results at indices 1 and 2 drop index 2, so the count falls to 3 and the list becomes
        ' 10, 5, 0. The retest at i = 2 then compares 0 with 5 and moves on.
        itemp = RIS_num_elv
        For i = itemp - 1 To 1 Step -1
ricontrolla_elv:
            ' Exact equality is required here, unlike the 1e-6 tolerance used when sorting. PDo is
            ' not compared, so the two entries that sorting places side by side at a shared node
            ' can merge.
            If RIS_quo_elv(i) = RIS_quo_elv(i - 1) Then
                irip = 1
                For iElv2 = 0 To CAS1_num - 1
                    ' The first value differing by more than 0.1 clears irip and stops checking
                    ' further cases.
                    If Math.Abs(RIS_sol_elv_Mom(i, iElv2) - RIS_sol_elv_Mom(i - 1, iElv2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                    If Math.Abs(RIS_sol_elv_Tag(i, iElv2) - RIS_sol_elv_Tag(i - 1, iElv2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                    If Math.Abs(RIS_sol_elv_Nor(i, iElv2) - RIS_sol_elv_Nor(i - 1, iElv2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                Next iElv2
                If irip = 1 Then
                    fer_EliminaSezioneFusto(i)
                    ' After a removal the same index i, while still in range, is tested again
                    ' instead of moving on, because later entries have just shifted down into it.
                    If i < RIS_num_elv Then GoTo ricontrolla_elv
                End If
            End If
        Next

        ' The fnd list gets the same treatment, with Pre as a fourth compared value and the same
        ' retest of index i after a removal.
        itemp = RIS_num_fnd
        For i = itemp - 1 To 1 Step -1
ricontrolla_fnd:
            If RIS_quo_fnd(i) = RIS_quo_fnd(i - 1) Then
                irip = 1
                For iFnd2 = 0 To CAS1_num - 1
                    If Math.Abs(RIS_sol_fnd_Mom(i, iFnd2) - RIS_sol_fnd_Mom(i - 1, iFnd2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                    If Math.Abs(RIS_sol_fnd_Tag(i, iFnd2) - RIS_sol_fnd_Tag(i - 1, iFnd2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                    If Math.Abs(RIS_sol_fnd_Nor(i, iFnd2) - RIS_sol_fnd_Nor(i - 1, iFnd2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                    If Math.Abs(RIS_sol_fnd_Pre(i, iFnd2) - RIS_sol_fnd_Pre(i - 1, iFnd2)) > 0.1 Then
                        irip = 0
                        Exit For
                    End If
                Next iFnd2
                If irip = 1 Then
                    fer_EliminaSezioneFondazione(i)
                    If i < RIS_num_fnd Then GoTo ricontrolla_fnd
                End If
            End If
        Next

        ' Pal lists are thinned only under the same two conditions under which
        ' fe3_AssegnaSezioniVerifica fills them. Each index iPal has its own count
        ' RIS_num_pal(iPal) and is processed independently.
        If ESG1_pali_si = True Then
            If FEM_temp_pali_mod = 2 Then
                For iPal = 0 To ESG1_pali_num - 1
                    itemp = RIS_num_pal(iPal)
                    For i = itemp - 1 To 1 Step -1
ricontrolla_pal:
                        If RIS_quo_pal(iPal, i) = RIS_quo_pal(iPal, i - 1) Then
                            irip = 1
                            For iElv2 = 0 To CAS1_num - 1
                                If Math.Abs(RIS_sol_pal_Mom(iPal, i, iElv2) - RIS_sol_pal_Mom(iPal, i - 1, iElv2)) > 0.1 Then
                                    irip = 0
                                    Exit For
                                End If
                                If Math.Abs(RIS_sol_pal_Tag(iPal, i, iElv2) - RIS_sol_pal_Tag(iPal, i - 1, iElv2)) > 0.1 Then
                                    irip = 0
                                    Exit For
                                End If
                                If Math.Abs(RIS_sol_pal_Nor(iPal, i, iElv2) - RIS_sol_pal_Nor(iPal, i - 1, iElv2)) > 0.1 Then
                                    irip = 0
                                    Exit For
                                End If
                            Next iElv2
                            If irip = 1 Then
                                fer_EliminaSezionePalo(iPal, i)
                                If i < RIS_num_pal(iPal) Then GoTo ricontrolla_pal
                            End If
                        End If
                    Next
                Next iPal
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes elv entry PunSez by copying every later entry one slot down in RIS_quo_elv,
    ''' RIS_sol_elv_PDo and all per-case RIS_sol_elv_ and RIS_sol_Ali_ arrays, then decrementing
    ''' RIS_num_elv. The old last slot keeps its values just outside the count. PunSez must lie in
    ''' 0..RIS_num_elv-1; for the last index the loop does not run and only the count drops. Any
    ''' further array indexed by elv entry must be shifted here too, or it stays misaligned with
    ''' RIS_quo_elv.
    ''' </summary>
    Public Sub fer_EliminaSezioneFusto(ByVal PunSez As Int32)
        Dim i, iElv, iSp, ic As Int32
        For i = PunSez To RIS_num_elv - 2
            RIS_quo_elv(i) = RIS_quo_elv(i + 1)
            RIS_sol_elv_PDo(i) = RIS_sol_elv_PDo(i + 1)
            ' Every case column ic is shifted, so all CAS1_num cases stay aligned with the moved
            ' quota.
            For ic = 0 To CAS1_num - 1
                RIS_sol_elv_Mom(i, ic) = RIS_sol_elv_Mom(i + 1, ic)
                RIS_sol_elv_Tag(i, ic) = RIS_sol_elv_Tag(i + 1, ic)
                RIS_sol_elv_Nor(i, ic) = RIS_sol_elv_Nor(i + 1, ic)

                RIS_sol_elv_SMomResPos(i, ic) = RIS_sol_elv_SMomResPos(i + 1, ic)
                RIS_sol_elv_SMomResNeg(i, ic) = RIS_sol_elv_SMomResNeg(i + 1, ic)
                RIS_sol_elv_S_Mom_fs(i, ic) = RIS_sol_elv_S_Mom_fs(i + 1, ic)

                RIS_sol_elv_S_Tag_fs(i, ic) = RIS_sol_elv_S_Tag_fs(i + 1, ic)
                RIS_sol_elv_STagRes(i, ic) = RIS_sol_elv_STagRes(i + 1, ic)
                RIS_sol_elv_STagVrcd(i, ic) = RIS_sol_elv_STagVrcd(i + 1, ic)
                RIS_sol_elv_STagVrsd(i, ic) = RIS_sol_elv_STagVrsd(i + 1, ic)
                RIS_sol_elv_STagInVrdi(i, ic) = RIS_sol_elv_STagInVrdi(i + 1, ic)

                RIS_sol_elv_S_TagIn_fs(i, ic) = RIS_sol_elv_S_TagIn_fs(i + 1, ic)

                RIS_sol_elv_TensClsMax(i, ic) = RIS_sol_elv_TensClsMax(i + 1, ic)
                RIS_sol_elv_TensCls_fs(i, ic) = RIS_sol_elv_TensCls_fs(i + 1, ic)
                RIS_sol_elv_TensAccMax(i, ic) = RIS_sol_elv_TensAccMax(i + 1, ic)
                RIS_sol_elv_TensAcc_fs(i, ic) = RIS_sol_elv_TensAcc_fs(i + 1, ic)

                RIS_sol_elv_Tens_AF_val(i, ic) = RIS_sol_elv_Tens_AF_val(i + 1, ic)
                RIS_sol_elv_Tens_AF_fs(i, ic) = RIS_sol_elv_Tens_AF_fs(i + 1, ic)

                RIS_sol_Ali_Ma_est(i, ic) = RIS_sol_Ali_Ma_est(i + 1, ic)
                RIS_sol_Ali_Ma_int(i, ic) = RIS_sol_Ali_Ma_int(i + 1, ic)
                RIS_sol_Ali_Mr_est(i, ic) = RIS_sol_Ali_Mr_est(i + 1, ic)
                RIS_sol_Ali_Mr_int(i, ic) = RIS_sol_Ali_Mr_int(i + 1, ic)
                RIS_sol_Ali_Mom_FS(i, ic) = RIS_sol_Ali_Mom_FS(i + 1, ic)
                RIS_sol_Ali_fv_ric(i, ic) = RIS_sol_Ali_fv_ric(i + 1, ic)
                RIS_sol_Ali_fm_ric(i, ic) = RIS_sol_Ali_fm_ric(i + 1, ic)

                RIS_sol_Ali_Tag_FS(i, ic) = RIS_sol_Ali_Tag_FS(i + 1, ic)
                RIS_sol_Ali_Tag_res(i, ic) = RIS_sol_Ali_Tag_res(i + 1, ic)
                RIS_sol_Ali_Tag_ag(i, ic) = RIS_sol_Ali_Tag_ag(i + 1, ic)

                RIS_sol_Ali_TensClsMax(i, ic) = RIS_sol_Ali_TensClsMax(i + 1, ic)
                RIS_sol_Ali_TensCls_fs(i, ic) = RIS_sol_Ali_TensCls_fs(i + 1, ic)
                RIS_sol_Ali_TensAccMax(i, ic) = RIS_sol_Ali_TensAccMax(i + 1, ic)
                RIS_sol_Ali_TensAcc_fs(i, ic) = RIS_sol_Ali_TensAcc_fs(i + 1, ic)

                RIS_sol_Ali_Tens_AF_val(i, ic) = RIS_sol_Ali_Tens_AF_val(i + 1, ic)
                RIS_sol_Ali_Tens_AF_fs(i, ic) = RIS_sol_Ali_Tens_AF_fs(i + 1, ic)
            Next ic
        Next i
        RIS_num_elv = RIS_num_elv - 1
    End Sub

    ''' <summary>
    ''' Does the same shift-down-and-decrement for the fnd list, covering RIS_quo_fnd,
    ''' RIS_sol_fnd_PDo and every per-case RIS_sol_fnd_ array. PunSez must be in 0..RIS_num_fnd-1,
    ''' and any new array indexed by fnd entry has to be added to this shift.
    ''' </summary>
    Public Sub fer_EliminaSezioneFondazione(ByVal PunSez As Int32)

        Dim i, iElv, iSp, iSp2, i2Sp2, i2Sp, ic As Int32
        Dim DespSezR, DespSezL As Double

        For i = PunSez To RIS_num_fnd - 2
            RIS_quo_fnd(i) = RIS_quo_fnd(i + 1)
            RIS_sol_fnd_PDo(i) = RIS_sol_fnd_PDo(i + 1)
            For ic = 0 To CAS1_num - 1
                RIS_sol_fnd_Mom(i, ic) = RIS_sol_fnd_Mom(i + 1, ic)
                RIS_sol_fnd_Tag(i, ic) = RIS_sol_fnd_Tag(i + 1, ic)
                RIS_sol_fnd_Nor(i, ic) = RIS_sol_fnd_Nor(i + 1, ic)
                RIS_sol_fnd_Pre(i, ic) = RIS_sol_fnd_Pre(i + 1, ic)
                RIS_sol_fnd_SottPre(i, ic) = RIS_sol_fnd_SottPre(i + 1, ic)

                RIS_sol_fnd_SMomResPos(i, ic) = RIS_sol_fnd_SMomResPos(i + 1, ic)
                RIS_sol_fnd_SMomResNeg(i, ic) = RIS_sol_fnd_SMomResNeg(i + 1, ic)
                RIS_sol_fnd_S_Mom_fs(i, ic) = RIS_sol_fnd_S_Mom_fs(i + 1, ic)

                RIS_sol_fnd_STagRes(i, ic) = RIS_sol_fnd_STagRes(i + 1, ic)
                RIS_sol_fnd_S_Tag_fs(i, ic) = RIS_sol_fnd_S_Tag_fs(i + 1, ic)

                RIS_sol_fnd_TensClsMax(i, ic) = RIS_sol_fnd_TensClsMax(i + 1, ic)
                RIS_sol_fnd_TensCls_fs(i, ic) = RIS_sol_fnd_TensCls_fs(i + 1, ic)
                RIS_sol_fnd_TensAccMax(i, ic) = RIS_sol_fnd_TensAccMax(i + 1, ic)
                RIS_sol_fnd_TensAcc_fs(i, ic) = RIS_sol_fnd_TensAcc_fs(i + 1, ic)
                RIS_sol_fnd_Tens_AF_val(i, ic) = RIS_sol_fnd_Tens_AF_val(i + 1, ic)
                RIS_sol_fnd_Tens_AF_fs(i, ic) = RIS_sol_fnd_Tens_AF_fs(i + 1, ic)
            Next ic
        Next i
        RIS_num_fnd = RIS_num_fnd - 1

    End Sub

    ''' <summary>
    ''' Does the shift-down-and-decrement for the single list ipal. Entries after PunSez move down
    ''' one slot across all RIS_sol_pal_ arrays for every case iCmb. Only RIS_num_pal(ipal)
    ''' decreases, so the other indices are untouched.
    ''' </summary>
    Public Sub fer_EliminaSezionePalo(ByVal ipal As Int32, ByVal PunSez As Int32)

        Dim i, iElv, iSp, iCmb As Int32

        For i = PunSez To RIS_num_pal(ipal) - 2
            RIS_quo_pal(ipal, i) = RIS_quo_pal(ipal, i + 1)
            RIS_sol_pal_PDo(ipal, i) = RIS_sol_pal_PDo(ipal, i + 1)
            For iCmb = 0 To CAS1_num - 1
                RIS_sol_pal_Mom(ipal, i, iCmb) = RIS_sol_pal_Mom(ipal, i + 1, iCmb)
                RIS_sol_pal_Tag(ipal, i, iCmb) = RIS_sol_pal_Tag(ipal, i + 1, iCmb)
                RIS_sol_pal_Nor(ipal, i, iCmb) = RIS_sol_pal_Nor(ipal, i + 1, iCmb)

                RIS_sol_pal_SMomResPos(ipal, i, iCmb) = RIS_sol_pal_SMomResPos(ipal, i + 1, iCmb)
                RIS_sol_pal_SMomResNeg(ipal, i, iCmb) = RIS_sol_pal_SMomResNeg(ipal, i + 1, iCmb)
                RIS_sol_pal_S_Mom_fs(ipal, i, iCmb) = RIS_sol_pal_S_Mom_fs(ipal, i + 1, iCmb)

                RIS_sol_pal_STagRes(ipal, i, iCmb) = RIS_sol_pal_STagRes(ipal, i + 1, iCmb)
                RIS_sol_pal_STagVrcd(ipal, i, iCmb) = RIS_sol_pal_STagVrcd(ipal, i + 1, iCmb)
                RIS_sol_pal_STagVrsd(ipal, i, iCmb) = RIS_sol_pal_STagVrsd(ipal, i + 1, iCmb)
                RIS_sol_pal_S_Tag_fs(ipal, i, iCmb) = RIS_sol_pal_S_Tag_fs(ipal, i + 1, iCmb)

                RIS_sol_pal_SSigId(ipal, i, iCmb) = RIS_sol_pal_SSigId(ipal, i + 1, iCmb)
                RIS_sol_pal_S_SigId_fs(ipal, i, iCmb) = RIS_sol_pal_S_SigId_fs(ipal, i + 1, iCmb)
            Next iCmb
        Next i
        RIS_num_pal(ipal) = RIS_num_pal(ipal) - 1

    End Sub

    ''' <summary>
    ''' Rebuilds the elv, fnd and pal lists from scratch and then orders the elv and pal lists from
    ''' highest to lowest quota. For each element it reads the tipo value from f2d.fem_InfoAst and
    ''' appends one entry per end node. ritorno is 1 on success and 0 when a fnd or pal list reaches
    ''' its limit. In that case the g_fp.lb_aspetta label is hidden and the lists stay partly filled
    ''' and unsorted.
    ''' </summary>
    Public Sub fe3_AssegnaSezioniVerifica(ByRef ritorno As Int32)
        ritorno = 1

        'assegnazione degli elevamenti effettivi  
        Dim i, ipal, ipa, iElv As Int32
        Dim i2 As Int32
        Dim c As Int32
        Dim ast As Int32 'numero dell'asta   
        Dim sIngr As String = ""
        Dim ss As String
        Dim che_fare As Int32
        Dim elvprec As Status_giunz

        ' Resetting the counts discards any earlier entries. Only the first ESG1_pali_num pal
        ' counts are cleared.
        RIS_num_elv = 0
        RIS_num_fnd = 0

        For iElv = 0 To ESG1_pali_num - 1
            RIS_num_pal(iElv) = 0
        Next
        ' Elements run from 1 to f2d.fem_nast. fem_ast(ast, 0) and fem_ast(ast, 1) give the two
        ' end nodes, and fem_nod(node, k) gives coordinate k of a node.
        For ast = 1 To f2d.fem_nast

            Call EstraiStringaDaTesto(f2d.fem_InfoAst(ast), "tipo", sIngr, "=")
            ' Elv entries take coordinate 1 of each end as quota. The end with the larger
            ' coordinate gets PDo 1 and the other gets 0; when both coordinates are equal the
            ' second end gets PDo 1.
            If sIngr = "concio" Or sIngr = "GiunzioneFustoFondaz" Then

                RIS_num_elv = RIS_num_elv + 1
                RIS_quo_elv(RIS_num_elv - 1) = f2d.fem_nod(f2d.fem_ast(ast, 0), 1)
                RIS_num_elv = RIS_num_elv + 1
                RIS_quo_elv(RIS_num_elv - 1) = f2d.fem_nod(f2d.fem_ast(ast, 1), 1)
                If f2d.fem_nod(f2d.fem_ast(ast, 0), 1) > f2d.fem_nod(f2d.fem_ast(ast, 1), 1) Then
                    RIS_sol_elv_PDo(RIS_num_elv - 2) = 1
                    RIS_sol_elv_PDo(RIS_num_elv - 1) = 0
                Else
                    RIS_sol_elv_PDo(RIS_num_elv - 2) = 0
                    RIS_sol_elv_PDo(RIS_num_elv - 1) = 1
                End If
            ElseIf sIngr = "fondaz" Or sIngr = "GiunzioneFondazFusto" Then

                ' The check runs before two entries are added. Starting from 246 the list grows to
                ' 248, and the next element sees 248 + 2 = 250 and aborts, so at most 248 entries
                ' are stored.
                If (RIS_num_fnd + 2) >= 250 Then
                    MsgBox("E' stato raggiunto il numero massimo di nodi in fondazione.", MsgBoxStyle.Exclamation)
                    g_fp.lb_aspetta.Visible = False
                    ritorno = 0
                    Exit Sub
                End If


                ' Fnd entries take coordinate 0 as quota, and PDo follows end order rather than
                ' position: the first end always gets 1 and the second 0.
                RIS_num_fnd = RIS_num_fnd + 1
                RIS_quo_fnd(RIS_num_fnd - 1) = f2d.fem_nod(f2d.fem_ast(ast, 0), 0)
                RIS_sol_fnd_PDo(RIS_num_fnd - 1) = 1
                RIS_num_fnd = RIS_num_fnd + 1
                RIS_quo_fnd(RIS_num_fnd - 1) = f2d.fem_nod(f2d.fem_ast(ast, 1), 0)
                RIS_sol_fnd_PDo(RIS_num_fnd - 1) = 0

            ElseIf sIngr = "palo" Then
                If ESG1_pali_si = True Then
                    If FEM_temp_pali_mod = 2 Then
                        ' An element without a palo value is skipped via salta_asta and adds
                        ' nothing.
                        If Not EstraiStringaDaTesto(f2d.fem_InfoAst(ast), "palo", sIngr, "=") Then
                            GoTo salta_asta
                        End If

                        ' Int32.Parse throws on text that is not an integer. A negative index
                        ' skips the element without adding entries.
                        ipal = Int32.Parse(sIngr)

                        If ipal >= 0 Then
                            ' This is the same pre-check as for fnd but with a limit of 200, so a
                            ' single pal list holds at most 198 entries.
                            If (RIS_num_pal(ipal) + 2) >= 200 Then
                                MsgBox("E' stato raggiunto il numero massimo di nodi nei pali.", MsgBoxStyle.Exclamation)
                                g_fp.lb_aspetta.Visible = False
                                ritorno = 0
                                Exit Sub
                            End If

                            ' Pal entries follow the elv rule: coordinate 1 as quota, and PDo 1 on
                            ' the end with the larger coordinate.
                            RIS_num_pal(ipal) = RIS_num_pal(ipal) + 1
                            RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) = f2d.fem_nod(f2d.fem_ast(ast, 0), 1)
                            RIS_num_pal(ipal) = RIS_num_pal(ipal) + 1
                            RIS_quo_pal(ipal, RIS_num_pal(ipal) - 1) = f2d.fem_nod(f2d.fem_ast(ast, 1), 1)
                            If f2d.fem_nod(f2d.fem_ast(ast, 0), 1) > f2d.fem_nod(f2d.fem_ast(ast, 1), 1) Then
                                RIS_sol_pal_PDo(ipal, RIS_num_pal(ipal) - 2) = 1
                                RIS_sol_pal_PDo(ipal, RIS_num_pal(ipal) - 1) = 0
                            Else
                                RIS_sol_pal_PDo(ipal, RIS_num_pal(ipal) - 2) = 0
                                RIS_sol_pal_PDo(ipal, RIS_num_pal(ipal) - 1) = 1
                            End If
                        End If
salta_asta:
                    End If
                End If
            End If
        Next ast
        ' Exchange sort to descending quota: for each i, every later c is compared and swapped in
        ' when it should come first. Quotas within 1e-6 count as equal, and then the PDo 0 entry
        ' goes before the PDo 1 entry. Example: elements 10 to 5 and 5 to 0 give (10,1), (5,0),
        ' (5,1), (0,0). So at a shared node, the lower end of the upper element precedes the upper
        ' end of the lower element.
        For i = 0 To RIS_num_elv - 2
            For c = i + 1 To RIS_num_elv - 1
                che_fare = 0
                If Math.Abs(RIS_quo_elv(i) - RIS_quo_elv(c)) < 0.000001 Then
                    If RIS_sol_elv_PDo(i) = 1 And RIS_sol_elv_PDo(c) = 0 Then

                        che_fare = 1

                    End If

                ElseIf RIS_quo_elv(i) < RIS_quo_elv(c) Then

                    che_fare = 1

                End If
                If che_fare = 1 Then

                    ' Quota and PDo are swapped together so each flag stays with its quota. No
                    ' other array is reordered here.
                    MideVan.Gen.Scambia(Of Double)(RIS_quo_elv(i), RIS_quo_elv(c))
                    MideVan.Gen.Scambia(Of Int32)(RIS_sol_elv_PDo(i), RIS_sol_elv_PDo(c))
                End If

            Next
        Next
        '****effettuo gli ordinamenti****
        If ESG1_pali_si = True Then
            ' Each pal list is sorted on its own with the same ordering as the elv list. The fnd
            ' list keeps element order.
            If FEM_temp_pali_mod = 2 Then
                For ipa = 0 To ESG1_pali_num - 1
                    For i = 0 To RIS_num_pal(ipa) - 2
                        For c = i + 1 To RIS_num_pal(ipa) - 1
                            che_fare = 0
                            If Math.Abs(RIS_quo_pal(ipa, i) - RIS_quo_pal(ipa, c)) < 0.000001 Then
                                If RIS_sol_pal_PDo(ipa, i) = 1 And RIS_sol_pal_PDo(ipa, c) = 0 Then
                                    che_fare = 1
                                End If

                            ElseIf RIS_quo_pal(ipa, i) < RIS_quo_pal(ipa, c) Then
                                che_fare = 1
                            End If
                            If che_fare = 1 Then

                                MideVan.Gen.Scambia(Of Double)(RIS_quo_pal(ipa, i), RIS_quo_pal(ipa, c))
                                MideVan.Gen.Scambia(Of Int32)(RIS_sol_pal_PDo(ipa, i), RIS_sol_pal_PDo(ipa, c))

                            End If
                        Next
                    Next
                Next
            End If
        End If


    End Sub


End Module
