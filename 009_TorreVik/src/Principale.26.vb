' Event handlers for the main form's numeric input controls, buttons and vertex grids. Most
' numeric handlers follow one pattern: check the proposed value in e.ValoreNuovo, set
' e.ConsentiModifica to accept or reject it, and write an accepted value into shared form-level
' fields or arrays. Array fields are indexed by the selected item of a combo box (soil, layer or
' load list). After a change they call RidisegnaTutto to redraw and BottoneCalcolaVisibile(True).
' Several pairs of handlers keep ordering rules between related values: layer heights, load start
' and end X, and profile vertex X. The uphill profile grid also feeds the first layer height.
Imports MideVan
Imports MideVan.Geo
Imports MideVan.global_configurazione
Imports MideVan.GraphicDrivers


Partial Public Class Principale
    Inherits System.Windows.Forms.Form


#Region "CtrNumero_Intonaco"
    ''' <summary>
    ''' Accepts only strictly positive values. An accepted value is stored in ESG1_intmod_val and
    ''' copied into c_int_vis, so both controls show the same number before the redraw.
    ''' </summary>
    Private Sub c_muro_intmod_val_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_intmod_val.ISNumTextChanging
        ' The rejection exits before any assignment, so ESG1_intmod_val keeps its last accepted
        ' value.
        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ESG1_intmod_val = e.ValoreNuovo
        e.ConsentiModifica = True
        c_int_vis.NumValore = ESG1_intmod_val
        RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' BackUpCrea is called when focus leaves this control, after its edits have already been
    ''' written to ESG1_intmod_val.
    ''' </summary>
    Private Sub c_muro_intmod_val_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_muro_intmod_val.Leave
        BackUpCrea()
    End Sub
    Private Sub c_muro_intmod_nv_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_muro_intmod_nv.Enter
        BackUpCrea()
    End Sub
    Private Sub c_muro_intmod_nv_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_intmod_nv.ISNumTextChanging
        ' CInt rounds to the nearest integer, with halves going to the even one. Comparing the
        ' result back to the original rejects any fraction: 3.0 gives 3 and is accepted, while 2.5
        ' gives 2, does not equal 2.5 and is refused. A value beyond the Integer range makes CInt
        ' throw an OverflowException before the check runs.
        Dim nv As Integer = CInt(e.ValoreNuovo)
        ' Zero and negative counts are refused as well. Both sides of Or are always evaluated,
        ' which is harmless here because nv has already been computed.
        If Not (e.ValoreNuovo = nv) Or e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ESG1_intmod_nv = nv
        e.ConsentiModifica = True
        RidisegnaTutto()
    End Sub
    Private Sub c_muro_intmod_nv_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_muro_intmod_nv.Leave
        BackUpCrea()
    End Sub
#End Region

#Region "CtrNumero_Elevazioni"
    ''' <summary>
    ''' This handler never refuses input. BackUpCrea runs first, before the new value is stored.
    ''' ESG1_elev_filo_deltay is assigned before ImpostaFondazione, AggiornaAllineamento and
    ''' AggiornaDatiFond are called, so each of them sees the new value. The redraw and
    ''' calculate-button calls come last.
    ''' </summary>
    Private Sub c_muro_dy_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_dy.ISNumTextChanging
        BackUpCrea()
        ESG1_elev_filo_deltay = e.ValoreNuovo
        ImpostaFondazione()
        e.ConsentiModifica = True
        AggiornaAllineamento()
        AggiornaDatiFond()
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
#End Region

