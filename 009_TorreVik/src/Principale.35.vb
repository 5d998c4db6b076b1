' Event handlers of the main form copy what the user edits into shared fields (ESG1_, CAR1_,
' FEM_temp_, feD_ and others). Most of them then redraw the model and call
' BottoneCalcolaVisibile(True), which shows the calculate button because the stored results no
' longer match the input. Numeric fields reject values out of range by setting ConsentiModifica to
' False, so the control keeps its old value and the field is left as it was. Many handlers return
' at once while the shared m_eventoff flag is set, so values written by code do not echo back into
' the data. The other handlers show messages in three languages, open dialogs and build reports.
' With Option Compare Text, the language-code tests such as CodiceLingua = "en" ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form


    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        '---mostra finestra di aiuto
        Dim s_aiuto As String = ""
        '--- costruzione stringa
        If g_dp.CodiceLingua = "en" Then
            ' CodiceLingua picks the text: "en" gives English, "fr" gives French, and any other
            ' code, empty included, falls through to Italian. Chr(13) & Chr(10) is a CR/LF pair,
            ' so each piece is a new line in the message box, and the two empty " " lines leave
            ' space between the title and the 0–1 scale drawing.
            s_aiuto = _
"         factor for the calculation of the hydraulic seepage forces " & Chr(13) & Chr(10) & _
"......................................................................." & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
"   (impermeable rock)                                (alluvial deposits)    " & Chr(13) & Chr(10) & _
"                 0 - - - - - - - - - - - - - - - - - - - - - - - 1    "

        ElseIf g_dp.CodiceLingua = "fr" Then
            s_aiuto = _
"         facteur pour le calcul de la sous-pression hydrostatique " & Chr(13) & Chr(10) & _
"......................................................................." & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
"   (roche imperméable)                                (dépôts alluviaux)    " & Chr(13) & Chr(10) & _
"                 0 - - - - - - - - - - - - - - - - - - - - - - - 1    "
        Else
            s_aiuto = _
