' Event handlers for the main form. They take edits from the input controls, store them in the
' form's working fields, and in most cases call BottoneCalcolaVisibile(True) afterwards. The
' wall-lining handlers call BackUpCrea before they change a value and RidisegnaTutto after, so the
' snapshot holds the state from before the edit. The language handlers reload all settings while
' m_eventoff is raised, and every handler that checks that flag does nothing during the reload.
' Other handlers open helper forms, start drawing commands through FunzAvvia, or run a
' slope-stability analysis and draw it on dedicated CAD layers.
Imports MideVan
Imports MideVan.Geo
Imports IS_MideVanBase
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Codes passed to FunzAvvia to start an interactive command. The numbers are set by hand and
    ''' are not in declaration order, but each member's value is unique, so a new member needs a
    ''' number no other member uses.
    ''' </summary>
    Friend Enum NumeroFunzione
        Nessuna = 0
        Zoom_Finestra = 10
        Zoom_Finestra_Inversa = 100
        Sposta = 110
        Misura_Area = 120
        Misura_Distanza = 20
        Spacca_Concio = 30
        Ridefinisci_Sezione = 40
        Allarga_Concio = 50
        Allarga_Muro = 60
        Ridefinisci_Fondazione = 70
        Ridefinisci_Concio = 80
        Modifica_Lunghezza_Ferro = 140
        Modifica_Diametro_Ferro = 150

        Modifica_Diametro_Ferro_Tutti = 220
        Modifica_Numero_Ferro_Tutti = 240

        Duplica_Ferro = 230
        Specchia_Ferro_orz = 250
        Specchia_Ferro_vrt = 260
        Copia_Forma_Ferro = 270

        Elimina_Ferro = 160
        Elimina_Tratto_Ferro = 170
        Sposta_Ferro_X = 180
        Sposta_Ferro_Z = 190
        Sposta_Ferro = 200
        Info_Quote = 90
        Aggiungi_Punti_Profili = 130
        Sposta_Dxf = 210

    End Enum


    ''' <summary>
    ''' The check runs before BackUpCrea, so a rejected value creates no backup and leaves
    ''' ESG1_riv_spess unchanged. For example, 25 is refused and 20.0 is accepted, because only
    ''' values strictly above 20.0 are blocked.
    ''' </summary>
    Private Sub c_muro_riv_spess_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_riv_spess.ISNumTextChanging
        If e.ValoreNuovo > 20.0 Then
            e.ConsentiModifica = False
            Exit Sub
        End If

        ' The backup is taken before the field is overwritten, so the snapshot still holds the old
        ' thickness.
        BackUpCrea()
        ESG1_riv_spess = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Unlike the thickness handler, this one has no bound. Any value, including zero or a negative
    ''' one, is backed up, stored and redrawn.
    ''' </summary>
    Private Sub c_muro_riv_ps_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_muro_riv_ps.ISNumTextChanging
        BackUpCrea()
        ESG1_riv_ps = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The description is only stored. No backup, redraw or BottoneCalcolaVisibile call follows, so
    ''' text edits do not count as changes to the model.
    ''' </summary>
    Private Sub txt_muro_riv_descr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_muro_riv_descr.TextChanged
        ESG1_riv_descr = txt_muro_riv_descr.Text

    End Sub

    Private Sub CheckBox7_CheckedChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_ris_tens.CheckedChanged
        ' While m_eventoff is set, for example during a language switch, the controls are being
        ' filled by code and the results view must not be rebuilt.
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    Private Sub InfoMuroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoMuroToolStripMenuItem.Click
        Dim dg As New InfoMuro()


        ' The dialog is modal with this form as owner, and it is disposed once it closes.
        dg.ShowDialog(Me)
        If dg.DialogResult = System.Windows.Forms.DialogResult.OK Then
        End If
        dg.Dispose()
    End Sub

    Private Sub Button5_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        ' One instance is created on first use and then reused. AddOwnedForm runs only once, at
        ' creation, and the FormPrincipale link is set again before each non-modal Show.
        If of_Menu_terreno Is Nothing Then
            of_Menu_terreno = New Menu_terreno
            Me.AddOwnedForm(of_Menu_terreno)
        End If

        of_Menu_terreno.FormPrincipale = Me
        of_Menu_terreno.Show()

    End Sub

    Private Sub TutorialToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TutorialToolStripMenuItem.Click
        Try
            ' Process.Start hands the PDF to the shell, so whichever program is associated with
            ' .pdf opens it. Any exception, such as a missing file or no associated program, ends
            ' in the message below.
            Process.Start(g_dp.DirManuali & "\Tut_MuroControterra.pdf")
        Catch ex As Exception
            ' The language code is compared case-insensitively. Any code other than en or fr falls
            ' through to the Italian message.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Error opening file ""Tut_MuroControterra.pdf""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Erreur lors de l'ouverture du fichier ""Tut_MuroControterra.pdf""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Errore nell'apertura del file ""Tut_MuroControterra.pdf""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try
    End Sub

    Private Sub OrizzontalmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrizzontalmenteToolStripMenuItem.Click
        ' Both mirror commands go through FunzAvvia, so they follow the same interactive pipeline
        ' as the other rebar edits.
        FunzAvvia(NumeroFunzione.Specchia_Ferro_orz)

    End Sub

    Private Sub VerticalmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalmenteToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Specchia_Ferro_vrt)

    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        ' k0 = 1 - sin(phi), with phi converted from degrees to radians and rounded to two
        ' decimals. For phi = 30, sin is 0.5 and k0 = 0.50. For phi = 35, 1 - 0.5736 gives 0.43.
        ' The selected soil index is used directly into both arrays, so a soil must be selected.
        TRF1_ter_k0(cmb_ter_terreno.SelectedIndex) = Math.Round(1 - Math.Sin(TRF1_ter_phi(cmb_ter_terreno.SelectedIndex) * Math.PI / 180.0), 2)
        ' The control is set from the stored value so that it shows the rounded figure.
        c_ter_k0.NumValore = TRF1_ter_k0(cmb_ter_terreno.SelectedIndex)
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub StabilitàPendioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StabilitàPendioToolStripMenuItem.Click
        Dim sp As StabPendio = New StabPendio

        sp.FormPrincipale = Me
        ' The dialog is modal and BottoneCalcolaVisibile runs afterwards whatever the dialog
        ' returned.
        sp.ShowDialog()
        sp.Dispose()
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        ' The layer is activated before it is cleared, because CadSvuotaLivelloAttivo empties only
        ' the active layer. Drawing is suspended while the centre grid is added and resumed
        ' afterwards.
        cad_principale.CadLivelli.Attiva("StabCentri")
        cad_principale.CadSvuotaLivelloAttivo()
        cad_principale.CadSospendiDisegno = True
        Disegni.Disegna_magliaCentri(cad_principale.CadDisegno, False)
        cad_principale.CadSospendiDisegno = False
    End Sub

    Private Sub CopiaPropietàToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaPropietàToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Copia_Forma_Ferro)
    End Sub

    Private Sub cb_ris_stab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_stab.Click
        ' When no STB1 item is defined yet, the stability dialog is offered first. The count is
        ' checked again after it closes, and the analysis is abandoned if the user still defined
        ' none.
        If STB1_Ctr_num <= 0 Then
            Dim sp As StabPendio = New StabPendio

            sp.FormPrincipale = Me
            sp.ShowDialog()
            BottoneCalcolaVisibile(True)
            If STB1_Ctr_num <= 0 Then
                Exit Sub
            End If
        End If


        Dim geo_pres As GeoStabilitaPendioStrisce
        Dim dati_analisi As GeoStabilitaPendioStrisce.DatiAnalisi

        Dim metodo As MCalPendioEquLimite
        ' Index 0 selects Bishop simplified and index 1 selects Fellenius. Any other index,
        ' including -1 when nothing is selected, ends the handler before any calculation.
        Select Case cb_stab_metodo.SelectedIndex
            Case 0
                metodo = Geo.MCalPendioEquLimite.Bishop_semplificato
            Case 1
                metodo = Geo.MCalPendioEquLimite.Fellenius
            Case Else
                Exit Sub
        End Select

        ' The slope model is built for the currently selected load case, RIS_CasSel, with that
        ' case's own CAS1_Ssm_SI entry.
        geo_pres = StabPen.ImpostaDatiPendio(RIS_CasSel, CAS1_Ssm_SI(RIS_CasSel))
        dati_analisi = geo_pres.CalcolaFattoriSicurezza(metodo)

        ' A Nothing result returns before the CAD is touched, so the StabPendio layer keeps
        ' whatever it showed before.
        If dati_analisi Is Nothing Then Exit Sub

        ' Drawing is suspended before the layer is switched and cleared, so the empty layer is
        ' never displayed. It is resumed only after the new plot has been added.
        cad_principale.CadSospendiDisegno = True
        cad_principale.CadLivelli.Attiva("StabPendio")
        cad_principale.CadSvuotaLivelloAttivo()
        Disegni.DisegnaStabilitaPendio(cad_principale.CadDisegno, RIS_CasSel, geo_pres, dati_analisi, CheckBox7.Checked, CheckBox8.Checked, False, CheckBox10.Checked, metodo, g_dp.CodiceLingua)
        cad_principale.CadSospendiDisegno = False

    End Sub

    Private Sub c_stb_lin_it_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_stb_lin_it.Click
        ' Re-entry is blocked while m_eventoff is set, and choosing the language already active
        ' does nothing, using a case-insensitive compare.
        If m_eventoff Then Exit Sub
        If String.Compare(g_dp.CodiceLingua, "it", True) = 0 Then Exit Sub

        g_dp.CodiceLingua = "it"

        AggiornaLinguaIt()
        ' Global parameters are regenerated before local ones, and both after the new code is set,
        ' so they pick up the new language.
        g_dp.RigeneraParametriGLobali(True, Nothing)
        g_dp.RigeneraParametriLocali(True, Nothing)
        ' m_eventoff stays raised across AggiornaTutto and RidisegnaTutto. Handlers that check it,
        ' such as cb_ris_tens and the language handlers, then ignore the change events raised
        ' while the controls are refilled.
        m_eventoff = True
        AggiornaTutto()
        RidisegnaTutto()
        m_eventoff = False
    End Sub

    Private Sub c_stb_lin_en_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_stb_lin_en.Click
        If m_eventoff Then Exit Sub
        ' This follows the same sequence as the Italian handler, with the English texts applied by
        ' AggiornaLinguaEn.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then Exit Sub

        g_dp.CodiceLingua = "en"

        AggiornaLinguaEn()
        g_dp.RigeneraParametriGLobali(True, Nothing)
        g_dp.RigeneraParametriLocali(True, Nothing)
        m_eventoff = True
        AggiornaTutto()
        RidisegnaTutto()
        m_eventoff = False
    End Sub

    Private Sub c_stb_lin_fr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_stb_lin_fr.Click
        If m_eventoff Then Exit Sub
        ' This follows the same sequence as the Italian handler, with the French texts applied by
        ' AggiornaLinguaFr.
        If String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then Exit Sub

        g_dp.CodiceLingua = "fr"

        AggiornaLinguaFr()
        g_dp.RigeneraParametriGLobali(True, Nothing)
        g_dp.RigeneraParametriLocali(True, Nothing)
        ' The flag is raised only after the parameters are regenerated, around the refresh of the
        ' controls and the drawing.
        m_eventoff = True
        AggiornaTutto()
        RidisegnaTutto()
        m_eventoff = False
    End Sub

    Private Sub cb_opzcal_lunganc_nd_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_lunganc_nd.ISNumTextChanging
        ' Only strictly positive values pass. Zero and negative values get ConsentiModifica =
        ' False.
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_lunganc_nd_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_lunganc_nd.ISNumTextChanged
        ' NumValore is copied into the working field. This handler does not check m_eventoff, so
        ' it also runs when code sets the control.
        FEM_temp_lunganc_nd = cb_opzcal_lunganc_nd.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_lunganc_lm_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_lunganc_lm.ISNumTextChanging
        ' The same positivity rule as the other anchorage value: zero is refused.
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_lunganc_lm_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_lunganc_lm.ISNumTextChanged
        ' This copies the control's value into FEM_temp_lunganc_lm in the same way as the other
        ' anchorage field.
        FEM_temp_lunganc_lm = cb_opzcal_lunganc_lm.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_vermom_nfu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vermom_nfu.CheckedChanged
        ' Each check box in this group copies its state into the matching FEM_temp field one to
        ' one. None checks m_eventoff, so values set by code also reach the working fields.
        FEM_temp_vermom_nfu = cb_opzcal_vermom_nfu.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_vermom_nfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vermom_nfo.CheckedChanged
        FEM_temp_vermom_nfo = cb_opzcal_vermom_nfo.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_vermom_0cm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vermom_0cm.CheckedChanged
        FEM_temp_vermom_0cm = cb_opzcal_vermom_0cm.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_vermom_0cv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vermom_0cv.CheckedChanged
        FEM_temp_vermom_0cv = cb_opzcal_vermom_0cv.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_vermom_0fs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vermom_0fs.CheckedChanged
        ' This copies the check box state into FEM_temp_vermom_0fs, following the same pattern as
        ' the other moment-check options.
        FEM_temp_vermom_0fs = cb_opzcal_vermom_0fs.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_vertag_ivfu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vertag_ivfu.CheckedChanged
        ' The shear-check options follow the same one-to-one pattern, writing into the
        ' FEM_temp_vertag fields.
        FEM_temp_vertag_ivfu = cb_opzcal_vertag_ivfu.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_vertag_ivfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vertag_ivfo.CheckedChanged
        FEM_temp_vertag_ivfo = cb_opzcal_vertag_ivfo.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_vertag_ivpa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vertag_ivpa.CheckedChanged
        FEM_temp_vertag_ivpa = cb_opzcal_vertag_ivpa.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_vertag_tamu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_vertag_tamu.CheckedChanged
        FEM_temp_vertag_tamu = cb_opzcal_vertag_tamu.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fu.CheckedChanged
        ' The crack-check flags are stored directly. The numeric values that follow have their own
        ' positivity guards.
        FEM_temp_verfes_fu = cb_opzcal_verfes_fu.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fo.CheckedChanged
        FEM_temp_verfes_fo = cb_opzcal_verfes_fo.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_ap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_ap.CheckedChanged
        FEM_temp_verfes_ap = cb_opzcal_verfes_ap.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fkt_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_verfes_fkt.ISNumTextChanging
        ' All the crack-check numeric values, fkt and fk1 to fk4, share this guard: a value must
        ' be greater than zero to be accepted.
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_verfes_fkt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fkt.ISNumTextChanged
        ' This stores the accepted value. Only the Changing handler blocks zero or negative input.
        FEM_temp_verfes_fkt = cb_opzcal_verfes_fkt.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fk1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_verfes_fk1.ISNumTextChanging
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_verfes_fk1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fk1.ISNumTextChanged
        FEM_temp_verfes_fk1 = cb_opzcal_verfes_fk1.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fk2_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_verfes_fk2.ISNumTextChanging
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_verfes_fk2_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fk2.ISNumTextChanged
        ' This copies fk2 into its working field in the same way as fk1.
        FEM_temp_verfes_fk2 = cb_opzcal_verfes_fk2.NumValore
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzcal_verfes_fk3_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_verfes_fk3.ISNumTextChanging
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_verfes_fk3_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fk3.ISNumTextChanged
        ' This copies fk3 into its working field in the same way as fk1 and fk2.
        FEM_temp_verfes_fk3 = cb_opzcal_verfes_fk3.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_fk4_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles cb_opzcal_verfes_fk4.ISNumTextChanging
        If e.ValoreNuovo > 0.0 Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub cb_opzcal_verfes_fk4_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_fk4.ISNumTextChanged
        ' This copies fk4 into its working field in the same way as fk1 to fk3.
        FEM_temp_verfes_fk4 = cb_opzcal_verfes_fk4.NumValore
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verfes_dfe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verfes_dfe.SelectedIndexChanged
        ' The selection is turned into a code with two values. Index 1 gives 1, and any other
        ' index, including -1 with no selection, gives 0.
        If cb_opzcal_verfes_dfe.SelectedIndex = 1 Then
            FEM_temp_verfes_dfe = 1
        Else
            FEM_temp_verfes_dfe = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verstg_iam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verstg_iam.CheckedChanged
        ' The stress-check flags are copied one to one into their FEM_temp_verstg fields.
        FEM_temp_verstg_iam = cb_opzcal_verstg_iam.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verstg_crt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verstg_crt.CheckedChanged
        FEM_temp_verstg_crt = cb_opzcal_verstg_crt.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verstg_crp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verstg_crp.CheckedChanged
        FEM_temp_verstg_crp = cb_opzcal_verstg_crp.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verstg_cmp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verstg_cmp.SelectedIndexChanged
        ' This maps to three codes. Indexes 1 and 2 keep their value, and anything else, such as
        ' 0, 3 or -1, becomes 0.
        If cb_opzcal_verstg_cmp.SelectedIndex = 1 Then
            FEM_temp_verstg_cmp = 1
        ElseIf cb_opzcal_verstg_cmp.SelectedIndex = 2 Then
            FEM_temp_verstg_cmp = 2
        Else
            FEM_temp_verstg_cmp = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_verrib_cti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_verrib_cti.SelectedIndexChanged
        ' The same three-code mapping: only indexes 1 and 2 pass through, and every other index is
        ' stored as 0.
        If cb_opzcal_verrib_cti.SelectedIndex = 1 Then
            FEM_temp_verrib_cti = 1
        ElseIf cb_opzcal_verrib_cti.SelectedIndex = 2 Then
            FEM_temp_verrib_cti = 2
        Else
            FEM_temp_verrib_cti = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_pali_qst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_pali_qst.SelectedIndexChanged
        ' The pile option uses the same three-code mapping as the other option lists.
        If cb_opzcal_pali_qst.SelectedIndex = 1 Then
            FEM_temp_pali_qst = 1
        ElseIf cb_opzcal_pali_qst.SelectedIndex = 2 Then
            FEM_temp_pali_qst = 2
        Else
            FEM_temp_pali_qst = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_pali_rtr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_pali_rtr.SelectedIndexChanged
        ' This list allows four codes. Indexes 1 to 3 keep their value and any other index,
        ' including -1, is stored as 0.
        If cb_opzcal_pali_rtr.SelectedIndex = 1 Then
            FEM_temp_pali_rtr = 1
        ElseIf cb_opzcal_pali_rtr.SelectedIndex = 2 Then
            FEM_temp_pali_rtr = 2
        ElseIf cb_opzcal_pali_rtr.SelectedIndex = 3 Then
            FEM_temp_pali_rtr = 3
        Else
            FEM_temp_pali_rtr = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzcal_pali_mod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_pali_mod.SelectedIndexChanged
        ' The three-code mapping again: 1 and 2 pass through and everything else becomes 0.
        If cb_opzcal_pali_mod.SelectedIndex = 1 Then
            FEM_temp_pali_mod = 1
        ElseIf cb_opzcal_pali_mod.SelectedIndex = 2 Then
            FEM_temp_pali_mod = 2
        Else
            FEM_temp_pali_mod = 0
        End If
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzCal_sism_sml_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_sism_sml.CheckedChanged
        ' The seismic options are stored as plain booleans, and each edit calls
        ' BottoneCalcolaVisibile(True).
        FEM_temp_sism_sml = cb_opzCal_sism_sml.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzCal_sism_smb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_sism_smb.CheckedChanged
        FEM_temp_sism_smb = cb_opzCal_sism_smb.Checked
        BottoneCalcolaVisibile(True)
    End Sub
    Private Sub cb_opzCal_sism_aic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_sism_aic.CheckedChanged
        ' This copies the check box state into FEM_temp_sism_aic, following the same boolean
        ' pattern as the other seismic options.
        FEM_temp_sism_aic = cb_opzCal_sism_aic.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzCal_sism_aim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_sism_aim.CheckedChanged
        ' The last seismic flag follows the same pattern. Like the other option handlers, it does
        ' not check m_eventoff.
        FEM_temp_sism_aim = cb_opzCal_sism_aim.Checked
        BottoneCalcolaVisibile(True)
    End Sub
End Class