#Region "CtrNumero_Stringhe"
    Private Sub c_str_libero_h_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_str_libero_h.ISNumTextChanging
        If (cmb_str_libera.SelectedIndex = 0) Then
            e.ConsentiModifica = False
            Exit Sub
        ElseIf (e.ValoreNuovo > dis_punto_mur_0_().y) Then
            e.ConsentiModifica = False
            Exit Sub
        ElseIf (cmb_str_libera.SelectedIndex < (TRF1_str_num - 1)) AndAlso (e.ValoreNuovo <= TRF1_str_h(cmb_str_libera.SelectedIndex + 1)) Then
            e.ConsentiModifica = False
            Exit Sub
        ElseIf (e.ValoreNuovo >= TRF1_str_h(cmb_str_libera.SelectedIndex - 1)) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ' Only values that pass every branch of the chain reach this assignment. The array
        ' therefore keeps its strict descending order from each layer to the next.
        TRF1_str_h(cmb_str_libera.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Index 0 is locked, as for the layer height. Other layers accept an angle from 0 to 89
    ''' inclusive; for example, 90 is refused.
    ''' </summary>
    Private Sub c_str_libero_im_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_str_libero_im.ISNumTextChanging
        If (cmb_str_libera.SelectedIndex = 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        If (e.ValoreNuovo < 0) Or (e.ValoreNuovo > 89) Then
            e.ConsentiModifica = False
        Else
            TRF1_str_im(cmb_str_libera.SelectedIndex) = e.ValoreNuovo
            e.ConsentiModifica = True
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same rules as the handler above (index 0 locked, 0 to 89 inclusive), applied to TRF1_str_iv.
    ''' </summary>
    Private Sub c_str_libero_iv_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_str_libero_iv.ISNumTextChanging
        If (cmb_str_libera.SelectedIndex = 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        If (e.ValoreNuovo < 0) Or (e.ValoreNuovo > 89) Then
            e.ConsentiModifica = False
        Else
            TRF1_str_iv(cmb_str_libera.SelectedIndex) = e.ValoreNuovo
            e.ConsentiModifica = True
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub
#End Region

#Region "CtrNumero_Terreno"
    ''' <summary>
    ''' The soil-property handlers below store the value for the soil selected in cmb_ter_terreno
    ''' and accept it without any range check. The exceptions are the su handler, which refuses
    ''' values of zero or less, and the phi handler, which also derives TRF1_ter_k0.
    ''' </summary>
    Private Sub c_ter_coe_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_coe.ISNumTextChanging
        TRF1_ter_coe(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ter_G_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_G.ISNumTextChanging
        TRF1_ter_G(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ter_gd_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_gd.ISNumTextChanging
        TRF1_ter_g_d(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ter_gt_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_gt.ISNumTextChanging
        TRF1_ter_g_s(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Stores and accepts the value only. Unlike its neighbours, it calls neither RidisegnaTutto
    ''' nor BottoneCalcolaVisibile.
    ''' </summary>
    Private Sub c_ter_K_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs)
        TRF1_ter_K(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
    End Sub
    Private Sub c_ter_phi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_phi.ISNumTextChanging
        TRF1_ter_phi(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        ' Converts phi from degrees to radians and stores 1 - sin(phi), rounded to two decimals.
        ' Example: phi = 30 gives 1 - 0.5 = 0.50; phi = 35 gives 1 - 0.5736 = 0.4264, which rounds
        ' to 0.43.
        TRF1_ter_k0(cmb_ter_terreno.SelectedIndex) = Math.Round(1 - Math.Sin(TRF1_ter_phi(cmb_ter_terreno.SelectedIndex) * Math.PI / 180), 2)
        ' Writes the derived value back to c_ter_k0, so the displayed value follows every phi edit
        ' without the user touching that control.
        c_ter_k0.NumValore = TRF1_ter_k0(cmb_ter_terreno.SelectedIndex)
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Builds the data that g_dp.ApriIntStrato needs for the selected soil and requests the
    ''' Parametro.Fi value. It first finds a layer whose TRF1_str_punter points to that soil. If no
    ''' layer does, it shows a message chosen by g_dp.CodiceLingua from three language variants and
    ''' stops.
    ''' </summary>
    Private Sub c_ter_phi_sugg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ter_phi_sugg.Click
        Dim j As Integer = -1
        For i = 0 To TRF1_str_num - 1
            ' Exit For keeps the first match, so when several layers share a soil the lowest layer
            ' index is passed. Example: punter = {1, 0, 1} with soil 1 selected gives j = 0.
            If TRF1_str_punter(i) = cmb_ter_terreno.SelectedIndex Then j = i : Exit For
        Next
        If j < 0 Then
            MsgBox(lin_txt_("Nessuno strato usa il terreno selezionato.", "No layer uses the selected soil.", "Aucune couche n'utilise le sol sélectionné.", g_dp.CodiceLingua), vbOKOnly + vbInformation)
            Exit Sub
        End If
        ' EsportaStratigrafia(False, 0) provides the layer data. GeoStrPiana2d copies it, and its
        ' SondaggioVerticale() result is what is handed to ApriIntStrato.
        Dim [cStr] As CtlStratigrafia = EsportaStratigrafia(False, 0)
        Dim SondaggioMuro As New GeoStrPiana2d
        SondaggioMuro.CopiaDatiDaCtl([cStr])
        Dim prpSpt() As IGeoProvaSPT = Nothing
        ' When ESG1_spt_num is 0 the array stays Nothing, so ApriIntStrato receives Nothing rather
        ' than an empty array. Otherwise it receives a single-element array built from
        ' EsportaProvaSPT.
        If ESG1_spt_num > 0 Then
            Dim CtrSpt As CtlProvaSpt = EsportaProvaSPT()
            Dim provSPT As New GeoProvaSPT()
            provSPT.CopiaDatiDaCtl(CtrSpt)
            ReDim prpSpt(0)
            prpSpt(0) = provSPT
        End If
        g_dp.ApriIntStrato(Me, Parametro.Fi, SondaggioMuro.SondaggioVerticale(), j, prpSpt)
    End Sub
    Private Sub c_ter_pois_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_pois.ISNumTextChanging
        TRF1_ter_p(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_ter_qu_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_qu.ISNumTextChanging
        TRF1_ter_qu(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Zero and negative values are refused and the stored value is left unchanged.
    ''' </summary>
    Private Sub c_ter_su_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_su.ISNumTextChanging
        If (e.ValoreNuovo <= 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        TRF1_ter_su(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Uses the same layer lookup and data assembly as the phi suggestion handler, but requests
    ''' Parametro.COES. A change to one of these two handlers usually needs the same change in the
    ''' other.
    ''' </summary>
    Private Sub c_ter_su_sugg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ter_su_sugg.Click
        Dim j As Integer = -1
        For i = 0 To TRF1_str_num - 1
            If TRF1_str_punter(i) = cmb_ter_terreno.SelectedIndex Then j = i : Exit For
        Next
        If j < 0 Then
            MsgBox(lin_txt_("Nessuno strato usa il terreno selezionato.", "No layer uses the selected soil.", "Aucune couche n'utilise le sol sélectionné.", g_dp.CodiceLingua), vbOKOnly + vbInformation)
            Exit Sub
        End If
        Dim [cStr] As CtlStratigrafia = EsportaStratigrafia(False, 0)
        Dim SondaggioMuro As New GeoStrPiana2d
        SondaggioMuro.CopiaDatiDaCtl([cStr])
        Dim prpSpt() As IGeoProvaSPT = Nothing
        If ESG1_spt_num > 0 Then
            Dim CtrSpt As CtlProvaSpt = EsportaProvaSPT()
            Dim provSPT As New GeoProvaSPT()
            provSPT.CopiaDatiDaCtl(CtrSpt)
            ReDim prpSpt(0)
            prpSpt(0) = provSPT
        End If
        g_dp.ApriIntStrato(Me, Parametro.COES, SondaggioMuro.SondaggioVerticale(), j, prpSpt)
    End Sub
#End Region

#Region "CtrNumero_Falda"
    ''' <summary>
    ''' The three level handlers store scalar fields rather than per-item arrays, and accept any
    ''' value.
    ''' </summary>
    Private Sub c_fld_hi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_fld_hi.ISNumTextChanging
        TRF1_fld_h_I = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_fld_hm_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_fld_hm.ISNumTextChanging
        TRF1_fld_h_M = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_fld_hv_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_fld_hv.ISNumTextChanging
        TRF1_fld_h_V = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Accepts angles from -89 to 89 inclusive. Unlike the layer angles, negative values are
    ''' allowed here. The calculate button is shown even when the value is refused.
    ''' </summary>
    Private Sub c_fld_im_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_fld_im.ISNumTextChanging
        If (e.ValoreNuovo < -89) Or (e.ValoreNuovo > 89) Then
            e.ConsentiModifica = False
        Else
            TRF1_fld_i_M = e.ValoreNuovo
            e.ConsentiModifica = True
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' Same -89 to 89 range as the handler above, applied to TRF1_fld_i_V.
    ''' </summary>
    Private Sub c_fld_iv_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_fld_iv.ISNumTextChanging
        If (e.ValoreNuovo < -89) Or (e.ValoreNuovo > 89) Then
            e.ConsentiModifica = False
        Else
            TRF1_fld_i_V = e.ValoreNuovo
            e.ConsentiModifica = True
            RidisegnaTutto()
        End If
        BottoneCalcolaVisibile(True)
    End Sub
#End Region

#Region "CtrNumero_Carichi"
    ''' <summary>
    ''' X must be zero or greater. Values are stored for the item selected in
    ''' cmb_TcarP_listacarichi.
    ''' </summary>
    Private Sub c_TcarP_X_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarP_X.ISNumTextChanging
        If (e.ValoreNuovo < 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
        CAR1_Tpun_X(cmb_TcarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Z and the load value below are stored without any check, so negative values are accepted.
    ''' </summary>
    Private Sub c_TcarP_Z_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarP_Z.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tpun_Z(cmb_TcarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub


    Private Sub c_TcarP_sollN_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarP_sollN.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tpun_N(cmb_TcarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_TcarN_Xi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarN_Xi.ISNumTextChanging
        If (e.ValoreNuovo < 0) Then
            e.ConsentiModifica = False
            Exit Sub
        ElseIf (e.ValoreNuovo >= CAR1_Tnas_xf(cmb_TcarN_listacarichi.SelectedIndex)) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
        CAR1_Tnas_xi(cmb_TcarN_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_TcarN_Z_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarN_Z.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tnas_z(cmb_TcarN_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' X end must be strictly greater than the current X start; no other bound applies. In the
    ''' example above it accepts any value above 1. Because neither field can pass the other,
    ''' editing both ends in turn keeps the interval non-empty.
    ''' </summary>
    Private Sub c_TcarN_Xf_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarN_Xf.ISNumTextChanging
        If (e.ValoreNuovo <= CAR1_Tnas_xi(cmb_TcarN_listacarichi.SelectedIndex)) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
        CAR1_Tnas_xf(cmb_TcarN_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The two load values of the item are stored independently, with no relation enforced between
    ''' them.
    ''' </summary>
    Private Sub c_TcarN_sollN_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarN_sollN.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tnas_int0(cmb_TcarN_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_TcarN_sollNm_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_TcarN_sollNm.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tnas_int1(cmb_TcarN_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' X must be zero or greater. The N, M and T values below are accepted unchecked, with either
    ''' sign.
    ''' </summary>
    Private Sub c_ScarP_X_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ScarP_X.ISNumTextChanging
        If (e.ValoreNuovo < 0) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True
        CAR1_Spun_X(cmb_ScarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ScarP_sollN_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ScarP_sollN.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Spun_N(cmb_ScarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ScarP_sollM_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ScarP_sollM.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Spun_M(cmb_ScarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub c_ScarP_sollT_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_ScarP_sollT.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Spun_T(cmb_ScarP_listacarichi.SelectedIndex) = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
#End Region

#Region "PulsantiPulsante"
    ''' <summary>
    ''' The add and remove buttons for soils and layers act on the current combo selection and then
    ''' show the calculate button.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        AggiungiTerreno()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button26_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        EliminaTerreno(cmb_ter_terreno.SelectedIndex)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        AggiungiStrato()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        EliminaStrato(cmb_str_libera.SelectedIndex)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The colour dialog starts from pb_ter.BackColor, and only an OK result overwrites the soil's
    ''' colour. AggiornaTipiTerreno and the redraw run on every outcome, including Cancel.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim colore As New FrmColore
        colore.ColColore() = pb_ter.BackColor
        If colore.ShowDialog = Windows.Forms.DialogResult.OK Then
            TRF1_ter_col(cmb_ter_terreno.SelectedIndex) = colore.ColColore
        End If
        AggiornaTipiTerreno(cmb_ter_terreno.SelectedIndex)
        RidisegnaTutto()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        ' Inserts a new default G2dPunto into the uphill profile at the grid's selected row,
        ' passing False as the last argument.
        Dim punt As New G2dPunto
        AggiungiVertice_prfM(Me.CtrGri_profMonte.GriSelRig, punt, False)
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub bt_TcarP_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_TcarP_agg.Click
        ' Adding stops silently once 20 items exist. Aggiorna_carichi_TcarP receives the last
        ' index as counted after AggiungiCarico_T_P has run.
        If CAR1_Tpun_num = 20 Then Exit Sub
        AggiungiCarico_T_P()
        Aggiorna_carichi_TcarP(CAR1_Tpun_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_TcarN_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_TcarN_agg.Click
        ' Same limit of 20 items as the list above.
        If CAR1_Tnas_num = 20 Then Exit Sub
        AggiungiCarico_T_N()
        Aggiorna_carichi_TcarN(CAR1_Tnas_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_TcarP_elim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_TcarP_elim.Click
        ' With one item left, deletion is refused and the activation checkbox is cleared instead,
        ' so this branch never empties the list.
        If CAR1_Tpun_num = 1 Then cb_TcarP_attiva.Checked = False : Exit Sub
        EliminaCarico_T_P(cmb_TcarP_listacarichi.SelectedIndex)
        Aggiorna_carichi_TcarP(CAR1_Tpun_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_TcarN_elim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_TcarN_elim.Click
        ' Same one-item rule as above: deletion is refused and cb_TcarN_attiva is cleared instead.
        If CAR1_Tnas_num = 1 Then cb_TcarN_attiva.Checked = False : Exit Sub
        EliminaCarico_T_N(cmb_TcarN_listacarichi.SelectedIndex)
        Aggiorna_carichi_TcarN(CAR1_Tnas_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_ScarP_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_ScarP_agg.Click
        ' This list allows up to 40 items, double the limit of the two lists above.
        If CAR1_Spun_num = 40 Then Exit Sub
        AggiungiCarico_S_P()
        Aggiorna_carichi_ScarP(CAR1_Spun_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_ScarP_elim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bt_ScarP_elim.Click
        ' Same one-item rule: deletion is refused and cb_ScarP_attiva is cleared instead.
        If CAR1_Spun_num = 1 Then cb_ScarP_attiva.Checked = False : Exit Sub
        EliminaCarico_S_P(cmb_ScarP_listacarichi.SelectedIndex)
        Aggiorna_carichi_ScarP(CAR1_Spun_num - 1)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        EliminaVertice_prfM(Me.CtrGri_profMonte.GriSelRig)
        BottoneCalcolaVisibile(True)
    End Sub
    ''' <summary>
    ''' The downhill profile buttons mirror the uphill ones, using CtrGri_profValle's selected row.
    ''' </summary>
    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Dim punt As New G2dPunto
        AggiungiVertice_prfV(Me.CtrGri_profValle.GriSelRig, punt, False)
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        EliminaVertice_prfV(Me.CtrGri_profValle.GriSelRig)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Each button passes its own fixed number to ApriAiuti.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ApriAiuti(1)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriAiuti(2)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ApriAiuti(3)
    End Sub
#End Region

#Region "GriglieCoordinate_profMonte"
    Private Sub CtrGri_profMonte_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles CtrGri_profMonte.ISGriSelectedIndexChanged
        prfM_i_vert = e.IRig
        RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' Validates edits to uphill profile vertices. For column 0 (X), row 0 is always refused,
    ''' because that X is derived from Z. Any other row must keep X strictly between its neighbours.
    ''' For column 1 (Z), row 0 must be zero or less and other rows are free. Columns other than 0
    ''' and 1 fall through and are accepted.
    ''' </summary>
    Private Sub CtrGri_profMonte_ISGriTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_profMonte.ISGriTextChanging
        Dim tolleranza As Double = 0.0001
        Select Case e.ICol
            Case 0 'COLONNA 0 (CORDINATA X)
                If e.IRig = 0 Then
                    ' String.Compare with ignoreCase True makes codes such as "EN" or "Fr" match
                    ' too. Any code other than en or fr gets the Italian text.
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then

                        MessageBox.Show("The coord. ""X"" of the first vertex is automatically computed from the ""Z"" value (tangent to the structure).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then

                        MessageBox.Show("Le coord. ""X"" du premier sommet est automatiquement calculé à partir de la valeur ""Z"" (tangente à la structure).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("La ""X"" del primo vertice viene calcolata automaticamante in base alla ""Z"" (tangente alla struttura).", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    e.ConsentiModifica = False
                    Exit Sub
                ElseIf (e.IRig > 0) AndAlso (TRF1_prf_M_x(e.IRig - 1) >= e.ValoreNumeroNuovo) Then
                    e.ConsentiModifica = False : Exit Sub
                ElseIf (e.IRig < (TRF1_prf_M_num - 1)) AndAlso (TRF1_prf_M_x(e.IRig + 1) <= e.ValoreNumeroNuovo) Then
                    e.ConsentiModifica = False : Exit Sub
                Else
                    TRF1_prf_M_x(e.IRig) = e.ValoreNumeroNuovo
                End If
            Case 1 'COLONNA 1 (CORDINATA Z)
                If e.IRig = 0 Then
                    ' A positive Z for the first vertex is refused. When Z of zero or less is
                    ' accepted, X(0) is recomputed with CalcolaXprfM, and TRF1_str_h(0) takes the
                    ' same Z, which keeps the locked first layer height in step.
                    If e.ValoreNumeroNuovo > 0 Then
                        e.ConsentiModifica = False : Exit Sub
                    Else
                        TRF1_prf_M_z(e.IRig) = e.ValoreNumeroNuovo
                        TRF1_prf_M_x(0) = CalcolaXprfM(e.ValoreNumeroNuovo, 0)
                        TRF1_str_h(0) = TRF1_prf_M_z(0)
                        ' The layer-height control is refreshed only when layer 0 is the one
                        ' shown. Otherwise the new height appears when that layer is next
                        ' selected.
                        If Me.cmb_str_libera.SelectedIndex = 0 Then c_str_libero_h.NumValore = TRF1_prf_M_z(0)
                    End If
                Else
                    TRF1_prf_M_z(e.IRig) = e.ValoreNumeroNuovo
                End If
        End Select
        ' This point is reached only by accepted edits. AggiornaGriliaPrfMonte refreshes the grid
        ' so a recomputed X(0) becomes visible.
        e.ConsentiModifica = True
        AggiornaGriliaPrfMonte()
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub CtrGri_profMonte_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CtrGri_profMonte.Leave
        prfM_i_vert = -1
        RidisegnaTutto()
    End Sub
#End Region

#Region "GriglieCoordinate_profValle"
    ''' <summary>
    ''' Mirrors the uphill grid, storing the selected downhill row in prfV_i_vert before the redraw.
    ''' </summary>
    Private Sub CtrGri_profValle_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles CtrGri_profValle.ISGriSelectedIndexChanged
        prfV_i_vert = e.IRig
        RidisegnaTutto()
    End Sub
#End Region

End Class
