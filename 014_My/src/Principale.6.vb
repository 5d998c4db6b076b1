' Draws, for the load case chosen in solCas_c, up to ten internal-action diagrams stacked one
' after another along the chain of members: N, Vy, Vz, T, My, Mz, two plots switched together by
' deform_c, reinforcement percentage and slenderness. A first pass over the solutions records in
' rminmax which solution gives the minimum and the maximum ordinate on each member. From these,
' ordminmax gets each diagram's overall range, widened by the resistance, hierarchy, ultimate and
' limit curves that will also be drawn. A second pass gives each diagram its own band of height
' pr1.VuteD(50), scales the range into it, and draws the scale, curves, value labels and title
' through dgr(0). The form fields zminsol and zmaxsol carry the layout position, and any drawing
' call that sets ritorno to 0 ends the routine at once.
Imports VarBan.VarieBanali
Imports VarBan.VarieBanDrawing
Imports DLLIstruzioni

Partial Class Principale
    Inherits Form

    ''' <summary>
    ''' disegnatoQualcosa comes back 0 when there is nothing to draw (option off, no solutions or no
    ''' diagram selected) and 1 otherwise, even if a later drawing call fails. ritorno starts at 1
    ''' and is overwritten by each drawing call, so 0 on return means the drawing stopped partway.
    ''' </summary>
    Public Sub disegnoSollecitazioni(ByRef disegnatoQualcosa As Integer, ByRef ritorno As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim rsol As Integer
        Dim dirTaglio As Integer
        Dim glob As Integer
        Dim j2 As Integer
        Dim cas As Integer
        Dim sest As Integer
        Dim sesin As Integer
        Dim tipocol As Integer
        Dim limlabel As Integer
        Dim fattScala As Double
        Dim valScala As Double
        Dim valore As Double
        Dim scalaDiag As Double
        Dim zorig As Double
        Dim offsetDiag As Double
        ' Stays 0 throughout and is the offset given to every constant-line diagram.
        Dim offsetCost As Double = 0
        Dim zmax0 As Double, zmin0 As Double, zmax1 As Double
        Dim stitolo As String
        Dim stheta As String
        ' One 0/1 switch per diagram index 0..9 (N, Vy, Vz, T, My, Mz, the two deform_c plots,
        ' reinforcement percentage, slenderness); element 10 is never read.
        Dim tagli(10) As Integer
        Dim colbase As Integer
        Dim colma As Integer
        Dim colg As Integer
        Dim colaltezze As Integer
        Dim colfondo As Integer
        ' Holds solution indices, not values: -1 means no solution found yet. The last index is
        ' the member and is sized for 51 members.
        Dim rminmax(,,,) As Integer
        ' Per diagram, column 0 is the smallest and column 1 the largest ordinate to be drawn, in
        ' the diagram's own units; scalaDiag is derived from these.
        Dim ordminmax(,) As Double
        Dim ordsolle() As Double
        ' Per member: 0 and 2 are the ends of the net length, 1 its midpoint, 3 and 4 the ends of
        ' the "Cri" extent.
        Dim estremistaz() As Double
        Dim ordinatacfr() As Double
        ' Tick values returned by vettoreScalimetro; only the first limlabel entries are used.
        Dim puntilinee() As Double
        Dim aggetto As Double
        Dim distScala As Double
        Dim lungTacca As Double
        Dim zbase As Double
        Dim ordbase As Double
        Dim ax1 As Double, ax2 As Double, ax3 As Double
        Dim altezza_c As Double, altezzaini_c As Double
        Dim base_c As Double, base_cini As Double, base_cquo As Double

        ' With the option off nothing is touched, not even ritorno.
        If Not solvis_c.Checked Then
            disegnatoQualcosa = 0
            Exit Sub
        End If
        ' Sizes of the normal text font and of the diagram title font, used to place labels and to
        ' decide when scale labels would overlap.
        colbase = ColInteroDaWin_(Color.White)
        aggetto = 8
        altezza_c = dgr(0).altCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        base_c = dgr(0).baseCarat_(dgr(0).punslt_("PIL-normale", 1), 0)
        altezzaini_c = dgr(0).altCarat_(dgr(0).punslt_("PIL-titoloDiag", 1), 0)
        base_cini = dgr(0).baseCarat_(dgr(0).punslt_("PIL-titoloDiag", 1), 0)
        base_cquo = dgr(0).baseCarat_(dgr(0).puntipquo_("PIL-sollecitazioni", 1), 1)
        ' Each ReDim gives fresh zeroed arrays on every call, so nothing carries over from a
        ' previous drawing.
        ReDim rminmax(8, 1, 2, 50)
        ReDim ordminmax(10, 1)
        ReDim estremistaz(4)
        ReDim ordsolle(2)
        ReDim ordinatacfr(2)
        stheta = ""
        distScala = 5
        lungTacca = 10
        colma = ColInteroDaWin_(Color.Blue)
        colg = ColInteroDaWin_(Color.White)
        colaltezze = colgrigioinvisibile_()
        ReDim puntilinee(20)
        ritorno = 1

        disegnatoQualcosa = 1
        ' With no solutions there is nothing to find a range for, so the routine stops before any
        ' layout change.
        If po1_nrosol = 0 Then
            disegnatoQualcosa = 0
            Exit Sub
        End If
        'prendo i punti da disegnare
        cas = solCas_c.SelectedIndex
        sest = solsest_c.SelectedIndex
        tagli(0) = InteroDaBooleano_(solNd_c.Checked)
        tagli(1) = InteroDaBooleano_(solVyd_c.Checked)
        tagli(2) = InteroDaBooleano_(solVzd_c.Checked)
        tagli(3) = InteroDaBooleano_(solTd_c.Checked)
        tagli(4) = InteroDaBooleano_(solMyd_c.Checked)
        tagli(5) = InteroDaBooleano_(solMzd_c.Checked)
        tagli(6) = InteroDaBooleano_(deform_c.Checked)
        ' Index 7 has no checkbox of its own and follows the index 6 switch.
        tagli(7) = tagli(6)
        tagli(8) = InteroDaBooleano_(percarm_c.Checked)
        ' Slenderness is shown only when nr1_metInstabilita is 0, lambda_c is checked and the
        ' chosen case is flagged for instability; lamLim_c alone does not turn it on.
        If nr1_metInstabilita = 0 And lambda_c.Checked AndAlso pc2_casoInstabilita_(cas) = 1 Then
            tagli(9) = 1
        Else
            tagli(9) = 0
        End If
        glob = 0
        For i = 0 To 9
            glob = glob + tagli(i)
        Next i
        ' If no diagram is switched on, the routine returns before zminsol and zmaxsol are moved.
        If glob = 0 Then
            disegnatoQualcosa = 0
            Exit Sub
        End If

        'inizializza
        For i = 0 To 7
            For j = 0 To 1
                For k = 0 To 2
                    ' The reset only covers the first pi2_nroast members, which are the only ones
                    ' read afterwards.
                    For l = 0 To pi2_nroast - 1
                        rminmax(i, j, k, l) = -1
                    Next l
                Next k
            Next j
        Next i
        'rminmax(i,j,k,l)
        'i determina la funzione 0=N, 1=Vy, 2=Vz, 3=T, 4=My, 5=Mz, 6=spostamenti, 7=tensioni, 8=percentuale armatura, 9=lamLim,
        'j determina se è minimo (=0) o massimo (=1)
        'k determina in quale coordinata è il minimo(x,y,z) per le forze oppure y dello sforzo normale (massima compressione), y,z dello spostamento o y,z della tensione

        'le azioni flettenti (nel formato GEONOD)
        For i = 0 To po1_nrosol - 1
            ' A solution counts only when it belongs to the chosen case and either all subcases
            ' are shown (vissestut_c or vissesevi_c) or its subcase is the one selected in
            ' solsest_c; the same test recurs in every later loop over solutions.
            If cas = po1_puncas(i) Then
                If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = po1_punses(i) Then
                    For j = 0 To 7
                        For k = 0 To 2
                            ' The rminmax slots for the member of solution i (po1_punast(i)) are
                            ' handed in with the solution, coordinate and function, and later code
                            ' reads them back as the solutions holding the extreme ordinates.
                            aggiornaOrdinataMin_(rminmax(j, 0, k, po1_punast(i)), i, k, j)
                            aggiornaOrdinataMax_(rminmax(j, 1, k, po1_punast(i)), i, k, j)
                        Next k
                    Next j
                End If
            End If
        Next i

        For i = 0 To 7
            If tagli(i) = 1 Then
                ' The range is seeded from member 0, coordinate 0, then widened by every member
                ' and coordinate, so the minimum can stay above 0 and the maximum below 0; the
                ' zero line is added only when the scale is computed.
                ordminmax(i, 0) = ordinataDiagramma_(rminmax(i, 0, 0, 0), 0, i)
                ordminmax(i, 1) = ordinataDiagramma_(rminmax(i, 1, 0, 0), 0, i)
                For j = 0 To pi2_nroast - 1
                    'andando in rminmax, rimangono i massimi e minimi delle ordinate
                    For k = 0 To 2
                        ordminmax(i, 0) = Math.Min(ordminmax(i, 0), ordinataDiagramma_(rminmax(i, 0, k, j), k, i))
                        ordminmax(i, 1) = Math.Max(ordminmax(i, 1), ordinataDiagramma_(rminmax(i, 1, k, j), k, i))
                        ' For the shear diagrams (i = 1 gives direction 0, i = 2 direction 1) in a
                        ' case flagged by pc2_tipslu_, each checked resistance curve is drawn
                        ' later both as +R and -R, so the range is widened symmetrically by it.
                        If (i = 1 Or i = 2) AndAlso (vrdcs_c.Checked Or vrcd_c.Checked Or vrsd_c.Checked) AndAlso pc2_tipslu_(cas, 1, 1, 1) = 1 Then
                            dirTaglio = i - 1
                            For l = 0 To po1_nrosol - 1
                                If cas = po1_puncas(l) Then
                                    If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = po1_punses(l) Then
                                        If vrdcs_c.Checked Then
                                            ' The resistance arrays are indexed by solution (l)
                                            ' and by station k.
                                            ordminmax(i, 0) = Math.Min(ordminmax(i, 0), -vr1_rd(dirTaglio, l, k))
                                            ordminmax(i, 1) = Math.Max(ordminmax(i, 1), vr1_rd(dirTaglio, l, k))
                                        End If
                                        If vrcd_c.Checked Then
                                            ordminmax(i, 0) = Math.Min(ordminmax(i, 0), -vr1_cd(dirTaglio, l, k))
                                            ordminmax(i, 1) = Math.Max(ordminmax(i, 1), vr1_cd(dirTaglio, l, k))
                                        End If
                                        If vrsd_c.Checked Then
                                            ordminmax(i, 0) = Math.Min(ordminmax(i, 0), -vr1_sd(dirTaglio, l, k))
                                            ordminmax(i, 1) = Math.Max(ordminmax(i, 1), vr1_sd(dirTaglio, l, k))
                                        End If
                                    End If
                                End If
                            Next l
                        End If
                    Next k
                    ' Hierarchy shear values are kept as separate lower (index 0) and upper (index
                    ' 1) values, so each only widens its own side.
                    If (i = 1 Or i = 2) AndAlso vedgerarchia_c.Checked AndAlso pcs_slusis(cas) = 1 AndAlso nr2_gerarchiaSI_() = 1 Then
                        dirTaglio = i - 1
                        For l = 0 To po1_nrosol - 1
                            If cas = po1_puncas(l) Then
                                If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = po1_punses(l) Then
                                    ordminmax(i, 0) = Math.Min(ordminmax(i, 0), vg1_ger(dirTaglio, 0, l))
                                    ordminmax(i, 1) = Math.Max(ordminmax(i, 1), vg1_ger(dirTaglio, 1, l))
                                End If
                            End If
                        Next l
                    End If
                    ' The maximum compression is plotted as a negative N, so it only extends the
                    ' minimum.
                    If nmaxSisma_c.Checked AndAlso i = 0 AndAlso pc2_tipslu_(cas, 1, 1, 1) = 1 Then
                        ordminmax(i, 0) = Math.Min(ordminmax(i, 0), -nr2_NmaxCompressioneSLU_(j, cas))
                    End If
                Next j
            End If
        Next i
        ' The reinforcement range starts at 0, so its minimum stays 0, and the maximum covers the
        ' present ratio and, when limits are shown, the maximum allowed ratio, both times 100 so
        ' the plot reads in percent.
        If tagli(8) = 1 Then
            ordminmax(8, 0) = 0
            ordminmax(8, 1) = 0
            For i = 0 To pi2_nroast - 1
                ordminmax(8, 1) = Math.Max(ordminmax(8, 1), 100 * ra1_presente(i))
            Next i
            If percLimArm_c.Checked Then
                For i = 0 To pi2_nroast - 1
                    ordminmax(8, 1) = Math.Max(ordminmax(8, 1), 100 * ra1_massimo(i))
                Next i
            End If
        End If
        'la snellezza lambda
        If tagli(9) = 1 Then
            ' Slenderness uses a split axis: the Y value is plotted negative and the Z value
            ' positive, so one diagram shows both; the labels later print absolute values.
            ordminmax(9, 0) = 0
            ordminmax(9, 1) = 0
            For i = 0 To pi2_nroast - 1
                ' Members for which sn1_punsol_ gives -1 have no slenderness result and are left
                ' out of the range.
                If sn1_punsol_(0, i, -1) <> -1 Then
                    If lambda_c.Checked Then
                        ordminmax(9, 0) = Math.Min(ordminmax(9, 0), -sn0_lambda(0, i))
                        ordminmax(9, 1) = Math.Max(ordminmax(9, 1), sn0_lambda(1, i))
                    End If
                    If lamLim_c.Checked Then
                        For j = 0 To po1_nrosol - 1
                            ' Limit slenderness comes from each solution on member i whose case is
                            ' flagged for instability, not only from the chosen case.
                            If po1_punast(j) = i AndAlso pc2_casoInstabilita_(po1_puncas(j)) = 1 Then
                                ordminmax(9, 0) = Math.Min(ordminmax(9, 0), -sn1_lamlim(0, j))
                                ordminmax(9, 1) = Math.Max(ordminmax(9, 1), sn1_lamlim(1, j))
                            End If
                        Next j
                    End If
                End If
            Next i
        End If
        'per i punti ultimi nel piano N, My, Mz
        If multimi_c.Checked And pc2_casoConMult_(cas) = 1 Then
            ' Ultimate resisting moments for My (index 4) and Mz (index 5) are drawn over those
            ' diagrams, so their lower and upper curves widen the two ranges.
            For i = 0 To po1_nrosol - 1
                If cas = po1_puncas(i) Then
                    If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = po1_punses(i) Then
                        For j = 0 To 2
                            ordminmax(4, 0) = Math.Min(ordminmax(4, 0), po1_RultY(0, i, j))
                            ordminmax(4, 1) = Math.Max(ordminmax(4, 1), po1_RultY(1, i, j))
                            ordminmax(5, 0) = Math.Min(ordminmax(5, 0), po1_RultZ(0, i, j))
                            ordminmax(5, 1) = Math.Max(ordminmax(5, 1), po1_RultZ(1, i, j))
                        Next j
                    End If
                End If
            Next i
        End If
        'la definizione del sistema di riferimento per il minimo schema
        zminsol = zminsol + pr1.VuteD(49)
        ' zminsol is first advanced by the gap pr1.VuteD(49); zmaxsol is set one inter-diagram gap
        ' before it, so that the first diagram, which adds that gap back, starts exactly at
        ' zminsol.
        zmaxsol = zminsol - pr1.VuteD(51)
        ' ax1..ax2 is the extent along the members, from the start of the first to the end of the
        ' last, with aggetto extra on each side; base lines and grid lines span it.
        ax1 = cr2_xminastaNet_(0) - aggetto
        ax2 = cr2_xmaxastaNet_(pi2_nroast - 1) + aggetto
        ' The scale axis sits before ax1, leaving room for the rotated tick labels and half a
        ' tick.
        zbase = ax1 - distScala - altezzaini_c * 3.5 - lungTacca / 2
        stitolo = "CASO " + CStr(pcs_nom3d(cas))
        ordbase = ax2 + 3 * altezza_c
        'non ho capito perche equazione sotto
        stitolo = "(" + Trim(pcs_descr(cas)) + ")"
        ordbase = ax2 + altezza_c
        ' ax3 is where the case description text would end if written from zminsol; it only sets a
        ' lower bound on zmaxsol at the end.
        ax3 = zminsol + Len(stitolo) * base_c


        'il ciclo sulle sollecitazioni
        For i = 0 To 9
            ' Each shown diagram takes a gap of pr1.VuteD(51) followed by a band of pr1.VuteD(50).
            If tagli(i) = 1 Then
                zmaxsol = zmaxsol + pr1.VuteD(51)
                'diagramma massimo e minimo
                scalaDiag = Math.Max(0, ordminmax(i, 1)) - Math.Min(0, ordminmax(i, 0))
                ' The span always includes 0. Example: range -20..80 gives span 100; with a band
                ' of 50, scalaDiag = 0.5. A near-zero span falls back to 1 to avoid dividing by
                ' zero.
                If scalaDiag > 0.0000001 Then
                    scalaDiag = pr1.VuteD(50) / scalaDiag
                Else
                    scalaDiag = 1
                End If
                ' zorig is where the value 0 falls. With the example above, zorig = band start +
                ' 20 * 0.5 = start + 10, so -20 maps to the band start and 80 to start + 50, the
                ' band end. If all values are positive, zorig is the band start.
                zorig = zmaxsol - Math.Min(0, ordminmax(i, 0)) * scalaDiag
                ' From here zmaxsol is the end of the current band, and zmaxsol - pr1.VuteD(50)
                ' its start; the label placement below relies on this.
                zmaxsol = zmaxsol + pr1.VuteD(50)
                If solscala_c.Checked Then
                    'la linea dello 0.
                    ordsolle(0) = zorig + Math.Min(ordminmax(i, 0), 0) * scalaDiag
                    ordsolle(1) = zorig + Math.Max(ordminmax(i, 1), 0) * scalaDiag
                    ' The scale axis runs from the lowest to the highest plotted value (0
                    ' included), extended by half a tick at each end.
                    dgr(0).aggiungiLinea(ordsolle(0) - lungTacca / 2, zbase, ordsolle(1) + lungTacca / 2, zbase, colma, 0, "non_presente", 0, 0, ritorno, Drawing2D.DashStyle.Solid, "DB grafico")
                    If ritorno = 0 Then Exit Sub
                    'la scala
                    If i = 6 Or i = 7 Then
                        ' The two deform_c diagrams are labelled with values times 100; the stheta
                        ' strings select the number format passed to formatta2_.
                        stheta = "(DV_04)(NP_1)"
                        fattScala = 100
                    ElseIf i = 8 Then
                        stheta = "(DV_03)(NP_1)"
                        fattScala = 1
                    Else
                        stheta = "(DV_00)(NP_1)"
                        fattScala = 1
                    End If
                    ' Tick values come back in puntilinee and their count in limlabel; a failure
                    ' there stops the drawing like any other call.
                    vettoreScalimetro(Math.Min(ordminmax(i, 0), 0), Math.Max(ordminmax(i, 1), 0), 6, limlabel, puntilinee, ritorno)
                    If ritorno = 0 Then Exit Sub
                    For j = 0 To limlabel - 1
                        'la linea della scala
                        zmax0 = zorig + puntilinee(j) * scalaDiag
                        dgr(0).aggiungiLinea(zmax0, zbase - lungTacca / 2, zmax0, zbase + lungTacca / 2, colg, 0, "non_presente", 0, 0, ritorno, Drawing2D.DashStyle.Solid, "DB grafico")
                        If ritorno = 0 Then Exit Sub
                        ' Ticks other than zero also get a dashed grid line across all the
                        ' members; the zero line is drawn as the solid base line at the end.
                        If Math.Abs(puntilinee(j)) > 0.0000001 Then
                            dgr(0).aggiungiLinea(zmax0, ax1, zmax0, ax2, colaltezze, 0, "non_presente", 0, 0, ritorno, Drawing2D.DashStyle.DashDotDot, "DB grafico")
                            If ritorno = 0 Then Exit Sub
                        End If
                        ' When the second or the second-to-last tick is less than 1.5 character
                        ' heights from its neighbour, only its label is skipped, so the end labels
                        ' stay readable; the tick and grid line are already drawn.
                        If j = 1 AndAlso (puntilinee(1) - puntilinee(0)) * scalaDiag < altezza_c * 1.5 Then GoTo again1
                        If j = limlabel - 2 AndAlso (puntilinee(limlabel - 1) - puntilinee(limlabel - 2)) * scalaDiag < altezza_c * 1.5 Then GoTo again1
                        ' Slenderness Y values are plotted negative, so their labels show the
                        ' absolute value.
                        If i = 9 Then
                            valScala = Math.Abs(puntilinee(j))
                        Else
                            valScala = puntilinee(j)
                        End If
                        stitolo = frm.formatta.formatta2_(valScala * fattScala, stheta, 1)
                        zmax0 = zmax0 + altezza_c / 2
                        ' Labels are rotated a quarter turn and placed so that they end where the
                        ' tick begins; the half character height shift above centres them on the
                        ' tick.
                        ordbase = zbase - lungTacca / 2 - base_c * Len(stitolo)
                        dgr(0).aggiungiTesto(stitolo, zmax0, ordbase, "PIL-normale", Math.PI * 0.5, "non_presente", 0, 0, 1, -1)
again1:
                    Next j
                End If
                ' From here every member gets the curves of diagram i drawn over its own extent.
                For j = 0 To pi2_nroast - 1
                    estremistaz(0) = cr2_xminastaNet_(j)
                    estremistaz(2) = cr2_xmaxastaNet_(j)
                    estremistaz(1) = (estremistaz(0) + estremistaz(2)) / 2
                    estremistaz(3) = cr2_xminastaCri_(j)
                    estremistaz(4) = cr2_xmaxastaCri_(j)
                    If (i >= 0 And i <= 7) Or i = 9 Then
                        ' k runs one step past the last subcase. Each subcase except the selected
                        ' one is drawn in order, and the extra step draws the selected one last so
                        ' it lies on top. Example: with 3 subcases and sest = 1, the drawing order
                        ' is 0, 2, 1. A sest outside 0..nroses-1 has no extra step.
                        For k = 0 To pcs_nroses(cas)
                            If Not k = sest Then
                                If k = pcs_nroses(cas) Then
                                    If Not (sest >= 0 And sest < pcs_nroses(cas)) Then
                                        Continue For
                                    End If
                                    sesin = sest
                                Else
                                    sesin = k
                                End If
                                ' -1 means this member has no solution for that case and subcase,
                                ' and nothing is drawn for it.
                                rsol = po2_punsolCerca_(j, cas, sesin)
                                If rsol = -1 Then Continue For
                                If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = sesin Then
                                    ' The selected subcase uses colour set 0 and the others set 1;
                                    ' the offset is 0 either way.
                                    If sest = sesin Then
                                        offsetDiag = 0
                                        tipocol = 0
                                    Else
                                        offsetDiag = 0
                                        tipocol = 1
                                    End If
                                    For l = 0 To 2
                                        ordinatacfr(l) = ordinataDiagramma_(rsol, l, i)
                                        ordsolle(l) = zorig + ordinatacfr(l) * scalaDiag
                                    Next l
                                    ' ordinatacfr holds the three station values in diagram units,
                                    ' and the scaling with zorig and scalaDiag is passed along
                                    ' with them.
                                    disegnoSingoloDiagramma(zorig, estremistaz, ordinatacfr, scalaDiag, i, j, colage_(tipocol), offsetDiag, "diagrammaGenerico", ritorno, -1, 0, cas, k)
                                    If ritorno = 0 Then Exit Sub
                                    'i caso di multimo en resistenza ultima
                                    If multimi_c.Checked And (i = 4 Or i = 5) And pc2_casoConMult_(cas) = 1 Then
                                        ' m picks the lower (0) or upper (1) ultimate curve, and i
                                        ' - 4 turns My/Mz into 0/1.
                                        For m = 0 To 1
                                            For l = 0 To 2
                                                ordinatacfr(l) = po2_RultDaIndici_(rsol, l, i - 4, m)
                                                ordsolle(l) = zorig + ordinatacfr(l) * scalaDiag
                                            Next l
                                            disegnoSingoloDiagramma(zorig, estremistaz, ordinatacfr, scalaDiag, i, j, colult_(tipocol), offsetDiag, "Multimo|segno=" + CStr(m), ritorno, -1, 0, -1, -1)
                                            If ritorno = 0 Then Exit Sub
                                        Next m
                                    End If
                                End If
                                'diagrammi di Vrd e delle cerniere nel caso di gerarchia delle resistenze (solo i diagrammi positivi e negativi)
                                If (i = 1 Or i = 2) AndAlso (vrdcs_c.Checked Or vrcd_c.Checked Or vrsd_c.Checked) AndAlso pc2_tipslu_(cas, 1, 1, 1) = 1 Then
                                    If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = sesin Then
                                        dirTaglio = i - 1
                                        'm è il segno + o -
                                        If vrdcs_c.Checked Then
                                            ' m = -1 and +1 draw the same resistance mirrored on
                                            ' both sides of the zero line, matching the symmetric
                                            ' range set earlier.
                                            For m = -1 To 1 Step 2
                                                For l = 0 To 2
                                                    ordinatacfr(l) = vr1_rd(dirTaglio, rsol, l) * m
                                                    ordsolle(l) = zorig + ordinatacfr(l) * scalaDiag
                                                Next l
                                                disegnoSingoloDiagrAscale(zorig, estremistaz, ordinatacfr, scalaDiag, i, j, colvrd_(tipocol), offsetDiag, "Vrd_constaffe", ritorno, -1, 0, -1, -1)
                                                If ritorno = 0 Then Exit Sub
                                            Next m
                                        End If
                                        If vrcd_c.Checked Then
                                            For m = -1 To 1 Step 2
                                                For l = 0 To 2
                                                    ordinatacfr(l) = vr1_cd(dirTaglio, rsol, l) * m
                                                    ordsolle(l) = zorig + ordinatacfr(l) * scalaDiag
                                                Next l
                                                disegnoSingoloDiagrAscale(zorig, estremistaz, ordinatacfr, scalaDiag, i, j, colvcd_(tipocol), offsetDiag, "Vcd", ritorno, -1, 0, -1, -1)
                                                If ritorno = 0 Then Exit Sub
                                            Next m
                                        End If
                                        If vrsd_c.Checked Then
                                            For m = -1 To 1 Step 2
                                                For l = 0 To 2
                                                    ordinatacfr(l) = vr1_sd(dirTaglio, rsol, l) * m
                                                    ordsolle(l) = zorig + ordinatacfr(l) * scalaDiag
                                                Next l
                                                disegnoSingoloDiagrAscale(zorig, estremistaz, ordinatacfr, scalaDiag, i, j, colvsd_(tipocol), offsetDiag, "Vsd", ritorno, -1, 0, -1, -1)
                                                If ritorno = 0 Then Exit Sub
                                            Next m
                                        End If
                                    End If

                                End If
                                'diagrammi delle cerniere nel caso di gerarchia delle resistenze (solo i diagrammi positivi e negativi)
                                If (i = 1 Or i = 2) AndAlso vedgerarchia_c.Checked AndAlso pcs_slusis(cas) = 1 AndAlso nr2_gerarchiaSI_() = 1 Then
                                    If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = sesin Then
                                        dirTaglio = i - 1
                                        ' l = 0 and 1 are the lower and upper hierarchy values,
                                        ' each drawn as a constant line over the member.
                                        For l = 0 To 1
                                            ordinatacfr(0) = vg1_ger(dirTaglio, l, rsol)
                                            disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colvedgerarchia_(tipocol), offsetDiag, "Vd_gerarchia", ritorno, -1, 0, -1, -1)
                                            If ritorno = 0 Then Exit Sub
                                        Next l
                                    End If
                                End If
                                'diagrammi della snellezza ultima (solo in punta)
                                If i = 9 Then
                                    If vissestut_c.Checked OrElse vissesevi_c.Checked OrElse sest = sesin Then
                                        ' disegnare le due ordinate separatamente
                                        If lamLim_c.Checked AndAlso sn1_punsol_(0, j, -1) <> -1 Then
                                            ' The attribute string names the curve and the
                                            ' solution it came from.
                                            stitolo = "|descri=lamLimY|punsol=" + rsol.ToString()
                                            ' Limit slenderness is drawn as two constant lines: Y
                                            ' below zero and Z above, as in the range.
                                            ordinatacfr(0) = -sn1_lamlim(0, rsol)
                                            disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colult_(tipocol), offsetCost, stitolo, ritorno, -1, 0, -1, -1)
                                            If ritorno = 0 Then Exit Sub
                                            stitolo = "|descri=lamLimZ|punsol=" + rsol.ToString()
                                            ordinatacfr(0) = sn1_lamlim(1, rsol)
                                            disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colult_(tipocol), offsetCost, stitolo, ritorno, -1, 0, -1, -1)
                                            If ritorno = 0 Then Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        Next k
                    End If

                    'diagrammi delle percentuali armatura
                    If i = 8 Then
                        ' Reinforcement percentage is one constant per member, with the min and
                        ' max limits drawn as extra constant lines when percLimArm_c is checked.
                        ordinatacfr(0) = 100 * ra1_presente(j)
                        disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colage_(tipocol), offsetCost, "PercArmatura", ritorno, -1, 0, -1, -1)
                        If ritorno = 0 Then Exit Sub
                        If percLimArm_c.Checked Then
                            ordinatacfr(0) = 100 * ra1_minimo(j)
                            disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colpercMinArm_(), offsetCost, "PercMinArmatura", ritorno, -1, 0, -1, -1)
                            If ritorno = 0 Then Exit Sub
                            ordinatacfr(0) = 100 * ra1_massimo(j)
                            disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colult_(tipocol), offsetCost, "PercMaxArmatura", ritorno, -1, 0, -1, -1)
                            If ritorno = 0 Then Exit Sub
                        End If
                    End If
                    'la snellezza lamdda e i diagrammi della snellezza ultima per casi instabili
                    If i = 9 AndAlso lambda_c.Checked AndAlso sn1_punsol_(0, j, -1) <> -1 Then
                        ' The member's own slenderness, Y below zero and Z above, in the same
                        ' split axis as the limits.
                        ordinatacfr(0) = -sn0_lambda(0, j)
                        disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colage_(tipocol), offsetCost, "lambdaY", ritorno, -1, 0, -1, -1)
                        If ritorno = 0 Then Exit Sub
                        ordinatacfr(0) = sn0_lambda(1, j)
                        disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colage_(tipocol), offsetCost, "lambdaZ", ritorno, -1, 0, -1, -1)
                        If ritorno = 0 Then Exit Sub
                    End If
                    'la massima compressione dello sforzo normale
                    If nmaxSisma_c.Checked AndAlso i = 0 AndAlso pc2_tipslu_(cas, 1, 1, 1) = 1 Then
                        ' Negative, matching the way it was added to the N range.
                        ordinatacfr(0) = -nr2_NmaxCompressioneSLU_(j, cas)
                        disegnoSingoloDiagrCostante(zorig, estremistaz, ordinatacfr(0), scalaDiag, i, j, colult_(tipocol), offsetCost, "NmaxCompressione", ritorno, -1, 0, -1, -1)
                        If ritorno = 0 Then Exit Sub
                    End If
                    'diagrammi dei valori totali e cicli sui segni (+ =0 e segno - =1)
                    If soltest_c.Checked Then
                        ' k is used both as the station index of the ordinate and as the index
                        ' into estremistaz, so 0 labels the member start and 2 its end; the
                        ' midpoint (1) is skipped.
                        For k = 0 To 2
                            'k determina il segno +,- oppure 0 per le sollecitazioni
                            If k = 1 Then GoTo puntosuc
                            If i <= 7 Then
                                ' When only the chosen subcase, or every subcase, is being shown,
                                ' the label uses the selected subcase's solution; with no such
                                ' solution the member gets no labels.
                                If vissescor_c.Checked Or vissesevi_c.Checked Then
                                    rsol = po2_punsolCerca_(j, cas, sest)
                                    If rsol = -1 Then Exit For
                                Else
                                    ' Otherwise the label shows whichever stored extreme is larger
                                    ' in size at this station. Example: minimum -30 and maximum 20
                                    ' give the minimum's solution; equal sizes give the maximum.
                                    If Math.Abs(ordinataDiagramma_(rminmax(i, 0, k, j), k, i)) > Math.Abs(ordinataDiagramma_(rminmax(i, 1, k, j), k, i)) Then
                                        rsol = rminmax(i, 0, k, j)
                                    Else
                                        rsol = rminmax(i, 1, k, j)
                                    End If
                                End If
                                valore = ordinataDiagramma_(rsol, k, i)
                                If ritorno = 0 Then Exit Sub
                            ElseIf i = 8 Then
                                ' Reinforcement does not depend on a solution; rsol is set only so
                                ' later code has a value.
                                rsol = 0
                                valore = 100 * ra1_presente(j)
                            ElseIf i = 9 Then
                                ' At the start (k = 0) the Y limit is labelled, as a negative
                                ' value; at the end the Z limit, as a positive value. A member
                                ' with no solution gets 0, which gets no label.
                                If k = 0 Then
                                    If vissescor_c.Checked Or vissesevi_c.Checked Then
                                        rsol = po2_punsolCerca_(j, cas, sest)
                                        If rsol = -1 Then Exit For
                                        valore = -Math.Round(sn1_lamlim(0, rsol), 1)
                                    Else
                                        rsol = sn1_punsol_(0, j, cas)
                                        If rsol = -1 Then
                                            rsol = 0
                                            valore = 0
                                        Else
                                            valore = -sn1_lamlim(0, rsol)
                                        End If
                                    End If
                                Else
                                    If vissescor_c.Checked Or vissesevi_c.Checked Then
                                        rsol = po2_punsolCerca_(j, cas, sest)
                                        If rsol = -1 Then Exit For
                                        valore = Math.Round(sn1_lamlim(1, rsol), 1)
                                    Else
                                        rsol = sn1_punsol_(1, j, cas)
                                        If rsol = -1 Then
                                            rsol = 0
                                            valore = 0
                                        Else
                                            valore = sn1_lamlim(1, rsol)
                                        End If
                                    End If
                                End If
                            End If
                            ' Labels normally get an opaque background in the window colour,
                            ' switched to red when a check fails.
                            colfondo = ColInteroDaWin_(colWinsfondo_())
                            ' j2 = 0 means no label; the branches below set it to 1 when the value
                            ' is worth showing.
                            j2 = 0
                            If i <= 5 Then
                                zmax0 = zorig + valore * scalaDiag
                                ' Forces and moments are labelled only above 10 in size, as a
                                ' rounded integer: 10.4 gets no label, 123.6 shows "124".
                                If Math.Abs(valore) > 10 Then
                                    stitolo = CStr(Math.Round(valore))
                                    j2 = 1
                                End If
                            ElseIf i <= 7 Then
                                ' For the deform_c plots, a failed check flag for that solution
                                ' and station replaces the value with "NON VER." on red.
                                If Math.Abs(valore) > 0.0000001 Then
                                    j2 = 1
                                    If po1_errore_ec2(rsol, k) <> 0 Then
                                        stitolo = "NON VER."
                                        colfondo = ColInteroDaWin_(Color.Red)
                                    Else
                                        ' In a case flagged by pc2_tipslu_, the value times 100 (4
                                        ' decimals) is shown with sigmamater_ in brackets;
                                        ' otherwise only sigmamater_ is shown, and red marks a
                                        ' failed concrete (i = 6) or steel (i = 7) check.
                                        If pc2_tipslu_(cas, 1, 1, 1) = 1 Then
                                            stitolo = CStr(Math.Round(valore * 100, 4)) + "(" + CStr(sigmamater_(i, cas, valore)) + ")"
                                            If Not po2_verPFDpunsol_(rsol, k) Then colfondo = ColInteroDaWin_(Color.Red)
                                        Else
                                            stitolo = CStr(sigmamater_(i, cas, valore))
                                            If (i = 6 And Not po1_veri_defocls(rsol, k)) OrElse (i = 7 And Not po1_veri_defoacc(rsol, k)) Then colfondo = ColInteroDaWin_(Color.Red)
                                        End If
                                    End If
                                End If
                            ElseIf i = 8 Then
                                zmax0 = zorig + valore * scalaDiag
                                ' Percentages above 0.001 are shown with 3 decimals.
                                If Math.Abs(valore) > 0.001 Then
                                    stitolo = CStr(Math.Round(valore, 3))
                                    j2 = 1
                                End If
                            ElseIf i = 9 And lamLim_c.Checked Then
                                ' Slenderness values get a label only when lamLim_c is checked,
                                ' shown as absolute values to one decimal.
                                zmax0 = zorig + valore * scalaDiag
                                If Math.Abs(valore) > 0.0000001 Then
                                    stitolo = CStr(Math.Round(Math.Abs(valore), 1))
                                    j2 = 1
                                End If
                            End If

                            ' j2 is reused: 1 for the start station and 2 for the end station,
                            ' passed on to aggiungQuota.
                            If j2 = 1 Then
                                If k = 0 Then
                                    j2 = 1
                                Else
                                    j2 = 2
                                End If
                                zmax0 = zorig + valore * scalaDiag
                                ' The label is centred halfway between zero and the value;
                                ' zmin0..zmax1 is its extent in this direction, with base_cquo as
                                ' the character width.
                                zmin0 = (zmax0 + zorig) / 2 - base_cquo * Len(stitolo) / 2
                                zmax1 = (zmax0 + zorig) / 2 + base_cquo * Len(stitolo) / 2
                                ' A label that would stick out of the band is shifted back inside.
                                ' Example: band start 100, zorig 100, value end 104, 6 characters
                                ' of width 2: centre 102, zmin0 = 96, so the shift is +4. Running
                                ' past the band end gives a negative shift.
                                If zmin0 < zmaxsol - pr1.VuteD(50) Then
                                    stheta = "|allitesto=cen" + CStr(zmaxsol - pr1.VuteD(50) - zmin0) + "|"
                                ElseIf zmax1 > zmaxsol Then
                                    stheta = "|allitesto=cen" + CStr(zmaxsol - zmax1) + "|"
                                Else
                                    stheta = "|"
                                End If
                                ' The number is passed as replacement text of a dimension line,
                                ' with the background colour and any shift attached as attributes.
                                stitolo = "|grbposiztesto=1|testosost=" + stitolo + "|testoopaco=" + CStr(colfondo) + stheta
                                ' The dimension runs from the zero line to the value at the
                                ' station's position along the member.
                                dgr(0).aggiungQuota(zorig, estremistaz(k), zmax0, estremistaz(k), "PIL-sollecitazioni", 0, j2, stitolo, 1, 1, 0, 0, 0, 0)
                            End If
puntosuc:
                        Next k
                    End If
' End of the drawings of this member for this diagram.
again2:

                Next j

                'la ordinata base
                titolodiagramma(i, cas, stitolo, stheta)
                ' The title is centred in the current band (its middle is zmaxsol -
                ' pr1.VuteD(50)/2) and placed two title heights before the first member; stitolo
                ' and stheta are used as the title's first and second lines.
                zmax0 = (2 * zmaxsol - pr1.VuteD(50)) / 2 - base_cini * Len(stitolo) / 2
                ordbase = cr2_xminastaNet_(0) - altezzaini_c * 2
                ' The solid zero line across all members is drawn after the curves.
                dgr(0).aggiungiLinea(zorig, ax1, zorig, ax2, colbase, 0, "non_presente", 0, 0, ritorno, Drawing2D.DashStyle.Solid, "DB grafico")
                If ritorno = 0 Then Exit Sub
                dgr(0).aggiungiTesto(stitolo, zmax0, ordbase, "PIL-titoloDiag", 0, "non_presente", 0, 0, 1, -1)
                ' The second title line is centred the same way and moved 1.5 title heights
                ' further out; an empty stheta draws nothing.
                If stheta <> "" Then
                    'l'angolo di rotazione dell'elemento è in rad
                    zmax0 = (2 * zmaxsol - pr1.VuteD(50)) / 2 - base_cini * Len(stheta) / 2
                    ordbase = ordbase - altezzaini_c * 1.5
                    dgr(0).aggiungiTesto(stheta, zmax0, ordbase, "PIL-titoloDiag", 0, "non_presente", 0, 0, 1, -1)
                End If
            End If
        Next i
        ' On return zmaxsol is the far edge of everything laid out here: the end of the last band,
        ' or at least zminsol, or the end of the case description if that reaches further.
        zmaxsol = Math.Max(zmaxsol, zminsol)
        zmaxsol = Math.Max(zmaxsol, ax3)
    End Sub
End Class
