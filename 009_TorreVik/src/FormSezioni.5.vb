' Handles the section form's toolbar, menu and CAD context-menu events, its three sets of language
' texts, and its closing step. Section commands and view commands are built as objects and passed
' to c_cmd_coda through Avvia. The queue reports back through IsCmdRichiesta, which drives the
' prompt label, input strip and status bar, and through IsCmdEseguito, which refreshes the
' controls, redraws the CAD view and repaints c_lstsez. Most handlers exit at once while
' m_DisattivaEvento is True, and set it themselves around refresh calls, so control events raised
' by those refreshes are ignored. Language choice compares g_dp.CodiceLingua with "en" and "fr"
' and falls back to Italian.
Partial Public Class FormSezioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts the top-alignment command on the selected section. The pending-command step runs
    ''' before the m_psez check, so a click with a negative m_psez still calls ChiudiOAnnulla(True)
    ''' on a non-empty queue but starts nothing new.
    ''' </summary>
    Private Sub c_tool_allsup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_allsup.Click
        ' A click that arrives while m_DisattivaEvento is True, for example during one of the
        ' refreshes below, is dropped before the queue is touched.
        If m_DisattivaEvento = True Then Exit Sub
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
        ' Only a nonnegative m_psez starts a command. Minus one or any other negative value leaves
        ' the queue without a new command.
        If m_psez >= 0 Then
            c_cmd_coda.Avvia(New CmdAllineaSezioneSup(m_psez))
        End If
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share one handler, so the guard, the pending-command
    ''' step and the m_psez check are written once. Changing the toolbar handler also changes the
    ''' menu entry.
    ''' </summary>
    Private Sub m_sez_allinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sez_allinf.Click
        c_tool_allinf_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the top-alignment handler, but builds CmdAllineaSezioneInf from
    ''' m_psez.
    ''' </summary>
    Private Sub c_tool_allinf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_allinf.Click
        If m_DisattivaEvento = True Then Exit Sub
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
        If m_psez >= 0 Then
            c_cmd_coda.Avvia(New CmdAllineaSezioneInf(m_psez))
        End If
    End Sub

    Private Sub m_sez_trasez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sez_trasez.Click
        c_tool_trasez_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike the two alignment commands, the translation command also receives c_cad in its
    ''' constructor, next to the section index.
    ''' </summary>
    Private Sub c_tool_trasez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_trasez.Click
        If m_DisattivaEvento = True Then Exit Sub
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
        If m_psez >= 0 Then
            c_cmd_coda.Avvia(New CmdTraslaSezione(m_psez, c_cad))
        End If
    End Sub

    Private Sub m_sez_orisez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sez_orisez.Click
        c_tool_orisez_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Builds CmdImpostaOrigineSezione from m_psez and c_cad. The guard and the pending-command
    ''' step are the same as in the handlers above.
    ''' </summary>
    Private Sub c_tool_orisez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_orisez.Click
        If m_DisattivaEvento = True Then Exit Sub
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
        If m_psez >= 0 Then
            c_cmd_coda.Avvia(New CmdImpostaOrigineSezione(m_psez, c_cad))
        End If
    End Sub

    ''' <summary>
    ''' This handler has no m_DisattivaEvento check, so it acts even while a refresh is running. It
    ''' is also reached from the Escape key in the input box.
    ''' </summary>
    Private Sub m_stru_cmdannult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_cmdannult.Click
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
    End Sub

    ''' <summary>
    ''' Calls AnnullaTutto(True) instead of ChiudiOAnnulla, and only when Numero is above zero, so
    ''' with an empty queue the menu item does nothing.
    ''' </summary>
    Private Sub m_stru_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_cmdanntut.Click
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.AnnullaTutto(True)
    End Sub

    ''' <summary>
    ''' Each key-down is forwarded to the queue with the input box's current Text. KeyDown fires
    ''' before the key's character is inserted, so the queue sees the text as it stood before that
    ''' key.
    ''' </summary>
    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub

    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If m_DisattivaEvento Then Exit Sub
        ' Asc of the Escape character is 27, the same value as Keys.Escape. Pressing Escape in the
        ' input box therefore takes the same path as the "last command" menu item, and other
        ' characters are ignored here.
        If Asc(e.KeyChar) = Keys.Escape Then m_stru_cmdannult_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The flag is raised while CtrAggiornaMenuCad updates the menu. If that update changes
    ''' c_cmcad_gri or the grid boxes, their handlers below return at once instead of calling
    ''' CtrAttivaTrappolaDaMenu.
    ''' </summary>
    Private Sub c_cmcad_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAggiornaMenuCad()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' View commands are queued without first calling ChiudiOAnnulla, unlike the section commands,
    ''' and they do not depend on m_psez.
    ''' </summary>
    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.Avvia(New MideVan.AppComandiStandard.CadOttimizza(c_cad))
    End Sub

    Private Sub c_cmcad_cen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_cen.Click
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.Avvia(New MideVan.AppComandiStandard.CadCentra(c_cad))
    End Sub

    ''' <summary>
    ''' Redraw bypasses the queue. It calls CtrDisegnaCad(False) directly, with the flag set for the
    ''' whole call.
    ''' </summary>
    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad(False)
        m_DisattivaEvento = False
    End Sub

    Private Sub c_cmcad_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.Avvia(New MideVan.AppComandiStandard.CadZoomIn(c_cad))
    End Sub

    Private Sub c_cmcad_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.Avvia(New MideVan.AppComandiStandard.CadZoomOut(c_cad))
    End Sub

    Private Sub c_cmcad_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_tra.Click
        If m_DisattivaEvento Then Exit Sub
        c_cmd_coda.Avvia(New MideVan.AppComandiStandard.CadPan(c_cad))
    End Sub

    ''' <summary>
    ''' All five grid controls lead to CtrAttivaTrappolaDaMenu. For the four text boxes it runs on
    ''' every TextChanged, so typing "25" calls it twice, once with "2" and once with "25".
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAttivaTrappolaDaMenu()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_cmcad_grix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix.TextChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAttivaTrappolaDaMenu()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_cmcad_griy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy.TextChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAttivaTrappolaDaMenu()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_cmcad_grix0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAttivaTrappolaDaMenu()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_cmcad_griy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAttivaTrappolaDaMenu()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Runs after the queue reports an executed command. The controls are refreshed, then the CAD
    ''' view is redrawn, then c_lstsez is invalidated so it repaints on the next paint pass. The
    ''' flag keeps events from those refreshes from re-entering the guarded handlers.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As System.Object, ByVal e As MideVan.AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAggiorna()
        CtrDisegnaCad(False)
        c_lstsez.Invalidate()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Copies the request into the prompt label, the input box and the two status-bar items, then
    ''' shows or hides the input strip according to the queue count.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As System.Object, ByVal e As MideVan.AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        ' Only both Titolo and Testo empty counts as idle. A request with a title but an empty
        ' Testo still takes the active branch and shows an empty prompt with the blue image.
        If e.Titolo = String.Empty And e.Testo = String.Empty Then
            ' String.Compare with ignoreCase True returns 0 for "en", "EN" or "En". Any code that
            ' matches neither en nor fr gets the Italian text.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_tool_inp_lab.Text = "No active command."
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_tool_inp_lab.Text = "Aucune commande active."
            Else
                c_tool_inp_lab.Text = "Nessun comando attivo."
            End If
            ' In the idle state the prompt image and the input box text are cleared, so a stale
            ' answer is not carried into the next command.
            c_tool_inp_lab.Image = Nothing
            c_tool_inp_txt.Text = String.Empty

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_status_cmdtitolo.Text = "No active command."
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                c_status_cmdtitolo.Text = "Aucune commande active."
            Else
                c_status_cmdtitolo.Text = "Nessun comando attivo."
            End If
            ' The images mark the state: RisPallaGrigia on the title when idle, and RisPallaVerde
            ' on the title with RisPallaBlu on the text and prompt when a request is active.
            c_status_cmdtitolo.Image = WinCtr.RisPallaGrigia()
            c_status_cmdtesto.Text = String.Empty
            c_status_cmdtesto.Image = Nothing
        Else
            c_tool_inp_lab.Text = e.Testo
            c_tool_inp_lab.Image = WinCtr.RisPallaBlu()
            ' SelectAll highlights whatever the box still holds, so the next keystroke replaces
            ' the previous answer instead of appending to it.
            c_tool_inp_txt.SelectAll()

            c_status_cmdtitolo.Text = e.Titolo
            c_status_cmdtitolo.Image = WinCtr.RisPallaVerde()
            c_status_cmdtesto.Text = e.Testo
            c_status_cmdtesto.Image = WinCtr.RisPallaBlu()
        End If

        ' The input strip is shown only while Numero is above zero. It is placed just right of
        ' c_tool at the same Y: with c_tool at X = 10 and width 300, c_tool_inp goes to X = 310.
        ' Focus then moves to the text box, so typing reaches the queue through KeyDown without a
        ' click.
        If c_cmd_coda.Numero > 0 Then
            c_tool_inp.Location = New Point(c_tool.Location.X + c_tool.Size.Width, c_tool.Location.Y)
            c_tool_inp.Visible = True
            c_tool_inp_txt.Focus()
        Else
            c_tool_inp.Visible = False
        End If
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Sets the Italian captions and tooltips. AggiornaLinguaEn and AggiornaLinguaFr assign the
    ''' same controls in the same order, so a new control needs a line in all three. The final
    ''' prompt text matches the idle text IsCmdRichiesta writes for this language.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        c_bt_dup.Text = "Duplica sezione"
        c_bt_eli.Text = "Elimina sezione"
        c_tip.SetToolTip(c_cb_tipo, "Tipo della sezione attualmente selezionata")
        c_bt_agg.Text = "Aggiungi sezione"
        c_tab_rett.Text = "Rettangolare"
        c_tip.SetToolTip(c_img_rett, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modificare il valore.")
        ' The dimension letters are the same in every language, but they are still assigned here,
        ' as in the other two routines.
        Label2.Text = "B ="
        Label1.Text = "A ="
        c_tab_tsi.Text = "T Simmetrica"
        c_tip.SetToolTip(c_img_tsi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modificare il valore.")
        Label11.Text = "E ="
        Label7.Text = "D ="
        Label8.Text = "C ="
        Label9.Text = "B ="
        Label10.Text = "A ="
        c_tab_trosi.Text = "T Rovescia Simmetrica"
        c_tip.SetToolTip(c_img_trosi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modificare il valore.")
        Label16.Text = "E ="
        Label17.Text = "D ="
        Label18.Text = "C ="
        Label19.Text = "B ="
        Label20.Text = "A ="
        c_tab_tdosi.Text = "T Doppia Simmetrica"
        c_tip.SetToolTip(c_img_tdosi, "Rappresentazione della sezione. Click col mouse sulle quote cerchiate per modificare il valore.")
        Label23.Text = "H ="
        Label25.Text = "G ="
        Label35.Text = "F ="
        Label36.Text = "E ="
        Label37.Text = "D ="
        Label38.Text = "C ="
        Label39.Text = "B ="
        Label40.Text = "A ="
        c_tab_poli.Text = "Poligonale"
        c_tip.SetToolTip(c_bw_sug, "Calcola automaticamente la larghezza della membratura resistente a taglio (N.B.: questo valore va controllato dall'utente)")
        Label24.Text = "bw ="
        c_tip.SetToolTip(Label24, "Larghezza della membratura resistente a taglio")
        Label12.Text = "Dati verifica a taglio:"
        c_tip.SetToolTip(Label12, "Dati specifici per la verifica al taglio")
        c_poli_ver_eli.Text = "Elimina"
        c_tip.SetToolTip(c_poli_ver_eli, "Elimina il vertice selezionato")
        c_poli_ver_agg.Text = "Aggiungi"
        c_tip.SetToolTip(c_poli_ver_agg, "Aggiunge un nuovo vertice al contorno selezionato")
        c_poli_con_eli.Text = "Elimina"
        c_tip.SetToolTip(c_poli_con_eli, "Elimina il contorno selezionato")
        c_poli_con_agg.Text = "Aggiungi"
        c_tip.SetToolTip(c_poli_con_agg, "Aggiunge un nuovo contorno alla sezione")
        Label6.Text = "Coordinate dei vertici:"
        c_tip.SetToolTip(Label6, "Coordinate dei vertici del contorno attualmente selezionato")
        Label5.Text = "Contorni definiti:"
        c_tip.SetToolTip(Label5, "Elenco dei contorni che compongono la sezione")
        c_tip.SetToolTip(c_poli_con, "Elenco dei contorni che compongono la sezione")
        c_tip.SetToolTip(c_poli_ver, "Coordinate dei vertici del contorno attualmente selezionato")
        Label4.Text = "Valle"
        Label3.Text = "Monte"

        ' The four grid boxes get ToolTipText instead of going through c_tip, because they are
        ' ToolStrip items rather than Controls and SetToolTip accepts only Controls.
        c_cmcad_ott.Text = "Ottimizza"
        c_cmcad_cen.Text = "Centra"
        c_cmcad_rid.Text = "Ridisegna"
        c_cmcad_zoomin.Text = "Zoom Finestra (+)"
        c_cmcad_zoomout.Text = "Zoom Finestra (-)"
        c_cmcad_tra.Text = "Trasla"
        c_cmcad_gri.Text = "Attiva griglia"
        c_cmcad_grix.ToolTipText = "Passo della griglia, asse x"
        c_cmcad_griy.ToolTipText = "Passo della griglia, asse y"
        c_cmcad_grix0.ToolTipText = "Origine della griglia, asse x"
        c_cmcad_griy0.ToolTipText = "Origine della griglia, asse y"

        m_stru.Text = "Strumenti"
        m_stru_calcola.Text = "Calcola"
        m_stru_cmdannult.Text = "Interrompi ultimo"
        m_stru_cmdanntut.Text = "Interrompi tutti"
        m_stru_esci.Text = "Esci"

        m_sez.Text = "Sezione"
        m_sez_allsup.Text = "Allinea estradosso sup."
        m_sez_allinf.Text = "Allinea estradosso inf."
        m_sez_trasez.Text = "Trasla"
        m_sez_orisez.Text = "Imposta origine"
        m_sez_dxfin.Text = "Importa"

        c_tool_dxfin.Text = "Importa sezione da DXF"
        c_tool_allsup.Text = "Allinea estradosso superiore a quota"
        c_tool_allinf.Text = "Allinea estradosso inferiore a quota"
        c_tool_trasez.Text = "Trasla sezione"
        c_tool_orisez.Text = "Imposta origine sezione"

        ToolStripButton1.Text = "Elimina sezioni non utilizzate"
        ToolStripButton2.Text = "Elimina sezioni doppie"

        c_tool_esci.Text = "Esci"

        c_tool_inp_lab.Text = "Nessun comando attivo."
        Me.Text = "Sezioni"
    End Sub

    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt. Its idle prompt text equals the one IsCmdRichiesta
    ''' shows when the code compares equal to "en".
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        c_bt_dup.Text = "Clone section"
        c_bt_eli.Text = "Delete section"
        c_tip.SetToolTip(c_cb_tipo, "Type of the currently selected section")
        c_bt_agg.Text = "Add new section"
        c_tab_rett.Text = "Rectangular"
        c_tip.SetToolTip(c_img_rett, "Sections' representation. Click the dimensions to modify their value.")
        Label2.Text = "B ="
        Label1.Text = "A ="
        c_tab_tsi.Text = "T-Beam"
        c_tip.SetToolTip(c_img_tsi, "Sections' representation. Click the dimensions to modify their value.")
        Label11.Text = "E ="
        Label7.Text = "D ="
        Label8.Text = "C ="
        Label9.Text = "B ="
        Label10.Text = "A ="
        c_tab_trosi.Text = "Inverted T-Beam"
        c_tip.SetToolTip(c_img_trosi, "Sections' representation. Click the dimensions to modify their value.")
        Label16.Text = "E ="
        Label17.Text = "D ="
        Label18.Text = "C ="
        Label19.Text = "B ="
        Label20.Text = "A ="
        c_tab_tdosi.Text = "Double Tee"
        c_tip.SetToolTip(c_img_tdosi, "Sections' representation. Click the dimensions to modify their value.")
        Label23.Text = "H ="
        Label25.Text = "G ="
        Label35.Text = "F ="
        Label36.Text = "E ="
        Label37.Text = "D ="
        Label38.Text = "C ="
        Label39.Text = "B ="
        Label40.Text = "A ="
        c_tab_poli.Text = "Polygonal"
        c_tip.SetToolTip(c_bw_sug, "Automatically calculate the smallest web width (N.B.: this value must be checked by the user)")
        Label24.Text = "bw ="
        c_tip.SetToolTip(Label24, "Smallest web width")
        Label12.Text = "Shear force check data:"
        c_tip.SetToolTip(Label12, "Specific data for the shear force verification")
        c_poli_ver_eli.Text = "Delete"
        c_tip.SetToolTip(c_poli_ver_eli, "Delete the selected vertex")
        c_poli_ver_agg.Text = "Add"
        c_tip.SetToolTip(c_poli_ver_agg, "Add a new vertex to the selected contour")
        c_poli_con_eli.Text = "Delete"
        c_tip.SetToolTip(c_poli_con_eli, "Delete the selected contour")
        c_poli_con_agg.Text = "Add"
        c_tip.SetToolTip(c_poli_con_agg, "Add a new countour to the section")
        Label6.Text = "Coordinates of the vertices:"
        c_tip.SetToolTip(Label6, "Coordinates of the vertices of the selected contour")
        Label5.Text = "Contours:"
        c_tip.SetToolTip(Label5, "List of the contours that make up the section")
        c_tip.SetToolTip(c_poli_con, "List of the contours that make up the section")
        c_tip.SetToolTip(c_poli_ver, "Coordinates of the vertices of the selected contour")
        Label4.Text = "Front"
        Label3.Text = "Back"

        c_cmcad_ott.Text = "Zoom All"
        c_cmcad_cen.Text = "Center"
        c_cmcad_rid.Text = "Redraw"
        c_cmcad_zoomin.Text = "Zoom Window (+)"
        c_cmcad_zoomout.Text = "Zoom Window (-)"
        c_cmcad_tra.Text = "Pan"
        c_cmcad_gri.Text = "Turn on Grid lines"
        c_cmcad_grix.ToolTipText = "Grid spacing, x"
        c_cmcad_griy.ToolTipText = "Grid spacing, y"
        c_cmcad_grix0.ToolTipText = "Grid origin, x"
        c_cmcad_griy0.ToolTipText = "Grid origin, y"

        m_stru.Text = "Tools"
        m_stru_calcola.Text = "Compute"
        m_stru_cmdannult.Text = "Break last"
        m_stru_cmdanntut.Text = "Break all"
        m_stru_esci.Text = "Exit"

        m_sez.Text = "Section"
        m_sez_allsup.Text = "Align extrados (top)."
        m_sez_allinf.Text = "Align extrados (bottom)."
        m_sez_trasez.Text = "Translate"
        m_sez_orisez.Text = "Set origin"
        m_sez_dxfin.Text = "Import"

        c_tool_dxfin.Text = "Import section from DXF"
        c_tool_allsup.Text = "Align extrados at (top)"
        c_tool_allinf.Text = "Align extrados at (bottom)"
        c_tool_trasez.Text = "Translate section"
        c_tool_orisez.Text = "Set section's origin"

        ToolStripButton1.Text = "Delete unused sections"
        ToolStripButton2.Text = "Delete duplicated sections"

        c_tool_esci.Text = "Exit"

        c_tool_inp_lab.Text = "No active command."
        Me.Text = "Sections"
    End Sub

    ''' <summary>
    ''' French counterpart of AggiornaLinguaIt. Its idle prompt again matches the text
    ''' IsCmdRichiesta uses for "fr".
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        c_bt_dup.Text = "Cloner la section"
        c_bt_eli.Text = "Supprimer la section"
        c_tip.SetToolTip(c_cb_tipo, "Type de la section actuellement sélectionnée")
        c_bt_agg.Text = "Ajouter une nouvelle section"
        c_tab_rett.Text = "Rectangulaire"
        c_tip.SetToolTip(c_img_rett, "Représentation des sections. Cliquez sur les dimensions pour modifier leur value.")
        Label2.Text = "B ="
        Label1.Text = "A ="
        c_tab_tsi.Text = "Poutre en T"
        c_tip.SetToolTip(c_img_tsi, "Représentation des sections. Cliquez sur les dimensions pour modifier leur value.")
        Label11.Text = "E ="
        Label7.Text = "D ="
        Label8.Text = "C ="
        Label9.Text = "B ="
        Label10.Text = "A ="
        c_tab_trosi.Text = "Poutre en T inversé"
        c_tip.SetToolTip(c_img_trosi, "Représentation des sections. Cliquez sur les dimensions pour modifier leur value.")
        Label16.Text = "E ="
        Label17.Text = "D ="
        Label18.Text = "C ="
        Label19.Text = "B ="
        Label20.Text = "A ="
        c_tab_tdosi.Text = "Poutre en double T"
        c_tip.SetToolTip(c_img_tdosi, "Représentation des sections. Cliquez sur les dimensions pour modifier leur value.")
        Label23.Text = "H ="
        Label25.Text = "G ="
        Label35.Text = "F ="
        Label36.Text = "E ="
        Label37.Text = "D ="
        Label38.Text = "C ="
        Label39.Text = "B ="
        Label40.Text = "A ="
        c_tab_poli.Text = "Polygonal"
        c_tip.SetToolTip(c_bw_sug, "Calculer automatiquement la plus petite largeur de l'âme (N.B.: cette valeur doit être vérifiée par l'utilisateur)")
        Label24.Text = "bw ="
        c_tip.SetToolTip(Label24, "Plus petite largeur d'âme")
        Label12.Text = "Données de vérification de l'effort tranchant:"
        c_tip.SetToolTip(Label12, "Données spécifiques pour la vérification de l'effort tranchant")
        c_poli_ver_eli.Text = "Effacer"
        c_tip.SetToolTip(c_poli_ver_eli, "Supprimer le sommet sélectionné")
        c_poli_ver_agg.Text = "Ajouter"
        c_tip.SetToolTip(c_poli_ver_agg, "Ajouter un nouveau sommet au contour sélectionné")
        c_poli_con_eli.Text = "Effacer"
        c_tip.SetToolTip(c_poli_con_eli, "Supprimer le contour sélectionné")
        c_poli_con_agg.Text = "Ajouter"
        c_tip.SetToolTip(c_poli_con_agg, "Ajouter un nouveau contour à la section")
        Label6.Text = "Coordonnées des sommets:"
        c_tip.SetToolTip(Label6, "Coordonnées des sommets du contour sélectionné")
        Label5.Text = "Contours:"
        c_tip.SetToolTip(Label5, "Liste des contours qui composent la section")
        c_tip.SetToolTip(c_poli_con, "Liste des contours qui composent la section")
        c_tip.SetToolTip(c_poli_ver, "Coordonnées des sommets du contour sélectionné")
        Label4.Text = "Avant"
        Label3.Text = "Arrière"

        c_cmcad_ott.Text = "Zoom Tout"
        c_cmcad_cen.Text = "Centrer"
        c_cmcad_rid.Text = "Redessiner"
        c_cmcad_zoomin.Text = "Zoom sur la Fenêtre (+)"
        c_cmcad_zoomout.Text = "Zoom sur la Fenêtre (-)"
        c_cmcad_tra.Text = "Pan"
        c_cmcad_gri.Text = "Activer les Lignes de quadrillage"
        c_cmcad_grix.ToolTipText = "Espacement de la grille, x"
        c_cmcad_griy.ToolTipText = "Espacement de la grille, y"
        c_cmcad_grix0.ToolTipText = "Espacement de la grille, x"
        c_cmcad_griy0.ToolTipText = "Espacement de la grille, y"

        m_stru.Text = "Outils"
        m_stru_calcola.Text = "Calculer"
        m_stru_cmdannult.Text = "Arrêter l'exécution (dernier)"
        m_stru_cmdanntut.Text = "Arrêter l'exécution (tout)"
        m_stru_esci.Text = "Quitter"

        m_sez.Text = "Section"
        m_sez_allsup.Text = "Aligner l'extrados (en haut)."
        m_sez_allinf.Text = "Aligner l'extrados (en bas)."
        m_sez_trasez.Text = "Déplacer"
        m_sez_orisez.Text = "Définir l'origine"
        m_sez_dxfin.Text = "Importation"

        c_tool_dxfin.Text = "Importer la section à partir de fichiers au format DXF"
        c_tool_allsup.Text = "Align extrados at (top)"
        c_tool_allinf.Text = "Align extrados at (bottom)"
        c_tool_trasez.Text = "Déplacer la section"
        c_tool_orisez.Text = "Définir l'origine de la section"

        ToolStripButton1.Text = "Supprimer les sections inutilisées"
        ToolStripButton2.Text = "Supprimer les sections dupliquées"

        c_tool_esci.Text = "Quitter"

        c_tool_inp_lab.Text = "Aucune commande active."
        Me.Text = "Sections"
    End Sub

    ''' <summary>
    ''' When ParBoolean(2) of the first ParGlo entry is True, every section is shifted before the
    ''' form closes. For each index, sep comes from se3_estradosso_inf_ and sem is the midpoint of
    ''' se2_zmiG and se2_zmaG. With zmiG = -20 and zmaG = 40, sem = 10, so se3_trasla_sezione
    ''' receives -10 and -sep.
    ''' </summary>
    Private Sub FormSezioni_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If g_dp.ParGlo(0).ParBoolean(2) = True Then
            ' With se2_nro = 0 the loop body never runs. Each index is handled on its own, using
            ' only that section's values.
            For i1 As Integer = 0 To se2_nro - 1
                Dim sep As Double = se3_estradosso_inf_(i1, True)
                Dim sem As Double = 0.5 * (se2_zmiG(i1) + se2_zmaG(i1))
                ' Both offsets are read before the call, so the shift is based on the section as
                ' it stood on entry. se3_sezione_limiti then runs on the moved section.
                se3_trasla_sezione(i1, -sem, -sep)
                se3_sezione_limiti(i1)
            Next i1
        End If
        ' DialogResult is set to OK inside FormClosing, so a caller that opened the form with
        ' ShowDialog gets OK however the form is closed, including from the title-bar close
        ' button.
        c_cad.Focus()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Asks for confirmation in the current language. On Yes it calls
    ''' co3_elimina_sezioni_inutilizzate and rebuilds the view: the list, then the selected type,
    ''' then the controls, then the CAD drawing with True. Answering No leaves everything untouched.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim resp As System.Windows.Forms.DialogResult
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            resp = MessageBox.Show("Eliminate the sections created but not used in the Wall?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            resp = MessageBox.Show("Éliminer les sections créées mais non utilisées dans le mur?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            resp = MessageBox.Show("Eliminare le sezioni create ma non utilizzate nel Muro?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        If resp = Windows.Forms.DialogResult.Yes Then
            co3_elimina_sezioni_inutilizzate()
            ' The flag is set around the rebuild, so selection and text changes caused by
            ' CtrAggiornaLista and the steps after it do not fire the form's guarded handlers.
            m_DisattivaEvento = True
            CtrAggiornaLista()
            CtrSelezionaTipo()
            CtrAggiorna()
            CtrDisegnaCad(True)
            m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as ToolStripButton1_Click, but calls co3_elimina_sezioni_duplicate.
    ''' The rebuild afterwards is identical, including CtrDisegnaCad(True) rather than the False
    ''' used by the redraw menu item.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim resp As System.Windows.Forms.DialogResult
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            resp = MessageBox.Show("Eliminate duplicate sections?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            resp = MessageBox.Show("Éliminer les sections en double?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            resp = MessageBox.Show("Eliminare le sezioni doppie?", _
                                   g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        If resp = Windows.Forms.DialogResult.Yes Then
            co3_elimina_sezioni_duplicate()
            m_DisattivaEvento = True
            CtrAggiornaLista()
            CtrSelezionaTipo()
            CtrAggiorna()
            CtrDisegnaCad(True)
            m_DisattivaEvento = False
        End If
    End Sub

End Class
