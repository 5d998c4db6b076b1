' Handles the section editor form's events: the numeric dimension boxes, the polygon editor with
' its contour list and vertex grid, the drawing surface, the section list, the add, duplicate and
' delete buttons, and the menus. An editing handler writes the new value into the section arrays
' for the current section m_psez and calls se3_sezione_limiti. It then raises m_DisattivaEvento
' while CtrAggiorna refreshes the controls, CtrDisegnaCad redraws and c_lstsez repaints. That
' shared flag keeps the programmatic refresh from re-entering the editing handlers, so each of
' them returns at once while it is set. Mouse input on the drawing goes to the command queue
' c_cmd_coda whenever it holds a command.
Imports IS_MideVanBase
Imports MideVan
Partial Public Class FormSezioni
    Inherits System.Windows.Forms.Form

  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_b_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_b.ISNumTextChanged
    ' Returning while the flag is set stops CtrAggiorna from writing the value back into the
    ' section when it refreshes this box.
    If m_DisattivaEvento Then Return
    ' The value is stored first and se3_sezione_limiti runs second, so the refresh and redraw
    ' below see the geometry after the change.
    se3_qs_tdosi_b_imp(c_tdosi_b.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    ' The flag stays raised only for the refresh and redraw, and is cleared at the end so the next
    ' user edit is handled again.
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    ' Invalidate repaints the section list so its entry for this section is drawn again from the
    ' changed data.
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_tdosi_c_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_c.ISNumTextChanging
    ' A programmatic update is never vetoed, so the refresh can load any stored value.
    If m_DisattivaEvento Then Return
    ' Zero and negative entries are refused, and the box keeps its previous value: typing 0 or -5
    ' changes nothing, while 0.1 is accepted.
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_c_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_c.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' Same sequence as the other dimension boxes: store through se3_qs_tdosi_c_imp, recompute with
    ' se3_sezione_limiti, then refresh under the guard.
    se3_qs_tdosi_c_imp(c_tdosi_c.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  Private Sub c_tdosi_d_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_d.ISNumTextChanging
    ' Same positive-only rule as the other dimension boxes, checked before the value reaches the
    ' Changed handler.
    If m_DisattivaEvento Then Return
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_d_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_d.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' Stores the accepted value in the current section, which is then recomputed and redrawn.
    se3_qs_tdosi_d_imp(c_tdosi_d.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_tdosi_e_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_e.ISNumTextChanging
    ' Only strictly positive values get through to c_tdosi_e_ISNumTextChanged.
    If m_DisattivaEvento Then Return
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_e_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_e.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' The setter receives the current section index m_psez; a change in the section list moves
    ' m_psez, so edits go to whichever section is selected.
    se3_qs_tdosi_e_imp(c_tdosi_e.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_tdosi_f_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_f.ISNumTextChanging
    ' Vetoes zero and negative entries for this box as well.
    If m_DisattivaEvento Then Return
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_f_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_f.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' Each dimension box has its own se3_qs_..._imp setter, but they all share the same recompute,
    ' refresh and redraw sequence.
    se3_qs_tdosi_f_imp(c_tdosi_f.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_tdosi_g_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_g.ISNumTextChanging
    ' Positive-only check for this box.
    If m_DisattivaEvento Then Return
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_g_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_g.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' Stored before se3_sezione_limiti, in the same order as the other boxes.
    se3_qs_tdosi_g_imp(c_tdosi_g.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_h_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_h.ISNumTextChanging
    ' Positive-only check for the last box in this group.
    If m_DisattivaEvento Then Return
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_tdosi_h_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_tdosi_h.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' After the store, the full refresh runs under the guard, the same as for the other dimension
    ' boxes.
    se3_qs_tdosi_h_imp(c_tdosi_h.NumValore, m_psez, 0)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  Private Sub c_poli_con_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles c_poli_con.SelectedIndexChanged
    ' Picking a contour changes no data, so se3_sezione_limiti is not called; the controls refresh
    ' and the drawing highlights the chosen contour.
    If m_DisattivaEvento Then Return
    m_DisattivaEvento = True
    CtrAggiorna()
    ' CtrDisegnaCadAggiungiEvidenziaConVer is the redraw used when the contour or vertex selection
    ' changes, in place of the plain CtrDisegnaCad.
    CtrDisegnaCadAggiungiEvidenziaConVer(True)
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_poli_ver.ISGriTextChanging
    If m_DisattivaEvento Then Return
    ' With no contour selected, SelectedIndex is -1 and there is no vertex list to write into, so
    ' the grid edit is refused.
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then e.ConsentiModifica = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_ISGriTextChanged(sender As Object, e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_poli_ver.ISGriTextChanged
    If m_DisattivaEvento Then Return
    ' The contour index is read again because the Changed event can still fire after the Changing
    ' check.
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then Return
    ' Column 0 holds the Z coordinate and column 1 the Y coordinate of vertex e.IRig; an edit in
    ' any other column stores nothing, but the refresh below still runs.
    Select Case e.ICol
      Case 0
        ' GriValoreNumero reads the cell back as a number from the row and column reported in the
        ' event.
        se2_zver(m_psez, iCon, e.IRig) = c_poli_ver.GriValoreNumero(e.IRig, e.ICol)
      Case 1
        se2_yver(m_psez, iCon, e.IRig) = c_poli_ver.GriValoreNumero(e.IRig, e.ICol)
    End Select
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    ' This handler passes False to CtrDisegnaCad, while the other editing handlers in this form
    ' pass True.
    CtrDisegnaCad(False)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_ISGriSelectedIndexChanged(sender As Object, e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_poli_ver.ISGriSelectedIndexChanged
    If m_DisattivaEvento Then Return
    ' Choosing a vertex row changes only the highlight, so the drawing is redrawn and no data is
    ' recomputed.
    m_DisattivaEvento = True
    CtrDisegnaCadAggiungiEvidenziaConVer(True)
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_poli_ver.ISGriPaste
    If m_DisattivaEvento Then Return
    ' A paste replaces the whole vertex list of the selected contour, so it needs a contour.
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then Return
    ' The pasted block must be exactly two columns wide, Z first and then Y; any other width is
    ' refused with a message in English, French or, otherwise, Italian.
    If e.NumCol <> 2 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("Select two columns, one for the Z coordinate and the other for the Y coordinate.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Sélectionnez deux colonnes, l’une pour la coordonnée Z et l’autre pour la coordonnée Y.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Selezionare due colonne, una per la coordinata Z e l'altra per la coordinata Y.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' Fewer than three rows cannot form a contour; this rule matches the three-vertex minimum kept
    ' when vertices are deleted. This message has only English and Italian texts.
    If e.NumRig < 3 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("Please select at least three lines.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Selezionare almeno tre righe.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' At most 50 vertices per contour, the same maximum enforced when vertices are added.
    If e.NumRig > 50 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of vertices has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de sommets a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' The vertex count becomes the number of pasted rows, so any vertices beyond them are dropped.
    ' For example, pasting 4 rows into a 6-vertex contour leaves 4 vertices.
    se2_nver(m_psez, iCon) = e.NumRig
    For i As Integer = 0 To e.NumRig - 1
      Try
        ' A cell that does not parse as a Double raises an exception that is caught here, so that
        ' coordinate keeps whatever value was already stored at that index.
        se2_zver(m_psez, iCon, i) = Double.Parse(e.Testo(i, 0))
      Catch ex As Exception
      End Try
      Try
        ' The Y column is parsed on its own, so a bad Z cell does not stop the Y value in the same
        ' row from being stored.
        se2_yver(m_psez, iCon, i) = Double.Parse(e.Testo(i, 1))
      Catch ex As Exception
      End Try
    Next
    ' The limits are recomputed once, after the whole block has been written.
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_bw_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_poli_bw.ISNumTextChanging
    If m_DisattivaEvento Then Return
    ' The value stored as se2_bw must also be strictly positive.
    If e.ValoreNuovo <= 0 Then e.ConsentiModifica = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_bw_ISNumTextChanged(sender As Object, e As System.EventArgs) Handles c_poli_bw.ISNumTextChanged
    If m_DisattivaEvento Then Return
    ' This value is written straight into se2_bw, and se3_sezione_limiti is not called, unlike the
    ' geometry edits.
    se2_bw(m_psez) = c_poli_bw.NumValore
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_bw_sug_Click(sender As System.Object, e As System.EventArgs) Handles c_bw_sug.Click
    If m_DisattivaEvento Then Return
    ' The button fills se2_bw with the value that se3_larghezza_min_y_ computes from the current
    ' section, and the refresh then shows it in c_poli_bw.
    se2_bw(m_psez) = se3_larghezza_min_y_(m_psez)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_poli_con_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_poli_con_agg.Click
    If m_DisattivaEvento Then Return
    ' At most 20 contours per section; at 20 the button only shows a message.
    If se2_ncon(m_psez) >= 20 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of contours has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de contours a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Raggiunto il numero massimo di contorni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' Each new contour is added as a rectangular CAP contour, which the user can then reshape
    ' through the vertex grid.
    se3_aggiungi_contorno(m_psez, FormaContorno.Rettangolare, TipoMaterialeContorno.CAP)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
    ' The selection is set after the guard is cleared, so c_poli_con_SelectedIndexChanged fires
    ' and highlights the newly appended, last contour.
    c_poli_con.SelectedIndex = c_poli_con.Items.Count - 1
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_poli_con_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_poli_con_eli.Click
    If m_DisattivaEvento Then Return
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then Return
    ' A section must keep at least one contour, so deleting is refused when only one is left.
    If se2_ncon(m_psez) <= 1 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of contours has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de contours a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Raggiunto il numero massimo di contorni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' se3_elimina_contorno removes the selected contour, and the limits are recomputed afterwards.
    se3_elimina_contorno(m_psez, iCon)
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_poli_ver_agg.Click
    If m_DisattivaEvento Then Return
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then Return
    ' Vertices are stored at indices 0 to 49, and the new vertex goes at index se2_nver, so the
    ' count must be below 50 before writing.
    If se2_nver(m_psez, iCon) >= 50 Then

      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of vertices has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de sommets a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' The new vertex is placed at the midpoint of the closing edge between the last and the first
    ' vertex. For example, last (4, 0) and first (0, 0) give (2, 0), so the outline keeps its
    ' shape until the vertex is moved.
    se2_zver(m_psez, iCon, se2_nver(m_psez, iCon)) = 0.5 * (se2_zver(m_psez, iCon, se2_nver(m_psez, iCon) - 1) + se2_zver(m_psez, iCon, 0))
    se2_yver(m_psez, iCon, se2_nver(m_psez, iCon)) = 0.5 * (se2_yver(m_psez, iCon, se2_nver(m_psez, iCon) - 1) + se2_yver(m_psez, iCon, 0))
    ' The new vertex's se2_rver value is set to 0.
    se2_rver(m_psez, iCon, se2_nver(m_psez, iCon)) = 0
    ' The count is raised only after the three values are written, because the writes use the old
    ' count as the new index.
    se2_nver(m_psez, iCon) += 1
    se3_sezione_limiti(m_psez, String.Empty, "", 0)
    m_DisattivaEvento = True
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub

  '----------------------------------------------------------------------------
  Private Sub c_poli_ver_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_poli_ver_eli.Click
    If m_DisattivaEvento Then Return
    Dim I0 As Integer, I1 As Integer, NumVerSel As Integer
    Dim iCon As Integer = c_poli_con.SelectedIndex
    If iCon < 0 Then Return
    ' GriSelRighe returns how many rows are selected and fills I0 and I1 with the first and last
    ' selected row.
    NumVerSel = c_poli_ver.GriSelRighe(I0, I1)
    ' The vertices left after deletion are the count minus the selected range. For example, 5
    ' vertices with rows 1 to 3 selected would leave 2, so the deletion is refused.
    If se2_nver(m_psez, iCon) - (I1 - I0 + 1) < 3 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("A contour can not have less than 3 vertices.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Un contour ne peut pas avoir moins de 3 sommets.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      Else
        MessageBox.Show("Un contorno non può avere meno di 3 vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If

      Return
    End If
    ' Deletion runs only when rows are selected and the first one lies inside the current vertex
    ' list; otherwise nothing changes and nothing is refreshed.
    If NumVerSel > 0 And I0 >= 0 AndAlso I0 < se2_nver(m_psez, iCon) Then
      ' se3_elimina_vertici receives the start row and the number of rows, I1 - I0 + 1.
      se3_elimina_vertici(m_psez, iCon, I0, I1 - I0 + 1)
      se3_sezione_limiti(m_psez, String.Empty, "", 0)
      m_DisattivaEvento = True
      CtrAggiorna()
      CtrDisegnaCad(True)
      c_lstsez.Invalidate()
      m_DisattivaEvento = False
    End If
  End Sub
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  Private Sub c_cad_ISCadMouseClick(sender As Object, e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
    If m_DisattivaEvento Then Return
    ' While the queue holds a command, each click is handed to that command. Otherwise a click
    ' tries to grab drawing nodes.
    If c_cmd_coda.Numero > 0 Then
      c_cmd_coda.DatiCadMouseClick(sender, e)
    Else
      ' CadNodiBlocca works from the click point and returns a point, and CadNodiBloccati then
      ' gives how many nodes it grabbed.
      Dim pt As G2dPunto = c_cad.CadNodiBlocca(e.PuntoReale)
      If c_cad.CadNodiBloccati > 0 Then
        ' A node-moving command starts only when at least one node was grabbed, and it is anchored
        ' at the returned point; later clicks and moves then go to it through the queue.
        c_cmd_coda.Avvia(New AppComandiStandard.CadSpostaNodi(c_cad, pt.x, pt.y))
      End If
    End If
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_cad_ISCadMouseMove(sender As Object, e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
    If m_DisattivaEvento Then Return
    ' The status bar shows coordinates built from e.TrappolaPuntoReale, and the move is also
    ' passed on so a running command can follow the pointer.
    c_status_xy.Text = WinCtr.info_mouse_sez_(e.TrappolaPuntoReale)
    c_cmd_coda.DatiCadMouseMove(sender, e)
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_cad_MouseLeave(sender As Object, e As System.EventArgs) Handles c_cad.MouseLeave
    If m_DisattivaEvento Then Return
    ' The coordinates are cleared when the pointer leaves the drawing, so no stale position stays
    ' in the status bar.
    c_status_xy.Text = String.Empty
  End Sub
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  '----------------------------------------------------------------------------
  Private Sub c_tab_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles c_tab.SelectedIndexChanged
    If m_DisattivaEvento Then Return
    ' The tab index and the type combo index share the same numbering, so both go through
    ' CtrTipoSelezionato.
    CtrTipoSelezionato(c_tab.SelectedIndex)
  End Sub
  Private Sub c_cb_tipo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles c_cb_tipo.SelectedIndexChanged
    If m_DisattivaEvento Then Return
    CtrTipoSelezionato(c_cb_tipo.SelectedIndex)
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_lstsez_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_lstsez.SelectedIndexChanged
    If m_DisattivaEvento Then Return
    ' m_psez is the section every other handler edits; it is updated before the guarded refresh so
    ' the controls load the newly selected section.
    m_psez = c_lstsez.SelectedIndex
    m_DisattivaEvento = True
    ' CtrSelezionaTipo runs before CtrAggiorna so that the type matching the selected section is
    ' set before the fields are filled.
    CtrSelezionaTipo()
    CtrAggiorna()
    CtrDisegnaCad(True)
    m_DisattivaEvento = False
  End Sub
  '------------------------------------------------------------
  Private Sub c_lstsez_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles c_lstsez.DrawItem
    ' List items are drawn by WinCtr.sez_drawitem, which is why the editing handlers call
    ' Invalidate to make the list show new data.
    WinCtr.sez_drawitem(sender, e)
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_bt_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_bt_agg.Click
    ' The limit is 20 sections, and the add button checks it before doing anything else.
    If se2_nro >= 20 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of sections has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de sections a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Raggiunto il numero massimo di sezioni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      Return
    End If
    Dim iform As FormaSezione
    ' The type combo order is rectangular, symmetric T, inverted symmetric T, double symmetric T,
    ' polygonal; any other index leaves iform at the enum's default value.
    Select Case c_cb_tipo.SelectedIndex
      Case 0
        iform = FormaSezione.Rettangolare
      Case 1
        iform = FormaSezione.T_Simmetrica
      Case 2
        iform = FormaSezione.T_Rovescia_Simmetrica
      Case 3
        iform = FormaSezione.T_Doppia_Simmetrica
      Case 4
        iform = FormaSezione.Poligonale
    End Select

    ' The new section is appended, so its index is se2_nro - 1 once it has been added, and it
    ' becomes the current section.
    se3_aggiungi_sezione(iform)
    se3_sezione_limiti(se2_nro - 1, String.Empty, "", 0)
    m_psez = se2_nro - 1
    m_DisattivaEvento = True
    ' The list is rebuilt first so that it holds the new entry before the type, fields and drawing
    ' are updated.
    CtrAggiornaLista()
    CtrSelezionaTipo()
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_bt_dup_Click(sender As System.Object, e As System.EventArgs) Handles c_bt_dup.Click
    If se2_nro >= 20 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("The maximum number of sections has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Le nombre maximum de sections a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Raggiunto il numero massimo di sezioni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      Return
    End If
    Dim iform As FormaSezione
    ' The copy below overwrites the new section, so the chosen shape applies only when the section
    ' is created.
    Select Case c_cb_tipo.SelectedIndex
      Case 0
        iform = FormaSezione.Rettangolare
      Case 1
        iform = FormaSezione.T_Simmetrica
      Case 2
        iform = FormaSezione.T_Rovescia_Simmetrica
      Case 3
        iform = FormaSezione.T_Doppia_Simmetrica
      Case 4
        iform = FormaSezione.Poligonale
    End Select
    ' With no current section (m_psez below 0), nothing is added, but the refresh below still
    ' runs.
    If m_psez >= 0 Then
      se3_aggiungi_sezione(iform)
      ' se3_copia_sezione copies the current section into the slot just appended, and the copy
      ' then becomes the current section.
      se3_copia_sezione(m_psez, se2_nro - 1)
      se3_sezione_limiti(se2_nro - 1, String.Empty, "", 0)
      m_psez = se2_nro - 1
    End If
    m_DisattivaEvento = True
    CtrAggiornaLista()
    CtrSelezionaTipo()
    CtrAggiorna()
    CtrDisegnaCad(True)
    c_lstsez.Invalidate()
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub c_bt_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_bt_eli.Click
    ' At least one section must remain, so the last one cannot be deleted.
    If se2_nro <= 1 Then
      If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
        MessageBox.Show("There must be at least one section.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

      ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
        MessageBox.Show("Il doit y avoir au moins une section.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      Else
        MessageBox.Show("Deve esistere almeno una sezione.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
      Return
    End If
    If m_psez >= 0 AndAlso m_psez < se2_nro Then
      ' If co3_sezione_utilizzata_ reports that the wall uses this section, the user must confirm;
      ' answering No leaves everything unchanged.
      If co3_sezione_utilizzata_(m_psez) Then
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
          Dim iris As DialogResult = MessageBox.Show("Note: this section is used by the wall. Delete it anyway?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
          If iris = System.Windows.Forms.DialogResult.No Then Return
        Else
          Dim iris As DialogResult = MessageBox.Show("Attenzione: La sezione è utilizzata dal muro. Eliminarla comunque?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
          If iris = System.Windows.Forms.DialogResult.No Then Return
        End If
      End If
      co3_elimina_sezione(m_psez)
      ' After deletion, the index is clamped into the shorter list. For example, with 3 sections,
      ' deleting index 2 leaves 2 sections, so m_psez becomes 1.
      If m_psez >= se2_nro Then m_psez = se2_nro - 1
      If m_psez < 0 Then m_psez = 0
    End If
    m_DisattivaEvento = True
    CtrAggiornaLista()
    CtrSelezionaTipo()
    CtrAggiorna()
    CtrDisegnaCad(True)
    m_DisattivaEvento = False
  End Sub
  '----------------------------------------------------------------------------
  Private Sub m_stru_DropDownOpening(sender As Object, e As System.EventArgs) Handles m_stru.DropDownOpening
    ' The two command entries in this menu are enabled only while the command queue holds at least
    ' one command.
    If c_cmd_coda.Numero > 0 Then
      m_stru_cmdannult.Enabled = True
      m_stru_cmdanntut.Enabled = True
    Else
      m_stru_cmdannult.Enabled = False
      m_stru_cmdanntut.Enabled = False
    End If
  End Sub
  Private Sub m_stru_calcola_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_calcola.Click
    ' The menu entry routes to the matching toolbar handler, so both paths share a single
    ' implementation.
    c_tool_calcola_Click(sender, e)
  End Sub
  Private Sub c_tool_calcola_Click(sender As System.Object, e As System.EventArgs)
  End Sub
  '------------------------------------------------------------
  Private Sub m_stru_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_stru_esci.Click
    ' The menu entry and the toolbar button both end in Close.
    c_tool_esci_Click(sender, e)
  End Sub
  Private Sub c_tool_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_esci.Click
    Close()
  End Sub
  '----------------------------------------------------------------------------
  Private Sub m_sez_dxfin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sez_dxfin.Click
    ' The menu entry is routed to the toolbar handler c_tool_dxfin_Click.
    c_tool_dxfin_Click(sender, e)
  End Sub
  Private Sub c_tool_dxfin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_dxfin.Click
  End Sub
  '----------------------------------------------------------------------------
  Private Sub m_sez_allsup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles m_sez_allsup.Click
    ' The menu entry is routed to the toolbar handler c_tool_allsup_Click.
    c_tool_allsup_Click(sender, e)
  End Sub
End Class
