' Handles the barrier editing panel and the panel for the c_rpa list: each handler copies a
' control's value into the g_db arrays for the row selected in c_bar or c_rpa, then asks for a 3D
' redraw when the drawing depends on it. The ISNumTextChanging and ISGriTextChanging handlers run
' before an edit is accepted and veto it by setting ConsentiModifica to False; the matching
' Changed handlers store the accepted value. The add and delete buttons change g_db through its
' db3_ methods and then refresh the panel with CtrAggiornaBar or CtrAggiorna. All of them share
' m_DisattivaEvento: every handler except c_rpa_desc_Leave and the button handlers returns at once
' while it is True, and the flag is set around each refresh and redraw. As a result, controls
' filled by code while the flag is set do not write their values back into g_db.
Imports MideVan.Valuta
Imports MideVan.File

Imports MideVan.Matematica3D
Imports MideVan.CAD
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the accepted value of c_bar_mel into ba2_Mel for the selected barrier. Nothing is
    ''' stored when no barrier is selected (index -1). No redraw follows.
    ''' </summary>
    Private Sub c_bar_mel_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_mel.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_Mel(i) = c_bar_mel.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_cem. Zero is accepted.
    ''' </summary>
    Private Sub c_bar_cem_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_cem.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the accepted c_bar_cem value for the selected barrier. No redraw follows.
    ''' </summary>
    Private Sub c_bar_cem_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_cem.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_cem(i) = c_bar_cem.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Stores the value of the c_bar_pzs control divided by 100 for the selected barrier, so a
    ''' value of 25 is stored as 0.25. Because the change affects the drawing, the barriers are
    ''' redrawn while events are disabled.
    ''' </summary>
    Private Sub c_bar_pzs_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_pzs.ValueChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_pzs(i) = Convert.ToDouble(c_bar_pzs.Value) / 100.0#
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Keeps c_bar_cs0 inside 0 to 1 with both ends included: 1.0 is accepted and 1.01 is refused.
    ''' Or evaluates both comparisons, which is harmless here because neither has side effects.
    ''' </summary>
    Private Sub c_bar_cs0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_cs0.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Or e.ValoreNuovo > 1.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the accepted c_bar_cs0 value for the selected barrier, without a redraw.
    ''' </summary>
    Private Sub c_bar_cs0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_cs0.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_cs0(i) = c_bar_cs0.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Applies the same inclusive 0 to 1 range as c_bar_cs0, this time for c_bar_cs1.
    ''' </summary>
    Private Sub c_bar_cs1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_cs1.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Or e.ValoreNuovo > 1.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the accepted c_bar_cs1 value for the selected barrier, without a redraw.
    ''' </summary>
    Private Sub c_bar_cs1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_cs1.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_cs1(i) = c_bar_cs1.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_lm. Zero is accepted.
    ''' </summary>
    Private Sub c_bar_lm_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_lm.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores the c_bar_lm value for the selected barrier and redraws the barriers, because this
    ''' value changes the drawing.
    ''' </summary>
    Private Sub c_bar_lm_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_lm.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_lm(i) = c_bar_lm.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Does no range check, so any number typed into c_bar_ib, including a negative one, reaches
    ''' the Changed handler.
    ''' </summary>
    Private Sub c_bar_ib_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_ib.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub

    End Sub

    ''' <summary>
    ''' Stores the c_bar_ib value for the selected barrier and redraws the barriers.
    ''' </summary>
    Private Sub c_bar_ib_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_ib.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.ba2_ib(i) = c_bar_ib.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Maps the combo position to a VerificaBarriera value: index 1 gives MelDaEnergia and index 2
    ''' gives MelDaVelocita. Any other index, including 0 and -1 (no selection), gives Nessuna. The
    ''' value is stored for the selected barrier without a redraw.
    ''' </summary>
    Private Sub c_bar_veri_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_veri.SelectedIndexChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        Select Case c_bar_veri.SelectedIndex
            Case 1
                g_db.ba2_veri(i) = VerificaBarriera.MelDaEnergia
            Case 2
                g_db.ba2_veri(i) = VerificaBarriera.MelDaVelocita
            Case Else
                g_db.ba2_veri(i) = VerificaBarriera.Nessuna
        End Select

    End Sub

    ''' <summary>
    ''' Validates a cell of the posts grid c_bar_pt before it changes. Only column 2 is checked, and
    ''' it must be strictly positive. Columns 0 and 1 accept any number, including zero and negative
    ''' values.
    ''' </summary>
    Private Sub c_bar_pt_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_bar_pt.ISGriTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        Dim j As Integer = c_bar.SelectedIndex
        If j < 0 Then Exit Sub
        Dim i As Integer = e.ICol
        Select Case i
            Case 2
                If e.ValoreNumeroNuovo <= 0.0# Then
                    e.ConsentiModifica = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Writes the edited cell into the barrier's two-dimensional arrays, indexed by barrier and
    ''' grid row. Column 0 goes to ba2_xi, column 1 to ba2_yi and column 2 to ba2_hi. Other columns
    ''' store nothing, but the panel is still refreshed.
    ''' </summary>
    Private Sub c_bar_pt_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_bar_pt.ISGriTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim j As Integer = c_bar.SelectedIndex
        If j < 0 Then Exit Sub
        Dim i As Integer = e.ICol
        Select Case i
            Case 0
                g_db.ba2_xi(j, e.IRig) = c_bar_pt.GriValoreNumero(e.IRig, e.ICol)
            Case 1
                g_db.ba2_yi(j, e.IRig) = c_bar_pt.GriValoreNumero(e.IRig, e.ICol)
            Case 2
                g_db.ba2_hi(j, e.IRig) = c_bar_pt.GriValoreNumero(e.IRig, e.ICol)
        End Select
        ' CtrAggiornaBar reloads the selected barrier's controls before the redraw. The flag makes
        ' any change handlers fired by that reload return without writing back into g_db.
        m_DisattivaEvento = True
        CtrAggiornaBar(j)
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Changing the selected row of the posts grid stores nothing. The post buttons read GriSelRig
    ''' directly when they are clicked.
    ''' </summary>
    Private Sub c_bar_pt_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_bar_pt.ISGriSelectedIndexChanged

        If m_DisattivaEvento = True Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Validates a cell of the modules grid c_bar_mod before it changes. Column 0 can never be
    ''' edited, and column 1 is checked below. Any other column is accepted without checks.
    ''' </summary>
    Private Sub c_bar_mod_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_bar_mod.ISGriTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        Dim j As Integer = c_bar.SelectedIndex
        If j < 0 Then Exit Sub
        ' Column 1 holds the module length. It is the only column whose edits the Changed handler
        ' uses.
        Dim i As Integer = e.ICol
        Select Case i
            Case 0
                e.ConsentiModifica = False
            Case 1
                ' Only rows 0 to npt-2 hold a module, because a barrier with npt posts has npt-1
                ' modules between them. With 5 posts, rows 0 to 3 take a new length and row 4 or
                ' later is refused. The length must also be strictly positive. Or evaluates both
                ' sides, so the row is read even when the value is already rejected.
                If e.ValoreNumeroNuovo <= 0.0# Or e.IRig >= g_db.ba2_npt(j) - 1 Then
                    e.ConsentiModifica = False
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Applies a new module length for the selected barrier and module row, then refreshes the
    ''' panel and redraws.
    ''' </summary>
    Private Sub c_bar_mod_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_bar_mod.ISGriTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim j As Integer = c_bar.SelectedIndex
        If j < 0 Then Exit Sub
        Dim i As Integer = e.ICol
        Select Case i
            Case 1
                ' The stored length is compared with the new one using a tolerance of 0.000001. A
                ' change from 2.5 to 2.5000004 is therefore ignored and the geometry is left
                ' untouched, while a change from 2.5 to 2.6 is applied.
                Dim l As Double = g_db.ba3_lunghezza_modulo_xy_(j, e.IRig)
                Dim lnew As Double = c_bar_mod.GriValoreNumero(e.IRig, e.ICol)
                If Math.Abs(lnew - l) > 0.000001 Then
                    ' The last argument comes from the c_bar_dir combo: index 0 passes 1 and index
                    ' 1 passes 0.
                    g_db.ba3_lunghezza_modulo_xy_(j, e.IRig, lnew, 1 - c_bar_dir.SelectedIndex)
                End If
        End Select
        ' The panel is refreshed even when the length was not applied, so the grid goes back to
        ' showing the stored geometry.
        m_DisattivaEvento = True
        CtrAggiornaBar(j)
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Changing the selected row of the modules grid stores nothing. The module button reads
    ''' GriSelRig when it is clicked.
    ''' </summary>
    Private Sub c_bar_mod_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_bar_mod.ISGriSelectedIndexChanged

        If m_DisattivaEvento = True Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Opens the colour dialog preset to the barrier's current ba2_colr colour. On OK the new
    ''' colour is stored, shown on the button background and redrawn. On cancel nothing changes and
    ''' nothing is redrawn.
    ''' </summary>
    Private Sub c_bar_colr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_colr.Click

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.ba2_colr(i)
        If c_dlgcol.ShowDialog = Windows.Forms.DialogResult.OK Then
            g_db.ba2_colr(i) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            c_bar_colr.BackColor = g_db.ba2_colr(i)
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Follows the same dialog flow as c_bar_colr_Click, here for the ba2_colm colour.
    ''' </summary>
    Private Sub c_bar_colm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_colm.Click

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.ba2_colm(i)
        If c_dlgcol.ShowDialog = Windows.Forms.DialogResult.OK Then
            g_db.ba2_colm(i) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            c_bar_colm.BackColor = g_db.ba2_colm(i)
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Follows the same dialog flow as c_bar_colr_Click, here for the ba2_colrs colour.
    ''' </summary>
    Private Sub c_bar_colrs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_colrs.Click

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.ba2_colrs(i)
        If c_dlgcol.ShowDialog = Windows.Forms.DialogResult.OK Then
            g_db.ba2_colrs(i) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            c_bar_colrs.BackColor = g_db.ba2_colrs(i)
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Follows the same dialog flow as c_bar_colr_Click, here for the ba2_colms colour.
    ''' </summary>
    Private Sub c_bar_colms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_colms.Click

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.ba2_colms(i)
        If c_dlgcol.ShowDialog = Windows.Forms.DialogResult.OK Then
            g_db.ba2_colms(i) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            c_bar_colms.BackColor = g_db.ba2_colms(i)
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Adds a barrier. This handler does not check m_DisattivaEvento because it responds only to a
    ''' button click.
    ''' </summary>
    Private Sub c_bar_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_agg.Click

        ' In demo mode at most one barrier may exist: with ba2_nro equal to 0 the add goes ahead,
        ' and with 1 or more it is refused. The language test ignores case, so "EN" also selects
        ' the English message.
        If g_dp.DemoAttiva = True AndAlso g_db.ba2_nro >= 1 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Operation not allowed for DEMO version.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Operazione non consentita per versione DEMO.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If

        Dim i As Integer = 0
        ' db3_aggiungi_barriera returning 1 means the maximum number of barriers has been reached.
        ' Any other return value is treated as success, and the new barrier is assumed to be the
        ' last one, at index ba2_nro - 1, which is then loaded into the panel.
        i = g_db.db3_aggiungi_barriera()
        Select Case i
            Case 1
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    MessageBox.Show("Reached the maximum number of barriers.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di barriere.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case Else
                m_DisattivaEvento = True
                CtrAggiornaBar(g_db.ba2_nro - 1)
                CtrDisegnaCad3DRidisegnaBarriere()
                m_DisattivaEvento = False
        End Select

    End Sub

    ''' <summary>
    ''' Deletes the selected barrier, or the last one when no barrier is selected or the index is
    ''' out of range. With 3 barriers and no selection, index 2 is deleted. With no barriers the
    ''' index becomes -1 and nothing happens.
    ''' </summary>
    Private Sub c_bar_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_eli.Click

        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 OrElse i >= g_db.ba2_nro Then i = g_db.ba2_nro - 1
        If i >= 0 Then
            g_db.db3_elimina_barriera(i)
            m_DisattivaEvento = True
            ' CtrAggiorna(Nothing) refreshes the whole form instead of a single barrier, because
            ' the deleted index may no longer exist.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Removes every barrier after a Yes/No confirmation, and only No stops it. Unlike adding, this
    ''' handler has no demo check.
    ''' </summary>
    Private Sub c_bar_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_svu.Click

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            Dim res = MessageBox.Show("Remove all barriers?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If res = Windows.Forms.DialogResult.No Then Exit Sub
        Else
            Dim res = MessageBox.Show("Eliminare tutte le barriere?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If res = Windows.Forms.DialogResult.No Then Exit Sub
        End If

        g_db.db3_svuota_barriere()
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Opens the 3D point picker under the key "barriera_pm". A barrier must be selected first; no
    ''' post needs to be selected.
    ''' </summary>
    Private Sub c_bar_ptm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_ptm.Click

        Dim i As Integer = c_bar.SelectedIndex
        If i < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a barrier", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una barriera", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        OFApriSceltaPunti3D("barriera_pm", False, Nothing)

    End Sub

    ''' <summary>
    ''' Opens the single-point picker under the key "barriera_pi". It needs both a selected barrier
    ''' and a selected row in the posts grid. The picker starts at that post's x and y with z fixed
    ''' at 0.
    ''' </summary>
    Private Sub c_bar_pti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_pti.Click

        Dim b As Integer = c_bar.SelectedIndex
        If b < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a barrier", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una barriera", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        Dim i As Integer = c_bar_pt.GriSelRig
        If i < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a post", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un montante", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        OFApriSceltaPunto3D("barriera_pi", False, 0.0#, New MideVan.G3dPunto(g_db.ba2_xi(b, i), g_db.ba2_yi(b, i), 0.0#))

    End Sub

    ''' <summary>
    ''' Adds a post to the selected barrier, based on the row selected in the modules grid.
    ''' </summary>
    Private Sub c_bar_moi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_moi.Click

        Dim b As Integer = c_bar.SelectedIndex
        If b < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a barrier", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una barriera", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        Dim i As Integer = c_bar_mod.GriSelRig
        If i < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a module", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un modulo", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' If the selected module is the last one or a later row (i >= npt - 1), the post is
        ' appended at the end. Otherwise it is inserted at position i + 1, between the two posts
        ' of that module. With 5 posts, module row 1 inserts at index 2, while rows 3 and 4
        ' append.
        Dim j As Integer = 0
        If i >= g_db.ba2_npt(b) - 1 Then
            j = g_db.db3_aggiungi_punto_barriera(b)
        Else
            j = g_db.db3_inserisci_punto_barriera(b, i + 1, True)
        End If
        ' A return value of 1 means the barrier already has the maximum number of points. Any
        ' other value refreshes the barrier and redraws it.
        Select Case j
            Case 1
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    MessageBox.Show("Reached the maximum number of points.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di punti.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case Else
                m_DisattivaEvento = True
                CtrAggiornaBar(b)
                CtrDisegnaCad3DRidisegnaBarriere()
                m_DisattivaEvento = False
        End Select

    End Sub

    ''' <summary>
    ''' Deletes a post from the selected barrier. The post comes from the row selected in the posts
    ''' grid c_bar_pt, not from the modules grid. The return value of db3_elimina_punto_barriera is
    ''' not checked, and the panel is always refreshed and redrawn.
    ''' </summary>
    Private Sub c_bar_moc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_moc.Click

        Dim b As Integer = c_bar.SelectedIndex
        If b < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a barrier", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una barriera", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        Dim i As Integer = c_bar_pt.GriSelRig
        If i < 0 Then
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Please select a post", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un montante", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        g_db.db3_elimina_punto_barriera(b, i)
        m_DisattivaEvento = True
        CtrAggiornaBar(b)
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the option being unchecked and for the one being checked, so
    ''' only the newly checked option writes. This option sets ba2_tipo and all six coefficients to
    ''' 0. These fields are not indexed by barrier, so the choice applies to every barrier, not only
    ''' the selected one.
    ''' </summary>
    Private Sub c_bar_tipo_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_tipo_0.CheckedChanged

        If m_DisattivaEvento = True Then Exit Sub
        If c_bar_tipo_0.Checked = True Then
            g_db.ba2_tipo = TipoBarriera.Anelastica
            g_db.ba2_rn = 0.0#
            g_db.ba2_rt = 0.0#
            g_db.ba2_de = 0.0#
            g_db.ba2_rn_sdv = 0.0#
            g_db.ba2_rt_sdv = 0.0#
            g_db.ba2_de_sdv = 0.0#
            m_DisattivaEvento = True
            CtrAggiornaOpzCal()
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Sets ba2_tipo to Elastica, ba2_rn and ba2_rt to 1, and the other four values to 0. These are
    ''' the same shared fields as the other two options.
    ''' </summary>
    Private Sub c_bar_tipo_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_tipo_1.CheckedChanged

        If m_DisattivaEvento = True Then Exit Sub
        If c_bar_tipo_1.Checked = True Then
            g_db.ba2_tipo = TipoBarriera.Elastica
            g_db.ba2_rn = 1.0#
            g_db.ba2_rt = 1.0#
            g_db.ba2_de = 0.0#
            g_db.ba2_rn_sdv = 0.0#
            g_db.ba2_rt_sdv = 0.0#
            g_db.ba2_de_sdv = 0.0#
            ' CtrAggiornaOpzCal refreshes the option controls with events disabled, so the input
            ' fields it updates do not overwrite the values just set.
            m_DisattivaEvento = True
            CtrAggiornaOpzCal()
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    Private Sub c_bar_tipo_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_tipo_2.CheckedChanged

        If m_DisattivaEvento = True Then Exit Sub
        If c_bar_tipo_2.Checked = True Then
            ' This option takes all six values from the input fields instead of fixed numbers.
            g_db.ba2_tipo = TipoBarriera.Personalizzata
            g_db.ba2_rn = c_bar_Rn.NumValore
            g_db.ba2_rt = c_bar_Rt.NumValore
            g_db.ba2_de = c_bar_De.NumValore
            g_db.ba2_rn_sdv = c_bar_Rn_sdv.NumValore
            g_db.ba2_rt_sdv = c_bar_Rt_sdv.NumValore
            g_db.ba2_de_sdv = c_bar_De_sdv.NumValore
            m_DisattivaEvento = True
            CtrAggiornaOpzCal()
            CtrDisegnaCad3DRidisegnaBarriere()
            m_DisattivaEvento = False
        End If

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_Rn. Zero is accepted.
    ''' </summary>
    Private Sub c_bar_Rn_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_Rn.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_Rn into the shared ba2_rn whatever barrier type is selected. There is no
    ''' barrier index and no redraw.
    ''' </summary>
    Private Sub c_bar_Rn_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_Rn.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_rn = c_bar_Rn.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_Rn_sdv.
    ''' </summary>
    Private Sub c_bar_Rn_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_Rn_sdv.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_Rn_sdv into the shared ba2_rn_sdv without a redraw.
    ''' </summary>
    Private Sub c_bar_Rn_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_Rn_sdv.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_rn_sdv = c_bar_Rn_sdv.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_Rt.
    ''' </summary>
    Private Sub c_bar_Rt_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_Rt.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_Rt into the shared ba2_rt without a redraw.
    ''' </summary>
    Private Sub c_bar_Rt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_Rt.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_rt = c_bar_Rt.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_Rt_sdv.
    ''' </summary>
    Private Sub c_bar_Rt_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_Rt_sdv.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_Rt_sdv into the shared ba2_rt_sdv without a redraw.
    ''' </summary>
    Private Sub c_bar_Rt_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_Rt_sdv.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_rt_sdv = c_bar_Rt_sdv.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_De.
    ''' </summary>
    Private Sub c_bar_De_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_De.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_De into the shared ba2_de without a redraw.
    ''' </summary>
    Private Sub c_bar_De_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_De.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_de = c_bar_De.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_bar_De_sdv.
    ''' </summary>
    Private Sub c_bar_De_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_De_sdv.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_bar_De_sdv into the shared ba2_de_sdv without a redraw.
    ''' </summary>
    Private Sub c_bar_De_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_bar_De_sdv.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        g_db.ba2_de_sdv = c_bar_De_sdv.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Loads the newly selected c_rpa row into its controls, with the flag set so that their change
    ''' handlers do not store the loaded values back. The index is passed on unchanged, even when it
    ''' is -1.
    ''' </summary>
    Private Sub c_rpa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa.SelectedIndexChanged

        If m_DisattivaEvento = True Then Exit Sub
        m_DisattivaEvento = True
        CtrAggiornaRpa(c_rpa.SelectedIndex)
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Stores the description text on every keystroke for the selected c_rpa row. The redraw is
    ''' left to the Leave handler so the drawing is not rebuilt for each character.
    ''' </summary>
    Private Sub c_rpa_desc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_desc.TextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.rp2_desc(i) = c_rpa_desc.Text
        m_DisattivaEvento = True
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Always redraws the rows in c_rpa when the description box loses focus. It checks neither the
    ''' flag nor the selection, so it also runs when nothing changed.
    ''' </summary>
    Private Sub c_rpa_desc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_desc.Leave

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_rpa_rht.
    ''' </summary>
    Private Sub c_rpa_rht_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_rht.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_rpa_rht for the selected c_rpa row and redraws those rows.
    ''' </summary>
    Private Sub c_rpa_rht_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rht.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.rp2_rht(i) = c_rpa_rht.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_rpa_rda.
    ''' </summary>
    Private Sub c_rpa_rda_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_rda.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_rpa_rda for the selected c_rpa row and redraws those rows.
    ''' </summary>
    Private Sub c_rpa_rda_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rda.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.rp2_rda(i) = c_rpa_rda.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Refuses negative values for c_rpa_rls.
    ''' </summary>
    Private Sub c_rpa_rls_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_rls.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_rpa_rls for the selected c_rpa row and redraws those rows.
    ''' </summary>
    Private Sub c_rpa_rls_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rls.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.rp2_rls(i) = c_rpa_rls.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Keeps c_rpa_ri0 in the range from 0 to 90, with 0 excluded and 90 included: 0 is refused,
    ''' 0.5 and 90 are accepted, and 90.1 is refused. OrElse skips the second comparison once the
    ''' first has already refused the value.
    ''' </summary>
    Private Sub c_rpa_ri0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_ri0.ISNumTextChanging

        If m_DisattivaEvento = True Then Exit Sub
        If e.ValoreNuovo <= 0.0# OrElse e.ValoreNuovo > 90.0# Then
            e.ConsentiModifica = False
        End If

    End Sub

    ''' <summary>
    ''' Stores c_rpa_ri0 for the selected c_rpa row and redraws those rows.
    ''' </summary>
    Private Sub c_rpa_ri0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_ri0.ISNumTextChanged

        If m_DisattivaEvento = True Then Exit Sub
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Exit Sub
        g_db.rp2_ri0(i) = c_rpa_ri0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

End Class
