' Copies each edit made on this materials form into one of two parallel sets of module-level
' settings, the EC set or the NTC set, chosen by NOR_nor. Every handler shares the m_eventoff
' flag. It returns at once if the flag is set, otherwise sets it, writes the setting, and clears
' it again. Edits that affect derived values first store the new value, then call
' CalcolaValoriAcp, CalcolaValoriCls_fnd or CalcolaValoriCls_pal, then refresh through
' AggiornaControlli or its _fnd/_pal variants while the flag is still set. Numeric fields arrive
' through ISNumTextChanging, whose ValoreNuovo carries the new number and whose ConsentiModifica
' is set True to accept it.
Imports MideVan
Imports System.Windows.Forms

Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guard shared by every handler here. While it is True, any handler raised by code that writes
    ''' to a control (recalculation, refresh, the c_rb_* updates) returns before storing anything.
    ''' That stops programmatic changes from being saved back as user edits or re-entering the
    ''' recalculation.
    ''' </summary>
    Private m_eventoff As Boolean

    ''' <summary>
    ''' Stores the acp gammaM0 factor, then recalculates and refreshes the whole form with
    ''' AggiornaControlli rather than a section-specific refresh. It passes 0 to CalcolaValoriAcp,
    ''' as the numeric handlers do, whereas the type combos pass their SelectedIndex.
    ''' </summary>
    Private Sub c_acp_NTC_SLU_gammaM0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_acp_NTC_SLU_gammam0.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        ' Any NOR_nor value other than EC writes the NTC copy, so only the active standard's copy
        ' of the setting changes and the other keeps its previous value.
        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_acp_gammaM0 = e.ValoreNuovo
        Else
            MAT1_NTC_acp_gammaM0 = e.ValoreNuovo
        End If

        ' An early exit skips this line, so a change raised while the guard is set leaves
        ' ConsentiModifica at whatever the event args held on arrival.
        e.ConsentiModifica = True
        CalcolaValoriAcp(0)
        AggiornaControlli()

        ' Cleared only after AggiornaControlli has finished, so the control writes made during the
        ' refresh are ignored by the guarded handlers.
        m_eventoff = False

    End Sub

#Region "Cls Fnd"

    ''' <summary>
    ''' Stores whether the foundation concrete is used and refreshes only the foundation controls;
    ''' no values are recalculated.
    ''' </summary>
    Private Sub cb_cls_usa_fnd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cls_usa_fnd.CheckedChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_usa_fnd = cb_cls_usa_fnd.Checked
        Else
            MAT1_NTC_cls_usa_fnd = cb_cls_usa_fnd.Checked
        End If

        AggiornaControlli_fnd()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Stores nothing directly; the selected index is handed to CalcolaValoriCls_fnd as its
    ''' argument. An empty selection gives SelectedIndex -1, which is passed unchanged.
    ''' </summary>
    Private Sub cb_cls_NTC_tipo_fnd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cls_NTC_tipo_fnd.SelectedIndexChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        CalcolaValoriCls_fnd(cb_cls_NTC_tipo_fnd.SelectedIndex)
        AggiornaControlli_fnd()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' The new fck is written before CalcolaValoriCls_fnd runs, so the recalculation happens after
    ''' the store. The foundation controls are then refreshed under the guard.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_fck_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_fck_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_fck_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_fck_fnd = e.ValoreNuovo
        End If

        CalcolaValoriCls_fnd(0)

        e.ConsentiModifica = True
        AggiornaControlli_fnd()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' TextChanged fires on every keystroke, so the description setting follows the text box
    ''' character by character; nothing is recalculated or refreshed.
    ''' </summary>
    Private Sub c_cls_NTC_descr_fnd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cls_NTC_descr_fnd.TextChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_descr_fnd = c_cls_NTC_descr_fnd.Text
        Else
            MAT1_NTC_cls_descr_fnd = c_cls_NTC_descr_fnd.Text
        End If

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Store only: the flag is cleared before the edit is accepted, and no recalculation follows,
    ''' so values derived from this gamma are not refreshed by this handler.
    ''' </summary>
    Private Sub c_cls_NTC_gamma_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_gamma_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gamma_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gamma_fnd = e.ValoreNuovo
        End If
        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' Same store, recalculate with 0, accept, refresh order as the fck handler, applied to the
    ''' gammac setting.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_gammac_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_gammac_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gammac_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gammac_fnd = e.ValoreNuovo
        End If

        CalcolaValoriCls_fnd(0)
        e.ConsentiModifica = True
        AggiornaControlli_fnd()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' The Rf control writes the alfacc setting of the active standard, then recalculates and
    ''' refreshes like the other foundation coefficients.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_Rf_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_Rf_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_alfacc_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_alfacc_fnd = e.ValoreNuovo
        End If

        CalcolaValoriCls_fnd(0)
        e.ConsentiModifica = True
        AggiornaControlli_fnd()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Store-only handlers for E and the two strain values; none of them triggers
    ''' CalcolaValoriCls_fnd or a refresh.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_E_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_E_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_E_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_E_fnd = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    Private Sub c_cls_NTC_SLU_epsilonC2_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonC2_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonC2_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonC2_fnd = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    Private Sub c_cls_NTC_SLU_epsilonCu2_fnd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonCu2_fnd.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonCu2_fnd = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonCu2_fnd = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub
#End Region

#Region "Cls Pal"

    ''' <summary>
    ''' Mirrors the foundation region but targets the _pal settings and refreshes through
    ''' AggiornaControlli_pal.
    ''' </summary>
    Private Sub cb_cls_usa_pal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cls_usa_pal.CheckedChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_usa_pal = cb_cls_usa_pal.Checked
        Else
            MAT1_NTC_cls_usa_pal = cb_cls_usa_pal.Checked
        End If

        AggiornaControlli_pal()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' As with the foundation combo, the index itself is passed to CalcolaValoriCls_pal, and -1
    ''' passes through when nothing is selected.
    ''' </summary>
    Private Sub cb_cls_NTC_tipo_pal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cls_NTC_tipo_pal.SelectedIndexChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        CalcolaValoriCls_pal(cb_cls_NTC_tipo_pal.SelectedIndex)
        AggiornaControlli_pal()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Stores fck, recalculates the pile values with argument 0, accepts the edit, then refreshes
    ''' the pile controls before releasing the guard.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_fck_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_fck_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_fck_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_fck_pal = e.ValoreNuovo
        End If

        CalcolaValoriCls_pal(0)

        e.ConsentiModifica = True
        AggiornaControlli_pal()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Updated on every keystroke, with no recalculation.
    ''' </summary>
    Private Sub c_cls_NTC_descr_pal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cls_NTC_descr_pal.TextChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_descr_pal = c_cls_NTC_descr_pal.Text
        Else
            MAT1_NTC_cls_descr_pal = c_cls_NTC_descr_pal.Text
        End If

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Store only, with no recalculation or refresh; the guard is released before the edit is
    ''' accepted.
    ''' </summary>
    Private Sub c_cls_NTC_gamma_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_gamma_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gamma_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gamma_pal = e.ValoreNuovo
        End If
        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' Recalculates after storing gammac, like the matching foundation handler.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_gammac_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_gammac_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_gammac_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_gammac_pal = e.ValoreNuovo
        End If

        CalcolaValoriCls_pal(0)

        e.ConsentiModifica = True
        AggiornaControlli_pal()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Writes the pile alfacc setting from the Rf control, then recalculates and refreshes.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_Rf_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_Rf_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_alfacc_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_alfacc_pal = e.ValoreNuovo
        End If

        CalcolaValoriCls_pal(0)

        e.ConsentiModifica = True
        AggiornaControlli_pal()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' E and the two strain handlers below only store their value.
    ''' </summary>
    Private Sub c_cls_NTC_SLU_E_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_E_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_E_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_E_pal = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    Private Sub c_cls_NTC_SLU_epsilonC2_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonC2_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonC2_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonC2_pal = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    Private Sub c_cls_NTC_SLU_epsilonCu2_pal_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_cls_NTC_SLU_epsilonCu2_pal.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_cls_epsilonCu2_pal = e.ValoreNuovo
        Else
            MAT1_NTC_cls_epsilonCu2_pal = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub
