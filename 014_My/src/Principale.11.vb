' Keeps the Principale form's panels in step with the program's global data and checks the data
' before verification is run. It fills the member, field and load-case lists, stirrup data,
' seismic options, instability method and stress-diagram toggles. Each panel routine sets
' disattivaclick to GX_SI while it writes controls and back to GX_NO afterwards, so click handlers
' that test the flag, as metodoinstabilitaClick does, ignore changes made by code.
' impostazioniInizialiPannelli fills the lists first and then refreshes the dependent panels, so
' those panels read the selections just made.
Imports VarBan.VarieBanali
Imports VarBan.VarieBanDrawing
Imports p_gest

Partial Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 when verification may start and 0 otherwise. With no stresses at all it stops at
    ''' once; each other missing item shows a Yes/No prompt, and any No answer returns 0 at that
    ''' point.
    ''' </summary>
    Public Function controlliVariPrimaDiVerifica_() As Integer
        'esito 0=NON pronto alle verifiche; 1=pronto alle verifiche
        Dim lll As Integer
        Dim i As Integer
        Dim u As Integer
        Dim esiste_slu_sis As Integer
        Dim esiste_slu_sta As Integer
        Dim esiste_rara As Integer
        Dim esiste_freq As Integer
        Dim esiste_qperm As Integer

        esiste_slu_sis = 0
        esiste_slu_sta = 0
        esiste_rara = 0
        esiste_freq = 0
        esiste_qperm = 0


        If po1_nrosol = 0 Then
            MsgBox("Sollecitazioni assenti.", MsgBoxStyle.Exclamation, gest.Gestionale.ge2_TITOLOPROG)
            Return 0
        End If

        u = 0
        ' po2_primoPunsol_ returning -1 means the member has no stress points; the question is
        ' asked at most once, and Exit For skips the remaining members after a Yes.
        For lll = 0 To pi2_nroast - 1
            If po2_primoPunsol_(lll, -1, "", -1) = -1 Then
                u = MsgBox("In una o piu' aste non sono presenti le sollecitazioni." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
                If u = MsgBoxResult.Yes Then
                Else
                    Return 0
                End If
                Exit For
            End If
        Next lll

        ' Case types are matched as lowercase substrings in this order, so a type containing "slu"
        ' is never counted as rare, frequent or quasi-permanent; SLU cases split into seismic or
        ' static by pcs_slusis.
        For i = 0 To pcs_nrocas - 1
            If InStr((pcs_tipver(i)).ToLower, "slu") > 0 Then
                If pcs_slusis(i) = 1 Then
                    esiste_slu_sis = 1
                Else
                    esiste_slu_sta = 1
                End If
            ElseIf InStr((pcs_tipver(i)).ToLower, "rara") > 0 Then
                esiste_rara = 1
            ElseIf InStr((pcs_tipver(i)).ToLower, "freq") > 0 Then
                esiste_freq = 1
            ElseIf InStr((pcs_tipver(i)).ToLower, "qperm") > 0 Then
                esiste_qperm = 1
            End If
        Next

        ' Missing seismic cases only matter when the structure is in a seismic zone; the static,
        ' rare, frequent and quasi-permanent checks below always run.
        If nr1_zonasismica = 1 And esiste_slu_sis = 0 Then
            u = MsgBox("Casi di carico sismici assenti." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
            If u = MsgBoxResult.Yes Then
            Else
                Return 0
            End If
        End If

        If esiste_slu_sta = 0 Then
            u = MsgBox("Casi di carico 'SLU' statico assente." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
            If u = MsgBoxResult.Yes Then
            Else
                Return 0
            End If
        End If

        If esiste_rara = 0 Then
            u = MsgBox("Casi di carico 'RARE' assente." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
            If u = MsgBoxResult.Yes Then
            Else
                Return 0
            End If
        End If

        If esiste_freq = 0 Then
            u = MsgBox("Casi di carico 'FREQUENTE' assente." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
            If u = MsgBoxResult.Yes Then
            Else
                Return 0
            End If
        End If

        If esiste_qperm = 0 Then
            u = MsgBox("Casi di carico 'QUASI PERMANENTE' assente." & vbCr & "Vuoi comunque procedere?", MsgBoxStyle.YesNo, gest.Gestionale.ge2_TITOLOPROG)
            If u = MsgBoxResult.Yes Then
            Else
                Return 0
            End If
        End If


        Return 1
    End Function

    Public Function letteraSezioneDaNumero_(ByVal numero As Integer) As String
        ' Maps a zero-based index to an uppercase letter, for example 0 gives "A" and 3 gives "D".
        letteraSezioneDaNumero_ = Microsoft.VisualBasic.Chr(numero + 65) 'Asc("A") = 65
    End Function

    ''' <summary>
    ''' Returns the rectangle of sezdis_c through the ByRef arguments: x0,y0 is the top-left corner
    ''' and x1,y1 is that corner plus width and height. SplitterDistance is added to x, so with Left
    ''' 10, distance 300, control Left 5 and Width 200 the result is x0 = 315 and x1 = 515.
    ''' </summary>
    Public Sub posizioneSezdis(ByRef x0 As Integer, ByRef y0 As Integer, ByRef x1 As Integer, ByRef y1 As Integer)
        x0 = SplitContainer1.Left + SplitContainer1.SplitterDistance + sezdis_c.Left
        x1 = x0 + sezdis_c.Width
        y0 = SplitContainer1.Top + sezdis_c.Top
        y1 = y0 + sezdis_c.Height
    End Sub
    ''' <summary>
    ''' Same rectangle calculation for lonDis_c, but without the splitter offset on x.
    ''' </summary>
    Public Sub posizioneLondis(ByRef x0 As Integer, ByRef y0 As Integer, ByRef x1 As Integer, ByRef y1 As Integer)
        x0 = SplitContainer1.Left + lonDis_c.Left
        x1 = x0 + lonDis_c.Width
        y0 = SplitContainer1.Top + lonDis_c.Top
        y1 = y0 + lonDis_c.Height
    End Sub
    Public Sub clickInserisciSingoloFerro(ByVal plon As Integer, ByVal zr As Double, ByVal yr As Double, ByVal dia As Double, Optional ByVal sovrapponi As Integer = GX_SI, Optional ByVal aggpannello As Integer = GX_SI, Optional ByRef ritorno As Integer = GX_SI)

        ' fer_aggiungiFerro reports failure through ritorno; on GX_NO the routine returns before
        ' results are marked stale or anything is redrawn.
        Call moduleFerri.fer_aggiungiFerro(plon, -1, zr, yr, dia, 0, sovrapponi, ritorno)
        If ritorno = GX_NO Then Exit Sub
        ' Any new bar makes existing results out of date, so the calculation is marked missing
        ' before both windows are redrawn.
        Call setta_calcoloAssente(GX_SI)

        disegnoFinestraDX(-1, -1, 0, 1, 0)
        Call disegnoFinestraSX(-1, -1, 1, 0, 1)

    End Sub
    Public Function leggiInptast_(ByVal pos As Integer, ByRef ritorno As Integer) As String
        ' Returns the item at position pos of the comma-separated text in inptast_c; ritorno is
        ' passed through unchanged to the caller.
        leggiInptast_ = stringaDaElenco_(inptast_c.Text, pos, ritorno, ",")
    End Function
    Public Sub impostazioniInizialiFisse()
        disattivaclick = GX_SI
        ' Working seismic-zone and ductility values start from the plv1 values; the panels read
        ' and write the nr1 copies.
        nr1_zonasismica = plv1_zonasismica
        nr1_duttilita = plv1_duttilita

        'pannellovari
        campoCor_c.Items.Clear()
        ' The field list gets exactly three entries, indexes 0 to 2; impostazioniInizialiPannelli
        ' later selects index 1, which needs these entries to exist.
        campoCor_c.Items.Add(cr2_descampo_(0, 0))
        campoCor_c.Items.Add(cr2_descampo_(1, 0))
        campoCor_c.Items.Add(cr2_descampo_(2, 0))

        disattivaclick = GX_NO

        'asta di riferimento gerarchia
        pi2_DZanc(0) = 0
        pi2_DYanc(0) = 0

        'impostazione colori
        vedgerarchia_c.BackColor = ColWinDaIntero_(colvedgerarchia_(0))
        vrdcs_c.BackColor = ColWinDaIntero_(colvrd_(GX_NO))
        vrcd_c.BackColor = ColWinDaIntero_(colvcd_(GX_NO))
        vrsd_c.BackColor = ColWinDaIntero_(colvsd_(GX_NO))

        nmaxSisma_c.BackColor = ColWinDaIntero_(colult_(GX_NO))
        multimi_c.BackColor = ColWinDaIntero_(colult_(0))
        solNd_c.BackColor = ColWinDaIntero_(colage_(0))
        solVyd_c.BackColor = ColWinDaIntero_(colage_(0))
        solVzd_c.BackColor = ColWinDaIntero_(colage_(0))
        solTd_c.BackColor = ColWinDaIntero_(colage_(0))
        solMyd_c.BackColor = ColWinDaIntero_(colage_(0))
        solMzd_c.BackColor = ColWinDaIntero_(colage_(0))
        deform_c.BackColor = ColWinDaIntero_(colage_(0))
        diagInt_c.BackColor = ColWinDaIntero_(colage_(0))

        percarm_c.BackColor = ColWinDaIntero_(colage_(0))
        percLimArm_c.BackColor = ColWinDaIntero_(colult_(0))
        lambda_c.BackColor = ColWinDaIntero_(colage_(0))
        lamLim_c.BackColor = ColWinDaIntero_(colult_(0))
        ' The caption next to the limit-slenderness toggle takes the same colour as the toggle.
        lamlimTesto_c.BackColor = lamLim_c.BackColor

        'staffe
        DInorMax_c.BackColor = ColWinDaIntero_(colDInor_(1))
        DInorMin_c.BackColor = ColWinDaIntero_(colDInor_(0))


    End Sub
    Public Sub impostazioniInizialiPannelli()
        Dim i As Integer
        Dim punsol As Integer

        disattivaclick = GX_SI

        'pannellofiness
        astaCor_c.Items.Clear()
        For i = 0 To pi2_nroast - 1
            astaCor_c.Items.Add(CStr(i + 1))
        Next
        astaCor_c.SelectedIndex = 0
        campoCor_c.SelectedIndex = 1

        ' The previous load-case selection is kept when it is still in range after the list is
        ' rebuilt. For example, index 3 with only two cases falls back to 0, and with no cases the
        ' list is left with nothing selected.
        punsol = solCas_c.SelectedIndex
        solCas_c.Items.Clear()
        For i = 0 To pcs_nrocas - 1
            solCas_c.Items.Add(pcs_nom3d(i) & ")" & " " & pcs_descr(i))
        Next i
        If pcs_nrocas > 0 Then
            If punsol >= 0 And punsol < solCas_c.Items.Count Then
                solCas_c.SelectedIndex = punsol
            Else
                solCas_c.SelectedIndex = 0

            End If
        End If

        disattivaclick = GX_NO

        'pannellosestetti
        pannelloSestetti()
        'pannellostaffe
        pannelloStaffe()
        'pannellosollecitazioni
        pannelloSollecitazioniAgenti()
        'pannello dati generali
        pannelloDatiGenerali()


        pannelloInstabilita()
    End Sub
    Public Sub pannelloDatiGenerali()
        Dim pp As Boolean = True
        disattivaclick = GX_SI

        zonasismica_c.Checked = BooleanoDaIntero_(nr1_zonasismica)
        ' nr1_duttilita 0 selects low ductility and 1 high ductility; any other value selects low
        ' ductility without hierarchy.
        If nr1_duttilita = 0 Then
            bassaduttilita_c.Checked = True
        ElseIf nr1_duttilita = 1 Then
            altaduttilita_c.Checked = True
        Else
            bassaduttNogerarchia_c.Checked = True
        End If

        elemsecondario_c.Checked = BooleanoDaIntero_(invertiScelta(p3d.pilpri))
        mucima_c.Checked = BooleanoDaIntero_(nr1_muCima)
        ' Str puts a leading space before non-negative numbers, so these boxes show values such as
        ' " 3".
        c_q.Text = Str(p3d.qsism)
        c_muphi.Text = Str(p3d.muphi)
        c_ID_ele.Text = Str(p3d.ID_ele)
        ' Outside a seismic zone the ductility and secondary-element options are disabled. The
        ' top-moment option also needs seismic mode and any ductility choice other than the
        ' no-hierarchy one.
        If nr1_zonasismica = 0 Then pp = False
        bassaduttilita_c.Enabled = pp
        altaduttilita_c.Enabled = pp
        bassaduttNogerarchia_c.Enabled = pp
        elemsecondario_c.Enabled = pp
        mucima_c.Enabled = bln_tuttovero_(pp, invertiScelta(bassaduttNogerarchia_c.Checked))

        disattivaclick = GX_NO
    End Sub
    Public Sub pannelloSollecitazioniAgenti()
        Dim dimultimi As Boolean
        Dim punsol As Integer

        disattivaclick = GX_SI

        ' With no load case selected, case 0 is still used for the pc2_ lookups below, but
        ' dimultimi stays False and keeps the ultimate-moment and slenderness toggles disabled.
        If solCas_c.SelectedIndex = -1 Then
            dimultimi = False
            punsol = 0
        Else
            dimultimi = True
            punsol = solCas_c.SelectedIndex
        End If

        ' Every diagram toggle depends on solvis_c, the master switch for showing stresses.
        solCas_c.Enabled = (solvis_c.Checked)
        solsest_c.Enabled = (solvis_c.Checked)
        solNd_c.Enabled = (solvis_c.Checked)
        solVyd_c.Enabled = (solvis_c.Checked)
        solVzd_c.Enabled = (solvis_c.Checked)
        solTd_c.Enabled = (solvis_c.Checked)
        solMyd_c.Enabled = (solvis_c.Checked)
        solMzd_c.Enabled = (solvis_c.Checked)
        deform_c.Enabled = (solvis_c.Checked)
        percarm_c.Enabled = (solvis_c.Checked)
        percLimArm_c.Enabled = bln_tuttovero_(solvis_c.Checked, percarm_c.Checked)
        nmaxSisma_c.Enabled = bln_tuttovero_(solvis_c.Checked, solNd_c.Checked, BooleanoDaIntero_(pc2_tipslu_(punsol, 1, 1, 0)))


        ' The Nmax caption shows a percentage from pr1.VuteD that depends on the case type
        ' returned by pc2_tipslu_. In the second branch the ductility class chooses between index
        ' 52 and index 53; any other case shows the bare label.
        If pc2_tipslu_(punsol, 1, 0, 0) = GX_SI Then
            nmaxSisma_c.Text = "Nmax = " & pr1.VuteD(54) & "% di Ncls"
        ElseIf pc2_tipslu_(punsol, 0, 1, 0) = GX_SI Then
            If nr1_duttilita = 1 Then
                nmaxSisma_c.Text = "Nmax = " & pr1.VuteD(52) & "% di Ncls"
            Else
                nmaxSisma_c.Text = "Nmax = " & pr1.VuteD(53) & "% di Ncls"
            End If
        Else
            nmaxSisma_c.Text = "Nmax"
        End If

        ' The shear-resistance toggles and the hierarchy view are enabled together, whenever
        ' stresses are shown and at least one shear diagram is on.
        vrdcs_c.Enabled = bln_tuttovero_(solvis_c.Checked, bln_almenoUnoVero_(solVyd_c.Checked, solVzd_c.Checked))
        vrsd_c.Enabled = vrdcs_c.Enabled
        vrcd_c.Enabled = vrdcs_c.Enabled
        vedgerarchia_c.Enabled = vrdcs_c.Enabled

        ' The ultimate-moment toggle needs a selected case that has ultimate moments, the master
        ' switch on, and at least one bending-moment diagram shown.
        multimi_c.Enabled = bln_tuttovero_(dimultimi, BooleanoDaIntero_(pc2_casoConMult_(punsol)), (solvis_c.Checked), bln_almenoUnoVero_(solMyd_c.Checked, solMzd_c.Checked))

        ' Slenderness toggles depend on the inverted instability method and on whether the case
        ' has instability data. The limit toggle also needs lambda_c checked.
        lambda_c.Enabled = bln_tuttovero_(dimultimi, BooleanoDaIntero_(invertiScelta(nr1_metInstabilita)), BooleanoDaIntero_(pc2_casoInstabilita_(punsol)), solvis_c.Checked)
        lamLim_c.Enabled = bln_tuttovero_(dimultimi, BooleanoDaIntero_(invertiScelta(nr1_metInstabilita)), BooleanoDaIntero_(pc2_casoInstabilita_(punsol)), solvis_c.Checked, lambda_c.Checked)
        defmin_c.Enabled = bln_tuttovero_(solvis_c.Checked, deform_c.Checked)
        defmax_c.Enabled = bln_tuttovero_(solvis_c.Checked, deform_c.Checked)

        vissestut_c.Enabled = (solvis_c.Checked)
        vissesevi_c.Enabled = (solvis_c.Checked)
        vissescor_c.Enabled = (solvis_c.Checked)
        soltest_c.Enabled = (solvis_c.Checked)
        solscala_c.Enabled = (solvis_c.Checked)

        ' Turning off the interaction-diagram calculation also unchecks its display. The point,
        ' colour and scale options then follow from diagInt_c being both enabled and checked.
        If DIcalc_c.Checked = False Then diagInt_c.Checked = False
        diagInt_c.Enabled = bln_tuttovero_(solvis_c.Checked, DIcalc_c.Checked)
        DIpuntiSol_c.Enabled = bln_tuttovero_(diagInt_c.Enabled, diagInt_c.Checked)
        DInorMin_c.Enabled = DIpuntiSol_c.Enabled
        DInorMax_c.Enabled = DIpuntiSol_c.Enabled
        DIpunticontorno_c.Enabled = DIpuntiSol_c.Enabled
        DIscalaDifferenziata_c.Enabled = DIpuntiSol_c.Enabled

        disattivaclick = GX_NO

    End Sub
    Public Sub annullaPannSollecitazionii()

        ' Clears every diagram toggle with click handling suppressed; it ends by setting
        ' disattivaclick back to GX_NO.
        disattivaclick = GX_SI

        solNd_c.Checked = False
        solVyd_c.Checked = False
        solVzd_c.Checked = False
        solTd_c.Checked = False
        solMyd_c.Checked = False
        solMzd_c.Checked = False
        deform_c.Checked = False
        diagInt_c.Checked = False
        percarm_c.Checked = False
        lambda_c.Checked = False

        disattivaclick = GX_NO

    End Sub
    Public Sub attivaSoloUnDiagrammaSollecitazioni(ByVal pundia As Integer)

        ' annullaPannSollecitazionii leaves disattivaclick at GX_NO, so the flag must be set again
        ' before the toggles below are changed.
        annullaPannSollecitazionii()

        disattivaclick = GX_SI

        solvis_c.Checked = True

        ' Diagram codes: 0 axial, 1 and 2 shear, 3 torsion, 4 and 5 bending, 6 deformation, 8
        ' reinforcement percentage, 9 slenderness, 10 interaction diagram. Code 7 or any other
        ' value leaves all toggles cleared, with only the master switch on.
        If pundia = 0 Then
            solNd_c.Checked = True
        ElseIf pundia = 1 Then
            solVyd_c.Checked = True
        ElseIf pundia = 2 Then
            solVzd_c.Checked = True
        ElseIf pundia = 3 Then
            solTd_c.Checked = True
        ElseIf pundia = 4 Then
            solMyd_c.Checked = True
        ElseIf pundia = 5 Then
            solMzd_c.Checked = True
        ElseIf pundia = 6 Then
            deform_c.Checked = True
        ElseIf pundia = 8 Then
            percarm_c.Checked = True
        ElseIf pundia = 9 Then
            lambda_c.Checked = True
        ElseIf pundia = 10 Then
            diagInt_c.Checked = True
        End If

        disattivaclick = GX_NO

        ' The enabled states depend on the checkboxes just set, so the panel is refreshed before
        ' the left window is redrawn.
        pannelloSollecitazioniAgenti()
        Call disegnoFinestraSX(-1, -1, 0, 1, 1)

    End Sub

    Public Sub metodoinstabilitaClick()

        ' Ignores the radio-button changes made by pannelloInstabilita while the flag is set.
        If disattivaclick = GX_SI Then Exit Sub

        ' Stored method codes are 1 for nominal stiffness, 2 for nominal curvature and 0 for limit
        ' slenderness.
        If instRigNomin_c.Checked = True Then
            nr1_metInstabilita = 1
        ElseIf instCurNomin_c.Checked = True Then
            nr1_metInstabilita = 2
        Else
            nr1_metInstabilita = 0
        End If

        Call setta_calcoloAssente(GX_SI)

        ' The slenderness toggles in the stress panel depend on the method, so both panels are
        ' refreshed after the change.
        Call pannelloInstabilita()
        Call pannelloSollecitazioniAgenti()
        Call disegnoFinestraSX(-1, -1, 0, 0, 1)

    End Sub

    Public Sub pannelloInstabilita()

        disattivaclick = GX_SI

        If nr1_metInstabilita = 1 Then
            instRigNomin_c.Checked = True
        ElseIf nr1_metInstabilita = 2 Then
            instCurNomin_c.Checked = True
        Else
            instLamLim_c.Checked = True
        End If
        ' Second-order moments and geometric imperfections are always shown checked. The
        ' second-order box is enabled from the inverted state of the limit-slenderness choice.
        momsecondOrd_c.Checked = True
        imperfGeom_c.Checked = True
        momsecondOrd_c.Enabled = invertiScelta(instLamLim_c.Checked)

        disattivaclick = GX_NO

    End Sub
    Public Sub pannelloStaffe(Optional ByVal punast As Integer = -1, Optional ByVal puncam As Integer = -1, Optional ByVal punpzz As Integer = -1)
        Dim punstt As Integer
        Dim i As Integer
        Dim attivobrY_stt As Boolean
        Dim attivobrZ_stt As Boolean
        Dim esistestaffa As Boolean
        Dim esisteuna_staffa As Boolean

        disattivaclick = GX_SI

        ' Missing arguments default to the current member and field. If either is still -1, only
        ' the disattivaclick flag is set and cleared.
        If punast = -1 Then punast = astacor_()
        If puncam = -1 Then puncam = campocor_()

        If punast = -1 Or puncam = -1 Then
        Else

            astaCampo_c.Text = "Asta: " & punast + 1 & " - Campo: " & cr2_descampo_(puncam, 0)

            ' punstt is the stirrup type assigned to this member and field, or -1 when there is
            ' none. Piece editing needs a type with at least one piece, and attivobrY_stt and
            ' attivobrZ_stt always carry the same value.
            punstt = pi2_punStT(punast, puncam)

            If pi2_nroStT = 0 Then
                esisteuna_staffa = False
            Else
                esisteuna_staffa = True
            End If

            If punstt = -1 Then
                esistestaffa = False
                attivobrY_stt = False
                attivobrZ_stt = False
            Else
                esistestaffa = True
                If fT1(punstt).nroPzz > 0 Then
                    attivobrY_stt = True
                    attivobrZ_stt = True
                Else
                    attivobrY_stt = False
                    attivobrZ_stt = False
                End If
            End If

            If esistestaffa = True Then
                ' The stored diameter is shown times ten and rounded, so 0.8 is shown as 8.
                diacampo_c.Text = CInt(10 * (pi2_diaStC(punast, puncam)))
                passoCampo_c.Text = pi2_pasStC(punast, puncam)
            Else
                diacampo_c.Text = ""
                passoCampo_c.Text = ""

            End If
            diacampo_c.Enabled = esistestaffa
            passoCampo_c.Enabled = esistestaffa

            totstt_c.Text = "(" & pi2_nroStT & ")"
            staffatipo_c.Items.Clear()
            ' The type list is rebuilt with one entry per stirrup type and selected through
            ' staffaTipocor_. Duplicate and delete are enabled whenever any type exists, even if
            ' this field has none.
            If esisteuna_staffa = True Then
                For i = 0 To pi2_nroStT - 1
                    staffatipo_c.Items.Add(CStr(i + 1))
                Next
                staffatipo_c.SelectedIndex = staffaTipocor_()
            End If
            staffatipo_c.Enabled = esisteuna_staffa
            dupStT_c.Enabled = esisteuna_staffa
            eliStT_c.Enabled = esisteuna_staffa


            man_attivo_c.Enabled = esistestaffa
            If esistestaffa = True Then
                man_attivo_c.Checked = BooleanoDaIntero_(fT1(punstt).man_attivo)
                ' With manual mode on, leg counts come from the stored manual values and can be
                ' edited. Otherwise they are computed by stf_stt_nrobra_, 0 for Y and 1 for Z, and
                ' shown read-only.
                If fT1(punstt).man_attivo = GX_SI Then
                    nrobrYstt_c.Text = fT1(punstt).man_braY
                    nrobrZstt_c.Text = fT1(punstt).man_braZ
                    nrobrYstt_c.ReadOnly = False
                    nrobrZstt_c.ReadOnly = False
                Else
                    nrobrYstt_c.Text = stf_stt_nrobra_(0, pi2_punsez(punast), punstt, 1)
                    nrobrZstt_c.Text = stf_stt_nrobra_(1, pi2_punsez(punast), punstt, 1)
                    nrobrYstt_c.ReadOnly = True
                    nrobrZstt_c.ReadOnly = True
                End If
            Else
                man_attivo_c.Checked = False
                nrobrYstt_c.Text = ""
                nrobrZstt_c.Text = ""
                nrobrYstt_c.ReadOnly = True
                nrobrZstt_c.ReadOnly = True
            End If

            Dim coorver As String
            coorver = "  " & "|" & "  Z   " & "|" & "  Y   " & "|" & "  R   " & "|"
            If attivobrY_stt = True Then
                totPzz_c.Text = "(" & fT1(punstt).nroPzz & ")"
                ' The piece list is rebuilt only when its count changed. A missing or out-of-range
                ' punpzz then becomes 0, for example 5 with three pieces.
                If fT1(punstt).nroPzz <> staffaPzz_c.Items.Count Then
                    staffaPzz_c.Items.Clear()
                    For i = 0 To fT1(punstt).nroPzz - 1
                        staffaPzz_c.Items.Add(CStr(i + 1))
                    Next
                    If punpzz = -1 Or punpzz > fT1(punstt).nroPzz - 1 Then
                        punpzz = 0
                    End If
                Else
                    ' When the count is unchanged, an invalid punpzz keeps the user's current
                    ' selection, or 0 if nothing is selected.
                    If punpzz = -1 Or punpzz > fT1(punstt).nroPzz - 1 Then
                        If staffaPzz_c.SelectedIndex <> -1 Then
                            punpzz = staffaPzz_c.SelectedIndex
                        Else
                            punpzz = 0
                        End If
                    End If
                End If
                staffaPzz_c.SelectedIndex = (punpzz)
                diaPzz_c.Text = CInt(10 * (fT1(punstt).Dstf(punpzz)))
                nroVer_c.Text = fT1(punstt).nroVeS(punpzz)
                nrobrY_c.Text = stf_pezzo_nroBrY_(pi2_punsez(punast), punstt, punpzz)
                nrobrZ_c.Text = stf_pezzo_nroBrZ_(pi2_punsez(punast), punstt, punpzz)
                ' Adds one row per vertex of the selected piece under the Z, Y and R header, each
                ' value formatted by formatta2_ with a "|" separator.
                For i = 0 To fT1(punstt).nroVeS(punpzz) - 1
                    coorver = coorver & vbCrLf & frm.formatta.formatta2_(i + 1, "(FD_02)(NP_1)(SC_|)", 1)
                    coorver = coorver & frm.formatta.formatta2_(fT1(punstt).Zstf(punpzz, i), "(FD_06)(DV_02)(SC_|)", 1)
                    coorver = coorver & frm.formatta.formatta2_(fT1(punstt).Ystf(punpzz, i), "(FD_06)(DV_02)(SC_|)", 1)
                    coorver = coorver & frm.formatta.formatta2_(fT1(punstt).Rstf(punpzz, i), "(FD_06)(DV_02)(SC_|)", 1)
                Next
            Else
                totPzz_c.Text = "()"
                diaPzz_c.Text = ""
                nroVer_c.Text = ""
                nrobrY_c.Text = ""
                nrobrZ_c.Text = ""
            End If

            coorVer_c.Text = coorver

            staffaPzz_c.Enabled = attivobrY_stt
            ' A piece can be added to any existing stirrup type, including one with no pieces yet;
            ' the other piece commands need at least one piece.
            aggPzz_c.Enabled = esistestaffa
            dupPzz_c.Enabled = attivobrY_stt
            eliPzz_c.Enabled = attivobrY_stt
            diaPzz_c.Enabled = attivobrY_stt
            modVer_c.Enabled = attivobrY_stt
        End If

        disattivaclick = GX_NO

    End Sub
    Public Sub pannelloSestetti()
        Dim i As Integer
        Dim punsol As Integer
        Dim sollecitazione As Integer

        disattivaclick = GX_SI

        ' Rebuilds the list with pcs_nroses entries for the selected load case and keeps the
        ' previous index when it is still in range, otherwise 0. With no case selected the list
        ' stays empty.
        punsol = solCas_c.SelectedIndex
        sollecitazione = solsest_c.SelectedIndex
        solsest_c.Items.Clear()
        If punsol >= 0 Then
            For i = 0 To pcs_nroses(punsol) - 1
                solsest_c.Items.Add(CStr(i + 1))
            Next i
            If sollecitazione >= 0 And sollecitazione < solsest_c.Items.Count Then
                solsest_c.SelectedIndex = sollecitazione
            Else
                solsest_c.SelectedIndex = 0
            End If
        End If

        disattivaclick = GX_NO

    End Sub

End Class
