' Event handlers of the Principale form turn edits in a grid, numeric fields, combo boxes, check
' boxes, buttons and menus into writes on shared arrays and flags (TRF1_, CAR1_, ESG1_ names).
' Most then call RidisegnaTutto, and usually BottoneCalcolaVisibile(True). Per-entry arrays are
' indexed by the selection in cmb_pali_listafile, cmb_tir_listafile or the matching listacarichi
' combo, so that list's selection decides which element a field edits. Most combo and check-box
' handlers leave at once while m_eventoff is True; that flag is raised around AggiornaTutto when
' the command queue reports a finished command. Validating handlers refuse an edit by setting
' e.ConsentiModifica to False before anything is stored, and a timer drives hover, progress, zoom
' and panel animation.
Option Strict Off
Option Explicit On

Imports System.Math
Imports MideVan

Partial Public Class Principale


    ''' <summary>
    ''' Validates and applies one cell edit of CtrGri_profValle before it is committed. Column 0
    ''' holds TRF1_prf_V_x, and columns 1 and 2 both write TRF1_prf_V_z for the edited row. Any
    ''' other column falls through to acceptance and the refresh calls without changing an array. A
    ''' refused edit returns early, so the grid, drawing and calculate button are refreshed only
    ''' after an accepted change.
    ''' </summary>
    Private Sub CtrGri_profValle_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_profValle.ISGriTextChanging

        Dim g_indice As CtrGriStringhe.ISGriIndexEventArgs

        Select Case e.ICol
            Case 0
                ' DirectCast requires the args object to really be an ISGriIndexEventArgs, or an
                ' InvalidCastException is raised. Its IRig gives the edited row.
                g_indice = DirectCast(e, CtrGriStringhe.ISGriIndexEventArgs)
                ' The first vertex's X cannot be typed because it is derived from Z in the column
                ' 1 and 2 branch. The edit is refused after a message whose language comes from
                ' g_dp.CodiceLingua, compared ignoring case. Any code other than en or fr gets the
                ' Italian text.
                If g_indice.IRig = 0 Then

                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MessageBox.Show("The coord. ""X"" of the first vertex is automatically computed from the ""Z"" value (tangent to the structure).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MessageBox.Show("Le coord. ""X"" du premier sommet est automatiquement calculé à partir de la valeur ""Z"" (tangente à la structure).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("La ""X"" del primo vertice viene calcolata automaticamante in base alla ""Z"" (tangente alla struttura).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If


                    e.ConsentiModifica = False
                    Exit Sub
                ElseIf g_indice.IRig > 0 Then
                    ' X must strictly decrease down the rows. The new value has to be below the
                    ' previous row's X and, unless this is the last row (index TRF1_prf_V_num -
                    ' 1), above the next row's X. Example: with 5 above and 2 below, 3 is accepted
                    ' while 5 or 2 is refused.
                    If TRF1_prf_V_x(g_indice.IRig - 1) <= e.ValoreNumeroNuovo Then
                        e.ConsentiModifica = False
                        Exit Sub
                    ElseIf g_indice.IRig < TRF1_prf_V_num - 1 Then
                        If TRF1_prf_V_x(g_indice.IRig + 1) >= e.ValoreNumeroNuovo Then
                            e.ConsentiModifica = False
                            Exit Sub
                        Else
                            TRF1_prf_V_x(g_indice.IRig) = e.ValoreNumeroNuovo
                        End If
                    Else
                        ' The last row is bounded only by the row above it.
                        TRF1_prf_V_x(g_indice.IRig) = e.ValoreNumeroNuovo
                    End If
                End If
            Case 1, 2
                g_indice = DirectCast(e, CtrGriStringhe.ISGriIndexEventArgs)
                ' Both Z columns write the same array element, so either one sets the row's Z.
                TRF1_prf_V_z(g_indice.IRig) = e.ValoreNumeroNuovo

                ' Editing row 0's Z recomputes its X through Module1.CalcolaXprfV before
                ' AggiornaGriliaPrfValle runs. This keeps the first X tied to its Z.
                If g_indice.IRig = 0 Then
                    TRF1_prf_V_x(0) = Module1.CalcolaXprfV(e.ValoreNumeroNuovo)
                End If

        End Select

        ' Reached only by accepted edits, including those in columns with no branch above.
        e.ConsentiModifica = True

        AggiornaGriliaPrfValle()

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)

    End Sub


    Private Sub CtrGri_profValle_Leave(sender As Object, e As System.EventArgs) Handles CtrGri_profValle.Leave

    End Sub

    ''' <summary>
    ''' Runs on mouse press rather than on click. It raises c_muro_intmod_nv by one and copies it
    ''' into ESG1_intmod_nv through CInt, which rounds to the nearest integer with ties to even. The
    ''' drawing is then redrawn and the CAD view refitted with CadVistaOttimizza.
    ''' </summary>
    Private Sub p_c_piu_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles p_c_piu.MouseDown

        c_muro_intmod_nv.NumValore += 1
        ESG1_intmod_nv = CInt(c_muro_intmod_nv.NumValore)
        RidisegnaTutto()
        cad_principale.CadVistaOttimizza()

    End Sub

    Private Sub p_c_meno_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles p_c_meno.MouseDown

        ' Values at or below 1 are left as they are, so this button never takes the count below 1:
        ' from 2 it goes to 1 and then stops.
        If c_muro_intmod_nv.NumValore <= 1 Then
            ' punto neutro
        Else
            c_muro_intmod_nv.NumValore -= 1
            ESG1_intmod_nv = CInt(c_muro_intmod_nv.NumValore)
            RidisegnaTutto()
            cad_principale.CadVistaOttimizza()
        End If

    End Sub

    ''' <summary>
    ''' m_eventoff is held True while AggiornaTutto and RidisegnaTutto run. Change handlers raised
    ''' by the refreshed controls therefore exit at once instead of writing the refreshed values
    ''' back. A nested IsCmdEseguito during that time is ignored as well.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(sender As Object, e As AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito

        If m_eventoff Then Exit Sub

        m_eventoff = True

        AggiornaTutto()

        RidisegnaTutto()

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' Only raises and clears m_eventoff; a request triggers no other action here.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdRichiesta(sender As Object, e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta

        If m_eventoff Then Exit Sub

        m_eventoff = True

        m_eventoff = False

    End Sub

    ''' <summary>
    ''' The entry written is the one selected in cmb_TcarP_listacarichi, so that list needs a
    ''' selection. The chosen type index is stored, then Aggiorna_carichi_TcarP is called for the
    ''' same entry before redrawing.
    ''' </summary>
    Private Sub cmb_TcarP_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TcarP_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Tpun_z_tipo(cmb_TcarP_listacarichi.SelectedIndex) = cmb_TcarP_tipo.SelectedIndex

        Aggiorna_carichi_TcarP(cmb_TcarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same pattern as the TcarP handler. The value goes into the CAR1_Spun_ element picked by
    ''' cmb_ScarP_listacarichi.SelectedIndex, and Aggiorna_carichi_ScarP is called for that entry.
    ''' </summary>
    Private Sub cmb_ScarP_x_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ScarP_x_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Spun_x_tipo(cmb_ScarP_listacarichi.SelectedIndex) = cmb_ScarP_x_tipo.SelectedIndex

        Aggiorna_carichi_ScarP(cmb_ScarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Stores the position index for the selected ScarP entry, then reloads it and redraws.
    ''' </summary>
    Private Sub cmb_ScarP_pos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ScarP_pos.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Spun_pos(cmb_ScarP_listacarichi.SelectedIndex) = cmb_ScarP_pos.SelectedIndex

        Aggiorna_carichi_ScarP(cmb_ScarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Stores the tipologia index for the selected ScarP entry, then reloads it and redraws.
    ''' </summary>
    Private Sub cmb_ScarP_tipologia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ScarP_tipologia.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Spun_tipo(cmb_ScarP_listacarichi.SelectedIndex) = cmb_ScarP_tipologia.SelectedIndex

        Aggiorna_carichi_ScarP(cmb_ScarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Menu_terreno is created once and registered as owned by this form, so it stays in front of
    ''' it and closes with it; later clicks reuse it. FormPrincipale is reassigned on every click,
    ''' and Show opens it without blocking this form.
    ''' </summary>
    Private Sub SpostamentiProfiliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpostamentiProfiliToolStripMenuItem.Click
        If of_Menu_terreno Is Nothing Then
            of_Menu_terreno = New Menu_terreno
            Me.AddOwnedForm(of_Menu_terreno)
        End If
        of_Menu_terreno.FormPrincipale = Me

        of_Menu_terreno.Show()
    End Sub

    Private Sub AggiungiPuntiProfiloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AggiungiPuntiProfiloToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Aggiungi_Punti_Profili)
    End Sub


#Region "DISEGNI PALIFICATA"

    ''' <summary>
    ''' ESG1_pali_si enables the pali group, its list and its add and remove buttons. Label309,
    ''' c_scorfon and cb_opzcal_fndbloc follow the opposite of the flag.
    ''' </summary>
    Private Sub cb_pali_att_CheckedChanged(sender As Object, e As EventArgs) Handles cb_pali_att.CheckedChanged
        If m_eventoff Then Exit Sub
        ESG1_pali_si = cb_pali_att.Checked

        gb_pali.Enabled = ESG1_pali_si
        cmb_pali_listafile.Enabled = ESG1_pali_si
        bt_pali_agg.Enabled = ESG1_pali_si
        bt_pali_elim.Enabled = ESG1_pali_si

        ' c_scorfon_rig follows the opposite of the flag only when FEM_TEMP_scorfon is 1. For any
        ' other value it stays disabled whichever way the box is set.
        Select Case FEM_TEMP_scorfon
            Case 1
                Label309.Enabled = (Not ESG1_pali_si)
                c_scorfon.Enabled = (Not ESG1_pali_si)
                c_scorfon_rig.Enabled = (Not ESG1_pali_si)
            Case Else
                Label309.Enabled = (Not ESG1_pali_si)
                c_scorfon.Enabled = (Not ESG1_pali_si)
                c_scorfon_rig.Enabled = False
        End Select
        cb_opzcal_fndbloc.Enabled = (Not ESG1_pali_si)

        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_pali_listafile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_pali_listafile.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        AggiornaPali(cmb_pali_listafile.SelectedIndex)
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' At most 20 entries can be added; at 20 the click does nothing. After AggiungiPalo,
    ''' AggiornaPali receives ESG1_pali_num - 1 as read after the add.
    ''' </summary>
    Private Sub bt_pali_agg_Click(sender As Object, e As EventArgs) Handles bt_pali_agg.Click
        If ESG1_pali_num = 20 Then Exit Sub
        AggiungiPalo()
        AggiornaPali(ESG1_pali_num - 1)
        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_pali_elim_Click(sender As Object, e As EventArgs) Handles bt_pali_elim.Click
        ' The last remaining entry is not deleted; the check box is cleared instead. Unless
        ' m_eventoff is set, that raises its CheckedChanged handler, which stores ESG1_pali_si,
        ' disables the controls and calls BottoneCalcolaVisibile. That is why this branch exits
        ' without calling it.
        If ESG1_pali_num = 1 Then
            cb_pali_att.Checked = False
            Exit Sub
        Else
            ' Removes the entry selected in cmb_pali_listafile, then passes AggiornaPali
            ' ESG1_pali_num - 1 as read after the removal.
            EliminaPalo(cmb_pali_listafile.SelectedIndex)
            AggiornaPali(ESG1_pali_num - 1)
            RidisegnaTutto()
        End If

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' This handler and the numeric ones below accept the value and store it in the element chosen
    ''' by cmb_pali_listafile.SelectedIndex. The list's selection therefore decides which entry a
    ''' field edits. These handlers do not check m_eventoff.
    ''' </summary>
    Private Sub c_pali_disp_d_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_disp_d.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_pali_dst_F(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_disp_L_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_disp_L.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_pali_lung(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_disp_sc_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_disp_sc.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_pali_scos(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_disp_i_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_disp_i.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_pali_dst_P(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_disp_ip_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_disp_ip.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_pali_incl(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The outer value must be strictly greater than the stored inner value of the same entry.
    ''' Example: with ESG1_pali_micro_dI at 60, 60 is refused and 61 accepted. ConsentiModifica
    ''' starts True and is overturned only on refusal.
    ''' </summary>
    Private Sub c_pali_sez_micro_diamE_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_sez_micro_diamE.ISNumTextChanging

        e.ConsentiModifica = True
        If e.ValoreNuovo <= ESG1_pali_micro_dI(cmb_pali_listafile.SelectedIndex) Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_pali_micro_dE(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Mirror of the outer check: the inner value must stay strictly below the stored outer one, so
    ''' these two fields can never make them equal.
    ''' </summary>
    Private Sub c_pali_sez_micro_diamI_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_sez_micro_diamI.ISNumTextChanging
        e.ConsentiModifica = True
        If e.ValoreNuovo >= ESG1_pali_micro_dE(cmb_pali_listafile.SelectedIndex) Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_pali_micro_dI(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' This value has no bound against the outer or inner value.
    ''' </summary>
    Private Sub c_pali_sez_micro_diamB_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_sez_micro_diamB.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_micro_dB(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_sez_cls_diam_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_sez_cls_diam.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_cls_diam(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_cls_bfi_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_cls_bfi.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_cls_bfi(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Unlike the numeric handlers, this one honours m_eventoff. The value is converted with CInt,
    ''' which rounds rather than truncates.
    ''' </summary>
    Private Sub c_pali_cls_bnu_ValueChanged(sender As Object, e As System.EventArgs) Handles c_pali_cls_bnu.ValueChanged
        If m_eventoff Then Exit Sub

        ESG1_pali_cls_bnu(cmb_pali_listafile.SelectedIndex) = CInt(c_pali_cls_bnu.Value)

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_cls_bcf_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_cls_bcf.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_cls_bcf(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_cls_sfi_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_cls_sfi.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_cls_sfi(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_pali_cls_spa_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_pali_cls_spa.ISNumTextChanging
        e.ConsentiModifica = True

        ESG1_pali_cls_spa(cmb_pali_listafile.SelectedIndex) = e.ValoreNuovo

        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' After storing the type, AggiornaPali is called for the same index before redrawing. This
    ''' handler does not call BottoneCalcolaVisibile.
    ''' </summary>
    Private Sub cmb_pali_sez_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_pali_sez_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ESG1_pali_tipo(cmb_pali_listafile.SelectedIndex) = cmb_pali_sez_tipo.SelectedIndex
        AggiornaPali(cmb_pali_listafile.SelectedIndex)
        RidisegnaTutto()
    End Sub

    Private Sub cmb_pali_cern_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_pali_cern.SelectedIndexChanged
        If m_eventoff Then Exit Sub

        ' Only index 1 stores True; index 0 and any other index, including -1 for no selection,
        ' store False.
        If cmb_pali_cern.SelectedIndex = 1 Then
            ESG1_pali_cern(cmb_pali_listafile.SelectedIndex) = True
        Else
            ESG1_pali_cern(cmb_pali_listafile.SelectedIndex) = False
        End If
        AggiornaPali(cmb_pali_listafile.SelectedIndex)
        RidisegnaTutto()
    End Sub
#End Region

#Region "DISEGNAZIONE TIRANTI"

    ''' <summary>
    ''' Handles cb_albero despite its name. Any check change in that tree redraws, and the view is
    ''' refitted only when opz_dis_autott is True.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles cb_albero.AfterCheck

        If m_eventoff Then Exit Sub

        RidisegnaTutto()
        If opz_dis_autott Then cad_principale.CadVistaOttimizza()

    End Sub

    ''' <summary>
    ''' ESG1_tirt_si enables or disables the tir and bulb groups, both lists and the four add and
    ''' remove buttons together.
    ''' </summary>
    Private Sub cb_tir_att_CheckedChanged(sender As Object, e As EventArgs) Handles cb_tir_att.CheckedChanged
        If m_eventoff Then Exit Sub
        ESG1_tirt_si = cb_tir_att.Checked

        gb_tir.Enabled = ESG1_tirt_si
        gb_bulb.Enabled = ESG1_tirt_si
        cmb_tir_listafile.Enabled = ESG1_tirt_si
        bt_tir_agg.Enabled = ESG1_tirt_si
        bt_tir_elim.Enabled = ESG1_tirt_si
        cmb_tir_bulbo.Enabled = ESG1_tirt_si
        bt_bulb_agg.Enabled = ESG1_tirt_si
        bt_bulb_elim.Enabled = ESG1_tirt_si

        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_tir_listafile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_listafile.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        AggiornaTiranti(cmb_tir_listafile.SelectedIndex)
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Same cap as the pali add button: nothing happens at 20 entries. Otherwise AggiornaTiranti
    ''' gets the last index as read after AggiungiTirante.
    ''' </summary>
    Private Sub bt_tir_agg_Click(sender As Object, e As EventArgs) Handles bt_tir_agg.Click
        If ESG1_tirt_num = 20 Then Exit Sub

        AggiungiTirante()
        AggiornaTiranti(ESG1_tirt_num - 1)
        RidisegnaTutto()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_tir_elim_Click(sender As Object, e As EventArgs) Handles bt_tir_elim.Click
        ' With one entry left, cb_tir_att is cleared instead of deleting the entry. Unless
        ' m_eventoff is set, its CheckedChanged handler then stores the flag, disables the
        ' controls and calls BottoneCalcolaVisibile.
        If ESG1_tirt_num = 1 Then
            cb_tir_att.Checked = False
            Exit Sub
        Else
            EliminaTirante(cmb_tir_listafile.SelectedIndex)
            AggiornaTiranti(ESG1_tirt_num - 1)
            RidisegnaTutto()
        End If

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The text is stored on every change for the entry selected in cmb_tir_listafile and the
    ''' drawing is redrawn, but BottoneCalcolaVisibile is not called.
    ''' </summary>
    Private Sub txt_tir_desc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_tir_desc.TextChanged
        If m_eventoff Then Exit Sub

        ESG1_tirt_desc(cmb_tir_listafile.SelectedIndex) = txt_tir_desc.Text
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Like the pali fields, the tir numeric handlers accept any value and write the element picked
    ''' by cmb_tir_listafile.SelectedIndex.
    ''' </summary>
    Private Sub c_tir_z_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_z.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_z(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_Llib_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_Llib.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_Llib(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_Lsig_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_Lsig.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_Lsig(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_sc_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_sc.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_scos(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_i_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_i.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_dst_T(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_it_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_it.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_incl(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_acc_pret_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_acc_pret.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_PreT(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_acc_Aacc_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_acc_Aacc.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_tirt_Area(cmb_tir_listafile.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

#End Region

#Region "DISEGNI DENTI"

    ''' <summary>
    ''' ESG1_dent_fmonte is set True on every toggle, in either direction, without touching
    ''' cb_dent_monte. gb_dent follows ESG1_dent_si.
    ''' </summary>
    Private Sub cb_dent_att_CheckedChanged(sender As Object, e As EventArgs) Handles cb_dent_att.CheckedChanged
        If m_eventoff Then Exit Sub
        ESG1_dent_si = cb_dent_att.Checked
        ESG1_dent_fmonte = True

        gb_dent.Enabled = ESG1_dent_si
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_dent_disp_h_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_dent_disp_h.ISNumTextChanging

        ' Zero or negative values are refused; anything above 0 is stored.
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            ESG1_dent_alt = e.ValoreNuovo
            RidisegnaTutto()
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    Private Sub c_dent_disp_b_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_dent_disp_b.ISNumTextChanging

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        ElseIf e.ValoreNuovo >= cp2_cx(2, 0) - cp2_cx(3, 0) Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            ESG1_dent_bas = e.ValoreNuovo
            RidisegnaTutto()
            BottoneCalcolaVisibile(True)
        End If

    End Sub

    ''' <summary>
    ''' No bound is checked; any value goes into ESG1_dent_dist.
    ''' </summary>
    Private Sub c_dent_disp_d_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_dent_disp_d.ISNumTextChanging
        e.ConsentiModifica = True
        ESG1_dent_dist = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_dent_monte_CheckedChanged(sender As Object, e As EventArgs) Handles cb_dent_monte.CheckedChanged
        If m_eventoff Then Exit Sub
        ' c_dent_disp_d is usable only while cb_dent_monte is unchecked, that is, when
        ' ESG1_dent_fmonte is False.
        ESG1_dent_fmonte = cb_dent_monte.Checked
        c_dent_disp_d.Enabled = Not (cb_dent_monte.Checked)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

#End Region

    Private Sub RidisegnaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RidisegnaToolStripMenuItem1.Click
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' The dialog is shown modally. Any exception raised while creating or showing it is reported
    ''' in an error box titled g_dp.TitoloProg instead of propagating.
    ''' </summary>
    Private Sub RelazioneToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles RelazioneToolStripMenuItem2.Click

        Try

            With New OpzioniRelazione
                .ShowDialog(Me)
            End With

        Catch Errecc As Exception
            MessageBox.Show(Errecc.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Same pattern as the report options dialog, but RidisegnaTutto runs after the Try. The
    ''' drawing is therefore redrawn whether the dialog closed normally or failed.
    ''' </summary>
    Private Sub AltreOpzioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltreOpzioniToolStripMenuItem.Click

        Try

            With New OpzioniAltro
                .ShowDialog(Me)
            End With

        Catch Errecc As Exception
            MessageBox.Show(Errecc.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        RidisegnaTutto()

    End Sub

    ''' <summary>
    ''' Each tick does several independent jobs driven by fields set elsewhere, so the timer
    ''' interval sets the speed of the zoom steps and panel animation.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim r_io As System.Drawing.Rectangle
        Dim pp_1 As System.Drawing.Point
        ' verifica se µ sul quadro del puntatore
        r_io = p_ant_rel.Bounds
        ' Bounds is in the parent's coordinates; moving the rectangle to 0,0 makes it p_ant_rel's
        ' client area. MousePosition is in screen coordinates, and PointToClient converts it so
        ' both are compared in the same space.
        r_io.X = 0
        r_io.Y = 0
        pp_1 = MousePosition
        pp_1 = p_ant_rel.PointToClient(pp_1)
        If r_io.Contains(pp_1) Then
            bt_riassverpiu.Visible = True
        Else
            bt_riassverpiu.Visible = False
        End If

        ' While lb_aspetta is visible, the progress control steps once per tick. DoEvents lets
        ' pending window messages, including repaints, be handled.
        If lb_aspetta.Visible Then
            ctr_progr.ProPasso += 1
            Application.DoEvents()

        End If


        ' verifica posizioni di pan
        Dim p_zoomVal As Double
        ' While timer_zoom_piu is set, each tick multiplies the current CadZoom by 1.1 around the
        ' stored point, so the zoom grows geometrically: 1.0, 1.1, 1.21. The zoom-out branch uses
        ' 0.9 the same way, and both can run in one tick.
        If timer_zoom_piu Then
            p_zoomVal = cad_principale.CadZoom
            cad_principale.CadVistaScala(CInt(timer_zoom_piu_X), CInt(timer_zoom_piu_Y), p_zoomVal * 1.1)
        End If
        If timer_zoom_meno Then
            p_zoomVal = cad_principale.CadZoom
            cad_principale.CadVistaScala(CInt(timer_zoom_meno_X), CInt(timer_zoom_meno_Y), p_zoomVal * 0.9)
        End If

        ' An open panel grows by 50 in height while under 450 and by 25 in width while under 175,
        ' so 425 becomes 475. A closed panel shrinks its height by 50 while at least 50, then by
        ' 25 while above 25. Its width shrinks by 25 while at least 25. A height of 60 thus goes
        ' to 10 and stays there.
        If timer_panVista = True Then
            If p_viste.Height < 450 Then p_viste.Height += 50
            If p_viste.Width < 175 Then p_viste.Width += 25
        Else
            If p_viste.Height >= 50 Then
                p_viste.Height -= 50
            ElseIf p_viste.Height > 25 Then
                p_viste.Height -= 25
            End If
            If p_viste.Width >= 25 Then p_viste.Width -= 25
        End If


        If timer_panOpzioni = True Then
            If p_opzioni.Height < 450 Then p_opzioni.Height += 50
            If p_opzioni.Width < 175 Then p_opzioni.Width += 25
        Else
            ' Same steps as p_viste, except that a height of exactly 25 still shrinks here, to 0,
            ' because this test uses >=.
            If p_opzioni.Height >= 50 Then
                p_opzioni.Height -= 50
            ElseIf p_opzioni.Height >= 25 Then
                p_opzioni.Height -= 25
            End If
            If p_opzioni.Width >= 25 Then p_opzioni.Width -= 25
        End If


        If timer_panVarie = True Then
            If p_varie.Height < 450 Then p_varie.Height += 50
            If p_varie.Width < 175 Then p_varie.Width += 25
        Else
            If p_varie.Height >= 50 Then
                p_varie.Height -= 50
            ElseIf p_varie.Height > 25 Then
                p_varie.Height -= 25
            End If
            If p_varie.Width >= 25 Then p_varie.Width -= 25
        End If

    End Sub

    ''' <summary>
    ''' Net effect: timer_panVista becomes CheckBox3.Checked, and checking it clears the other two
    ''' flags. Writing CheckBox4 and CheckBox5 raises their handlers only when their state changes.
    ''' Those handlers clear their own flag and write CheckBox3 back to its current value. The three
    ''' boxes thus act as a mutually exclusive set that may also have none checked.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        timer_panVista = Not CheckBox3.Checked
        If timer_panVista = True Then
            timer_panVista = False
        Else
            timer_panVista = True
            timer_panOpzioni = False
            timer_panVarie = False
        End If
        CheckBox4.Checked = timer_panOpzioni
        CheckBox5.Checked = timer_panVarie
    End Sub

    ''' <summary>
    ''' Same logic as CheckBox3, with timer_panOpzioni as the flag that follows the box.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        timer_panOpzioni = Not CheckBox4.Checked
        If timer_panOpzioni = True Then
            timer_panOpzioni = False
        Else
            timer_panOpzioni = True
            timer_panVista = False
            timer_panVarie = False
        End If
        CheckBox3.Checked = timer_panVista
        CheckBox5.Checked = timer_panVarie
    End Sub

    ''' <summary>
    ''' Same logic as CheckBox3, with timer_panVarie as the flag that follows the box.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        timer_panVarie = Not CheckBox5.Checked
        If timer_panVarie Then
            timer_panVarie = False
        Else
            timer_panVarie = True
            timer_panVista = False
            timer_panOpzioni = False
        End If
        CheckBox3.Checked = timer_panVista
        CheckBox4.Checked = timer_panOpzioni
    End Sub

    Private Sub NormativaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NormativaToolStripMenuItem.Click

        Dim Norma As New NormeNTC
        Norma.ShowDialog(Me)
        ' Runs whatever result the dialog returns.
        BottoneCalcolaVisibile(True)

    End Sub

    ''' <summary>
    ''' Sets nothing on e, so ConsentiModifica keeps whatever value it had on arrival.
    ''' </summary>
    Private Sub c_ZspintaProva_sudd_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ZspintaProva_sudd.ISNumTextChanging

    End Sub
End Class
