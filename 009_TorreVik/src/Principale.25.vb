Imports MideVan


Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Form"

    ''' <summary>
    ''' Mirrors the check box into CAR1_Tnas_si and enables or greys out the group, the load list
    ''' and the add/remove buttons together; nothing in the load arrays is cleared here, only the
    ''' controls change state.
    ''' </summary>
    Private Sub cb_TcarN_attiva_CheckedChanged(sender As Object, e As EventArgs) Handles cb_TcarN_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tnas_si = Me.cb_TcarN_attiva.Checked
        Me.gb_TcarN.Enabled = CAR1_Tnas_si
        Me.cmb_TcarN_listacarichi.Enabled = CAR1_Tnas_si
        Me.bt_TcarN_agg.Enabled = CAR1_Tnas_si
        Me.bt_TcarN_elim.Enabled = CAR1_Tnas_si

        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Stores the inverse of the box: ticked means the selected load is trapezoidal, so
    ''' CAR1_Tnas_rett gets False, and unticked gives True. A load must be selected in
    ''' cmb_TcarN_listacarichi, since SelectedIndex is -1 when none is.
    ''' </summary>
    Private Sub cb_TcarN_cartrapz_CheckedChanged(sender As Object, e As EventArgs) Handles cb_TcarN_cartrapz.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tnas_rett(Me.cmb_TcarN_listacarichi.SelectedIndex) = Not (Me.cb_TcarN_cartrapz.Checked)
        ' Re-fills the controls of the same load from the updated arrays before the drawing is
        ' redone.
        Aggiorna_carichi_TcarN(Me.cmb_TcarN_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same pattern as the TcarN toggle, applied to the loads kept in CAR1_Spun_* and their own
    ''' group, list and buttons.
    ''' </summary>
    Private Sub cb_ScarP_attiva_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ScarP_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Spun_si = Me.cb_ScarP_attiva.Checked
        Me.gb_ScarP.Enabled = CAR1_Spun_si
        Me.cmb_ScarP_listacarichi.Enabled = CAR1_Spun_si
        Me.bt_ScarP_agg.Enabled = CAR1_Spun_si
        Me.bt_ScarP_elim.Enabled = CAR1_Spun_si

        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_str_zona1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_str_zona1.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Stored as the combo position, so TRF1_zona1_punter is -1 when nothing is selected; only
        ' the drawing is refreshed.
        TRF1_zona1_punter = Me.cmb_str_zona1.SelectedIndex
        RidisegnaTutto()
    End Sub

    Private Sub cmb_str_zona2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_str_zona2.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        TRF1_zona2_punter = Me.cmb_str_zona2.SelectedIndex
        RidisegnaTutto()
    End Sub


    ''' <summary>
    ''' Stores the selection index without redrawing; only the calculate button is affected.
    ''' </summary>
    Private Sub cmb_tercap_ind_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_tercap_ind.SelectedIndexChanged
        If m_eventoff Then Exit Sub

        ESG1_terCap_ind = Me.cmb_tercap_ind.SelectedIndex

        BottoneCalcolaVisibile(True)
    End Sub


#Region "pagina Terreni"

    ''' <summary>
    ''' Links the layer chosen in cmb_str_libera to the terrain chosen here, by storing the terrain
    ''' index in TRF1_str_punter at that layer's position.
    ''' </summary>
    Private Sub cmb_str_libero_ter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_str_libero_ter.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        TRF1_str_punter(Me.cmb_str_libera.SelectedIndex) = Me.cmb_str_libero_ter.SelectedIndex
        ' Keeps the terrain page on the same terrain; when the index actually changes,
        ' cmb_ter_terreno raises its own SelectedIndexChanged, which re-fills the terrain fields
        ' under the m_eventoff guard.
        Me.cmb_ter_terreno.SelectedIndex = Me.cmb_str_libero_ter.SelectedIndex

        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_str_libera_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_str_libera.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Picking another layer only re-fills the layer fields through AggiornaStrati; no stored
        ' data changes.
        AggiornaStrati(Me.cmb_str_libera.SelectedIndex)
    End Sub

    Private Sub cmb_ter_terreno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ter_terreno.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' The flag is raised around AggiornaTipiTerreno so that the controls it fills for the
        ' chosen terrain exit their handlers early instead of writing half-filled values back into
        ' TRF1_ter_*.
        m_eventoff = True
        AggiornaTipiTerreno(Me.cmb_ter_terreno.SelectedIndex)
        m_eventoff = False
    End Sub

    Private Sub cmb_ter_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ter_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' The flag stays up for the whole update and is cleared before RidisegnaTutto and
        ' BottoneCalcolaVisibile, so those run with handlers live again.
        m_eventoff = True

        ' Maps the combo position to Tipo_Ter: 0 cohesive, 1 non-cohesive, 2 rock; any other index
        ' leaves the stored type as it was.
        Select Case Me.cmb_ter_tipo.SelectedIndex
            Case 0  'coesivo
                TRF1_ter_tipo(Me.cmb_ter_terreno.SelectedIndex) = Tipo_Ter.coesivo
                ' A cohesive soil is not left with the qu option: a terrain that had qu ticked and
                ' becomes cohesive ends with qu False and coe True.
                If TRF1_ter_qu_si(Me.cmb_ter_terreno.SelectedIndex) = True Then
                    TRF1_ter_qu_si(Me.cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_coe_si(Me.cmb_ter_terreno.SelectedIndex) = True
                End If
            Case 1  'incoesivo
                TRF1_ter_tipo(Me.cmb_ter_terreno.SelectedIndex) = Tipo_Ter.non_coesivo
            Case 2  'roccia
                TRF1_ter_tipo(Me.cmb_ter_terreno.SelectedIndex) = Tipo_Ter.roccia
                ' Likewise rock drops the su option in favour of coe; choosing non-cohesive
                ' changes no option flags.
                If TRF1_ter_su_si(Me.cmb_ter_terreno.SelectedIndex) = True Then
                    TRF1_ter_su_si(Me.cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_coe_si(Me.cmb_ter_terreno.SelectedIndex) = True
                End If
        End Select

        ' Re-fills the terrain controls so they show the type and any option switched above.
        AggiornaTipiTerreno(Me.cmb_ter_terreno.SelectedIndex)
        m_eventoff = False
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

#End Region


#Region "pagina Carichi"

    Private Sub cmb_TcarP_listacarichi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TcarP_listacarichi.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Selecting another load only re-fills its fields and redraws; no data changes, so the
        ' calculate button is not touched.
        Aggiorna_carichi_TcarP(Me.cmb_TcarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
    End Sub

    Private Sub cmb_TcarN_listacarichi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TcarN_listacarichi.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Aggiorna_carichi_TcarN(Me.cmb_TcarN_listacarichi.SelectedIndex)
        RidisegnaTutto()
    End Sub

    Private Sub cmb_TcarN_tipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TcarN_tipo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' The tipo choice is stored per load, at the position of the load selected in the list,
        ' then that load's fields are re-filled.
        CAR1_Tnas_z_tipo(Me.cmb_TcarN_listacarichi.SelectedIndex) = Me.cmb_TcarN_tipo.SelectedIndex
        Aggiorna_carichi_TcarN(Me.cmb_TcarN_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_TcarN_proiet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_TcarN_proiet.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Same per-load storage for the projection choice.
        CAR1_Tnas_prz(Me.cmb_TcarN_listacarichi.SelectedIndex) = Me.cmb_TcarN_proiet.SelectedIndex
        Aggiorna_carichi_TcarN(Me.cmb_TcarN_listacarichi.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_ScarP_listacarichi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_ScarP_listacarichi.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Aggiorna_carichi_ScarP(Me.cmb_ScarP_listacarichi.SelectedIndex)
        RidisegnaTutto()
    End Sub

#End Region


#Region "PagBas_Fond"

    ''' <summary>
    ''' CheckedChanged fires both for the button being unchecked and for the one being checked; the
    ''' Checked test lets only the newly chosen foundation type refresh the foundation data and
    ''' drawing, while BottoneCalcolaVisibile runs for both events.
    ''' </summary>
    Private Sub rb_mensF_tipo_0_CheckedChanged(sender As Object, e As EventArgs) Handles rb_mensF_tipo_0.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_mensF_tipo_0.Checked Then
            AggiornaTipoFondazione()
            AggiornaDatiFond()
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_mensF_tipo_1_CheckedChanged(sender As Object, e As EventArgs) Handles rb_mensF_tipo_1.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_mensF_tipo_1.Checked Then
            AggiornaTipoFondazione()
            AggiornaDatiFond()
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_mensF_tipo_2_CheckedChanged(sender As Object, e As EventArgs) Handles rb_mensF_tipo_2.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_mensF_tipo_2.Checked Then
            AggiornaTipoFondazione()
            AggiornaDatiFond()
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

#End Region

#Region "PagVis_Onde"

    Private Sub rb_opz_num_uno_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_num_uno.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_opz_num_uno.Checked = True Then
            Me.p_numero.Enabled = False
        Else
            Me.p_numero.Enabled = True
        End If
        Me.p_numero.Enabled = False

        ESG1_intmod_nv = 1

        RidisegnaTutto()
        cad_principale.CadVistaOttimizza()
    End Sub

    ''' <summary>
    ''' Many-items mode takes the count from c_muro_intmod_nv; CInt rounds to the nearest whole
    ''' number with halves going to the even one, so 2.5 gives 2 and 3.5 gives 4. After redrawing,
    ''' CadVistaOttimizza refits the CAD view to the new content.
    ''' </summary>
    Private Sub rb_opz_num_molti_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_num_molti.CheckedChanged
        If m_eventoff Then Exit Sub
        Me.p_numero.Enabled = True

        ESG1_intmod_nv = CInt(Me.c_muro_intmod_nv.NumValore)

        RidisegnaTutto()
        cad_principale.CadVistaOttimizza()
    End Sub

    ''' <summary>
    ''' AggiornaModulo(0) selects the tg option and locks p_modulo; the pers handler below passes 1
    ''' and unlocks the panel for custom entry.
    ''' </summary>
    Private Sub rb_opz_mod_tg_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_mod_tg.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_opz_mod_tg.Checked = True Then
            AggiornaModulo(0)
            Me.p_modulo.Enabled = False
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_opz_mod_pers_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_mod_pers.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_opz_mod_pers.Checked = True Then
            AggiornaModulo(1)
            Me.p_modulo.Enabled = True
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Each alignment option re-applies the alignment, rebuilds the foundation with
    ''' ImpostaFondazione, then refreshes its data, in that order. There is no Checked test, so one
    ''' switch runs the sequence for both the old and the new button.
    ''' </summary>
    Private Sub rb_all_amonte_CheckedChanged(sender As Object, e As EventArgs) Handles rb_all_amonte.CheckedChanged
        If m_eventoff Then Exit Sub

        AggiornaAllineamento()
        ImpostaFondazione()
        AggiornaDatiFond()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_all_avalle_CheckedChanged(sender As Object, e As EventArgs) Handles rb_all_avalle.CheckedChanged
        ' Written as an inverted guard, but does the same as the other two alignment handlers.
        If Not m_eventoff Then
            AggiornaAllineamento()
            ImpostaFondazione()
            AggiornaDatiFond()
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    Private Sub rb_all_libero_CheckedChanged(sender As Object, e As EventArgs) Handles rb_all_libero.CheckedChanged
        If m_eventoff Then Exit Sub
        AggiornaAllineamento()
        ImpostaFondazione()
        AggiornaDatiFond()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_falda_hi_fond_CheckedChanged(sender As Object, e As EventArgs) Handles rb_falda_hi_fond.CheckedChanged
        If m_eventoff Then Exit Sub
        ' TRF1_fld_hi_tipo 0 is the hi_fond option with c_fld_hi disabled, 1 the free option with
        ' it enabled. Both water-level handlers write complementary values, so whichever event
        ' fires last, the stored type matches the checked button.
        If Me.rb_falda_hi_fond.Checked = True Then
            TRF1_fld_hi_tipo = 0
            Me.c_fld_hi.Enabled = False
        Else
            TRF1_fld_hi_tipo = 1
            Me.c_fld_hi.Enabled = True
        End If
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_falda_hi_lib_CheckedChanged(sender As Object, e As EventArgs) Handles rb_falda_hi_lib.CheckedChanged
        If m_eventoff Then Exit Sub
        If Me.rb_falda_hi_lib.Checked = True Then
            TRF1_fld_hi_tipo = 1
            Me.c_fld_hi.Enabled = True
        Else
            TRF1_fld_hi_tipo = 0
            Me.c_fld_hi.Enabled = False
        End If
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub txt_str_libero_descr_TextChanged(sender As Object, e As EventArgs) Handles txt_str_libero_descr.TextChanged
        If m_eventoff Then Exit Sub
        ' Descriptions are stored on every keystroke for the layer currently selected in
        ' cmb_str_libera and redrawn as labels, without touching the calculate button.
        TRF1_str_des(Me.cmb_str_libera.SelectedIndex) = Me.txt_str_libero_descr.Text
        RidisegnaTutto()
    End Sub

    Private Sub txt_ter_descr_TextChanged(sender As Object, e As EventArgs) Handles txt_ter_descr.TextChanged
        If m_eventoff Then Exit Sub
        ' Same per-keystroke storage, keyed by the terrain selected in cmb_ter_terreno.
        TRF1_ter_desc(Me.cmb_ter_terreno.SelectedIndex) = Me.txt_ter_descr.Text
        RidisegnaTutto()
    End Sub

#End Region

#Region "PagVis_Carichi"

    Private Sub txt_TcarP_descr_TextChanged(sender As Object, e As EventArgs) Handles txt_TcarP_descr.TextChanged
        If m_eventoff Then Exit Sub
        ' Load descriptions follow the same rule, each keyed by the load selected in its own list;
        ' the two handlers below do the same for TcarN and ScarP.
        CAR1_Tpun_desc(Me.cmb_TcarP_listacarichi.SelectedIndex) = Me.txt_TcarP_descr.Text
        RidisegnaTutto()
    End Sub

    Private Sub txt_TcarN_descr_TextChanged(sender As Object, e As EventArgs) Handles txt_TcarN_descr.TextChanged
        If m_eventoff Then Exit Sub
        CAR1_Tnas_desc(Me.cmb_TcarN_listacarichi.SelectedIndex) = Me.txt_TcarN_descr.Text
        RidisegnaTutto()
    End Sub

    Private Sub txt_ScarP_descr_TextChanged(sender As Object, e As EventArgs) Handles txt_ScarP_descr.TextChanged
        If m_eventoff Then Exit Sub
        CAR1_Spun_desc(Me.cmb_ScarP_listacarichi.SelectedIndex) = Me.txt_ScarP_descr.Text
        RidisegnaTutto()
    End Sub


#End Region

#Region "GRIGLIA"

    Private Sub c_gri_dx_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_gri_dx.ISNumTextChanging
        ' Grid spacing must be positive: zero or a negative value is refused through
        ' ConsentiModifica; an accepted value goes to cad_gri_dX and the grid is rebuilt at once
        ' with ImpostaGriglia.
        If e.ValoreNuovo > 0 Then
            cad_gri_dX = e.ValoreNuovo
            e.ConsentiModifica = True
            ImpostaGriglia()
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_gri_dy_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_gri_dy.ISNumTextChanging
        If e.ValoreNuovo > 0 Then
            cad_gri_dY = e.ValoreNuovo
            e.ConsentiModifica = True
            ImpostaGriglia()
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_gri_oX_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_gri_ox.ISNumTextChanging
        ' The grid origin accepts any value, zero and negatives included, so nothing is checked
        ' before storing.
        cad_gri_oX = e.ValoreNuovo
        e.ConsentiModifica = True
        ImpostaGriglia()
    End Sub

    Private Sub c_gri_oy_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_gri_oy.ISNumTextChanging
        cad_gri_oY = e.ValoreNuovo
        e.ConsentiModifica = True
        ImpostaGriglia()
    End Sub

#End Region

#Region "MENSOLE"

    Private Sub c_muro_mens_ls_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_ls.ISNumTextChanging
        ' In demo mode every edit of this field is refused, with the message in English for
        ' language code en, French for fr (both compared ignoring case) and Italian for any other
        ' code; the same block opens the lm, lv and sm handlers.
        If g_dp.DemoAttiva = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' Negative values are refused, and for a masonry wall (Tipo_Muro.a_muratura) every edit of
        ' this field is refused.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' The value goes to the field set of the foundation type whose radio button is checked:
        ' type 0, type 1, or type 2 when neither of those is checked.
        If Me.rb_mensF_tipo_0.Checked Then
            ESG1_mensF_0_ls = e.ValoreNuovo
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_ls = e.ValoreNuovo
        Else
            ESG1_mensF_2_ls = e.ValoreNuovo
        End If

        ' ImpostaFondazione, AggiornaDatiFond and RidisegnaTutto then rebuild from the new value;
        ' the same three calls close every foundation handler below.
        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_lm_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_lm.ISNumTextChanging
        If g_dp.DemoAttiva = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            e.ConsentiModifica = False
            Exit Sub
        End If

        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ' For masonry walls lm is capped by the sm value of the current type: with ESG1_mensF_tipo
        ' 0 and ESG1_mensF_0_c 0.40, entering 0.50 is refused and 0.40 accepted; type 1 uses
        ' ESG1_mensF_1_c and type 2 has no cap. The cap follows ESG1_mensF_tipo, while the storage
        ' below follows the radio buttons.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Select Case ESG1_mensF_tipo
                Case 0
                    If e.ValoreNuovo > ESG1_mensF_0_c Then
                        e.ConsentiModifica = False
                        Exit Sub
                    End If
                Case 1
                    If e.ValoreNuovo > ESG1_mensF_1_c Then
                        e.ConsentiModifica = False
                        Exit Sub
                    End If
            End Select
        End If

        If Me.rb_mensF_tipo_0.Checked Then
            ESG1_mensF_0_g = e.ValoreNuovo
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_g = e.ValoreNuovo
        Else
            ESG1_mensF_2_g = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_lv_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_lv.ISNumTextChanging
        If g_dp.DemoAttiva = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            e.ConsentiModifica = False
            Exit Sub
        End If

        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ' This value is editable only for masonry walls; every other wall type refuses it. Type 0
        ' is capped by ESG1_mensF_0_c and type 1 by ESG1_mensF_1_e, which c_muro_mens_sv sets:
        ' with ESG1_mensF_1_e 0.30, entering 0.35 is refused.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Select Case ESG1_mensF_tipo
                Case 0
                    If e.ValoreNuovo > ESG1_mensF_0_c Then
                        e.ConsentiModifica = False
                        Exit Sub
                    End If
                Case 1
                    If e.ValoreNuovo > ESG1_mensF_1_e Then
                        e.ConsentiModifica = False
                        Exit Sub
                    End If
            End Select
        Else
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' Only types 0 and 1 have an h field; with type 2 checked the edit passes the checks above
        ' and is accepted, but nothing is stored.
        If Me.rb_mensF_tipo_0.Checked Then
            ESG1_mensF_0_h = e.ValoreNuovo
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_h = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_sm_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_sm.ISNumTextChanging
        If g_dp.DemoAttiva = True Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' Any wall type may edit sm, but negatives are refused.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' The c value stored here is also the cap that lm uses for masonry types 0 and 1, and that
        ' lv uses for masonry type 0.
        If Me.rb_mensF_tipo_0.Checked Then
            ESG1_mensF_0_c = e.ValoreNuovo
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_c = e.ValoreNuovo
        Else
            ESG1_mensF_2_c = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_dsm_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_dsm.ISNumTextChanging
        ' Refused for masonry walls, and no sign check is made. Only type 1 has a d field, so with
        ' type 0 or 2 checked the edit is accepted and nothing is stored.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        If Me.rb_mensF_tipo_0.Checked Then
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_d = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_dmv_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_dmv.ISNumTextChanging
        ' Same rule as dsm: refused for masonry, stored only in the type 1 field ESG1_mensF_1_dmv.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        If Me.rb_mensF_tipo_0.Checked Then
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_dmv = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_sv_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_sv.ISNumTextChanging
        ' Negatives are refused, and unlike the dsm, dmv and dsv handlers this one has no masonry
        ' test.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' Types 1 and 2 each have an e field, type 0 has none; ESG1_mensF_1_e is also the cap that
        ' lv uses for masonry type 1.
        If Me.rb_mensF_tipo_0.Checked Then
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_e = e.ValoreNuovo
        Else
            ESG1_mensF_2_e = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_dsv_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_dsv.ISNumTextChanging
        ' Refused for masonry walls; stored only in the type 1 field ESG1_mensF_1_f, with no sign
        ' check.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        If Me.rb_mensF_tipo_0.Checked Then
        ElseIf Me.rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_f = e.ValoreNuovo
        End If

        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_is_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_is.ISNumTextChanging
        ' The is, iv and im values belong to type 2 only and are written to the type 2 fields
        ' whatever radio button is checked; masonry walls refuse them and any sign is accepted.
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_mensF_2_is = e.ValoreNuovo
        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_iv_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_iv.ISNumTextChanging
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_mensF_2_iv = e.ValoreNuovo
        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_mens_im_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_mens_im.ISNumTextChanging
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_mensF_2_im = e.ValoreNuovo
        e.ConsentiModifica = True

        ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()
    End Sub

#End Region

#Region "Magrone"

    Private Sub c_muro_magr_mf_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_magr_mf.ISNumTextChanging
        ' Lean-concrete projection and thickness must not be negative; an accepted value only
        ' triggers a redraw, with no foundation rebuild and no calculate-button call, which the
        ' Enter handlers below provide.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_magr_fuor = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
    End Sub

    Private Sub c_muro_magr_ms_ISNumTextChanging(sender As Object, e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_magr_ms.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ESG1_magr_spes = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
    End Sub


    ''' <summary>
    ''' Leaving a field calls BackUpCrea just as entering it does, so BackUpCrea runs both before
    ''' and after any editing done in the field.
    ''' </summary>
    Private Sub c_muro_mens_sm_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_sm.Leave
        BackUpCrea()
    End Sub

    ''' <summary>
    ''' One handler serves the Leave events of both dsv and dmv.
    ''' </summary>
    Private Sub c_muro_mens_dmv_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_dsv.Leave, c_muro_mens_dmv.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_dsm_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_dsm.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_dsv_Leave(sender As Object, e As EventArgs)
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_im_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_im.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_is_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_is.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_iv_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_iv.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_lm_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_lm.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_lv_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_lv.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_ls_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_ls.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_mens_sv_Leave(sender As Object, e As EventArgs) Handles c_muro_mens_sv.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_magr_mf_Leave(sender As Object, e As EventArgs) Handles c_muro_magr_mf.Leave
        BackUpCrea()
    End Sub

    Private Sub c_muro_magr_ms_Leave(sender As Object, e As EventArgs) Handles c_muro_magr_ms.Leave
        BackUpCrea()
    End Sub

    ''' <summary>
    ''' Entering a field calls BackUpCrea and BottoneCalcolaVisibile(True) even when no value is
    ''' then changed; the numeric handlers above do not call BottoneCalcolaVisibile themselves.
    ''' </summary>
    Private Sub c_muro_mens_sm_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_sm.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_dmv_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_dmv.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_dsm_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_dsm.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_dsv_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_dsv.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_im_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_im.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_is_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_is.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_iv_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_iv.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_lm_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_lm.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_lv_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_lv.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_ls_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_ls.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_mens_sv_Enter(sender As Object, e As EventArgs) Handles c_muro_mens_sv.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_magr_mf_Enter(sender As Object, e As EventArgs) Handles c_muro_magr_mf.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_muro_magr_ms_Enter(sender As Object, e As EventArgs) Handles c_muro_magr_ms.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The intmod value field has only an Enter handler here; it follows the same BackUpCrea and
    ''' calculate-button pattern as the foundation fields.
    ''' </summary>
    Private Sub c_muro_intmod_val_Enter(sender As Object, e As EventArgs) Handles c_muro_intmod_val.Enter
        BackUpCrea()

        BottoneCalcolaVisibile(True)
    End Sub

#End Region


#End Region


End Class
