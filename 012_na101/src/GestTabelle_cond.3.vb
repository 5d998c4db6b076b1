Partial Class GestTabelle_cond
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds which row a row-number label belongs to by comparing it by reference with each of the
    ''' 20 labels from cindice_; prig receives 0 to 19 for the first match, e.g. c_indice03 gives 3,
    ''' or -1 when the label is not one of them.
    ''' </summary>
    Sub lIndCercaCella(ByVal lInd As Label, ByRef prig As Integer)
        Dim ind1 As Integer
        ' The bound stops at 19 because cindice_ returns c_indice19 for every index above 18, so a
        ' wider loop would only repeat that label.
        For ind1 = 0 To 19
            If lInd Is cindice_(ind1) Then
                prig = ind1
                Exit Sub
            End If
        Next
        ' Reached only when the loop found no match, so -1 always means the label is outside the
        ' grid.
        prig = -1
    End Sub

    ''' <summary>
    ''' Gives back, through the ByRef argument, the grid text box that currently holds keyboard
    ''' focus, scanning row by row and column by column over all 200 cells and stopping at the first
    ''' focused one.
    ''' </summary>
    Sub TbconFuoco(ByRef Tb As TextBox)
        Dim rigc As Integer
        Dim colc As Integer
        ' Cleared before the scan so that the caller receives Nothing when focus is on any control
        ' other than a grid text box, such as a button or a check box.
        Tb = Nothing
        For rigc = 0 To 19
            For colc = 0 To 9
                If ctb_(rigc, colc).Focused Then
                    Tb = ctb_(rigc, colc)
                    Exit Sub
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reverse of ctb_: turns a text box into its row (0 to 19) and column (0 to 9) by reference
    ''' comparison with every cell, e.g. c_tb0203 yields prig = 2 and pcol = 3.
    ''' </summary>
    Sub TBcercaCella(ByVal Tb As TextBox, ByRef prig As Integer, ByRef pcol As Integer)
        Dim rigc As Integer
        Dim colc As Integer
        For rigc = 0 To 19
            For colc = 0 To 9
                ' Is compares object identity, so two cells holding the same text are never
                ' confused with each other.
                If Tb Is ctb_(rigc, colc) Then
                    prig = rigc
                    pcol = colc
                    Exit Sub
                End If
            Next
        Next
        ' Both outputs are set to -1 together, so a caller may test either one to detect a text
        ' box that is not part of the grid.
        prig = -1
        pcol = -1
    End Sub

    ''' <summary>
    ''' Same lookup as TBcercaCella for the 20 by 2 check-box grid; the inner loop covers only
    ''' columns 0 and 1 because ccb_ maps no other column.
    ''' </summary>
    Sub CBcercaCella(ByVal Cb As CheckBox, ByRef prig As Integer, ByRef pcol As Integer)
        Dim rigc As Integer
        Dim colc As Integer
        For rigc = 0 To 19
            For colc = 0 To 1
                If Cb Is ccb_(rigc, colc) Then
                    prig = rigc
                    pcol = colc
                    Exit Sub
                End If
            Next
        Next
        ' Both outputs become -1 when the check box is not among the grid cells.
        prig = -1
        pcol = -1
    End Sub

    ' rif. alla prima etichetta (colonna -1 della tabella)
    Function cindice_(ByVal punRig As Integer) As Label
        ' Any index other than 0 to 18, including negatives and values above 19, falls through to
        ' the Else and returns c_indice19, so an out-of-range row never yields Nothing.
        If punRig = 0 Then
            Return c_indice00
        ElseIf punRig = 1 Then
            Return c_indice01
        ElseIf punRig = 2 Then
            Return c_indice02
        ElseIf punRig = 3 Then
            Return c_indice03
        ElseIf punRig = 4 Then
            Return c_indice04
        ElseIf punRig = 5 Then
            Return c_indice05
        ElseIf punRig = 6 Then
            Return c_indice06
        ElseIf punRig = 7 Then
            Return c_indice07
        ElseIf punRig = 8 Then
            Return c_indice08
        ElseIf punRig = 9 Then
            Return c_indice09
        ElseIf punRig = 10 Then
            Return c_indice10
        ElseIf punRig = 11 Then
            Return c_indice11
        ElseIf punRig = 12 Then
            Return c_indice12
        ElseIf punRig = 13 Then
            Return c_indice13
        ElseIf punRig = 14 Then
            Return c_indice14
        ElseIf punRig = 15 Then
            Return c_indice15
        ElseIf punRig = 16 Then
            Return c_indice16
        ElseIf punRig = 17 Then
            Return c_indice17
        ElseIf punRig = 18 Then
            Return c_indice18
        Else
            Return c_indice19
        End If
    End Function
    ' rif. alle etichette titolo colonna
    Function ctit_(ByVal punCol As Integer) As Label
        ' Index 0 to 8 picks the matching title label; every other value, including -1, falls to
        ' the Else and returns c_tit09.
        If punCol = 0 Then
            Return c_tit00
        ElseIf punCol = 1 Then
            Return c_tit01
        ElseIf punCol = 2 Then
            Return c_tit02
        ElseIf punCol = 3 Then
            Return c_tit03
        ElseIf punCol = 4 Then
            Return c_tit04
        ElseIf punCol = 5 Then
            Return c_tit05
        ElseIf punCol = 6 Then
            Return c_tit06
        ElseIf punCol = 7 Then
            Return c_tit07
        ElseIf punCol = 8 Then
            Return c_tit08
        Else
            Return c_tit09
        End If
    End Function
    ' rif. alle etichette titolo spunta (cb)
    Function ctcb_(ByVal punCol As Integer) As Label
        ' Only 0 selects the first check-box title label; any other number, including -1 or 5,
        ' returns c_tcb01.
        If punCol = 0 Then
            Return c_tcb00
        Else
            Return c_tcb01
        End If
    End Function
    ' rif. alle etichette unita di misura
    Function cuni_(ByVal punCol As Integer) As Label
        ' Same mapping as ctit_ for the unit labels: 0 to 8 pick their label and every other value
        ' returns c_uni09.
        If punCol = 0 Then
            Return c_uni00
        ElseIf punCol = 1 Then
            Return c_uni01
        ElseIf punCol = 2 Then
            Return c_uni02
        ElseIf punCol = 3 Then
            Return c_uni03
        ElseIf punCol = 4 Then
            Return c_uni04
        ElseIf punCol = 5 Then
            Return c_uni05
        ElseIf punCol = 6 Then
            Return c_uni06
        ElseIf punCol = 7 Then
            Return c_uni07
        ElseIf punCol = 8 Then
            Return c_uni08
        Else
            Return c_uni09
        End If
    End Function
    ' rif. alle caselle CheckBox (columna 0 è quella iniziale)
    Function ccb_(ByVal punRig As Integer, ByVal punCol As Integer) As CheckBox
        ' Row is tested first and column second; only rows 0 to 19 with columns 0 or 1 reach a
        ' matching field, and every other pair drops to the final Return.
        If punRig = 0 Then
            If punCol = 0 Then
                Return c_cb0000
            ElseIf punCol = 1 Then
                Return c_cb0001
            End If
        ElseIf punRig = 1 Then
            If punCol = 0 Then
                Return c_cb0100
            ElseIf punCol = 1 Then
                Return c_cb0101
            End If
        ElseIf punRig = 2 Then
            If punCol = 0 Then
                Return c_cb0200
            ElseIf punCol = 1 Then
                Return c_cb0201
            End If
        ElseIf punRig = 3 Then
            If punCol = 0 Then
                Return c_cb0300
            ElseIf punCol = 1 Then
                Return c_cb0301
            End If
        ElseIf punRig = 4 Then
            If punCol = 0 Then
                Return c_cb0400
            ElseIf punCol = 1 Then
                Return c_cb0401
            End If
        ElseIf punRig = 4 Then
            If punCol = 0 Then
                Return c_cb0400
            ElseIf punCol = 1 Then
                Return c_cb0401
            End If
        ElseIf punRig = 5 Then
            If punCol = 0 Then
                Return c_cb0500
            ElseIf punCol = 1 Then
                Return c_cb0501
            End If
        ElseIf punRig = 6 Then
            If punCol = 0 Then
                Return c_cb0600
            ElseIf punCol = 1 Then
                Return c_cb0601
            End If
        ElseIf punRig = 7 Then
            If punCol = 0 Then
                Return c_cb0700
            ElseIf punCol = 1 Then
                Return c_cb0701
            End If
        ElseIf punRig = 8 Then
            If punCol = 0 Then
                Return c_cb0800
            ElseIf punCol = 1 Then
                Return c_cb0801
            End If
        ElseIf punRig = 9 Then
            If punCol = 0 Then
                Return c_cb0900
            ElseIf punCol = 1 Then
                Return c_cb0901
            End If
        ElseIf punRig = 10 Then
            If punCol = 0 Then
                Return c_cb1000
            ElseIf punCol = 1 Then
                Return c_cb1001
            End If
        ElseIf punRig = 11 Then
            If punCol = 0 Then
                Return c_cb1100
            ElseIf punCol = 1 Then
                Return c_cb1101
            End If
        ElseIf punRig = 12 Then
            If punCol = 0 Then
                Return c_cb1200
            ElseIf punCol = 1 Then
                Return c_cb1201
            End If
        ElseIf punRig = 13 Then
            If punCol = 0 Then
                Return c_cb1300
            ElseIf punCol = 1 Then
                Return c_cb1301
            End If
        ElseIf punRig = 14 Then
            If punCol = 0 Then
                Return c_cb1400
            ElseIf punCol = 1 Then
                Return c_cb1401
            End If
        ElseIf punRig = 15 Then
            If punCol = 0 Then
                Return c_cb1500
            ElseIf punCol = 1 Then
                Return c_cb1501
            End If
        ElseIf punRig = 16 Then
            If punCol = 0 Then
                Return c_cb1600
            ElseIf punCol = 1 Then
                Return c_cb1601
            End If
        ElseIf punRig = 17 Then
            If punCol = 0 Then
                Return c_cb1700
            ElseIf punCol = 1 Then
                Return c_cb1701
            End If
        ElseIf punRig = 18 Then
            If punCol = 0 Then
                Return c_cb1800
            ElseIf punCol = 1 Then
                Return c_cb1801
            End If
        ElseIf punRig = 19 Then
            If punCol = 0 Then
                Return c_cb1900
            ElseIf punCol = 1 Then
                Return c_cb1901
            End If
        End If
        ' Any pair not matched above, e.g. (20, 0) or (3, 2), gets the top-left check box rather
        ' than Nothing, so a caller changing properties with such indices changes c_cb0000.
        Return c_cb0000
    End Function
    ' rif. alle caselle di testo
    Function ctb_(ByVal punRig As Integer, ByVal punCol As Integer) As TextBox
        ' Row is tested first, then column; only rows 0 to 19 with columns 0 to 9 reach a matching
        ' field and every other pair drops to the final Return.
        If punRig = 0 Then
            If punCol = 0 Then
                Return c_tb0000
            ElseIf punCol = 1 Then
                Return c_tb0001
            ElseIf punCol = 2 Then
                Return c_tb0002
            ElseIf punCol = 3 Then
                Return c_tb0003
            ElseIf punCol = 4 Then
                Return c_tb0004
            ElseIf punCol = 5 Then
                Return c_tb0005
            ElseIf punCol = 6 Then
                Return c_tb0006
            ElseIf punCol = 7 Then
                Return c_tb0007
            ElseIf punCol = 8 Then
                Return c_tb0008
            ElseIf punCol = 9 Then
                Return c_tb0009
            End If
        ElseIf punRig = 1 Then
            If punCol = 0 Then
                Return c_tb0100
            ElseIf punCol = 1 Then
                Return c_tb0101
            ElseIf punCol = 2 Then
                Return c_tb0102
            ElseIf punCol = 3 Then
                Return c_tb0103
            ElseIf punCol = 4 Then
                Return c_tb0104
            ElseIf punCol = 5 Then
                Return c_tb0105
            ElseIf punCol = 6 Then
                Return c_tb0106
            ElseIf punCol = 7 Then
                Return c_tb0107
            ElseIf punCol = 8 Then
                Return c_tb0108
            ElseIf punCol = 9 Then
                Return c_tb0109
            End If
        ElseIf punRig = 2 Then
            If punCol = 0 Then
                Return c_tb0200
            ElseIf punCol = 1 Then
                Return c_tb0201
            ElseIf punCol = 2 Then
                Return c_tb0202
            ElseIf punCol = 3 Then
                Return c_tb0203
            ElseIf punCol = 4 Then
                Return c_tb0204
            ElseIf punCol = 5 Then
                Return c_tb0205
            ElseIf punCol = 6 Then
                Return c_tb0206
            ElseIf punCol = 7 Then
                Return c_tb0207
            ElseIf punCol = 8 Then
                Return c_tb0208
            ElseIf punCol = 9 Then
                Return c_tb0209
            End If
        ElseIf punRig = 3 Then
            If punCol = 0 Then
                Return c_tb0300
            ElseIf punCol = 1 Then
                Return c_tb0301
            ElseIf punCol = 2 Then
                Return c_tb0302
            ElseIf punCol = 3 Then
                Return c_tb0303
            ElseIf punCol = 4 Then
                Return c_tb0304
            ElseIf punCol = 5 Then
                Return c_tb0305
            ElseIf punCol = 6 Then
                Return c_tb0306
            ElseIf punCol = 7 Then
                Return c_tb0307
            ElseIf punCol = 8 Then
                Return c_tb0308
            ElseIf punCol = 9 Then
                Return c_tb0309
            End If
        ElseIf punRig = 4 Then
            If punCol = 0 Then
                Return c_tb0400
            ElseIf punCol = 1 Then
                Return c_tb0401
            ElseIf punCol = 2 Then
                Return c_tb0402
            ElseIf punCol = 3 Then
                Return c_tb0403
            ElseIf punCol = 4 Then
                Return c_tb0404
            ElseIf punCol = 5 Then
                Return c_tb0405
            ElseIf punCol = 6 Then
                Return c_tb0406
            ElseIf punCol = 7 Then
                Return c_tb0407
            ElseIf punCol = 8 Then
                Return c_tb0408
            ElseIf punCol = 9 Then
                Return c_tb0409
            End If
        ElseIf punRig = 4 Then
            If punCol = 0 Then
                Return c_tb0400
            ElseIf punCol = 1 Then
                Return c_tb0401
            ElseIf punCol = 2 Then
                Return c_tb0402
            ElseIf punCol = 3 Then
                Return c_tb0403
            ElseIf punCol = 4 Then
                Return c_tb0404
            ElseIf punCol = 5 Then
                Return c_tb0405
            ElseIf punCol = 6 Then
                Return c_tb0406
            ElseIf punCol = 7 Then
                Return c_tb0407
            ElseIf punCol = 8 Then
                Return c_tb0408
            ElseIf punCol = 9 Then
                Return c_tb0409
            End If
        ElseIf punRig = 5 Then
            If punCol = 0 Then
                Return c_tb0500
            ElseIf punCol = 1 Then
                Return c_tb0501
            ElseIf punCol = 2 Then
                Return c_tb0502
            ElseIf punCol = 3 Then
                Return c_tb0503
            ElseIf punCol = 4 Then
                Return c_tb0504
            ElseIf punCol = 5 Then
                Return c_tb0505
            ElseIf punCol = 6 Then
                Return c_tb0506
            ElseIf punCol = 7 Then
                Return c_tb0507
            ElseIf punCol = 8 Then
                Return c_tb0508
            ElseIf punCol = 9 Then
                Return c_tb0509
            End If
        ElseIf punRig = 6 Then
            If punCol = 0 Then
                Return c_tb0600
            ElseIf punCol = 1 Then
                Return c_tb0601
            ElseIf punCol = 2 Then
                Return c_tb0602
            ElseIf punCol = 3 Then
                Return c_tb0603
            ElseIf punCol = 4 Then
                Return c_tb0604
            ElseIf punCol = 5 Then
                Return c_tb0605
            ElseIf punCol = 6 Then
                Return c_tb0606
            ElseIf punCol = 7 Then
                Return c_tb0607
            ElseIf punCol = 8 Then
                Return c_tb0608
            ElseIf punCol = 9 Then
                Return c_tb0609
            End If
        ElseIf punRig = 7 Then
            If punCol = 0 Then
                Return c_tb0700
            ElseIf punCol = 1 Then
                Return c_tb0701
            ElseIf punCol = 2 Then
                Return c_tb0702
            ElseIf punCol = 3 Then
                Return c_tb0703
            ElseIf punCol = 4 Then
                Return c_tb0704
            ElseIf punCol = 5 Then
                Return c_tb0705
            ElseIf punCol = 6 Then
                Return c_tb0706
            ElseIf punCol = 7 Then
                Return c_tb0707
            ElseIf punCol = 8 Then
                Return c_tb0708
            ElseIf punCol = 9 Then
                Return c_tb0709
            End If
        ElseIf punRig = 8 Then
            If punCol = 0 Then
                Return c_tb0800
            ElseIf punCol = 1 Then
                Return c_tb0801
            ElseIf punCol = 2 Then
                Return c_tb0802
            ElseIf punCol = 3 Then
                Return c_tb0803
            ElseIf punCol = 4 Then
                Return c_tb0804
            ElseIf punCol = 5 Then
                Return c_tb0805
            ElseIf punCol = 6 Then
                Return c_tb0806
            ElseIf punCol = 7 Then
                Return c_tb0807
            ElseIf punCol = 8 Then
                Return c_tb0808
            ElseIf punCol = 9 Then
                Return c_tb0809
            End If
        ElseIf punRig = 9 Then
            If punCol = 0 Then
                Return c_tb0900
            ElseIf punCol = 1 Then
                Return c_tb0901
            ElseIf punCol = 2 Then
                Return c_tb0902
            ElseIf punCol = 3 Then
                Return c_tb0903
            ElseIf punCol = 4 Then
                Return c_tb0904
            ElseIf punCol = 5 Then
                Return c_tb0905
            ElseIf punCol = 6 Then
                Return c_tb0906
            ElseIf punCol = 7 Then
                Return c_tb0907
            ElseIf punCol = 8 Then
                Return c_tb0908
            ElseIf punCol = 9 Then
                Return c_tb0909
            End If
        ElseIf punRig = 10 Then
            If punCol = 0 Then
                Return c_tb1000
            ElseIf punCol = 1 Then
                Return c_tb1001
            ElseIf punCol = 2 Then
                Return c_tb1002
            ElseIf punCol = 3 Then
                Return c_tb1003
            ElseIf punCol = 4 Then
                Return c_tb1004
            ElseIf punCol = 5 Then
                Return c_tb1005
            ElseIf punCol = 6 Then
                Return c_tb1006
            ElseIf punCol = 7 Then
                Return c_tb1007
            ElseIf punCol = 8 Then
                Return c_tb1008
            ElseIf punCol = 9 Then
                Return c_tb1009
            End If
        ElseIf punRig = 11 Then
            If punCol = 0 Then
                Return c_tb1100
            ElseIf punCol = 1 Then
                Return c_tb1101
            ElseIf punCol = 2 Then
                Return c_tb1102
            ElseIf punCol = 3 Then
                Return c_tb1103
            ElseIf punCol = 4 Then
                Return c_tb1104
            ElseIf punCol = 5 Then
                Return c_tb1105
            ElseIf punCol = 6 Then
                Return c_tb1106
            ElseIf punCol = 7 Then
                Return c_tb1107
            ElseIf punCol = 8 Then
                Return c_tb1108
            ElseIf punCol = 9 Then
                Return c_tb1109
            End If
        ElseIf punRig = 12 Then
            If punCol = 0 Then
                Return c_tb1200
            ElseIf punCol = 1 Then
                Return c_tb1201
            ElseIf punCol = 2 Then
                Return c_tb1202
            ElseIf punCol = 3 Then
                Return c_tb1203
            ElseIf punCol = 4 Then
                Return c_tb1204
            ElseIf punCol = 5 Then
                Return c_tb1205
            ElseIf punCol = 6 Then
                Return c_tb1206
            ElseIf punCol = 7 Then
                Return c_tb1207
            ElseIf punCol = 8 Then
                Return c_tb1208
            ElseIf punCol = 9 Then
                Return c_tb1209
            End If
        ElseIf punRig = 13 Then
            If punCol = 0 Then
                Return c_tb1300
            ElseIf punCol = 1 Then
                Return c_tb1301
            ElseIf punCol = 2 Then
                Return c_tb1302
            ElseIf punCol = 3 Then
                Return c_tb1303
            ElseIf punCol = 4 Then
                Return c_tb1304
            ElseIf punCol = 5 Then
                Return c_tb1305
            ElseIf punCol = 6 Then
                Return c_tb1306
            ElseIf punCol = 7 Then
                Return c_tb1307
            ElseIf punCol = 8 Then
                Return c_tb1308
            ElseIf punCol = 9 Then
                Return c_tb1309
            End If
        ElseIf punRig = 14 Then
            If punCol = 0 Then
                Return c_tb1400
            ElseIf punCol = 1 Then
                Return c_tb1401
            ElseIf punCol = 2 Then
                Return c_tb1402
            ElseIf punCol = 3 Then
                Return c_tb1403
            ElseIf punCol = 4 Then
                Return c_tb1404
            ElseIf punCol = 5 Then
                Return c_tb1405
            ElseIf punCol = 6 Then
                Return c_tb1406
            ElseIf punCol = 7 Then
                Return c_tb1407
            ElseIf punCol = 8 Then
                Return c_tb1408
            ElseIf punCol = 9 Then
                Return c_tb1409
            End If
        ElseIf punRig = 15 Then
            If punCol = 0 Then
                Return c_tb1500
            ElseIf punCol = 1 Then
                Return c_tb1501
            ElseIf punCol = 2 Then
                Return c_tb1502
            ElseIf punCol = 3 Then
                Return c_tb1503
            ElseIf punCol = 4 Then
                Return c_tb1504
            ElseIf punCol = 5 Then
                Return c_tb1505
            ElseIf punCol = 6 Then
                Return c_tb1506
            ElseIf punCol = 7 Then
                Return c_tb1507
            ElseIf punCol = 8 Then
                Return c_tb1508
            ElseIf punCol = 9 Then
                Return c_tb1509
            End If
        ElseIf punRig = 16 Then
            If punCol = 0 Then
                Return c_tb1600
            ElseIf punCol = 1 Then
                Return c_tb1601
            ElseIf punCol = 2 Then
                Return c_tb1602
            ElseIf punCol = 3 Then
                Return c_tb1603
            ElseIf punCol = 4 Then
                Return c_tb1604
            ElseIf punCol = 5 Then
                Return c_tb1605
            ElseIf punCol = 6 Then
                Return c_tb1606
            ElseIf punCol = 7 Then
                Return c_tb1607
            ElseIf punCol = 8 Then
                Return c_tb1608
            ElseIf punCol = 9 Then
                Return c_tb1609
            End If
        ElseIf punRig = 17 Then
            If punCol = 0 Then
                Return c_tb1700
            ElseIf punCol = 1 Then
                Return c_tb1701
            ElseIf punCol = 2 Then
                Return c_tb1702
            ElseIf punCol = 3 Then
                Return c_tb1703
            ElseIf punCol = 4 Then
                Return c_tb1704
            ElseIf punCol = 5 Then
                Return c_tb1705
            ElseIf punCol = 6 Then
                Return c_tb1706
            ElseIf punCol = 7 Then
                Return c_tb1707
            ElseIf punCol = 8 Then
                Return c_tb1708
            ElseIf punCol = 9 Then
                Return c_tb1709
            End If
        ElseIf punRig = 18 Then
            If punCol = 0 Then
                Return c_tb1800
            ElseIf punCol = 1 Then
                Return c_tb1801
            ElseIf punCol = 2 Then
                Return c_tb1802
            ElseIf punCol = 3 Then
                Return c_tb1803
            ElseIf punCol = 4 Then
                Return c_tb1804
            ElseIf punCol = 5 Then
                Return c_tb1805
            ElseIf punCol = 6 Then
                Return c_tb1806
            ElseIf punCol = 7 Then
                Return c_tb1807
            ElseIf punCol = 8 Then
                Return c_tb1808
            ElseIf punCol = 9 Then
                Return c_tb1809
            End If
        ElseIf punRig = 19 Then
            If punCol = 0 Then
                Return c_tb1900
            ElseIf punCol = 1 Then
                Return c_tb1901
            ElseIf punCol = 2 Then
                Return c_tb1902
            ElseIf punCol = 3 Then
                Return c_tb1903
            ElseIf punCol = 4 Then
                Return c_tb1904
            ElseIf punCol = 5 Then
                Return c_tb1905
            ElseIf punCol = 6 Then
                Return c_tb1906
            ElseIf punCol = 7 Then
                Return c_tb1907
            ElseIf punCol = 8 Then
                Return c_tb1908
            ElseIf punCol = 9 Then
                Return c_tb1909
            End If
        End If
        ' Any pair outside the grid, e.g. (-1, 0) or (5, 10), returns the top-left text box
        ' instead of Nothing, so loops must keep to 0 to 19 and 0 to 9 to touch the intended
        ' cells.
        Return c_tb0000
    End Function

    '**************************************************************************************************************************
    Private Sub tb3_definisciTasto(ByVal but1 As Button, ByVal testo As String)
        ' An empty caption hides the button; this Visible state is what tb3_larghMinPannello_
        ' later reads when it sums button widths.
        If testo <> "" Then
            but1.Visible = True
            but1.Text = testo
        Else
            but1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fits the grid to the current form height in whole rows; ritorno is only ever set to 1 here,
    ''' so callers can pass nothing and rely on the default.
    ''' </summary>
    Private Sub tb3_ridimensionaFinestra(Optional ByRef ritorno As Integer = 1)

        ' Held at 1 for the whole rearrangement and cleared just before the panel is refilled at
        ' the end.
        tb2_disattClickLoc = 1

        ritorno = 1

        Dim passoRighe As Integer
        Dim righeVis As Integer
        Dim ind1, ind2 As Integer

        ' Row pitch is the vertical distance between the tops of row 0 and row 1, i.e. one cell
        ' height plus the gap beneath it.
        passoRighe = c_tb0100.Top - c_tb0000.Top

        ' The panel takes all the form height left after the top and bottom margins that
        ' tb3_operazioniPreliminari measured and stored.
        Panel1.Height = Me.Height - (tb2_spazioFormSup + tb2_spazioFormInf)
        Dim altezzaP As Integer = Panel1.Height - (tb2_spazioPanel1Sup + tb2_spazioPanel1Inf)
        ' Never allow less room than two rows, row 0 plus one pitch, so the row count computed
        ' next is at least 2.
        If altezzaP < passoRighe + c_tb0000.Height Then
            altezzaP = passoRighe + c_tb0000.Height
            Panel1.Height = altezzaP + (tb2_spazioPanel1Sup + tb2_spazioPanel1Inf)
        End If
        ' Rows that fit, rounded to nearest by CInt: with cell height 20, pitch 26 and altezzaP
        ' 200, (200 - 20) / 26 = 6.92 rounds to 7, plus 1 gives 8 rows, so a row more than half
        ' visible is counted as a whole one.
        righeVis = CInt((altezzaP - c_tb0000.Height) / passoRighe) + 1
        ' Capped at 20 because the grid has only 20 rows of controls.
        righeVis = Math.Min(righeVis, 20)
        ' Height is snapped to exactly the chosen rows: continuing the example, 7 * 26 + 20 = 202,
        ' slightly more than the 200 available, so the panel and form may grow or shrink a little.
        altezzaP = (righeVis - 1) * passoRighe + c_tb0000.Height
        Panel1.Height = altezzaP + (tb2_spazioPanel1Sup + tb2_spazioPanel1Inf)
        ' The form height is rebuilt from the snapped panel, so a user resize settles on a whole
        ' number of rows.
        Me.Height = Panel1.Height + (tb2_spazioFormSup + tb2_spazioFormInf)

        ' Width is not taken from the current form size but from tb2_largPanel1 computed in the
        ' preliminary setup, so horizontal resizing is undone here.
        Panel1.Width = tb2_largPanel1
        Me.Width = Panel1.Width + Panel1.Left + TB2_MARGFORM_DX

        ' Hides every text box, check box and row label from the first row that does not fit down
        ' to row 19; when righeVis is 20 the loop does not run.
        For ind1 = righeVis To 19
            For ind2 = 0 To 9
                ctb_(ind1, ind2).Visible = False
            Next
            For ind2 = 0 To 1
                ccb_(ind1, ind2).Visible = False
            Next
            cindice_(ind1).Visible = False
        Next

        ' Buttons sit 6 pixels below the bottom of the panel area, inside the bottom margin
        ' reserved for them.
        c_ok.Top = Me.Height - tb2_spazioFormInf + 6
        c_annulla.Top = c_ok.Top
        c_applica.Top = c_ok.Top
        c_reimposta.Top = c_ok.Top

        ' The save check box goes one button height plus 6 pixels lower, which is why the bottom
        ' margin includes its height when it is active.
        c_salva.Top = c_ok.Top + c_ok.Height + 6

        ' vbar1
        VScrollBar1.Top = ctb_(0, 0).Top
        ' The scroll bar spans from the top of row 0 to the bottom of the last visible row: with 8
        ' rows, pitch 26 and cell height 20 that is 7 * 26 + 20 = 202 pixels.
        VScrollBar1.Height = ctb_(righeVis - 1, 0).Top - ctb_(0, 0).Top + ctb_(0, 0).Height

        ' The fitted row count is stored so that tll.righePannello reflects the rows actually on
        ' screen.
        tll.righePannello = righeVis

        tb2_disattClickLoc = 0

        ' Called only after the flag is back at 0, with the new row count already stored.
        tb3_riempiPannello(-1)
    End Sub

    ' ritorno=1 (ok); ritorno=-1 (nok)
    Private Sub tb3_operazioniPreliminari(ByRef ritorno As Integer)
        ' Prepares the form from the tll settings before it is shown or resized; ritorno is set to
        ' 1 at the start and the body never changes it.
        Dim rc0 As Integer
        Dim passoRighe As Integer
        Dim rigaIni As Integer
        Dim ind1 As Integer
        Dim ind2 As Integer
        Dim larghCol As Integer
        Dim punt As Integer
        Dim fTTip As ToolTip = New ToolTip
        Dim soloLettura As Boolean
        Dim nuovoCursore As Cursor

        ritorno = 1

        tb2_disattClickLoc = 1

        tll.flagChiusura = 0

        ' Row numbering on screen starts at 1, so the first row label shows "1" rather than the
        ' zero-based index.
        cindice_(0).Text = "1"

        tb3_attivaFunzione(0)

        Me.Text = tll.titoloForm
        c_salva.Text = tll.testoSalvaCus

        ' attivaSalCus 1 shows the save check box unchecked, 2 shows it checked, and any other
        ' value hides it.
        If tll.attivaSalCus = 1 Then
            c_salva.Visible = True
            c_salva.Checked = False
        ElseIf tll.attivaSalCus = 2 Then
            c_salva.Visible = True
            c_salva.Checked = True
        Else
            c_salva.Visible = False
        End If

        '-----------------------------
        ' tasti ok/annulla/apllica/reimposta
        tb3_definisciTasto(c_ok, tll.testoTastoOk)
        ' All four captions are applied here, before tb2_largPanel1 is worked out, because the
        ' minimum panel width counts only the buttons left visible by tb3_definisciTasto.
        tb3_definisciTasto(c_annulla, tll.testoTastoAnnulla)
        tb3_definisciTasto(c_applica, tll.testoTastoApplica)
        tb3_definisciTasto(c_reimposta, tll.testoTastoReimposta)
        '-----------------------------

        If tll.menuLibero = 0 Then
            ' menuLibero 0 disables the menu and its action item, 1 enables both, and any other
            ' value enables them but disables the four editing items below.
            MenuStrip1.Enabled = False
            azione_c.Enabled = False
        ElseIf tll.menuLibero = 1 Then
            MenuStrip1.Enabled = True
            azione_c.Enabled = True
        Else
            MenuStrip1.Enabled = True
            azione_c.Enabled = True
            c_eliUlt.Enabled = False
            c_eliSel.Enabled = False
            c_aggCod.Enabled = False
            c_aggInt.Enabled = False
        End If

        '----------
        passoRighe = c_tb0100.Top - c_tb0000.Top

        ' Gap between rows (pitch minus cell height): with pitch 26 and height 20 this is 6, and
        ' twice it, 12 pixels, becomes the empty space below the last row inside the panel.
        Dim altezzaCel As Integer = c_tb0100.Top - c_tb0000.Top - c_tb0000.Height
        ' Top margins are taken from the designer positions of the panel and of the first cell, so
        ' moving those controls in the designer moves the whole layout consistently.
        tb2_spazioFormSup = Panel1.Top
        tb2_spazioPanel1Sup = c_tb0000.Top
        tb2_spazioPanel1Inf = altezzaCel * 2

        If tll.attivaSalCus <> 0 Then
            ' Bottom margin holds the button row and the save check box plus 18 pixels, three gaps
            ' of 6 matching the offsets used when the buttons and check box are placed; without
            ' the check box only two gaps, 12 pixels, are kept.
            tb2_spazioFormInf = c_ok.Height + c_salva.Height + 18 + TB2_MARGFORM_INF
        Else
            tb2_spazioFormInf = c_ok.Height + 12 + TB2_MARGFORM_INF
        End If

        ' Initial heights use the same formula as the resize routine, sized for tll.righePannello
        ' rows.
        Panel1.Height = tb2_spazioPanel1Sup + passoRighe * (tll.righePannello - 1) + c_tb0000.Height + tb2_spazioPanel1Inf
        Me.Height = Panel1.Height + tb2_spazioFormSup + tb2_spazioFormInf
        '----------

        ' caselle e colonne inizialmente invisibili
        For rc0 = 0 To 9

            ' tb_punCoT maps a grid text-box column to an index in the tll column arrays; -1
            ' leaves that grid column unused, so all its 20 cells and both labels are hidden.
            punt = tll.tb_punCoT(rc0)

            If punt = -1 Then

                For ind1 = 0 To 19
                    ctb_(ind1, rc0).Visible = False
                Next
                ctit_(rc0).Visible = False
                cuni_(rc0).Visible = False

            Else
                ' A column is read-only when colLet is 1 or when its tipo is 1 or 2; all three
                ' tests are evaluated because Or does not short-circuit, but punt is a valid index
                ' in this branch.
                If tll.colLet(punt) = 1 Or tll.tipo(punt) = 1 Or tll.tipo(punt) = 2 Then
                    soloLettura = True
                Else
                    soloLettura = False
                End If

                For ind1 = 0 To 19
                    ctb_(ind1, rc0).Visible = True
                    ctb_(ind1, rc0).ReadOnly = soloLettura
                Next
                ctit_(rc0).Visible = True
                cuni_(rc0).Visible = True

                ' imposta le seguenti tb a sola lettura e con freccia arrow
                If tll.tipo(punt) = 1 Or tll.tipo(punt) = 2 Then
                    ' Columns of tipo 1 or 2 get the arrow cursor; a column made read-only only
                    ' through colLet keeps the text I-beam cursor.
                    nuovoCursore = Cursors.Arrow
                Else
                    nuovoCursore = Cursors.IBeam
                End If
                For ind1 = 0 To 19
                    ctb_(ind1, rc0).Cursor = nuovoCursore
                Next

                ' Title and unit captions come from the same tll column index as the read-only
                ' decision.
                ctit_(rc0).Text = tll.titCol(punt)
                cuni_(rc0).Text = tll.uniCol(punt)

            End If

        Next

        ' colonne spunta inizialmente invisibili
        For rc0 = 0 To 1

            ' Same mapping for the two check-box columns: cb_punCoT gives the tll column index,
            ' and -1 hides the column's 20 check boxes and its title label.
            punt = tll.cb_punCoT(rc0)

            If punt = -1 Then
                For ind1 = 0 To 19
                    ccb_(ind1, rc0).Visible = False
                Next
                ctcb_(rc0).Visible = False

            Else

                ' Enabled receives soloLettura directly, so a column with colLet equal to 1 ends
                ' up disabled and every other value leaves it enabled.
                If tll.colLet(punt) = 1 Then
                    soloLettura = False
                Else
                    soloLettura = True
                End If

                For ind1 = 0 To 19
                    ' Every check box of the column shows the same caption, tll.tesCel for that
                    ' tll column.
                    ccb_(ind1, rc0).Text = tll.tesCel(punt)
                    ccb_(ind1, rc0).Visible = True
                    ccb_(ind1, rc0).Enabled = soloLettura
                Next
                ctcb_(rc0).Text = tll.titCol(punt)
                ctcb_(rc0).Visible = True

            End If

        Next


        ' cb
        rigaIni = 40
        ' Lays columns out left to right in tll column order, starting at x = 40; punCtr gives the
        ' grid column used by each tll column, tipo 3 places a check-box column at its designer
        ' width and other types set the text-box width from larCol. Each column advances the start
        ' by its width plus TB2_SPAZCOLONNE, e.g. widths 60 and 80 put the second column at 100
        ' plus that spacing.
        For ind1 = 0 To tll.nroCol - 1
            If tll.tipo(ind1) = 3 Then
                For ind2 = 0 To 19
                    ccb_(ind2, tll.punCtr(ind1)).Left = rigaIni
                Next
                ctcb_(tll.punCtr(ind1)).Left = rigaIni
                ' The check-box column width is read from row 0, since every row of the column is
                ' placed at the same x.
                larghCol = ccb_(0, tll.punCtr(ind1)).Width
            Else
                For ind2 = 0 To 19
                    ctb_(ind2, tll.punCtr(ind1)).Left = rigaIni
                    ctb_(ind2, tll.punCtr(ind1)).Width = tll.larCol(ind1)
                Next
                ctit_(tll.punCtr(ind1)).Left = rigaIni
                cuni_(tll.punCtr(ind1)).Left = rigaIni
                larghCol = ctb_(0, tll.punCtr(ind1)).Width
            End If
            rigaIni = rigaIni + larghCol + TB2_SPAZCOLONNE
        Next
        ' vbar1
        rigaIni = rigaIni + VScrollBar1.Width

        ' The panel is at least as wide as the button row needs, plus 2 pixels; the result is also
        ' what tb3_ridimensionaFinestra uses for every later resize.
        tb2_largPanel1 = Math.Max(rigaIni, tb3_larghMinPannello_()) + 2
        ' The scroll bar's right edge sits 5 pixels inside the panel's right edge.
        VScrollBar1.Left = tb2_largPanel1 - VScrollBar1.Width - 5
        ' The reset button is right-aligned to the computed panel width.
        c_reimposta.Left = tb2_largPanel1 - c_reimposta.Width

        ' The form is placed at the position held in tll, after its size has been set.
        Me.Top = tll.posiz_top
        Me.Left = tll.posiz_left

        tb2_disattClickLoc = 0
    End Sub

    ' ritorna la larghezza minima del pannello in base ai tasti visibili
    Private Function tb3_larghMinPannello_() As Integer
        ' Starts from a 10 pixel margin and adds each visible button's width plus 5; e.g. only ok
        ' and annulla visible at 75 pixels each gives 10 + 80 + 80 = 170.
        Dim rigaIni As Integer = 10
        If c_ok.Visible Then
            rigaIni = rigaIni + 5 + c_ok.Width
        End If
        If c_annulla.Visible Then
            rigaIni = rigaIni + 5 + c_annulla.Width
        End If
        If c_applica.Visible Then
            rigaIni = rigaIni + 5 + c_applica.Width
        End If
        If c_reimposta.Visible Then
            rigaIni = rigaIni + 5 + c_reimposta.Width
        End If
        ' With the save check box active the width is at least its own width plus 10; a 200-pixel
        ' check box would lift the 170 above to 210.
        If tll.attivaSalCus > 0 Then
            rigaIni = Math.Max(rigaIni, c_salva.Width + 10)
        End If

        Return rigaIni
    End Function
End Class
