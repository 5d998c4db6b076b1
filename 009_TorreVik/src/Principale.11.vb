' Copies the program's global model data (arrays and counters prefixed CAR1_, CAS1_ and TRF1_)
' into the controls of the main form, so the GUI shows the current loads, cases, strata and soils.
' AggiornaStratigrafia rebuilds the stratum and soil lists and then calls AggiornaStrati for a
' single stratum. AggiornaTerreno does the same for soils through AggiornaTipiTerreno, and
' AggiungiStrato edits the model and then refreshes through AggiornaStratigrafia. Every list is
' cleared and rebuilt on each call. The m_eventoff flag decides whether selections are reset and
' whether the drawing is refreshed.
Imports IS_MideVanBase.MideVan.Base
Imports IS_MideVanBase.MideVan.Grafica
Imports IS_MideVanBase.MideVan
Imports p_leggi3D
Imports IS_ProGeo.MideVan.Geo

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "funzioni di aggiornamento su form: GUI_"

    ''' <summary>
    ''' Pushes the three structure loads (_1, _2, _3) into their controls after the geometric-load
    ''' grids are refreshed. Each type combo is refilled with the same 20 labels in a fixed order,
    ''' so CAR1_Tst_tipo is used directly as a position in that list. A stored value outside -1..19
    ''' makes the SelectedIndex assignment throw.
    ''' </summary>
    Sub AggiornaCarichi()
        'aggiorno grilia carichi geometrici in via provvisoria
        'e comunque da cambiare in futuro
        Aggiorna_carichi_TcarP(0)
        'aggiorno grilia carichi geometrici Terrapieno in via provvisoria
        'e comunque da cambiare in futuro
        Aggiorna_carichi_TcarN(0)
        'aggiorno grilia carichi geometrici in Struttura
        'e comunque da cambiare in futuro
        Aggiorna_carichi_ScarP(0)
        'aggiorno carichi struttura contemporanea
        cb_tst_attiva.Checked = CAR1_Tst_si
        ' The un-suffixed checkbox above and this _1 checkbox are driven by two separate flags,
        ' CAR1_Tst_si and CAR1_Tst_1_si.
        cb_tst_attiva_1.Checked = CAR1_Tst_1_si
        c_Tst_N_1.NumValore = CAR1_Tst_N
        c_Tst_M_1.NumValore = CAR1_Tst_M
        c_Tst_T_1.NumValore = CAR1_Tst_T
        txt_Tst_descr_1.Text = CAR1_Tst_desc
        ' Clearing before refilling keeps repeated calls from piling up duplicate entries.
        ' BeginUpdate only suspends repainting while the 20 items are added.
        cmb_ScarT_tipologia_1.Items.Clear()
        cmb_ScarT_tipologia_1.BeginUpdate()
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_1.EndUpdate()
        ' The index must match the order of the Add calls above. Inserting or reordering an item
        ' shifts the meaning of every stored type value.
        cmb_ScarT_tipologia_1.SelectedIndex = CAR1_Tst_tipo


        ' The second load repeats the first load's pattern with its own _2 fields. Its combo must
        ' keep the identical item order.
        cb_tst_attiva_2.Checked = CAR1_Tst_2_si
        c_Tst_N_2.NumValore = CAR1_Tst_2_N
        c_Tst_M_2.NumValore = CAR1_Tst_2_M
        c_Tst_T_2.NumValore = CAR1_Tst_2_T
        txt_Tst_descr_2.Text = CAR1_Tst_2_desc
        cmb_ScarT_tipologia_2.Items.Clear()
        cmb_ScarT_tipologia_2.BeginUpdate()
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_2.EndUpdate()
        cmb_ScarT_tipologia_2.SelectedIndex = CAR1_Tst_2_tipo


        ' The third load follows the same pattern. CAR1_Tst_3_tipo indexes the same 20-item
        ' ordering.
        cb_tst_attiva_3.Checked = CAR1_Tst_3_si
        c_Tst_N_3.NumValore = CAR1_Tst_3_N
        c_Tst_M_3.NumValore = CAR1_Tst_3_M
        c_Tst_T_3.NumValore = CAR1_Tst_3_T
        txt_Tst_descr_3.Text = CAR1_Tst_3_desc
        cmb_ScarT_tipologia_3.Items.Clear()
        cmb_ScarT_tipologia_3.BeginUpdate()
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.nessuno, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.permanente_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.permanente_non_strutturale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_A, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_B, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_C, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_D, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_E, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_F, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_G, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Categoria_H, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Vento, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_min_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Neve_mag_1000m, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabile_Variazioni_Termiche, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.eccezionale, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_tandem, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_distribuiti, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.Items.Add(lin_txt_(Tipo_CarT.variabili_da_traffico_folla, g_dp.CodiceLingua))
        cmb_ScarT_tipologia_3.EndUpdate()
        cmb_ScarT_tipologia_3.SelectedIndex = CAR1_Tst_3_tipo
    End Sub

    ''' <summary>
    ''' Fills the results combo and the case-selection combo with identical labels. No selection is
    ''' set afterwards, so both are left with SelectedIndex -1 after the Clear.
    ''' </summary>
    Sub AggiornaElencoCasi()
        Dim ii As Integer
        'aggiorno i casi per i risultati
        cb_ris_casi.Items.Clear()
        cb_ris_casi.BeginUpdate()
        For ii = 0 To CAS1_num - 1
            ' The label numbers cases from 1. For example, case index 0 named "A" with type "SLU"
            ' becomes "c1)[A] SLU".
            cb_ris_casi.Items.Add(String.Format("c{0})[{1}] {2}", ii + 1, CAS1_nome(ii), CAS1_tipo(ii)))
        Next
        cb_ris_casi.EndUpdate()

        'aggiorno la combo box dei casi
        cmb_casosel.Items.Clear()
        cmb_casosel.BeginUpdate()
        For ii = 0 To CAS1_num - 1
            cmb_casosel.Items.Add(String.Format("c{0})[{1}] {2}", ii + 1, CAS1_nome(ii), CAS1_tipo(ii)))
        Next
        cmb_casosel.EndUpdate()

    End Sub

    ''' <summary>
    ''' Rebuilds every stratigraphy control from the TRF1_ arrays. The language code is compared
    ''' case-insensitively: "en" and "fr" get their own labels, and any other code gets the Italian
    ''' labels.
    ''' </summary>
    Sub AggiornaStratigrafia()
        Dim ii As Integer
        Dim aux As String
        'aggiorno combo_box degli strati calcolo
        cmb_str_libera.Items.Clear()
        cmb_str_libera.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For ii = 0 To TRF1_str_num - 1
                aux = String.Format("Horizon {0}", ii + 1)
                cmb_str_libera.Items.Add(aux)
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For ii = 0 To TRF1_str_num - 1
                aux = String.Format("Couche {0}", ii + 1)
                cmb_str_libera.Items.Add(aux)
            Next
        Else
            For ii = 0 To TRF1_str_num - 1
                aux = String.Format("Strato {0}", ii + 1)
                cmb_str_libera.Items.Add(aux)
            Next
        End If
        cmb_str_libera.EndUpdate()
        ' Assumes TRF1_str_num is at least 1, because index 0 must exist in the freshly filled
        ' list.
        cmb_str_libera.SelectedIndex = 0


        'aggiorno combo_box dei terreni in strato
        cmb_str_libero_ter.Items.Clear()
        cmb_str_libero_ter.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Soil {0}", ii + 1)
                cmb_str_libero_ter.Items.Add(aux)
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Sol {0}", ii + 1)
                cmb_str_libero_ter.Items.Add(aux)
            Next
        Else
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Terreno {0}", ii + 1)
                cmb_str_libero_ter.Items.Add(aux)
            Next
        End If
        cmb_str_libero_ter.EndUpdate()
        ' Clear has already reset the selection to -1. When events are suppressed, the first soil
        ' is selected explicitly. Otherwise -1 reaches AggiornaStrati, which clamps it to 0.
        If m_eventoff Then cmb_str_libero_ter.SelectedIndex = 0
        AggiornaStrati(cmb_str_libero_ter.SelectedIndex)

        ' Each zone's combo is enabled only when that zone's checkbox flag is on. Both combos are
        ' filled with one entry per soil regardless of the flag.
        cb_str_zona1.Checked = TRF1_zona1_si
        cb_str_zona2.Checked = TRF1_zona2_si
        cmb_str_zona1.Enabled = TRF1_zona1_si
        cmb_str_zona2.Enabled = TRF1_zona2_si
        cmb_str_zona1.Items.Clear()
        cmb_str_zona1.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Soil {0}", ii + 1)
                cmb_str_zona1.Items.Add(aux)
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Sol {0}", ii + 1)
                cmb_str_zona1.Items.Add(aux)
            Next
        Else
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Terreno {0}", ii + 1)
                cmb_str_zona1.Items.Add(aux)
            Next
        End If
        cmb_str_zona1.EndUpdate()
        ' TRF1_zona1_punter is a 0-based soil index and must be below TRF1_ter_num, or -1 for no
        ' selection.
        cmb_str_zona1.SelectedIndex = TRF1_zona1_punter

        cmb_str_zona2.Items.Clear()
        cmb_str_zona2.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Soil {0}", ii + 1)
                cmb_str_zona2.Items.Add(aux)
            Next
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Sol {0}", ii + 1)
                cmb_str_zona2.Items.Add(aux)
            Next
        Else
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Terreno {0}", ii + 1)
                cmb_str_zona2.Items.Add(aux)
            Next
        End If
        cmb_str_zona2.EndUpdate()
        ' Same rule for zone 2: the stored pointer must fit the TRF1_ter_num entries just added.
        cmb_str_zona2.SelectedIndex = TRF1_zona2_punter
        cb_falda_attiva.Checked = TRF1_fld_si

        ' The whole groundwater panel follows the groundwater flag, so its fields can be edited
        ' only when the groundwater table is active.
        p_falda.Enabled = TRF1_fld_si
        c_fld_hi.NumValore = TRF1_fld_h_I
        c_fld_hv.NumValore = TRF1_fld_h_V
        c_fld_hm.NumValore = TRF1_fld_h_M
        c_fld_iv.NumValore = TRF1_fld_i_V
        c_fld_im.NumValore = TRF1_fld_i_M
        cb_fld_grd.Checked = TRF1_fld_grd
        ' Type 0 selects the foundation-referenced radio button and 1 selects the free one. Any
        ' other value leaves both radio buttons as they were.
        If TRF1_fld_hi_tipo = 0 Then
            rb_falda_hi_fond.Checked = True
            rb_falda_hi_lib.Checked = False
        ElseIf TRF1_fld_hi_tipo = 1 Then
            rb_falda_hi_fond.Checked = False
            rb_falda_hi_lib.Checked = True
        End If

        ' The redraw is skipped while events are suppressed, so a bulk refresh can run without
        ' repeated repainting.
        If Not m_eventoff Then RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Shows the description, soil, level and the im/iv values of one stratum. A negative index is
    ''' treated as 0.
    ''' </summary>
    Sub AggiornaStrati(ind As Integer)
        ind = Math.Max(ind, 0)

        txt_str_libero_descr.Text = TRF1_str_des(ind)

        ' A negative soil pointer means no soil is assigned, and the first soil is shown in that
        ' case.
        If (TRF1_str_punter(ind) < 0) Then
            cmb_str_libero_ter.SelectedIndex = 0
        Else
            ' A pointer beyond the soil list makes the assignment throw. The exception is caught
            ' and discarded, so the combo keeps its previous selection.
            Try
                cmb_str_libero_ter.SelectedIndex = TRF1_str_punter(ind)
            Catch ex1 As Exception
                Dim a As Double = 0.0
            End Try
        End If
        'aggiorno la quota
        If (ind = 0) Then
            c_str_libero_h.NumValore = TRF1_prf_M_z(0)
            c_str_libero_im.NumValore = 0.0
            c_str_libero_iv.NumValore = 0.0
        Else
            c_str_libero_h.NumValore = TRF1_str_h(ind)
            c_str_libero_im.NumValore = TRF1_str_im(ind)
            c_str_libero_iv.NumValore = TRF1_str_iv(ind)
        End If
    End Sub

    ''' <summary>
    ''' Appends a stratum, up to a maximum of 10, by copying the previous level lowered by 100. The
    ''' form is then refreshed and the new stratum is selected.
    ''' </summary>
    Sub AggiungiStrato()
        'se massimo numero strati interrompo
        If TRF1_str_num >= 10 Then Exit Sub
        'crea backup
        BackUpCrea()
        ' A backup is taken before the counter changes, so the previous state can be restored. At
        ' least one stratum must already exist, because index TRF1_str_num - 2 is read next.
        TRF1_str_num += 1
        ' ripeto ultima altezza detraendo 100
        TRF1_str_h(TRF1_str_num - 1) = TRF1_str_h(TRF1_str_num - 2) - 100
        ' azzero im e iv e pongo descrizione con numero di strato
        TRF1_str_im(TRF1_str_num - 1) = 0
        ' With, for example, 3 strata before the call, index 3 gets level h(2) - 100, im = iv = 0
        ' and the description "strato 4" (or "horizon 4" / "couche 4").
        TRF1_str_iv(TRF1_str_num - 1) = 0
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            TRF1_str_des(TRF1_str_num - 1) = "horizon " & TRF1_str_num.ToString
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            TRF1_str_des(TRF1_str_num - 1) = "couche " & TRF1_str_num.ToString
        Else
            TRF1_str_des(TRF1_str_num - 1) = "strato " & TRF1_str_num.ToString
        End If

        'aggiorno pagina
        AggiornaStratigrafia()
        ' AggiornaStratigrafia resets the stratum combo to index 0, so the new last stratum has to
        ' be reselected afterwards.
        cmb_str_libera.SelectedIndex = TRF1_str_num - 1
    End Sub

    ''' <summary>
    ''' Refreshes the upstream and downstream profile grids, rebuilds the soil list and then shows
    ''' the properties of the first soil.
    ''' </summary>
    Sub AggiornaTerreno()
        AggiornaGriliaPrfMonte()
        AggiornaGriliaPrfValle()
        cmb_ter_terreno.Items.Clear()
        cmb_ter_terreno.BeginUpdate()
        Dim ii As Integer
        Dim aux As String
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Soil {0}", ii + 1)
                cmb_ter_terreno.Items.Add(aux)
            Next

        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Sol {0}", ii + 1)
                cmb_ter_terreno.Items.Add(aux)
            Next
        Else
            For ii = 0 To TRF1_ter_num - 1
                aux = String.Format("Terreno {0}", ii + 1)
                cmb_ter_terreno.Items.Add(aux)
            Next
        End If
        cmb_ter_terreno.EndUpdate()
        ' Requires at least one soil, because index 0 must exist before AggiornaTipiTerreno reads
        ' the arrays at that index.
        cmb_ter_terreno.SelectedIndex = 0

        AggiornaTipiTerreno(cmb_ter_terreno.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Loads every property of soil ind into its control. The strength-parameter radio buttons are
    ''' then shown according to the soil type.
    ''' </summary>
    Sub AggiornaTipiTerreno(ind As Integer)

        ' All three radio buttons are hidden first, so a type that matches no case below leaves
        ' them all hidden, as the non-cohesive case does.
        rb_ter_c.Visible = False
        rb_ter_cu.Visible = False
        rb_ter_qu.Visible = False

        txt_ter_descr.Text = TRF1_ter_desc(ind)
        ' The soil type value is used directly as the position in cmb_ter_tipo, so the combo order
        ' must follow Tipo_Ter.
        cmb_ter_tipo.SelectedIndex = TRF1_ter_tipo(ind)
        c_ter_coe.NumValore = TRF1_ter_coe(ind)
        c_ter_phi.NumValore = TRF1_ter_phi(ind)
        c_ter_su.NumValore = TRF1_ter_su(ind)
        c_ter_gd.NumValore = TRF1_ter_g_d(ind)
        c_ter_gt.NumValore = TRF1_ter_g_s(ind)
        c_ter_qu.NumValore = TRF1_ter_qu(ind)
        c_ter_G.NumValore = TRF1_ter_G(ind)
        c_ter_pois.NumValore = TRF1_ter_p(ind)
        c_ter_k0.NumValore = TRF1_ter_k0(ind)
        ' The Checked states are set even for buttons that stay hidden, so the stored choices are
        ' kept when the type changes.
        rb_ter_c.Checked = TRF1_ter_coe_si(ind)
        rb_ter_cu.Checked = TRF1_ter_su_si(ind)
        rb_ter_qu.Checked = TRF1_ter_qu_si(ind)
        ' Cohesive soil shows the c and cu options, and rock shows c and qu. Each type also gets
        ' its own symbol image.
        Select Case TRF1_ter_tipo(ind)
            Case Tipo_Ter.coesivo
                pb_ter.Image = MideVan.Risorse.CaricaImmagine(MideVan.Risorse.NomeImmagine.simbolo_ter_coesivo)
                rb_ter_c.Visible = True
                rb_ter_cu.Visible = True
            Case Tipo_Ter.non_coesivo
                pb_ter.Image = MideVan.Risorse.CaricaImmagine(MideVan.Risorse.NomeImmagine.simbolo_ter_non_coesivo)
            Case Tipo_Ter.roccia
                pb_ter.Image = MideVan.Risorse.CaricaImmagine(MideVan.Risorse.NomeImmagine.simbolo_ter_roccia)
                rb_ter_c.Visible = True
                rb_ter_qu.Visible = True
        End Select
        ' The picture box background takes the soil's stored colour.
        pb_ter.BackColor = TRF1_ter_col(ind)
        ' The calculation-mode controls are updated last, after every field of this soil has been
        ' loaded.
        AggiornaModoCalcoloTer(ind)
    End Sub


#End Region


End Class