#End Region

#Region "Tirante"

    ''' <summary>
    ''' Stores Tmax for the active standard and fills the six c_rb_* displays with fixed fractions
    ''' of it, each rounded to one decimal. These writes happen while m_eventoff is set, so any
    ''' guarded handler they raise returns at once.
    ''' </summary>
    Private Sub c_tir_acc_Tmax_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_acc_Tmax.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_tirt_Tmax = e.ValoreNuovo
            ' Fractions 1, 0.75, 0.7, 0.625, 0.6 and 0.5. For example, Tmax 500 gives 500, 375,
            ' 350, 312.5, 300 and 250.
            c_rb_1.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 1.0, 1)
            c_rb_2.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.75, 1)
            c_rb_3.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.7, 1)
            c_rb_4.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.625, 1)
            c_rb_5.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.6, 1)
            c_rb_6.NumValore = Math.Round(MAT1_EC_tirt_Tmax * 0.5, 1)
        Else
            ' The NTC branch uses the same six fractions as the EC branch, applied to the NTC copy
            ' of Tmax.
            MAT1_NTC_tirt_Tmax = e.ValoreNuovo
            c_rb_1.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 1.0, 1)
            c_rb_2.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.75, 1)
            c_rb_3.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.7, 1)
            c_rb_4.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.625, 1)
            c_rb_5.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.6, 1)
            c_rb_6.NumValore = Math.Round(MAT1_NTC_tirt_Tmax * 0.5, 1)
        End If
        m_eventoff = False

        e.ConsentiModifica = True

    End Sub

    ''' <summary>
    ''' Stores only the elastic modulus of the tie, with no derived displays.
    ''' </summary>
    Private Sub c_tir_acc_E_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_acc_E.ISNumTextChanging

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_tirt_E = e.ValoreNuovo
        Else
            MAT1_NTC_tirt_E = e.ValoreNuovo
        End If

        m_eventoff = False

        e.ConsentiModifica = True

    End Sub


