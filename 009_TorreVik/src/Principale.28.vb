' Event handlers of the main form run the earth-thrust preview, the calculation report export, the
' preset drawing views and the editing of wall constraints. The thrust preview takes a trial
' depth, computes the seismic and slope coefficients through FemLocale and the thrust through
' SpinTer, and redraws only the "SpTer" layer. Visuali and many handlers share the m_eventoff
' flag: Visuali raises it while it sets checkboxes in code so their handlers stay quiet, then
' redraws once. Constraint handlers write into the VINC1_ arrays at the index selected in
' cmb_vin_listafile, redraw, and show the calculate button again through
' BottoneCalcolaVisibile(True).
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics


Partial Public Class Principale
  Inherits System.Windows.Forms.Form


 ''' <summary>
 ''' Draws the limit active thrust at the depth already stored in c_ZspintaProva_sudd, which the
 ''' slider handler writes. The two coefficient steps run before the thrust data are set up, in the
 ''' same order the slider handler uses.
 ''' </summary>
 Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
    ' disegno spinta limite
    ' calcolo coefficienti di spinta
    FemLocale.CalcolaBetamBetas()
    FemLocale.CalcolaKhKv()
    ' imposto i dati
    Dim spintaM As MideVan.GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
    ' calcolo la spinta
    Dim spinta_risA As MideVan.GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(spintaM, c_ZspintaProva_sudd.NumValore)
    ' disegno
    tempVer_vis_spintaM = True
    ' Drawing is suspended while the layer is cleared and refilled, so the view refreshes once
    ' when the flag is reset. tempVer_vis_spintaM stays True only for the length of this drawing
    ' block.
    cad_principale.CadSospendiDisegno = True
    cad_principale.CadLivelli.Attiva("SpTer")
    ' Clearing the active layer makes the new thrust drawing replace the previous one instead of
    ' overlaying it.
    cad_principale.CadSvuotaLivelloAttivo()
    Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, spinta_risA, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)
    cad_principale.CadSospendiDisegno = False
    tempVer_vis_spintaM = False
  End Sub

  Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

  End Sub

  ''' <summary>
  ''' Maps the slider to a trial depth between -zmin and 0 and redraws the thrust there. The two
  ''' steps give delta_z = -(zmin - zmin*Value/100). For example, with zmin 5 and Value 40, the
  ''' first step gives -2 and the second gives -(5 - 2) = -3. Value 0 gives -5 and Value 100 gives
  ''' 0.
  ''' </summary>
  Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
    ' Skips the work while Visuali or other code is setting controls with m_eventoff raised.
    If m_eventoff Then Exit Sub
    ' disegno spinta limite
    Dim zmin As Double = ESG1_elev_conc_z_pf - cp2_cz(2, 0)
    ' modifico il .Z
    Dim delta_z As Double = zmin * (TrackBar1.Value / 100#) * -1.0#
    delta_z = (zmin + delta_z) * -1

    ' Stores the depth so that Button8 later draws at the same depth.
    c_ZspintaProva_sudd.NumValore = delta_z
    ' calcolo coefficienti di spinta
    FemLocale.CalcolaBetamBetas()
    FemLocale.CalcolaKhKv()
    ' imposto i dati
    Dim spintaM As MideVan.GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
    ' With no thrust data or no result the handler exits before clearing the layer, so the
    ' previous drawing stays on screen.
    If spintaM Is Nothing Then Exit Sub
    ' calcolo la spinta
    Dim spinta_risA As MideVan.GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(spintaM, delta_z)
    If spinta_risA Is Nothing Then Exit Sub
    ' disegno
    tempVer_vis_spintaM = True
    cad_principale.CadSospendiDisegno = True
    cad_principale.CadLivelli.Attiva("SpTer")
    cad_principale.CadSvuotaLivelloAttivo()
    Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, spinta_risA, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)
    cad_principale.CadSospendiDisegno = False
    tempVer_vis_spintaM = False

    ' c_p1 shows the same trial depth, and c_p2 shows the total pressure at that depth for the
    ' selected case.
    c_p1.NumValore = delta_z
    c_p2.NumValore = CalcolaPressioneTotaleDaQuota_(c_p1.NumValore, RIS_CasSel)
  End Sub

  ''' <summary>
  ''' Reruns the slider handler so the drawing picks up the option passed as the fourth argument of
  ''' DisegnaSpintaMonte. The m_eventoff guard applies here as well.
  ''' </summary>
  Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
    TrackBar1_ValueChanged(sender, e)
  End Sub

  ''' <summary>
  ''' Same as CheckBox6, for the option passed as the fifth argument of DisegnaSpintaMonte.
  ''' </summary>
  Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
    TrackBar1_ValueChanged(sender, e)
  End Sub

  ''' <summary>
  ''' Full report: selects report type 0, then saves it through ProgSalvaRelazione, with
  ''' Relazione.CreaRelazione building the content.
  ''' </summary>
  Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
    ImpostaTipoRel(0)
    g_dp.ProgSalvaRelazione(SaveFileDialog1, AddressOf Relazione.CreaRelazione, True, True, String.Empty)
  End Sub
  ''' <summary>
  ''' Menu entry that does the same as ToolStripButton12.
  ''' </summary>
  Private Sub RelazioneDiCalcoloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelazioneDiCalcoloToolStripMenuItem.Click
    ImpostaTipoRel(0)
    g_dp.ProgSalvaRelazione(SaveFileDialog1, AddressOf Relazione.CreaRelazione, True, True, String.Empty)
  End Sub

  ''' <summary>
  ''' Turns on every rel_cb_ section flag, then turns some off according to tipo. Type 0 drops only
  ''' rel_cb_24. Type 1 drops seven sections. Any other value leaves every flag on. The reset comes
  ''' first, so flags left over from an earlier custom report never carry over.
  ''' </summary>
  Private Sub ImpostaTipoRel(ByVal tipo As Integer)
    rel_cb_1 = True
    rel_cb_2 = True
    rel_cb_3 = True
    rel_cb_3_1 = True
    rel_cb_3_2 = True
    rel_cb_4 = True
    rel_cb_5 = True
    rel_cb_6 = True
    rel_cb_7 = True
    rel_cb_8 = True
    rel_cb_9 = True
    rel_cb_10 = True
    rel_cb_11 = True
    rel_cb_12 = True
    rel_cb_13 = True
    rel_cb_14 = True
    rel_cb_15 = True
    rel_cb_16 = True
    rel_cb_17 = True
    rel_cb_17_1 = True
    rel_cb_18 = True
    rel_cb_19 = True
    rel_cb_20 = True
    rel_cb_21 = True
    rel_cb_22 = True
    rel_cb_22_1 = True
    rel_cb_22_2 = True
    rel_cb_22_d = True
    rel_cb_23 = True
    rel_cb_24 = True
    rel_cb_25 = True

    Select Case tipo
      Case 0

        rel_cb_24 = False
      Case 1
        ' disattivo tutto esclusa la riepilogativa
        rel_cb_3_1 = False
        rel_cb_3_2 = False
        rel_cb_6 = False
        rel_cb_19 = False
        rel_cb_22_d = False
        rel_cb_24 = False
        rel_cb_25 = False
    End Select

    FunzAnnulla()
  End Sub
  ''' <summary>
  ''' Custom report. It does not call ImpostaTipoRel, so the report uses the rel_cb_ flags as they
  ''' stand when the dialog closes. Any result other than OK leaves the Using block early, so the
  ''' dialog is still disposed.
  ''' </summary>
  Private Sub RelazionePersonalizzataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RelazionePersonalizzataToolStripMenuItem.Click
    Using fopt As New OpzRelazione
      fopt.ShowDialog(Me)
      ' controllo se è stato premuto il tasto OK
      ' solo se OK genero la relazione, altrimenti è come un "Annulla"
      If fopt.DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub
    End Using

    g_dp.ProgSalvaRelazione(SaveFileDialog1, AddressOf Relazione.CreaRelazione, True, True, String.Empty)
  End Sub

  ''' <summary>
  ''' Applies preset view ind. Every pin turns grey, the baseline tree of view 0 is applied, and the
  ''' case then overrides parts of it. Only the pin of the applied view turns green. Views 2 and 3
  ''' need p_vis_ris to be enabled; otherwise a message appears and their pin stays grey. m_eventoff
  ''' is held True throughout, so the checkbox handlers don't redraw once per change.
  ''' </summary>
  Sub Visuali(ByVal ind As Integer)
    m_eventoff = True
    p_vis_0.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_1.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_2.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_3.BackgroundImage = WinCtr.Ris_Pin_grey()

    ' Vista 0
    cb_albero.Nodes("Muro").Checked = True
    cb_albero.Nodes("Muro").Nodes("Conci").Checked = True
    cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Vertici").Checked = False
    cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Nodes("Etichette_pal").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Checked = True
    cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Nodes("Etichetta").Checked = True
    cb_albero.Nodes("Muro").Nodes("Tiranti").Checked = True
    cb_albero.Nodes("Muro").Nodes("Tiranti").Nodes("Etichette_tir").Checked = True

    ' In the baseline the reinforcement layer is off; only views 1 and 2 turn it on.
    cb_albero.Nodes("Armatura").Checked = False
    cb_albero.Nodes("Armatura").Nodes("Esplosi").Checked = True
    cb_albero.Nodes("Armatura").Nodes("Quote_arm").Checked = True
    cb_albero.Nodes("Armatura").Nodes("Quote_arm").Nodes("Gruppi").Checked = True

    cb_albero.Nodes("Terreno").Checked = True
    cb_albero.Nodes("Terreno").Nodes("Retini").Checked = True
    cb_albero.Nodes("Terreno").Nodes("Vertici_prf").Checked = True
    cb_albero.Nodes("Terreno").Nodes("Vertici_prf").Nodes("Valori_prf").Checked = False
    cb_albero.Nodes("Terreno").Nodes("Etichette_ter").Checked = True
    cb_albero.Nodes("Terreno").Nodes("Falda").Checked = True
    cb_albero.Nodes("Carichi").Checked = True
    cb_albero.Nodes("Carichi").Nodes("sul Terreno").Checked = True
    cb_albero.Nodes("Carichi").Nodes("sul Terreno").Nodes("Valori_car").Checked = True
    cb_albero.Nodes("Centri").Checked = True

    ' Results are hidden by default. Only views 2 and 3 set cb_RIS, and only when analysis results
    ' are available.
    cb_RIS.Checked = False
    Select Case ind
      Case 0

        ' imposto tutto come "vista 0"
        p_vis_0.BackgroundImage = WinCtr.Ris_Pin_green()
      ' Reinforcement view: the reinforcement stays visible, while pile and key labels, tie rods,
      ' soil, loads and centres are hidden.
      Case 1
       
        cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked = True
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Nodes("Etichette_pal").Checked = False
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Nodes("Etichetta").Checked = False
        cb_albero.Nodes("Muro").Nodes("Tiranti").Checked = False

        cb_albero.Nodes("Armatura").Checked = True
        cb_albero.Nodes("Armatura").Nodes("Esplosi").Checked = True
        cb_albero.Nodes("Armatura").Nodes("Quote_arm").Checked = True
        cb_albero.Nodes("Armatura").Nodes("Quote_arm").Nodes("Gruppi").Checked = False

        cb_albero.Nodes("Terreno").Checked = False
        cb_albero.Nodes("Carichi").Checked = False
        cb_albero.Nodes("Centri").Checked = False

        p_vis_1.BackgroundImage = WinCtr.Ris_Pin_green()
      ' Results view: the tree is reduced as in view 1, but exploded bars and reinforcement
      ' dimensions are off too.
      Case 2
       
        cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Quote_fond").Checked = True
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Pali").Nodes("Etichette_pal").Checked = False
        cb_albero.Nodes("Muro").Nodes("Fondazione").Nodes("Dente").Nodes("Etichetta").Checked = False
        cb_albero.Nodes("Muro").Nodes("Tiranti").Checked = False

        cb_albero.Nodes("Armatura").Checked = True
        cb_albero.Nodes("Armatura").Nodes("Esplosi").Checked = False
        cb_albero.Nodes("Armatura").Nodes("Quote_arm").Checked = False
        cb_albero.Nodes("Armatura").Nodes("Quote_arm").Nodes("Gruppi").Checked = False

        cb_albero.Nodes("Terreno").Checked = False
        cb_albero.Nodes("Carichi").Checked = False
        cb_albero.Nodes("Centri").Checked = False

        ' A disabled p_vis_ris is taken to mean that no analysis has run yet. The message language
        ' comes from a case-insensitive match of CodiceLingua with "en" or "fr". Any other code
        ' gets the Italian text.
        If p_vis_ris.Enabled = False Then
          If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MessageBox.Show("First, run the analysis...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            MessageBox.Show("Vous devez d'abord lancer le calcul...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Else
            MessageBox.Show("Eseguire prima l'analisi...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
        Else
          ' For the wall stem, view 2 shows only the P diagram and the two _fs options; piles, tie
          ' rods, constraints and key stay off.
          cb_RIS.Checked = True
          cb_ris_elv_P.Checked = True
          cb_ris_elv_F.Checked = False
          cb_ris_elv_N.Checked = False
          cb_ris_elv_T.Checked = False
          cb_ris_elv_M.Checked = False
          cb_ris_elv_mom_fs.Checked = True
          cb_ris_elv_tag_fs.Checked = True

          cb_ris_CAP.Checked = False

          cb_ris_fnd_S.Checked = False
          cb_ris_fnd_P.Checked = True
          cb_ris_fnd_T.Checked = False
          cb_ris_fnd_M.Checked = False
          cb_ris_fnd_mom_fs.Checked = True
          cb_ris_fnd_tag_fs.Checked = True

          cb_ris_pal_N.Checked = False
          cb_ris_pal_T.Checked = False
          cb_ris_pal_M.Checked = False
          cb_ris_pal_mom_fs.Checked = True
          cb_ris_pal_tag_fs.Checked = True

          cb_ris_tir.Checked = False
          cb_ris_tir_mod.Checked = False

          cb_ris_vin.Checked = False
          cb_ris_pal.Checked = False
          cb_ris_dente.Checked = False

          p_vis_2.BackgroundImage = WinCtr.Ris_Pin_green()
        End If
      Case 3
        
        ' These two checkboxes are cleared even when the analysis is missing and no other view-3
        ' settings apply.
        cb_vis_pianta.Checked = False
        cb_vis_prospetto.Checked = False
        If p_vis_ris.Enabled = False Then
          If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MessageBox.Show("First, run the analysis...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            MessageBox.Show("Vous devez d'abord lancer le calcul...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          Else
            MessageBox.Show("Eseguire prima l'analisi...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
        Else
          ' View 3 is the only case that changes the soil hatch node; view 0 turns it back on
          ' through the baseline.
          cb_albero.Nodes("Terreno").Nodes("Retini").Checked = False

          cb_ris_elv_P.Checked = True
          cb_ris_elv_F.Checked = False
          cb_ris_elv_N.Checked = False
          cb_ris_elv_T.Checked = True
          cb_ris_elv_M.Checked = True
          cb_ris_elv_mom_fs.Checked = True
          cb_ris_elv_tag_fs.Checked = True

          cb_ris_CAP.Checked = True

          cb_ris_fnd_S.Checked = True
          cb_ris_fnd_P.Checked = True
          cb_ris_fnd_T.Checked = True
          cb_ris_fnd_M.Checked = True
          cb_ris_fnd_mom_fs.Checked = True
          cb_ris_fnd_tag_fs.Checked = True

          cb_ris_pal_N.Checked = False
          cb_ris_pal_T.Checked = False
          cb_ris_pal_M.Checked = False
          cb_ris_pal_mom_fs.Checked = True
          cb_ris_pal_tag_fs.Checked = True

          cb_ris_tir.Checked = True
          cb_ris_tir_mod.Checked = False

          cb_ris_vin.Checked = True
          cb_ris_pal.Checked = True
          cb_ris_dente.Checked = True

          ' View 3 turns on most result diagrams, including CAP, constraints, piles, key and tie
          ' rods, but not tie-rod modes or pile N/T/M.
          cb_RIS.Checked = True

          p_vis_3.BackgroundImage = WinCtr.Ris_Pin_green()
        End If
    End Select
    ' The flag is lowered before the single full redraw, so later user edits trigger their
    ' handlers again.
    m_eventoff = False
    RidisegnaTutto()
    ' Exploded bars are realigned only after views 1 and 2, the ones that turn the reinforcement
    ' layer on.
    If ind = 1 Or ind = 2 Then AllineaFerriEspl()
  End Sub

  Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
    Visuali(0)
  End Sub

  Private Sub Button19_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
    Visuali(1)
  End Sub

  Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
    Visuali(2)
  End Sub

  ''' <summary>
  ''' The dialog result is ignored; the calculate button is shown in any case.
  ''' </summary>
  Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
    Dim nrm As New NormeNTC
    nrm.ShowDialog(Me)
    BottoneCalcolaVisibile(True)
  End Sub
  Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
    Dim sger As New SchemiInseriscii
    sger.FormPrincipale = Me
    sger.ShowDialog(Me)
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Load-case editing with rollback. The backup is taken before the dialog opens. OK keeps the
  ''' edits and redraws, and any other result restores the backup.
  ''' </summary>
  Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
    Dim fCar As New CasiCarico
    fCar.FormPrincipale = Me
    BackUpCrea()
    If fCar.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      RidisegnaTutto()
      BottoneCalcolaVisibile(True)
    Else
      BackUpRipristina()
    End If
  End Sub

  ''' <summary>
  ''' Menu entry that repeats the ToolStripButton6 logic.
  ''' </summary>
  Private Sub CasiDiCaricoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CasiDiCaricoToolStripMenuItem.Click
    Dim fCar As New CasiCarico
    fCar.FormPrincipale = Me
    BackUpCrea()
    If fCar.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
      RidisegnaTutto()
      BottoneCalcolaVisibile(True)
    Else
      BackUpRipristina()
    End If
  End Sub

  ''' <summary>
  ''' Stores the chosen type for the point load selected in cmb_TcarP_listacarichi. The cast
  ''' requires the combo's item order to match the Tipo_CarT values.
  ''' </summary>
  Private Sub cmb_TcarP_tipologia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_TcarP_tipologia.SelectedIndexChanged
    If m_eventoff Then Exit Sub
    CAR1_Tpun_tipo(cmb_TcarP_listacarichi.SelectedIndex) = CType(cmb_TcarP_tipologia.SelectedIndex, Tipo_CarT)
    Aggiorna_carichi_TcarP(cmb_TcarP_listacarichi.SelectedIndex)
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Same as the point-load handler, for the load in the cmb_TcarN_listacarichi list.
  ''' </summary>
  Private Sub cmb_TcarN_tipologia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_TcarN_tipologia.SelectedIndexChanged
    If m_eventoff Then Exit Sub
    CAR1_Tnas_tipo(cmb_TcarN_listacarichi.SelectedIndex) = CType(cmb_TcarN_tipologia.SelectedIndex, Tipo_CarT)
    Aggiorna_carichi_TcarN(cmb_TcarN_listacarichi.SelectedIndex)
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' The mode is stored as the raw combo index, with no enum cast.
  ''' </summary>
  Private Sub cmb_TcarN_modi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_TcarN_modi.SelectedIndexChanged
    If m_eventoff Then Exit Sub
    CAR1_Tnas_modo(cmb_TcarN_listacarichi.SelectedIndex) = cmb_TcarN_modi.SelectedIndex
    Aggiorna_carichi_TcarN(cmb_TcarN_listacarichi.SelectedIndex)
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  Private Sub p_vis_0_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_vis_0.MouseDown
    Visuali(0)
  End Sub

  Private Sub p_vis_1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_vis_1.MouseDown
    Visuali(1)
  End Sub

  Private Sub p_vis_2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_vis_2.MouseDown
    Visuali(2)
  End Sub

  Private Sub Label115_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label115.MouseDown
    Visuali(0)
  End Sub

  Private Sub Label126_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label126.MouseDown
    Visuali(1)
  End Sub

  Private Sub Label114_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label114.MouseDown
    Visuali(2)
  End Sub

  ''' <summary>
  ''' A direct click in the tree means no preset is current any more, so all four pins turn grey.
  ''' </summary>
  Private Sub cb_albero_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cb_albero.MouseDown
    p_vis_0.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_1.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_2.BackgroundImage = WinCtr.Ris_Pin_grey()
    p_vis_3.BackgroundImage = WinCtr.Ris_Pin_grey()
  End Sub
