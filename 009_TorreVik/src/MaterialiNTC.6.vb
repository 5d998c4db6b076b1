' Loads the stored material data into this form's controls and sets which of them the user may
' edit. It first looks at ESG1_tipo to pick one of three wall-type layouts. The layout checks a
' radio option, enables or disables TabControl1, TabControl2 and four panels, and adds or removes
' TabPage2 and TabPage4. It then fills five groups of fields (CLS, PIE, ACC, ACP, TIRANTI) from
' either the EC or the NTC set of MAT1_ fields, as chosen by NOR_nor, and locks or unlocks each
' group from its type combo. The tie-rod section also writes the chosen multiplier and the
' resulting usable Tmax back into the shared MAT1_ fields, so ESG1_tipo, NOR_nor and the MAT1_
' values must be set before it is called.
Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AggiornaControlli
    ''' </summary>
    Public Sub AggiornaControlli()

        'Verifica se attivare solo PIETRA oppure solo MURATURA IN FONCA/FUSTO 
        'oppure PIETRA/MURATURA IN FONCA/FUSTO + MURATURA
        If ESG1_tipo = Tipo_Muro.a_muratura Then

            'Imposta la scelta "MURATURA"
            c_esg1_tipo_1.Checked = True

            'pannello pietra CLS - PIE - ACC - ACP
            Me.TabControl1.Enabled = False
            ' The four panels are disabled together with TabControl1 in this layout, so none of
            ' the CLS/PIE/ACC/ACP inputs can be edited.
            Me.Panel4.Enabled = False
            Me.Panel12.Enabled = False
            Me.Panel1.Enabled = False
            Me.Panel5.Enabled = False

            'abilita successivamente i tab A malta e solo fonca 
            Me.TabControl2.Enabled = True

            ' Each Contains check makes the tab change depend only on the current ESG1_tipo,
            ' whatever tabs an earlier call left in place, so repeated calls stay consistent.
            If Me.TabControl1.TabPages.Contains(Me.TabPage2) = True Then
                Me.TabControl1.TabPages.Remove(Me.TabPage2)
            End If

            ' In the masonry layout TabPage2 is taken out of TabControl1 and TabPage4 is put into
            ' TabControl2.
            If Me.TabControl2.TabPages.Contains(Me.TabPage4) = False Then
                Me.TabControl2.TabPages.Add(Me.TabPage4)
            End If

        ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then

            'Imposta la scelta "FONCA/FUSTO + MURATURA"
            c_esg1_tipo_2.Checked = True

            'pannelli PIE e TIRANTI disabilitati
            Me.TabControl1.Enabled = True
            ' In this layout TabControl1, Panel4 and Panel12 stay usable while Panel1 and Panel5
            ' are disabled, and both TabPage2 and TabPage4 are removed.
            Me.Panel4.Enabled = True
            Me.Panel12.Enabled = True
            Me.Panel1.Enabled = False
            Me.Panel5.Enabled = False

            'abilita successivamente i tab A malta e solo fonca 
            Me.TabControl2.Enabled = True

            If Me.TabControl1.TabPages.Contains(Me.TabPage2) = True Then
                Me.TabControl1.TabPages.Remove(Me.TabPage2)
            End If

            If Me.TabControl2.TabPages.Contains(Me.TabPage4) = True Then
                Me.TabControl2.TabPages.Remove(Me.TabPage4)
            End If

        Else

            'Imposta la scelta "ABBINARE MURATURA"
            c_esg1_tipo_0.Checked = True

            ' This branch catches every ESG1_tipo value other than the two tested above. It
            ' enables all of TabControl1 and its panels and disables TabControl2.
            Me.TabControl1.Enabled = True
            Me.Panel4.Enabled = True
            Me.Panel12.Enabled = True
            Me.Panel1.Enabled = True
            Me.Panel5.Enabled = True

            'disabilita successivamente i tab A malta e solo fonca 
            Me.TabControl2.Enabled = False

            ' Add appends the page to the end of the collection, so TabPage2 comes back after any
            ' pages already in TabControl1.
            If Me.TabControl1.TabPages.Contains(Me.TabPage2) = False Then
                Me.TabControl1.TabPages.Add(Me.TabPage2)
            End If

            If Me.TabControl2.TabPages.Contains(Me.TabPage4) = True Then
                Me.TabControl2.TabPages.Remove(Me.TabPage4)
            End If

        End If

        'CLS
        If NOR_nor = NormativaUsata.EC Then

            ' With an empty item list the combo keeps its current SelectedIndex, which is -1 for
            ' an empty list. That leaves the CLS fields locked by the check below.
            If cb_cls_NTC_tipo.Items.Count > 0 Then
                cb_cls_NTC_tipo.SelectedIndex = MAT1_EC_cls_tipoCls
            End If

            ' The description and numbers are copied whatever the combo index, including the
            ' derived fcd.
            c_cls_NTC_descr.Text = MAT1_EC_cls_descr
            c_cls_NTC_gamma.NumValore = MAT1_EC_cls_gamma
            c_cls_NTC_SLU_fck.NumValore = MAT1_EC_cls_fck
            c_cls_NTC_SLU_gammac.NumValore = MAT1_EC_cls_gammac
            c_cls_NTC_SLU_fcd.NumValore = MAT1_EC_cls_fcd
            c_cls_NTC_SLU_E.NumValore = MAT1_EC_cls_E
            c_cls_NTC_SLU_Rf.NumValore = MAT1_EC_cls_alfacc
            c_cls_NTC_SLU_epsilonC2.NumValore = MAT1_EC_cls_epsilonC2
            c_cls_NTC_SLU_epsilonCu2.NumValore = MAT1_EC_cls_epsilonCu2

        Else

            If cb_cls_NTC_tipo.Items.Count > 0 Then
                cb_cls_NTC_tipo.SelectedIndex = MAT1_NTC_cls_tipoCls
            End If

            ' The NTC branch follows the EC one field by field, reading the MAT1_NTC_ set instead.
            c_cls_NTC_descr.Text = MAT1_NTC_cls_descr
            c_cls_NTC_gamma.NumValore = MAT1_NTC_cls_gamma
            c_cls_NTC_SLU_fck.NumValore = MAT1_NTC_cls_fck
            c_cls_NTC_SLU_gammac.NumValore = MAT1_NTC_cls_gammac
            c_cls_NTC_SLU_fcd.NumValore = MAT1_NTC_cls_fcd
            c_cls_NTC_SLU_E.NumValore = MAT1_NTC_cls_E
            c_cls_NTC_SLU_Rf.NumValore = MAT1_NTC_cls_alfacc
            c_cls_NTC_SLU_epsilonC2.NumValore = MAT1_NTC_cls_epsilonC2
            c_cls_NTC_SLU_epsilonCu2.NumValore = MAT1_NTC_cls_epsilonCu2

        End If

        ' Reads SelectedIndex after it was set above. Index 0 unlocks the CLS inputs and any other
        ' index, including -1, locks them. fcd and E are not touched here and keep their earlier
        ' read-only state.
        If cb_cls_NTC_tipo.SelectedIndex = 0 Then
            c_cls_NTC_SLU_fck.NumReadOnly = False
            ' The CLS description is switched with Enabled, while ACC and ACP switch their
            ' descriptions with ReadOnly.
            c_cls_NTC_descr.Enabled = True
            c_cls_NTC_gamma.NumReadOnly = False
            c_cls_NTC_SLU_gammac.NumReadOnly = False
            c_cls_NTC_SLU_Rf.NumReadOnly = False
            c_cls_NTC_SLU_epsilonC2.NumReadOnly = False
            c_cls_NTC_SLU_epsilonCu2.NumReadOnly = False
        Else
            c_cls_NTC_SLU_fck.NumReadOnly = True
            c_cls_NTC_descr.Enabled = False
            c_cls_NTC_gamma.NumReadOnly = True
            c_cls_NTC_SLU_gammac.NumReadOnly = True
            c_cls_NTC_SLU_Rf.NumReadOnly = True
            c_cls_NTC_SLU_epsilonC2.NumReadOnly = True
            c_cls_NTC_SLU_epsilonCu2.NumReadOnly = True
        End If

        'PIE-AMR
        If NOR_nor = NormativaUsata.EC Then

            c_pie_NTC_descr.Text = MAT1_EC_pie_descr
            c_pie_NTC_SLU_fk.NumValore = MAT1_EC_pie_fk

            ' A sfrt value of 0 checks option 0, and any other value checks option 1, so exactly
            ' one of the pair ends up checked.
            If MAT1_EC_pie_sfrt = 0 Then
                c_pie_NTC_SLU_sfrt_0.Checked = True
                c_pie_NTC_SLU_sfrt_1.Checked = False
            Else
                c_pie_NTC_SLU_sfrt_0.Checked = False
                c_pie_NTC_SLU_sfrt_1.Checked = True
            End If

            ' These enabled states come from the checkboxes just set: fvk0i and mui follow option
            ' 0 and tau0i follows option 1.
            c_pie_NTC_SLU_fvk0i.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
            c_pie_NTC_SLU_mui.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
            c_pie_NTC_SLU_tau0i.Enabled = c_pie_NTC_SLU_sfrt_1.Checked

            ' All values are loaded even into disabled fields, so the stored numbers are already
            ' in place when the user changes option.
            c_pie_NTC_SLU_fvk0i.NumValore = MAT1_EC_pie_fvk0i
            c_pie_NTC_SLU_fvk0e.NumValore = MAT1_EC_pie_fvk0e
            c_pie_NTC_SLU_mui.NumValore = MAT1_EC_pie_mui
            c_pie_NTC_SLU_mue.NumValore = MAT1_EC_pie_mue
            c_pie_NTC_SLU_tau0i.NumValore = MAT1_EC_pie_tau0i

            ' Only a stored value of exactly 1 checks usae. 0 or any other number leaves it
            ' unchecked, which then disables fvk0e and mue.
            If MAT1_EC_pie_usae = 1 Then
                c_pie_NTC_SLU_usae.Checked = True
            Else
                c_pie_NTC_SLU_usae.Checked = False
            End If

            c_pie_NTC_SLU_fvk0e.Enabled = c_pie_NTC_SLU_usae.Checked
            c_pie_NTC_SLU_mue.Enabled = c_pie_NTC_SLU_usae.Checked

            c_pie_NTC_SLU_E.NumValore = MAT1_EC_pie_E
            c_pie_NTC_gamma.NumValore = MAT1_EC_pie_gamma
            c_pie_NTC_gammaM.NumValore = MAT1_EC_pie_gammaM
            c_pie_NTC_gammaMs.NumValore = MAT1_EC_pie_gammaMs
        Else
            c_pie_NTC_descr.Text = MAT1_NTC_pie_descr
            c_pie_NTC_SLU_fk.NumValore = MAT1_NTC_pie_fk

            ' Same rules as the EC branch: 0 selects option 0, and any other value selects option
            ' 1.
            If MAT1_NTC_pie_sfrt = 0 Then
                c_pie_NTC_SLU_sfrt_0.Checked = True
                c_pie_NTC_SLU_sfrt_1.Checked = False
            Else
                c_pie_NTC_SLU_sfrt_0.Checked = False
                c_pie_NTC_SLU_sfrt_1.Checked = True
            End If

            c_pie_NTC_SLU_fvk0i.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
            c_pie_NTC_SLU_mui.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
            c_pie_NTC_SLU_tau0i.Enabled = c_pie_NTC_SLU_sfrt_1.Checked

            c_pie_NTC_SLU_fvk0i.NumValore = MAT1_NTC_pie_fvk0i
            c_pie_NTC_SLU_fvk0e.NumValore = MAT1_NTC_pie_fvk0e
            c_pie_NTC_SLU_mui.NumValore = MAT1_NTC_pie_mui
            c_pie_NTC_SLU_mue.NumValore = MAT1_NTC_pie_mue
            c_pie_NTC_SLU_tau0i.NumValore = MAT1_NTC_pie_tau0i

            ' As in the EC branch, only the value 1 turns on the external fvk0e/mue fields.
            If MAT1_NTC_pie_usae = 1 Then
                c_pie_NTC_SLU_usae.Checked = True
            Else
                c_pie_NTC_SLU_usae.Checked = False
            End If

            c_pie_NTC_SLU_fvk0e.Enabled = c_pie_NTC_SLU_usae.Checked
            c_pie_NTC_SLU_mue.Enabled = c_pie_NTC_SLU_usae.Checked

            c_pie_NTC_SLU_E.NumValore = MAT1_NTC_pie_E
            c_pie_NTC_gamma.NumValore = MAT1_NTC_pie_gamma
            c_pie_NTC_gammaM.NumValore = MAT1_NTC_pie_gammaM
            c_pie_NTC_gammaMs.NumValore = MAT1_NTC_pie_gammaMs

        End If

        'ACC
        If NOR_nor = NormativaUsata.EC Then
            ' Unlike CLS, cb_acc_NTC_tipo is not set from stored data here. The lock below depends
            ' on whatever the combo already shows.
            c_acc_NTC_descr.Text = MAT1_EC_acc_descr
            c_acc_NTC_SLU_E.NumValore = MAT1_EC_acc_E
            c_acc_NTC_SLU_fyk.NumValore = MAT1_EC_acc_fyk
            c_acc_NTC_SLU_f1k.NumValore = MAT1_EC_acc_ftk
            c_acc_NTC_SLU_gammaS.NumValore = MAT1_EC_acc_gammaS
            c_acc_NTC_SLU_epsilonYd.NumValore = MAT1_EC_acc_epsilonYD
            c_acc_NTC_SLU_epsilonUd.NumValore = MAT1_EC_acc_epsilonUD
            c_acc_NTC_SLU_fyd.NumValore = MAT1_EC_acc_fyd
            c_acc_NTC_SLU_fud.NumValore = MAT1_EC_acc_fud
        Else
            c_acc_NTC_descr.Text = MAT1_NTC_acc_descr
            c_acc_NTC_SLU_E.NumValore = MAT1_NTC_acc_E
            c_acc_NTC_SLU_fyk.NumValore = MAT1_NTC_acc_fyk
            c_acc_NTC_SLU_f1k.NumValore = MAT1_NTC_acc_ftk
            c_acc_NTC_SLU_gammaS.NumValore = MAT1_NTC_acc_gammaS
            c_acc_NTC_SLU_epsilonYd.NumValore = MAT1_NTC_acc_epsilonYD
            c_acc_NTC_SLU_epsilonUd.NumValore = MAT1_NTC_acc_epsilonUD
            c_acc_NTC_SLU_fyd.NumValore = MAT1_NTC_acc_fyd
            c_acc_NTC_SLU_fud.NumValore = MAT1_NTC_acc_fud
        End If

        ' Index 0 unlocks the characteristic steel inputs. fyd and fud are not in either list and
        ' keep their earlier read-only state.
        If cb_acc_NTC_tipo.SelectedIndex = 0 Then
            c_acc_NTC_descr.ReadOnly = False
            c_acc_NTC_SLU_E.NumReadOnly = False
            c_acc_NTC_SLU_fyk.NumReadOnly = False
            c_acc_NTC_SLU_f1k.NumReadOnly = False
            c_acc_NTC_SLU_gammaS.NumReadOnly = False
            c_acc_NTC_SLU_epsilonYd.NumReadOnly = False
            c_acc_NTC_SLU_epsilonUd.NumReadOnly = False
        Else
            c_acc_NTC_descr.ReadOnly = True
            c_acc_NTC_SLU_E.NumReadOnly = True
            c_acc_NTC_SLU_fyk.NumReadOnly = True
            c_acc_NTC_SLU_f1k.NumReadOnly = True
            c_acc_NTC_SLU_gammaS.NumReadOnly = True
            c_acc_NTC_SLU_epsilonYd.NumReadOnly = True
            c_acc_NTC_SLU_epsilonUd.NumReadOnly = True
        End If

        'ACP
        If NOR_nor = NormativaUsata.EC Then
            ' As with ACC, the ACP type combo is not set here. Both the 40 and 80 pairs of yield,
            ' ultimate and design values are loaded.
            c_acp_NTC_descr.Text = MAT1_EC_acp_descr
            c_acp_NTC_SLU_E.NumValore = MAT1_EC_acp_E
            c_acp_NTC_SLU_fy40.NumValore = MAT1_EC_acp_fy40
            c_acp_NTC_SLU_fy80.NumValore = MAT1_EC_acp_fy80
            c_acp_NTC_SLU_fu40.NumValore = MAT1_EC_acp_ft40
            c_acp_NTC_SLU_fu80.NumValore = MAT1_EC_acp_ft80
            c_acp_NTC_SLU_gammam0.NumValore = MAT1_EC_acp_gammaM0
            c_acp_NTC_SLU_fyd40.NumValore = MAT1_EC_acp_fyd40
            c_acp_NTC_SLU_fyd80.NumValore = MAT1_EC_acp_fyd80
            c_acp_NTC_SLU_fud40.NumValore = MAT1_EC_acp_ftd40
            c_acp_NTC_SLU_fud80.NumValore = MAT1_EC_acp_ftd80
        Else
            c_acp_NTC_descr.Text = MAT1_NTC_acp_descr
            c_acp_NTC_SLU_E.NumValore = MAT1_NTC_acp_E
            c_acp_NTC_SLU_fy40.NumValore = MAT1_NTC_acp_fy40
            c_acp_NTC_SLU_fy80.NumValore = MAT1_NTC_acp_fy80
            c_acp_NTC_SLU_fu40.NumValore = MAT1_NTC_acp_ft40
            c_acp_NTC_SLU_fu80.NumValore = MAT1_NTC_acp_ft80
            c_acp_NTC_SLU_gammam0.NumValore = MAT1_NTC_acp_gammaM0
            c_acp_NTC_SLU_fyd40.NumValore = MAT1_NTC_acp_fyd40
            c_acp_NTC_SLU_fyd80.NumValore = MAT1_NTC_acp_fyd80
            c_acp_NTC_SLU_fud40.NumValore = MAT1_NTC_acp_ftd40
            c_acp_NTC_SLU_fud80.NumValore = MAT1_NTC_acp_ftd80
        End If

        ' Index 0 unlocks the ACP inputs. The design values fyd40, fyd80, fud40 and fud80 are left
        ' out of the lock and keep their earlier read-only state.
        If cb_acp_NTC_tipo.SelectedIndex = 0 Then
            c_acp_NTC_descr.ReadOnly = False
            c_acp_NTC_SLU_E.NumReadOnly = False
            c_acp_NTC_SLU_fy40.NumReadOnly = False
            c_acp_NTC_SLU_fy80.NumReadOnly = False
            c_acp_NTC_SLU_fu40.NumReadOnly = False
            c_acp_NTC_SLU_fu80.NumReadOnly = False
            c_acp_NTC_SLU_gammam0.NumReadOnly = False
        Else
            c_acp_NTC_descr.ReadOnly = True
            c_acp_NTC_SLU_E.NumReadOnly = True
            c_acp_NTC_SLU_fy40.NumReadOnly = True
            c_acp_NTC_SLU_fy80.NumReadOnly = True
            c_acp_NTC_SLU_fu40.NumReadOnly = True
            c_acp_NTC_SLU_fu80.NumReadOnly = True
            c_acp_NTC_SLU_gammam0.NumReadOnly = True
        End If

        'TIRANTI
        If NOR_nor = NormativaUsata.EC Then
            c_tir_acc_Tmax.NumValore = MAT1_EC_tirt_Tmax

            ' Maps the stored index 1 to 6 to a radio button and a multiplier (1, 0.75, 0.7,
            ' 0.625, 0.6, 0.5). An index outside 1 to 6 matches no Case, so the radios and the
            ' stored multiplier keep their previous values.
            Select Case MAT1_EC_tirt_Tmax_usato_ind
                Case 1
                    rb_1.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 1.0#
                Case 2
                    rb_2.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 0.75
                Case 3
                    rb_3.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 0.7
                Case 4
                    rb_4.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 0.625
                Case 5
                    rb_5.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 0.6
                Case 6
                    rb_6.Checked = True
                    MAT1_EC_tirt_Tmax_usato_molt = 0.5
            End Select

            ' The usable tension is written back to shared state without rounding. For example,
            ' Tmax 200 with index 2 gives a multiplier of 0.75 and a usable value of 150.
            MAT1_EC_tirt_Tmax_usato = MAT1_EC_tirt_Tmax * MAT1_EC_tirt_Tmax_usato_molt

            ' Every option's value is shown, not only the selected one, each rounded to one
            ' decimal. For example, Tmax 123.45 × 0.625 = 77.15625 shows as 77.2, while the usable
            ' value above stays 77.15625.
            c_rb_1.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 1.0#, 1)
            c_rb_2.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.75, 1)
            c_rb_3.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.7, 1)
            c_rb_4.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.625, 1)
            c_rb_5.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.6, 1)
            c_rb_6.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.5, 1)
            c_tir_acc_E.NumValore = MAT1_EC_tirt_E
        Else
            c_tir_acc_Tmax.NumValore = MAT1_NTC_tirt_Tmax

            ' The NTC tie-rod selection uses the same index-to-multiplier table as the EC one.
            Select Case MAT1_NTC_tirt_Tmax_usato_ind
                Case 1
                    rb_1.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 1.0#
                Case 2
                    rb_2.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 0.75
                Case 3
                    rb_3.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 0.7
                Case 4
                    rb_4.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 0.625
                Case 5
                    rb_5.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 0.6
                Case 6
                    rb_6.Checked = True
                    MAT1_NTC_tirt_Tmax_usato_molt = 0.5
            End Select

            ' As in the EC branch, this updates the shared NTC usable Tmax from the multiplier
            ' chosen above, or from the earlier multiplier when the index matched no Case.
            MAT1_NTC_tirt_Tmax_usato = MAT1_NTC_tirt_Tmax * MAT1_NTC_tirt_Tmax_usato_molt

            ' The displayed option values are rounded and independent of the selection, as in the
            ' EC branch.
            c_rb_1.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 1.0#, 1)
            c_rb_2.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.75, 1)
            c_rb_3.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.7, 1)
            c_rb_4.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.625, 1)
            c_rb_5.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.6, 1)
            c_rb_6.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.5, 1)
            ' The tie-rod E value is copied last. It plays no part in the multiplier logic above.
            c_tir_acc_E.NumValore = MAT1_NTC_tirt_E
        End If

    End Sub

End Class