#End Region

#Region "Condizioni Ambientali"

    ''' <summary>
    ''' Stores the selected index itself as the setting, so the setting's meaning depends on the
    ''' item order in the combo. An empty selection stores -1.
    ''' </summary>
    Private Sub cb_cond_amb_fm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_cond_amb_fm.SelectedIndexChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_gen_CondAmb_fm = cb_cond_amb_fm.SelectedIndex
        Else
            MAT1_NTC_gen_CondAmb_fm = cb_cond_amb_fm.SelectedIndex
        End If

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Same index-as-setting pattern for the fv combo.
    ''' </summary>
    Private Sub cb_cond_amb_fv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_cond_amb_fv.SelectedIndexChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_gen_CondAmb_fv = cb_cond_amb_fv.SelectedIndex
        Else
            MAT1_NTC_gen_CondAmb_fv = cb_cond_amb_fv.SelectedIndex
        End If

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Same index-as-setting pattern for the fo combo; none of these three recalculates or
    ''' refreshes anything.
    ''' </summary>
    Private Sub cb_cond_amb_fo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_cond_amb_fo.SelectedIndexChanged

        If m_eventoff = True Then Exit Sub
        m_eventoff = True

        If NOR_nor = NormativaUsata.EC Then
            MAT1_EC_gen_CondAmb_fo = cb_cond_amb_fo.SelectedIndex
        Else
            MAT1_NTC_gen_CondAmb_fo = cb_cond_amb_fo.SelectedIndex
        End If

        m_eventoff = False

    End Sub

#End Region

End Class
