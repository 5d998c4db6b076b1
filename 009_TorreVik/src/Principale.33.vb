' Event handlers of the main form turn menu choices, dialogs and control edits into values in the
' shared model arrays (the TRF1_ layers, soils and profiles, the CAR1_Tst load, the ESG1_ anchors
' and bulbs, FEM_temp factors). Most handlers follow the same path: they return at once while
' m_eventoff is set, store the new value, redraw with RidisegnaTutto and call
' BottoneCalcolaVisibile(True) to offer a new calculation. Numeric CtrNumero controls report edits
' through ISNumTextChanging, and setting e.ConsentiModifica accepts or rejects the typed value, so
' the range checks here also keep out-of-range values from the model. The bulb handlers all work
' on the bulb selected in cmb_tir_bulbo, and after each bulb setting changes they refresh the
' three alpha fields from SpinTer.AlfaBulbo. Other handlers start CAD commands through FunzAvvia,
' draw a temporary marker, or show fixed reference tables.
Imports MideVan
Imports MideVan.G2d
Imports MideVan.G3d
Imports MideVan.Cad
Imports MideVan.Geo
Imports MideVan.GeoStr
Imports MideVan.GeoTer


Partial Public Class Principale
    Inherits System.Windows.Forms.Form


#Region "Creazione Automatica di Terreni"

    ''' <summary>
    ''' Shows the MacroGeo dialog, and on OK rebuilds the whole layer, soil and profile setup from
    ''' its fields. Value 0 of m_ind gives one layer over one soil, and value 1 gives two layers
    ''' over two soils. No other value matches a Case, so the arrays are left as they were, but the
    ''' refresh calls at the end still run.
    ''' </summary>
    Private Sub CreazioneAutomaticaTerrenoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreazioneAutomaticaTerrenoToolStripMenuItem.Click
        ' dialogo inserimento geometria
        Dim via As New MacroGeo()
        ' The two soils get fixed opaque fill colours: the first colour for soil 0 and the second
        ' for soil 1 in the two-soil scheme.
        Dim tercolor0, tercolor1 As Drawing.Color
        tercolor0 = Drawing.Color.FromArgb(255, 248, 217, 143)
        tercolor1 = Drawing.Color.FromArgb(255, 252, 247, 139)
        If via.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' m_ind selects the generation scheme, and each branch sets the counts before it fills
            ' the matching array slots.
            Select Case via.m_ind
                Case 0
                    ' Sets one layer that starts at height 0 with no inclinations, and
                    ' TRF1_str_punter(0) = 0 ties it to soil 0.
                    TRF1_str_num = 1
                    TRF1_str_des(0) = "strato 1 (mcr)"
                    TRF1_str_h(0) = 0
                    TRF1_str_im(0) = 0
                    TRF1_str_iv(0) = 0
                    TRF1_str_punter(0) = 0
                    '
                    TRF1_ter_num = 1
                    TRF1_ter_col(0) = tercolor0
                    TRF1_ter_desc(0) = "terreno 1 (mcr)"
                    ' Type, cohesion, friction angle, undrained strength and the two unit weights
                    ' are copied straight from the dialog fields for scheme 0.
                    TRF1_ter_tipo(0) = via.m_cmb_0_ter_tipo
                    TRF1_ter_coe(0) = via.m_c_0_ter_coe     'coesione
                    TRF1_ter_phi(0) = via.m_c_0_ter_phi     'angolo d'attrito
                    TRF1_ter_su(0) = via.m_c_0_ter_su       'resistenza al taglio non drenata su
                    TRF1_ter_g_d(0) = via.m_c_0_ter_gd      'terreno mur approccio
                    TRF1_ter_g_s(0) = via.m_c_0_ter_gt      'terreno mur approccio
                    '
                    TRF1_ter_K(0) = 0.15
                    TRF1_ter_qu(0) = via.m_c_0_ter_qu
                    ' K, G, p and k0 are not taken from the dialog: every generated soil gets
                    ' these same fixed defaults, and only qu and the values above come from the
                    ' user.
                    TRF1_ter_G(0) = 200.0
                    TRF1_ter_p(0) = 0.15
                    TRF1_ter_k0(0) = 0.44
                    ' Sets which strength parameter is active for the soil type: cohesive enables
                    ' su only, non-cohesive enables coe only, and rock enables qu only. A type
                    ' outside these three keeps whatever flags the arrays already held.
                    Select Case TRF1_ter_tipo(0)
                        Case Tipo_Ter.coesivo
                            TRF1_ter_coe_si(0) = False
                            TRF1_ter_su_si(0) = True
                            TRF1_ter_qu_si(0) = False
                        Case Tipo_Ter.non_coesivo
                            TRF1_ter_coe_si(0) = True
                            TRF1_ter_su_si(0) = False
                            TRF1_ter_qu_si(0) = False
                        Case Tipo_Ter.roccia
                            TRF1_ter_coe_si(0) = False
                            TRF1_ter_su_si(0) = False
                            TRF1_ter_qu_si(0) = True
                    End Select
                    '
                    TRF1_prf_M_num = 2
                    ' The M profile is a flat two-point line from the origin, so with m_c_0_lm =
                    ' 10 it runs from (0, 0) to (10, 0).
                    TRF1_prf_M_x(0) = 0.0
                    TRF1_prf_M_z(0) = 0.0
                    TRF1_prf_M_x(1) = TRF1_prf_M_x(0) + via.m_c_0_lm
                    TRF1_prf_M_z(1) = 0.0
                    TRF1_prf_V_num = 2
                    ' When m_rb_0_vS equals 1.0, the V profile starts at the x and z of row 4 of
                    ' cp2_cx and cp2_cz; otherwise it takes x from row 4 and z from row 3. In both
                    ' cases it runs horizontally leftwards by m_c_0_lv: a start x of 5 with lv = 8
                    ' ends at x = -3.
                    If via.m_rb_0_vS = 1.0 Then
                        TRF1_prf_V_x(0) = cp2_cx(4, 0)
                        TRF1_prf_V_z(0) = cp2_cz(4, 0)
                        TRF1_prf_V_x(1) = TRF1_prf_V_x(0) - via.m_c_0_lv
                        TRF1_prf_V_z(1) = TRF1_prf_V_z(0)
                    Else
                        TRF1_prf_V_x(0) = cp2_cx(4, 0)
                        TRF1_prf_V_z(0) = cp2_cz(3, 0)
                        TRF1_prf_V_x(1) = TRF1_prf_V_x(0) - via.m_c_0_lv
                        TRF1_prf_V_z(1) = TRF1_prf_V_z(0)
                    End If
                Case 1
                    ' Two layers: the first starts at height 0 and points to soil 0. The second
                    ' starts at height cp2_cz(2, 0) and points to soil 1 through
                    ' TRF1_str_punter(1) = 1.
                    TRF1_str_num = 2
                    TRF1_str_des(0) = "strato 1 (mcr)"
                    TRF1_str_h(0) = 0
                    TRF1_str_im(0) = 0
                    TRF1_str_iv(0) = 0
                    TRF1_str_punter(0) = 0
                    TRF1_str_des(1) = "strato 2 (mcr)"
                    TRF1_str_h(1) = cp2_cz(2, 0)
                    TRF1_str_im(1) = 0
                    TRF1_str_iv(1) = 0
                    TRF1_str_punter(1) = 1
                    '
                    TRF1_ter_num = 2
                    TRF1_ter_col(0) = tercolor0
                    TRF1_ter_desc(0) = "terreno 1 (mcr)"
                    ' Soil 0 of the two-soil scheme reads the m_c_1_0_ dialog fields, and soil 1
                    ' reads the m_c_1_1_ fields.
                    TRF1_ter_tipo(0) = via.m_cmb_1_0_ter_tipo
                    TRF1_ter_coe(0) = via.m_c_1_0_ter_coe
                    TRF1_ter_phi(0) = via.m_c_1_0_ter_phi
                    TRF1_ter_su(0) = via.m_c_1_0_ter_su
                    TRF1_ter_g_d(0) = via.m_c_1_0_ter_gd
                    TRF1_ter_g_s(0) = via.m_c_1_0_ter_gt
                    '
                    TRF1_ter_K(0) = 0.15
                    TRF1_ter_qu(0) = via.m_c_1_0_ter_qu
                    TRF1_ter_G(0) = 200.0
                    TRF1_ter_p(0) = 0.15
                    TRF1_ter_k0(0) = 0.44
                    ' In this scheme a non-cohesive soil enables both coe and qu, while cohesive
                    ' and rock soils follow the same flags as in scheme 0.
                    Select Case TRF1_ter_tipo(0)
                        Case Tipo_Ter.coesivo
                            TRF1_ter_coe_si(0) = False
                            TRF1_ter_su_si(0) = True
                            TRF1_ter_qu_si(0) = False
                        Case Tipo_Ter.non_coesivo
                            TRF1_ter_coe_si(0) = True
                            TRF1_ter_su_si(0) = False
                            TRF1_ter_qu_si(0) = True
                        Case Tipo_Ter.roccia
                            TRF1_ter_coe_si(0) = False
                            TRF1_ter_su_si(0) = False
                            TRF1_ter_qu_si(0) = True
                    End Select
                    ' The second soil is filled the same way as the first, at index 1 and with the
                    ' second colour.
                    TRF1_ter_desc(1) = "terreno 2 (mcr)"
                    TRF1_ter_col(1) = tercolor1
                    TRF1_ter_tipo(1) = via.m_cmb_1_1_ter_tipo
                    TRF1_ter_coe(1) = via.m_c_1_1_ter_coe
                    TRF1_ter_phi(1) = via.m_c_1_1_ter_phi
                    TRF1_ter_su(1) = via.m_c_1_1_ter_su
                    TRF1_ter_g_d(1) = via.m_c_1_1_ter_gd
                    TRF1_ter_g_s(1) = via.m_c_1_1_ter_gt
                    '
                    TRF1_ter_K(1) = 0.15
                    TRF1_ter_qu(1) = via.m_c_1_1_ter_qu
                    TRF1_ter_G(1) = 200.0
                    TRF1_ter_p(1) = 0.15
                    TRF1_ter_k0(1) = 0.44
                    ' Sets the active-parameter flags for soil 1 from its own type, using the same
                    ' rules as for soil 0 in this scheme.
                    Select Case TRF1_ter_tipo(1)
                        Case Tipo_Ter.coesivo
                            TRF1_ter_coe_si(1) = False
                            TRF1_ter_su_si(1) = True
                            TRF1_ter_qu_si(1) = False
                        Case Tipo_Ter.non_coesivo
                            TRF1_ter_coe_si(1) = True
                            TRF1_ter_su_si(1) = False
                            TRF1_ter_qu_si(1) = True
                        Case Tipo_Ter.roccia
                            TRF1_ter_coe_si(1) = False
                            TRF1_ter_su_si(1) = False
                            TRF1_ter_qu_si(1) = True
                    End Select
                    '
                    TRF1_prf_M_num = 2
                    TRF1_prf_M_x(0) = 0.0
                    TRF1_prf_M_z(0) = 0.0
                    ' Here the end x of the M profile is m_c_1_lm itself rather than an offset
                    ' from the start, and its z is copied from the start point, so the line stays
                    ' horizontal.
                    TRF1_prf_M_x(1) = via.m_c_1_lm
                    TRF1_prf_M_z(1) = TRF1_prf_M_z(0)
                    TRF1_prf_V_num = 2
                    ' Uses the same rule for the V profile start as scheme 0 (row 4 or row 3 of
                    ' cp2_cz for z), but with the scheme-1 fields m_rb_1_vS and m_c_1_lv.
                    If via.m_rb_1_vS = 1 Then
                        TRF1_prf_V_x(0) = cp2_cx(4, 0)
                        TRF1_prf_V_z(0) = cp2_cz(4, 0)
                        TRF1_prf_V_x(1) = TRF1_prf_V_x(0) - via.m_c_1_lv
                        TRF1_prf_V_z(1) = TRF1_prf_V_z(0)
                    Else
                        TRF1_prf_V_x(0) = cp2_cx(4, 0)
                        TRF1_prf_V_z(0) = cp2_cz(3, 0)
                        TRF1_prf_V_x(1) = TRF1_prf_V_x(0) - via.m_c_1_lv
                        TRF1_prf_V_z(1) = TRF1_prf_V_z(0)
                    End If
            End Select
            '
            AggiornaTutto()
            RidisegnaTutto()
            Visuali(0)
            BottoneCalcolaVisibile(True)
        End If
    End Sub

