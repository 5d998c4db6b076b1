' Event handlers of the main form that take numeric and list input for the analysis parameters,
' start the analysis from a button, a toolbar button and a menu item, and redraw the results
' whenever a result option changes. Numeric inputs arrive through the ISNumTextChanging event:
' each handler may store the new value in a form field and sets ConsentiModifica to accept or
' refuse the edit. Every result checkbox and the load-case list lead to Visualizza_RIS, which
' clears and redraws the "Ris", "DEF" and "SpTer" CAD layers for the case in RIS_CasSel. The
' shared m_eventoff flag is raised around programmatic control changes so that handlers guarded by
' it return early instead of starting nested redraws.
Imports System.Math
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    Private Sub c_molt_da_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_molt_da.ISNumTextChanging
        ' Stores the new starting value for the deformation timer and also copies it into
        ' timer_defo_val as the current value, so the timer restarts from the new start.
        timer_defo_da = e.ValoreNuovo
        ' m_eventoff is raised only around this assignment, so any handler guarded by the flag
        ' that runs because of it skips its work.
        m_eventoff = True
        timer_defo_val = e.ValoreNuovo
        m_eventoff = False
        ' Every value is accepted here; no range check is made on the start, end or step of the
        ' timer.
        e.ConsentiModifica = True
    End Sub

    Private Sub c_molt_a_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_molt_a.ISNumTextChanging
        timer_defo_a = e.ValoreNuovo

        e.ConsentiModifica = True
    End Sub

    Private Sub c_molt_passo_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_molt_passo.ISNumTextChanging
        timer_defo_tempo = e.ValoreNuovo

        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Clears the timer_defo flag; nothing else is reset, so the timer values keep their last
    ''' settings.
    ''' </summary>
    Private Sub Button21_Click(sender As System.Object, e As System.EventArgs) Handles Button21.Click
        timer_defo = False

    End Sub

    Private Sub c_winkler_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_winkler.ISNumTextChanging
        ' Accepts only values in the range (0, 200]: for example 150 is stored, while 0, a
        ' negative value or 250 is refused and the field keeps its previous value.
        If (e.ValoreNuovo > 0 And e.ValoreNuovo <= 200) Then
            FEM_temp_Winkler = e.ValoreNuovo
            e.ConsentiModifica = True

            ' Called after each accepted parameter change in this file, so the form reflects that
            ' the inputs differ from the last calculation.
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_scorfon_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles c_scorfon.SelectedIndexChanged
        ' Index 1 sets the flag to 1; any other index, including -1 when nothing is selected, sets
        ' it to 0 and always disables c_scorfon_rig.
        Select Case c_scorfon.SelectedIndex
            Case 1
                FEM_TEMP_scorfon = 1

                ' When ESG1_pali_si is true, the label, the list itself and the value field are
                ' all disabled, so this choice is locked while piles are present.
                Label309.Enabled = Not ESG1_pali_si
                c_scorfon.Enabled = Not ESG1_pali_si
                c_scorfon_rig.Enabled = Not ESG1_pali_si

            Case Else
                FEM_TEMP_scorfon = 0

                Label309.Enabled = Not ESG1_pali_si
                c_scorfon.Enabled = Not ESG1_pali_si
                c_scorfon_rig.Enabled = False
        End Select

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_scorfon_rig_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_scorfon_rig.ISNumTextChanging
        ' Only strictly positive values are stored; zero or negative input is refused.
        If (e.ValoreNuovo > 0) Then
            FEM_TEMP_scorfon_rig = e.ValoreNuovo
            e.ConsentiModifica = True

            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' The button, the toolbar button and the menu item all run the same call with False, so they
    ''' behave identically.
    ''' </summary>
    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        CalcolaEdisegnaFEM(False)
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        CalcolaEdisegnaFEM(False)
    End Sub

    Private Sub AvvioAnalisiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AvvioAnalisiToolStripMenuItem.Click
        CalcolaEdisegnaFEM(False)
    End Sub

    Private Sub cb_ris_casi_SelectedIndexChanged_1(sender As Object, e As System.EventArgs) Handles cb_ris_casi.SelectedIndexChanged
        ' The selected case is copied to RIS_CasSel and mirrored in cmb_casosel with m_eventoff
        ' raised, so a handler on that list guarded by the flag does not redraw. The flag must be
        ' lowered before Visualizza_RIS, which would otherwise exit at once.
        RIS_CasSel = cb_ris_casi.SelectedIndex
        m_eventoff = True
        cmb_casosel.SelectedIndex = RIS_CasSel
        m_eventoff = False
        Visualizza_RIS()
    End Sub


    ''' <summary>
    ''' Has no Handles clause, so it runs only if wired elsewhere. The Menu_Vis window is created
    ''' once, given this form as FormPrincipale and made an owned form; later calls only show the
    ''' same instance again.
    ''' </summary>
    Private Sub SezioneTrasversaleToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

        If (of_Menu_Vis Is Nothing) Then

            of_Menu_Vis = New Menu_Vis

            of_Menu_Vis.FormPrincipale = Me
            AddOwnedForm(of_Menu_Vis)

        End If

        of_Menu_Vis.Show()

    End Sub


    ''' <summary>
    ''' Redraws every result diagram for the case in RIS_CasSel. Elevation diagrams are placed side
    ''' by side, moving left along x from the wall, and foundation diagrams are stacked downward
    ''' along y; each diagram drawn uses one slot of opz_larg_grafici plus opz_dist_grafici. It then
    ''' redraws the deformed shape, resets TrackBar1 and draws the active earth pressure. Drawing is
    ''' suspended throughout and resumed at both exits that follow the suspension.
    ''' </summary>
    Public Sub Visualizza_RIS()
        ' Returns while a programmatic change is in progress; this is why the callers lower
        ' m_eventoff before calling here.
        If (m_eventoff) Then
            Exit Sub
        End If

        ' With no elevation or no foundation results there is nothing to plot, and the CAD layers
        ' are left as they are.
        If (RIS_num_elv <= 0) Then
            Exit Sub
        End If

        If (RIS_num_fnd <= 0) Then
            Exit Sub
        End If

        ' From here on, every exit path sets CadSospendiDisegno back to False.
        cad_principale.CadSospendiDisegno = True

        ' With results switched off, only the "Ris" layer is emptied; the "DEF" and "SpTer" layers
        ' keep their previous contents.
        If Not cb_RIS.Checked Then
            cad_principale.CadLivelli.Attiva("Ris")
            cad_principale.CadSvuotaLivelloAttivo()
            cad_principale.CadSospendiDisegno = False
            Exit Sub
        End If

        cad_principale.CadLivelli.Attiva("Ris")
        cad_principale.CadSvuotaLivelloAttivo()

        'Disegno grafici infondazioni 
        Dim Csa_NOR_elv As Boolean = cb_ris_elv_N.Checked
        Dim Csa_TAG_elv As Boolean = cb_ris_elv_T.Checked
        Dim Csa_MOM_elv As Boolean = cb_ris_elv_M.Checked
        Dim Csa_FOR_elv As Boolean = cb_ris_elv_F.Checked
        Dim Csa_PRE_elv As Boolean = cb_ris_elv_P.Checked

        Dim Csa_TAG_fnd As Boolean = cb_ris_fnd_T.Checked
        Dim Csa_MOM_fnd As Boolean = cb_ris_fnd_M.Checked
        Dim Csa_PRE_fnd As Boolean = cb_ris_fnd_P.Checked
        Dim Csa_PSO_fnd As Boolean = cb_ris_fnd_S.Checked

        Dim Csa_NOR_pal As Boolean = cb_ris_pal_N.Checked
        Dim Csa_TAG_pal As Boolean = cb_ris_pal_T.Checked
        Dim Csa_MOM_pal As Boolean = cb_ris_pal_M.Checked

        Dim Csa_elv_mom As Boolean = cb_ris_elv_mom_fs.Checked
        Dim Csa_elv_tag As Boolean = cb_ris_elv_tag_fs.Checked
        Dim Csa_fnd_mom As Boolean = cb_ris_fnd_mom_fs.Checked
        Dim Csa_fnd_tag As Boolean = cb_ris_fnd_tag_fs.Checked
        Dim Csa_pal_mom As Boolean = cb_ris_pal_mom_fs.Checked
        Dim Csa_pal_tag As Boolean = cb_ris_pal_tag_fs.Checked

        Dim Csa_Cap_ali As Boolean = cb_ris_aliCAP.Checked
        Dim Csa_tens_cls_cmp As Boolean = cb_ris_tens.Checked
        Dim Csa_altezza_fess As Boolean = cb_ris_tens.Checked

        'La spunta sullo schermo vale solo per muro in calcestruzzo
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Csa_Cap_ali = False
            Csa_altezza_fess = False

            Csa_MOM_fnd = False
            Csa_fnd_mom = False

            If Not FEM_temp_vertag_tamu Then
                Csa_TAG_fnd = False
                Csa_fnd_tag = False
            End If

        ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            Csa_Cap_ali = False
            Csa_altezza_fess = False
        End If

        Dim Csa_Assi As Boolean = cb_ris_assi.Checked
        Dim Csa_Capacita As Boolean = cb_ris_CAP.Checked
        Dim Csa_Tiranti As Boolean = cb_ris_tir.Checked
        Dim Csa_Vincoli As Boolean = cb_ris_vin.Checked
        Dim Csa_Pali As Boolean = cb_ris_pal.Checked
        Dim Csa_Dente As Boolean = cb_ris_dente.Checked

        'Disegno del dente
        If (Csa_Dente AndAlso ESG1_dent_si) Then
            DisegnaSollecitazioni_den(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua)
        End If

        If (Csa_Pali AndAlso ESG1_pali_si) Then
            DisegnaSollecitazioni_pal(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua)
        End If

        'Disegno formato grafico tiranti
        If (Csa_Tiranti) Then
            DisegnaSollecitazioni_tir(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua, cb_ris_tir_mod.Checked)
        End If

        If fe_armF_anccos_si Then
            DisegnaSollecitazioni_armfis(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua)
        End If

        If (Csa_Vincoli) Then
            DisegnaSollecitazioni_vin(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua)
        End If

        'Disegno formato grafico STRATIGRAFIA
        If (Csa_Capacita) Then
            DisegnaSollecitazioni_stg(cad_principale.CadDisegno, RIS_CasSel, g_dp.CodiceLingua)
        End If

        'Disegno formato grafico Elevazione
        Dim Ris_massa As Double = 0
        ' The first elevation slot starts at the lesser of 0 and the x of the last vertex of
        ' poldb_prfVi_muro, minus one gap. For example, a last x of 50 with a gap of 20 gives -20,
        ' and a last x of -30 gives -50.
        Ris_massa = Min(Ris_massa, poldb_prfVi_muro.Vertice(poldb_prfVi_muro.NumVertici - 1).x)
        Ris_massa = Ris_massa - opz_dist_grafici

        ' Each drawn diagram moves the origin left by width plus gap: with width 100 and gap 20,
        ' the first diagram sits at -20 and the next at -140. The order of these blocks therefore
        ' sets the order of the diagrams on screen.
        If Csa_elv_mom Then
            DisegnaSollecitazioni_elv_Mom_FS(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_elv_tag Then
            DisegnaSollecitazioni_elv_Tag_FS(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_altezza_fess Then
            ' The cracking diagram is drawn only when FEM_temp_verfes_fu is also set; otherwise no
            ' slot is used.
            If FEM_temp_verfes_fu Then
                DisegnaSollecitazioni_elv_fessure(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
            End If
        End If


        ' One checkbox produces two diagrams, first concrete and then steel, and each uses its own
        ' slot.
        If Csa_tens_cls_cmp Then
            DisegnaSollecitazioni_elv_tens_Cls(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)
            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

            DisegnaSollecitazioni_elv_tens_Acc(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
        End If

        ' The ali diagrams need both fe_armT_si and the ali checkbox; inside them, cracking and
        ' stresses follow the same rules as the wall diagrams above, with FEM_temp_verfes_ap in
        ' place of FEM_temp_verfes_fu.
        If fe_armT_si Then
            If Csa_Cap_ali Then
                DisegnaSollecitazioni_elv_ali_Mom_FS(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

                DisegnaSollecitazioni_elv_ali_Tag_FS(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

                If Csa_altezza_fess Then
                    If FEM_temp_verfes_ap Then
                        DisegnaSollecitazioni_elv_ali_fessure(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                        Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                    End If
                End If

                If Csa_tens_cls_cmp Then
                    DisegnaSollecitazioni_elv_ali_tens_Cls(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)
                    Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

                    DisegnaSollecitazioni_elv_ali_tens_Acc(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                    Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                End If
            End If
        End If


        If Csa_MOM_elv Then
            DisegnaSollecitazioni_elv_Mom(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_TAG_elv Then
            DisegnaSollecitazioni_elv_Tag(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_NOR_elv Then
            DisegnaSollecitazioni_elv_Nor(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_FOR_elv Then
            DisegnaSollecitazioni_elv_For(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)

        End If

        If Csa_PRE_elv Then
            DisegnaSollecitazioni_elv_Pre(cad_principale.CadDisegno, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
        End If

        ' The axes are drawn at the final origin and do not use a slot, so they sit past the last
        ' diagram.
        If Csa_Assi Then
            DisegnaSollecitazioni_elv_assi(cad_principale.CadDisegno, Ris_massa, False)
        End If


        'Disegno formato grafico Fondazione
        Dim Ris_alt_tax As Double = 0


        ' The foundation stack starts at the lower of these two cp2_cz values, moved down by the
        ' tooth height when a tooth exists and then by one gap.
        Ris_alt_tax = Min(cp2_cz(3, 0), cp2_cz(2, 0))


        'Je trovo l'altezza del dente 
        If (ESG1_dent_si) Then
            Ris_alt_tax = Ris_alt_tax - ESG1_dent_alt
        End If

        Ris_alt_tax = Ris_alt_tax - opz_dist_grafici

        'Disegno il titolo anche per la sezione
        Dim larg_Base As Double = 0

        ' Without piles the foundation diagrams keep larg_Base at 0. With piles it is the span
        ' between the first and last RIS_quo_fnd values plus 40: for example, values from 0 to 3.5
        ' give 43.5.
        If (ESG1_pali_si) Then
            larg_Base = (RIS_quo_fnd(RIS_num_fnd - 1) - RIS_quo_fnd(0)) + 40
        End If

        If Csa_Capacita Then
            ' Subtracting (gap*0.5 - gap) raises the origin by half a gap. With a gap of 20 and
            ' width 100, an origin A becomes A+10 for the capacity drawing and then
            ' A+10-(100+10+10) = A-110 for the next diagram.
            Ris_alt_tax = Ris_alt_tax - ((opz_dist_grafici * 0.5) - opz_dist_grafici)

            DisegnaVerTer(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + (opz_dist_grafici * 0.5) + 10)
        End If

        If Csa_fnd_mom Then
            DisegnaSollecitazioni_fnd_Mom_FS(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
        End If

        If Csa_fnd_tag Then
            DisegnaSollecitazioni_fnd_Tag_FS(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
        End If


        If Csa_altezza_fess Then
            If FEM_temp_verfes_fo Then
                DisegnaSollecitazioni_fnd_fessure(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

                Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
            End If
        End If

        If Csa_tens_cls_cmp Then
            DisegnaSollecitazioni_fnd_tens_Cls(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)
            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)

            DisegnaSollecitazioni_fnd_tens_Acc(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
        End If

        If Csa_MOM_fnd Then
            DisegnaSollecitazioni_fnd_Mom(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
        End If

        If Csa_TAG_fnd Then
            DisegnaSollecitazioni_fnd_Tag(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, FEM_temp_linTag, g_dp.CodiceLingua, False)

            Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
        End If

        ' Without piles the pressure diagram is always drawn when checked; with piles it is drawn
        ' only when ParIndiceStringa(3) of the first global parameter set equals 1.
        If Csa_PRE_fnd Then
            If Not ESG1_pali_si Then
                DisegnaSollecitazioni_fnd_Pre(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

                Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
            Else
                If ESG1_pali_si Then
                    If (g_dp.ParGlo(0).ParIndiceStringa(3) = 1) Then
                        DisegnaSollecitazioni_fnd_Pre(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

                        Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
                    End If
                End If
            End If
        End If

        ' The SottoPre diagram needs TRF1_fld_si, and its slot is used only when FEM_temp_coefFilt
        ' is positive; otherwise the axes that follow are placed at the same offset.
        If Csa_PSO_fnd Then
            If TRF1_fld_si Then
                DisegnaSollecitazioni_fnd_SottoPre(cad_principale.CadDisegno, RIS_CasSel, larg_Base, Ris_alt_tax, g_dp.CodiceLingua, False)

                If FEM_temp_coefFilt > 0 Then
                    Ris_alt_tax = Ris_alt_tax - (opz_larg_grafici + opz_dist_grafici)
                End If


            End If

        End If

        ' As for the elevation, the axes take the final foundation offset without using a slot.
        If (Csa_Assi) Then
            DisegnaSollecitazioni_fnd_assi(cad_principale.CadDisegno, larg_Base, Ris_alt_tax, False)
        End If

        'Disegno grafici PALI a quota di FINE SCAVO
        If ESG1_pali_si Then
            ' Pile diagrams are drawn only in pile mode 2, and their x origin restarts from the
            ' same start used for the elevation diagrams.
            If FEM_temp_pali_mod = 2 Then
                'Disegno i grafici a finescavo
                Ris_massa = 0

                Ris_massa = Min(Ris_massa, poldb_prfVi_muro.Vertice(poldb_prfVi_muro.NumVertici - 1).x)

                Ris_massa = Ris_massa - opz_dist_grafici

                Dim i As Integer

                ' Piles are visited from the last index down to 0, and each pile's diagrams
                ' continue leftward from where the previous pile stopped. ris_massa2 keeps the
                ' pile's own starting x so that its title lines up with its first diagram.
                For i = (ESG1_pali_num - 1) To 0 Step -1
                    Dim ris_massa2 As Double = Ris_massa

                    If Csa_MOM_pal Then
                        DisegnaSollecitazioni_pal_Mom(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                        Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                    End If

                    If Csa_TAG_pal Then
                        DisegnaSollecitazioni_pal_Tag(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                        Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                    End If


                    If Csa_NOR_pal Then
                        DisegnaSollecitazioni_pal_Nor(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                        Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                    End If

                    ' For a micropile only the SigId diagram is drawn, under the moment checkbox,
                    ' and the pile shear diagram is skipped; other pile types get separate moment
                    ' and shear diagrams.
                    If ESG1_pali_tipo(i) = Tipo_Palo.micropalo Then
                        If Csa_pal_mom Then
                            DisegnaSollecitazioni_pal_SigId_FS(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                        End If
                    Else
                        If Csa_pal_mom Then
                            DisegnaSollecitazioni_pal_Mom_FS(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                        End If

                        If Csa_pal_tag Then
                            DisegnaSollecitazioni_pal_Tag_FS(cad_principale.CadDisegno, i, RIS_CasSel, Ris_massa, g_dp.CodiceLingua, False)

                            Ris_massa = Ris_massa - (opz_larg_grafici + opz_dist_grafici)
                        End If
                    End If

                    'Disegno titolo della sollecitazione
                    DisegnaSollecitazioni_pal_titolo(cad_principale.CadDisegno, i, ris_massa2, Csa_MOM_pal, Csa_TAG_pal, Csa_NOR_pal, Csa_pal_mom, Csa_pal_tag)
                Next
            End If
        End If

        ' The "DEF" layer is emptied and redrawn on every call for the selected case.
        cad_principale.CadLivelli.Attiva("DEF")
        cad_principale.CadSvuotaLivelloAttivo()

        'Disegno le deformate
        DisegnaDefoFEM(RIS_CasSel, 10)

        'Azzero la roba precedente
        If (m_eventoff) Then
            ' Puts TrackBar1 back to 0. When the flag is not already raised it is raised just for
            ' this assignment and then lowered again, so the flag ends in the state it had before.
            TrackBar1.Value = 0
        Else
            m_eventoff = True
            TrackBar1.Value = 0
            m_eventoff = False
        End If

        'Aggiorno la rigidezza axx alla testa terreno e il momento minimo positivo

        CalcolaBetamBetas()
        CalcolaKhKv()


        'Disegno la spinta DA MONTE!!!
        'dal momento che potrebbe cambiare la deformata non devo disegnarla...
        Dim datispingu As GeoMuroSpintaCuneo
        ' The second argument is 1 when CAS1_Ssm_SI is true for the selected case and 0 otherwise.
        datispingu = ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))

        Dim sptot As GeoMuroSpintaCuneo.DatiSpinta
        ' The active thrust is computed from the data for the selected case and the cp2_cz(2, 0)
        ' level, and it is computed again on every redraw.
        sptot = CalcolaSpintaAttiva(datispingu, cp2_cz(2, 0))

        cad_principale.CadLivelli.Attiva("SpTer")
        cad_principale.CadSvuotaLivelloAttivo()

        ' The pressure drawing goes on its own emptied "SpTer" layer, and drawing resumes only
        ' after it is finished.
        DisegnaSpintaMonte(cad_principale.CadDisegno, sptot, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)
        cad_principale.CadSospendiDisegno = False
    End Sub

    ''' <summary>
    ''' Each result checkbox handler below follows this same pattern: it does nothing during
    ''' programmatic changes and otherwise redraws all the results.
    ''' </summary>
    Private Sub cb_RIS_CheckedChanged(sender As Object, e As System.EventArgs) Handles cb_RIS.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_N_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_elv_N.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_M_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_elv_M.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_T_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_elv_T.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_F_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_elv_F.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_P_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_elv_P.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_fnd_M_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_fnd_M.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If


        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_fnd_T_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_fnd_T.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_pal_M_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_pal_M.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_pal_T_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_pal_T.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_pal_N_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_pal_N.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_fnd_P_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_fnd_P.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_tir_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_tir.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_vin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_vin.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_pal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_pal.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_assi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_assi.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        ' Calls Visuali with the fixed argument 3.
        Visuali(3)

    End Sub

    ''' <summary>
    ''' Any edit of c_int_vis moves the focus to c_muro_intmod_val with its text fully selected;
    ''' ConsentiModifica is not set here.
    ''' </summary>
    Private Sub c_int_vis_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_int_vis.ISNumTextChanging
        c_muro_intmod_val.NumSelezionaTutto()
        c_muro_intmod_val.Focus()
    End Sub

    ''' <summary>
    ''' Toggling the capacity checkbox also redraws, which adds or removes both the stratigraphy
    ''' drawing and the capacity slot at the top of the foundation stack.
    ''' </summary>
    Private Sub cb_ris_CAP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cb_ris_CAP.CheckedChanged
        If (m_eventoff) Then
            Exit Sub
        End If

        Visualizza_RIS()
    End Sub
End Class
