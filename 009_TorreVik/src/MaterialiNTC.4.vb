' Event handlers for the wall-type and material tabs of the form: each one copies the value the
' user just edited into either the EC or the NTC set of MAT1 fields, depending on NOR_nor. The
' shared flag m_eventoff is raised around every change the code makes to controls, so handlers
' fired by those changes return at once instead of writing back or recursing. Numeric inputs
' arrive through ISNumTextChanging, and setting ConsentiModifica to True accepts the new value.
' Strength inputs and type combos then call CalcolaValoriCls, CalcolaValoriAcc or CalcolaValoriAcp
' to recompute derived values before AggiornaControlli redraws the form. With Option Compare Text,
' string "=" tests such as the language-code checks ignore case.
Option Compare Text

Imports MideVan.CtrNumero

Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ' EVENTI SUL TAB ESG1

    Private Sub c_esg1_tipo_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_esg1_tipo_2.CheckedChanged

        ' This returns when the change came from code, for example the rollback below that
        ' re-checks the previous wall type when the user answers No.
        If m_eventoff Then Return


        ' Unchecking this radio also raises CheckedChanged, but only the transition to checked
        ' does anything.
        If c_esg1_tipo_2.Checked = True Then

            Dim i As Integer
            Dim s As String
            s = ""
            ' The prompt language is picked by language code: "en" gives English, "fr" gives
            ' French, and any other code, including an empty one, falls through to Italian.
            If g_dp.CodiceLingua = "en" Then
                s = "Note: This choice will disable the reinforcements "
                s = s & Environment.NewLine
                s = s & "that may be present."
                s = s & Environment.NewLine
                s = s & "Do you want to continue?"
            Else
                If g_dp.CodiceLingua = "fr" Then
                    s = "Remarque: Ce choix désactive les armatures "
                    s = s & Environment.NewLine
                    s = s & "éventuellement présentes."
                    s = s & Environment.NewLine
                    s = s & "Voulez-vous continuer?"
                Else
                    s = "Attenzione: questa scelta disattiverà le armature, "
                    s = s & Environment.NewLine
                    s = s & "eventualmente presenti."
                    s = s & Environment.NewLine
                    s = s & "Si desidera proseguire?"
                End If
            End If
            ' On No, the previous radio is restored from ESG1_tipo: a_muratura goes back to option
            ' 1 and any other type to option 0. m_eventoff is raised while re-checking, so
            ' handlers that honour the flag ignore the change, and nothing below runs.
            If MessageBox.Show(s, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                m_eventoff = True
                If ESG1_tipo = Tipo_Muro.a_muratura Then
                    c_esg1_tipo_1.Checked = True
                Else
                    c_esg1_tipo_0.Checked = True
                End If
                m_eventoff = False
                Return
            End If

            ' Every bar whose fe1_tipfer entry does not contain "ferrifond" is removed.
            ' String.Contains is ordinal and case-sensitive, unaffected by Option Compare Text.
            ' The index advances only when a bar is kept; after Elimina_Ferro(i) the same index is
            ' tested again, so the loop relies on that call moving the next bar into slot i and
            ' lowering fe1_nrofor. Example: entries [ferrifond, x, ferrifond] with fe1_nrofor 3
            ' keep slot 0, remove x (count 2), then keep the bar now in slot 1 and stop at i = 2.
            i = 0
            Do While i < fe1_nrofor
                If fe1_tipfer(i).Contains("ferrifond") Then
                    i = i + 1
                Else
                    Elimina_Ferro(i)
                End If
            Loop

            ' These four flags are cleared unconditionally, whatever their earlier state and
            ' whatever was removed above.
            fe_stf_si = False
            fe_stf_intcls_si = False
            fe_armT_si = False
            ESG1_magr_si = False

            ' Only the active standard's foundation and pile usage flags are cleared; the other
            ' standard's set keeps its values.
            If NOR_nor = NormativaUsata.EC Then
                MAT1_EC_cls_usa_fnd = False
                MAT1_EC_pie_usa_fnd = False
                MAT1_EC_cls_usa_pal = False
            Else
                MAT1_NTC_cls_usa_fnd = False
                MAT1_NTC_pie_usa_fnd = False
                MAT1_NTC_cls_usa_pal = False
            End If

            ' The new type is stored before ImpostaFondazione runs, so anything that call reads
            ' from ESG1_tipo already sees the new wall type.
            ESG1_tipo = Tipo_Muro.a_fusmur_fonca
            ImpostaFondazione()

            ' visualizzo ed aggiorno i controlli
            m_eventoff = True
            ' The main, foundation and pile views are all refreshed under m_eventoff, because the
            ' wall type affects all three and the values they push into controls must not
            ' re-trigger these handlers.
            AggiornaControlli()
            AggiornaControlli_fnd()
            AggiornaControlli_pal()
            m_eventoff = False
        End If

    End Sub


    ' EVENTI SUL TAB MAT_NTC_CLS

    Private Sub cb_cls_NTC_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cls_NTC_tipo.SelectedIndexChanged
        ' The combo index is passed straight to CalcolaValoriCls, and the foundation and pile
        ' views are refreshed too. Unlike the numeric handlers, m_eventoff is raised only around
        ' the refresh, not around the recalculation.
        If m_eventoff Then Return
        'aggiorno i campi
        CalcolaValoriCls(cb_cls_NTC_tipo.SelectedIndex)
        ' visualizzo ed aggiorno i controlli
        m_eventoff = True
        AggiornaControlli()
        AggiornaControlli_fnd()
        AggiornaControlli_pal()
        m_eventoff = False

    End Sub

    ''' <summary>
    ''' The new strength is stored in the active standard's set, then CalcolaValoriCls(0) recomputes
    ''' with index 0 rather than the combo's selection. Only the main view is refreshed.
    ''' ConsentiModifica is set last, after the refresh, so the typed value is accepted even though
    ''' AggiornaControlli may already have rewritten the control.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_fck_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_fck.ISNumTextChanging
        If m_eventoff Then Return
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_fck = e.ValoreNuovo
        Else
            MAT1_NTC_cls_fck = e.ValoreNuovo
        End If

        'aggiorno i campi
        CalcolaValoriCls(0)
        ' visualizzo ed aggiorno i controlli
        m_eventoff = True
        AggiornaControlli()
        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The description is stored on every keystroke; there is nothing to recompute, so no refresh
    ''' follows.
    ''' </summary>
    Private Sub c_cls_NTC_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cls_NTC_descr.TextChanged
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_descr = c_cls_NTC_descr.Text
        Else
            MAT1_NTC_cls_descr = c_cls_NTC_descr.Text
        End If

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The weight is a plain store with no recalculation, so no derived value changes with it.
    ''' </summary>
    Private Sub c_cls_NTC_gamma_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_gamma.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gamma = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gamma = e.ValoreNuovo
        End If
        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The partial factor follows the same path as the strength: store it, recompute with
    ''' CalcolaValoriCls(0), refresh the main view, then accept the edit.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_gammac_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_gammac.ISNumTextChanging
        If m_eventoff Then Return
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gammac = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gammac = e.ValoreNuovo
        End If

        'aggiorno i campi
        CalcolaValoriCls(0)
        ' visualizzo ed aggiorno i controlli
        m_eventoff = True
        AggiornaControlli()
        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The value typed in the Rf control is stored in the alfacc field of the active set and
    ''' triggers the same recalculation as the strength.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_Rf_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_Rf.ISNumTextChanging
        If m_eventoff Then Return
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_alfacc = e.ValoreNuovo
        Else
            MAT1_NTC_cls_alfacc = e.ValoreNuovo
        End If

        'aggiorno i campi
        CalcolaValoriCls(0)
        ' visualizzo ed aggiorno i controlli
        m_eventoff = True
        AggiornaControlli()
        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The modulus and the two strain limits that follow are stored as typed with no call to
    ''' CalcolaValoriCls, so editing them leaves every other field unchanged.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_E_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_E.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_E = e.ValoreNuovo
        Else
            MAT1_NTC_cls_E = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_cls_NTC_SLU_epsilonC2_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonC2.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonC2 = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonC2 = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_cls_NTC_SLU_epsilonCu2_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonCu2.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonCu2 = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonCu2 = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub


    ' EVENTI SUL TAB MAT_NTC_PIE

    Private Sub c_pie_NTC_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pie_NTC_descr.TextChanged
        ' The masonry description is stored per keystroke into the active set, with no refresh.
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_descr = c_pie_NTC_descr.Text
        Else
            MAT1_NTC_pie_descr = c_pie_NTC_descr.Text
        End If

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The masonry strength is a plain store; no masonry recalculation is called from this tab.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_fk_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_fk.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_fk = e.ValoreNuovo
        Else
            MAT1_NTC_pie_fk = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The sfrt pair is stored as 0 or 1, and only the radio that becomes checked writes, so the
    ''' unchecking event of its partner leaves the value alone. Both handlers recompute every
    ''' Enabled state from both radios, so the result is the same whichever event fires last.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_sfrt_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pie_NTC_SLU_sfrt_0.CheckedChanged
        If m_eventoff Then Return
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            If c_pie_NTC_SLU_sfrt_0.Checked Then MAT1_EC_pie_sfrt = 0
        Else
            If c_pie_NTC_SLU_sfrt_0.Checked Then MAT1_NTC_pie_sfrt = 0
        End If

        ' abilito i controlli
        c_pie_NTC_SLU_fvk0i.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
        ' mui follows option 0 together with fvk0i, while tau0i is enabled only under option 1.
        c_pie_NTC_SLU_mui.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
        c_pie_NTC_SLU_tau0i.Enabled = c_pie_NTC_SLU_sfrt_1.Checked

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' This mirrors the option 0 handler, writing 1 when checked and recomputing the same three
    ''' Enabled states.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_sfrt_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pie_NTC_SLU_sfrt_1.CheckedChanged
        If m_eventoff Then Return
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            If c_pie_NTC_SLU_sfrt_1.Checked Then MAT1_EC_pie_sfrt = 1
        Else
            If c_pie_NTC_SLU_sfrt_1.Checked Then MAT1_NTC_pie_sfrt = 1
        End If

        ' abilito i controlli
        c_pie_NTC_SLU_fvk0i.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
        c_pie_NTC_SLU_mui.Enabled = c_pie_NTC_SLU_sfrt_0.Checked
        c_pie_NTC_SLU_tau0i.Enabled = c_pie_NTC_SLU_sfrt_1.Checked

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' This and the shear and friction inputs below are plain stores guarded by m_eventoff; which
    ''' of them is editable is decided by the sfrt and usae handlers, not here.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_fvk0i_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_fvk0i.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_fvk0i = e.ValoreNuovo
        Else
            MAT1_NTC_pie_fvk0i = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The external value is only editable while usae is checked, but it is stored whenever the
    ''' control raises its event.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_fvk0e_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_fvk0e.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_fvk0e = e.ValoreNuovo
        Else
            MAT1_NTC_pie_fvk0e = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_SLU_mui_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_mui.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_mui = e.ValoreNuovo
        Else
            MAT1_NTC_pie_mui = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_SLU_mue_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_mue.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_mue = e.ValoreNuovo
        Else
            MAT1_NTC_pie_mue = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' tau0i is editable only under sfrt option 1; the stored value stays even after switching back
    ''' to option 0.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_tau0i_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_tau0i.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_tau0i = e.ValoreNuovo
        Else
            MAT1_NTC_pie_tau0i = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' The check state is stored as the integers 1 and 0 rather than as a Boolean, and it enables
    ''' or disables the fvk0e and mue inputs to match.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_usae_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pie_NTC_SLU_usae.CheckedChanged
        If m_eventoff Then Return
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            If c_pie_NTC_SLU_usae.Checked Then
                MAT1_EC_pie_usae = 1
            Else
                MAT1_EC_pie_usae = 0
            End If
        Else
            If c_pie_NTC_SLU_usae.Checked Then
                MAT1_NTC_pie_usae = 1
            Else
                MAT1_NTC_pie_usae = 0
            End If
        End If

        ' abilito i controlli
        c_pie_NTC_SLU_fvk0e.Enabled = c_pie_NTC_SLU_usae.Checked
        c_pie_NTC_SLU_mue.Enabled = c_pie_NTC_SLU_usae.Checked


        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The masonry modulus is a plain store into the active set.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_E_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_E.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_E = e.ValoreNuovo
        Else
            MAT1_NTC_pie_E = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The weight and the two partial factors below are stored as typed, with no dependent
    ''' recalculation.
    ''' </summary>
    Private Sub c_pie_NTC_gamma_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gamma.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gamma = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gamma = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_gammaM_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gammaM.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gammaM = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gammaM = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_gammaMs_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gammaMs.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gammaMs = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gammaMs = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The Boolean is stored directly, and the foundation view is refreshed while m_eventoff is
    ''' still raised, so controls it shows or hides do not re-fire handlers.
    ''' </summary>
    Private Sub cb_pie_usa_fnd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_pie_usa_fnd.CheckedChanged
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_usa_fnd = cb_pie_usa_fnd.Checked
        Else
            MAT1_NTC_pie_usa_fnd = cb_pie_usa_fnd.Checked
        End If
        AggiornaControlli_fnd()

        m_eventoff = False
    End Sub


    ''' <summary>
    ''' The foundation masonry inputs from here on write to the separate _fnd fields, so the wall
    ''' masonry values above are never touched.
    ''' </summary>
    Private Sub c_pie_NTC_descr_fnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pie_NTC_descr_fnd.TextChanged
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_descr_fnd = c_pie_NTC_descr_fnd.Text
        Else
            MAT1_NTC_pie_descr_fnd = c_pie_NTC_descr_fnd.Text
        End If


        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The foundation strength is a plain store, independent of the wall masonry strength.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_fk_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_fk_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_fk_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_fk_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The foundation shear strength, friction and modulus handlers below follow the same plain
    ''' store pattern.
    ''' </summary>
    Private Sub c_pie_NTC_SLU_fvk0_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_fvk0_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_fvk0_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_fvk0_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_SLU_mu_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_mu_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_mu_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_mu_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_SLU_E_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_SLU_E_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_E_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_E_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' The foundation weight and partial factors are stored as typed, with no recalculation.
    ''' </summary>
    Private Sub c_pie_NTC_gamma_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gamma_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gamma_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gamma_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_gammaM_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gammaM_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gammaM_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gammaM_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_pie_NTC_gammaMs_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_pie_NTC_gammaMs_fnd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_pie_gammaMs_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_pie_gammaMs_fnd = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub


    ' EVENTI SUL TAB MAT_NTC_ACC

    Private Sub cb_acc_NTC_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_acc_NTC_tipo.SelectedIndexChanged
        ' Here m_eventoff is raised before CalcolaValoriAcc as well as the refresh, unlike the
        ' concrete combo, so nothing triggered during the recalculation is handled. Only the main
        ' view is refreshed.
        If m_eventoff Then Return
        m_eventoff = True

        ' assegno i valori degli acciai dalla tabella scelta
        CalcolaValoriAcc(cb_acc_NTC_tipo.SelectedIndex)
        ' aggiorno i controlli
        AggiornaControlli()

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The steel description is stored per keystroke, with no refresh.
    ''' </summary>
    Private Sub c_acc_NTC_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_acc_NTC_descr.TextChanged
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_descr = c_acc_NTC_descr.Text
        Else
            MAT1_NTC_acc_descr = c_acc_NTC_descr.Text
        End If

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The steel modulus is a plain store with no recalculation.
    ''' </summary>
    Private Sub c_acc_NTC_SLU_E_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_E.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_E = e.ValoreNuovo
        Else
            MAT1_NTC_acc_E = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Unlike the concrete inputs, the edit is accepted before recalculating, and the whole
    ''' sequence runs under m_eventoff. CalcolaValoriAcc(0) uses index 0 rather than the combo
    ''' selection.
    ''' </summary>
    Private Sub c_acc_NTC_SLU_fyk_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_fyk.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_fyk = e.ValoreNuovo
        Else
            MAT1_NTC_acc_fyk = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcc(0)
        AggiornaControlli()

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The value from the f1k control is written to the ftk field of the active set, then the same
    ''' recalculation runs.
    ''' </summary>
    Private Sub c_acc_NTC_SLU_f1k_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_f1k.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_ftk = e.ValoreNuovo
        Else
            MAT1_NTC_acc_ftk = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcc(0)
        AggiornaControlli()

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The steel partial factor also recomputes through CalcolaValoriAcc(0) and refreshes the main
    ''' view.
    ''' </summary>
    Private Sub c_acc_NTC_SLU_gammaS_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_gammaS.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_gammaS = e.ValoreNuovo
        Else
            MAT1_NTC_acc_gammaS = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcc(0)
        AggiornaControlli()


        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The two strain limits are stored as typed with no recalculation.
    ''' </summary>
    Private Sub c_acc_NTC_SLU_epsilonYd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_epsilonYd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_epsilonYD = e.ValoreNuovo
        Else
            MAT1_NTC_acc_epsilonYD = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    Private Sub c_acc_NTC_SLU_epsilonUd_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acc_NTC_SLU_epsilonUd.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acc_epsilonUD = e.ValoreNuovo
        Else
            MAT1_NTC_acc_epsilonUD = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ' EVENTI SUL TAB MAT_NTC_ACP

    Private Sub cb_acp_NTC_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_acp_NTC_tipo.SelectedIndexChanged
        ' This handles the second steel type in the same way as the steel combo above: the
        ' selected index goes to CalcolaValoriAcp and the main view is refreshed, all under
        ' m_eventoff.
        If m_eventoff Then Return
        m_eventoff = True

        ' assegno i valori degli acciai dalla tabella scelta
        CalcolaValoriAcp(cb_acp_NTC_tipo.SelectedIndex)
        ' aggiorno i controlli
        AggiornaControlli()

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The description is stored per keystroke into the acp field of the active set.
    ''' </summary>
    Private Sub c_acp_NTC_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_acp_NTC_descr.TextChanged
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_descr = c_acp_NTC_descr.Text
        Else
            MAT1_NTC_acp_descr = c_acp_NTC_descr.Text
        End If

        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The modulus is a plain store with no recalculation.
    ''' </summary>
    Private Sub c_acp_NTC_SLU_E_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_E.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_E = e.ValoreNuovo
        Else
            MAT1_NTC_acp_E = e.ValoreNuovo
        End If

        m_eventoff = False
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Each of the four strength inputs from here on stores its value, accepts the edit, recomputes
    ''' with CalcolaValoriAcp(0) and refreshes the main view.
    ''' </summary>
    Private Sub c_acp_NTC_SLU_fy40_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_fy40.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_fy40 = e.ValoreNuovo
        Else
            MAT1_NTC_acp_fy40 = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcp(0)
        AggiornaControlli()

        m_eventoff = False
    End Sub

    Private Sub c_acp_NTC_SLU_fy80_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_fy80.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_fy80 = e.ValoreNuovo
        Else
            MAT1_NTC_acp_fy80 = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcp(0)
        AggiornaControlli()


        m_eventoff = False
    End Sub

    ''' <summary>
    ''' The fu40 control writes to the ft40 field, and fu80 below writes to ft80.
    ''' </summary>
    Private Sub c_acp_NTC_SLU_fu40_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_fu40.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_ft40 = e.ValoreNuovo
        Else
            MAT1_NTC_acp_ft40 = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcp(0)
        AggiornaControlli()


        m_eventoff = False
    End Sub

    Private Sub c_acp_NTC_SLU_fu80_ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_fu80.ISNumTextChanging
        If m_eventoff Then Return
        m_eventoff = True
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_ft80 = e.ValoreNuovo
        Else
            MAT1_NTC_acp_ft80 = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        CalcolaValoriAcp(0)
        AggiornaControlli()


        m_eventoff = False
    End Sub



End Class
