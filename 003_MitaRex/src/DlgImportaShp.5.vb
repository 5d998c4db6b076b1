' Loads shapefile geometry into four lists for display and keeps a large set of import settings in
' the shared g_db object in step with the dialog's controls. Opening, reloading, deleting and
' clearing shapes all follow one sequence: change m_c2d, m_c3d, m_p2d and m_p3d, rebuild the
' controls through CtrAggiorna with m_DisattivaEvento raised, then redraw with CtrDisegnaCad.
' Setting handlers write each change straight into g_db, so no edit is staged. The form's own
' im2_shp_* fields hold the values that BackupRipristina copies back onto g_db when the dialog
' closes other than through OK. Every handler returns at once while m_DisattivaEvento is True,
' which keeps programmatic control updates from feeding back into g_db or triggering redraws.
Imports System.Windows.Forms
Imports MideVan.Geometrie

Partial Public Class DlgImportaShp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each im2_shp_* field of the form onto the g_db member of the same name, undoing the
    ''' live writes made by the setting handlers below. It overwrites without comparing, so
    ''' unchanged settings are simply rewritten with their own values. Any new setting whose handler
    ''' writes into g_db needs a matching line here, or closing with Cancel will leave that one edit
    ''' in place.
    ''' </summary>
    Private Sub BackupRipristina()

        ' This value comes from c_coe_m; restoring it here does not call CtrDisegnaCad, whereas
        ' its change handler does.
        g_db.im2_shp_csc = im2_shp_csc

        ' The groups follow the control prefixes: a2d fields are written by the c_tab1_a2d
        ' controls, zd by c_tab1_zd, ba by c_tab1_ba and rp by c_tab1_rp.
        g_db.im2_shp_a2d_desc = im2_shp_a2d_desc
        g_db.im2_shp_a2d_svusel = im2_shp_a2d_svusel
        g_db.im2_shp_a2d_impter = im2_shp_a2d_impter
        g_db.im2_shp_a2d_svuter = im2_shp_a2d_svuter

        g_db.im2_shp_a2d_rt = im2_shp_a2d_rt
        g_db.im2_shp_a2d_drt = im2_shp_a2d_drt
        g_db.im2_shp_a2d_rn = im2_shp_a2d_rn
        g_db.im2_shp_a2d_drn = im2_shp_a2d_drn
        g_db.im2_shp_a2d_de = im2_shp_a2d_de
        g_db.im2_shp_a2d_dde = im2_shp_a2d_dde
        g_db.im2_shp_a2d_mu = im2_shp_a2d_mu
        g_db.im2_shp_a2d_dmu = im2_shp_a2d_dmu
        g_db.im2_shp_a2d_sr = im2_shp_a2d_sr

        g_db.im2_shp_zd_desc = im2_shp_zd_desc
        g_db.im2_shp_zd_proz = im2_shp_zd_proz
        g_db.im2_shp_zd_prozdz = im2_shp_zd_prozdz
        g_db.im2_shp_zd_cod = im2_shp_zd_cod
        g_db.im2_shp_zd_impdat = im2_shp_zd_impdat
        g_db.im2_shp_zd_svudat = im2_shp_zd_svudat
        g_db.im2_shp_zd_att = im2_shp_zd_att
        g_db.im2_shp_zd_tip = im2_shp_zd_tip
        ' A field ending in _c holds the NumValore of the paired *_coe numeric control and sits
        ' beside the text field with the same stem, here im2_shp_zd_r_c beside im2_shp_zd_r.
        g_db.im2_shp_zd_r = im2_shp_zd_r
        g_db.im2_shp_zd_r_c = im2_shp_zd_r_c
        g_db.im2_shp_zd_t = im2_shp_zd_t
        g_db.im2_shp_zd_t_c = im2_shp_zd_t_c
        g_db.im2_shp_zd_di_nro = im2_shp_zd_di_nro
        g_db.im2_shp_zd_di_d = im2_shp_zd_di_d
        g_db.im2_shp_zd_di_d_c = im2_shp_zd_di_d_c
        g_db.im2_shp_zd_di_dd = im2_shp_zd_di_dd
        g_db.im2_shp_zd_di_dd_c = im2_shp_zd_di_dd_c
        g_db.im2_shp_zd_di_vx0 = im2_shp_zd_di_vx0
        g_db.im2_shp_zd_di_vx0_c = im2_shp_zd_di_vx0_c
        g_db.im2_shp_zd_di_dvx0 = im2_shp_zd_di_dvx0
        g_db.im2_shp_zd_di_dvx0_c = im2_shp_zd_di_dvx0_c
        g_db.im2_shp_zd_di_vy0 = im2_shp_zd_di_vy0
        g_db.im2_shp_zd_di_vy0_c = im2_shp_zd_di_vy0_c
        g_db.im2_shp_zd_di_dvy0 = im2_shp_zd_di_dvy0
        g_db.im2_shp_zd_di_dvy0_c = im2_shp_zd_di_dvy0_c
        g_db.im2_shp_zd_di_pv = im2_shp_zd_di_pv
        g_db.im2_shp_zd_di_pv_c = im2_shp_zd_di_pv_c

        g_db.im2_shp_ba_desc = im2_shp_ba_desc
        g_db.im2_shp_ba_cod = im2_shp_ba_cod
        g_db.im2_shp_ba_impdat = im2_shp_ba_impdat
        g_db.im2_shp_ba_svudat = im2_shp_ba_svudat
        g_db.im2_shp_ba_att = im2_shp_ba_att
        g_db.im2_shp_ba_hi = im2_shp_ba_hi
        g_db.im2_shp_ba_hi_c = im2_shp_ba_hi_c
        g_db.im2_shp_ba_ib = im2_shp_ba_ib
        g_db.im2_shp_ba_sel = im2_shp_ba_sel
        g_db.im2_shp_ba_mel = im2_shp_ba_mel

        g_db.im2_shp_rp_desc = im2_shp_rp_desc
        g_db.im2_shp_rp_proz = im2_shp_rp_proz
        g_db.im2_shp_rp_impdat = im2_shp_rp_impdat
        g_db.im2_shp_rp_svudat = im2_shp_rp_svudat

        g_db.im2_shp_rp_inv = im2_shp_rp_inv
        g_db.im2_shp_rp_rht = im2_shp_rp_rht
        g_db.im2_shp_rp_rht_c = im2_shp_rp_rht_c
        g_db.im2_shp_rp_rls = im2_shp_rp_rls
        g_db.im2_shp_rp_rls_c = im2_shp_rp_rls_c
        g_db.im2_shp_rp_ri0 = im2_shp_rp_ri0
        g_db.im2_shp_rp_ri1 = im2_shp_rp_ri1
        g_db.im2_shp_rp_rda = im2_shp_rp_rda
        g_db.im2_shp_rp_rda_c = im2_shp_rp_rda_c
        g_db.im2_shp_rp_fht = im2_shp_rp_fht
        g_db.im2_shp_rp_fht_c = im2_shp_rp_fht_c
        g_db.im2_shp_rp_flb = im2_shp_rp_flb
        g_db.im2_shp_rp_flb_c = im2_shp_rp_flb_c
        g_db.im2_shp_rp_fi0 = im2_shp_rp_fi0
        g_db.im2_shp_rp_fi1 = im2_shp_rp_fi1
        g_db.im2_shp_rp_fda = im2_shp_rp_fda
        g_db.im2_shp_rp_fda_c = im2_shp_rp_fda_c
        g_db.im2_shp_rp_rnt = im2_shp_rp_rnt
        g_db.im2_shp_rp_fnt = im2_shp_rp_fnt
        g_db.im2_shp_rp_appter = im2_shp_rp_appter
        g_db.im2_shp_rp_usaims = im2_shp_rp_usaims
        ' The only integer in the set; its handler converts the control's Value with CInt before
        ' storing it.
        g_db.im2_shp_rp_nroims = im2_shp_rp_nroims

    End Sub

    ''' <summary>
    ''' Veto step for c_coe_m: any proposed value of zero or below gets ConsentiModifica False, so 0
    ''' or -2 are refused while 0.5 or 3 are accepted.
    ''' </summary>
    Private Sub c_coe_m_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_coe_m.ISNumTextChanging
        ' Under m_DisattivaEvento the handler exits without setting ConsentiModifica, so a value
        ' set by code is neither refused nor explicitly allowed here; the veto applies only to
        ' changes made while the flag is down.
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    ''' <summary>
    ''' Runs after an accepted change: stores NumValore in g_db.im2_shp_csc and redraws with
    ''' CtrDisegnaCad(True), the same argument used after loading a file, unlike the False used
    ''' after deleting or clearing.
    ''' </summary>
    Private Sub c_coe_m_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_coe_m.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_csc = c_coe_m.NumValore
        CtrDisegnaCad(True)
    End Sub

    ''' <summary>
    ''' A new grid selection only repaints the highlight through CtrDisegnaCadAggiungiEvidenzia; the
    ''' flag stays raised during that call so any grid events the repaint causes return early
    ''' instead of re-entering this handler.
    ''' </summary>
    Private Sub c_pol_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_pol.ISGriSelectedIndexChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        m_DisattivaEvento = True
        CtrDisegnaCadAggiungiEvidenzia(True)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Refuses every user edit of the grid text, so the shape list is read-only in the dialog;
    ''' changes made while m_DisattivaEvento is True, as during CtrAggiorna, skip the refusal.
    ''' </summary>
    Private Sub c_pol_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_pol.ISGriTextChanging
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        e.ConsentiModifica = False
    End Sub

    Private Sub c_pol_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_pol.ISGriTextChanged
    End Sub

    ''' <summary>
    ''' Deletes one shape, treating the four lists as one sequence in the order m_c2d, m_c3d, m_p2d,
    ''' m_p3d; the grid's selected row index is mapped onto that sequence.
    ''' </summary>
    Private Sub c_shp_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_shp_eli.Click

        Dim i0 As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim i4 As Integer
        i0 = c_pol.GriSelRig
        ' With no selected row (a negative index) or an index past the end, the last shape is
        ' chosen instead; with all four lists empty the total minus one is -1 and the next line
        ' leaves without touching anything.
        If (m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count <= 0 OrElse i0 < 0 OrElse i0 > m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count - 1) Then : i0 = m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count - 1 : End If
        If (i0 < 0) Then : Exit Sub : End If


        ' i1 to i4 are running totals marking where each list ends. With counts 2, 1, 3, 0 they
        ' are 2, 3, 6, 6; row 4 falls in 3 to 5 and removes m_p2d item 4-3=1, while an
        ' out-of-range row 9 is first turned into 5 and removes m_p2d item 2.
        i1 = m_c2d.Count
        i2 = m_c2d.Count + m_c3d.Count
        i3 = m_c2d.Count + m_c3d.Count + m_p2d.Count
        i4 = m_c2d.Count + m_c3d.Count + m_p2d.Count + m_p3d.Count

        ' Exactly one branch matches for any i0 from 0 to i4-1; an empty list gives a zero-width
        ' range, so with m_c3d empty i1 equals i2 and the second branch can never match.
        If (i0 >= 0 AndAlso i0 < i1) Then
            m_c2d.RemoveAt(i0)
        ElseIf (i0 >= i1 AndAlso i0 < i2) Then
            m_c3d.RemoveAt(i0 - i1)
        ElseIf (i0 >= i2 AndAlso i0 < i3) Then
            m_p2d.RemoveAt(i0 - i2)
        ElseIf (i0 >= i3 AndAlso i0 < i4) Then
            m_p3d.RemoveAt(i0 - i3)
        End If

        ' The grid is rebuilt with the flag raised so the selection and text events it fires
        ' neither highlight nor write back; the redraw follows once the flag is lowered again.
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False

        ' False is passed here, as when clearing, while loading and c_coe_m changes pass True.
        CtrDisegnaCad(False)

    End Sub

    ''' <summary>
    ''' Asks for confirmation in English when g_dp.CodiceLingua equals "en" ignoring case, so "EN"
    ''' also matches, and in Italian for any other code; answering No returns before anything is
    ''' changed.
    ''' </summary>
    Private Sub c_shp_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_shp_svu.Click

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            If (MessageBox.Show("Remove all shapes?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.No) Then : Exit Sub : End If
        Else
            If (MessageBox.Show("Eliminare tutte le geometrie?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.No) Then : Exit Sub : End If
        End If

        ' Only the four geometry lists are emptied; m_nomi keeps whatever ApriShp last put in it.
        ' CtrAggiorna then rebuilds from empty lists and the view is redrawn with False.
        m_c2d.Clear()
        m_c3d.Clear()
        m_p2d.Clear()
        m_p3d.Clear()
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
        CtrDisegnaCad(False)

    End Sub

    ''' <summary>
    ''' Loads the file chosen through c_aprifile, replacing the current shapes rather than adding to
    ''' them.
    ''' </summary>
    Private Sub c_apri_shp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_apri_shp.Click

        ' The lists are emptied first so ApriShp fills them from scratch; without this, shapes
        ' from the previous file would stay in the grid and in the drawing.
        m_c2d.Clear()
        m_c3d.Clear()
        m_p2d.Clear()
        m_p3d.Clear()

        ' All element kinds are requested through ElementiShapefile.Tutto and the c_apri_carcam
        ' check state is passed on; m_nomi is handed over with the geometry lists but, unlike
        ' them, is not cleared beforehand.
        ApriShp(c_aprifile,
                ElementiShapefile.Tutto,
                c_apri_carcam.Checked,
                m_c2d,
                m_c3d,
                m_p2d,
                m_p3d,
                m_nomi)

        ' Keeps the path in c_nf so c_bt_leggi_Click can read the same file again, or a path typed
        ' there instead.
        c_nf.Text = c_aprifile.FileName

        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False


        ' True here matches the redraw after a c_coe_m change; deletion and clearing pass False.
        CtrDisegnaCad(True)

    End Sub

    ''' <summary>
    ''' Same load sequence as c_apri_shp_Click, but the path comes from the c_nf text box and c_nf
    ''' is not rewritten afterwards.
    ''' </summary>
    Private Sub c_bt_leggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_leggi.Click

        m_c2d.Clear()
        m_c3d.Clear()
        m_p2d.Clear()
        m_p3d.Clear()

        ApriShp(c_nf.Text,
                ElementiShapefile.Tutto,
                c_apri_carcam.Checked,
                m_c2d,
                m_c3d,
                m_p2d,
                m_p3d,
                m_nomi)

        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False


        CtrDisegnaCad(True)

    End Sub


    ''' <summary>
    ''' From here to c_tab1_rpnroims_ValueChanged each handler copies one control into one g_db
    ''' field as soon as it changes: text boxes store Text, check boxes Checked and numeric controls
    ''' NumValore. None of them redraws the view.
    ''' </summary>
    Private Sub c_tab1_a2dcamnom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamnom.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_desc = c_tab1_a2dcamnom.Text
    End Sub

    Private Sub c_tab1_a2dsvusel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dsvusel.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_svusel = c_tab1_a2dsvusel.Checked
    End Sub

    ''' <summary>
    ''' Besides storing the setting, enables c_tab1pan1 only while the box is checked; zdimpdat,
    ''' baimpdat and rpimpdat do the same for c_tab1pan2, c_tab1pan3 and c_tab1pan4.
    ''' </summary>
    Private Sub c_tab1_a2dimpter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dimpter.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_impter = c_tab1_a2dimpter.Checked
        ' The flag is raised around the Enabled change so any handler fired while the panel
        ' toggles returns early instead of writing into g_db.
        m_DisattivaEvento = True
        c_tab1pan1.Enabled = c_tab1_a2dimpter.Checked
        m_DisattivaEvento = False
    End Sub

    Private Sub c_tab1_a2dsvuter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dsvuter.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_svuter = c_tab1_a2dsvuter.Checked
    End Sub

    Private Sub c_tab1_a2dcamrt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamrt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_rt = c_tab1_a2dcamrt.Text
    End Sub

    Private Sub c_tab1_a2dcamdrt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamdrt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_drt = c_tab1_a2dcamdrt.Text
    End Sub

    Private Sub c_tab1_a2dcamrn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamrn.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_rn = c_tab1_a2dcamrn.Text
    End Sub

    Private Sub c_tab1_a2dcamdrn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamdrn.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_drn = c_tab1_a2dcamdrn.Text
    End Sub

    Private Sub c_tab1_a2dcamde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamde.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_de = c_tab1_a2dcamde.Text
    End Sub

    Private Sub c_tab1_a2dcamdde_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamdde.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_dde = c_tab1_a2dcamdde.Text
    End Sub

    Private Sub c_tab1_a2dcammu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcammu.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_mu = c_tab1_a2dcammu.Text
    End Sub

    Private Sub c_tab1_a2dcamdmu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamdmu.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_dmu = c_tab1_a2dcamdmu.Text
    End Sub

    Private Sub c_tab1_a2dcamsr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_a2dcamsr.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_a2d_sr = c_tab1_a2dcamsr.Text
    End Sub

    ''' <summary>
    ''' The check box and its numeric partner c_tab1_zdproz_dz are stored independently, so the
    ''' number is kept in g_db even while the box is unchecked.
    ''' </summary>
    Private Sub c_tab1_zdproz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdproz.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_proz = c_tab1_zdproz.Checked
    End Sub

    ''' <summary>
    ''' NumValore is stored with no range check; c_coe_m is the only numeric control in this dialog
    ''' whose changes go through a veto handler.
    ''' </summary>
    Private Sub c_tab1_zdproz_dz_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdproz_dz.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_prozdz = c_tab1_zdproz_dz.NumValore
    End Sub

    Private Sub c_tab1_zdcamnom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdcamnom.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_desc = c_tab1_zdcamnom.Text
    End Sub

    Private Sub c_tab1_zdcamcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdcamcod.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_cod = c_tab1_zdcamcod.Text
    End Sub

    Private Sub c_tab1_zdimpdat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdimpdat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_impdat = c_tab1_zdimpdat.Checked
        m_DisattivaEvento = True
        c_tab1pan2.Enabled = c_tab1_zdimpdat.Checked
        m_DisattivaEvento = False
    End Sub

    Private Sub c_tab1_zdsvudat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdsvudat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_svudat = c_tab1_zdsvudat.Checked
    End Sub

    Private Sub c_tab1_zdr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdr.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_r = c_tab1_zdr.Text
    End Sub

    ''' <summary>
    ''' Each *_coe numeric control writes the _c field paired with the text field of the same stem,
    ''' here im2_shp_zd_r_c beside im2_shp_zd_r.
    ''' </summary>
    Private Sub c_tab1_zdr_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdr_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_r_c = c_tab1_zdr_coe.NumValore
    End Sub

    Private Sub c_tab1_zdt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_t = c_tab1_zdt.Text
    End Sub

    Private Sub c_tab1_zdt_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdt_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_t_c = c_tab1_zdt_coe.NumValore
    End Sub

    Private Sub c_tab1_zdatt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdatt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_att = c_tab1_zdatt.Text
    End Sub

    Private Sub c_tab1_zdtip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdtip.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_tip = c_tab1_zdtip.Text
    End Sub

    Private Sub c_tab1_zddinro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zddinro.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_nro = c_tab1_zddinro.Text
    End Sub

    Private Sub c_tab1_zddid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zddid.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_d = c_tab1_zddid.Text
    End Sub

    Private Sub c_tab1_zddid_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zddid_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_d_c = c_tab1_zddid_coe.NumValore
    End Sub

    Private Sub c_tab1_zdddid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdddid.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dd = c_tab1_zdddid.Text
    End Sub

    Private Sub c_tab1_zdddid_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdddid_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dd_c = c_tab1_zdddid_coe.NumValore
    End Sub

    Private Sub c_tab1_zdivx0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdivx0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_vx0 = c_tab1_zdivx0.Text
    End Sub

    Private Sub c_tab1_zdivx0_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdivx0_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_vx0_c = c_tab1_zdivx0_coe.NumValore
    End Sub

    Private Sub c_tab1_zdidvx0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdidvx0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dvx0 = c_tab1_zdidvx0.Text
    End Sub

    Private Sub c_tab1_zdidvx0_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdidvx0_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dvx0_c = c_tab1_zdidvx0_coe.NumValore
    End Sub

    Private Sub c_tab1_zdivy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdivy0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_vy0 = c_tab1_zdivy0.Text
    End Sub

    Private Sub c_tab1_zdivy0_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdivy0_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_vy0_c = c_tab1_zdivy0_coe.NumValore
    End Sub

    Private Sub c_tab1_zdidvy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdidvy0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dvy0 = c_tab1_zdidvy0.Text
    End Sub

    Private Sub c_tab1_zdidvy0_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zdidvy0_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_dvy0_c = c_tab1_zdidvy0_coe.NumValore
    End Sub

    Private Sub c_tab1_zddipv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zddipv.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_pv = c_tab1_zddipv.Text
    End Sub

    Private Sub c_tab1_zddipv_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_zddipv_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_zd_di_pv_c = c_tab1_zddipv_coe.NumValore
    End Sub


    Private Sub c_tab1_bacamnom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_bacamnom.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_desc = c_tab1_bacamnom.Text
    End Sub

    Private Sub c_tab1_bacamcod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_bacamcod.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_cod = c_tab1_bacamcod.Text
    End Sub

    ''' <summary>
    ''' Same pattern as the other import switches: stores the check state, then enables c_tab1pan3
    ''' to match it with the flag raised.
    ''' </summary>
    Private Sub c_tab1_baimpdat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_baimpdat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_impdat = c_tab1_baimpdat.Checked
        m_DisattivaEvento = True
        c_tab1pan3.Enabled = c_tab1_baimpdat.Checked
        m_DisattivaEvento = False
    End Sub

    Private Sub c_tab1_basvudat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_basvudat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_svudat = c_tab1_basvudat.Checked
    End Sub

    Private Sub c_tab1_baatt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_baatt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_att = c_tab1_baatt.Text
    End Sub

    Private Sub c_tab1_bahi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_bahi.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_hi = c_tab1_bahi.Text
    End Sub

    Private Sub c_tab1_bahi_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_bahi_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_hi_c = c_tab1_bahi_coe.NumValore
    End Sub

    Private Sub c_tab1_baib_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_baib.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_ib = c_tab1_baib.Text
    End Sub

    Private Sub c_tab1_basel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_basel.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_sel = c_tab1_basel.Text
    End Sub

    Private Sub c_tab1_bamel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_bamel.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_ba_mel = c_tab1_bamel.Text
    End Sub

    Private Sub c_tab1_rpcamnom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpcamnom.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_desc = c_tab1_rpcamnom.Text
    End Sub

    ''' <summary>
    ''' Stores the check state only; unlike c_tab1_rpimpdat it enables no panel.
    ''' </summary>
    Private Sub c_tab1_rpproz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpproz.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_proz = c_tab1_rpproz.Checked
    End Sub


    ''' <summary>
    ''' Enables c_tab1pan4 to match the check state, with the flag raised so the toggle cannot write
    ''' back into g_db.
    ''' </summary>
    Private Sub c_tab1_rpimpdat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpimpdat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_impdat = c_tab1_rpimpdat.Checked
        m_DisattivaEvento = True
        c_tab1pan4.Enabled = c_tab1_rpimpdat.Checked
        m_DisattivaEvento = False
    End Sub

    Private Sub c_tab1_rpsvudat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpsvudat.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_svudat = c_tab1_rpsvudat.Checked
    End Sub


    Private Sub c_tab1_rpinv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpinv.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_inv = c_tab1_rpinv.Text
    End Sub

    Private Sub c_tab1_rprht_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprht.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rht = c_tab1_rprht.Text
    End Sub

    Private Sub c_tab1_rprht_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprht_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rht_c = c_tab1_rprht_coe.NumValore
    End Sub

    Private Sub c_tab1_rprls_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprls.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rls = c_tab1_rprls.Text
    End Sub

    Private Sub c_tab1_rprls_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprls_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rls_c = c_tab1_rprls_coe.NumValore
    End Sub

    Private Sub c_tab1_rpri0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpri0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_ri0 = c_tab1_rpri0.Text
    End Sub

    Private Sub c_tab1_rpri1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpri1.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_ri1 = c_tab1_rpri1.Text
    End Sub

    Private Sub c_tab1_rprda_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprda.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rda = c_tab1_rprda.Text
    End Sub

    Private Sub c_tab1_rprda_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprda_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rda_c = c_tab1_rprda_coe.NumValore
    End Sub


    Private Sub c_tab1_rpfht_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfht.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fht = c_tab1_rpfht.Text
    End Sub

    Private Sub c_tab1_rpfht_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfht_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fht_c = c_tab1_rpfht_coe.NumValore
    End Sub

    Private Sub c_tab1_rpflb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpflb.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_flb = c_tab1_rpflb.Text
    End Sub

    Private Sub c_tab1_rpflb_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpflb_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_flb_c = c_tab1_rpflb_coe.NumValore
    End Sub

    Private Sub c_tab1_rpfi0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfi0.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fi0 = c_tab1_rpfi0.Text
    End Sub

    Private Sub c_tab1_rpfi1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfi1.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fi1 = c_tab1_rpfi1.Text
    End Sub

    Private Sub c_tab1_rpfda_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfda.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fda = c_tab1_rpfda.Text
    End Sub

    Private Sub c_tab1_rpfda_coe_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfda_coe.ISNumTextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fda_c = c_tab1_rpfda_coe.NumValore
    End Sub


    Private Sub c_tab1_rprnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rprnt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_rnt = c_tab1_rprnt.Text
    End Sub

    Private Sub c_tab1_rpfnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpfnt.TextChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_fnt = c_tab1_rpfnt.Text
    End Sub

    Private Sub c_tab1_rpappter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpappter.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_appter = c_tab1_rpappter.Checked
    End Sub

    Private Sub c_tab1_rpusaims_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpusaims.CheckedChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_usaims = c_tab1_rpusaims.Checked
    End Sub

    ''' <summary>
    ''' CInt rounds a fractional value to the nearest integer with halves going to the even
    ''' neighbour, so 2.5 becomes 2 and 3.5 becomes 4; a value outside the Integer range would throw
    ''' an OverflowException.
    ''' </summary>
    Private Sub c_tab1_rpnroims_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab1_rpnroims.ValueChanged
        If (m_DisattivaEvento = True) Then : Exit Sub : End If
        g_db.im2_shp_rp_nroims = CInt(c_tab1_rpnroims.Value)
    End Sub

    ''' <summary>
    ''' Closing with OK keeps every live write in g_db, because the FormClosing handler restores
    ''' only when the result is not OK.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click
        ' Restores g_db before closing; the FormClosing handler then sees Cancel and runs
        ' BackupRipristina a second time, writing the same values again.
        BackupRipristina()
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub DlgImportaShp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than OK, including the title-bar button, leaves g_db as it was on opening.
        If DialogResult <> Windows.Forms.DialogResult.OK Then BackupRipristina()
    End Sub

End Class
