' Builds a reinforced-concrete wall from one of several preset templates chosen in the MacroStr
' dialog, then cleans up and refreshes the form. Each template appends cross-sections through the
' se3_ routines, taking se2_nro - 1 as the index of the section just added. It stores those
' indices as the top (punSez_sup) and bottom (punSez_inf) section of each concrete segment in the
' shared ESG1_ fields. Section cleanup and the full refresh and redraw always run after the
' template is applied. The file also wires a lazily created visualisation window and a button that
' starts the profile-point function.
Imports MideVan.Calcoli
Imports MideVan.Risorse
Imports MideVan.I3D
Imports MideVan.Estern
Imports MideVan.Norme
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Nothing changes unless the dialog returns OK. f.m_ind selects the template. Every case sets
	''' the wall type to Tipo_Muro.a_ca and copies the dialog's mod value into ESG1_intmod_val.
	''' </summary>
	Private Sub CreazioneAutomaticaTipoMuroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreazioneAutomaticaTipoMuroToolStripMenuItem.Click
		Dim f As New MacroStr
		If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			Select Case f.m_ind
				Case 0
					' Single segment built from two rectangular sections: the first becomes the
					' segment's top and the second its bottom.
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 1
					ESG1_elev_conc_h(0) = f.m_0_1_h
					' For each section the order is the same: append it, set its dimensions, call
					' se3_sezione_limiti, then read se2_nro - 1 as its index. Reading the index
					' before the append would point at the previous section.
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_0_1_A0, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_0_1_B0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_0_1_A1, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_0_1_B1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					ESG1_intmod_val = f.m_0_1_mod
				Case 1
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 2
					ESG1_elev_conc_h(0) = f.m_0_h0
					' ESG1_elev_conc_h holds cumulative heights. With h0 = 2 and h1 = 1.5, segment
					' 1 ends at 3.5.
					ESG1_elev_conc_h(1) = f.m_0_h0 + f.m_0_h1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_0_A0, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_0_B0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_0_A1, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_0_B1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					' The middle section is shared. It is the bottom of segment 0 and also the top
					' of segment 1, so three sections describe two segments.
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					ESG1_elev_punSez_sup(1) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_0_A2, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_0_B2, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(1) = se2_nro - 1
					ESG1_intmod_val = f.m_0_mod
				Case 2
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 1
					ESG1_elev_conc_h(0) = f.m_1_h
					' Same two-section layout as case 0, using symmetric T sections with five
					' dimensions a to e. This case also checks the valle alignment radio button.
					se3_aggiungi_sezione(FormaSezione.T_Simmetrica)
					se3_qs_tsi_a_imp(f.m_1_A0, se2_nro - 1, 0)
					se3_qs_tsi_b_imp(f.m_1_B0, se2_nro - 1, 0)
					se3_qs_tsi_c_imp(f.m_1_C0, se2_nro - 1, 0)
					se3_qs_tsi_d_imp(f.m_1_D0, se2_nro - 1, 0)
					se3_qs_tsi_e_imp(f.m_1_E0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Simmetrica)
					se3_qs_tsi_a_imp(f.m_1_A1, se2_nro - 1, 0)
					se3_qs_tsi_b_imp(f.m_1_B1, se2_nro - 1, 0)
					se3_qs_tsi_c_imp(f.m_1_C1, se2_nro - 1, 0)
					se3_qs_tsi_d_imp(f.m_1_D1, se2_nro - 1, 0)
					se3_qs_tsi_e_imp(f.m_1_E1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					rb_all_avalle.Checked = True
					ESG1_intmod_val = f.m_1_mod
				Case 3
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 1
					ESG1_elev_conc_h(0) = f.m_2_h
					' Uses inverted symmetric T sections and checks the monte radio button
					' instead.
					se3_aggiungi_sezione(FormaSezione.T_Rovescia_Simmetrica)
					se3_qs_trosi_a_imp(f.m_2_A0, se2_nro - 1, 0)
					se3_qs_trosi_b_imp(f.m_2_B0, se2_nro - 1, 0)
					se3_qs_trosi_c_imp(f.m_2_C0, se2_nro - 1, 0)
					se3_qs_trosi_d_imp(f.m_2_D0, se2_nro - 1, 0)
					se3_qs_trosi_e_imp(f.m_2_E0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Rovescia_Simmetrica)
					se3_qs_trosi_a_imp(f.m_2_A1, se2_nro - 1, 0)
					se3_qs_trosi_b_imp(f.m_2_B1, se2_nro - 1, 0)
					se3_qs_trosi_c_imp(f.m_2_C1, se2_nro - 1, 0)
					se3_qs_trosi_d_imp(f.m_2_D1, se2_nro - 1, 0)
					se3_qs_trosi_e_imp(f.m_2_E1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					rb_all_amonte.Checked = True
					ESG1_intmod_val = f.m_2_mod
				Case 4
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 2
					ESG1_elev_conc_h(0) = f.m_3_h0
					' Unlike case 1, the two segments do not share a section. Segment 0 uses two
					' rectangles and segment 1 uses two symmetric T sections, so four sections are
					' appended.
					ESG1_elev_conc_h(1) = f.m_3_h1 + f.m_3_h0
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_3_A0, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_3_B0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_3_A1, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_3_B1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Simmetrica)
					se3_qs_tsi_a_imp(f.m_3_A2, se2_nro - 1, 0)
					se3_qs_tsi_b_imp(f.m_3_B2, se2_nro - 1, 0)
					se3_qs_tsi_c_imp(f.m_3_C2, se2_nro - 1, 0)
					se3_qs_tsi_d_imp(f.m_3_D2, se2_nro - 1, 0)
					se3_qs_tsi_e_imp(f.m_3_E2, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(1) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Simmetrica)
					se3_qs_tsi_a_imp(f.m_3_A3, se2_nro - 1, 0)
					se3_qs_tsi_b_imp(f.m_3_B3, se2_nro - 1, 0)
					se3_qs_tsi_c_imp(f.m_3_C3, se2_nro - 1, 0)
					se3_qs_tsi_d_imp(f.m_3_D3, se2_nro - 1, 0)
					se3_qs_tsi_e_imp(f.m_3_E3, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(1) = se2_nro - 1
					rb_all_avalle.Checked = True
					ESG1_intmod_val = f.m_3_mod
				Case 5
					ESG1_tipo = Tipo_Muro.a_ca
					ESG1_elev_conc_num = 2
					ESG1_elev_conc_h(0) = f.m_5_h0
					' Like case 4, but the upper segment uses inverted T sections.
					ESG1_elev_conc_h(1) = f.m_5_h1 + f.m_5_h0
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_5_A0, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_5_B0, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.Rettangolare)
					se3_qs_rett_a_imp(f.m_5_A1, se2_nro - 1, 0)
					se3_qs_rett_b_imp(f.m_5_B1, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(0) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Rovescia_Simmetrica)
					se3_qs_trosi_a_imp(f.m_5_A2, se2_nro - 1, 0)
					se3_qs_trosi_b_imp(f.m_5_B2, se2_nro - 1, 0)
					se3_qs_trosi_c_imp(f.m_5_C2, se2_nro - 1, 0)
					se3_qs_trosi_d_imp(f.m_5_D2, se2_nro - 1, 0)
					se3_qs_trosi_e_imp(f.m_5_E2, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_sup(1) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Rovescia_Simmetrica)
					se3_qs_trosi_a_imp(f.m_5_A3, se2_nro - 1, 0)
					se3_qs_trosi_b_imp(f.m_5_B3, se2_nro - 1, 0)
					se3_qs_trosi_c_imp(f.m_5_C3, se2_nro - 1, 0)
					se3_qs_trosi_d_imp(f.m_5_D3, se2_nro - 1, 0)
					se3_qs_trosi_e_imp(f.m_5_E3, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(1) = se2_nro - 1
					rb_all_avalle.Checked = True
					ESG1_intmod_val = f.m_5_mod
				Case 6
					ESG1_tipo = Tipo_Muro.a_ca
					' The lower rectangular segment exists only when m_4_h0 is positive. Both of
					' its rectangles take their b dimension from the shared m_4_B.
					If f.m_4_h0 > 0 Then
						ESG1_elev_conc_num = 2
						ESG1_elev_conc_h(0) = f.m_4_h0
						ESG1_elev_conc_h(1) = f.m_4_h1 + f.m_4_h0
						se3_aggiungi_sezione(FormaSezione.Rettangolare)
						se3_qs_rett_a_imp(f.m_4_A0, se2_nro - 1, 0)
						se3_qs_rett_b_imp(f.m_4_B, se2_nro - 1, 0)
						se3_sezione_limiti(se2_nro - 1, "")
						ESG1_elev_punSez_sup(0) = se2_nro - 1
						se3_aggiungi_sezione(FormaSezione.Rettangolare)
						se3_qs_rett_a_imp(f.m_4_A1, se2_nro - 1, 0)
						se3_qs_rett_b_imp(f.m_4_B, se2_nro - 1, 0)
						se3_sezione_limiti(se2_nro - 1, "")
						ESG1_elev_punSez_inf(0) = se2_nro - 1
					Else
						' With no lower segment, the double-T segment is the only one and its
						' height is m_4_h1 alone, not a cumulative sum.
						ESG1_elev_conc_num = 1
						ESG1_elev_conc_h(0) = f.m_4_h1
					End If
					se3_aggiungi_sezione(FormaSezione.T_Doppia_Simmetrica)
					se3_qs_tdosi_a_imp(f.m_4_A2, se2_nro - 1, 0)
					se3_qs_tdosi_b_imp(f.m_4_B2, se2_nro - 1, 0)
					se3_qs_tdosi_c_imp(f.m_4_C2, se2_nro - 1, 0)
					se3_qs_tdosi_d_imp(f.m_4_D2, se2_nro - 1, 0)
					' Dimension e of both double-T sections also comes from m_4_B, so its value
					' matches the rectangles' b.
					se3_qs_tdosi_e_imp(f.m_4_B, se2_nro - 1, 0)
					se3_qs_tdosi_f_imp(f.m_4_F2, se2_nro - 1, 0)
					se3_qs_tdosi_g_imp(f.m_4_G2, se2_nro - 1, 0)
					se3_qs_tdosi_h_imp(f.m_4_H2, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					' ESG1_elev_conc_num - 1 places the double-T pair in segment 1 when the lower
					' segment exists, and in segment 0 otherwise.
					ESG1_elev_punSez_sup(ESG1_elev_conc_num - 1) = se2_nro - 1
					se3_aggiungi_sezione(FormaSezione.T_Doppia_Simmetrica)
					se3_qs_tdosi_a_imp(f.m_4_A3, se2_nro - 1, 0)
					se3_qs_tdosi_b_imp(f.m_4_B3, se2_nro - 1, 0)
					se3_qs_tdosi_c_imp(f.m_4_C3, se2_nro - 1, 0)
					se3_qs_tdosi_d_imp(f.m_4_D3, se2_nro - 1, 0)
					se3_qs_tdosi_e_imp(f.m_4_B, se2_nro - 1, 0)
					se3_qs_tdosi_f_imp(f.m_4_F3, se2_nro - 1, 0)
					se3_qs_tdosi_g_imp(f.m_4_G3, se2_nro - 1, 0)
					se3_qs_tdosi_h_imp(f.m_4_H3, se2_nro - 1, 0)
					se3_sezione_limiti(se2_nro - 1, "")
					ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1) = se2_nro - 1
					rb_all_avalle.Checked = True
					ESG1_intmod_val = f.m_4_mod
					' The horizontal offset comes from the top cumulative height and the angle
					' m_4_ncl in degrees. A height of 3 at 10 degrees gives -3 × sin(10°) ≈ -0.52.
					' The value is then shown in c_muro_dy.
					ESG1_elev_filo_deltay = -ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * Math.Sin(f.m_4_ncl * Math.PI / 180)
					c_muro_dy.NumValore = ESG1_elev_filo_deltay
				Case Else
					' Any other index only makes the calculate button visible. The cleanup and
					' refresh below still run.
					BottoneCalcolaVisibile(True)
			End Select
			' Duplicate sections are always merged. Unused sections are deleted only when the
			' dialog's m_agg flag is false.
			co3_elimina_sezioni_duplicate()
			If Not f.m_agg Then co3_elimina_sezioni_inutilizzate()
			AggiornaTutto()
			AggiornaAllineamento()
			' Sets every valle profile point's z to the same value, cp2_cz(4, 0). That value is
			' read after AggiornaTutto and AggiornaAllineamento have run. The grid is then
			' refreshed so it shows these z values.
			For i = 0 To TRF1_prf_V_num - 1
				TRF1_prf_V_z(i) = cp2_cz(4, 0)
			Next
			AggiornaGriliaPrfValle()
			RidisegnaTutto()
			Visuali(0)
		End If
	End Sub


	''' <summary>
	''' Creates the Menu_Vis window on first use, gives it a back-reference to this form and makes
	''' this form its owner. Later clicks reuse the same instance and just show it again.
	''' </summary>
	Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
		If of_Menu_Vis Is Nothing Then
			of_Menu_Vis = New Menu_Vis
			of_Menu_Vis.FormPrincipale = Me
			AddOwnedForm(of_Menu_Vis)
		End If
		of_Menu_Vis.Show()
	End Sub

	''' <summary>
	''' Starts the interactive function that adds points to the profiles.
	''' </summary>
	Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
		FunzAvvia(NumeroFunzione.Aggiungi_Punti_Profili)
	End Sub
	Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		FunzAvvia(NumeroFunzione.Aggiungi_Punti_Profili)
	End Sub

End Class
