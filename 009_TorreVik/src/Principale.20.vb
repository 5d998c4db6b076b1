' Keeps part of the main form consistent with the current wall type, handles project open, save
' and reset, and turns a key=value selection text from the drawing into a selected ferro index.
' AggiornaTipoFondazione decides which of rb_mensF_tipo_0..2 may be used and writes the chosen
' index to ESG1_mensF_tipo. It then lets VarieInvisibili show or hide the extra labels and boxes,
' resizes the panel and hands over to AssegnaDatiFond. The open and new handlers share one refresh
' sequence: they reload or reset data, update and redraw everything, fit the CAD view and run
' FunzAnnulla. Selection state is kept in fe_selezionato and the shared of_Menu_Ferro window.
Imports MideVan03
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'cambia fondazione
    Sub AggiornaTipoFondazione()

        ' A masonry wall allows only types 0 and 1, so a checked type 2 is moved to type 0 before
        ' the index is stored. The stored index is then 1 if rb_mensF_tipo_1 is checked and 0
        ' otherwise. For example, with type 2 checked, rb 0 becomes checked and the index is 0.
        If ESG1_tipo = Tipo_Muro.a_muratura Then 'muro in muratura; c'è 1 tipo di fondazione; visualizza rb disponibili e i rispettivi dati 
            If rb_mensF_tipo_2.Checked = True Then rb_mensF_tipo_0.Checked = True : rb_mensF_tipo_2.Checked = False
            If rb_mensF_tipo_1.Checked = True Then ESG1_mensF_tipo = 1 Else ESG1_mensF_tipo = 0
            rb_mensF_tipo_0.Enabled = True
            rb_mensF_tipo_1.Enabled = True
            rb_mensF_tipo_2.Enabled = False
            ' In the masonry case the same four boxes stay enabled whatever type is chosen, and
            ' the other seven are disabled even when type 1 makes them visible.
            c_muro_mens_lm.Enabled = True
            c_muro_mens_lv.Enabled = True
            c_muro_mens_sm.Enabled = True
            c_muro_mens_sv.Enabled = True
            c_muro_mens_ls.Enabled = False
            c_muro_mens_dsv.Enabled = False
            c_muro_mens_dmv.Enabled = False
            c_muro_mens_dsm.Enabled = False
            c_muro_mens_im.Enabled = False
            c_muro_mens_is.Enabled = False
            c_muro_mens_iv.Enabled = False

            ' The panel gets 225 when VarieInvisibili(0) hides the extra labels and boxes, and 362
            ' when VarieInvisibili(1) shows them. If neither button is checked, visibility and
            ' height are left as they were.
            If rb_mensF_tipo_0.Checked = True Then
                VarieInvisibili(0)
                CtrTendinaMuro_Mensola.Height = 225
            ElseIf rb_mensF_tipo_1.Checked = True Then
                VarieInvisibili(1)
                CtrTendinaMuro_Mensola.Height = 362
            End If

        Else 'mensola tutto attivo
            ' For other wall types all three buttons are enabled, and each branch sets the index,
            ' visibility, enabled boxes and panel height together. c_muro_mens_lv ends up disabled
            ' in every branch here.
            rb_mensF_tipo_0.Enabled = True
            rb_mensF_tipo_1.Enabled = True
            rb_mensF_tipo_2.Enabled = True


            If rb_mensF_tipo_0.Checked = True Then
                ESG1_mensF_tipo = 0
                VarieInvisibili(0)
                ' Only these four boxes are set for type 0; the boxes hidden by VarieInvisibili(0)
                ' keep whatever Enabled state they had before.
                c_muro_mens_lm.Enabled = True
                c_muro_mens_lv.Enabled = False
                c_muro_mens_sm.Enabled = True
                c_muro_mens_ls.Enabled = True
                CtrTendinaMuro_Mensola.Height = 225
            ElseIf rb_mensF_tipo_1.Checked = True Then
                ESG1_mensF_tipo = 1
                VarieInvisibili(1)
                c_muro_mens_im.Enabled = False
                c_muro_mens_is.Enabled = False
                c_muro_mens_iv.Enabled = False
                c_muro_mens_lm.Enabled = True
                c_muro_mens_lv.Enabled = False
                c_muro_mens_ls.Enabled = True
                c_muro_mens_sm.Enabled = True
                c_muro_mens_dsm.Enabled = True
                c_muro_mens_sv.Enabled = True
                c_muro_mens_dsv.Enabled = True
                c_muro_mens_dmv.Enabled = True
                CtrTendinaMuro_Mensola.Height = 362
            Else 'rb_mensF_tipo_2.Checked = True
                ESG1_mensF_tipo = 2
                VarieInvisibili(2)
                ' Type 2 disables dsm, dsv and dmv and enables im, is and iv, which is the reverse
                ' of what type 1 does with the same six boxes.
                c_muro_mens_dsm.Enabled = False
                c_muro_mens_dsv.Enabled = False
                c_muro_mens_dmv.Enabled = False
                c_muro_mens_im.Enabled = True
                c_muro_mens_is.Enabled = True
                c_muro_mens_iv.Enabled = True
                c_muro_mens_lm.Enabled = True
                c_muro_mens_lv.Enabled = False
                c_muro_mens_ls.Enabled = True
                c_muro_mens_sm.Enabled = True
                c_muro_mens_sv.Enabled = True
                CtrTendinaMuro_Mensola.Height = 362
            End If
        End If
        ' Called last in every case, after ESG1_mensF_tipo and the controls have been set.
        AssegnaDatiFond()
    End Sub

    ''' <summary>
    ''' An ind of 1 or 2 shows the fourteen labels and seven boxes used only by types 1 and 2; any
    ''' other value hides them. Only Visible is changed, never Enabled.
    ''' </summary>
    Private Sub VarieInvisibili(ByVal ind As Integer)
        Select Case ind
            Case 1, 2
                lb1.Visible = True
                lb2.Visible = True
                lb3.Visible = True
                lb4.Visible = True
                lb5.Visible = True
                lb6.Visible = True
                lb7.Visible = True
                lb8.Visible = True
                lb9.Visible = True
                lb10.Visible = True
                lb11.Visible = True
                lb12.Visible = True
                lb13.Visible = True
                lb14.Visible = True
                c_muro_mens_im.Visible = True
                c_muro_mens_is.Visible = True
                c_muro_mens_iv.Visible = True
                c_muro_mens_dsm.Visible = True
                c_muro_mens_sv.Visible = True
                c_muro_mens_dsv.Visible = True
                c_muro_mens_dmv.Visible = True
            Case Else
                lb1.Visible = False
                lb2.Visible = False
                lb3.Visible = False
                lb4.Visible = False
                lb5.Visible = False
                lb6.Visible = False
                lb7.Visible = False
                lb8.Visible = False
                lb9.Visible = False
                lb10.Visible = False
                lb11.Visible = False
                lb12.Visible = False
                lb13.Visible = False
                lb14.Visible = False
                c_muro_mens_im.Visible = False
                c_muro_mens_is.Visible = False
                c_muro_mens_iv.Visible = False
                c_muro_mens_dsm.Visible = False
                c_muro_mens_sv.Visible = False
                c_muro_mens_dsv.Visible = False
                c_muro_mens_dmv.Visible = False
        End Select
    End Sub

    Private Sub Apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apri.Click
        ' The project counts as already computed unless its file name is the default mr_nuovo.mur,
        ' and this flag is passed on to ProgApriFile.
        Dim b_calcoloeseguito As Boolean
        If g_dp.NomeFile <> "mr_nuovo.mur" Then
            b_calcoloeseguito = True
        Else
            b_calcoloeseguito = False
        End If

        ' SalvaApri.FileApri and SalvaApri.FileSalva are passed as callbacks to the shared open
        ' routine, which uses them for reading and writing.
        g_dp.ProgApriFile(Me.OpenFileDialog1, Me.SaveFileDialog1, AddressOf SalvaApri.FileApri, AddressOf SalvaApri.FileSalva, b_calcoloeseguito, False)

        If Not String.IsNullOrEmpty(DG1_ver_file) Then
            If Convert.ToDouble(DG1_ver_file) < 18 Then
                MessageBox.Show("Attenzione: per via dell'aggiornamento alle nuove normative tecniche, si consiglia di ricontrollare materiali, combinazioni di cario e opzioni di calcolo.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


        ' After the load, the project is flagged as modified.
        g_dp.DatiModificati = True

        ' Data are refreshed before the redraw, and the view is fitted after it so it matches the
        ' new drawing. FunzAnnulla runs next, and the undo and redo buttons are disabled at the
        ' end.
        Me.Text = g_dp.IntestazioneProgramma()
        AggiornaTutto()
        RidisegnaTutto()
        cad_principale.CadVistaOttimizza()
        FunzAnnulla()

        ' The case selector is hidden, and the summary label is shown both here and on
        ' of_RiassVer.
        cmb_casosel.Visible = False
        lb_riassver.Visible = True
        of_RiassVer.lb_riassver.Visible = True

        Visuali(0)
        BottoneCalcolaVisibile(True)
        ToolStrip_redo.Enabled = False
        ToolStrip_annulla.Enabled = False
    End Sub

    ''' <summary>
    ''' Performs the same steps as Apri_Click for the menu entry, so a change to one handler has to
    ''' be repeated in the other.
    ''' </summary>
    Private Sub ApriToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApriToolStripMenuItem.Click
        Dim b_calcoloeseguito As Boolean
        If g_dp.NomeFile <> "mr_nuovo.mur" Then
            b_calcoloeseguito = True
        Else
            b_calcoloeseguito = False
        End If

        g_dp.ProgApriFile(Me.OpenFileDialog1, Me.SaveFileDialog1, AddressOf SalvaApri.FileApri, AddressOf SalvaApri.FileSalva, b_calcoloeseguito, False)

        If Not String.IsNullOrEmpty(DG1_ver_file) Then
            If Convert.ToDouble(DG1_ver_file) < 18 Then
                MessageBox.Show("Attenzione: per via dell'aggiornamento alle nuove normative tecniche, si consiglia di ricontrollare materiali, combinazioni di cario e opzioni di calcolo.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If


        g_dp.DatiModificati = True

        Me.Text = g_dp.IntestazioneProgramma()
        AggiornaTutto()
        RidisegnaTutto()
        cad_principale.CadVistaOttimizza()
        FunzAnnulla()

        cmb_casosel.Visible = False
        lb_riassver.Visible = True
        of_RiassVer.lb_riassver.Visible = True

        Visuali(0)
        BottoneCalcolaVisibile(True)
        ToolStrip_redo.Enabled = False
        ToolStrip_annulla.Enabled = False
    End Sub

    Private Sub Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva.Click
        ' Saves through the shared routine, with SalvaApri.FileSalva as the writer, then rebuilds
        ' the window title from g_dp.
        g_dp.ProgSalvaFile(Me.SaveFileDialog1, AddressOf SalvaApri.FileSalva, False)
        Me.Text = g_dp.IntestazioneProgramma()
    End Sub

    Private Sub SalvaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem.Click
        ' Performs the same steps as Salva_Click for the menu entry.
        g_dp.ProgSalvaFile(Me.SaveFileDialog1, AddressOf SalvaApri.FileSalva, False)
        Me.Text = g_dp.IntestazioneProgramma()
    End Sub

    Private Sub SalvaConNomeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SalvaConNomeToolStripMenuItem.Click
        ' Save-as variant; the window title is rebuilt afterwards from g_dp.
        g_dp.ProgSalvaFileConNome(Me.SaveFileDialog1, AddressOf SalvaApri.FileSalva, False)
        Me.Text = g_dp.IntestazioneProgramma()
    End Sub

    'nuovo
    Private Sub NuovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoToolStripMenuItem.Click
        ' The result starts as Cancel and Button2 is the default button, so only an explicit OK
        ' clears the project. The prompt language follows g_dp.CodiceLingua, compared without
        ' regard to case, and any code other than en or fr gets the Italian text.
        Dim a_res As DialogResult = DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            a_res = MessageBox.Show("input data and results will be deleted, continue?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            a_res = MessageBox.Show("les données d'entrée et les résultats seront supprimés, continuer?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Else
            a_res = MessageBox.Show("verranno cancellati i dati immessi ed i risultati ottenuti, continuare?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        End If

        If a_res = Windows.Forms.DialogResult.OK Then
            ' m_eventoff stays True for the whole reset and rebuild, and is cleared before the new
            ' file name and title are set.
            m_eventoff = True
            backUpEliminaTutti()
            ResetDatabase()
            ' If mr_panc.txt exists in g_dp.DirCustom, SalvaApri.ApriDaCustom runs on it after
            ' ResetDatabase and before AggiornaTutto.
            If FileInCustom() = True Then SalvaApri.ApriDaCustom("mr_panc.txt")
            AggiornaTutto()
            ' Unlike the open handlers, the new-project path rebuilds the CAD layers before
            ' redrawing.
            PreparaTuttiILayerDelMinicad(cad_principale.CadDisegno)
            RidisegnaTutto()
            cad_principale.CadVistaOttimizza()
            FunzAnnulla()
            m_eventoff = False
            ' The name comes from g_dp.NomeNuovoFile() and is set only after the reset. The undo
            ' and redo buttons are not touched here.
            g_dp.NomeFile = g_dp.NomeNuovoFile()
            Me.Text = g_dp.IntestazioneProgramma()

            cmb_casosel.Visible = False
            lb_riassver.Visible = True
            of_RiassVer.lb_riassver.Visible = True

            Visuali(0)
            BottoneCalcolaVisibile(True)

        End If
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ' Performs the same reset as NuovoToolStripMenuItem_Click, with two differences: it first
        ' sets the UI culture to invariant, and it zeroes m_icon after backUpEliminaTutti. The
        ' culture change stays in force on this thread after the handler returns.
        System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.InvariantCulture

        Dim a_res As DialogResult = DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            a_res = MessageBox.Show("input data and results will be deleted, continue?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            a_res = MessageBox.Show("les données d'entrée et les résultats seront supprimés, continuer?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        Else
            a_res = MessageBox.Show("verranno cancellati i dati immessi ed i risultati ottenuti, continuare?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        End If

        If a_res = Windows.Forms.DialogResult.OK Then
            m_eventoff = True
            backUpEliminaTutti()
            m_icon = 0
            ResetDatabase()
            If FileInCustom() = True Then SalvaApri.ApriDaCustom("mr_panc.txt")
            AggiornaTutto()
            PreparaTuttiILayerDelMinicad(cad_principale.CadDisegno)
            RidisegnaTutto()
            cad_principale.CadVistaOttimizza()
            FunzAnnulla()
            m_eventoff = False
            g_dp.NomeFile = g_dp.NomeNuovoFile()
            Me.Text = g_dp.IntestazioneProgramma()

            cmb_casosel.Visible = False
            lb_riassver.Visible = True
            of_RiassVer.lb_riassver.Visible = True

            Visuali(0)
            BottoneCalcolaVisibile(True)

        End If
    End Sub

    Public Function FileInCustom() As Boolean
        ' Returns True only when mr_panc.txt exists in g_dp.DirCustom; the path is built by
        ' joining the folder and a backslash.
        If System.IO.File.Exists(g_dp.DirCustom & "\mr_panc.txt") = True Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Reads key=value fields from sfe: info goes into nome and punfor into punfor. Because punfor
    ''' starts at -1, a text without punfor deselects. An SoD of 1 shows the menu window near the
    ''' mouse, and any other value only refreshes a menu that already exists.
    ''' </summary>
    Public Sub SelezFerro(ByVal sfe As String, ByVal SoD As Integer, Optional ByRef nome As String = "", Optional ByRef punfor As Integer = 0)
        punfor = -1
        Dim s_info As String = String.Empty
        ' If info is absent, nome keeps the value the caller passed in.
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "info", s_info, "=") = True Then
            nome = s_info
        End If

        Dim s_punfor As String = String.Empty
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "punfor", s_punfor, "=") = True Then
            ' Integer.Parse throws if the punfor value is not a whole number.
            punfor = Integer.Parse(s_punfor)
        End If

        Dim s_tipo As String = String.Empty
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "tipo", s_tipo, "=") = True Then
            ' For tipo=quota the method returns before changing the selection, but nome and punfor
            ' have already been written back to the caller.
            If s_tipo = "quota" Then Return
        End If

        If punfor >= 0 Then '-----------SELEZ
            fe_selezionato = punfor
            If SoD = 1 Then
                'SHOW
                If of_Menu_Ferro Is Nothing Then
                    ' The menu window is created only while of_Menu_Ferro is Nothing, and it is
                    ' owned by this form.
                    of_Menu_Ferro = New Menu_Ferro
                    Me.AddOwnedForm(of_Menu_Ferro)
                End If
                ' MousePosition is in screen coordinates, so the window opens 20 pixels to the
                ' right of the cursor and 10 above it.
                of_Menu_Ferro.Location = New Point(MousePosition.X + 20, MousePosition.Y - 10)
                of_Menu_Ferro.m_punfor = punfor
                of_Menu_Ferro.FormPrincipale = Me
                of_Menu_Ferro.Show()
            Else
                If Not of_Menu_Ferro Is Nothing Then
                    of_Menu_Ferro.m_punfor = punfor
                    of_Menu_Ferro.AggiornaValori(punfor)
                End If

            End If

        Else 'HIDE----------DESELEZ
            ' A value of -1 in fe_selezionato marks that nothing is selected, and the menu is
            ' closed if it exists.
            fe_selezionato = -1
            If Not of_Menu_Ferro Is Nothing Then of_Menu_Ferro.Close()
        End If


    End Sub

    ''' <summary>
    ''' Reads punfor, v1 and v2 in the same key=value format. For tipo=ferro it returns early,
    ''' leaving punfor at -1 and v1 and v2 unchanged. Any missing key leaves v1 or v2 as the caller
    ''' passed it.
    ''' </summary>
    Sub SelezFerro_mod(ByVal sfe As String, ByRef punfor As Integer, ByRef v1 As Integer, ByRef v2 As Integer)
        punfor = -1
        Dim s_tipo As String = String.Empty
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "tipo", s_tipo, "=") = True Then
            If s_tipo = "ferro" Then Return
        End If

        Dim s_punfor As String = String.Empty
        ' If the key is missing, punfor stays -1, which callers can test to tell that nothing was
        ' found.
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "punfor", s_punfor, "=") = True Then
            punfor = Integer.Parse(s_punfor)
        End If

        Dim s_v1 As String = String.Empty
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "v1", s_v1, "=") = True Then
            v1 = Integer.Parse(s_v1)
        End If

        Dim s_v2 As String = String.Empty
        If FunzioniBanali.EstraiStringaDaTesto(sfe, "v2", s_v2, "=") = True Then
            v2 = Integer.Parse(s_v2)
        End If
    End Sub

End Class
