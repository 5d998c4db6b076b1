' Copies stored material values into the materials form's controls, and stores the tensile
' reduction chosen when the form is confirmed. AggiornaControlli_fnd and AggiornaControlli_pal use
' NOR_nor to pick either the MAT1_EC_* or the MAT1_NTC_* globals. They write those values into the
' concrete editors of the "_fnd" and "_pal" groups, then lock or unlock the editors from the type
' combo. AggiornaControlli_fnd also fills the masonry editors and retitles the tab pages in
' English, French or Italian. The reload button reads the properties through g_dp, runs the
' AssegnaValori routines, then refreshes the controls with m_eventoff raised. The confirm button
' turns the checked radio button into a multiplier and an index, scales Tmax with it, then closes
' the form.
Imports MideVan

Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    'variabili private

    'Aggiornamento controlli
    Public Sub AggiornaControlli_fnd()
        'aggiorno calcestruzzo
        If NOR_nor = NormativaUsata.EC Then
            ' When NOR_nor is EC the EC globals feed the controls; any other value falls to the
            ' NTC branch, which writes the same controls from the MAT1_NTC_* globals. The checkbox
            ' and Panel3 follow the same stored flag, so the panel is enabled exactly when that
            ' flag is true.
            cb_cls_usa_fnd.Checked = MAT1_EC_cls_usa_fnd
            Panel3.Enabled = MAT1_EC_cls_usa_fnd
            ' SelectedIndex is set only when the combo has items. With an empty combo the index
            ' stays -1, so the lock block below treats the fields as not index 0 and makes them
            ' read-only.
            If (cb_cls_NTC_tipo_fnd.Items.Count > 0) Then
                cb_cls_NTC_tipo_fnd.SelectedIndex = MAT1_EC_cls_tipoCls_fnd
            End If
            c_cls_NTC_descr_fnd.Text = MAT1_EC_cls_descr_fnd

            c_cls_NTC_gamma_fnd.NumValore = MAT1_EC_cls_gamma_fnd
            c_cls_NTC_SLU_fck_fnd.NumValore = MAT1_EC_cls_fck_fnd
            c_cls_NTC_SLU_gammac_fnd.NumValore = MAT1_EC_cls_gammac_fnd
            ' fcd is copied from its stored global like the other values, so the display shows
            ' whatever was last assigned to it and is not recomputed from fck and gammac here.
            c_cls_NTC_SLU_fcd_fnd.NumValore = MAT1_EC_cls_fcd_fnd
            c_cls_NTC_SLU_E_fnd.NumValore = MAT1_EC_cls_E_fnd
            c_cls_NTC_SLU_Rf_fnd.NumValore = MAT1_EC_cls_alfacc_fnd
            c_cls_NTC_SLU_epsilonC2_fnd.NumValore = MAT1_EC_cls_epsilonC2_fnd
            c_cls_NTC_SLU_epsilonCu2_fnd.NumValore = MAT1_EC_cls_epsilonCu2_fnd
        Else
            cb_cls_usa_fnd.Checked = MAT1_NTC_cls_usa_fnd
            Panel3.Enabled = MAT1_NTC_cls_usa_fnd
            If (cb_cls_NTC_tipo_fnd.Items.Count > 0) Then
                cb_cls_NTC_tipo_fnd.SelectedIndex = MAT1_NTC_cls_tipoCls_fnd
            End If
            c_cls_NTC_descr_fnd.Text = MAT1_NTC_cls_descr_fnd

            c_cls_NTC_gamma_fnd.NumValore = MAT1_NTC_cls_gamma_fnd
            c_cls_NTC_SLU_fck_fnd.NumValore = MAT1_NTC_cls_fck_fnd
            c_cls_NTC_SLU_gammac_fnd.NumValore = MAT1_NTC_cls_gammac_fnd
            c_cls_NTC_SLU_fcd_fnd.NumValore = MAT1_NTC_cls_fcd_fnd
            c_cls_NTC_SLU_E_fnd.NumValore = MAT1_NTC_cls_E_fnd
            c_cls_NTC_SLU_Rf_fnd.NumValore = MAT1_NTC_cls_alfacc_fnd
            c_cls_NTC_SLU_epsilonC2_fnd.NumValore = MAT1_NTC_cls_epsilonC2_fnd
            c_cls_NTC_SLU_epsilonCu2_fnd.NumValore = MAT1_NTC_cls_epsilonCu2_fnd
        End If

        ' This runs after SelectedIndex has been set from the stored tipoCls value. Index 0
        ' unlocks fck, description, gamma, gammac, Rf and the two strains for manual editing; any
        ' other index locks them. fcd and E are not touched in either branch, so their read-only
        ' state stays as set elsewhere.
        If (cb_cls_NTC_tipo_fnd.SelectedIndex = 0) Then
            c_cls_NTC_SLU_fck_fnd.NumReadOnly = False
            c_cls_NTC_descr_fnd.Enabled = True
            c_cls_NTC_gamma_fnd.NumReadOnly = False
            c_cls_NTC_SLU_gammac_fnd.NumReadOnly = False
            c_cls_NTC_SLU_Rf_fnd.NumReadOnly = False
            c_cls_NTC_SLU_epsilonC2_fnd.NumReadOnly = False
            c_cls_NTC_SLU_epsilonCu2_fnd.NumReadOnly = False
        Else
            c_cls_NTC_SLU_fck_fnd.NumReadOnly = True
            c_cls_NTC_descr_fnd.Enabled = False
            c_cls_NTC_gamma_fnd.NumReadOnly = True
            c_cls_NTC_SLU_gammac_fnd.NumReadOnly = True
            c_cls_NTC_SLU_Rf_fnd.NumReadOnly = True
            c_cls_NTC_SLU_epsilonC2_fnd.NumReadOnly = True
            c_cls_NTC_SLU_epsilonCu2_fnd.NumReadOnly = True
        End If

        ' The masonry values and every tab title are again split on NOR_nor. Panel8 is enabled
        ' from the masonry flag further down, after the concrete titles have been set.
        If NOR_nor = NormativaUsata.EC Then
            'aggiorno muratura
            cb_pie_usa_fnd.Checked = MAT1_EC_pie_usa_fnd
            c_pie_NTC_descr_fnd.Text = MAT1_EC_pie_descr_fnd
            c_pie_NTC_SLU_fk_fnd.NumValore = MAT1_EC_pie_fk_fnd
            c_pie_NTC_SLU_fvk0_fnd.NumValore = MAT1_EC_pie_fvk0_fnd
            c_pie_NTC_SLU_mu_fnd.NumValore = MAT1_EC_pie_mu_fnd
            c_pie_NTC_SLU_E_fnd.NumValore = MAT1_EC_pie_E_fnd
            c_pie_NTC_gamma_fnd.NumValore = MAT1_EC_pie_gamma_fnd
            c_pie_NTC_gammaM_fnd.NumValore = MAT1_EC_pie_gammaM_fnd
            c_pie_NTC_gammaMs_fnd.NumValore = MAT1_EC_pie_gammaMs_fnd

            ' For a_muratura or a_fusmur_fonca the concrete tabs get plain titles whatever the
            ' concrete flag says. The language test compares case-insensitively because the third
            ' argument is True, so "EN" also matches; any code other than en or fr gets the
            ' Italian text.
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage2.Text = "Concrete FOOTING  "
                    TabPage1.Text = "Concrete"
                    Label94.Text = "- CONCRETE -"
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage2.Text = "Béton SEMELLE  "
                    TabPage1.Text = "Béton"
                    Label94.Text = "- BÉTON -"
                Else 'italiano
                    TabPage2.Text = "Calcestruzzo FONDAZIONE  "
                    TabPage1.Text = "Calcestruzzo"
                    Label94.Text = "- CALCESTRUZZO -"
                End If
            Else 'cls diverso
                ' For the other wall types TabPage1 takes the stem title. When the footing
                ' concrete flag is set, TabPage2 ends in " *" and the label names the stem. For
                ' example, English with the flag true gives "CONCRETE footing *" and "- CONCRETE
                ' stem -"; with it false the title ends in two spaces and the label is "- CONCRETE
                ' -".
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage1.Text = "Concrete STEM"
                    If MAT1_EC_cls_usa_fnd = True Then
                        TabPage2.Text = "CONCRETE footing *"
                        Label94.Text = "- CONCRETE stem -"
                    Else
                        TabPage2.Text = "Concrete FOOTING  "
                        Label94.Text = "- CONCRETE -"
                    End If
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage1.Text = "Béton VOILE"
                    If MAT1_EC_cls_usa_fnd = True Then
                        TabPage2.Text = "BÉTON semelle *"
                        Label94.Text = "- BÉTON voile -"
                    Else
                        TabPage2.Text = "Béton SEMELLE  "
                        Label94.Text = "- BÉTON -"
                    End If
                Else 'italiano
                    TabPage1.Text = "Calcestruzzo FUSTO"
                    If MAT1_EC_cls_usa_fnd = True Then
                        TabPage2.Text = "CALCESTRUZZO fondazione *"
                        Label94.Text = "- CALCESTRUZZO fusto -"
                    Else
                        TabPage2.Text = "Calcestruzzo FONDAZIONE  "
                        Label94.Text = "- CALCESTRUZZO -"
                    End If
                End If
            End If

            ' Panel8 follows the masonry flag the same way Panel3 follows the concrete one.
            Panel8.Enabled = MAT1_EC_pie_usa_fnd
            ' a_fusmur_fonca appears in this test and in the concrete one above, so for that type
            ' both the concrete and the masonry tabs get plain titles, with no stem name and no
            ' asterisk.
            If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage4.Text = "Masonry FOOTING  "
                    TabPage3.Text = "Masonry"
                    Label26.Text = "- MASONRY -"
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage4.Text = "Maçonnerie SEMELLE  "
                    TabPage3.Text = "Maçonnerie"
                    Label26.Text = "- MAÇONNERIE -"
                Else 'italiano
                    TabPage4.Text = "Muratura FONDAZIONE  "
                    TabPage3.Text = "Muratura"
                    Label26.Text = "- MURATURA -"
                End If
            Else 'muratura diversa
                ' Same scheme as the concrete tabs: TabPage3 takes the stem title, and TabPage4
                ' gets " *" and the stem label only when MAT1_EC_pie_usa_fnd is true.
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage3.Text = "Masonry STEM"
                    If MAT1_EC_pie_usa_fnd = True Then
                        TabPage4.Text = "Masonry FOOTING *"
                        Label26.Text = "- MASONRY stem -"
                    Else
                        TabPage4.Text = "Masonry FOOTING  "
                        Label26.Text = "- MASONRY -"
                    End If
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage3.Text = "Maçonnerie VOILE"
                    If MAT1_EC_pie_usa_fnd = True Then
                        TabPage4.Text = "Maçonnerie SEMELLE *"
                        Label26.Text = "- MAÇONNERIE voile -"
                    Else
                        TabPage4.Text = "Maçonnerie SEMELLE  "
                        Label26.Text = "- MAÇONNERIE -"
                    End If
                Else 'italiano
                    TabPage3.Text = "Muratura FUSTO"
                    If MAT1_EC_pie_usa_fnd = True Then
                        TabPage4.Text = "Muratura FONDAZIONE *"
                        Label26.Text = "- MURATURA fusto -"
                    Else
                        TabPage4.Text = "Muratura FONDAZIONE  "
                        Label26.Text = "- MURATURA -"
                    End If
                End If
            End If
        Else 'NTC
            'aggiorno muratura
            cb_pie_usa_fnd.Checked = MAT1_NTC_pie_usa_fnd
            ' The NTC branch repeats the EC structure line for line, reading the MAT1_NTC_*
            ' globals instead. A change to titles or wall-type tests has to be made in both
            ' branches to keep them matching.
            c_pie_NTC_descr_fnd.Text = MAT1_NTC_pie_descr_fnd
            c_pie_NTC_SLU_fk_fnd.NumValore = MAT1_NTC_pie_fk_fnd
            c_pie_NTC_SLU_fvk0_fnd.NumValore = MAT1_NTC_pie_fvk0_fnd
            c_pie_NTC_SLU_mu_fnd.NumValore = MAT1_NTC_pie_mu_fnd
            c_pie_NTC_SLU_E_fnd.NumValore = MAT1_NTC_pie_E_fnd
            c_pie_NTC_gamma_fnd.NumValore = MAT1_NTC_pie_gamma_fnd
            c_pie_NTC_gammaM_fnd.NumValore = MAT1_NTC_pie_gammaM_fnd
            c_pie_NTC_gammaMs_fnd.NumValore = MAT1_NTC_pie_gammaMs_fnd

            ' The title strings are the same as in the EC branch; only the flags that decide the
            ' asterisk come from the NTC set.
            If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage2.Text = "Concrete FOOTING  "
                    TabPage1.Text = "Concrete"
                    Label94.Text = "- CONCRETE -"
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage2.Text = "Béton SEMELLE  "
                    TabPage1.Text = "Béton"
                    Label94.Text = "- BÉTON -"
                Else 'italiano
                    TabPage2.Text = "Calcestruzzo FONDAZIONE  "
                    TabPage1.Text = "Calcestruzzo"
                    Label94.Text = "- CALCESTRUZZO -"
                End If
            Else 'cls diverso
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage1.Text = "Concrete STEM"
                    If MAT1_NTC_cls_usa_fnd = True Then
                        TabPage2.Text = "CONCRETE footing *"
                        Label94.Text = "- CONCRETE stem -"
                    Else
                        TabPage2.Text = "Concrete FOOTING  "
                        Label94.Text = "- CONCRETE -"
                    End If
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage1.Text = "Béton VOILE"
                    If MAT1_NTC_cls_usa_fnd = True Then
                        TabPage2.Text = "BÉTON semelle *"
                        Label94.Text = "- BÉTON voile -"
                    Else
                        TabPage2.Text = "Béton SEMELLE  "
                        Label94.Text = "- BÉTON -"
                    End If
                Else 'italiano
                    TabPage1.Text = "Calcestruzzo FUSTO"
                    If MAT1_NTC_cls_usa_fnd = True Then
                        TabPage2.Text = "CALCESTRUZZO fondazione *"
                        Label94.Text = "- CALCESTRUZZO fusto -"
                    Else
                        TabPage2.Text = "Calcestruzzo FONDAZIONE  "
                        Label94.Text = "- CALCESTRUZZO -"
                    End If
                End If
            End If

            Panel8.Enabled = MAT1_NTC_pie_usa_fnd
            ' As in the EC branch, the masonry tabs are plain for a_ca and a_fusmur_fonca and show
            ' the stem title otherwise.
            If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage4.Text = "Masonry FOOTING  "
                    TabPage3.Text = "Masonry"
                    Label26.Text = "- MASONRY -"
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage4.Text = "Maçonnerie SEMELLE  "
                    TabPage3.Text = "Maçonnerie"
                    Label26.Text = "- MAÇONNERIE -"
                Else 'italiano
                    TabPage4.Text = "Muratura FONDAZIONE  "
                    TabPage3.Text = "Muratura"
                    Label26.Text = "- MURATURA -"
                End If
            Else 'muratura diversa
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    TabPage3.Text = "Masonry STEM"
                    If MAT1_NTC_pie_usa_fnd = True Then
                        TabPage4.Text = "Masonry FOOTING *"
                        Label26.Text = "- MASONRY stem -"
                    Else
                        TabPage4.Text = "Masonry FOOTING  "
                        Label26.Text = "- MASONRY -"
                    End If
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    TabPage3.Text = "Maçonnerie VOILE"
                    If MAT1_NTC_pie_usa_fnd = True Then
                        TabPage4.Text = "Maçonnerie SEMELLE *"
                        Label26.Text = "- MAÇONNERIE voile -"
                    Else
                        TabPage4.Text = "Maçonnerie SEMELLE  "
                        Label26.Text = "- MAÇONNERIE -"
                    End If
                Else 'italiano
                    TabPage3.Text = "Muratura FUSTO"
                    If MAT1_NTC_pie_usa_fnd = True Then
                        TabPage4.Text = "Muratura FONDAZIONE *"
                        Label26.Text = "- MURATURA fusto -"
                    Else
                        TabPage4.Text = "Muratura FONDAZIONE  "
                        Label26.Text = "- MURATURA -"
                    End If
                End If
            End If
        End If 'fine sezione NTC + EC

    End Sub
    ''' <summary>
    ''' Does the same work as the concrete part of AggiornaControlli_fnd for the "_pal" controls,
    ''' with Panel11 in place of Panel3. It sets no masonry values and no tab titles.
    ''' </summary>
    Public Sub AggiornaControlli_pal()
        'aggiorno calcestruzzo
        If NOR_nor = NormativaUsata.EC Then
            cb_cls_usa_pal.Checked = MAT1_EC_cls_usa_pal
            Panel11.Enabled = MAT1_EC_cls_usa_pal
            ' Same guard as the "_fnd" combo; with no items the lock block below makes the fields
            ' read-only.
            If (cb_cls_NTC_tipo_pal.Items.Count > 0) Then
                cb_cls_NTC_tipo_pal.SelectedIndex = MAT1_EC_cls_tipoCls_pal
            End If
            c_cls_NTC_descr_pal.Text = MAT1_EC_cls_descr_pal

            c_cls_NTC_gamma_pal.NumValore = MAT1_EC_cls_gamma_pal
            c_cls_NTC_SLU_fck_pal.NumValore = MAT1_EC_cls_fck_pal
            c_cls_NTC_SLU_gammac_pal.NumValore = MAT1_EC_cls_gammac_pal
            c_cls_NTC_SLU_fcd_pal.NumValore = MAT1_EC_cls_fcd_pal
            c_cls_NTC_SLU_E_pal.NumValore = MAT1_EC_cls_E_pal
            c_cls_NTC_SLU_Rf_pal.NumValore = MAT1_EC_cls_alfacc_pal
            c_cls_NTC_SLU_epsilonC2_pal.NumValore = MAT1_EC_cls_epsilonC2_pal
            c_cls_NTC_SLU_epsilonCu2_pal.NumValore = MAT1_EC_cls_epsilonCu2_pal
        Else
            cb_cls_usa_pal.Checked = MAT1_NTC_cls_usa_pal
            Panel11.Enabled = MAT1_NTC_cls_usa_pal
            If (cb_cls_NTC_tipo_pal.Items.Count > 0) Then
                cb_cls_NTC_tipo_pal.SelectedIndex = MAT1_NTC_cls_tipoCls_pal
            End If
            c_cls_NTC_descr_pal.Text = MAT1_NTC_cls_descr_pal

            c_cls_NTC_gamma_pal.NumValore = MAT1_NTC_cls_gamma_pal
            c_cls_NTC_SLU_fck_pal.NumValore = MAT1_NTC_cls_fck_pal
            c_cls_NTC_SLU_gammac_pal.NumValore = MAT1_NTC_cls_gammac_pal
            c_cls_NTC_SLU_fcd_pal.NumValore = MAT1_NTC_cls_fcd_pal
            c_cls_NTC_SLU_E_pal.NumValore = MAT1_NTC_cls_E_pal
            c_cls_NTC_SLU_Rf_pal.NumValore = MAT1_NTC_cls_alfacc_pal
            c_cls_NTC_SLU_epsilonC2_pal.NumValore = MAT1_NTC_cls_epsilonC2_pal
            c_cls_NTC_SLU_epsilonCu2_pal.NumValore = MAT1_NTC_cls_epsilonCu2_pal
        End If

        ' Index 0 unlocks the same seven editors as in the "_fnd" group, and other indexes lock
        ' them. fcd and E stay as they were.
        If (cb_cls_NTC_tipo_pal.SelectedIndex = 0) Then
            c_cls_NTC_SLU_fck_pal.NumReadOnly = False
            c_cls_NTC_descr_pal.Enabled = True
            c_cls_NTC_gamma_pal.NumReadOnly = False
            c_cls_NTC_SLU_gammac_pal.NumReadOnly = False
            c_cls_NTC_SLU_Rf_pal.NumReadOnly = False
            c_cls_NTC_SLU_epsilonC2_pal.NumReadOnly = False
            c_cls_NTC_SLU_epsilonCu2_pal.NumReadOnly = False
        Else
            c_cls_NTC_SLU_fck_pal.NumReadOnly = True
            c_cls_NTC_descr_pal.Enabled = False
            c_cls_NTC_gamma_pal.NumReadOnly = True
            c_cls_NTC_SLU_gammac_pal.NumReadOnly = True
            c_cls_NTC_SLU_Rf_pal.NumReadOnly = True
            c_cls_NTC_SLU_epsilonC2_pal.NumReadOnly = True
            c_cls_NTC_SLU_epsilonCu2_pal.NumReadOnly = True
        End If

    End Sub

    Private Sub btn_agg_da_matbase_Click(sender As Object, e As EventArgs) Handles btn_agg_da_matbase.Click
        ' m_eventoff stays True while the globals and controls are rewritten. It is lowered after
        ' the Try block, which catches every Exception, so it is reset even when a step fails.
        m_eventoff = True

        Try

            ' The properties are read first, then the PropMateriali18 members (CaCls, CaAcciaio,
            ' AcciaioSezCava) are handed to the assignment routines. The three refresh calls come
            ' last, so the controls show the values just assigned.
            g_dp.LeggiPropMateriali()
            AssegnaValoriCls(NOR_nor, g_dp.PropMateriali18.CaCls)
            AssegnaValoriCls_fnd(NOR_nor, g_dp.PropMateriali18.CaCls)
            AssegnaValoriCls_pal(NOR_nor, g_dp.PropMateriali18.CaCls)
            AssegnaValoriAcc(NOR_nor, g_dp.PropMateriali18.CaAcciaio)
            AssegnaValoriAcp(NOR_nor, g_dp.PropMateriali18.AcciaioSezCava)
            ' The masonry routines take only NOR_nor and no PropMateriali18 member.
            AssegnaValoriMuratura(NOR_nor)
            AssegnaValoriMuratura_fnd(NOR_nor)
            AggiornaControlli()
            AggiornaControlli_fnd()
            AggiornaControlli_pal()

        Catch ex As Exception
            ' Any exception only shows its message. The steps after the failing call are skipped,
            ' so the globals and controls may be left partly updated.
            MessageBox.Show(ex.Message)
        End Try

        m_eventoff = False
    End Sub
    ''' <summary>
    ''' Stores the tensile reduction for the active standard, then closes the form. The multiplier
    ''' table is the same for EC and NTC; only the globals written differ.
    ''' </summary>
    Private Sub btn_mat_EC_confEsci_Click(sender As Object, e As EventArgs) Handles btn_mat_EC_confEsci.Click
        'EC o NTC
        If NOR_nor = NormativaUsata.EC Then 'calcolo Tmax e i rapporti

            'analizzo trazione Max
            If rb_1.Checked = True Then
                ' rb_1 to rb_6 map to multipliers 1, 0.75, 0.7, 0.625, 0.6 and 0.5, with indexes 1
                ' to 6. If no radio button is checked, the multiplier and index keep their earlier
                ' values and Tmax is scaled by the old multiplier.
                MAT1_EC_tirt_Tmax_usato_molt = 1
                MAT1_EC_tirt_Tmax_usato_ind = 1
            ElseIf rb_2.Checked = True Then
                MAT1_EC_tirt_Tmax_usato_molt = 0.75
                MAT1_EC_tirt_Tmax_usato_ind = 2
            ElseIf rb_3.Checked = True Then
                MAT1_EC_tirt_Tmax_usato_molt = 0.7
                MAT1_EC_tirt_Tmax_usato_ind = 3
            ElseIf rb_4.Checked = True Then
                MAT1_EC_tirt_Tmax_usato_molt = 0.625
                MAT1_EC_tirt_Tmax_usato_ind = 4
            ElseIf rb_5.Checked = True Then
                MAT1_EC_tirt_Tmax_usato_molt = 0.6
                MAT1_EC_tirt_Tmax_usato_ind = 5
            ElseIf rb_6.Checked = True Then
                MAT1_EC_tirt_Tmax_usato_molt = 0.5
                MAT1_EC_tirt_Tmax_usato_ind = 6
            End If
            ' The used tension is the stored maximum times the chosen multiplier. For example,
            ' Tmax 200 with rb_4 gives 200 × 0.625 = 125, stored with index 4.
            MAT1_EC_tirt_Tmax_usato = MAT1_EC_tirt_Tmax * MAT1_EC_tirt_Tmax_usato_molt
        Else
            'analizzo trazione Max
            If rb_1.Checked = True Then
                ' The NTC globals get the same table as the EC branch, so both stay consistent for
                ' the same radio choice.
                MAT1_NTC_tirt_Tmax_usato_molt = 1
                MAT1_NTC_tirt_Tmax_usato_ind = 1
            ElseIf rb_2.Checked = True Then
                MAT1_NTC_tirt_Tmax_usato_molt = 0.75
                MAT1_NTC_tirt_Tmax_usato_ind = 2
            ElseIf rb_3.Checked = True Then
                MAT1_NTC_tirt_Tmax_usato_molt = 0.7
                MAT1_NTC_tirt_Tmax_usato_ind = 3
            ElseIf rb_4.Checked = True Then
                MAT1_NTC_tirt_Tmax_usato_molt = 0.625
                MAT1_NTC_tirt_Tmax_usato_ind = 4
            ElseIf rb_5.Checked = True Then
                MAT1_NTC_tirt_Tmax_usato_molt = 0.6
                MAT1_NTC_tirt_Tmax_usato_ind = 5
            ElseIf rb_6.Checked = True Then
                MAT1_NTC_tirt_Tmax_usato_molt = 0.5
                MAT1_NTC_tirt_Tmax_usato_ind = 6
            End If
            ' For example, Tmax 80 with rb_2 gives 80 × 0.75 = 60, stored with index 2.
            MAT1_NTC_tirt_Tmax_usato = MAT1_NTC_tirt_Tmax * MAT1_NTC_tirt_Tmax_usato_molt
        End If
        ' The form closes after the values are stored, in both branches.
        Me.Close()

    End Sub


End Class