"         coeff. per il calcolo della sottospinta idraulica " & Chr(13) & Chr(10) & _
"......................................................................." & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & " " & Chr(13) & Chr(10) & _
" (roccia impermeabile)                            (depositi alluvionali)    " & Chr(13) & Chr(10) & _
"                 0 - - - - - - - - - - - - - - - - - - - - - - - 1    "
        End If

        MessageBox.Show(s_aiuto, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' This handler, like the other result check boxes, only refreshes the results display, so it
    ''' changes neither the data nor the calculate button. It does nothing while m_eventoff is set.
    ''' </summary>
    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_fnd_S.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    ''' <summary>
    ''' Unlike the other two option boxes below, this one also redraws, because the option changes
    ''' what is drawn.
    ''' </summary>
    Private Sub cb_opzcal_fndbloc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_fndbloc.CheckedChanged
        FEM_temp_fndbloc = cb_opzcal_fndbloc.Checked
        BottoneCalcolaVisibile(True)
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' The option is only stored and the results are marked stale; nothing is redrawn.
    ''' </summary>
    Private Sub cb_opzCal_linTag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_linTag.CheckedChanged
        FEM_temp_linTag = cb_opzCal_linTag.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cb_opzCal_ruosis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzCal_ruosis.CheckedChanged
        FEM_temp_ruosis = cb_opzCal_ruosis.Checked
        BottoneCalcolaVisibile(True)
    End Sub

    
    ''' <summary>
    ''' Three guards run in order: the EC standard, then a model without piles, then demo mode. Each
    ''' shows its message and leaves before any question is asked, so a demo user working under EC
    ''' only sees the standard message.
    ''' </summary>
    Private Sub RiassuntoVerificheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiassuntoVerificheToolStripMenuItem.Click
        If NOR_nor = NormativaUsata.EC Then
            If g_dp.CodiceLingua = "en" Then
                MessageBox.Show("This feature is not available for the selected technical standard.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ElseIf g_dp.CodiceLingua = "fr" Then
                MessageBox.Show("Cette fonctionnalité n'est pas disponible pour la norme technique sélectionné.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            Else
                MessageBox.Show("Operazione non disponibile per la normativa selezionata.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            Exit Sub
        End If


        If Not ESG1_pali_si Then
            If g_dp.CodiceLingua = "en" Then
                MessageBox.Show("Command only available for pile foundations.", g_dp.TitoloProg, MessageBoxButtons.OK)
            ElseIf g_dp.CodiceLingua = "fr" Then
                MessageBox.Show("Commande disponible uniquement pour les fondations sur pieux.", g_dp.TitoloProg, MessageBoxButtons.OK)
            Else
                MessageBox.Show("Comando solo per fondazione su pali.", g_dp.TitoloProg, MessageBoxButtons.OK)
            End If
            Exit Sub
        End If

        If g_dp.DemoAttiva Then
            If g_dp.CodiceLingua = "en" Then
                MessageBox.Show("Operation not allowed in DEMO version...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf g_dp.CodiceLingua = "fr" Then
                MessageBox.Show("Opération non autorisée dans la version DEMO...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Versione DEMO! operazione bloccata...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            Exit Sub
        End If



        '----
        Dim rdr_cor As DialogResult
        ' The answer chooses the scope. Yes builds one report per load case and per pile, No
        ' builds one per pile for the load case selected now, and Cancel, or closing the box,
        ' builds nothing.
        If g_dp.CodiceLingua = "en" Then
            rdr_cor = MessageBox.Show("Create a report for each Load Case?" & Chr(13) & Chr(10) & "(if You choose ""No"", you will only open the report of the case load currently selected)", g_dp.TitoloProg, _
                           MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        ElseIf g_dp.CodiceLingua = "fr" Then
            rdr_cor = MessageBox.Show("Créer un rapport pour chaque Cas de Charge?" & Chr(13) & Chr(10) & "(si vous choisissez ""Non"", vous n'ouvrirez que le rapport du cas actuellement sélectionné)", g_dp.TitoloProg, _
                           MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Else
            rdr_cor = MessageBox.Show("Creare una relazione per ogni Caso di Carico?" & Chr(13) & Chr(10) & "(se ""NO"" si aprirà solo la relazione del Caso di Carico attualmente selezionato)", g_dp.TitoloProg, _
                           MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        End If

        If rdr_cor = Windows.Forms.DialogResult.Yes Then
            ' Every pair of load case and pile gets its own fresh model. For example, 3 cases and
            ' 2 piles give 6 models, and a report is made only for those whose Calcola returns
            ' True. If ImpostaPortaPalo fails for any pair, the whole loop stops, and reports
            ' already made stay made.
            For ccas As Integer = 0 To CAS1_num - 1
                For cpal As Integer = 0 To ESG1_pali_num - 1
                    Dim modm As New ProGeo.ModPortaPal
                    If Not ImpostaPortaPalo(modm, cpal, ccas, 0) Then Exit Sub
                    If modm.Calcola(Nothing) Then
                        AppMod.ModelCreaRelazioneAutonoma(modm, New Model.IndicazioniRelazione)
                    End If
                Next
            Next

        ElseIf rdr_cor = Windows.Forms.DialogResult.No Then
            ' Only RIS_CasSel, the selected load case, is used. A failed setup ends the loop early
            ' with the same effect as Exit Sub in the Yes branch, since nothing follows.
            For cpal As Integer = 0 To ESG1_pali_num - 1
                Dim modm As New ProGeo.ModPortaPal
                If Not ImpostaPortaPalo(modm, cpal, RIS_CasSel, 0) Then Exit For
                If modm.Calcola(Nothing) Then
                    AppMod.ModelCreaRelazioneAutonoma(modm, New Model.IndicazioniRelazione)
                End If
            Next
        End If

    End Sub

    Private Sub Button53_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        'aggiungi riga
        AggiungiSpt(ESG1_spt_num - 1) 'all'ultima
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        ' The row removed is the one selected in the SPT grid.
        Call EliminaSPT(CtrGri_spt.GriSelRig)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Column 0 writes the elevation and column 1 the SPT value of row IRig. Edits in any other
    ''' column are still accepted but change no data. The grid is rebuilt after each edit so that it
    ''' shows the stored arrays.
    ''' </summary>
    Private Sub CtrGri_spt_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_spt.ISGriTextChanging
        Select Case e.ICol
            Case 0 'quota
                ESG1_spt_quota(e.IRig) = e.ValoreNumeroNuovo
            Case 1 'spt
                ESG1_spt_val(e.IRig) = e.ValoreNumeroNuovo
        End Select
        e.ConsentiModifica = True
        AggiornaGrigliaSPT()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button54_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        ' m_eventoff stays True while the imported test fills the data and the grid, so change
        ' handlers do not react to those writes. It is cleared on both exits, the cancelled pick
        ' and the finished import.
        m_eventoff = True
        '--- importa spt
        Dim cprova As CtlProvaSpt = g_dp.CtlProvaSptScegliLocale
        ' A Nothing result means no test was chosen, so nothing is imported.
        If cprova Is Nothing Then
            m_eventoff = False
            Exit Sub
        End If
        ImportaProvaSPT(cprova)
        AggiornaGrigliaSPT()
        m_eventoff = False
    End Sub

    Private Sub c_attrFT_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_attrFT.ISNumTextChanging
        ' The accepted range is 0 < value <= 1. For example 0.5 is stored, while 0 or 1.2 is
        ' rejected and the control keeps its old text. The factor runs from 0, impermeable rock,
        ' to 1, alluvial deposits, on the scale that Button6 shows.
        If e.ValoreNuovo > 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AttrFT = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Same (0, 1] rule as c_attrFT, but the value goes to FEM_temp_AttrSG.
    ''' </summary>
    Private Sub c_attrSG_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_attrSG.ISNumTextChanging
        If e.ValoreNuovo > 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AttrSG = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Accepts a percentage from 0 to 100 inclusive. The value goes to the bulb now selected in
    ''' cmb_tir_bulbo. CInt rounds to the nearest integer, with halves going to the even one, so
    ''' 12.5 is stored as 12 and 13.5 as 14.
    ''' </summary>
    Private Sub c_tir_bulb_pl_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_pl.ISNumTextChanging
        If m_eventoff Then Exit Sub


        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True

        ESG1_bulb_plsva(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same 0–100 check and CInt rounding as c_tir_bulb_pl, but it writes ESG1_bulb_plMin for the
    ''' selected bulb.
    ''' </summary>
    Private Sub c_tir_bulb_plMin_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_plMin.ISNumTextChanging
        If m_eventoff Then Exit Sub


        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True

        ESG1_bulb_plMin(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same 0–100 check and CInt rounding, but it writes ESG1_bulb_plMed for the selected bulb.
    ''' </summary>
    Private Sub c_tir_bulb_plMed_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_plMed.ISNumTextChanging
        If m_eventoff Then Exit Sub


        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True

        ESG1_bulb_plMed(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same 0–100 check and CInt rounding, but it writes ESG1_bulb_plNum for the selected bulb.
    ''' </summary>
    Private Sub c_tir_bulb_plNum_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_plNum.ISNumTextChanging
        If m_eventoff Then Exit Sub


        If e.ValoreNuovo < 0 Or e.ValoreNuovo > 100 Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        e.ConsentiModifica = True

        ESG1_bulb_plNum(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The two radio buttons share one field. Clicking one makes the other raise CheckedChanged
    ''' too, and both handlers write the same type (0 for pl0, 1 for pl1), so the stored value
    ''' agrees with whichever button ends up checked.
    ''' </summary>
    Private Sub rb_tir_pl0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_tir_pl0.CheckedChanged
        If rb_tir_pl0.Checked Then
            ESG1_bulb_plTipo(cmb_tir_bulbo.SelectedIndex) = 0
            AggiornaRbBulbo(0, cmb_tir_bulbo.SelectedIndex)
        Else
            ESG1_bulb_plTipo(cmb_tir_bulbo.SelectedIndex) = 1
            AggiornaRbBulbo(1, cmb_tir_bulbo.SelectedIndex)
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Mirror of rb_tir_pl0: being checked means type 1, being cleared means type 0, for the bulb
    ''' selected in cmb_tir_bulbo.
    ''' </summary>
    Private Sub rb_tir_pl1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_tir_pl1.CheckedChanged
        If rb_tir_pl1.Checked Then
            ESG1_bulb_plTipo(cmb_tir_bulbo.SelectedIndex) = 1
            AggiornaRbBulbo(1, cmb_tir_bulbo.SelectedIndex)
        Else
            ESG1_bulb_plTipo(cmb_tir_bulbo.SelectedIndex) = 0
            AggiornaRbBulbo(0, cmb_tir_bulbo.SelectedIndex)
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' The combo index is cast straight to Tipo_CarT, so the order of the combo items must match
    ''' the order of the enum values.
    ''' </summary>
    Private Sub cmb_ScarT_tipologia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ScarT_tipologia_1.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_tipo = CType(cmb_ScarT_tipologia_1.SelectedIndex, Tipo_CarT)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Only a diameter above zero is accepted. A valid one redraws the model at once.
    ''' </summary>
    Private Sub c_dent_arm_phi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_dent_arm_phi.ISNumTextChanging
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            feD_diam = e.ValoreNuovo
            RidisegnaTutto()
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    ''' <summary>
    ''' The count is rounded with CInt before the check, so 0.4 becomes 0 and is rejected, while 0.6
    ''' becomes 1 and is accepted.
    ''' </summary>
    Private Sub c_dent_arm_num_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_dent_arm_num.ISNumTextChanging
        If CInt(e.ValoreNuovo) <= 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            feD_num = CInt(e.ValoreNuovo)
            RidisegnaTutto()
            '---aggiorna passo staffe:
            Dim num_passi As Double = ESG1_intmod_val / feD_num * 0.5
            Dim val_passo As Double = num_passi * 2
            c_dent_arm_passo.NumValore = Math.Round(val_passo, 1)
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    Private Sub cb_ris_dente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_dente.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' Nothing changes unless the dialog closes with OK. The four feature check boxes are
        ' always cleared first. Then each option chosen in the dialog applies its own group of
        ' settings, in the order cb1, cb3, cb2.
        Dim mm As New MacroImp
        If mm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        cb_dent_att.Checked = False
        cb_pali_att.Checked = False
        cb_tir_att.Checked = False
        cb_mens_att_mensM.Checked = False

        ' Sets up a single constraint: first file in the list, constraint turned on, elevation 0
        ' both in the control and in VINC1_quota(0).
        If mm.cb1 Then
            VINC1_num = 1
            cmb_vin_listafile.SelectedIndex = 0
            cb_vin_att.Checked = True
            c_vin_z.NumValore = 0
            VINC1_quota(0) = 0
        End If

        ' Sets the first choice of c_scorfon and the second translation option, turns rotation off
        ' and turns on the block foundation option. That last change redraws through its own
        ' handler.
        If mm.cb3 Then
            c_scorfon.SelectedIndex = 0
            cb_vin_trs.SelectedIndex = 1
            cb_vin_rot.Checked = False
            cb_opzcal_fndbloc.Checked = True
        End If

        If mm.cb2 Then
            rb_opz_K0.Checked = True
        End If

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Dim s As String
        ' Each Chr(13) & Chr(10) starts a new line of the Italian help text. This message has no
        ' version for other languages.
        s = " Il valore del diametro del bulbo di ancoraggio DS viene valutato in funzione del diametro di" & Chr(13) & Chr(10) _
            & " perforazione Dd e della natura del terreno, con la relazione: DS = alfaDd in cui il coefficiente" & Chr(13) & Chr(10) _
            & " di maggiorazione alfa dipende dal metodo di iniezione (IRS o IGU) oltre che dalla natura del" & Chr(13) & Chr(10) _
            & " terreno, e viene quantificato tramite valori tabellati." & Chr(13) & Chr(10) _
            & " " & Chr(13) & Chr(10) _
            & " Vengono riportati come alfaMin e alfaMax i valori letti da tabella e tramite la % si sceglie" & Chr(13) & Chr(10) _
            & " l'alfa da usare nel calcolo : 0%(alfa = alfaMin), 100%(alfa = alfaMax) o valori intermedi."

        MessageBox.Show(s, g_dp.TitoloProg, _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    '------------------------------------------------------------------
    '                test lettura DXF
    '------------------------------------------------------------------
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The reader is closed before FunzAvvia starts, so the file is not held open while the
        ' move function runs.
        Try

            Dim fmio As New StreamReader("C:\da_cancellare\prova_.dxf")
            dxfl.Leggi(fmio)
            fmio.Close()

            FunzAvvia(NumeroFunzione.Sposta_Dxf)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The value is always stored, but the redraw is skipped while m_eventoff is set.
    ''' </summary>
    Private Sub cb_opzcal_scivPegg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_opzcal_scivPegg.CheckedChanged
        FEM_temp_scivPegg = cb_opzcal_scivPegg.Checked
        If Not m_eventoff Then RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Recalculates and redraws, passing False to CalcolaEdisegnaFEM.
    ''' </summary>
    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_calcola.Click
        CalcolaEdisegnaFEM(False)
    End Sub

    ''' <summary>
    ''' The check box turns additional load 1 on or off, and all its input controls (N, M, T, type,
    ''' description) are enabled or disabled to match, so values cannot be edited while the load is
    ''' off.
    ''' </summary>
    Private Sub cb_tst_attiva_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tst_attiva_1.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_1_si = cb_tst_attiva_1.Checked
        c_Tst_N_1.Enabled = cb_tst_attiva_1.Checked
        c_Tst_M_1.Enabled = cb_tst_attiva_1.Checked
        c_Tst_T_1.Enabled = cb_tst_attiva_1.Checked
        cmb_ScarT_tipologia_1.Enabled = cb_tst_attiva_1.Checked
        txt_Tst_descr_1.Enabled = cb_tst_attiva_1.Checked
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same as load 1, but for the fields and controls of load 2.
    ''' </summary>
    Private Sub cb_tst_attiva_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tst_attiva_2.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_2_si = cb_tst_attiva_2.Checked
        c_Tst_N_2.Enabled = cb_tst_attiva_2.Checked
        c_Tst_M_2.Enabled = cb_tst_attiva_2.Checked
        c_Tst_T_2.Enabled = cb_tst_attiva_2.Checked
        cmb_ScarT_tipologia_2.Enabled = cb_tst_attiva_2.Checked
        txt_Tst_descr_2.Enabled = cb_tst_attiva_2.Checked
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same as load 1, but for the fields and controls of load 3.
    ''' </summary>
    Private Sub cb_tst_attiva_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tst_attiva_3.CheckedChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_3_si = cb_tst_attiva_3.Checked
        c_Tst_N_3.Enabled = cb_tst_attiva_3.Checked
        c_Tst_M_3.Enabled = cb_tst_attiva_3.Checked
        c_Tst_T_3.Enabled = cb_tst_attiva_3.Checked
        cmb_ScarT_tipologia_3.Enabled = cb_tst_attiva_3.Checked
        txt_Tst_descr_3.Enabled = cb_tst_attiva_3.Checked
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Same cast as load 1: the combo items must be in Tipo_CarT order.
    ''' </summary>
    Private Sub cmb_ScarT_tipologia_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ScarT_tipologia_2.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_2_tipo = CType(cmb_ScarT_tipologia_2.SelectedIndex, Tipo_CarT)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub cmb_ScarT_tipologia_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_ScarT_tipologia_3.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_3_tipo = CType(cmb_ScarT_tipologia_3.SelectedIndex, Tipo_CarT)
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' A description change only redraws and does not mark the results stale, since the calculation
    ''' does not use it.
    ''' </summary>
    Private Sub txt_Tst_descr_2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Tst_descr_2.TextChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_2_desc = txt_Tst_descr_2.Text
        RidisegnaTutto()
    End Sub

    Private Sub txt_Tst_descr_3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Tst_descr_3.TextChanged
        If m_eventoff Then Exit Sub
        CAR1_Tst_3_desc = txt_Tst_descr_3.Text
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' The N, M and T values of loads 2 and 3 are accepted without any range check, so negative and
    ''' zero values are stored too.
    ''' </summary>
    Private Sub c_Tst_N_2_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_N_2.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_2_N = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_N_3_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_N_3.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_3_N = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_M_2_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_M_2.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_2_M = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_M_3_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_M_3.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_3_M = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_T_2_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_T_2.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_2_T = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub c_Tst_T_3_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Tst_T_3.ISNumTextChanging
        e.ConsentiModifica = True
        CAR1_Tst_3_T = e.ValoreNuovo
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub


    ''' <summary>
    ''' Switches to the report tab and scrolls the browser into view, then flashes the page
    ''' background green, yellow, green and white. DoEvents makes each color show before the 300 ms
    ''' pause, which blocks the UI thread, so the flash takes about 0.9 s. After that it toggles the
    ''' summary window.
    ''' </summary>
    Private Sub ToolStrip_lbRisultati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_lbRisultati.Click
        TabControl1.SelectedTab = TabPage10
        p_ant_rel.ScrollControlIntoView(WebBrowser1)
        WebBrowser1.Focus()
        WebBrowser1.Document.BackColor = Color.LightGreen
        Application.DoEvents()
        Threading.Thread.Sleep(300)
        WebBrowser1.Document.BackColor = Color.LightYellow
        Application.DoEvents()
        Threading.Thread.Sleep(300)
        WebBrowser1.Document.BackColor = Color.LightGreen
        Application.DoEvents()
        Threading.Thread.Sleep(300)
        WebBrowser1.Document.BackColor = Color.White

        ' Because this reuses the toggle, a summary window that is already open gets hidden.
        bt_riassverpiu_Click(sender, e)


    End Sub

    Private Sub TuttiIDiametriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TuttiIDiametriToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Modifica_Diametro_Ferro_Tutti)
    End Sub


    ''' <summary>
    ''' The summary form is made only on first use and then kept. As an owned form it stays above
    ''' the main form and is minimized with it. Later clicks switch it between shown and hidden
    ''' instead of making a new one.
    ''' </summary>
    Private Sub bt_riassverpiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_riassverpiu.Click
        If of_RiassVer Is Nothing Then
            of_RiassVer = New RiassVer()
            of_RiassVer.FormPrincipale = Me
            Me.AddOwnedForm(of_RiassVer)
        End If
        If of_RiassVer.Visible Then
            of_RiassVer.Visible = False
        Else
            of_RiassVer.Show()
        End If
    End Sub

    Private Sub of_RiassVer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles of_RiassVer.FormClosed
    End Sub

    Private Sub SingoloFerroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SingoloFerroToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Duplica_Ferro)
    End Sub

    ''' <summary>
    ''' The report type is set to 1 before the save call, and the report text itself is built by the
    ''' delegate to Relazione.CreaRelazione.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        'stampa
        ImpostaTipoRel(1)
        g_dp.ProgSalvaRelazione(Me.SaveFileDialog1, New MideVan.Rel.GeneraRelazione(AddressOf Relazione.CreaRelazione), True, True, "")
    End Sub

    ''' <summary>
    ''' Same action as ToolStripMenuItem10, so the menu item and the toolbar button save the same
    ''' report.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        'stampa
        ImpostaTipoRel(1)
        g_dp.ProgSalvaRelazione(Me.SaveFileDialog1, New MideVan.Rel.GeneraRelazione(AddressOf Relazione.CreaRelazione), True, True, "")
    End Sub

    Private Sub TuttiINumeriFerriaModuloToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TuttiINumeriFerriaModuloToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Modifica_Numero_Ferro_Tutti)
    End Sub

    Private Sub cb_ris_fnd_tag_fs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_fnd_tag_fs.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_elv_tag_fs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_elv_tag_fs.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    Private Sub cb_ris_pal_tag_fs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_pal_tag_fs.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    ''' <summary>
    ''' Only OK marks the results stale. Closing the dialog any other way leaves the calculate
    ''' button as it is.
    ''' </summary>
    Private Sub StaffexTaglioContraffortiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffexTaglioContraffortiToolStripMenuItem.Click
        Dim cnt As New ArmaturaTrasversale
        If cnt.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the transverse-reinforcement dialog: only OK marks the results stale.
    ''' </summary>
    Private Sub ArmDiFissaggioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArmDiFissaggioToolStripMenuItem.Click
        Dim cnt As New Armatura_di_Fissaggio
        If cnt.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    
    ''' <summary>
    ''' After a redo the model differs from the last calculation, so the results are marked stale.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip_redo.Click
        BackUpRedo()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub SuggerimentiGeotecniciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuggerimentiGeotecniciToolStripMenuItem.Click
        Try
            ' Process.Start opens the PDF with the program set for that file type. Any exception,
            ' such as a missing file or no viewer, becomes a message in the chosen language
            ' instead of an error.
            System.Diagnostics.Process.Start(g_dp.DirManuali & "\sugg.terreno.pdf")
        Catch ex As Exception
            If g_dp.CodiceLingua = "en" Then
                MessageBox.Show("Error opening file ""sugg.terreno.pdf""", g_dp.TitoloProg, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf g_dp.CodiceLingua = "fr" Then
                MessageBox.Show("Erreur lors de l'ouverture du fichier ""sugg.terreno.pdf""", g_dp.TitoloProg, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Errore nell'apertura del file ""sugg.terreno.pdf""", g_dp.TitoloProg, _
                                       MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try

    End Sub

    Private Sub cb_aliCAP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_ris_aliCAP.CheckedChanged
        If m_eventoff Then Exit Sub
        Visualizza_RIS()
    End Sub

    Private Sub Label207_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label207.MouseDown
        Visuali(3)

    End Sub

    ''' <summary>
    ''' The lining flag drives the Enabled state of its three input controls, so their values can
    ''' only be edited while the lining is on.
    ''' </summary>
    Private Sub cb_riv_attiva_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_riv_attiva.CheckedChanged
        If m_eventoff Then Exit Sub
        ESG1_riv_si = cb_riv_attiva.Checked
        c_muro_riv_ps.Enabled = ESG1_riv_si
        c_muro_riv_spess.Enabled = ESG1_riv_si
        txt_muro_riv_descr.Enabled = ESG1_riv_si
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    
End Class
