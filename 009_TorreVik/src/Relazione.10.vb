' Builds the load-case section of a report: a level-2 heading, a one-space paragraph and a
' two-column table with one row per load case. Each row's left cell gives the case name, type,
' description and five multipliers. Its right cell lists every enabled load group with that case's
' coefficients, read from module-level CAS1_ and CAR1_ arrays indexed by case and by load. A
' running offset, num_car, puts each group's loop indices after those of the groups before it, so
' j minus num_car indexes the group's own arrays. Two full-width rows close the table, and the
' last one holds a caption.
Option Explicit On
Imports MideVan

Partial Module Relazione
    '''<summary>
    '''Casi di Carico
    '''</summary>
    Sub Cap_CasiCarico(ByVal rl As RelRelazione, ByVal lc As String, ByVal con As UMisConvenzioni)

        Dim sTesto As UMis.OpzTesto = UMis.OpzTesto.Predefinito

        Dim pa As RelEParagrafo
        Dim ta As RelETabella
        Dim riT As RelTabRiga
        Dim ce As RelTabCella
        Dim ti As RelETitolo
        Dim stileElem As RelStileTes
        Dim stileNomeDescr As RelStileTes
        Dim stileTit As RelStileTes

        Dim num_car As Integer

        Dim j As Integer
        Dim num_car_tot As Integer
        Dim stringa1 As String

        Dim i As Integer

        ' stileTit, with character height 8, is used only for the closing caption. stileNomeDescr
        ' is bold and styles the two header cells. stileElem keeps default settings and is used
        ' for all body text.
        stileTit = New RelStileTes
        stileTit.CarAltezza = 8
        stileElem = New RelStileTes
        stileNomeDescr = New RelStileTes
        stileNomeDescr.Grassetto = True


        ' The heading is level 2 and is given its Italian, English and French texts together with
        ' lc. The paragraph holding a single space separates the heading from the table.
        ti = New RelETitolo(lin_txt_("- Casi di Carico", "- Load Cases", "- Cas des charges", lc), 2, rl)
        pa = New RelEParagrafo(rl)
        pa.Inserisci(" ")


        ta = New RelETabella(rl)
        ' The header row comes first because rows are added to the table in creation order.
        riT = New RelTabRiga(ta)

        ce = New RelTabCella(riT)
        ' StileCrea is called before ce.Stile is touched; every styled cell below follows the same
        ' order.
        ce.StileCrea()
        ce.Stile.SfoColore = Drawing.Color.LightGray
        ce.Inserisci(lin_txt_("caso", "case", "cas", lc), stileNomeDescr)
        ce = New RelTabCella(riT)
        ce.StileCrea()
        ce.Stile.SfoColore = Drawing.Color.LightGray
        ce.Inserisci(lin_txt_("coefficienti per i carichi", "loading factors", "facteurs partiels pour les actions", lc), stileNomeDescr)

        ' One row per load case, with i running from 0 to CAS1_num - 1. If CAS1_num is 0, the
        ' table has only the header row and the two closing rows.
        For i = 0 To CAS1_num - 1
            riT = New RelTabRiga(ta)
            ce = New RelTabCella(riT)
            ce.StileCrea()
            ce.Stile.Allineamento = RelStileCel.RelAllCella.SinistraAlto
            ' The first line of the left cell is the name and the type in brackets; for example,
            ' name C1 with type 2 gives "C1 (2)". ACapo starts a new line inside the same cell.
            ce.Inserisci(CAS1_nome(i) & " (" & CAS1_tipo(i).ToString & ")", stileElem)

            ce.ACapo()
            ce.Inserisci(lin_txt_("descr. = ", "descr. = ", "descr. = ", lc) & CAS1_desc(i), stileElem)
            ce.ACapo()
            ' The five multipliers always appear in this order, each followed by its label: pp,
            ' ter.m, fld.m, ter.cs, fld.cs.
            ce.Inserisci(lin_txt_("coeff. = ", "factor = ", "facteur = ", lc) & CAS1_cM_pp(i).ToString & lin_txt_("(pp.), ", "(sw.), ", "(pp.), ", lc) & _
                                              CAS1_cM_terM(i).ToString & lin_txt_("(ter.m.), ", "(soil m.),", "(sol ar.),", lc) & _
                                              CAS1_cM_fldM(i).ToString & lin_txt_("(fld.m.), ", "(wat.m.), ", "(eau ar.), ", lc) & _
                                              CAS1_cM_terC(i).ToString & lin_txt_("(ter.cs.), ", "(soil cs.), ", "(sol cs.), ", lc) & _
                                              CAS1_cM_fldC(i).ToString & lin_txt_("(fld.cs.)", "(wat.cs.)", "(eau cs.)", lc), stileElem)

            ce = New RelTabCella(riT)

            ' num_car_tot adds up only the enabled groups, and each enabled Tst sub-load counts as
            ' one. It is used only to choose between the "no loads" text and the list.
            num_car_tot = 0
            If CAR1_Tnas_si Then num_car_tot += CAR1_Tnas_num
            If CAR1_Tpun_si Then num_car_tot += CAR1_Tpun_num
            If CAR1_Snas_si Then num_car_tot += CAR1_Snas_num
            If CAR1_Spun_si Then num_car_tot += CAR1_Spun_num
            If CAR1_Tst_si Then
                If CAR1_Tst_1_si Then num_car_tot += 1
                If CAR1_Tst_2_si Then num_car_tot += 1
                If CAR1_Tst_3_si Then num_car_tot += 1
            End If

            If num_car_tot = 0 Then
                ce.Inserisci(lin_txt_("nessun carico", "no loads", "aucune charge", lc), stileElem)
            Else
                ' num_car restarts at 0 for each case and grows by the size of each group after
                ' that group is handled.
                num_car = 0
                If CAR1_Tnas_si Then
                    For j = num_car To CAR1_Tnas_num - 1
                        stringa1 = ""
                        ' num_car is 0 here, so j + 1 gives 1-based numbering and j - num_car
                        ' equals j. Chr(9) puts a tab between the description and the bracket.
                        stringa1 = lin_txt_("Car.Nas.(ter) --- ", "Loa.Lin.(soil) --- ", "Cha.Lin.(sol) --- ", lc) & (j + 1).ToString & ") " & CAR1_Tnas_desc(j - num_car) & Chr(9)
                        ' When CAS1_Ssm_SI(i) is True, the bracket shows both the plain
                        ' coefficient and the _sism coefficient. Otherwise, the second slot shows
                        ' a dash. N2 formats with two decimals, so 1.3 becomes "1.30".
                        If CAS1_Ssm_SI(i) = True Then
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_ter_nas(i, j - num_car)) & ";" & String.Format("{0:N2}", CAS1_C_ter_nas_sism(i, j - num_car)) & "]"
                        Else
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_ter_nas(i, j - num_car)) & "; " & "-" & "]"
                        End If
                        ce.Inserisci(stringa1, stileElem)
                        If j < CAR1_Tnas_num Then ce.ACapo()
                    Next
                    num_car = num_car + CAR1_Tnas_num
                End If
                If CAR1_Tpun_si Then
                    ' Worked example: with 2 Tnas loads before 3 Tpun loads, num_car is 2, j runs
                    ' from 2 to 4, j - num_car gives indices 0 to 2, and the printed numbers are 1
                    ' to 3.
                    For j = num_car To num_car + CAR1_Tpun_num - 1
                        stringa1 = ""
                        stringa1 = lin_txt_("Car.Pun.(ter) --- ", "Loa.Conc.(soil) --- ", "Cha.Conc.(sol) --- ", lc) & (j - num_car + 1).ToString & ") " & CAR1_Tpun_desc(j - num_car) & Chr(9)
                        If CAS1_Ssm_SI(i) = True Then
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_ter_pun(i, j - num_car)) & ";" & String.Format("{0:N2}", CAS1_C_ter_pun_sism(i, j - num_car)) & "]"
                        Else
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_ter_pun(i, j - num_car)) & "; " & "-" & "]"
                        End If
                        ce.Inserisci(stringa1, stileElem)
                        ce.ACapo()
                    Next
                    num_car = num_car + CAR1_Tpun_num
                End If
                ' Each wall load has one scalar coefficient per case. Each of its loops runs
                ' exactly once, so every wall load is numbered "1)", and num_car then goes up by
                ' one.
                If CAR1_Tst_si Then
                    If CAR1_Tst_1_si Then
                        For j = num_car To num_car
                            stringa1 = ""
                            stringa1 = lin_txt_("Car.Pun.(mur) --- ", "Loa.Conc.(wall) --- ", "Cha.Conc.(mur) --- ", lc) & (j - num_car + 1).ToString & ") " & CAR1_Tst_desc & Chr(9)
                            If CAS1_Ssm_SI(i) = True Then
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_T(i)) & ";" & String.Format("{0:N2}", CAS1_C_str_T_sism(i)) & "]"
                            Else
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_T(i)) & ";" & " - " & "]"
                            End If
                            ce.Inserisci(stringa1, stileElem)
                            ce.ACapo()
                        Next
                        num_car = num_car + 1
                    End If
                    If CAR1_Tst_2_si Then
                        For j = num_car To num_car
                            stringa1 = ""
                            stringa1 = lin_txt_("Car.Pun.(mur) --- ", "Loa.Conc.(wall) --- ", "Cha.Conc.(mur) --- ", lc) & (j - num_car + 1).ToString & ") " & CAR1_Tst_2_desc & Chr(9)
                            If CAS1_Ssm_SI(i) = True Then
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_2_T(i)) & ";" & String.Format("{0:N2}", CAS1_C_str_2_T_sism(i)) & "]"
                            Else
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_2_T(i)) & ";" & " - " & "]"
                            End If
                            ce.Inserisci(stringa1, stileElem)
                            ce.ACapo()
                        Next
                        num_car = num_car + 1
                    End If

                    If CAR1_Tst_3_si Then
                        For j = num_car To num_car
                            stringa1 = ""
                            stringa1 = lin_txt_("Car.Pun.(mur) --- ", "Loa.Conc.(wall) --- ", "Cha.Conc.(mur) --- ", lc) & (j - num_car + 1).ToString & ") " & CAR1_Tst_3_desc & Chr(9)
                            If CAS1_Ssm_SI(i) = True Then
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_3_T(i)) & ";" & String.Format("{0:N2}", CAS1_C_str_3_T_sism(i)) & "]"
                            Else
                                stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_3_T(i)) & ";" & " - " & "]"
                            End If
                            ce.Inserisci(stringa1, stileElem)
                            ce.ACapo()
                        Next
                        num_car = num_car + 1
                    End If
                End If

                If CAR1_Snas_si Then
                    For j = num_car To CAR1_Snas_num - 1
                    Next
                    num_car = num_car + CAR1_Snas_num
                End If
                If CAR1_Spun_si Then
                    ' This uses the same offset pattern as the Tpun group, reading columns 0 to
                    ' CAR1_Spun_num - 1 of CAS1_C_str_pun for case i.
                    For j = num_car To num_car + CAR1_Spun_num - 1
                        stringa1 = ""
                        stringa1 = lin_txt_("Car.Pun.(str) --- ", "Loa.Conc.(str) --- ", "Cha.Conc.(mur) --- ", lc) & (j - num_car + 1).ToString & ") " & CAR1_Spun_desc(j - num_car) & Chr(9)
                        If CAS1_Ssm_SI(i) = True Then
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_pun(i, j - num_car)) & ";" & String.Format("{0:N2}", CAS1_C_str_pun_sism(i, j - num_car)) & "]"
                        Else
                            stringa1 = stringa1 & " [" & String.Format("{0:N2}", CAS1_C_str_pun(i, j - num_car)) & "; " & "-" & "]"
                        End If
                        ce.Inserisci(stringa1, stileElem)
                        ce.ACapo()
                    Next
                    num_car = num_car + CAR1_Spun_num
                End If
            End If
        Next

        ' Each of the two closing rows has a single cell spanning both columns. Their bottom,
        ' right and left borders are turned off, so only the top line is drawn.
        riT = New RelTabRiga(ta)
        ce = New RelTabCella(riT)
        ce.IntervalloColonne = 2
        ce.StileCrea()
        ce.Stile.RigaInf = False
        ce.Stile.RigaDes = False
        ce.Stile.RigaSin = False

        riT = New RelTabRiga(ta)
        ce = New RelTabCella(riT)
        ce.IntervalloColonne = 2
        ce.StileCrea()
        ce.Stile.RigaInf = False
        ce.Stile.RigaDes = False
        ce.Stile.RigaSin = False
        ' The caption goes in the last row and uses stileTit's larger character height.
        ce.Inserisci(lin_txt_("Casi di Carico", "Load Cases", "Cas des charges", lc), stileTit)

    End Sub
End Module
