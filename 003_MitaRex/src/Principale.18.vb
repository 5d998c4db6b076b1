' Handles user input on the main form: embankment removal and point picking, calculation and
' stopping options, animation playback, lighting, the saved camera view and the 3D display
' toggles. Most handlers either copy a control's state into the shared g_db settings or call
' CtrDisegnaCad3D to redraw the scene. The form-wide m_DisattivaEvento flag ties them together:
' every change handler returns at once while it is True, and code that sets controls or redraws
' raises it first, so the events it causes neither write back into g_db nor start nested redraws.
' Messages are in English when g_dp.CodiceLingua equals "en" ignoring case, and in Italian
' otherwise.
Option Strict On
Option Explicit On
Option Infer Off

Imports ISGeotecnica
Imports ISRisorse
Imports ISSHP
Imports MideVan
Imports MideVanBase
Imports MideVanCond03
Imports MideVanEsterni
Imports MideVanExtra

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    '********************************************************************************
    'Elimina tutti i rilevati
    Private Sub c_rpa_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_rpa_svu.Click

        'Avvertimento dell'eliminazione 
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ' Confirmation comes first: answering No leaves the stored embankments untouched. The
            ' English and Italian branches differ only in the message text.
            If (MessageBox.Show("Remove all the embankments?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        Else
            If (MessageBox.Show("Eliminare tutti i rilevati?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If
        'Pulizia dei rilevati
        g_db.db3_svuota_rilevati()

        ' The flag stays raised through the control refresh and the redraw, so change events fired
        ' while CtrAggiorna(Nothing) updates the controls after the data was emptied return early
        ' instead of writing stale values back into g_db.
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        'disegna
        CtrDisegnaCad3DRidisegnaRilevati()
        ' The flag is lowered only after the redraw has finished, so user changes are handled
        ' again from here on.
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub
    
    '********************************************************************************
    'Elimina il rilevato
    Private Sub c_rpa_ptm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_rpa_ptm.Click

        ' SelectedIndex is -1 when no embankment is chosen in c_rpa; the check stops the picker
        ' from opening with no target embankment.
        Dim id_ril As Integer = c_rpa.SelectedIndex
        If (id_ril < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an embankment", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un rilevato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' Picking the points is left to the 3D multi-point picker, called with the key
        ' "rilevato_pm" and the False and Nothing arguments as they stand; this handler itself
        ' changes nothing in g_db.
        OFApriSceltaPunti3D("rilevato_pm", False, Nothing)
    End Sub

    '********************************************************************************
    'Toglie un punto intermedio
    Private Sub c_rpa_pti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_rpa_pti.Click

        'Verifica presenza del rilevato
        Dim id_ril As Integer = c_rpa.SelectedIndex
        ' Both an embankment and a point must be selected, checked in that order, so the
        ' embankment message wins when neither is chosen.
        If (id_ril < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an embankment", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un rilevato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        ' GriSelRig gives the selected row of the point grid, below zero when none; that row
        ' number is then used directly as the point index inside the embankment.
        Dim id_pt As Integer = c_rpa_pt.GriSelRig
        If (id_pt < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a point", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un punto", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' The picker opens seeded with the selected point's stored coordinates, read from the
        ' parallel arrays rp2_xi, rp2_yi and rp2_zi at (embankment, point); for embankment 2 and
        ' row 5 it starts at (rp2_xi(2,5), rp2_yi(2,5), rp2_zi(2,5)).
        OFApriSceltaPunto3D("rilevato_pi", False, 0, _
                            New G3dPunto(g_db.rp2_xi(id_ril, id_pt), g_db.rp2_yi(id_ril, id_pt), g_db.rp2_zi(id_ril, id_pt)))

    End Sub

    '********************************************************************************
    Private Sub c_oc_scartoNul_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_oc_scartoNul.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only the option that becomes checked writes oc2_scarto; when it is unchecked the event
        ' passes without effect, so the value stored is the one set by the last option checked.
        If (c_oc_scartoNul.Checked) Then
            g_db.oc2_scarto = TipoAnalisiStatistica.Nessuno
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub

    '********************************************************************************
    Private Sub c_oc_scartoFis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_oc_scartoFis.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        If (c_oc_scartoFis.Checked) Then
            ' Same rule as the other discard options: PerMasso is stored only when this option
            ' becomes checked.
            g_db.oc2_scarto = TipoAnalisiStatistica.PerMasso
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub


    '********************************************************************************
    Private Sub c_an_calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_calc.Click
        ' Runs the calculation; the option handlers in this form have already stored their values
        ' in g_db as each control changed.
        ProgEseguiCalcolo()
    End Sub

    ''' <summary>
    ''' The three analysis checkboxes map one to one onto g_db flags; a change made while
    ''' m_DisattivaEvento is raised is not stored, which lets code load these controls from g_db
    ''' without echoing the values back.
    ''' </summary>
    Private Sub c_an_calc_bar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_calc_bar.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.oc2_ana_bar = c_an_calc_bar.Checked
    End Sub

    Private Sub c_an_calc_sez_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_calc_sez.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.oc2_ana_sez = c_an_calc_sez.Checked
    End Sub

    Private Sub c_an_calc_are_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_calc_are.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.oc2_ana_are = c_an_calc_are.Checked
    End Sub

    Private Sub c_an_mas_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_mas_play.Click
        Dim od As OpzDisegno3D
        ' The options are read once and passed to both calls, so the base redraw and the added
        ' animated blocks use the same settings.
        od = CtrOpzDisegno3d()
        'Fa partire il disegno e imposta in automatico il passo di animazione
        CtrDisegnaCad3D(False, od)
        'riaggiunge la geometria dei massi animati
        CtrDisegnaCad3DAggiungiMassiAnimati(od)
    End Sub

    Private Sub c_an_mas_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_mas_stop.Click
        ' Stopping redraws the scene without calling CtrDisegnaCad3DAggiungiMassiAnimati, which
        ' play calls after its own redraw.
        CtrDisegnaCad3D(False)
    End Sub

    Private Sub c_an_cam_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_cam_play.Click
        ' Camera animation start and stop are delegated entirely to the two ProgCad routines.
        ProgCadAvviaAnimazioneCamera()
    End Sub

    Private Sub c_an_cam_stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_cam_stop.Click
        ProgCadArrestaAnimazioneCamera()
    End Sub

    Private Sub c_an_st_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st.ISNumTextChanged
        ' Apart from the guard this handler does nothing; the playback speed is held only in
        ' c_an_st.NumValore.
        If (m_DisattivaEvento) Then Exit Sub
    End Sub

    Private Sub c_an_st_rew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_rew.Click
        ' The transport buttons write fixed speeds into c_an_st: -2 here, 2 for fast forward, 0
        ' for pause, 1 for play, and 0.1 and 0.5 for the two slow buttons; rewind is the only
        ' negative value.
        c_an_st.NumValore = -2
    End Sub

    Private Sub c_an_st_ffo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_ffo.Click
        c_an_st.NumValore = 2
    End Sub

    Private Sub c_an_st_pause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_pause.Click
        c_an_st.NumValore = 0
    End Sub

    Private Sub c_an_st_play_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_play.Click
        c_an_st.NumValore = 1
    End Sub

    Private Sub c_an_st_snail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_snail.Click
        c_an_st.NumValore = 0.1
    End Sub

    Private Sub c_an_st_turtle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_an_st_turtle.Click
        c_an_st.NumValore = 0.5
    End Sub


    '********************************************************************************
    Private Sub c_oc_scartoAle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles c_oc_scartoAle.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        If (c_oc_scartoAle.Checked) Then
            g_db.oc2_scarto = TipoAnalisiStatistica.PerEvento
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub

    Private Sub c_oc2_cas_fis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc2_cas_fis.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Stores the flag, then enables the seed control only while the flag is set; the flag is
        ' raised around the Enabled change so any event it causes returns early.
        g_db.oc2_cas_fis = c_oc2_cas_fis.Checked
        m_DisattivaEvento = True
        c_oc2_cas_sem.Enabled = g_db.oc2_cas_fis
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc2_cas_sem_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc2_cas_sem.ValueChanged
        If (m_DisattivaEvento) Then Exit Sub
        Try
            ' If the conversion of the control's value throws, for example for a value outside the
            ' Int32 range, the exception is swallowed and oc2_cas_sem keeps its previous value.
            g_db.oc2_cas_sem = Convert.ToInt32(c_oc2_cas_sem.Value)
        Catch ex As Exception
            'Non fa niente
        End Try

        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc2_cas_sem_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc2_cas_sem.Leave
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '********************************************************************************
    Private Sub c_oc_scivXtem_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_scivXtem.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' Vetoes any new value at or below zero by clearing ConsentiModifica: typing 0 or -1 is
        ' refused, 0.01 is accepted. While the flag is raised the check is skipped, so values set
        ' by code are not vetoed.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub


    Private Sub c_oc_scivXtem_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_scivXtem.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Stores the value as is; the positive-only rule lives in the ISNumTextChanging handler
        ' above.
        g_db.oc2_scivse_tem = c_oc_scivXtem.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_oc_scivXdis_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_scivXdis.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' Same positive-only rule for the distance field.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub


    Private Sub c_oc_scivXdis_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_scivXdis.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' The distance is stored unconverted, unlike the energy threshold further down.
        g_db.oc2_scivse_dis = c_oc_scivXdis.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_scivXvel_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_scivXvel.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' Same positive-only rule for the velocity field.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub


    Private Sub c_oc_scivXvel_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_scivXvel.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.oc2_scivse_vel = c_oc_scivXvel.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_oc_stopXvel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_stopXvel.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' The three stop criteria share oc2_risstop: VelocitaMin, EnergiaMin or Entrambi. Each
        ' writes its value only on becoming checked, so the last option checked decides.
        If (c_oc_stopXvel.Checked) Then
            g_db.oc2_risstop = TipoArrestoMasso.VelocitaMin
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub

    Private Sub c_oc_stopXen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_stopXen.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        If (c_oc_stopXen.Checked) Then
            ' Stores EnergiaMin under the same only-when-checked rule.
            g_db.oc2_risstop = TipoArrestoMasso.EnergiaMin
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub

    Private Sub c_oc_stopXentrambi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_stopXentrambi.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        If (c_oc_stopXentrambi.Checked) Then
            ' Stores Entrambi under the same only-when-checked rule.
            g_db.oc2_risstop = TipoArrestoMasso.Entrambi
            m_DisattivaEvento = True
            m_DisattivaEvento = False 'Riabilita eventi
        End If
    End Sub

    Private Sub c_oc_stopXvel_val_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_stopXvel_val.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' The minimum stopping velocity must be positive; zero and negative entries are refused.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_oc_stopXvel_val_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_stopXvel_val.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Stored as typed, with no unit scaling.
        g_db.oc2_risstop_vel = c_oc_stopXvel_val.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_stopXen_val_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_stopXen_val.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' The minimum stopping energy must be positive; zero and negative entries are refused.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_oc_stopXen_val_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_stopXen_val.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' The stored threshold is 1000 times the number shown: entering 2.5 stores 2500.0 in
        ' oc2_risstop_en, so anything reading it back into this field must divide by 1000.
        g_db.oc2_risstop_en = c_oc_stopXen_val.NumValore * 1000.0#
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_rnv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_rnv.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Unlike the k factor below, toggling this option redraws the scene at once, with the flag
        ' raised so controls touched while drawing do not re-enter these handlers.
        g_db.oc2_scrn_v = c_oc_rnv.Checked
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_rnv_k_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_rnv_k.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' The k factor must be positive; zero and negative entries are refused.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_oc_rnv_k_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_rnv_k.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Changing the k factor only updates g_db; no redraw follows.
        g_db.oc2_scrn_kv = c_oc_rnv_k.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_rnm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_rnm.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same pattern as c_oc_rnv: the flag goes to oc2_scrn_m and the scene is redrawn at once.
        g_db.oc2_scrn_m = c_oc_rnm.Checked
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_oc_rnm_k_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_oc_rnm_k.ISNumTextChanging
        If (m_DisattivaEvento) Then Exit Sub
        ' The k factor must be positive; zero and negative entries are refused.
        If (e.ValoreNuovo <= 0) Then 'non accetta le modifiche
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_oc_rnm_k_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_oc_rnm_k.ISNumTextChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Changing the k factor only updates g_db; no redraw follows.
        g_db.oc2_scrn_km = c_oc_rnm_k.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '*******************************************************************************
    'Scelta della luce
    Private Sub c_odis_luc_amb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_amb.ValueChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Each lighting control rebuilds the full option set through CtrOpzDisegno3d and applies
        ' only the lights with it, instead of redrawing the whole scene.
        m_DisattivaEvento = True
        Dim od_dis As OpzDisegno3D
        od_dis = Me.CtrOpzDisegno3d
        CtrDisegnaCad3DImpostaLuci(od_dis)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_luc_fro_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_fro.ValueChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same light-only update, for the front light.
        m_DisattivaEvento = True
        Dim od_dis As OpzDisegno3D
        od_dis = Me.CtrOpzDisegno3d
        CtrDisegnaCad3DImpostaLuci(od_dis)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_luc_lat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_lat.ValueChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same light-only update, for the side light.
        m_DisattivaEvento = True
        Dim od_dis As OpzDisegno3D
        od_dis = Me.CtrOpzDisegno3d
        CtrDisegnaCad3DImpostaLuci(od_dis)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_luc_ver_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_ver.ValueChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same light-only update, for the vertical light.
        m_DisattivaEvento = True
        Dim od_dis As OpzDisegno3D
        od_dis = Me.CtrOpzDisegno3d
        CtrDisegnaCad3DImpostaLuci(od_dis)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_neb_att_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_neb_att.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Fog is applied through the same light-only update as the sliders.
        m_DisattivaEvento = True
        Dim od_dis As OpzDisegno3D
        od_dis = Me.CtrOpzDisegno3d
        CtrDisegnaCad3DImpostaLuci(od_dis)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_luc_res_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_res.Click
        If (m_DisattivaEvento) Then Exit Sub
        ' The flag is raised before the assignments, so the ValueChanged and CheckedChanged
        ' handlers of the five controls return without each re-applying the lights; one full
        ' redraw follows instead.
        m_DisattivaEvento = True
        Try
            ' If any assignment throws, the remaining ones are skipped, but the handler still goes
            ' on to the redraw and lowers the flag.
            c_odis_luc_amb.Value = 100
            c_odis_luc_fro.Value = 0
            c_odis_luc_lat.Value = 0
            c_odis_luc_ver.Value = 0
            c_odis_neb_att.Checked = False
        Catch ex As Exception
            'Non fa niente
        End Try

        m_DisattivaEvento = False 'Riabilita eventi
        m_DisattivaEvento = True
        ' A full redraw, not just CtrDisegnaCad3DImpostaLuci, applies the reset values.
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_luc_uni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_luc_uni.Click
        If (m_DisattivaEvento) Then Exit Sub
        ' A second fixed preset, with fog switched on; as in the reset, the control handlers are
        ' silenced and one redraw follows.
        m_DisattivaEvento = True
        Try
            ' The preset numbers are assigned as they stand; if one assignment throws, the later
            ' ones are skipped.
            c_odis_luc_amb.Value = 18
            c_odis_luc_fro.Value = 80
            c_odis_luc_lat.Value = 39
            c_odis_luc_ver.Value = 96
            c_odis_neb_att.Checked = True
        Catch ex As Exception
            'Non fa niente
        End Try

        m_DisattivaEvento = False 'Riabilita eventi
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '******************************************************************************
    'Memorizza come posizione iniziale 
    Private Sub c_odis_pos_sal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_pos_sal.Click
        If (m_DisattivaEvento) Then Exit Sub

        'Verifica se c'è qualche vista
        If (g_db.od2_vis_nro <= 0) Then
            ' A count at or below zero is set to 0 before od3_vis_aggiungi is called, so that a
            ' view at index 0 exists for the writes below; the settings are always saved into view
            ' 0.
            g_db.od2_vis_nro = 0
            g_db.od3_vis_aggiungi()
        End If

        'Aggiorna i dati del database
        g_db.od2_luc_amb(0) = c_odis_luc_amb.Value
        ' The four light levels and the fog state are copied into view 0 exactly as the controls
        ' show them.
        g_db.od2_luc_fro(0) = c_odis_luc_fro.Value
        g_db.od2_luc_lat(0) = c_odis_luc_lat.Value
        g_db.od2_luc_ver(0) = c_odis_luc_ver.Value
        g_db.od2_luc_neb(0) = c_odis_neb_att.Checked

        ' Camera position, taken from the three numeric fields.
        g_db.od2_pos_x(0) = c_odis_pos_px.NumValore
        g_db.od2_pos_y(0) = c_odis_pos_py.NumValore
        g_db.od2_pos_z(0) = c_odis_pos_pz.NumValore

        ' The two direction vectors asg and asu are stored in the same order that c_odis_pos_car
        ' hands them back to XnaVistaImposta.
        g_db.od2_asg_u(0) = c_odis_pos_ou.NumValore
        g_db.od2_asg_v(0) = c_odis_pos_ov.NumValore
        g_db.od2_asg_w(0) = c_odis_pos_ow.NumValore

        g_db.od2_asu_u(0) = c_odis_pos_du.NumValore
        g_db.od2_asu_v(0) = c_odis_pos_dv.NumValore
        g_db.od2_asu_w(0) = c_odis_pos_dw.NumValore

        'Disegna
        m_DisattivaEvento = True
        ' Only the option refresh runs here; unlike loading, saving does not redraw the scene.
        Me.CtrAggiornaOpzDis()
        m_DisattivaEvento = False 'Riabilita eventi

    End Sub

    'Carica i dati iniziali
    Private Sub c_odis_pos_car_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_pos_car.Click
        If (m_DisattivaEvento) Then Exit Sub

        'Inizializza
        m_DisattivaEvento = True
        ' Stored light levels are clamped into 0..100 before reaching the controls: a stored 120
        ' becomes 100 and -5 becomes 0.
        c_odis_luc_amb.Value = Math.Max(0, Math.Min(100, g_db.od2_luc_amb(0)))
        c_odis_luc_fro.Value = Math.Max(0, Math.Min(100, g_db.od2_luc_fro(0)))
        c_odis_luc_lat.Value = Math.Max(0, Math.Min(100, g_db.od2_luc_lat(0)))
        c_odis_luc_ver.Value = Math.Max(0, Math.Min(100, g_db.od2_luc_ver(0)))
        ' The fog flag needs no clamping and is copied directly.
        c_odis_neb_att.Checked = g_db.od2_luc_neb(0)

        'Camera
        Dim camera_pos As New G3dPunto(g_db.od2_pos_x(0), g_db.od2_pos_y(0), g_db.od2_pos_z(0))
        ' The saved point and the two vectors are rebuilt from the view-0 arrays written by
        ' c_odis_pos_sal.
        Dim camera_asg As New G3dVettore(g_db.od2_asg_u(0), g_db.od2_asg_v(0), g_db.od2_asg_w(0))
        Dim camera_asu As New G3dVettore(g_db.od2_asu_u(0), g_db.od2_asu_v(0), g_db.od2_asu_w(0))
        ' The camera is set through the 3D control in the order position, asg, asu, which matches
        ' how they were stored.
        c_dirx_3d.XnaVistaImposta(camera_pos, camera_asg, camera_asu)

        m_DisattivaEvento = False

        m_DisattivaEvento = True

        'Aggiorna
        CtrAggiornaOpzDis()
        ' The option refresh is called before the redraw, both with the flag raised, so handlers
        ' of controls touched by either call return early.
        CtrDisegnaCad3D(False)

        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '***************************************************************************
    Private Sub c_odis_assGlo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_assGlo.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Display toggles from here on store nothing in g_db; they only request a full redraw,
        ' with the flag raised so control changes made while drawing do not start another one.
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_quoFron_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_quoFron.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Both checking and unchecking redraw the scene.
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_estFron_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_estFron.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Both checking and unchecking redraw the scene.
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_odis_boe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_boe.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_iip_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_iip.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_iiptes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_iiptes.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_disgaggio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_disgaggio.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_velini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_velini.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_odis_disgates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_disgates.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_odis_traiett_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_traiett.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_traiett_tes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_traiett_tes.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_barriere_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_barriere.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_bartrasp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_bartrasp.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_bartes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_bartes.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_odis_bargra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_bargra.SelectedIndexChanged
        ' The list redraws on every change of its selected index, not only on a user pick, unless
        ' the flag is raised at the time.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_rilevati_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_rilevati.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_riltrasp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_riltrasp.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_odis_sezioni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_sezioni.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_seztrasp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_seztrasp.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_seztes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_seztes.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_sezgra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_sezgra.SelectedIndexChanged
        ' The list redraws on every change of its selected index, like c_odis_bargra.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_vertrasp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_vertrasp.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_versfum_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_versfum.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_versbor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_versbor.CheckedChanged
        ' Same redraw-only toggle.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_odis_vertipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_odis_vertipo.SelectedIndexChanged
        ' The list redraws on every change of its selected index.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '***************************************************************
    Private Sub c_od_dtra_null_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_null.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws; turning the option off leaves the scene as it is until
        ' another change redraws it.
        If (c_od_dtra_null.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dtra_vel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_vel.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same only-when-checked redraw as c_od_dtra_null.
        If (c_od_dtra_vel.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_od_dtra_ene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_ene.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same only-when-checked redraw as c_od_dtra_null.
        If (c_od_dtra_ene.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_od_tmot_dori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_tmot.CheckedChanged
        ' This handler is wired to c_od_dtra_tmot, whatever its name says, and it tests that
        ' control's state.
        If (m_DisattivaEvento) Then Exit Sub
        If (c_od_dtra_tmot.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


    Private Sub c_od_dtra_dori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_dori.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Same only-when-checked redraw as c_od_dtra_null.
        If (c_od_dtra_dori.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dtra_maxtot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dtra_maxtot.CheckedChanged
        ' There is no checked test here, so both checking and unchecking redraw.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_conele_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_conele.CheckedChanged
        ' There is no checked test here, so both states redraw.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro.SelectedIndexChanged
        ' The list redraws on every change of its selected index.
        If (m_DisattivaEvento) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_ene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_ene.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws, as with the trajectory options above.
        If (c_od_dpro_ene.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    '***************************************************************
    Private Sub c_od_dpro_vel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_vel.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws.
        If (c_od_dpro_vel.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_hpr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_hpr.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws.
        If (c_od_dpro_hpr.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_nimp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_nimp.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws.
        If (c_od_dpro_nimp.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub

    Private Sub c_od_dpro_nfer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_od_dpro_nfer.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        ' Only becoming checked redraws; unchecking leaves the scene unchanged.
        If (c_od_dpro_nfer.Checked = False) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False 'Riabilita eventi
    End Sub


End Class