#Region "Vincoli"
  ''' <summary>
  ''' VINC1_Si mirrors the checkbox, and the group, list and add/delete buttons follow it.
  ''' </summary>
  Private Sub cb_vin_att_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_vin_att.CheckedChanged
    If m_eventoff Then Exit Sub
    VINC1_Si = cb_vin_att.Checked
    gb_vin.Enabled = VINC1_Si
    cmb_vin_listafile.Enabled = VINC1_Si
    bt_vin_agg.Enabled = VINC1_Si
    bt_vin_elim.Enabled = VINC1_Si
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  Private Sub cmb_vin_listafile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_vin_listafile.SelectedIndexChanged
    If m_eventoff Then Exit Sub
    AggiornaVincoli(cmb_vin_listafile.SelectedIndex)
    RidisegnaTutto()
  End Sub

  ''' <summary>
  ''' At most 10 constraints. After adding, the editor is refreshed on index VINC1_num - 1, the last
  ''' entry.
  ''' </summary>
  Private Sub bt_vin_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_vin_agg.Click
    If VINC1_num = 10 Then Exit Sub
    AggiungiVincolo()
    AggiornaVincoli(VINC1_num - 1)
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  Private Sub bt_vin_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_vin_elim.Click
    ' The last remaining constraint is never deleted. Unchecking cb_vin_att instead raises its
    ' handler, which switches constraints off and disables the panel unless m_eventoff is set.
    If VINC1_num = 1 Then cb_vin_att.Checked = False : Exit Sub
    EliminaVincolo(cmb_vin_listafile.SelectedIndex)
    AggiornaVincoli(VINC1_num - 1)
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Checked stores rotation type 0 and unchecked stores 1. The imposed-rotation field is usable
  ''' only when the box is checked.
  ''' </summary>
  Private Sub cb_vin_rot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_vin_rot.CheckedChanged
    If m_eventoff Then Exit Sub
    If cb_vin_rot.Checked Then
      VINC1_tp_Rotaz(cmb_vin_listafile.SelectedIndex) = 0
    Else
      VINC1_tp_Rotaz(cmb_vin_listafile.SelectedIndex) = 1
    End If
    c_vin_rot.Enabled = cb_vin_rot.Checked
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Stored type codes do not match combo indices. Index 1 stores 0 and gives the field a length
  ''' unit with the stored imposed value. Index 2 stores 2 and shows the stiffness-per-length field.
  ''' Any other index stores 1 with value 0.
  ''' </summary>
  Private Sub cb_vin_trs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_vin_trs.SelectedIndexChanged
    If m_eventoff Then Exit Sub
    Select Case cb_vin_trs.SelectedIndex
      Case 1
        VINC1_tp_Trasl(cmb_vin_listafile.SelectedIndex) = 0
        c_vin_trs.NumGrandezza = MideVan.UMisGrandezza.Lunghezza
        c_vin_trs.NumValore = VINC1_tp_Trasl_imp(cmb_vin_listafile.SelectedIndex)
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
        VINC1_tp_Trasl(cmb_vin_listafile.SelectedIndex) = 2
        c_vin_trs.NumGrandezza = MideVan.UMisGrandezza.DaDimensione(MideVan.UMis.Dimensione.ForzaSuLunghezza, MideVan.UMis.TipoDimensione.Nessuna, 1)
        c_vin_trs.NumValore = VINC1_tp_Trasl_rig(cmb_vin_listafile.SelectedIndex)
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
        VINC1_tp_Trasl(cmb_vin_listafile.SelectedIndex) = 1
        ' For index -1, setting 0 re-enters this handler once, lands in the same branch, and then
        ' stops because the index no longer changes.
        cb_vin_trs.SelectedIndex = 0
        c_vin_trs.NumValore = 0
        c_vin_trs.Visible = False
        Label251.Visible = False
        Label215.Visible = False
        Label215.Text = ""
    End Select
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub


  ''' <summary>
  ''' The quota must lie in the range (cp2_cz(0,0), 0]. With cp2_cz(0,0) = -4, both -4 and 0.1 are
  ''' rejected, while -2 and 0 are accepted. A rejected value keeps the old text and leaves
  ''' VINC1_quota unchanged. This check does not look at m_eventoff.
  ''' </summary>
  Private Sub c_vin_z_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_vin_z.ISNumTextChanging
    If e.ValoreNuovo <= cp2_cz(0, 0) Or e.ValoreNuovo > 0 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The constraint must be located on the stem.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("L'appui doit être située sur la voile.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Il vincolo deve essere posizionato sul fusto del muro.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      e.ConsentiModifica = False
      Return
    End If
    e.ConsentiModifica = True
    VINC1_quota(cmb_vin_listafile.SelectedIndex) = e.ValoreNuovo
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Any imposed rotation is accepted and stored for the selected constraint.
  ''' </summary>
  Private Sub c_vin_rot_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_vin_rot.ISNumTextChanging
    e.ConsentiModifica = True
    VINC1_tp_Rotaz_imp(cmb_vin_listafile.SelectedIndex) = e.ValoreNuovo
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Only type 0 (imposed translation) and type 2 (stiffness) store a value. A stiffness must be
  ''' greater than 0, so 0 and negatives are refused and the handler returns before redrawing.
  ''' </summary>
  Private Sub c_vin_trs_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_vin_trs.ISNumTextChanging
    Select Case VINC1_tp_Trasl(cmb_vin_listafile.SelectedIndex)
      Case 0
        e.ConsentiModifica = True
        VINC1_tp_Trasl_imp(cmb_vin_listafile.SelectedIndex) = e.ValoreNuovo
      Case 2
        If e.ValoreNuovo <= 0 Then
          e.ConsentiModifica = False
          Return
        End If
        e.ConsentiModifica = True
        VINC1_tp_Trasl_rig(cmb_vin_listafile.SelectedIndex) = e.ValoreNuovo
    End Select
    RidisegnaTutto()
    BottoneCalcolaVisibile(True)
  End Sub

  ''' <summary>
  ''' Unlike the other constraint edits, a description change does not call BottoneCalcolaVisibile.
  ''' </summary>
  Private Sub txt_vin_desc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_vin_desc.TextChanged
    If m_eventoff Then Exit Sub
    VINC1_desc(cmb_vin_listafile.SelectedIndex) = txt_vin_desc.Text
    RidisegnaTutto()
    ' la descrizione non aggiunge al fabbisogno di ram
  End Sub

#End Region

End Class
