' Rebuilds the main CAD drawing of the wall from the current model data and from the
' display-option tree, and handles the form events that edit wall segments, change alignment,
' delete a segment or start interactive functions. RidisegnaTutto is the shared end point: each
' edit handler first calls BackUpCrea, then changes the ESG1_ arrays, recomputes the foundation
' and then redraws. The drawing covers section, plan and elevation views, each built from the same
' segment, foundation, pile, key and anchor data. Shared form state, chiefly the selected segment
' index m_icon and the event guard m_eventoff, decides what is highlighted and whether a redraw
' runs.
Imports MideVan
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    Public Sub RidisegnaTutto()
        ' Wall geometry and soil profiles are recomputed before the drawing is cleared, so every
        ' Disegna call below reads up-to-date data.
        AggiornaGeometriaMuro()
        AggiornaTerrenoProfili()
        ' Drawing is suspended while all entities are added and only resumed near the end, so the
        ' control refreshes once for the whole rebuild rather than once per entity.
        cad_principale.CadSospendiDisegno = True
        cad_principale.CadSvuotaLivelliEStili()
        ' Layers and styles are emptied and then recreated here, which must happen before any
        ' CadLivelli.Attiva call below selects a layer by name.
        PreparaTuttiILayerDelMinicad(cad_principale.CadDisegno)
        Dim zmin_tot As Double
        Dim zmax_tot As Double
        '-----architettura muro
        If cb_vis_sezione.Checked Then
            ' Each part of the wall is drawn only when its node and every parent node in cb_albero
            ' are checked, so unchecking a parent hides all of its children whatever their own
            ' state.
            If cb_albero.Nodes("Muro").Checked Then
                cad_principale.CadLivelli.Attiva("Muro")
                'conci
                If cb_albero.Nodes("Muro").Nodes("Conci").Checked Then
                    cad_principale.CadLivelli.Attiva("Conci")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    Dim flag_concio_attivo As Boolean
                    ' Segments are drawn in index order, and only the one whose index equals
                    ' m_icon is flagged as active, so the segment selected in the editor is the
                    ' one highlighted.
                    For i As Integer = 0 To (ESG1_elev_conc_num - 1)
                        flag_concio_attivo = False
                        If i = m_icon Then flag_concio_attivo = True
                        DisegnaConcio(cad_principale.CadDisegno, i, tipo_dep, cb_albero.Nodes("Armatura").Checked, cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Vertici").Checked, flag_concio_attivo)
                    Next
                    ' The cladding needs both the tree option and the model flag ESG1_riv_si; the
                    ' same rule of tree option plus model flag applies to piles, key and anchors
                    ' below.
                    If cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Rivestimento").Checked And ESG1_riv_si Then
                        cad_principale.CadLivelli.Attiva("Rivestimento")
                        DisegnaRivestimento(cad_principale.CadDisegno, False, False)
                    End If
                End If
                'fondazione
                If cb_albero.Nodes("Muro").Nodes("Fondazione").Checked Then
                    cad_principale.CadLivelli.Attiva("Fondazione")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    Dim flag_elevazione_attiva As Boolean = False
                    DisegnaFondazione(cad_principale.CadDisegno, tipo_dep, cb_albero.Nodes("Armatura").Checked, False, False, f_q_nom)
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Checked And ESG1_pali_si Then
                        cad_principale.CadLivelli.Attiva("Pali")
                        For i As Integer = 0 To (ESG1_pali_num - 1)
                            DisegnaPalo(cad_principale.CadDisegno, i, cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Nodes("Etichette_pal").Checked, g_dp.CodiceLingua)
                        Next
                    End If
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Checked And ESG1_dent_si Then
                        cad_principale.CadLivelli.Attiva("Dente")
                        DisegnaDente(cad_principale.CadDisegno, cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Nodes("Etichetta").Checked, False, g_dp.CodiceLingua)
                    End If
                End If
                'tiranti
                If cb_albero.Nodes("Muro").Nodes("Tiranti").Checked Then
                    cad_principale.CadLivelli.Attiva("Tiranti")
                    If ESG1_tirt_si Then
                        For i As Integer = 0 To (ESG1_tirt_num - 1)
                            DisegnaTirante(cad_principale.CadDisegno, i, cb_albero.Nodes("Muro").Nodes("Tiranti").Nodes("Etichette_tir").Checked, g_dp.CodiceLingua)
                        Next
                    End If
                    ' Constraints are drawn under the anchors node and reuse the anchor label
                    ' option.
                    If VINC1_Si Then
                        For i As Integer = 0 To (VINC1_num - 1)
                            DisegnaVincolo(cad_principale.CadDisegno, i, cb_albero.Nodes("Muro").Nodes("Tiranti").Nodes("Etichette_tir").Checked, g_dp.CodiceLingua)
                        Next
                    End If
                End If
                If cb_albero.Nodes("Muro").Nodes("Tiranti").Checked Then
                End If
            End If
        End If
        ' These two circles of radius 4 are added outside every checkbox branch, so they appear in
        ' each redraw whatever the display options are.
        cad_principale.CadAggiungiCerchio(TRF1_ptAncrg_M_n, 4, "", Color.Orange)
        cad_principale.CadAggiungiCerchio(TRF1_ptAncrg_V_n, 4, "", Color.CornflowerBlue)
        '-----------------------FINE MURO SEZIONE----------------------
        '-----------------------TERRENO TUTTO----------------------
        If cb_albero.Nodes("Terreno").Checked Then
            ' The soil is drawn with its hatch, vertex, value, label and water-table options taken
            ' from the tree; the trailing arguments are fixed for this main view.
            DisegnaTerreno(cad_principale.CadDisegno, _
                           cb_albero.Nodes("Terreno").Nodes("Retini").Checked, _
                           cb_albero.Nodes("Terreno").Nodes("Vertici_prf").Checked, _
                           cb_albero.Nodes("Terreno").Nodes("Vertici_prf").Nodes("Valori_prf").Checked, _
                           cb_albero.Nodes("Terreno").Nodes("Etichette_ter").Checked, _
                           cb_albero.Nodes("Terreno").Nodes("Falda").Checked, True, g_dp.CodiceLingua, -1)
        End If
        If cb_albero.Nodes("Carichi").Checked Then
            If cb_albero.Nodes("Carichi").Nodes("sul Terreno").Checked Then
                cad_principale.CadLivelli.Attiva("Carichi")
                DisegnaCarichi(cad_principale.CadDisegno, cb_albero.Nodes("Carichi").Nodes("sul Terreno").Nodes("Valori_car").Checked, g_dp.CodiceLingua)
            End If
        End If
        '----------------------------FINE TERRENO
        '-----------------------CENTRI--------------
        If cb_albero.Nodes("Centri").Checked Then
            cad_principale.CadLivelli.Attiva("StabCentri")
            Disegna_magliaCentri(cad_principale.CadDisegno, False)
        End If
        '-----------------------FINE CENTRI---------
        '-----------------------RISULTATI--------------
        If cb_RIS.Checked Then
            ' Results are only overlaid when their panel is enabled, so ticking cb_RIS alone has
            ' no effect before results exist.
            If p_vis_ris.Enabled Then
                Visualizza_RIS()
            End If
        End If
        '-----------------------FINE RISULTATI---------

        If cb_vis_pianta.Checked Then
            ' The plan view reuses the same tree options as the section view but places each item
            ' at the level found by adding the top segment height to mu3_z_minima_interesse_();
            ' this indexes ESG1_elev_conc_h at ESG1_elev_conc_num - 1, so at least one segment
            ' must exist.
            If cb_albero.Nodes("Muro").Checked Then
                'tiranti--------

                If cb_albero.Nodes("Muro").Nodes("Tiranti").Checked And ESG1_tirt_si Then
                    cad_principale.CadLivelli.Attiva("Tiranti")
                    For i As Integer = 0 To (ESG1_tirt_num - 1)
                        DisegnaTirante_Pianta(cad_principale.CadDisegno, i, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                    Next
                End If
                'fondazione
                If cb_albero.Nodes("Muro").Nodes("Fondazione").Checked Then
                    ' In plan, piles are drawn before the foundation and the key before the
                    ' segments, and segments run from the top index down to 0.
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Checked And ESG1_pali_si Then
                        cad_principale.CadLivelli.Attiva("Pali_p")
                        For i As Integer = 0 To (ESG1_pali_num - 1)
                            DisegnaPalo_Pianta(cad_principale.CadDisegno, i, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                        Next
                    End If
                    cad_principale.CadLivelli.Attiva("Fondazione")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    DisegnaFondazione_Pianta(cad_principale.CadDisegno, tipo_dep, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Checked And ESG1_dent_si Then
                        cad_principale.CadLivelli.Attiva("Dente_p")
                        DisegnaDente_Pianta(cad_principale.CadDisegno, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1))
                    End If
                End If
                'conci
                If cb_albero.Nodes("Muro").Nodes("Conci").Checked Then
                    cad_principale.CadLivelli.Attiva("Conci_pianta")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    ' Segments are drawn in reverse order, from the top one down to the first.
                    For i As Integer = (ESG1_elev_conc_num - 1) To 0 Step -1
                        DisegnaConcio_Pianta(cad_principale.CadDisegno, i, tipo_dep, 0, mu3_z_minima_interesse_() + ESG1_elev_conc_h(ESG1_elev_conc_num - 1), False)
                    Next
                End If
            End If
        End If
        ' The elevation view uses as its horizontal reference the x of the last vertex of the
        ' poldb_prfM profile, so that profile must have at least one vertex when this view is
        ' ticked.
        If cb_vis_prospetto.Checked Then
            If cb_albero.Nodes("Muro").Checked Then
                'tiranti--------

                If cb_albero.Nodes("Muro").Nodes("Tiranti").Checked And ESG1_tirt_si Then
                    cad_principale.CadLivelli.Attiva("Tiranti")
                    For i As Integer = 0 To (ESG1_tirt_num - 1)
                        DisegnaTirante_Prospetto(cad_principale.CadDisegno, i, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
                    Next
                End If
                'fondazione
                If cb_albero.Nodes("Muro").Nodes("Fondazione").Checked Then
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Checked And ESG1_pali_si Then
                        cad_principale.CadLivelli.Attiva("Pali")
                        'ordina pali lungo y
                        Dim vordine As New SDaTVector(Of GenCoppiaStr(Of Integer, Double))(ESG1_pali_num)
                        For k As Integer = 0 To ESG1_pali_num - 1
                            vordine(k) = New GenCoppiaStr(Of Integer, Double)(k, ESG1_pali_dst_F(k))
                        Next
                        ' For example, distances 0.5, 2.0 and 1.2 for piles 0, 1 and 2 give the
                        ' order 1, 2, 0 if the comparer sorts the distance from largest to
                        ' smallest.
                        vordine.Ordina(New GenCoppiaStr(Of Integer, Double).ConfrontaPerEle2Decr)
                        For j As Integer = 0 To (ESG1_pali_num - 1)
                            DisegnaPalo_Prospetto(cad_principale.CadDisegno, vordine(j).Ele1, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
                        Next
                    End If
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Checked And ESG1_dent_si Then
                        cad_principale.CadLivelli.Attiva("Dente_p")
                        DisegnaDente_Prospetto(cad_principale.CadDisegno, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x)
                    End If
                    cad_principale.CadLivelli.Attiva("Fondazione")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    DisegnaFondazione_Prospetto(cad_principale.CadDisegno, tipo_dep, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x, 0)
                End If
                'conci
                If cb_albero.Nodes("Muro").Nodes("Conci").Checked Then
                    cad_principale.CadLivelli.Attiva("Conci")
                    Dim tipo_dep As Tipo_Disegno
                    If cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked Then
                        tipo_dep = Tipo_Disegno.TecnicoQuotato
                    Else
                        tipo_dep = Tipo_Disegno.Standard
                    End If
                    For i As Integer = (ESG1_elev_conc_num - 1) To 0 Step -1
                        DisegnaConcio_Prospetto(cad_principale.CadDisegno, i, tipo_dep, poldb_prfM.Vertice(poldb_prfM.NumVertici - 1).x, 0)
                    Next
                End If
            End If
        End If
        '-----------------------ARMATURA-----------------------------
        If cb_albero.Nodes("Armatura").Checked Then
            ' Reinforcement is drawn in a separate pass after all views, using fe_vert and
            ' fe_i_vert with the exploded, dimension and group options from the tree.
            DisegnaFerri(cad_principale.CadDisegno, _
                         cb_albero.Nodes("Armatura").Nodes("Esplosi").Checked, _
                         cb_albero.Nodes("Armatura").Nodes("Quote_arm").Checked, _
                         fe_vert, fe_i_vert, cb_albero.Nodes("Armatura").Nodes("Quote_arm").Nodes("Gruppi").Checked, -1, False)
        End If
        ' Node markers are switched all on or all off to match the CadNodiAttivi flag, since the
        ' rebuild created new entities.
        If cad_principale.CadNodiAttivi Then cad_principale.CadNodiAttivaTutti() Else cad_principale.CadNodiAttivaNessuno()
        ' Resuming drawing here makes everything added since the start of the method appear
        ' together.
        cad_principale.CadSospendiDisegno = False
        ' The 3D window is only refreshed when it has been opened, using its numeric control value
        ' converted to Integer.
        If Not (of_Vista3D Is Nothing) Then
            of_Vista3D.Ridisegna3D(CInt(of_Vista3D.c_nm.NumValore))
        End If

        ' The overall z range of the model is compared with ESG1_intmod_val; the warning label is
        ' shown only when the spread between the two extremes exceeds that value.
        co3_estremi_z_tot(zmin_tot, zmax_tot)
        If Math.Abs(zmin_tot - zmax_tot) > ESG1_intmod_val Then
            lb_attenzione.Visible = True
        Else
            lb_attenzione.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Each segment height must stay at least 5 above the previous segment's height and at least 5
    ''' below the next one's; the first segment's lower bound is 5 and the last segment has no upper
    ''' bound.
    ''' </summary>
    Private Sub c_muro_hc_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_hc.ISNumTextChanging
        ' In demo mode the edit is refused with a message in English or French when CodiceLingua
        ' matches "en" or "fr" ignoring case, and in Italian otherwise.
        If g_dp.DemoAttiva Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            e.ConsentiModifica = False
            Exit Sub
        End If
        If m_icon = 0 Then
            If e.ValoreNuovo < 5 Then e.ConsentiModifica = False : Exit Sub
        Else
            ' For example, with heights 100, 250 and 400 and m_icon = 1, the accepted values run
            ' from 105 to 395; 104 or 396 is refused and the stored value stays unchanged.
            If e.ValoreNuovo < ESG1_elev_conc_h(m_icon - 1) + 5 Then e.ConsentiModifica = False : Exit Sub
        End If
        If m_icon < ESG1_elev_conc_num - 1 Then
            If e.ValoreNuovo > ESG1_elev_conc_h(m_icon + 1) - 5 Then e.ConsentiModifica = False : Exit Sub
        End If
        ' The backup is taken before the array is written, so it holds the state from before this
        ' edit.
        BackUpCrea()
        ESG1_elev_conc_h(m_icon) = e.ValoreNuovo
        ' The foundation is recomputed from the new height before its input fields are refreshed
        ' and the drawing is rebuilt.
        ImpostaFondazione()
        e.ConsentiModifica = True
        AggiornaDatiFond()
        RidisegnaTutto()
        ' Any accepted geometry change shows the calculate button, since earlier results no longer
        ' match the model.
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' This writes the value straight into ESG1_elev_conc_y1 for the selected segment; unlike the
    ''' height handler, no demo or range check is made.
    ''' </summary>
    Private Sub c_muro_d1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_d1.ISNumTextChanging
        BackUpCrea()
        ESG1_elev_conc_y1(m_icon) = e.ValoreNuovo
        ImpostaFondazione()
        e.ConsentiModifica = True
        AggiornaDatiFond()
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same sequence as the y1 handler, applied to ESG1_elev_conc_y2 of the selected segment.
    ''' </summary>
    Private Sub c_muro_d2_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_d2.ISNumTextChanging
        BackUpCrea()
        ESG1_elev_conc_y2(m_icon) = e.ValoreNuovo
        ImpostaFondazione()
        e.ConsentiModifica = True
        AggiornaDatiFond()
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Upstream and downstream alignment both enable the single offset field and disable the two
    ''' per-side fields; any other choice sets a_niente and reverses which fields are enabled.
    ''' </summary>
    Public Sub AggiornaAllineamento()
        If rb_all_amonte.Checked Then
            ESG1_elev_filo_tipo = Tipo_Filo.a_monte
            c_muro_dy.Enabled = True
            c_muro_d1.Enabled = False
            c_muro_d2.Enabled = False
        ElseIf rb_all_avalle.Checked Then
            ESG1_elev_filo_tipo = Tipo_Filo.a_valle
            c_muro_dy.Enabled = True
            c_muro_d1.Enabled = False
            c_muro_d2.Enabled = False
        Else
            ESG1_elev_filo_tipo = Tipo_Filo.a_niente
            c_muro_dy.Enabled = False
            c_muro_d1.Enabled = True
            c_muro_d2.Enabled = True
        End If
        ' When m_eventoff is set, the enum and field states are still updated, but the redraw is
        ' skipped.
        If Not m_eventoff Then RidisegnaTutto()
    End Sub

	Private Sub bt_conci_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_conci_elim.Click
		BackUpCrea()
		' After deletion m_icon is clamped to the new last index; for example, with 3 segments and
		' index 2 deleted, 2 segments remain and m_icon becomes 1.
		co3_elimina_concio(m_icon)
		If m_icon > ESG1_elev_conc_num - 1 Then m_icon = ESG1_elev_conc_num - 1
        ImpostaFondazione()
        AggiornaDatiFond()
		' Both combo boxes are refilled from the reduced data before the selection is restored to
		' m_icon, so the index is valid for the new list.
		AggiornaComboSez()
		AggiornaComboConci()
		cb_conci.SelectedIndex  = m_icon
        BottoneCalcolaVisibile(True)
	End Sub

	Private Sub ZoomFinestraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomFinestraToolStripMenuItem.Click
		' Starts the interactive window zoom, which works with the scratch variables cleared by
		' AzzeraVariabiliTemporanee.
		FunzAvvia(Principale.NumeroFunzione.Zoom_Finestra)
	End Sub
	Private Sub MisuraDistanzaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MisuraDistanzaToolStripMenuItem.Click
		' Starts the interactive distance measurement, which relies on the same scratch variables
		' as window zoom.
		FunzAvvia(Principale.NumeroFunzione.Misura_Distanza)
	End Sub

	'-------------------VARIABILI DI FUNZIONI-----------------------
    ''' <summary>
    ''' Clears the scratch state used by the interactive functions, such as window zoom and distance
    ''' measuring. f_pun must already exist, because Svuota is called on it. f_q_nom is not reset
    ''' here.
    ''' </summary>
    Public Sub AzzeraVariabiliTemporanee()
        f_indat = 0
        f_pun.Svuota()
        f_d0 = 0
        f_d1 = 0
        f_i0 = 0
        f_i1 = 0
        f_str = ""
    End Sub
End Class