#End Region

#Region "Terreni"

    ''' <summary>
    ''' Stores the check state in CAR1_Tst_si and enables the gb_tst group box to match, so the load
    ''' fields can only be edited while the load is active.
    ''' </summary>
    Private Sub cb_tst_attiva_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tst_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_si = cb_tst_attiva.Checked
        gb_tst.Enabled = CAR1_Tst_si
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The description is stored as typed and redrawn, and it does not mark the results as needing
    ''' a recalculation.
    ''' </summary>
    Private Sub txt_Tst_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Tst_descr_1.TextChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_desc = txt_Tst_descr_1.Text
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' The N, M and T handlers accept every value without a range check and do not test m_eventoff,
    ''' unlike the checkbox and combo handlers.
    ''' </summary>
    Private Sub c_Tst_N_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_N_1.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_N = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_M_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_M_1.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_M = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_T_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_T_1.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_T = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_AdeMT_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_AdeMT.ISNumTextChanging
        ' Accepts only values from 0 to 1 inclusive. For example, 1.2 is rejected, and
        ' FEM_temp_AdeMT keeps its previous value.
        If e.ValoreNuovo >= 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AdeMT = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_AdeTT_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_AdeTT.ISNumTextChanging
        ' Uses the same 0 to 1 range rule as c_AdeMT, applied to FEM_temp_AdeTT.
        If e.ValoreNuovo >= 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AdeTT = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

