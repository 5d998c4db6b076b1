' Runs the reinforced-concrete column checks and builds the moment interaction curves (Mz–My) used
' for instability. verificaPilastro clears the result arrays and computes the imperfections. It
' then opens a text report and handles the members (aste) one at a time: it runs the selected
' instability method, loads the member's section into the shared solver object pfd1 through
' riempiCalsez, and checks every section of every load case over three stirrup fields. Last it
' stores the present, minimum and maximum reinforcement ratios. it2_principale fills the shared
' it1_ arrays with one or two closed Mz–My curves per active case and member, building each curve
' quadrant by quadrant with it2_costrusciSettore. The it2_max/min helpers read extremes back from
' those arrays.
Imports System.IO
Imports p_calsez.calcoli_CA.calcoliFacilitatiCA
Imports VarBan.VarieBanali
Imports v2d.op_vett_piani_cond
Imports daltedor.sezioni_varie

Partial Module Module1
    '
    Public Const DIM023 As Integer = 61
    '------------------------------------------------------
    'carateristiche generiche
    '------------------------------------------------------


    'risultati delle verifiche del pilastro

    'poi il punto del diagramma

    '=================================================================================
    '
    '   ROUTINES GENERICHE
    '
    '=================================================================================
    Public Sub aggiustacampistaffe()

        ' For each member, sets the critical lengths and the stirrup spacings. In a seismic zone
        ' the critical length comes from nr2_LuncriSIS_. It is dropped to 0 when it exceeds
        ' VuteD(103) percent of the free length: with a free length of 300 and VuteD(103)=50 the
        ' limit is 150, so 160 becomes 0.
        For punast = 0 To pi2_nroast - 1
            Dim lun As Double
            If nr1_zonasismica = 1 Then
                lun = nr2_LuncriSIS_(punast)
                If lun > Carpenteria.cr2_lunLiberaAsta_(punast) * pr1.VuteD(103) / 100 Then lun = 0
            Else
                lun = 0
            End If
            ' Int(lun + 0.9999) rounds a positive length up to the next whole number (45.2 gives
            ' 46, while 45 stays 45). Both ends, index 0 and 1, get the same critical length.
            pi2_luncri(punast, 0) = Int(lun + 0.9999)
            pi2_luncri(punast, 1) = Int(lun + 0.9999)
            ' Spacings are set only when pi2_nroStT is positive. Each of the three fields takes
            ' the truncated computed spacing, with VuteD(77) as a floor: a computed 12.7 gives 12,
            ' unless VuteD(77) is larger.
            If pi2_nroStT > 0 Then
                For i = 0 To 2
                    pi2_pasStC(punast, i) = Math.Max(pr1.VuteD(77), Int(nr2_passoStaffe_(punast, i, -1)))
                Next
                ' Runs after all three fields are set because it compares field 1 with fields 0
                ' and 2.
                aggiustaPassoStaffe(punast)
            End If
        Next

    End Sub
    '
    '--------------------------------------------------------------------------------
    '
    Public Sub aggiustaPassoStaffe(punast As Integer)
        ' When an end has no critical zone (length below 1), the middle field 1 may not be wider
        ' than that end's field: field0=10 and field1=20 give field1=10. Both ends are checked in
        ' turn, so field 1 ends up no larger than either end whose length is zero.
        If pi2_luncri(punast, 0) < 1 Then
            pi2_pasStC(punast, 1) = Math.Min(pi2_pasStC(punast, 1), pi2_pasStC(punast, 0))
        End If
        If pi2_luncri(punast, 1) < 1 Then
            pi2_pasStC(punast, 1) = Math.Min(pi2_pasStC(punast, 1), pi2_pasStC(punast, 2))
        End If
    End Sub
    '
    Public Function attivaimperfezioni_(puncas As Integer) As Integer

        Dim allora As Integer
        ' OrElse keeps puncas = -1 from indexing pc2_tipslu_. With -1 the case filter is bypassed
        ' and only the checkbox decides.
        If puncas = -1 OrElse pc2_tipslu_(puncas, 1, 1, 0) = 1 Then allora = 1 Else allora = 0
        If My.Forms.Principale.imperfGeom_c.Checked AndAlso allora = 1 Then Return 1 Else Return 0
    End Function
    Public Function attivaSecondOrdine_(puncas As Integer) As Integer
        Dim allora As Integer
        If puncas = -1 OrElse pc2_tipslu_(puncas, 1, 1, 0) = 1 Then allora = 1 Else allora = 0
        ' Second-order effects are never active with method 0. They need method 1 or 2, the form
        ' checkbox, and the same case filter as the imperfections.
        If (nr1_metInstabilita = 1 Or nr1_metInstabilita = 2) And My.Forms.Principale.momsecondOrd_c.Checked And allora = 1 Then Return 1 Else Return 0
    End Function
    '
    '
    Public Sub verificaPilastro(ByRef ritorno As Integer, ByVal sollUltime As Integer)
        ' Result arrays and imperfections are reset before any member is processed, so values from
        ' a previous run do not leak into this report.
        vr1_annulla()
        sn1_annulla_()
        imperfezioni()
        Dim ok, puncamp, punsez As Integer
        Dim sfntmp As Double
        Try
            ' The Using block closes the report even on the early Exit Sub paths. The Catch wraps
            ' the whole calculation, not only the writes, so any exception shows the file-error
            ' message and sets ritorno to 0.
            Using writer As StreamWriter = New StreamWriter(nomeFileInst_())
                writer.WriteLine(frm.formatta.testoformattato_("DETTAGLI INSTABILITA' PILASTRO IN CEMENTO ARMATO", 80, 1, 0, ""))
                writer.WriteLine("Data Ora           : " & DateTime.Now.ToString("dd/MM/yyyy HH:mm"))
                writer.WriteLine("Nome pilastro      : " & p3d.despil & "  (ID=" & p3d.ID_ele & ")")
                ' Method selection: 0 is limit slenderness and 1 is nominal stiffness. Any other
                ' value takes the nominal-curvature branch, both in this header and in the
                ' per-member loop below.
                If nr1_metInstabilita = 0 Then
                    writer.WriteLine("Metodo             : snellezza limite [EC2 5.8.3.1]")
                ElseIf nr1_metInstabilita = 1 Then
                    writer.WriteLine("Metodo             : rigidezza nominale [EC2 5.8.7]; fief=" & sn0_FiEff)
                Else
                    writer.WriteLine("Metodo             : curvatura nominale [EC2 5.8.8]; c=10 nbal=0.4 fief=" & sn0_FiEff)
                End If
                For punast = 0 To pi2_nroast - 1
                    writer.WriteLine("")
                    writer.WriteLine("--------------------------------------------------------------------- Asta : " & punast + 1)
                    If nr1_metInstabilita = 0 Then
                        instabilita_lambda_limite(writer, punast, ritorno)
                        ' A failed instability step ends the whole verification and leaves ritorno
                        ' = 0 for the caller. Results for earlier members are kept, and later
                        ' members are not processed.
                        If ritorno = 0 Then Exit Sub
                    ElseIf nr1_metInstabilita = 1 Then
                        instabilita_rigidezza_nominale(writer, punast, ritorno)
                        If ritorno = 0 Then Exit Sub
                    Else
                        instabilita_curvatura_nominale(writer, punast, ritorno)
                        If ritorno = 0 Then Exit Sub
                    End If
                    ' ver keeps the smallest sfntmp over sections of cases flagged by
                    ' pc2_tipslu_(…,1,1,1). alm1Ver makes the first such value accepted
                    ' unconditionally. If none is found, ver stays 0 and the minimum reinforcement
                    ' falls back to VuteD(59) and the seismic floor.
                    Dim ver As Double = 0
                    Dim alm1Ver As Integer = 0
                    ' The member's section and bars must be in pfd1 before calcSezione runs on it.
                    riempiCalsez(punast, ritorno)
                    If ritorno = 0 Then Exit Sub

                    ' Order is field, then case, then section. The status label is refreshed on
                    ' every section so progress stays visible during the long loop.
                    For puncamp = 0 To 2
                        For puncas = 0 To pcs_nrocas - 1
                            For punsez = 0 To pcs_nroses(puncas) - 1
                                My.Forms.Principale.informa_c.Text = "Ver: Asta " & punast + 1 & "/" & pi2_nroast & " - Campo " & puncamp & "/2"
                                My.Forms.Principale.informa_c.Refresh()
                                calcSezione(punast, puncamp, puncas, punsez, sfntmp, ok, ritorno, sollUltime, 1, 1)
                                If ritorno = 0 Then Exit Sub
                                ' ok = -1 skips only the remaining sections of the current case;
                                ' the next case still runs.
                                If ok = -1 Then Exit For
                                If pc2_tipslu_(puncas, 1, 1, 1) = 1 AndAlso (alm1Ver = 0 Or ver > sfntmp) Then
                                    alm1Ver = 1
                                    ver = sfntmp
                                End If
                            Next
                        Next
                    Next

                    ' Capacity-design shear is checked only for ultimate actions (sollUltime = 1)
                    ' and when nr2_gerarchiaSI_ returns 1.
                    If sollUltime = 1 AndAlso nr2_gerarchiaSI_() = 1 Then
                        taglio_gerarchia(punast, ritorno)
                        If ritorno = 0 Then Exit Sub
                    End If
                    ra1_presente(punast) = fer_rapportoArmaturaSezione_(punast)
                    ' The smallest axial value found above (ver) drives the minimum-reinforcement
                    ' formula.
                    ra1_minimo(punast) = armaturaMinimaAsta_(ver, punast, -1)
                    ra1_massimo(punast) = armaturaMassimaAsta_(punast)
                Next punast
            End Using
        Catch ex As Exception
            MsgBox("Errore in scrittura del file " & nomeFileInst_() & vbCr & "Messaggio: " & ex.Message, MsgBoxStyle.Exclamation, p_gest.gest.Gestionale.ge2_TITOLOPROG)
            ritorno = 0
        End Try
    End Sub
    '
    '-------------------------------------------------------------------------------------------------------------------------
    '                                                1
    '   INSERIMENTO DELLA CRICCA PER L'INSTABILITA'
    '-------------------------------------------------------------------------------------------------------------------------
    Public Function it2_maxZ_(puncas As Integer, punast As Integer, Optional pundia As Integer = -1) As Double
        ' Scans every diagram of the case and member, or only pundia when it is not -1. ris starts
        ' at 0, so the result is never below 0, and it is also 0 when there are no diagrams. The
        ' min functions mirror this and never return above 0.
        Dim ris As Double = 0
        For dia = 0 To it1_numdia(puncas, punast) - 1
            If pundia = -1 OrElse pundia = dia Then
                For pun = 0 To it1_nropun(puncas, punast, dia) - 1
                    ris = Math.Max(ris, it1_Mz(puncas, punast, dia, pun))
                Next
            End If
        Next
        Return ris
    End Function
    Public Function it2_minZ_(puncas As Integer, punast As Integer, Optional pundia As Integer = -1) As Double
        Dim ris As Double = 0
        For dia = 0 To it1_numdia(puncas, punast) - 1
            If pundia = -1 OrElse pundia = dia Then
                For pun = 0 To it1_nropun(puncas, punast, dia) - 1
                    ris = Math.Min(ris, it1_Mz(puncas, punast, dia, pun))
                Next
            End If
        Next
        Return ris
    End Function
    '
    Public Function it2_maxY_(puncas As Integer, punast As Integer, Optional pundia As Integer = -1) As Double
        Dim ris As Double = 0
        For dia = 0 To it1_numdia(puncas, punast) - 1
            If pundia = -1 OrElse pundia = dia Then
                For pun = 0 To it1_nropun(puncas, punast, dia) - 1
                    ris = Math.Max(ris, it1_My(puncas, punast, dia, pun))
                Next
            End If
        Next
        Return ris
    End Function
    Public Function it2_minY_(puncas As Integer, punast As Integer, Optional pundia As Integer = -1) As Double
        Dim ris As Double = 0
        For dia = 0 To it1_numdia(puncas, punast) - 1
            If pundia = -1 OrElse pundia = dia Then
                For pun = 0 To it1_nropun(puncas, punast, dia) - 1
                    ris = Math.Min(ris, it1_My(puncas, punast, dia, pun))
                Next
            End If
        Next
        Return ris
    End Function
    ''' <summary>
    ''' Returns 1 when no diagram holds more than one point. This covers a member with no diagrams
    ''' and diagrams emptied after a failed construction.
    ''' </summary>
    Public Function it2_nullo_(puncas As Integer, punast As Integer) As Integer
        Dim ris As Integer = 1
        For dia = 0 To it1_numdia(puncas, punast) - 1
            If it1_nropun(puncas, punast, dia) > 1 Then
                ris = 0
                Exit For
            End If
        Next
        Return ris
    End Function
    '
    '-------------------------------------------------------------------------------------------------------------------------
    '                                                2
    '   INSERIMENTO DELLA CRICCA PER L'INSTABILITA'
    '-------------------------------------------------------------------------------------------------------------------------
    Public Sub it2_disattivoTutto()
        For puncas = 0 To pcs_nrocas - 1
            it1_attivo(puncas) = 0
        Next
    End Sub

    ''' <summary>
    ''' A case is active when its pc2_tipslu_(…,1,1,1) flag is 1, or when its verification type
    ''' starts with "qper" or "rara" (case-insensitive; InStr returning 1 means a match at the first
    ''' character). Other cases are marked inactive and skipped.
    ''' </summary>
    Public Sub it2_principale(ByRef ritorno As Integer)
        Dim sezSim As Integer
        ' If the member's minimum and maximum axial forces in a case differ by less than lim, one
        ' diagram is built at the minimum. Otherwise a second one is built at the maximum: -1200
        ' and -1000 give one diagram, -1200 and -400 give two.
        Dim lim As Double = 500
        For puncas = 0 To pcs_nrocas - 1
            If pc2_tipslu_(puncas, 1, 1, 1) = 1 OrElse InStr(LCase(pcs_tipver(puncas)), "qper") = 1 OrElse InStr(LCase(pcs_tipver(puncas)), "rara") = 1 Then
                it1_attivo(puncas) = 1
                ' Materials are set once per case. riempiCalsez then reloads the section geometry
                ' and bars into pfd1 for each member.
                impMaterialiPerCalsez(puncas, ritorno)
                If ritorno = 0 Then Exit Sub
                For punast = 0 To pi2_nroast - 1
                    My.Forms.Principale.informa_c.Text = "DI: Caso " & puncas + 1 & "/" & pcs_nrocas & " - Asta " & punast + 1 & "/" & pi2_nroast
                    My.Forms.Principale.informa_c.Refresh()
                    ' Section symmetry decides whether one quadrant is computed and mirrored, or
                    ' all four are computed separately.
                    sezSim = sg7_sezioneSimmetrica_(punast)
                    riempiCalsez(punast, ritorno)
                    If ritorno = 0 Then Exit Sub
                    it1_Nr(puncas, punast, 0) = po2_sollecMinAsta_(punast, puncas, 0)
                    it1_Nr(puncas, punast, 1) = po2_sollecMaxAsta_(punast, puncas, 0)
                    If Math.Abs(it1_Nr(puncas, punast, 0) - it1_Nr(puncas, punast, 1)) < lim Then
                        it1_numdia(puncas, punast) = 1
                    Else
                        it1_numdia(puncas, punast) = 2
                    End If
                    For pundia = 0 To it1_numdia(puncas, punast) - 1
                        it2_costrusciDiagramma(puncas, punast, pundia, sezSim, ritorno)
                        ' A failed diagram is left with zero points instead of stopping the loops.
                        ' it2_costrusciSettore resets ritorno to 1 on its next call.
                        If ritorno = 0 Then it1_nropun(puncas, punast, pundia) = 0
                    Next pundia
                Next punast
            Else
                it1_attivo(puncas) = 0
            End If
        Next puncas
    End Sub
    '
    Public Sub it2_costrusciDiagramma(puncas As Integer, punast As Integer, pundia As Integer, sezSim As Integer, ByRef ritorno As Integer)
        Dim nroPunDI As Integer
        ' PasAng is both the limit on points per quadrant and the base of the buffer size. nPunSet
        ' = 31 gives arrays with upper bound 31, so each quadrant computes 2 + 13 + 13 = 28 points
        ' before thinning to at most 15.
        Dim PasAng As Integer = Int(15)
        Dim nPunSet As Integer = PasAng * 2 + 1
        Dim ZpunDI(nPunSet), YpunDI(nPunSet) As Double
        Dim punset As Integer

        it1_nropun(puncas, punast, pundia) = 0

        ' Symmetric section (sezSim = 2): quadrant 0 is copied four times, first as is, then
        ' reversed with My negated, then with both signs negated, then reversed with Mz negated.
        ' Each copy leaves out one end point so that points shared at the joints between quadrants
        ' are not repeated.
        If sezSim = 2 Then
            it2_costrusciSettore(puncas, punast, 0, it1_Nr(puncas, punast, pundia), nroPunDI, ZpunDI, YpunDI, PasAng, ritorno)
            If ritorno = 0 Then Exit Sub
            For i = 0 To nroPunDI - 2
                it1_nropun(puncas, punast, pundia) += 1
                it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = ZpunDI(i)
                it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = YpunDI(i)
            Next
            For i = nroPunDI - 1 To 1 Step -1
                it1_nropun(puncas, punast, pundia) += 1
                it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = ZpunDI(i)
                it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = -YpunDI(i)
            Next

            For i = 0 To nroPunDI - 2
                it1_nropun(puncas, punast, pundia) += 1
                it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = -ZpunDI(i)
                it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = -YpunDI(i)
            Next
            For i = nroPunDI - 1 To 1 Step -1
                it1_nropun(puncas, punast, pundia) += 1
                it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = -ZpunDI(i)
                it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = YpunDI(i)
            Next
        Else
            ' Non-symmetric section: each of the four quadrants is computed separately. Each drops
            ' its last point, which the next quadrant's chain repeats.
            For punset = 0 To 3
                it2_costrusciSettore(puncas, punast, punset, it1_Nr(puncas, punast, pundia), nroPunDI, ZpunDI, YpunDI, PasAng, ritorno)
                If ritorno = 0 Then Exit Sub
                For i = 0 To nroPunDI - 2
                    it1_nropun(puncas, punast, pundia) += 1
                    it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = ZpunDI(i)
                    it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = YpunDI(i)
                Next
            Next
        End If
        'chiudo la curva
        it1_nropun(puncas, punast, pundia) += 1
        ' The first point is repeated at the end so the curve is closed. Four quadrants of n
        ' points each give 4(n-1)+1 stored points.
        it1_Mz(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = it1_Mz(puncas, punast, pundia, 0)
        it1_My(puncas, punast, pundia, it1_nropun(puncas, punast, pundia) - 1) = it1_My(puncas, punast, pundia, 0)
    End Sub
    '
    '
    Public Sub it2_costrusciSettore(puncas As Integer, punast As Integer, settore As Integer, sfoNor As Double, ByRef nPunDI As Integer, ZpunDI() As Double, YpunDI() As Double, nropunMaxSet As Integer, ByRef ritorno As Integer)
        ' Computes one quadrant of the ultimate Mz–My curve at fixed axial force sfoNor, using
        ' pfd1 as already loaded by riempiCalsez. It finds the two axis intercepts and fills
        ' evenly spaced points between them from solver results. It then orders the points into a
        ' chain, merges near-duplicates and thins them to nropunMaxSet. The points come back in
        ' ZpunDI/YpunDI with their count in nPunDI.
        Dim solage(1) As Double
        Dim sollagex(1) As Double
        Dim z0, y0 As Double
        Dim yint, zint As Double
        Dim nzpassi As Integer
        Dim sfo1, sfo2, dis, dismin As Double
        Dim punsez As Integer
        Dim puns, punsecamp As Integer
        Dim dx, dz, alftmp As Double
        Dim i, j As Integer
        z0 = 0
        y0 = 0
        punsez = pi2_punsez(punast)
        ritorno = 1

        ' Derived from the buffer size: an upper bound of 31 gives nzpassi = 15, so 13
        ' intermediate steps per axis.
        nzpassi = Int((UBound(ZpunDI, 1) - 1) / 2)

        ' settore selects the two solver modes passed to CA3_pfdSolUlt. 0 gives (4, 2), 1 gives
        ' (3, 2), 2 gives (3, 1), and 3 or any other value gives (4, 1).
        If settore = 0 Then
            puns = 4
            punsecamp = 2
        ElseIf settore = 1 Then
            puns = 3
            punsecamp = 2
        ElseIf settore = 2 Then
            puns = 3
            punsecamp = 1
        Else
            puns = 4
            punsecamp = 1
        End If

        ' Each solver call first sets the acting actions on pfd1. Any failure exits with ritorno =
        ' 0, leaving nPunDI and the buffers partly filled.
        CA2_impostaSollecAgenti(pfd1, 0, 0, sfoNor)
        CA3_pfdSolUlt(pfd1, punsecamp, ritorno, "")
        If ritorno = 0 Then Exit Sub
        sfo1 = pfd1.solage_ec2(1)

        CA2_impostaSollecAgenti(pfd1, 0, 0, sfoNor)
        CA3_pfdSolUlt(pfd1, puns, ritorno, "")
        If ritorno = 0 Then Exit Sub
        sfo2 = pfd1.solage_ec2(2)

        ' The chain starts with the two axis intercepts: (0, sfo2) on the My axis and (sfo1, 0) on
        ' the Mz axis.
        nPunDI = 2
        ZpunDI(nPunDI - 2) = z0
        YpunDI(nPunDI - 2) = sfo2
        ZpunDI(nPunDI - 1) = sfo1
        YpunDI(nPunDI - 1) = y0

        ' The step divides the intercept into nzpassi - 1 parts: sfo1 = 280 with nzpassi = 15
        ' gives a step of 20, so Mz = 20, 40 … 260. For each Mz the solver's My resistance is
        ' stored. The second loop does the same along My and reads back Mz.
        dx = (sfo1 - z0) / (nzpassi - 1)
        zint = z0
        For i = 1 To nzpassi - 2
            zint += dx
            yint = 0
            CA2_impostaSollecAgenti(pfd1, zint, yint, sfoNor)
            CA3_pfdSolUlt(pfd1, puns, ritorno, "")
            If ritorno = 0 Then Exit Sub
            nPunDI += 1
            ZpunDI(nPunDI - 1) = zint
            YpunDI(nPunDI - 1) = pfd1.solage_ec2(2)
        Next
        dz = (sfo2 - y0) / (nzpassi - 1)
        yint = y0
        For i = 1 To nzpassi - 2
            zint = 0
            yint += dz
            CA2_impostaSollecAgenti(pfd1, zint, yint, sfoNor)
            CA3_pfdSolUlt(pfd1, punsecamp, ritorno, "")
            If ritorno = 0 Then Exit Sub
            nPunDI += 1
            ZpunDI(nPunDI - 1) = pfd1.solage_ec2(1)
            YpunDI(nPunDI - 1) = yint
        Next

        ' For sectors 1 and 3 the two intercepts are swapped, so the chain starts from the other
        ' axis.
        If settore = 1 Or settore = 3 Then
            scambio(ZpunDI(0), ZpunDI(1))
            scambio(YpunDI(0), YpunDI(1))
        End If

        ' Orders the points as a chain by nearest neighbour, starting from the first one, with
        ' each position i taking the remaining point closest to point i-1. When two candidates lie
        ' within 10% of the same distance, the segment angles decide instead of distance. For
        ' example, candidates at 20 and 21 from the previous point fall within the 2.0 margin, so
        ' the angle test chooses between them.
        For i = 1 To nPunDI - 2
            dx = lunghezza_segmento_piano_(ZpunDI(i), YpunDI(i), ZpunDI(i - 1), YpunDI(i - 1))
            For j = i + 1 To nPunDI - 1
                dz = lunghezza_segmento_piano_(ZpunDI(j), YpunDI(j), ZpunDI(i - 1), YpunDI(i - 1))
                puns = 0
                If Math.Abs(dx - dz) < dx * 10 / 100 Then
                    vettore_da_segmento(ZpunDI(i - 1), YpunDI(i - 1), ZpunDI(i), YpunDI(i), solage)
                    vettore_da_segmento(ZpunDI(i - 1), YpunDI(i - 1), ZpunDI(j), YpunDI(j), sollagex)
                    alftmp = angolo_vettore_(solage)
                    Dim alf2 As Double = angolo_vettore_(sollagex)
                    If alftmp < alf2 Then puns = 1
                End If
                If (puns = 1 Or dx > dz) Then
                    dx = dz
                    scambio(ZpunDI(i), ZpunDI(j))
                    scambio(YpunDI(i), YpunDI(j))
                End If
            Next j
        Next

        ' Points closer together than 1/200 of the larger intercept magnitude are merged, e.g.
        ' intercepts 400 and 300 give 2.
        dz = Math.Max(Math.Abs(sfo1), Math.Abs(sfo2)) / 200
        ' i does not advance after a merge, so the new neighbour is tested again. The first point
        ' is never removed; in its place the second one is dropped.
        i = 0
        Do While i <= nPunDI - 2
            dx = lunghezza_segmento_piano_(ZpunDI(i), YpunDI(i), ZpunDI(i + 1), YpunDI(i + 1))
            If dx < dz Then
                If i = 0 Then puns = i + 1 Else puns = i
                nPunDI -= 1
                For j = puns To nPunDI - 1
                    ZpunDI(j) = ZpunDI(j + 1)
                    YpunDI(j) = YpunDI(j + 1)
                Next
            Else
                i += 1
            End If
        Loop

        ' While too many points remain, removes the interior point nearest the chord joining its
        ' neighbours, i.e. the one that changes the shape least. The first and last points are
        ' never removed.
        Do While nPunDI > nropunMaxSet
            'elimino nodi se eccesso
            dismin = 1.0E+20
            For i = 1 To nPunDI - 2
                dis = distanza_punto_segmento_(ZpunDI(i - 1), YpunDI(i - 1), ZpunDI(i + 1), YpunDI(i + 1), ZpunDI(i), YpunDI(i), 0, 0)
                If dismin > dis Then
                    dismin = dis
                    puns = i
                End If
            Next
            nPunDI -= 1
            For i = puns To nPunDI - 1
                ZpunDI(i) = ZpunDI(i + 1)
                YpunDI(i) = YpunDI(i + 1)
            Next
        Loop

    End Sub
    '
    '
    '=================================================================================
    '
    '   FUNZIONI GENERICHE
    '
    '=================================================================================
    '
    Public Function armaturaMassimaAsta_(punast As Integer, Optional zonsism As Integer = -1) As Double
        ' The maximum ratio is VuteD(62). In a seismic zone it is capped at VuteD(DIM023)/100, and
        ' zonsism = -1 takes the zone from nr1_zonasismica.
        Dim aux As Double = pr1.VuteD(62)
        If zonsism = -1 Then zonsism = nr1_zonasismica
        If zonsism = 1 Then aux = Math.Min(aux, pr1.VuteD(DIM023) / 100)
        Return aux
    End Function
    '
    Public Function armaturaMinimaAsta_(Nmin As Double, punast As Integer, Optional zonsism As Integer = -1) As Double
        ' The minimum ratio is VuteD(58)·|N| / fyd / concrete area. For instance, 0.1 × 1,000,000
        ' / 391 / 90,000 ≈ 0.00284. The result is then raised to VuteD(59), and in a seismic zone
        ' also to VuteD(60)/100.
        Dim aux As Double = pr1.VuteD(58) * Math.Abs(Nmin) / mt1.m82_fyd_() / pi3(pi2_punsez(punast)).seS_Acls
        aux = Math.Max(aux, pr1.VuteD(59))
        If zonsism = -1 Then zonsism = nr1_zonasismica
        If zonsism = 1 Then aux = Math.Max(aux, pr1.VuteD(60) / 100)
        Return aux
    End Function
    '
    '---------------------------------------------------------------------------------------------------------------------------------
    '   ROUTINE RELATIVE A vr2
    '---------------------------------------------------------------------------------------------------------------------------------
    '

    Public Sub vr1_annulla()
        ' Zeroes the three result arrays for both t indices, every solicitation and all three
        ' components.
        For t = 0 To 1
            For s = 0 To po1_nrosol - 1
                For i = 0 To 2
                    vr1_rd(t, s, i) = 0
                    vr1_cd(t, s, i) = 0
                    vr1_sd(t, s, i) = 0
                Next i
            Next s
        Next t
    End Sub
    '
    Public Sub vg1_annulla()
        For ass = 0 To 1
            For pos = 0 To 1
                For s = 0 To po1_nrosol - 1
                    vg1_ger(ass, pos, s) = 0
                Next s
            Next pos
        Next ass
    End Sub
    '
    Public Function vg1_maxTraPosEneg_(punsol As Integer, punass As Integer) As Double
        ' Returns the signed value with the larger magnitude between the positive (0) and negative
        ' (1) slots. On a tie the negative slot wins.
        If (Math.Abs(vg1_ger(punass, 0, punsol))) > (Math.Abs(vg1_ger(punass, 1, punsol))) Then Return vg1_ger(punass, 0, punsol)
        Return vg1_ger(punass, 1, punsol)
    End Function
    '
    Public Function vg1_maxAsta_(punast As Integer, positivo As Integer, punass As Integer, ByRef punsol As Integer) As Double
        ' Among solicitations of this member whose case has pcs_slusis = 1, finds the largest
        ' magnitude in the chosen slot. The first match is taken even when it is 0, and the strict
        ' comparison keeps the earliest on ties. punsol returns its index, or -1 with result 0
        ' when nothing matches.
        Dim ris As Double = 0
        punsol = -1
        For s = 0 To po1_nrosol - 1
            If punast = po1_punast(s) AndAlso pcs_slusis(po1_puncas(s)) = 1 AndAlso (punsol = -1 Or Math.Abs(ris) < Math.Abs(vg1_ger(punass, positivo, s))) Then
                punsol = s
                ris = vg1_ger(punass, positivo, s)
            End If
        Next
        Return ris
    End Function
    '
    '--------------------------------------------------------------------------------
    '
    Public Sub riempiCalsez(punast As Integer, ByRef ritorno As Integer)
        '
        Dim punvert, punsez As Integer
        '
        punsez = pi2_punsez(punast)

        ' Clears pfd1, then rebuilds it from the member's section. First the exploded contours'
        ' vertices, then fixed data and a 0.1 tolerance, then the bars of fse(punast) with areas
        ' taken from their diameters. Geometry is indexed by section and bars by member. A failure
        ' at any step leaves pfd1 partly filled with ritorno = 0.
        pfd1.utl_annullaDataBase()
        se3_creaSezioEsplosa(pi3(punsez), ritorno, 1)
        If ritorno = 0 Then Exit Sub

        For puncont = 0 To se4_nroCoE - 1
            For punvert = 0 To se4_nroVeE(puncont) - 1
                CA2_InserisciVertice(pfd1, se4_ZveE(puncont, punvert), se4_YveE(puncont, punvert), puncont, ritorno)
                If ritorno = 0 Then Exit Sub
            Next
        Next
        CA2_inserDatiFissiSezione(pfd1)
        CA2_impostaTolleranze(pfd1, 0.1, ritorno)
        If ritorno = 0 Then Exit Sub
        For punfer = 0 To fse(punast).nroFer - 1
            CA2_InseriscsiFerro(pfd1, fse(punast).Zfer(punfer), fse(punast).Yfer(punfer), areaCerchio_(fse(punast).Dfer(punfer)), 1, 0, ritorno)
            If ritorno = 0 Then Exit Sub
        Next

    End Sub
    '
End Module
