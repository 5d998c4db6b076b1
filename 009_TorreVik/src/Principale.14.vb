' Holds the main form's handlers for editing project data. These cover the constraint list, the
' soil-type list, the wall elevation slices and the upper and lower section chosen for each slice,
' plus the widths of the side menu panels. Each list is a set of parallel arrays sharing one count
' (VINC1_num, TRF1_ter_num, ESG1_elev_conc_num), so a removal compacts every array before the
' count drops. Edits call BackUpCrea before touching the arrays, then refresh the lists, combos
' and drawing. m_icon holds the current slice, and while m_eventoff is True the section combo
' handlers ignore selection changes.
Imports MideVan
Imports IS_MideVanExtra
Imports IS_ProGeo
Imports System.Math
Imports IS_MideVanBase
Imports IS_Esterni
Imports IS_Geotecnica
Imports IS_Norme

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Variabili gestione form"

#End Region
#Region "Events Handlers"
#Region "Dati di progetto"

    ''' <summary>
    ''' Removes constraint ind by shifting each later entry of every VINC1 array down one slot, then
    ''' lowering VINC1_num. With VINC1_num = 4 and ind = 1, slots 1, 2 and 3 take the values from 2,
    ''' 3 and 4, and the count becomes 3.
    ''' </summary>
    Public Sub EliminaVincolo(ByVal ind As Integer)
        ' A negative index or the last index needs no shifting, because dropping the count alone
        ' hides the last entry.
        If ind < 0 Or ind = VINC1_num - 1 Then
            VINC1_num = VINC1_num - 1
        Else
            For inc As Integer = ind To VINC1_num - 1
                VINC1_tp_Rotaz(inc) = VINC1_tp_Rotaz(inc + 1)
                VINC1_tp_Rotaz_imp(inc) = VINC1_tp_Rotaz_imp(inc + 1)
                VINC1_tp_Trasl(inc) = VINC1_tp_Trasl(inc + 1)
                VINC1_tp_Trasl_imp(inc) = VINC1_tp_Trasl_imp(inc + 1)
                VINC1_tp_Trasl_rig(inc) = VINC1_tp_Trasl_rig(inc + 1)
                VINC1_quota(inc) = VINC1_quota(inc + 1)
                VINC1_desc(inc) = VINC1_desc(inc + 1)
            Next
            VINC1_num = VINC1_num - 1
        End If
    End Sub
    ''' <summary>
    ''' Appends a new soil type with fixed default parameters, refreshes the soil and layer lists,
    ''' and selects the new soil.
    ''' </summary>
    Public Sub AggiungiTerreno()

        ' At most 15 soil types are allowed, so further requests are silently ignored.
        If TRF1_ter_num >= 15 Then Return

        ' BackUpCrea runs before the count changes, so it sees the data as it was before the
        ' addition.
        BackUpCrea()
        TRF1_ter_num += 1

        ' Only the default description depends on the interface language: English, French, and
        ' Italian for any other code.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            TRF1_ter_desc(TRF1_ter_num - 1) = "Clay"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            TRF1_ter_desc(TRF1_ter_num - 1) = "Argile"
        Else
            TRF1_ter_desc(TRF1_ter_num - 1) = "Argilla"
        End If
        ' The new entry sits at index TRF1_ter_num - 1 because the count has already been raised;
        ' every soil array is filled in so no slot keeps leftover values.
        TRF1_ter_col(TRF1_ter_num - 1) = Drawing.Color.FromArgb(255, 255, 160, 66)
        TRF1_ter_tipo(TRF1_ter_num - 1) = Tipo_Ter.coesivo
        TRF1_ter_coe(TRF1_ter_num - 1) = 0
        TRF1_ter_phi(TRF1_ter_num - 1) = 28
        TRF1_ter_su(TRF1_ter_num - 1) = 0.8
        TRF1_ter_g_d(TRF1_ter_num - 1) = 0.0016
        TRF1_ter_g_s(TRF1_ter_num - 1) = 0.00195
        TRF1_ter_K(TRF1_ter_num - 1) = 1
        TRF1_ter_qu(TRF1_ter_num - 1) = 0
        TRF1_ter_G(TRF1_ter_num - 1) = 200
        TRF1_ter_p(TRF1_ter_num - 1) = 0.15
        TRF1_ter_k0(TRF1_ter_num - 1) = 0.44
        TRF1_ter_coe_si(TRF1_ter_num - 1) = False
        TRF1_ter_su_si(TRF1_ter_num - 1) = True
        TRF1_ter_qu_si(TRF1_ter_num - 1) = False
        AggiornaTerreno()
        ' per aggiornare la lista degli strati
        Dim st As Integer = cmb_str_libera.SelectedIndex
        AggiornaStratigrafia()
        ' Puts back the layer combo index saved before the refresh, so the user's layer selection
        ' survives it.
        cmb_str_libera.SelectedIndex = st
        cmb_ter_terreno.SelectedIndex = TRF1_ter_num - 1

    End Sub
    ''' <summary>
    ''' Deletes soil type ind after an optional confirmation, compacts the soil arrays, updates the
    ''' layers that used it and fixes both combo selections.
    ''' </summary>
    Public Sub EliminaTerreno(ByVal ind As Integer)
        ' The list never drops below one soil type.
        If TRF1_ter_num <= 1 Then Return

        ' A soil that is in use needs explicit confirmation, and answering No leaves everything
        ' unchanged.
        If TerrenoInUso_(ind) Then
            Dim scelta As DialogResult = DialogResult.No

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                scelta = MessageBox.Show("Soil type in use! Proceed with deletion? If ""yes"" the layers that are using this soil type will use the first soil type instead.", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                scelta = MessageBox.Show("Type de sol utilisé! Procéder à la suppression? Si "" oui "", les couches qui utilisent ce type de sol utiliseront plutôt le premier type de sol.", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                scelta = MessageBox.Show("Terreno in uso! Procedere con l'eliminazione? Se ""si"" agli strati che avevano questo tipo di terreno sarà assegnato il primo dell'elenco.", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            If scelta = DialogResult.No Then Return
        End If

        BackUpCrea()
        ' The removal works as in EliminaVincolo: a negative or last index only lowers the count,
        ' and any other index shifts every TRF1_ter array down one slot.
        If ind < 0 Or ind = TRF1_ter_num - 1 Then
            TRF1_ter_num = TRF1_ter_num - 1
        Else
            For inc As Integer = ind To TRF1_ter_num - 1
                TRF1_ter_col(inc) = TRF1_ter_col(inc + 1)
                TRF1_ter_desc(inc) = TRF1_ter_desc(inc + 1)
                TRF1_ter_tipo(inc) = TRF1_ter_tipo(inc + 1)
                TRF1_ter_coe(inc) = TRF1_ter_coe(inc + 1)
                TRF1_ter_phi(inc) = TRF1_ter_phi(inc + 1)
                TRF1_ter_su(inc) = TRF1_ter_su(inc + 1)
                TRF1_ter_g_d(inc) = TRF1_ter_g_d(inc + 1)
                TRF1_ter_g_s(inc) = TRF1_ter_g_s(inc + 1)
                TRF1_ter_K(inc) = TRF1_ter_K(inc + 1)
                TRF1_ter_qu(inc) = TRF1_ter_qu(inc + 1)
                TRF1_ter_G(inc) = TRF1_ter_G(inc + 1)
                TRF1_ter_p(inc) = TRF1_ter_p(inc + 1)
                TRF1_ter_k0(inc) = TRF1_ter_k0(inc + 1)
                TRF1_ter_coe_si(inc) = TRF1_ter_coe_si(inc + 1)
                TRF1_ter_su_si(inc) = TRF1_ter_su_si(inc + 1)
                TRF1_ter_qu_si(inc) = TRF1_ter_qu_si(inc + 1)
            Next
            TRF1_ter_num = TRF1_ter_num - 1
        End If
        AggiornaTerreno()
        ' RiassegnaTerrenoAgliStrati gets the removed index and runs only after the arrays are
        ' compacted and AggiornaTerreno has run.
        RiassegnaTerrenoAgliStrati(ind)
        ' per aggiornare la lista degli strati
        Dim st As Integer = cmb_str_libera.SelectedIndex
        AggiornaStratigrafia()
        cmb_str_libera.SelectedIndex = st

        ' ind is compared with the already lowered count. With 5 soils, deleting index 4 leaves 4
        ' and selects 3, while deleting index 2 selects 2, which now holds the soil that came
        ' after it.
        If ind < 0 Or ind = TRF1_ter_num Then
            cmb_ter_terreno.SelectedIndex = TRF1_ter_num - 1
        Else
            cmb_ter_terreno.SelectedIndex = ind
        End If

    End Sub
    ''' <summary>
    ''' Refills the slice combo with one localized label per slice, numbered from 1, and reselects
    ''' the current slice.
    ''' </summary>
    Public Sub AggiornaComboConci()

        cb_conci.Items.Clear()
        cb_conci.BeginUpdate()
        For inc As Integer = 0 To ESG1_elev_conc_num - 1
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                cb_conci.Items.Add(String.Format("slice {0}", inc + 1))
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                cb_conci.Items.Add(String.Format("partie {0}", inc + 1))
            Else
                cb_conci.Items.Add(String.Format("concio {0}", inc + 1))
            End If
        Next
        cb_conci.EndUpdate()
        Dim nv As Integer
        ' m_icon is clamped to the last slice. With m_icon = 6 and 4 slices, index 3 is selected,
        ' and with no slices the index becomes -1, which clears the selection.
        If m_icon >= ESG1_elev_conc_num Then
            nv = ESG1_elev_conc_num - 1
        Else
            nv = m_icon
        End If

        ' Unless m_eventoff is set, a changed index raises cb_conci_SelectedIndexChanged, which
        ' updates m_icon and redraws.
        cb_conci.SelectedIndex = nv

    End Sub
    ''' <summary>
    ''' Rebuilds both section combos with the indices 0 to se2_nro - 1 and selects the current
    ''' slice's stored sections, keeping the selection handlers quiet. It then refreshes the module
    ''' display.
    ''' </summary>
    Public Sub AggiornaComboSez()

        ' The caller's m_eventoff is remembered so a nested call does not turn suppression off
        ' early.
        Dim m_stato As Boolean = False
        If m_eventoff Then
            m_stato = True
        End If
        m_eventoff = True
        '=================
        'SEZIONI INFERIORI
        '=================
        cb_co_sezinf.Items.Clear()
        cb_co_sezinf.BeginUpdate()
        For inc As Integer = 0 To se2_nro - 1
            cb_co_sezinf.Items.Add(inc)
        Next
        cb_co_sezinf.EndUpdate()

        ' The stored lower section is capped at the last item. With a pointer of 7 and se2_nro =
        ' 5, item 4 is shown, and the stored value itself is not changed here.
        cb_co_sezinf.SelectedIndex = Min(ESG1_elev_punSez_inf(m_icon), cb_co_sezinf.Items.Count - 1)

        '==================
        'SEZIONI SUPERIORI
        '==================
        cb_co_sezsup.Items.Clear()
        cb_co_sezsup.BeginUpdate()
        For inc As Integer = 0 To se2_nro - 1
            cb_co_sezsup.Items.Add(inc)
        Next
        cb_co_sezsup.EndUpdate()

        ' m_eventoff is set above, so cb_co_sezsup_SelectedIndexChanged does not write the index
        ' back or rebuild the foundation here.
        cb_co_sezsup.SelectedIndex = Min(ESG1_elev_punSez_sup(m_icon), cb_co_sezsup.Items.Count - 1)

        ' m_eventoff is cleared only if it was clear on entry.
        If Not (m_stato) Then
            m_eventoff = False
        End If

        ' AggiornaModulo gets 0 when rb_opz_mod_tg is checked and 1 otherwise.
        If rb_opz_mod_tg.Checked Then
            AggiornaModulo(0)
        Else
            AggiornaModulo(1)
        End If

    End Sub
    ''' <summary>
    ''' Closes the dropdown panels, then pins each column panel to its parent's top-left corner at
    ''' the full client width. The Top/Left/Right anchor makes each panel keep stretching with later
    ''' resizes.
    ''' </summary>
    Public Sub RidefinisciLarghezzaMenu()
        CtrPanColonna_Muro.SuspendLayout()
        CtrTendinaMuro_Rivestimento.PanChiudi()
        CtrPanColonna_Muro.ResumeLayout()
        CtrPanTendinaCar_opz.PanChiudi()
        CtrTendinaMens_valle.PanChiudi()
        CtrPanTendinaTer_zone.PanChiudi()
        CtrPanTendinaTer_falda.PanChiudi()
        CtrTendinaTir_disp.PanChiudi()

        CtrPanColonna_Muro.Location = New Point(0, 0)
        CtrPanColonna_Muro.Width = CtrPanColonna_Muro.Parent.ClientRectangle.Width
        CtrPanColonna_Muro.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
        CtrPancolonna_terreno.Location = New Point(0, 0)
        CtrPancolonna_terreno.Width = CtrPancolonna_terreno.Parent.ClientRectangle.Width
        CtrPancolonna_terreno.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)

        CtrPancolonna_carichi.Location = New Point(0, 0)
        CtrPancolonna_carichi.Width = CtrPancolonna_carichi.Parent.ClientRectangle.Width
        CtrPancolonna_carichi.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)

        CtrPanColonna_Mens.Location = New Point(0, 0)
        CtrPanColonna_Mens.Width = CtrPanColonna_Mens.Parent.ClientRectangle.Width
        CtrPanColonna_Mens.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
        CtrPanColonna_dente.Location = New Point(0, 0)
        CtrPanColonna_dente.Width = CtrPanColonna_dente.Parent.ClientRectangle.Width
        CtrPanColonna_dente.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)

        CtrPanColonna_pali.Location = New Point(0, 0)
        CtrPanColonna_pali.Width = CtrPanColonna_pali.Parent.ClientRectangle.Width
        CtrPanColonna_pali.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
        CtrPanColonna_Tir.Location = New Point(0, 0)
        CtrPanColonna_Tir.Width = CtrPanColonna_Tir.Parent.ClientRectangle.Width
        CtrPanColonna_Tir.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)

        CtrPanColonna_opz.Location = New Point(0, 0)
        CtrPanColonna_opz.Width = CtrPancolonna_terreno.Parent.ClientRectangle.Width
        CtrPanColonna_opz.Anchor = (AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right)
    End Sub

#End Region

#Region "Elevazione,combobox conci e combobox sezioni"

    ''' <summary>
    ''' A negative index means there is no item to draw, so WinCtr.sez_drawitem is only called for
    ''' real items.
    ''' </summary>
    Private Sub cb_co_sezinf_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cb_co_sezinf.DrawItem
        If e.Index < 0 Then Return
        WinCtr.sez_drawitem(sender, e)
    End Sub
    Private Sub cb_co_sezsup_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles cb_co_sezsup.DrawItem
        If e.Index < 0 Then Return
        WinCtr.sez_drawitem(sender, e)
    End Sub
    ''' <summary>
    ''' Makes the selected slice current, rebuilds the section combos for it, loads its values into
    ''' the fields and redraws.
    ''' </summary>
    Private Sub cb_conci_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_conci.SelectedIndexChanged

        If m_eventoff Then Return
        m_icon = cb_conci.SelectedIndex

        ' The section combos are rebuilt under suppression before AssegnaValoriConcio sets their
        ' indices from the new slice.
        AggiornaComboSez()

        AssegnaValoriConcio(m_icon)

        ' RidisegnaTutto runs with CadSospendiDisegno set to True, and the flag is cleared right
        ' after.
        cad_principale.CadSospendiDisegno = True
        RidisegnaTutto()
        cad_principale.CadSospendiDisegno = False

    End Sub
    ''' <summary>
    ''' Copies slice icon's height, its y1 and y2 values and its two section pointers into the edit
    ''' fields and the section combos.
    ''' </summary>
    Private Sub AssegnaValoriConcio(ByVal icon As Integer)

        c_muro_hc.NumValore = ESG1_elev_conc_h(icon)
        c_muro_d1.NumValore = ESG1_elev_conc_y1(icon)
        c_muro_d2.NumValore = ESG1_elev_conc_y2(icon)

        cb_co_sezinf.SelectedIndex = ESG1_elev_punSez_inf(icon)
        cb_co_sezsup.SelectedIndex = ESG1_elev_punSez_sup(icon)
    End Sub
    Private Sub cb_co_sezsup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_co_sezsup.SelectedIndexChanged
        If m_eventoff Then Return

        ' The pointer is stored before ImpostaFondazione runs, so the foundation is rebuilt from
        ' the new section.
        ESG1_elev_punSez_sup(m_icon) = cb_co_sezsup.SelectedIndex

        Call ImpostaFondazione()
        AggiornaDatiFond()
        RidisegnaTutto()

    End Sub
    ''' <summary>
    ''' Mirrors the upper-section handler for the lower section of the current slice.
    ''' </summary>
    Private Sub cb_co_sezinf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_co_sezinf.SelectedIndexChanged
        If m_eventoff Then Return

        ESG1_elev_punSez_inf(m_icon) = cb_co_sezinf.SelectedIndex

        Call ImpostaFondazione()
        AggiornaDatiFond()

        RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' Adds a slice through co3_aggiungi_concio_sotto, blocked in demo mode and capped at 15
    ''' slices. It then rebuilds the foundation and combos and selects the last slice.
    ''' </summary>
    Private Sub bt_conci_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_conci_agg.Click
        If g_dp.DemoAttiva Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        End If
        If ESG1_elev_conc_num = 15 Then Return

        ' The backup is taken before the slice arrays change.
        BackUpCrea()
        co3_aggiungi_concio_sotto(False)

        ImpostaFondazione()
        AggiornaDatiFond()

        ' The section combos are refreshed before the slice combo, while m_icon still refers to
        ' the slice that was current.
        AggiornaComboSez()
        AggiornaComboConci()  'la selezionechanged invalida...
        ' Selecting the last index raises cb_conci_SelectedIndexChanged if the index changes,
        ' which moves m_icon and redraws.
        cb_conci.SelectedIndex = ESG1_elev_conc_num - 1
        cad_principale.CadVistaOttimizza()

        BottoneCalcolaVisibile(True)

    End Sub

#End Region
#End Region
End Class