#End Region

#Region "Funzioni del Sistema"

    Private Sub AsdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AsdToolStripMenuItem.Click
        Dim via As New MacroFer()
        If via.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
    End Sub

    ''' <summary>
    ''' Draws a marker at pt on the "Temp" layer: a circle of radius 25 and the text strI. Redraw is
    ''' suspended while the layer is rebuilt and resumed at the end, so each call replaces the
    ''' previous marker in one update.
    ''' </summary>
    Public Sub Quota_Modificata(ByVal pt As G2dPunto, ByVal strI As String)
        cad_principale.CadSospendiDisegno = True

        ' The Temp layer is made active before it is cleared, so only that layer's entities are
        ' removed and other drawing layers are untouched.
        cad_principale.CadLivelli.Attiva("Temp")
        cad_principale.CadSvuotaLivelloAttivo()

        ' cerchio
        Dim colore As Color = Color.Fuchsia
        Dim drtr As Double
        ' cerchio - testo
        Dim stTes As New CadStileTesto
        stTes = cad_principale.CadStili.AggiungiStileTesto(0.6F, "Arial", True)
        stTes.UsaSfondo = True
        stTes.UsaBordo = True
        stTes.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        stTes.RiempimentoSfondo.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.9F)
        stTes.RiempimentoBordo.Colore = colore
        stTes.TrattoBordo.Spessore = 0.01F

        Dim stMan As New CadStileRetino
        stMan = cad_principale.CadStili.AggiungiStileRetino(True)
        stMan.UsaRiempimento = True
        stMan.Riempimento.Tipo = CadDatiTinta.TipoRetino.Pieno
        stMan.Riempimento.Colore = Col.MoltiplicaAlpha(System.Drawing.Color.WhiteSmoke, 0.6F)

        Dim stTr As CadStileTratto = cad_principale.CadStili.AggiungiStileTratto(0.01F, True)

        ' The circle radius is a fixed 25 drawing units and does not depend on the zoom or the
        ' text.
        drtr = 25 * 1.0

        cad_principale.CadAggiungiCerchio(pt, drtr, "", colore)
        ' The text is anchored half a radius (12.5) to the right of pt, centred horizontally and
        ' aligned to the top, in black.
        cad_principale.CadAggiungiTesto(pt.Traslato(drtr * 0.5, 0), strI, 0, New G2d.Allineamento(G2d.AllinOriz.Center, G2d.AllinVert.Top), "", Color.Black)

        cad_principale.CadSospendiDisegno = False
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' Each of these menu items only starts a CAD command through FunzAvvia, and the
        ' NumeroFunzione value chooses the command.
        FunzAvvia(NumeroFunzione.Modifica_Lunghezza_Ferro)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        FunzAvvia(NumeroFunzione.Modifica_Diametro_Ferro)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        FunzAvvia(NumeroFunzione.Elimina_Ferro)
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        FunzAvvia(NumeroFunzione.Elimina_Tratto_Ferro)
    End Sub

    Private Sub LungoXToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LungoXToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Sposta_Ferro_X)
    End Sub

    Private Sub LungoYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LungoYToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Sposta_Ferro_Z)
    End Sub

    Private Sub FerroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FerroToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Sposta_Ferro)
    End Sub

    Private Sub cm_ultimaZun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm_ultimaZun.Click
        ' Restarts the command stored in ult_funatt, so repeating it depends on that field having
        ' been set by an earlier command.
        FunzAvvia(ult_funatt)
    End Sub

#End Region

#Region "Tiranti"

    Private Sub cmb_tir_indB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_indB.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Assigns to the anchor selected in cmb_tir_listafile the bulb index selected in
        ' cmb_tir_indB, so the two combo indexes must line up with the ESG1_ arrays.
        ESG1_tirt_indB(cmb_tir_listafile.SelectedIndex) = cmb_tir_indB.SelectedIndex
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_tir_bulbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_bulbo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Switching the selected bulb reloads the bulb fields through AggiornaBulbo, then redraws
        ' the view.
        AggiornaBulbo(cmb_tir_bulbo.SelectedIndex)
        RidisegnaTutto()
    End Sub

    Private Sub cmb_tir_bulbo_tiposuolo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_bulbo_tiposuolo.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Dim AA, A1, A0 As Double
        ' The new soil type is stored on the bulb currently selected in cmb_tir_bulbo, so the bulb
        ' combo must have a valid selection.
        Dim i As Integer = cmb_tir_bulbo.SelectedIndex
        ' The NSPT panel is shown first so that every choice except rock (index 7), which hides
        ' it, leaves it visible.
        p_tir_nspt.Visible = True
        ' The combo index maps to the soil enum by position, so the item order in
        ' cmb_tir_bulbo_tiposuolo must match these cases.
        Select Case cmb_tir_bulbo_tiposuolo.SelectedIndex
            Case 0 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Limo
            Case 1 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Sabbia_limosa
            Case 2 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Sabbia
            Case 3 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Sabbia_e_ghiaia
            Case 4 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Ghiaia
            Case 5 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Sabbia_e_ghiaia_compatta
            Case 6 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Sabbia_e_ghiaia_sciolta
            Case 7 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Roccia_o_detrito_grosso
                p_tir_nspt.Visible = False
            Case 8 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Argilla_molto_mole
            Case 9 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Argilloscisto_tettonizzato
            Case 10 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Argilla_media
            Case 11 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Argilla_molle
            Case 12 : ESG1_bulb_tsusva(i) = Geo.BustDoixTipoSuolo.Loess
        End Select

        ' Recomputes the three alpha coefficients of bulb i from its stored settings, and the
        ' results are written back into the read-out fields.
        SpinTer.AlfaBulbo(i, A0, A1, AA)

        c_tir_bulb_alpha_a0.NumValore = A0
        c_tir_bulb_alpha_a1.NumValore = A1
        c_tir_bulb_alpha_a.NumValore = AA

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_tir_bulbo_tipostr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_bulbo_tipostr.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Dim AA, A1, A0 As Double
        Dim i As Integer = cmb_tir_bulbo.SelectedIndex
        ' Index 0 means a horizontal or slightly inclined anchor and index 1 means one inclined at
        ' 45, stored on the selected bulb.
        Select Case cmb_tir_bulbo_tipostr.SelectedIndex
            Case 0 : ESG1_bulb_tstsva(i) = Geo.BustDoixTipoAncoraggio.Orizzontale_o_poco_inclinato
            Case 1 : ESG1_bulb_tstsva(i) = Geo.BustDoixTipoAncoraggio.Inclinato_a_45
        End Select

        SpinTer.AlfaBulbo(i, A0, A1, AA)

        c_tir_bulb_alpha_a0.NumValore = A0
        c_tir_bulb_alpha_a1.NumValore = A1
        c_tir_bulb_alpha_a.NumValore = AA

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_tir_bulbo_tipoiniez_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_bulbo_tipoiniez.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Dim AA, A1, A0 As Double
        Dim i As Integer = cmb_tir_bulbo.SelectedIndex
        ' Index 0 selects IRS injection and index 1 selects the traditional method. The alpha
        ' fields are then refreshed as for the other bulb settings.
        Select Case cmb_tir_bulbo_tipoiniez.SelectedIndex
            Case 0 : ESG1_bulb_tivsva(i) = Geo.BustDoixTipoIniezione.IRS
            Case 1 : ESG1_bulb_tivsva(i) = Geo.BustDoixTipoIniezione.Tradizionale
        End Select

        SpinTer.AlfaBulbo(i, A0, A1, AA)

        c_tir_bulb_alpha_a0.NumValore = A0
        c_tir_bulb_alpha_a1.NumValore = A1
        c_tir_bulb_alpha_a.NumValore = AA

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' sottomenù durata tiranti PERMANENTE  , PROVVISORIA
    ''' Evento change per la scelta della durata tiranti del bulbo selezionato
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmb_tir_bulbo_durata_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_tir_bulbo_durata.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        Dim AA, A1, A0 As Double
        Dim i As Integer = cmb_tir_bulbo.SelectedIndex
        ' Index 0 stores Provvisoria and index 1 stores Permanente, which is the reverse of the
        ' order given in the summary above.
        Select Case cmb_tir_bulbo_durata.SelectedIndex
            Case 0 : ESG1_bulb_dutsva(i) = Geo.BustDoixDurata.Provvisoria
            Case 1 : ESG1_bulb_dutsva(i) = Geo.BustDoixDurata.Permanente
        End Select

        SpinTer.AlfaBulbo(i, A0, A1, AA)

        c_tir_bulb_alpha_a0.NumValore = A0
        c_tir_bulb_alpha_a1.NumValore = A1
        c_tir_bulb_alpha_a.NumValore = AA

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_bulb_diamP_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_diamP.ISNumTextChanging
        If m_eventoff Then Exit Sub
        ' Rejects zero and negative diameters, and it exits before anything is stored, so the
        ' model keeps the last valid value.
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If
        ESG1_bulb_dpesva(cmb_tir_bulbo.SelectedIndex) = e.ValoreNuovo
        ' Changing the diameter rebuilds the anchor selected in cmb_tir_listafile before the
        ' redraw.
        AggiornaTiranti(cmb_tir_listafile.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub


    Private Sub c_tir_bulb_alpha_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_alpha.ISNumTextChanging
        If m_eventoff Then Exit Sub
        ' Accepts alpha only within 0 to 100 inclusive, then recomputes the derived coefficients
        ' from the new value.
        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If
        ESG1_bulb_alfsva(cmb_tir_bulbo.SelectedIndex) = e.ValoreNuovo

        Dim AA, A1, A0 As Double

        SpinTer.AlfaBulbo(cmb_tir_bulbo.SelectedIndex, A0, A1, AA)

        c_tir_bulb_alpha_a0.NumValore = A0
        c_tir_bulb_alpha_a1.NumValore = A1
        c_tir_bulb_alpha_a.NumValore = AA

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_tir_bulb_nspt_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_nspt.ISNumTextChanging
        If m_eventoff Then Exit Sub
        ' Accepts NSPT values from 0 to 100, and CInt rounds them to the nearest integer with ties
        ' to even, so 12.5 is stored as 12 and 13.5 as 14.
        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If
        ESG1_bulb_sptsva(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_bulb_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_bulb_agg.Click
        ' Adding is refused when ESG1_tirt_num equals 20. Otherwise the new bulb sits at the last
        ' index, ESG1_bulb_nrosva - 1, and becomes the selected one.
        If ESG1_tirt_num = 20 Then Exit Sub
        AggiungiBulbo()
        AggiornaBulbo(ESG1_bulb_nrosva - 1)
        AggiornaTiranti(cmb_tir_listafile.SelectedIndex)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub bt_bulb_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_bulb_elim.Click
        ' Deleting is refused when only one bulb is left, so every anchor always has a bulb 0 to
        ' fall back on.
        If ESG1_bulb_nrosva = 1 Then Exit Sub
        ' The deleted index is kept before AggiornaBulbo moves the selection to the last bulb.
        Dim ib As Integer = cmb_tir_bulbo.SelectedIndex
        EliminaBulbo(ib)
        AggiornaBulbo(ESG1_bulb_nrosva - 1)
        ' EliminaBulbo shifts the bulbs of every anchor, so every anchor is re-pointed. One on the
        ' deleted bulb falls back to bulb 0; one above it shifts down by one: with bulbs 0 to 3,
        ' deleting bulb 1 turns index 3 into 2.
        For i As Integer = 0 To ESG1_tirt_num - 1
            If ESG1_tirt_indB(i) = ib Then
                ESG1_tirt_indB(i) = 0
            ElseIf ESG1_tirt_indB(i) > ib Then
                ESG1_tirt_indB(i) -= 1
            End If
        Next
        AggiornaTiranti(cmb_tir_listafile.SelectedIndex)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' sottomenù lunghezza tiranti 
    ''' Evento change lunghezza tiranti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub c_l_val_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_l_val.ISNumTextChanging
        ' A length of zero or less is rejected, and ESG1_lngMur_val keeps its last valid value.
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ESG1_lngMur_val = e.ValoreNuovo
        e.ConsentiModifica = True
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_l_inf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_l_inf.CheckedChanged
        ' With rb_l_inf checked, ESG1_lngMur is 0 and the length field is disabled; any other
        ' state sets 1 and enables the field.
        If rb_l_inf.Checked Then
            ESG1_lngMur = 0
            c_l_val.Enabled = False
        Else
            ESG1_lngMur = 1
            c_l_val.Enabled = True
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_l_val_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_l_val.CheckedChanged
        ' Both radio handlers test rb_l_inf, so whichever of the pair raises the event, the result
        ' depends only on whether rb_l_inf is checked.
        If rb_l_inf.Checked Then
            ESG1_lngMur = 0
            c_l_val.Enabled = False
        Else
            ESG1_lngMur = 1
            c_l_val.Enabled = True
        End If
        BottoneCalcolaVisibile(True)
    End Sub

#End Region

#Region "Modifica risultati grafici"

    Private Sub cb_ris_tir_mod_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_tir_mod.CheckedChanged
        If m_eventoff Then Exit Sub
        ' Toggling the check box only redisplays the results through Visualize_RIS and does not
        ' flag a recalculation.
        Visualizza_RIS()
    End Sub

#End Region

#Region "Miniroller"

    Private Sub cad_principale_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cad_principale.MouseUp
        ' Releasing the mouse over the drawing clears both zoom flags at once, whichever one was
        ' set.
        timer_zoom_piu = False
        timer_zoom_meno = False
    End Sub

#End Region

#Region "COEFF REAZ WINKLER"
    ''' <summary>
    ''' Builds a fixed, tab-aligned text table of Winkler K ranges by soil type and shows it in an
    ''' information box with the program title. It changes no model value.
    ''' </summary>
    Private Sub Button49_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        Dim info As String = ""
        info = "NATURA DEL TERRENO" & vbTab & "K (daN/cm3) " & vbCrLf
        info += "................................................" & vbCrLf
        info += "- torba leggera" & vbTab & vbTab & " 0.6 / 1.2    " & vbCrLf
        info += "- torba pesante" & vbTab & vbTab & " 1.2 / 1.8    " & vbCrLf
        info += "- terra vegetale" & vbTab & vbTab & " 1.0 / 1.5    " & vbCrLf
        info += "- depositi recenti" & vbTab & vbTab & " 1.0 / 2.0    " & vbCrLf
        info += "- sabbia di mare, fina" & vbTab & " 1.5 / 2.0    " & vbCrLf
        info += "- sabbia poco coerente" & vbTab & " 2.0 / 4.0    " & vbCrLf
        info += "- terra molto umida" & vbTab & vbTab & " 2.0 / 3.5    " & vbCrLf
        info += "- terra poco umida" & vbTab & vbTab & " 3.0 / 6.0    " & vbCrLf
        info += "- terra secca" & vbTab & vbTab & " 5.0 / 10.0   " & vbCrLf
        info += "- argilla con sabbia" & vbTab & vbTab & " 8.0 / 10.0   " & vbCrLf
        info += "- argilla grassa" & vbTab & vbTab & "10.0 / 12.0   " & vbCrLf
        info += "- sabbia compatta" & vbTab & vbTab & " 8.0 / 15.0   " & vbCrLf
        info += "- ghiaia con sabbia" & vbTab & vbTab & "10.0 / 25.0   " & vbCrLf
        info += "- ghiaia compatta" & vbTab & vbTab & "20.0 / 30.0   " & vbCrLf
        info += "................................................" & vbCrLf
        info += "(Tabella dei Coefficienti di Reazione di Winkler secondo POZZATI)  "


        MessageBox.Show(info, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    ''' <summary>
    ''' Shows a fixed table of G ranges in MPa by soil type in the same way. Some rows are aligned
    ''' with spaces instead of tabs, so the layout depends on the message box font.
    ''' </summary>
    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
        Dim info As String = ""
        info = "NATURA DEL TERRENO" & vbTab & "G (MPa) " & vbCrLf
        info += "................................................" & vbCrLf
        info += "- argilla molto molle" & vbTab & vbTab & "             0.66/5.35                 " & vbCrLf
        info += "- argilla molle" & vbTab & vbTab & "             1.66/8.92                         " & vbCrLf
        info += "- argilla media" & vbTab & vbTab & "             5.76/22.72                        " & vbCrLf
        info += "- argilla dura" & vbTab & vbTab & "           19.23/45.45                       " & vbCrLf
        info += "- argilla sabbiosa" & vbTab & "                             9.61/104.16                       " & vbCrLf
        info += "- detrito glaciale sciolto" & "                              4/60                      " & vbCrLf
        info += "- detrito glaciale compatto" & vbTab & "                 60/288                    " & vbCrLf
        info += "- detrito glaciale molto compatto" & "            200/576               " & vbCrLf
        info += "- loess" & "                                                   5.76/27.27" & vbCrLf
        info += "- sabbia limosa" & vbTab & vbTab & "              1.78/7.14                      " & vbCrLf
        info += "- sabbia sciolta" & vbTab & vbTab & "               3.57/8.92                         " & vbCrLf
        info += "- sabbia compatta" & vbTab & vbTab & "             17.85/28.57                       " & vbCrLf
        info += "- sabbia e ghiaia in miscuglio sciolte" & "     16.66/50      " & vbCrLf
        info += "- sabbia e ghiaia in miscuglio compatte" & " 27.77/55.55   " & vbCrLf
        info += "- argilloscisto" & "                                        53.57/1785.71" & vbCrLf
        info += "- limo" & "                                                      0.74/7.69" & vbCrLf
        info += "................................................"

        MessageBox.Show(info, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

End Class
