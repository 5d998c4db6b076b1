' Handles a group of main-form commands for the wall model. These commands start CAD functions
' from menus, preview a value while it is typed in the command box, open and track owned tool
' windows, export the drawing, and lay out exploded reinforcement drawings. Many menu entries hand
' off to FunzAvvia with a NumeroFunzione value, and txt_valoreComando_TextChanged branches on
' f_funatt to pick a preview. DisegnaTestoSeleizonato and EvidenziaElemento_ both draw around the
' shared point f_q_p on the "TempTXT" layer. Owned windows live in form fields that their
' FormClosed handlers reset to Nothing, so the next request creates a new instance.
Imports MideVan
Imports MideVan.Deleg

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the section redefinition command. It starts Ridefinisci_Sezione and shows the
    ''' command label, value box and option combo. Language tests use String.Compare with ignoreCase
    ''' True, so "EN" or "Fr" also match, and any other code gets the Italian text.
    ''' </summary>
    Public Sub PrepLancFunzRidefinisciSez()
        ' The limit check runs before FunzAvvia, so at 20 or more sections no function is started
        ' and the command controls stay as they were.
        If se2_nro >= 20 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("The maximum number of sections has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Le nombre maximum de sections a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Raggiunto il numero massimo di sezioni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Exit Sub
        End If

        FunzAvvia(NumeroFunzione.Ridefinisci_Sezione)
        lb_comando.Visible = True
        txt_valoreComando.Visible = True
        cmb_comando.Visible = True
        ' Focus followed by SelectAll leaves the current text selected, so the first keystroke
        ' replaces it.
        txt_valoreComando.Focus()
        txt_valoreComando.SelectAll()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            Me.stb_azione_c.Text = "Enter a value"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            Me.stb_azione_c.Text = "Entrez une valeur"
        Else
            Me.stb_azione_c.Text = "Inserire il valore"
        End If

        ' The combo is emptied before the two options are added, so repeated launches do not
        ' accumulate items. BeginUpdate and EndUpdate suppress repainting during the adds.
        cmb_comando.Items.Clear()
        cmb_comando.BeginUpdate()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            cmb_comando.Items.Add("single base")
            cmb_comando.Items.Add("entire slice")
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            cmb_comando.Items.Add("base unique")
            cmb_comando.Items.Add("tranche entière")
        Else
            cmb_comando.Items.Add("singola base")
            cmb_comando.Items.Add("intero concio")
        End If
        cmb_comando.EndUpdate()
        ' The default option depends on the current block m_icon. When its lower and upper section
        ' pointers are equal, index 1 (whole slice) is preselected; otherwise index 0 (single
        ' base) is. This must follow the adds, because SelectedIndex 1 only exists once both items
        ' are in the list.
        If ESG1_elev_punSez_inf(m_icon) = ESG1_elev_punSez_sup(m_icon) Then
            cmb_comando.SelectedIndex = 1
        Else
            cmb_comando.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Ticks the Muro, Conci and Quote_conci tree nodes before starting the function, so block
    ''' dimensions are shown. The two handlers below repeat the same three ticks for their own
    ''' functions.
    ''' </summary>
    Private Sub LarghezzaSezioneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LarghezzaSezioneToolStripMenuItem.Click
        cb_albero.Nodes("Muro").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
        FunzAvvia(NumeroFunzione.Ridefinisci_Sezione)
    End Sub

    Private Sub InteroConcioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteroConcioToolStripMenuItem.Click
        cb_albero.Nodes("Muro").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
        FunzAvvia(NumeroFunzione.Allarga_Concio)
    End Sub

    Private Sub InteroMuroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteroMuroToolStripMenuItem.Click
        cb_albero.Nodes("Muro").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Checked = True
        cb_albero.Nodes("Muro").Nodes("Conci").Nodes("Quote_conci").Checked = True
        FunzAvvia(NumeroFunzione.Allarga_Muro)
    End Sub

    ''' <summary>
    ''' Live preview while the user types. The box text is passed on unchanged, so the preview shows
    ''' exactly what is in the box.
    ''' </summary>
    Private Sub txt_valoreComando_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_valoreComando.TextChanged
        Try
            Dim a As Double
            a = Double.Parse(txt_valoreComando.Text)
        Catch ex As Exception
        End Try


        ' Only the three Ridefinisci functions draw a floating label with the typed value. The Or
        ' operator evaluates every comparison, which has no side effect here.
        If f_funatt = NumeroFunzione.Ridefinisci_Sezione Or f_funatt = NumeroFunzione.Ridefinisci_Fondazione Or f_funatt = NumeroFunzione.Ridefinisci_Concio Then
            DisegnaTestoSeleizonato(txt_valoreComando.Text)
        End If

        If f_funatt = NumeroFunzione.Modifica_Lunghezza_Ferro Then
            ' Quota_Modificata is reached only for a non-negative f_modfer_punfor. It receives the
            ' point built from f_modfer_xt and f_modfer_yt along with the text.
            If f_modfer_punfor >= 0 Then
                Quota_Modificata(New G2dPunto(f_modfer_xt, f_modfer_yt), txt_valoreComando.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the value being typed as a label centred on f_q_p, over a filled rectangle, on the
    ''' TempTXT layer. Some dimension names get no label. Masonry walls skip dsv and dmv, an
    ''' ESG1_mensF_tipo of 2 skips dsv, dsm and ctr, and maxlrg, distmod, fe_e and ctr are skipped
    ''' in every case.
    ''' </summary>
    Public Sub DisegnaTestoSeleizonato(ByVal str As String)

        If ESG1_tipo = Tipo_Muro.a_muratura Then
            If f_q_nom = "dsm" Then
            ElseIf f_q_nom = "dsv" Then
                Exit Sub
            ElseIf f_q_nom = "dmv" Then
                Exit Sub
            End If
        End If

        If ESG1_mensF_tipo = 2 Then
            If f_q_nom = "dsv" Or f_q_nom = "dsm" Or f_q_nom = "ctr" Then
                Exit Sub
            End If
        End If

        If f_q_nom = "maxlrg" Or f_q_nom = "distmod" Or f_q_nom = "fe_e" Or f_q_nom = "ctr" Then
            Exit Sub
        End If

        Dim dir As G2d.Allineamento
        Dim pol As New G2dPoligono(4)

        Dim sty As CadStileTesto
        ' A text style with background fill is added to the CAD style table on each call. It gets
        ' a solid fill in the same colour as the rectangle drawn below.
        sty = cad_principale.CadStili.AggiungiStileTesto(0.6, "Arial", True)
        sty.UsaSfondo = True
        sty.RiempimentoSfondo.Tipo = CadDatiTinta.TipoRetino.Pieno
        sty.RiempimentoSfondo.Colore = Color.FromArgb(255, 232, 255, 232)

        dir = New G2d.Allineamento(G2d.AllinOriz.Centro, G2d.AllinVert.Centro)
        ' The layer is activated and emptied before the Select. As a result, the previous label
        ' disappears even when f_q_nom is empty and nothing new is drawn, and at most one label
        ' from this method remains on the layer.
        cad_principale.CadLivelli.Attiva("TempTXT")
        cad_principale.CadSvuotaLivelloAttivo()
        cad_principale.CadStili.AttivaStileRetino(0)

        Select Case f_q_nom
            Case "" : Exit Sub
            ' These names get a vertical box and text rotated by pi/2. With f_q_p at (100, 50),
            ' the corners are (103, 57), (97, 57), (97, 43) and (103, 43): 6 units wide and 14
            ' tall.
            Case "sm", "sv", "dsm", "dsv", "hc", "hctot", "intmod"
                pol.Vertice(0) = f_q_p.Traslato(3.0, 7.0)
                pol.Vertice(1) = f_q_p.Traslato(-3.0, 7.0)
                pol.Vertice(2) = f_q_p.Traslato(-3.0, -7.0)
                pol.Vertice(3) = f_q_p.Traslato(3.0, -7.0)
                cad_principale.CadAggiungiPoligono(pol, "", Color.FromArgb(255, 232, 255, 232))
                cad_principale.CadAggiungiTesto(f_q_p, str, Math.PI / 2.0, dir, "", Color.Black)
            ' Every other name gets the same box turned horizontal, 14 wide and 6 tall, with
            ' unrotated text.
            Case Else
                pol.Vertice(0) = f_q_p.Traslato(7.0, 3.0)
                pol.Vertice(1) = f_q_p.Traslato(7.0, -3.0)
                pol.Vertice(2) = f_q_p.Traslato(-7.0, -3.0)
                pol.Vertice(3) = f_q_p.Traslato(-7.0, 3.0)
                cad_principale.CadAggiungiPoligono(pol, "", Color.FromArgb(255, 232, 255, 232))
                cad_principale.CadAggiungiTesto(f_q_p, str, 0, dir, "", Color.Black)
        End Select

    End Sub

    ''' <summary>
    ''' Shares TempTXT with DisegnaTestoSeleizonato. False empties the layer, which also removes any
    ''' label. True adds a semi-transparent circle of radius 20 at f_q_p without clearing, so a
    ''' previous label stays visible.
    ''' </summary>
    Public Sub EvidenziaElemento_(ByVal Evid As Boolean)
        If Evid = False Then
            cad_principale.CadLivelli.Attiva("TempTXT")
            cad_principale.CadSvuotaLivelloAttivo()
        Else
            cad_principale.CadLivelli.Attiva("TempTXT")
            cad_principale.CadStili.AttivaStileRetino(0)
            cad_principale.CadAggiungiCerchio(f_q_p, 20.0, "", Color.FromArgb(150, 232, 255, 232))
        End If
    End Sub

    Private Sub InfoQuotaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoQuotaToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Info_Quote)
    End Sub

    Private Sub RidisegnaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RidisegnaToolStripMenuItem.Click
        RidisegnaTutto()
    End Sub

    Private Sub ZoomInversoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomInversoToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Zoom_Finestra_Inversa)
    End Sub

    Private Sub SpostaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpostaToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Sposta)
    End Sub

    Private Sub MisuraAreaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MisuraAreaToolStripMenuItem.Click
        FunzAvvia(NumeroFunzione.Misura_Area)
    End Sub

    Private Sub cm_chiudiFunz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm_chiudiFunz.Click
        FunzChiudi()
    End Sub

    Private Sub SalvaImmagineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With SaveFileDialog1
            .Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
            .FilterIndex = 1
            .DefaultExt = "mur"
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End With

        Dim bm As Bitmap
        bm = cad_principale.CadImmagineBitmap(1000)
        bm.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
        bm.Dispose()
    End Sub

    Private Sub SalvaDXFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim opz As New Cad.OpzEsportaDxf
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(Me.SaveFileDialog1, cad_principale, opz)
    End Sub

    ''' <summary>
    ''' Exports the drawing as a JPEG to the file chosen in the save dialog. Cancelling exits before
    ''' any bitmap is made.
    ''' </summary>
    Private Sub EsportaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsportaToolStripMenuItem.Click
        With SaveFileDialog1
            .Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
            .FilterIndex = 1
            .DefaultExt = "mur"
            If .ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        End With
        Dim bm As Bitmap
        bm = cad_principale.CadImmagineBitmap(1000)
        ' Finally disposes the bitmap even when Save throws. The exception still reaches the
        ' caller, since nothing catches it here.
        Try
            bm.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
        Finally
            bm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Hatches are excluded from the DXF export. Choosing the file and writing it are left to
    ''' g_dp.ProgSalvaDXF.
    ''' </summary>
    Private Sub SalvaDXFToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaDXFToolStripMenuItem1.Click
        Dim opz As New Cad.OpzEsportaDxf
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(Me.SaveFileDialog1, cad_principale, opz)
    End Sub

    Private Sub CopiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopiaToolStripMenuItem.Click
        cad_principale.CadAppuntiCopiaTutto()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        ' A warning in the user's language appears only when App.AvviaCalcolatrice returns False.
        If Not App.AvviaCalcolatrice() Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Problems opening Windows ® Calc", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Problèmes d'ouverture de Windows ® Calc", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Riscontrati problemi nell'aprire la calcolatrice di Windows ®", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The colour dialog starts from the current background colour. The new colour is applied
        ' only on OK.
        Dim mfc As FrmColore = New FrmColore
        mfc.ColColore = cad_principale.CadColoreSfondo
        If mfc.ShowDialog() = Windows.Forms.DialogResult.OK Then
            cad_principale.CadColoreSfondo = mfc.ColColore
        End If
    End Sub

    Private Sub ContattiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContattiToolStripMenuItem.Click
        g_dp.ApriInformazioni("Verifica di Muri contro terra.", Me)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim DatiGen As New DatiGenerali
        DatiGen.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' After the materials dialog closes, whatever its result, the calculate button is shown and
    ''' the form is refreshed. The refresh runs in the order data, foundation type, redraw, with
    ''' m_eventoff set only for the length of that refresh.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim Materiali As New MaterialiNTC
        Materiali.ShowDialog(Me)
        BottoneCalcolaVisibile(True)
        m_eventoff = True
        AggiornaTutto()
        AggiornaTipoFondazione()
        RidisegnaTutto()
        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Creates the 3D window only once and registers it as owned; later clicks reuse it. It is laid
    ''' over the drawing area: it has the same size as cad_principale, and its top-left corner sits
    ''' at the screen position of the origin of cad_principale's parent.
    ''' </summary>
    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        If of_Vista3D Is Nothing Then
            of_Vista3D = New Vista3D()
            AddOwnedForm(of_Vista3D)
        End If
        of_Vista3D.FormPrincipale = Me
        of_Vista3D.StartPosition = FormStartPosition.Manual
        of_Vista3D.Size = cad_principale.Size
        of_Vista3D.Location = cad_principale.Parent.PointToScreen(New Point(0, 0))
        of_Vista3D.Show()
    End Sub

    Private Sub DatiGeneraliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatiGeneraliToolStripMenuItem.Click
        Dim DatiGen As New DatiGenerali
        DatiGen.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Runs the same steps as ToolStripButton5_Click, in the same order.
    ''' </summary>
    Private Sub MaterialiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialiToolStripMenuItem.Click
        Dim Materiali As New MaterialiNTC
        Materiali.ShowDialog(Me)
        BottoneCalcolaVisibile(True)
        m_eventoff = True
        AggiornaTutto()
        AggiornaTipoFondazione()
        RidisegnaTutto()
        m_eventoff = False
    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reuses the visibility window if it is already open. FormPrincipale and ownership are set
    ''' only when the window is created.
    ''' </summary>
    Private Sub bt_visualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_visualizza.Click
        If of_Menu_Vis Is Nothing Then
            of_Menu_Vis = New Menu_Vis()
            of_Menu_Vis.FormPrincipale = Me
            Me.AddOwnedForm(of_Menu_Vis)
        End If
        of_Menu_Vis.Show()
    End Sub

    ''' <summary>
    ''' Closing the visibility window empties the Temporaneo layer and drops the reference, so the
    ''' next bt_visualizza click builds a new window.
    ''' </summary>
    Private Sub of_Menu_Vis_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles of_Menu_Vis.FormClosed
        cad_principale.CadLivelli.Attiva("Temporaneo")
        cad_principale.CadSvuotaLivelloAttivo()
        Me.RemoveOwnedForm(of_Menu_Vis)
        of_Menu_Vis = Nothing
    End Sub

    Private Sub of_Vista3D_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles of_Vista3D.FormClosed
        Me.RemoveOwnedForm(of_Vista3D)
        of_Vista3D = Nothing
    End Sub

    ''' <summary>
    ''' Besides dropping the reference, closing the reinforcement window shows the calculate button
    ''' again.
    ''' </summary>
    Private Sub of_Menu_Ferro_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles of_Menu_Ferro.FormClosed
        Me.RemoveOwnedForm(of_Menu_Ferro)
        of_Menu_Ferro = Nothing
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub of_Menu_terreno_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles of_Menu_terreno.FormClosed
        Me.RemoveOwnedForm(of_Menu_terreno)
        of_Menu_terreno = Nothing
    End Sub

    ''' <summary>
    ''' BackUpCrea runs before the block is removed. m_icon is then clamped to the new last index:
    ''' with 3 blocks and m_icon 2, removal leaves 2 blocks and m_icon becomes 1. The combos are
    ''' rebuilt before SelectedIndex is set, so the index refers to the updated list.
    ''' </summary>
    Private Sub cm_concioElim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm_concioElim.Click
        BackUpCrea()
        co3_elimina_concio(m_icon)
        If m_icon > (ESG1_elev_conc_num - 1) Then m_icon = ESG1_elev_conc_num - 1
        AggiornaComboSez()
        AggiornaComboConci()
        cb_conci.SelectedIndex = m_icon
    End Sub

    ''' <summary>
    ''' Decides which context menu items appear. The choice depends on the function in progress and
    ''' on whether ConcioSelezionato reports, through mezzo, that the cursor is over a block. The
    ''' mouse position is converted from screen to control pixels, then to model coordinates.
    ''' </summary>
    Private Sub menu_mouse_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles menu_mouse.Opening
        'Determino se il mause e' su di un concio
        Dim PuntoMouse As Point 'punto in pixel
        Dim PuntoReale As G2dPunto
        Dim mezzo As Boolean

        PuntoMouse = cad_principale.PointToClient(MousePosition)
        PuntoReale = cad_principale.CadPuntoRealeDaForm(PuntoMouse.X, PuntoMouse.Y)

        ConcioSelezionato(PuntoReale.x, PuntoReale.y, mezzo)

        ' All optional items are hidden first, so nothing stays visible from a previous opening.
        cm_chiudiFunz.Visible = False : cm_funzAnnulla.Visible = False
        cm_concioElim.Visible = False : cm_sep.Visible = False
        If f_funatt <> NumeroFunzione.Nessuna Then cm_funzAnnulla.Visible = True
        If f_funatt = NumeroFunzione.Misura_Area Then cm_chiudiFunz.Visible = True
        If mezzo = True Then
            ' When the model has a single block, the delete item and separator stay hidden, so the
            ' last block cannot be removed from this menu.
            If ESG1_elev_conc_num = 1 Then Exit Sub
            cm_concioElim.Visible = True : cm_sep.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens SchemaAiuto modally with m_ipan set to ind. The window is placed 370 pixels left of
    ''' the cursor, at cursor height.
    ''' </summary>
    Public Sub ApriAiuti(ByVal ind As Integer)
        Dim ValueForm As New SchemaAiuto()
        ValueForm.m_ipan = ind
        ValueForm.Location = New Point(MousePosition.X - 370, MousePosition.Y)
        ValueForm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' A backup is taken before the global parameters dialog opens. Any exception from the dialog
    ''' is shown as an error message, and the drawing is redrawn in both cases.
    ''' </summary>
    Private Sub GeneraliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneraliToolStripMenuItem.Click
        BackUpCrea()
        Try
            g_dp.ApriGestioneParametriGlobali("Generali", Me, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Sets the intmod mode and value from tm. With 0, the value is the absolute difference of zt
    ''' and lt after co3_estremi_z_tot has been called with them; for example, zt 4.5 and lt -0.5
    ''' give 5.0. With 1, the value is copied from c_muro_intmod_val. Any other tm changes neither
    ''' field, but c_int_vis still receives the current ESG1_intmod_val.
    ''' </summary>
    Public Sub AggiornaModulo(ByVal tm As Integer)
        Dim zt As Double
        Dim lt As Double
        Select Case tm
            Case 0
                ' automatico t
                ESG1_intmod = 0
                co3_estremi_z_tot(zt, lt)
                ESG1_intmod_val = Math.Abs(zt - lt)

            Case 1
                ' manuale
                ESG1_intmod = 1
                ESG1_intmod_val = c_muro_intmod_val.NumValore
        End Select
        c_int_vis.NumValore = ESG1_intmod_val
    End Sub

    Private Sub SezioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SezioniToolStripMenuItem.Click
        Dim rismodi As FormSezioni
        rismodi = New FormSezioni()
        rismodi.ShowDialog(Me)
        ' Only on OK are the section combo refreshed and the calculate button shown. With
        ' rb_opz_mod_tg checked, the value is also recomputed in automatic mode, p_modulo is
        ' disabled, and the drawing is redrawn.
        If rismodi.DialogResult = System.Windows.Forms.DialogResult.OK Then
            AggiornaComboSez()
            BottoneCalcolaVisibile(True)
            If rb_opz_mod_tg.Checked = True Then
                AggiornaModulo(0)
                p_modulo.Enabled = False
                RidisegnaTutto()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the same dialog as the Sezioni menu. On OK it also applies and refreshes foundation
    ''' data before the section combo, and the calculate button is shown even after a cancel.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Dim rismodi As FormSezioni
        rismodi = New FormSezioni()
        rismodi.ShowDialog(Me)
        If rismodi.DialogResult = System.Windows.Forms.DialogResult.OK Then
            ImpostaFondazione()
            AggiornaDatiFond()
            AggiornaComboSez()
            If rb_opz_mod_tg.Checked = True Then
                AggiornaModulo(0)
                p_modulo.Enabled = False
                RidisegnaTutto()
            End If
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub ChiudiFunzioneESCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChiudiFunzioneESCToolStripMenuItem.Click
        FunzAnnulla()
    End Sub

    Private Sub InvioFilePerAssistenzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvioFilePerAssistenzaToolStripMenuItem.Click
        ' FileSalva is handed over as a SubStr delegate, so g_dp.ApriInvioEMailPerAssistenza can
        ' invoke the form's own save routine.
        g_dp.ApriInvioEMailPerAssistenza(Me, Me.SaveFileDialog1, New SubStr(AddressOf FileSalva))
    End Sub

    Private Sub SchemiArmaturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchemiArmaturaToolStripMenuItem.Click
        Dim sch As New SchemiInseriscii
        sch.FormPrincipale = Me
        sch.ShowDialog(Me)
        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Redraws after alignment because AllineaFerriEspl only changes stored bar positions and draws
    ''' nothing itself.
    ''' </summary>
    Private Sub AllineamentoEsplosiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllineamentoEsplosiToolStripMenuItem.Click
        AllineaFerriEspl()
        RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Lays out the exploded bar drawings on two layers, Ferri_esp_muro first and then
    ''' Ferri_esp_fond. For each layer, CadDisponiElementi first arranges the individual bars,
    ''' tagged by punfor and gruppo, and then whole groups, tagged by gruppo only. Each returned
    ''' shift is rounded to one decimal and added to fe1_Xesp and fe1_Zesp, so positions move
    ''' relative to where they were. The bar window is closed and fe_allineaAuto set before any
    ''' layout.
    ''' </summary>
    Public Sub AllineaFerriEspl()
        If Not of_Menu_Ferro Is Nothing Then of_Menu_Ferro.Close()
        fe_allineaAuto = True

        Dim ind_livf As Integer
        Dim nomif(fe1_nrofor - 1) As String
        Dim i1 As Integer
        Dim pvet1() As G2dVettore
        Dim pvet2() As G2dVettore
        Dim gruppi() As Integer
        Dim nomig() As String
        Dim i2 As Integer

        Dim ind_livfo As Integer
        Dim nomifo(fe1_nrofor - 1) As String
        Dim i1o As Integer
        Dim pvet1o() As G2dVettore
        Dim pvet2o() As G2dVettore
        Dim gruppio() As Integer
        Dim nomigo() As String
        Dim i2o As Integer
        'Ferri Esplosi
        ind_livf = cad_principale.CadLivelli.IndiceDi("Ferri_esp_muro")
        ' With no wall layer, nothing is moved. If only the foundation layer is missing, the wall
        ' shifts are already applied when the method exits at that check.
        If ind_livf < 0 Then Exit Sub
        'impaginazione top
        For i1 = 0 To fe1_nrofor - 1
            ' The returned vectors are read back by the same index as these names, so entry i
            ' belongs to bar i.
            nomif(i1) = "|info=fe_e|punfor=" & i1.ToString & "|gruppo=" & fe1_gruppo(i1).ToString & "|"
        Next

        pvet1 = cad_principale.CadDisponiElementi(nomif, False, ind_livf, New G2dVettore(1.0, 0.0), g_dp.ParGlo(0).ParDouble(10))

        For i1 = 0 To fe1_nrofor - 1
            ' Rounding to one decimal means a shift of (12.34, -0.06) adds 12.3 to fe1_Xesp and
            ' -0.1 to fe1_Zesp.
            fe1_Xesp(i1) += Math.Round(pvet1(i1).u, 1)
            fe1_Zesp(i1) += Math.Round(pvet1(i1).v, 1)
        Next

        'reimpaginazione dei ferri esplosi
        gruppi = Disegni.IndiciGruppiFerri()
        ReDim nomig(gruppi.Length - 1)
        For i2 = 0 To nomig.Length - 1
            nomig(i2) = "|gruppo=" & gruppi(i2).ToString & "|"
        Next

        pvet2 = cad_principale.CadDisponiElementi(nomig, False, ind_livf, New G2dVettore(1.0, 0.0), g_dp.ParGlo(0).ParDouble(2))

        For i2 = 0 To fe1_nrofor - 1
            ' Array.IndexOf maps the bar's group number to its position in gruppi, which is also
            ' the index of that group's shift in pvet2. Every bar in a group therefore moves by
            ' the same amount.
            i1 = Array.IndexOf(gruppi, fe1_gruppo(i2))
            fe1_Xesp(i2) += Math.Round(pvet2(i1).u, 1)
            fe1_Zesp(i2) += Math.Round(pvet2(i1).v, 1)
        Next

        'impaginazione ferri orizzontali
        ind_livfo = cad_principale.CadLivelli.IndiceDi("Ferri_esp_fond")
        If ind_livfo < 0 Then Exit Sub
        For i1o = 0 To fe1_nrofor - 1
            nomifo(i1o) = "|info=fe_e|punfor=" & i1o.ToString & "|gruppo=" & fe1_gruppo(i1o).ToString & "|"
        Next

        ' The foundation layer is arranged along (0, -1) instead of (1, 0). Its first pass passes
        ' True as the second argument where the wall pass passes False, and its spacings come from
        ' ParDouble(11) and ParDouble(3) rather than 10 and 2.
        pvet1o = cad_principale.CadDisponiElementi(nomifo, True, ind_livfo, New G2dVettore(0.0, -1.0), g_dp.ParGlo(0).ParDouble(11))

        For i1o = 0 To fe1_nrofor - 1
            fe1_Xesp(i1o) += Math.Round(pvet1o(i1o).u, 1)
            fe1_Zesp(i1o) += Math.Round(pvet1o(i1o).v, 1)
        Next

        ' The foundation pass fetches the group list with a fresh call instead of reusing gruppi.
        gruppio = Disegni.IndiciGruppiFerri()
        ReDim nomigo(gruppio.Length - 1)
        For i2o = 0 To nomigo.Length - 1
            nomigo(i2o) = "|gruppo=" & gruppio(i2o).ToString & "|"
        Next

        pvet2o = cad_principale.CadDisponiElementi(nomigo, False, ind_livfo, New G2dVettore(0.0, -1.0), g_dp.ParGlo(0).ParDouble(3))

        For i2o = 0 To fe1_nrofor - 1
            i1o = Array.IndexOf(gruppio, fe1_gruppo(i2o))
            fe1_Xesp(i2o) += Math.Round(pvet2o(i1o).u, 1)
            fe1_Zesp(i2o) += Math.Round(pvet2o(i1o).v, 1)
        Next

    End Sub

    ''' <summary>
    ''' Shows the free stratigraphy panel, calls AggiornaStrati with the combo's selected index,
    ''' then redraws.
    ''' </summary>
    Public Sub aggiornaTipoStratigrafia()
        p_str_tipo_libero.Visible = True
        AggiornaStrati(cmb_str_libera.SelectedIndex)
        RidisegnaTutto()
    End Sub

End Class
