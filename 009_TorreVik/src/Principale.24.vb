' Copies the stored ESG1_, VINC1_ and related values into the pali, dente, rivestimento, tiranti,
' bulbo and vincoli controls of the main form, and handles the display and option check boxes.
' Each Aggiorna routine clears and refills its combo boxes with English, French or Italian labels
' chosen from g_dp.CodiceLingua, selects the entry at ind, and then copies that entry's array
' values into the numeric fields. Selections made in code are wrapped in m_eventoff = True /
' False, and the handlers that test the flag return at once while it is set. The check-box
' handlers work the other way: they write the box state back into the shared flags, enable the
' dependent controls, and then call RidisegnaTutto, BottoneCalcolaVisibile or both.
Imports System.Math
Imports MideVan
Imports MideVan.Geo
Imports MideVan.IngrSIC
Partial Public Class Principale
    Inherits Form

    ''' <summary>
    ''' Fills the three pali combo boxes, selects row ind and copies that row's stored values into
    ''' the fields. ind must lie in 0 to ESG1_pali_num - 1, because every ESG1_pali_ array is read
    ''' at ind and WinForms throws when SelectedIndex is set outside the list.
    ''' </summary>
    Public Sub AggiornaPali(ind As Integer)
        'aggiorna tutti i dati dei pali indicati con "ind", compresi 
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Panel21.Enabled = False
        Else
            Panel21.Enabled = True
        End If
        ' The list is rebuilt on every call, so its length always follows ESG1_pali_num. Labels
        ' count from 1, so index 0 becomes "Row 1", "Ligne 1" or "Fila 1".
        cmb_pali_listafile.Items.Clear()
        cmb_pali_listafile.BeginUpdate()
        Dim a As Integer
        ' The language test ignores case, so "EN" or "Fr" also match. Any other code, including an
        ' unknown one, falls through to the Italian labels.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For a = 0 To ESG1_pali_num - 1
                cmb_pali_listafile.Items.Add((String.Format("Row {0}", a + 1)))
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For a = 0 To ESG1_pali_num - 1
                cmb_pali_listafile.Items.Add((String.Format("Ligne {0}", a + 1)))
            Next
        Else
            For a = 0 To ESG1_pali_num - 1
                cmb_pali_listafile.Items.Add((String.Format("Fila {0}", a + 1)))
            Next
        End If
        cmb_pali_listafile.EndUpdate()

        ' The four entries must keep this order in every language, because the stored
        ' ESG1_pali_tipo value is used directly as the list index further down.
        cmb_pali_sez_tipo.Items.Clear()
        cmb_pali_sez_tipo.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cmb_pali_sez_tipo.Items.Add((String.Format("driven")))
            cmb_pali_sez_tipo.Items.Add((String.Format("bored")))
            cmb_pali_sez_tipo.Items.Add((String.Format("c.f.a.")))
            cmb_pali_sez_tipo.Items.Add((String.Format("micropile")))
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            cmb_pali_sez_tipo.Items.Add((String.Format("battu")))
            cmb_pali_sez_tipo.Items.Add((String.Format("foré")))
            cmb_pali_sez_tipo.Items.Add((String.Format("v.t.c.")))
            cmb_pali_sez_tipo.Items.Add((String.Format("micropieu")))
        Else
            cmb_pali_sez_tipo.Items.Add((String.Format("infisso")))
            cmb_pali_sez_tipo.Items.Add((String.Format("trivellato")))
            cmb_pali_sez_tipo.Items.Add((String.Format("elica continua")))
            cmb_pali_sez_tipo.Items.Add((String.Format("micropalo")))
        End If
        cmb_pali_sez_tipo.EndUpdate()

        cmb_pali_cern.Items.Clear()
        cmb_pali_cern.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cmb_pali_cern.Items.Add((String.Format("fixed")))
            cmb_pali_cern.Items.Add((String.Format("pinned")))
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            cmb_pali_cern.Items.Add((String.Format("encastré")))
            cmb_pali_cern.Items.Add((String.Format("charniére")))
        Else
            cmb_pali_cern.Items.Add((String.Format("incastro")))
            cmb_pali_cern.Items.Add((String.Format("cerniera")))
        End If
        cmb_pali_cern.EndUpdate()


        ' m_eventoff is raised only around these selections, so handlers that test it do not treat
        ' them as user edits.
        m_eventoff = True
        cmb_pali_listafile.SelectedIndex = ind
        cmb_pali_sez_tipo.SelectedIndex = ESG1_pali_tipo(ind)
        ' A True ESG1_pali_cern selects index 1 (pinned, charniére, cerniera); False selects index
        ' 0 (fixed).
        If ESG1_pali_cern(ind) Then
            cmb_pali_cern.SelectedIndex = 1
        Else
            cmb_pali_cern.SelectedIndex = 0
        End If
        m_eventoff = False

        cb_pali_att.Checked = ESG1_pali_si

        ' Only micropalo shows gb_pali_micro and enables gb_spt. The other three types show
        ' gb_pali_NOmicro instead, so exactly one of the two groups is visible.
        If ESG1_pali_tipo(ind) = Tipo_Palo.micropalo Then
            gb_pali_micro.Visible = True
            gb_pali_NOmicro.Visible = False
            gb_spt.Enabled = True

        Else
            gb_pali_micro.Visible = False
            gb_pali_NOmicro.Visible = True
            gb_spt.Enabled = False

        End If
        c_pali_disp_i.NumValore = ESG1_pali_dst_P(ind)
        c_pali_disp_L.NumValore = ESG1_pali_lung(ind)

        c_pali_disp_sc.NumValore = ESG1_pali_scos(ind)

        c_pali_disp_d.NumValore = ESG1_pali_dst_F(ind)
        c_pali_disp_ip.NumValore = ESG1_pali_incl(ind)

        ' Fields of both diameter groups are filled whatever the type, so the hidden group still
        ' holds this row's stored values.
        c_pali_sez_cls_diam.NumValore = ESG1_pali_cls_diam(ind)
        c_pali_cls_bfi.NumValore = ESG1_pali_cls_bfi(ind)
        c_pali_cls_bnu.Value = ESG1_pali_cls_bnu(ind)
        c_pali_cls_bcf.NumValore = ESG1_pali_cls_bcf(ind)
        c_pali_cls_sfi.NumValore = ESG1_pali_cls_sfi(ind)
        c_pali_cls_spa.NumValore = ESG1_pali_cls_spa(ind)
        c_pali_sez_micro_diamI.NumValore = ESG1_pali_micro_dI(ind)
        c_pali_sez_micro_diamE.NumValore = ESG1_pali_micro_dE(ind)
        c_pali_sez_micro_diamB.NumValore = ESG1_pali_micro_dB(ind)

        ' AggiornaGrigliaSPT takes no index and runs last, after the pile type has set whether
        ' gb_spt is enabled.
        AggiornaGrigliaSPT()
    End Sub

    ''' <summary>
    ''' Loads the dente fields from single ESG1_dent_ values. Unlike the pali and tiranti routines
    ''' there is no row index, and Panel27 follows the same a_muratura rule as Panel21.
    ''' </summary>
    Public Sub AggiornaDente()
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Panel27.Enabled = False
        Else
            Panel27.Enabled = True
        End If
        cb_dent_att.Checked = ESG1_dent_si
        c_dent_disp_b.NumValore = ESG1_dent_bas
        c_dent_disp_d.NumValore = ESG1_dent_dist
        cb_dent_monte.Checked = ESG1_dent_fmonte
        c_dent_disp_h.NumValore = ESG1_dent_alt

        c_dent_arm_phi.NumValore = feD_diam
        c_dent_arm_num.NumValore = feD_num
        Dim as1, p1 As Double
        ' The halving and doubling cancel, so the shown pitch is ESG1_intmod_val / feD_num. For
        ' example, 100 over 4 bars gives as1 = 12.5 and p1 = 25, shown as 25.0. Math.Round with a
        ' digit count rounds a midpoint to even, so 12.25 would show 12.2.
        as1 = ESG1_intmod_val / feD_num * 0.5
        p1 = as1 * 2
        c_dent_arm_passo.NumValore = Round(p1, 1)
    End Sub

    ''' <summary>
    ''' Copies the four rivestimento values. No list is rebuilt and no index is taken.
    ''' </summary>
    Public Sub AggiornaRivestimento()
        cb_riv_attiva.Checked = ESG1_riv_si
        c_muro_riv_ps.NumValore = ESG1_riv_ps
        c_muro_riv_spess.NumValore = ESG1_riv_spess
        txt_muro_riv_descr.Text = ESG1_riv_descr
    End Sub

    ''' <summary>
    ''' Follows the same pattern as AggiornaPali: ind must be below ESG1_tirt_num. The bulb list is
    ''' rebuilt as well, so that the row's bulb choice can be shown.
    ''' </summary>
    Public Sub AggiornaTiranti(ind As Integer)
        ' Panel24 is enabled for every ESG1_tipo, unlike Panel21 and Panel27.
        Panel24.Enabled = True
        cmb_tir_listafile.Items.Clear()
        cmb_tir_listafile.BeginUpdate()
        Dim a As Integer

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For a = 0 To ESG1_tirt_num - 1
                cmb_tir_listafile.Items.Add((String.Format("Row {0}", a + 1)))
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For a = 0 To ESG1_tirt_num - 1
                cmb_tir_listafile.Items.Add((String.Format("Ligne {0}", a + 1)))
            Next
        Else
            For a = 0 To ESG1_tirt_num - 1
                cmb_tir_listafile.Items.Add((String.Format("Fila {0}", a + 1)))
            Next
        End If
        cmb_tir_listafile.EndUpdate()
        m_eventoff = True
        cmb_tir_listafile.SelectedIndex = ind
        m_eventoff = False

        ' cmb_tir_indB gets ESG1_bulb_nrosva entries and ESG1_tirt_indB(ind) is used as its index,
        ' so each anchor's bulb index must be below that count.
        cmb_tir_indB.Items.Clear()
        cmb_tir_indB.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_indB.Items.Add((String.Format("Grout bond {0}", a + 1)))
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_indB.Items.Add((String.Format("Bulbe {0}", a + 1)))
            Next
        Else
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_indB.Items.Add((String.Format("Bulbo {0}", a + 1)))
            Next
        End If
        cmb_tir_indB.EndUpdate()
        m_eventoff = True
        cmb_tir_indB.SelectedIndex = ESG1_tirt_indB(ind)
        m_eventoff = False

        cb_tir_att.Checked = ESG1_tirt_si
        txt_tir_desc.Text = ESG1_tirt_desc(ind)
        c_tir_i.NumValore = ESG1_tirt_dst_T(ind)
        c_tir_z.NumValore = ESG1_tirt_z(ind)
        c_tir_it.NumValore = ESG1_tirt_incl(ind)
        c_tir_Llib.NumValore = ESG1_tirt_Llib(ind)
        c_tir_Lsig.NumValore = ESG1_tirt_Lsig(ind)
        c_tir_sc.NumValore = ESG1_tirt_scos(ind)
        c_tir_acc_Aacc.NumValore = ESG1_tirt_Area(ind)
        c_tir_acc_pret.NumValore = ESG1_tirt_PreT(ind)

    End Sub

    ''' <summary>
    ''' Rebuilds the bulbo combos and shows bulb ind. The bulb-name list matches the one in
    ''' cmb_tir_indB, since both are built from ESG1_bulb_nrosva, and ind must be below that count.
    ''' </summary>
    Public Sub AggiornaBulbo(ind As Integer)
        cmb_tir_bulbo.Items.Clear()
        cmb_tir_bulbo.BeginUpdate()
        Dim a As Integer
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_bulbo.Items.Add((String.Format("Grout bond {0}", a + 1)))
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_bulbo.Items.Add((String.Format("Bulbe {0}", a + 1)))
            Next
        Else
            For a = 0 To ESG1_bulb_nrosva - 1
                cmb_tir_bulbo.Items.Add((String.Format("Bulbo {0}", a + 1)))
            Next
        End If
        cmb_tir_bulbo.EndUpdate()
        m_eventoff = True
        cmb_tir_bulbo.SelectedIndex = ind
        m_eventoff = False

        ' lin_txt_ turns each enum value into text for the current language. The order of these 13
        ' Add calls is what the Select Case below relies on.
        cmb_tir_bulbo_tiposuolo.Items.Clear()
        cmb_tir_bulbo_tiposuolo.BeginUpdate()
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.RocciaMediumtender, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.RocciaHardtender, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.RocciaVeryhardrock, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoMediumdense, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoVeryices, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoMediumdenseskip, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoVeryskip, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoVerystiff, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoMediumstiff, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoLoosesand, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoMediumgravel, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoVerycemented, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.Items.Add((lin_txt_(BustDoixTipoSuolo.TerrenoDensesand, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tiposuolo.EndUpdate()

        ' Each enum value maps to the position of its Add call; for example, TerrenoLoosesand was
        ' added tenth and selects index 9. A value not listed leaves the combo with no selection,
        ' because clearing Items resets SelectedIndex to -1. These selections are made without
        ' raising m_eventoff.
        Select Case ESG1_bulb_tsusva(ind)
            Case BustDoixTipoSuolo.RocciaMediumtender
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 0
            Case BustDoixTipoSuolo.RocciaHardtender
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 1
            Case BustDoixTipoSuolo.RocciaVeryhardrock
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 2
            Case BustDoixTipoSuolo.TerrenoMediumdense
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 3
            Case BustDoixTipoSuolo.TerrenoVeryices
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 4
            Case BustDoixTipoSuolo.TerrenoMediumdenseskip
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 5
            Case BustDoixTipoSuolo.TerrenoVeryskip
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 6
            Case BustDoixTipoSuolo.TerrenoVerystiff
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 7
            Case BustDoixTipoSuolo.TerrenoMediumstiff
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 8
            Case BustDoixTipoSuolo.TerrenoLoosesand
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 9
            Case BustDoixTipoSuolo.TerrenoMediumgravel
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 10
            Case BustDoixTipoSuolo.TerrenoVerycemented
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 11
            Case BustDoixTipoSuolo.TerrenoDensesand
                cmb_tir_bulbo_tiposuolo.SelectedIndex = 12
        End Select

        ' The injection, duration and anchorage lists use the same add-then-map scheme with two
        ' entries each, where index 0 is the first Add.
        cmb_tir_bulbo_tipoiniez.Items.Clear()
        cmb_tir_bulbo_tipoiniez.BeginUpdate()
        cmb_tir_bulbo_tipoiniez.Items.Add((lin_txt_(BustDoixTipoIniezione.Gravita, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tipoiniez.Items.Add((lin_txt_(BustDoixTipoIniezione.Pressione, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tipoiniez.EndUpdate()

        Select Case ESG1_bulb_tivsva(ind)
            Case BustDoixTipoIniezione.Gravita
                cmb_tir_bulbo_tipoiniez.SelectedIndex = 0
            Case BustDoixTipoIniezione.Pressione
                cmb_tir_bulbo_tipoiniez.SelectedIndex = 1
        End Select

        cmb_tir_bulbo_durata.Items.Clear()
        cmb_tir_bulbo_durata.BeginUpdate()
        cmb_tir_bulbo_durata.Items.Add((lin_txt_(BustDoixDurata.Temporaneo, g_dp.CodiceLingua)))
        cmb_tir_bulbo_durata.Items.Add((lin_txt_(BustDoixDurata.Permanente, g_dp.CodiceLingua)))
        cmb_tir_bulbo_durata.EndUpdate()

        Select Case ESG1_bulb_dutsva(ind)
            Case BustDoixDurata.Temporaneo
                cmb_tir_bulbo_durata.SelectedIndex = 0
            Case BustDoixDurata.Permanente
                cmb_tir_bulbo_durata.SelectedIndex = 1
        End Select

        cmb_tir_bulbo_tipostr.Items.Clear()
        cmb_tir_bulbo_tipostr.BeginUpdate()
        cmb_tir_bulbo_tipostr.Items.Add((lin_txt_(BustDoixTipoAncoraggio.Amovibile, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tipostr.Items.Add((lin_txt_(BustDoixTipoAncoraggio.Ripetuto, g_dp.CodiceLingua)))
        cmb_tir_bulbo_tipostr.EndUpdate()

        Select Case ESG1_bulb_tstsva(ind)
            Case BustDoixTipoAncoraggio.Amovibile
                cmb_tir_bulbo_tipostr.SelectedIndex = 0
            Case BustDoixTipoAncoraggio.Ripetuto
                cmb_tir_bulbo_tipostr.SelectedIndex = 1
        End Select

        c_tir_bulb_alpha.NumValore = ESG1_bulb_alfsva(ind)
        c_tir_bulb_diamP.NumValore = ESG1_bulb_dpesva(ind)

        Dim ris_a0 As Double
        Dim ris_a1 As Double
        Dim ris_a As Double
        ' AlfaBulbo is given the bulb index and the three locals, and their values after the call
        ' fill the three alpha result fields. The locals start at 0.0.
        SpinTer.AlfaBulbo(ind, ris_a0, ris_a1, ris_a)

        c_tir_bulb_alpha_a0.NumValore = ris_a0
        c_tir_bulb_alpha_a1.NumValore = ris_a1
        c_tir_bulb_alpha_a.NumValore = ris_a

        c_tir_bulb_nspt.NumValore = ESG1_bulb_sptsva(ind)

        ' Any nonzero sptTipo selects the second option, and only the chosen radio button is set
        ' here.
        If ESG1_bulb_sptTipo(ind) = 0 Then
            rb_tir_nspt0.Checked = True
        Else
            rb_tir_nspt1.Checked = True
        End If
        c_tir_bulb_nsptMin.NumValore = ESG1_bulb_sptMin(ind)
        c_tir_bulb_nsptMed.NumValore = ESG1_bulb_sptMed(ind)
        c_tir_bulb_nsptNum.NumValore = ESG1_bulb_sptNum(ind)

        c_tir_bulb_pl.NumValore = ESG1_bulb_plsva(ind)
        ' The pl radio buttons follow the same rule: 0 selects the first, anything else the
        ' second.
        If ESG1_bulb_plTipo(ind) = 0 Then
            rb_tir_pl0.Checked = True
        Else
            rb_tir_pl1.Checked = True
        End If
        c_tir_bulb_plMin.NumValore = ESG1_bulb_plMin(ind)
        c_tir_bulb_plMed.NumValore = ESG1_bulb_plMed(ind)
        c_tir_bulb_plNum.NumValore = ESG1_bulb_plNum(ind)
    End Sub

    ''' <summary>
    ''' Loads constraint ind. The list length comes from VINC1_num and ind must be below it.
    ''' </summary>
    Public Sub AggiornaVincoli(ind As Integer)
        cb_vin_att.Checked = VINC1_Si
        cmb_vin_listafile.Items.Clear()
        cmb_vin_listafile.BeginUpdate()
        Dim a As Integer
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For a = 0 To VINC1_num - 1
                cmb_vin_listafile.Items.Add((String.Format("Constraint {0}", a + 1)))
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For a = 0 To VINC1_num - 1
                cmb_vin_listafile.Items.Add((String.Format("Appui {0}", a + 1)))
            Next
        Else
            For a = 0 To VINC1_num - 1
                cmb_vin_listafile.Items.Add((String.Format("Vincolo {0}", a + 1)))
            Next
        End If
        cmb_vin_listafile.EndUpdate()
        m_eventoff = True
        cmb_vin_listafile.SelectedIndex = ind
        m_eventoff = False
        txt_vin_desc.Text = VINC1_desc(ind)
        c_vin_z.NumValore = VINC1_quota(ind)

        ' The check is inverted against the stored code: a VINC1_tp_Rotaz of 0 ticks cb_vin_rot
        ' and any other value clears it. The rotation value field is loaded in both cases.
        If VINC1_tp_Rotaz(ind) = 0 Then
            cb_vin_rot.Checked = True
        Else
            cb_vin_rot.Checked = False
        End If
        c_vin_rot.NumValore = VINC1_tp_Rotaz_imp(ind)

        ' Stored translation codes are not list positions. Code 0 selects entry 1 with a hidden
        ' length value, code 2 selects entry 2 with a visible dimensionless stiffness, and any
        ' other code, such as 1, selects entry 0, zeroes the field and clears the label.
        Select Case VINC1_tp_Trasl(ind)
            Case 0
                cb_vin_trs.SelectedIndex = 1
                c_vin_trs.NumGrandezza = UMisGrandezza.Lunghezza
                c_vin_trs.NumValore = VINC1_tp_Trasl_imp(ind)
                c_vin_trs.Visible = False
                Label251.Visible = False
                Label215.Visible = False
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    Label215.Text = "(prescribed" & Environment.NewLine & "translation)"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    Label215.Text = "(déplacement" & Environment.NewLine & "imposée)"
                Else
                    Label215.Text = "(traslazione" & Environment.NewLine & "imposta)"
                End If

            Case 2
                cb_vin_trs.SelectedIndex = 2
                ' For code 2 the field switches to Adimensionale and shows VINC1_tp_Trasl_rig
                ' instead of the imposed translation.
                c_vin_trs.NumGrandezza = UMisGrandezza.Adimensionale
                c_vin_trs.NumValore = VINC1_tp_Trasl_rig(ind)
                c_vin_trs.Visible = True
                Label251.Visible = True
                Label215.Visible = True
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    Label215.Text = "(stiffness" & Environment.NewLine & "per module)"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    Label215.Text = "(rigidité" & Environment.NewLine & "par module)"
                Else
                    Label215.Text = "(rigidezza" & Environment.NewLine & "a modulo)"
                End If

            Case Else
                cb_vin_trs.SelectedIndex = 0
                c_vin_trs.NumValore = 0
                c_vin_trs.Visible = False
                Label251.Visible = False

                Label215.Visible = False
                Label215.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' There is no m_eventoff test, so changes made in code also reconfigure the CAD. Checking
    ''' turns on CadTrappolaAttiva and calls CadTrappolaAttivaTutti(True); unchecking only clears
    ''' the flag; ImpostaGriglia runs in both cases.
    ''' </summary>
    Private Sub cb_griglia_CheckedChanged(sender As Object, e As EventArgs) Handles cb_griglia.CheckedChanged
        If cb_griglia.Checked Then
            cad_principale.CadTrappolaAttiva = True
            cad_principale.CadTrappolaAttivaTutti(True)
        Else
            cad_principale.CadTrappolaAttiva = False
        End If
        Me.ImpostaGriglia()
    End Sub

    Private Sub cb_assi_CheckedChanged(sender As Object, e As EventArgs) Handles cb_assi.CheckedChanged
        ' Returning while m_eventoff is set leaves tmp_dis_assi and the drawing untouched during
        ' loads.
        If m_eventoff Then Exit Sub
        If cb_assi.Checked Then
            tmp_dis_assi = True
        Else
            tmp_dis_assi = False
        End If
        Me.RidisegnaTutto()
    End Sub

    Private Sub cb_vis_sezione_CheckedChanged(sender As Object, e As EventArgs) Handles cb_vis_sezione.CheckedChanged
        If m_eventoff Then Exit Sub
        RidisegnaTutto()
        ' The view is re-fitted only when opz_dis_autott is set, and only after RidisegnaTutto has
        ' produced the new drawing.
        If opz_dis_autott Then
            cad_principale.CadVistaOttimizza()
        End If
    End Sub

    Private Sub cb_vis_pianta_CheckedChanged(sender As Object, e As EventArgs) Handles cb_vis_pianta.CheckedChanged
        ' While cb_RIS is checked, the plan view cannot be turned on. The box is forced off before
        ' the m_eventoff test, so this applies during loads too. The forced change raises this
        ' handler again, which finds the box already off and exits without redrawing.
        If cb_RIS.Checked Then
            cb_vis_pianta.Checked = False
            Exit Sub
        End If
        If m_eventoff Then Exit Sub
        RidisegnaTutto()
        If opz_dis_autott Then
            cad_principale.CadVistaOttimizza()
        End If
    End Sub

    Private Sub cb_vis_prospetto_CheckedChanged(sender As Object, e As EventArgs) Handles cb_vis_prospetto.CheckedChanged
        ' Uses the same cb_RIS guard as the plan view, including the re-entry on the forced
        ' uncheck.
        If cb_RIS.Checked Then
            cb_vis_prospetto.Checked = False
            Exit Sub
        End If
        If m_eventoff Then Exit Sub
        RidisegnaTutto()
        If opz_dis_autott Then
            cad_principale.CadVistaOttimizza()
        End If
    End Sub

    Private Sub cb_str_zona1_CheckedChanged(sender As Object, e As EventArgs) Handles cb_str_zona1.CheckedChanged
        If m_eventoff Then Exit Sub
        ' The zone flag and its combo's enabled state are kept equal. There is no
        ' BottoneCalcolaVisibile call here, unlike the falda and tercap handlers.
        TRF1_zona1_si = cb_str_zona1.Checked
        cmb_str_zona1.Enabled = TRF1_zona1_si
        RidisegnaTutto()
    End Sub

    Private Sub cb_str_zona2_CheckedChanged(sender As Object, e As EventArgs) Handles cb_str_zona2.CheckedChanged
        If m_eventoff Then Exit Sub
        TRF1_zona2_si = cb_str_zona2.Checked
        cmb_str_zona2.Enabled = TRF1_zona2_si
        RidisegnaTutto()
    End Sub

    Private Sub cb_tercap_att_CheckedChanged(sender As Object, e As EventArgs) Handles cb_tercap_att.CheckedChanged
        If m_eventoff Then Exit Sub
        ' Only the calculate button is made visible; nothing is redrawn.
        ESG1_terCap_att = cb_tercap_att.Checked
        cmb_tercap_ind.Enabled = ESG1_terCap_att
        Me.BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_muro_att_magr_CheckedChanged(sender As Object, e As EventArgs) Handles cb_muro_att_magr.CheckedChanged
        ' Unlike the other handlers, BottoneCalcolaVisibile(True) sits outside the m_eventoff
        ' test, so it also runs when the box is set during loads.
        If Not m_eventoff Then
            If cb_muro_att_magr.Checked Then
                ESG1_magr_si = True
            Else
                ESG1_magr_si = False
            End If
            RidisegnaTutto()
        End If
        Me.BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_falda_attiva_CheckedChanged(sender As Object, e As EventArgs) Handles cb_falda_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        ' p_falda follows the flag, so the falda fields can be edited only while it is active. The
        ' drawing and the calculate button are then updated.
        TRF1_fld_si = cb_falda_attiva.Checked
        p_falda.Enabled = TRF1_fld_si
        RidisegnaTutto()
        Me.BottoneCalcolaVisibile(True)


    End Sub

    Private Sub cb_fld_grd_CheckedChanged(sender As Object, e As EventArgs) Handles cb_fld_grd.CheckedChanged
        If m_eventoff Then Exit Sub
        ' This handler redraws but does not call BottoneCalcolaVisibile.
        TRF1_fld_grd = cb_fld_grd.Checked
        RidisegnaTutto()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' There is no m_eventoff test: CadNodiAttivi always follows CheckBox2 and the drawing is
        ' redone.
        cad_principale.CadNodiAttivi = CheckBox2.Checked
        RidisegnaTutto()
    End Sub

    Private Sub cb_TcarP_attiva_CheckedChanged(sender As Object, e As EventArgs) Handles cb_TcarP_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        ' One flag drives the group, the load list and both the add and delete buttons, so all
        ' four are enabled or disabled together.
        CAR1_Tpun_si = cb_TcarP_attiva.Checked
        gb_TcarP.Enabled = CAR1_Tpun_si
        cmb_TcarP_listacarichi.Enabled = CAR1_Tpun_si
        bt_TcarP_agg.Enabled = CAR1_Tpun_si
        bt_TcarP_elim.Enabled = CAR1_Tpun_si
        Me.RidisegnaTutto()
        Me.BottoneCalcolaVisibile(True)
    End Sub



End Class
