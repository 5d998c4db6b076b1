' Collects reinforcement data for the member at index punast from shared arrays and drives the
' materials and general-parameters dialogs. sierc2_rett_datiferrilong calls sierc2_rett_strati
' once with the bars' Y coordinates and once with their Z coordinates. Each call groups the bars
' into at most four layers, filling four-slot area and coordinate arrays. Arrays passed ByVal
' still share their elements, so these results land in the caller's arrays. The caller then
' re-measures each slot from the section's ymax_ or zmax_ and reverses the slot order. The
' materials routines fill mt1 from settings files and show two of its description fields on the
' main form.
Imports p_gest
Imports p_calsez.materialiCA08_funzioniedati
Imports p_genPar
Imports VarBan.VarieBanali
Imports matrBan.MatrBanali


Partial Module Module1



    ''' <summary>
    ''' Reads the node's pitch and Z/Y shear areas from the stirrup entry picked by cr2_pcstf_ with
    ''' index 2, while sierc2_rett_datistaffe uses indices 0 and 1.
    ''' </summary>
    Public Sub verifica_nodo_datistaffe(ByVal punast As Integer,
                                   ByRef passoNodo As Double,
                                  ByRef aswZNodo As Double,
                                  ByRef aswYNodo As Double)

        passoNodo = pi2_pasStC(punast, cr2_pcstf_(punast, 2))

        aswZNodo = stf_AswZ_(punast, 2)
        aswYNodo = stf_AswY_(punast, 2)
    End Sub

    Public Sub verifica_nodo_nud(punast As Integer, ByRef nud As Double)
        ' Negated axial force divided by the concrete-only capacity, floored at zero: N = -500
        ' with capacity 2000 gives 0.25, and any positive N gives 0.
        nud = Math.Max(-po2_N_Max_AstaEsercizio_(punast, "qperm") / NmaxSoloCLS_SLU_(punast), 0.0)
    End Sub

    Public Sub sierc2_rett_datistaffe(ByVal punast As Integer,
                                 ByRef diastf As Double,
                                 ByRef nrobrX As Integer,
                                 ByRef nrobrY As Integer,
                                 ByRef passoinZC As Double,
                                 ByRef passofuoriZC As Double,
                                 ByRef passoNodo As Double)
        Dim i As Integer
        Dim punstaffe As Integer
        i = 0

        ' i stays 0, so the diameter, branch counts and in-zone pitch all come from the first
        ' stirrup entry, and only passofuoriZC reads entry 1.
        punstaffe = pi2_punStT(punast, cr2_pcstf_(punast, i))

        diastf = pi2_diaStC(punast, cr2_pcstf_(punast, i))
        ' The first argument is 1 for the X branch count and 0 for the Y count.
        nrobrX = stf_stt_nrobra_(1, pi2_punsez(punast), punstaffe, 0)
        nrobrY = stf_stt_nrobra_(0, pi2_punsez(punast), punstaffe, 0)

        passoinZC = pi2_pasStC(punast, cr2_pcstf_(punast, i))

        passofuoriZC = pi2_pasStC(punast, cr2_pcstf_(punast, 1))
        ' The node pitch is set equal to the in-zone pitch.
        passoNodo = passoinZC
    End Sub

    Public Sub sierc2_rett_datiferrilong(ByVal punast As Integer,
                                         ByRef diamintot As Double,
                                         ByRef diaminang As Double,
                                         ByVal areastra_parZ() As Double,
                                         ByVal coordStra_parZ() As Double,
                                         ByVal areastra_parY() As Double,
                                         ByVal coordStra_parY() As Double)

        sierc2_rett_strati(fse(punast).nroFer,
                           fse(punast).Yfer,
                           fse(punast).Dfer,
                           areastra_parZ,
                           coordStra_parZ)

        Dim i As Integer

        Dim yele As Double
        ' Slots 0 and 3 hold the first and last layers written by sierc2_rett_strati, and these
        ' serve as the extreme coordinates for the corner test.
        yele = coordStra_parZ(0)
        Dim yzet As Double
        yzet = coordStra_parZ(3)

        sierc2_rett_strati(fse(punast).nroFer,
                           fse(punast).Zfer,
                           fse(punast).Dfer,
                           areastra_parY,
                           coordStra_parY)

        Dim zele As Double
        zele = coordStra_parY(0)
        Dim zzet As Double
        zzet = coordStra_parY(3)
        diamintot = fer_diamin_(punast)

        ' Sentinel value that stays 99999 when no bar lies near a corner.
        diaminang = 99999
        For i = 0 To fse(punast).nroFer - 1
            ' And binds tighter than Or. The test is therefore true when the bar is within 1 of
            ' any of the four pairings of extreme Z and extreme Y.
            If Math.Abs(fse(punast).Zfer(i) - zele) < 1 And
                Math.Abs(fse(punast).Yfer(i) - yzet) < 1 _
                Or Math.Abs(fse(punast).Zfer(i) - zzet) < 1 And
                Math.Abs(fse(punast).Yfer(i) - yzet) < 1 _
                Or Math.Abs(fse(punast).Zfer(i) - zzet) < 1 And
                Math.Abs(fse(punast).Yfer(i) - yele) < 1 _
                Or Math.Abs(fse(punast).Zfer(i) - zele) < 1 And
                Math.Abs(fse(punast).Yfer(i) - yele) < 1 Then
                diaminang = Math.Min(diaminang, fse(punast).Dfer(i))
            End If
        Next

        For i = 0 To 3
            ' Slots with no area keep coordinate 0 instead of being re-measured.
            If areastra_parZ(i) > 0.0000001 Then
                ' Converts to a distance from ymax_: with ymax_ 50, a layer at 4 becomes 46, so
                ' the order of the filled slots is inverted.
                coordStra_parZ(i) = pi3(pi2_punsez(punast)).ymax_ - coordStra_parZ(i)
            End If
            If areastra_parY(i) > 0.0000001 Then
                coordStra_parY(i) = pi3(pi2_punsez(punast)).zmax_ - coordStra_parY(i)
            End If
        Next

        'y
        scambio(coordStra_parZ(0), coordStra_parZ(3))
        ' The 0↔3 and 1↔2 swaps move area and coordinate together, so each layer keeps its own
        ' area while the slot order is reversed.
        scambio(areastra_parZ(0), areastra_parZ(3))
        scambio(coordStra_parZ(1), coordStra_parZ(2))
        scambio(areastra_parZ(1), areastra_parZ(2))

        'z
        scambio(coordStra_parY(0), coordStra_parY(3))
        scambio(areastra_parY(0), areastra_parY(3))
        scambio(coordStra_parY(1), coordStra_parY(2))
        scambio(areastra_parY(1), areastra_parY(2))

    End Sub

    Public Sub sierc2_rett_strati(ByVal nrofer As Integer,
                                  ByVal coordFerri() As Double,
                                  ByVal diamFerri() As Double,
                                  ByVal areastrato() As Double,
                                  ByVal coordstrato() As Double)

        ' These fixed buffers of 501 entries bound nrofer.
        Dim new_coord(500) As Integer
        Dim new_stra(500) As Double

        Dim i As Integer
        Dim j As Integer
        Dim nrostrati As Integer
        nrostrati = 0

        Dim zd As Double
        For i = 0 To nrofer - 1
            ' -1 marks a bar not yet matched. A bar within 1 of an existing layer joins that
            ' layer; otherwise it starts a new layer at its own coordinate.
            new_coord(i) = -1
            For j = 0 To nrostrati - 1
                If (Math.Abs(coordFerri(i) - new_stra(j)) < 1) Then
                    new_coord(i) = j
                    Exit For
                End If
            Next

            If (new_coord(i) = -1) Then
                nrostrati = nrostrati + 1
                new_stra(nrostrati - 1) = coordFerri(i)
                new_coord(i) = nrostrati - 1
            End If
        Next

        ordinavettore(nrostrati, new_stra)

        ' Matching is redone because ordinavettore reorders new_stra, which makes the earlier
        ' indices stale.
        For i = 0 To nrofer - 1
            For j = 0 To nrostrati - 1
                If Math.Abs(coordFerri(i) - new_stra(j)) < 1 Then
                    new_coord(i) = j
                    Exit For
                End If
            Next
        Next

        ' More than four layers are replaced by four evenly spaced ones: layers 0,10,20,30,40,60
        ' give zd = 20 and layers 0,20,40,60. Each bar then goes to the nearest layer. The strict
        ' < keeps ties at the lower index, so a bar at 10 stays in layer 0.
        If nrostrati > 4 Then
            zd = (new_stra(nrostrati - 1) - new_stra(0)) / 3
            new_stra(1) = new_stra(0) + zd
            new_stra(2) = new_stra(1) + zd
            new_stra(3) = new_stra(nrostrati - 1)
            nrostrati = 4

            For i = 0 To nrofer - 1
                new_coord(i) = 0
                For j = 1 To nrostrati - 1
                    If (Math.Abs(coordFerri(i) - new_stra(j)) < Math.Abs(coordFerri(i) - new_stra(new_coord(i)))) Then
                        new_coord(i) = j
                    End If
                Next
            Next
        End If

        azzera(areastrato, 0.0)

        For i = 0 To nrofer - 1
            ' Each bar adds the circle area of its diameter to its layer's total.
            areastrato(new_coord(i)) = areastrato(new_coord(i)) + areaCerchio_(diamFerri(i))
        Next

        ' Spreads the layers over four slots, with the first layer in slot 0 and the last in slot
        ' 3. Unused middle slots get area and coordinate 0.
        If nrostrati = 2 Then
            areastrato(3) = areastrato(1)
            new_stra(3) = new_stra(1)
            areastrato(1) = 0
            areastrato(2) = 0
            new_stra(1) = 0
            new_stra(2) = 0

        ElseIf nrostrati = 3 Then
            areastrato(3) = areastrato(2)
            new_stra(3) = new_stra(2)
            ' The middle layer goes to slot 2 when it is nearer the last layer: for layers 0, 40,
            ' 50 the test is 40 > 10, so it moves.
            If (Math.Abs(new_stra(1) - new_stra(0)) > Math.Abs(new_stra(1) - new_stra(3))) Then
                areastrato(2) = areastrato(1)
                new_stra(2) = new_stra(1)
                areastrato(1) = 0
                new_stra(1) = 0
            Else
                areastrato(2) = 0
                new_stra(2) = 0
            End If

        ElseIf nrostrati = 4 Then
            ' An empty middle slot can only occur here after regrouping, when no bar was nearest
            ' to an intermediate layer.
            If (areastrato(1) < 0.0000001) Then
                areastrato(1) = 0
                new_stra(1) = 0
            End If
            If (areastrato(2) < 0.0000001) Then
                areastrato(2) = 0
                new_stra(2) = 0
            End If
        End If

        'forma cordinate strati
        For i = 0 To 3
            coordstrato(i) = new_stra(i)
        Next
    End Sub

    Public Sub MaterialiLancia()
        P00_materiali.ShowDialog()

        ' The label is refreshed only when the dialog has left mat_accettato at 1.
        If mat_accettato = 1 Then
            Principale.infomat_c.Text = mt1.m82_DesCls_ & " - " & mt1.m82_DesAcc_
        End If

    End Sub

    Public Sub MaterCA08Riempi(ByRef ritorno As Integer)

        mat_nomefileL = gest.Gestionale.ge2_dir.dirlav & "\" & gest.Gestionale.ge2_INIFILE & "_materNTC08.tx1"

        mat_nomefileC = gest.Gestionale.ge2_dir.dirCus & "\" & gest.Gestionale.ge2_INIFILE & "_materNTC08.tx1"
        mat_nomefilMB = gest.Gestionale.ge2_dir.dirlav & "\PropMateriali.tx1"

        Dim errore As Integer

        ' The working-directory file is read first. The custom and base files are read only when
        ' errore is 0, yet the label is updated in every case.
        m84_LeggiFile(mt1, mat_nomefileL, errore)
        If errore = 0 Then
            m84_LeggiFile(mt1, mat_nomefileC, 1)
            m84_leggiMaterialiBase(mt1, mat_nomefilMB, 1)
        End If
        Principale.infomat_c.Text = mt1.m82_DesCls_ & " - " & mt1.m82_DesAcc_

    End Sub

    Public Sub GenparLancia()
        gp3_copiaDataBase(pr1, gp2_dt)
        Dim ritorno As Integer
        ' When costruisciTutto returns ritorno 0, the sub ends without showing the dialog.
        param.FinPar1.costruisciTutto(0, 0, ritorno)
        If ritorno = 0 Then
            Exit Sub
        End If

        param.ShowDialog()
        ' The reverse copy with the swapped arguments runs only when the dialog was accepted.
        If gp2_accettato = 1 Then
            gp3_copiaDataBase(gp2_dt, pr1)
        End If
    End Sub

End Module
