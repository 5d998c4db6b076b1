' Connects the main form's editing panels and menus to the shared model g_db and to the drawing
' routines. Grid edits for sampling sections, landmarks and two vertex lists are written straight
' into g_db arrays at the edited row and column. Buttons add, insert, delete, clear or pick points
' for those rows, and then the panel is refreshed and the 3D view redrawn. Each refresh sets
' m_DisattivaEvento to True and back to False, and each change handler exits at once while it is
' True, so control events raised by a refresh are not taken as user edits.
Imports System.IO
Imports System.Environment
Imports IS_XNA
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the guard runs here; the edited value is stored once the edit is complete, in
    ''' c_seca_ISGriTextChanged.
    ''' </summary>
    Private Sub c_seca_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_seca.ISGriTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
        Dim i_col As Integer
        With e
            i_col = .ICol
        End With
    End Sub
    ''' <summary>
    ''' Copies the edited cell into the section arrays of g_db at the edited row. Column 0 is read
    ''' as text into sc2_desc, and columns 1 to 4 are read as numbers into the endpoints (x0, y0)
    ''' and (x1, y1). An edit at row 2, column 3 sets g_db.sc2_x1(2). A column outside 0..4 stores
    ''' nothing, but the sections are still redrawn.
    ''' </summary>
    Private Sub c_seca_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_seca.ISGriTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        With e
            Select Case .ICol
                Case 0 : g_db.sc2_desc(.IRig) = Me.c_seca.GriValoreStringa(.IRig, .ICol)
                Case 1 : g_db.sc2_x0(.IRig) = Me.c_seca.GriValoreNumero(.IRig, .ICol)
                Case 2 : g_db.sc2_y0(.IRig) = Me.c_seca.GriValoreNumero(.IRig, .ICol)
                Case 3 : g_db.sc2_x1(.IRig) = Me.c_seca.GriValoreNumero(.IRig, .ICol)
                Case 4 : g_db.sc2_y1(.IRig) = Me.c_seca.GriValoreNumero(.IRig, .ICol)
            End Select
        End With
        ' The guard is raised before redrawing so that grid events fired during the redraw are
        ' ignored by the handlers in this file; it is dropped afterwards.
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaSezioni()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Selecting a row changes no data; the delete and pick buttons read the selected row later
    ''' through GriSelRig.
    ''' </summary>
    Private Sub c_seca_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_seca.ISGriSelectedIndexChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub
    Private Sub c_seca_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_agg.Click
        Dim i_ris As Integer = 0
        ' db3_aggiungi_sezione reports its outcome through the return value: 1 means the section
        ' limit was reached, and any other value is treated as success.
        i_ris = g_db.db3_aggiungi_sezione()
        Select Case i_ris
            Case 1
                ' String.Compare is called with ignoreCase True, so codes such as "EN" or "En"
                ' also select English, and any other code falls back to the Italian text. The same
                ' test chooses the message language throughout this file.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of sampling sections.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di sezioni di campionamento.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' Exits before m_DisattivaEvento is touched, so a refused add is followed by no
                ' refresh or redraw.
                Exit Sub
        End Select
        m_DisattivaEvento = True
        ' Refreshes the sections grid with sc2_nro - 1, the last valid index after the add, then
        ' redraws the sections only.
        CtrAggiornaSezioni(g_db.sc2_nro - 1)
        CtrDisegnaCad3DRidisegnaSezioni()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_seca_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_eli.Click
        ' GriSelRig is negative when no row is selected.
        Dim i_sez As Integer = c_seca.GriSelRig
        ' With no selection, or a selection past the end, the last section is deleted instead:
        ' with sc2_nro = 5 and nothing selected, i_sez becomes 4. With an empty list i_sez becomes
        ' -1, and the next test skips the delete.
        If (i_sez < 0 OrElse i_sez >= g_db.sc2_nro) Then i_sez = g_db.sc2_nro - 1
        If (i_sez >= 0) Then
            g_db.db3_elimina_sezione(i_sez)
            m_DisattivaEvento = True
            ' After a delete the full CtrAggiorna(Nothing) refresh runs, whereas the add path
            ' refreshes only the sections grid.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3DRidisegnaSezioni()
            m_DisattivaEvento = False
        End If
    End Sub
    Private Sub c_seca_svu_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_svu.Click
        Dim s_ris As System.Windows.Forms.DialogResult
        ' Only a No answer aborts, so any other dialog result goes on to clear the list.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            s_ris = MessageBox.Show("Remove all the sampling sections?", g_dp.TitoloProg,
                                MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        Else
            s_ris = MessageBox.Show("Eliminare tutte le sezioni di campionamento?", g_dp.TitoloProg,
                                MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        End If
        ' The sections are cleared in g_db before the refresh, so the grid and the drawing both
        ' show the empty list.
        g_db.db3_svuota_sezioni()
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3DRidisegnaSezioni()
        m_DisattivaEvento = False
    End Sub
    Private Sub c_seca_aggmu_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_aggmu.Click
        ' Only the prompt text depends on the language; the key "seca_aggmul" and the numbers 2, 1
        ' and 100 are the same in both branches.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            OFApriSceltaPunti3D("seca_aggmul", "Number of sections per segment", 2, 1, 100)
        Else
            OFApriSceltaPunti3D("seca_aggmul", "Numero sezioni per segmento", 2, 1, 100)
        End If
    End Sub
    Private Sub c_seca_pti0_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_pti0.Click
        ' Picking a start point requires a selected row; unlike delete, there is no fallback to
        ' the last section.
        Dim i_sez As Integer = c_seca.GriSelRig
        If (i_sez < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a sampling section", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una sezione di campionamento", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        ' Seeds the picker with the selected section's current start point (sc2_x0, sc2_y0), with
        ' z set to 0.
        OFApriSceltaPunto3D("seca_pi0", False, 0D, New MideVan.G3dPunto(g_db.sc2_x0(i_sez), g_db.sc2_y0(i_sez), 0D))
    End Sub
    Private Sub c_seca_pti1_Click(sender As System.Object, e As System.EventArgs) Handles c_seca_pti1.Click
        Dim i_sez As Integer = c_seca.GriSelRig
        If (i_sez < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a sampling section", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una sezione di campionamento", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        ' Works like the start-point picker, but seeds it with the end point (sc2_x1, sc2_y1) and
        ' tags it "seca_pi1".
        OFApriSceltaPunto3D("seca_pi1", False, 0D, New MideVan.G3dPunto(g_db.sc2_x1(i_sez), g_db.sc2_y1(i_sez), 0D))
    End Sub

    Private Sub c_boe_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_boe.ISGriTextChanging
        ' Only the guard runs here, as in the sections grid.
        If (m_DisattivaEvento = True) Then Exit Sub
        Dim i_col As Integer
        With e
            i_col = .ICol
        End With
    End Sub
    ''' <summary>
    ''' Copies the edited cell into the landmark arrays at the edited row. Columns 0 to 2 are read
    ''' as numbers into bo2_xi, bo2_yi and bo2_hi; column 3 is read through GriValoreIndice into
    ''' bo2_at. Other columns store nothing but still cause a redraw.
    ''' </summary>
    Private Sub c_boe_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_boe.ISGriTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        With e
            Select Case .ICol
                Case 0 : g_db.bo2_xi(.IRig) = Me.c_boe.GriValoreNumero(.IRig, .ICol)
                Case 1 : g_db.bo2_yi(.IRig) = Me.c_boe.GriValoreNumero(.IRig, .ICol)
                Case 2 : g_db.bo2_hi(.IRig) = Me.c_boe.GriValoreNumero(.IRig, .ICol)
                Case 3 : g_db.bo2_at(.IRig) = Me.c_boe.GriValoreIndice(.IRig, .ICol)
            End Select
        End With
        m_DisattivaEvento = True
        ' Landmark changes use the general redraw CtrDisegnaCad3D(False), not the section-only
        ' redraw used for the sections grid.
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Selection alone changes nothing; c_boe_eli and c_boe_pti read GriSelRig when they are
    ''' clicked.
    ''' </summary>
    Private Sub c_boe_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_boe.ISGriSelectedIndexChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub
    Private Sub c_boe_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_boe_agg.Click
        Dim i_ris As Integer = 0
        ' Same protocol as for sections: a return value of 1 means the landmark limit was reached.
        i_ris = g_db.db3_aggiungi_boa()
        Select Case i_ris
            Case 1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of landmarks.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di ometti.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
                ' A refused add leaves without any refresh or redraw.
                Exit Sub
        End Select
        m_DisattivaEvento = True
        ' Refreshes the landmark grid at the last index, bo2_nro - 1.
        CtrAggiornaBoe(g_db.bo2_nro - 1)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_boe_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_boe_eli.Click
        Dim i_sez As Integer = c_boe.GriSelRig
        ' Same fallback as for sections: with no selection or an out-of-range one, the last
        ' landmark is removed. With bo2_nro = 0 the index becomes -1 and the delete is skipped.
        If (i_sez < 0 OrElse i_sez >= g_db.bo2_nro) Then i_sez = g_db.bo2_nro - 1
        If (i_sez >= 0) Then
            g_db.db3_elimina_boa(i_sez)
            m_DisattivaEvento = True
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub
    Private Sub c_boe_svu_Click(sender As System.Object, e As System.EventArgs) Handles c_boe_svu.Click
        Dim s_ris As System.Windows.Forms.DialogResult
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            s_ris = MessageBox.Show("Remove all landmarks?", g_dp.TitoloProg,
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        Else
            s_ris = MessageBox.Show("Eliminare tutti gli ometti?", g_dp.TitoloProg,
                                         MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        End If
        ' All landmarks are cleared only after an answer other than No.
        g_db.db3_svuota_boe()
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_boe_pti_Click(sender As System.Object, e As System.EventArgs) Handles c_boe_pti.Click
        Dim i_sez As Integer = c_boe.GriSelRig
        If (i_sez < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a landmark", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un ometto", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If

        ' Seeds the picker with the landmark's bo2_xi and bo2_yi and z = 0; bo2_hi is not passed.
        OFApriSceltaPunto3D("boa_pi", False, 0D, New MideVan.G3dPunto(g_db.bo2_xi(i_sez), g_db.bo2_yi(i_sez), 0D))
    End Sub

    ''' <summary>
    ''' Toggling the checkbox stores no value; it only triggers a redraw under the guard.
    ''' </summary>
    Private Sub c_p2d_dis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_p2d_dis.CheckedChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_p2d_x0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_p2d_x0.ISNumTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Runs once the numeric entry has changed: it stores NumValore as se2_p2d_x0 and redraws. The
    ''' handlers for y0, x1 and y1 below follow the same steps.
    ''' </summary>
    Private Sub c_p2d_x0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_p2d_x0.ISNumTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        'Attenzione se messo in TextChanging occorre mettere l'if per valori null
        g_db.se2_p2d_x0 = Me.c_p2d_x0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_p2d_y0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_p2d_y0.ISNumTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the x0 handler, but stores into se2_p2d_y0.
    ''' </summary>
    Private Sub c_p2d_y0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_p2d_y0.ISNumTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        'Attenzione se messo in TextChanging occorre mettere l'if per valori null
        g_db.se2_p2d_y0 = Me.c_p2d_y0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_p2d_x1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_p2d_x1.ISNumTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the x0 handler, but stores into se2_p2d_x1.
    ''' </summary>
    Private Sub c_p2d_x1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_p2d_x1.ISNumTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        'Attenzione se messo in TextChanging occorre mettere l'if per valori null
        g_db.se2_p2d_x1 = Me.c_p2d_x1.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_p2d_y1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_p2d_y1.ISNumTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Same as the x0 handler, but stores into se2_p2d_y1.
    ''' </summary>
    Private Sub c_p2d_y1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_p2d_y1.ISNumTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        'Attenzione se messo in TextChanging occorre mettere l'if per valori null
        g_db.se2_p2d_y1 = Me.c_p2d_y1.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_p2d_p0_Click(sender As System.Object, e As System.EventArgs) Handles c_p2d_p0.Click
        ' Opens the point picker seeded with the first plane point (se2_p2d_x0, se2_p2d_y0) and z
        ' = 0, tagged "piano2d_p0".
        OFApriSceltaPunto3D("piano2d_p0", False, 0D, New MideVan.G3dPunto(g_db.se2_p2d_x0, g_db.se2_p2d_y0, 0D))
    End Sub
    Private Sub c_p2d_p1_Click(sender As System.Object, e As System.EventArgs) Handles c_p2d_p1.Click
        ' Same as the first point, but for the second plane point (se2_p2d_x1, se2_p2d_y1), tagged
        ' "piano2d_p1".
        OFApriSceltaPunto3D("piano2d_p1", False, 0D, New MideVan.G3dPunto(g_db.se2_p2d_x1, g_db.se2_p2d_y1, 0D))
    End Sub
    Private Sub c_p2d_esp_georocce_Click(sender As System.Object, e As System.EventArgs) Handles c_p2d_esp_georocce.Click
        ' ProgEsportaGeoRocce and ProgEsportaDxf2D are called with True here and with False from
        ' the se2_l2d vertex panel below.
        ProgEsportaGeoRocce(True)
    End Sub
    Private Sub c_p2d_esp_dxf_Click(sender As System.Object, e As System.EventArgs) Handles c_p2d_esp_dxf.Click
        ProgEsportaDxf2D(True)
    End Sub

    ''' <summary>
    ''' The checkbox toggle only triggers a redraw.
    ''' </summary>
    Private Sub c_s2d_dis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_s2d_dis.CheckedChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' The selection is read later through GriSelRig: the add button uses it as the insert
    ''' position, and the delete and pick buttons use it as the target row.
    ''' </summary>
    Private Sub c_s2d_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_s2d.ISGriSelectedIndexChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub
    Private Sub c_s2d_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_s2d.ISGriTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Only slot 0 of the two-dimensional se2_l2d arrays is edited. Column 0 writes se2_l2d_xver(0,
    ''' row) and column 1 writes se2_l2d_yver(0, row); other columns store nothing but still cause a
    ''' redraw.
    ''' </summary>
    Private Sub c_s2d_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_s2d.ISGriTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        With e
            Select Case .ICol
                Case 0 : g_db.se2_l2d_xver(0, .IRig) = Me.c_s2d.GriValoreNumero(.IRig, .ICol)
                Case 1 : g_db.se2_l2d_yver(0, .IRig) = Me.c_s2d.GriValoreNumero(.IRig, .ICol)
            End Select
        End With
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_s2d_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_agg.Click
        ' The 200-vertex limit is checked here against se2_l2d_nve(0), before g_db is called; at
        ' 200 or more the add is refused.
        If g_db.se2_l2d_nve(0) >= 200 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Reached the maximum number of vertices.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If

            ' A refused add exits before any change to the model or any refresh.
            Exit Sub
        End If

        Dim i_sel As Integer
        Dim i_ris As Integer


        i_sel = Me.c_s2d.GriSelRig
        i_ris = 0
        ' Nothing selected means append. With row 3 selected, 3 is passed to
        ' se3_l2d_inserisci_vertice as the insert position.
        If (i_sel < 0) Then        'Aggiungo
            g_db.se3_l2d_aggiungi_vertice(0)
        Else                        'Inserisco
            g_db.se3_l2d_inserisci_vertice(0, i_sel)
        End If

        m_DisattivaEvento = True
        ' The vertex panels call CtrAggiornaSel after every change, not CtrAggiorna(Nothing).
        CtrAggiornaSel()
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_s2d_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_eli.Click
        Dim i_ris As Integer
        i_ris = Me.c_s2d.GriSelRig
        ' Delete falls back to the last vertex: with 7 vertices and no selection, index 6 is
        ' removed. With no vertices the index is -1, and the delete is skipped.
        If (i_ris < 0 OrElse i_ris >= g_db.se2_l2d_nve(0)) Then i_ris = g_db.se2_l2d_nve(0) - 1
        If (i_ris >= 0) Then
            g_db.se3_l2d_elimina_vertice(0, i_ris)
            m_DisattivaEvento = True
            CtrAggiornaSel()
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub
    Private Sub c_s2d_svu_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_svu.Click
        Dim s_ris As System.Windows.Forms.DialogResult
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            s_ris = MessageBox.Show("Remove all vertices?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        Else
            s_ris = MessageBox.Show("Eliminare tutti i vertici?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        End If

        ' Only the slot-0 vertex list is emptied.
        g_db.se3_l2d_svuota_vertici(0)
        m_DisattivaEvento = True
        CtrAggiornaSel()
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_s2d_pti_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_pti.Click
        Dim i_sel As Integer = c_s2d.GriSelRig
        ' A selected vertex row is required; the picker is then seeded with that vertex of slot 0
        ' at z = 0.
        If (i_sel < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a vertex", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un vertice nella tabella", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        OFApriSceltaPunto3D("spezzata_2d_pi", False, 0D, New MideVan.G3dPunto(g_db.se2_l2d_xver(0, i_sel), g_db.se2_l2d_yver(0, i_sel), 0D))
    End Sub
    Private Sub c_s2d_ptm_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_ptm.Click
        ' Opens the multi-point picker in its three-argument form: the key "spezzata_2d_pt", False
        ' and Nothing.
        OFApriSceltaPunti3D("spezzata_2d_pt", False, Nothing)
    End Sub
    Private Sub c_s2d_esp_georocce_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_esp_georocce.Click
        ' The same export routines as the plane panel, called with False.
        ProgEsportaGeoRocce(False)
    End Sub
    Private Sub c_s2d_esp_dxf_Click(sender As System.Object, e As System.EventArgs) Handles c_s2d_esp_dxf.Click
        ProgEsportaDxf2D(False)
    End Sub

    ''' <summary>
    ''' The checkbox toggle only triggers a redraw.
    ''' </summary>
    Private Sub c_c2d_dis_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_c2d_dis.CheckedChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' The selection is read later through GriSelRig by the add, delete and pick buttons.
    ''' </summary>
    Private Sub c_c2d_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_c2d.ISGriSelectedIndexChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub
    Private Sub c_c2d_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_c2d.ISGriTextChanging
        If (m_DisattivaEvento = True) Then Exit Sub
    End Sub
    ''' <summary>
    ''' Same column mapping as the se2_l2d grid, but writes into se2_a2d_xver and se2_a2d_yver at
    ''' slot 0.
    ''' </summary>
    Private Sub c_c2d_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_c2d.ISGriTextChanged
        If (m_DisattivaEvento = True) Then Exit Sub
        With e
            Select Case .ICol
                Case 0 : g_db.se2_a2d_xver(0, .IRig) = Me.c_c2d.GriValoreNumero(.IRig, .ICol)
                Case 1 : g_db.se2_a2d_yver(0, .IRig) = Me.c_c2d.GriValoreNumero(.IRig, .ICol)
            End Select
        End With
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_c2d_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_agg.Click
        ' Same 200-vertex cap as the se2_l2d list, counted by se2_a2d_nve(0).
        If g_db.se2_a2d_nve(0) >= 200 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Reached the maximum number of vertices.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If


            Exit Sub
        End If

        Dim i_sel As Integer
        Dim i_ris As Integer

        i_sel = Me.c_c2d.GriSelRig
        i_ris = 0
        ' Nothing selected means append; otherwise the vertex is inserted at the selected row.
        If (i_sel < 0) Then         'Aggiungo
            g_db.se3_a2d_aggiungi_vertice(0)
        Else                        'Inserisco
            g_db.se3_a2d_inserisci_vertice(0, i_sel)
        End If


        m_DisattivaEvento = True
        CtrAggiornaSel()
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_c2d_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_eli.Click
        Dim i_ris As Integer
        i_ris = Me.c_c2d.GriSelRig
        ' Last-vertex fallback as in the se2_l2d panel; an empty list gives -1 and nothing is
        ' deleted.
        If (i_ris < 0 OrElse i_ris >= g_db.se2_a2d_nve(0)) Then i_ris = g_db.se2_a2d_nve(0) - 1
        If (i_ris >= 0) Then
            g_db.se3_a2d_elimina_vertice(0, i_ris)
            m_DisattivaEvento = True
            CtrAggiornaSel()
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub
    Private Sub c_c2d_svu_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_svu.Click
        Dim s_ris As System.Windows.Forms.DialogResult
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            s_ris = MessageBox.Show("Remove all vertices?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        Else
            s_ris = MessageBox.Show("Eliminare tutti i vertici?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
            If (s_ris = System.Windows.Forms.DialogResult.No) Then Exit Sub
        End If

        ' Empties only slot 0 of the a2d vertex lists, and only after an answer other than No.
        g_db.se3_a2d_svuota_vertici(0)
        m_DisattivaEvento = True
        CtrAggiornaSel()
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub
    Private Sub c_c2d_pti_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_pti.Click
        Dim i_sel As Integer = c_c2d.GriSelRig
        If (i_sel < 0) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a vertex", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un vertice nella tabella", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        ' Seeds the picker with the selected slot-0 a2d vertex at z = 0, tagged "cilindro_2d_pi".
        OFApriSceltaPunto3D("cilindro_2d_pi", False, 0D, New MideVan.G3dPunto(g_db.se2_a2d_xver(0, i_sel), g_db.se2_a2d_yver(0, i_sel), 0D))
    End Sub
    Private Sub c_c2d_ptm_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_ptm.Click
        ' Same three-argument multi-point picker as the se2_l2d panel, tagged "cilindro_2d_pt".
        OFApriSceltaPunti3D("cilindro_2d_pt", False, Nothing)
    End Sub

    Private Sub c_c2d_assterps_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_assterps.Click
        ' The same routine is also reached from the m_dati_assterps menu item below.
        ProgAssegnaTerrenoPerSelezione()
    End Sub
    Private Sub c_c2d_traver_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_traver.Click
        ' These selection buttons delegate directly to their Prog routines; no guard is set and no
        ' refresh or redraw is done here.
        ProgTraslaVerticiPerSelezione()
    End Sub
    Private Sub c_c2d_assver_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_assver.Click
        ProgAssegnaVerticiPerSelezione()
    End Sub
    Private Sub c_c2d_elitri_Click(sender As System.Object, e As System.EventArgs) Handles c_c2d_elitri.Click
        ProgEliminaTriangoliPerSelezione()

    End Sub

    ''' <summary>
    ''' The File menu items delegate entirely to the Prog file routines.
    ''' </summary>
    Private Sub m_file_nuovo_Click(sender As System.Object, e As System.EventArgs) Handles m_file_nuovo.Click
        ProgNuovoFile()
    End Sub
    Private Sub m_file_apri_Click(sender As System.Object, e As System.EventArgs) Handles m_file_apri.Click
        ProgApriFile()
    End Sub
    Private Sub m_file_salva_Click(sender As System.Object, e As System.EventArgs) Handles m_file_salva.Click
        ProgSalvaFile()
    End Sub
    Private Sub m_file_salvacn_Click(sender As System.Object, e As System.EventArgs) Handles m_file_salvacn.Click
        ProgSalvaFileConNome()
    End Sub
    Private Sub m_file_esci_Click(sender As System.Object, e As System.EventArgs) Handles m_file_esci.Click
        ' Me.Close raises the form's FormClosing and FormClosed events, so any closing logic runs
        ' just as it does for the window's close button.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each import item calls its own Prog routine; none of these handlers sets m_DisattivaEvento
    ''' or redraws.
    ''' </summary>
    Private Sub m_dati_impasc_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_impasc.Click
        ProgImportaAsc()
    End Sub
    Private Sub m_dati_impstlasc_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_impstlasc.Click
        ProgImportaStlAsc()
    End Sub
    Private Sub m_dati_impstlbin_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_impstlbin.Click
        ProgImportaStlBin()
    End Sub
    Private Sub m_dati_impxyz_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_impxyz.Click
        ProgImportaXyz()
    End Sub
    ''' <summary>
    ''' The m_dati items delegate to Prog routines with no arguments.
    ''' </summary>
    Private Sub m_dati_assterpq_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_assterpq.Click
        ProgAssegnaTerrenoPerQuota()
    End Sub
    Private Sub m_dati_assterps_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_assterps.Click
        ProgAssegnaTerrenoPerSelezione()
    End Sub
    Private Sub m_dati_modtri_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_modtri.Click
        ProgEditaTriangolo()
    End Sub
    Private Sub m_dati_eliverzmin_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_eliverzmin.Click
        ProgEliminaVerticiPerZmin()
    End Sub
    Private Sub m_dati_scaver_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_scaver.Click
        ProgScalaVertici()
    End Sub
    Private Sub m_dati_fsbar_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_fsbar.Click
        ProgFsBarriere()
    End Sub
    Private Sub m_dati_fsrpa_Click(sender As System.Object, e As System.EventArgs) Handles m_dati_fsrpa.Click
        ProgFsRilevati()
    End Sub

    ''' <summary>
    ''' The calculation, analysis and export items delegate to Prog and OFApri routines without
    ''' touching the guard.
    ''' </summary>
    Private Sub m_calc_calcola_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_calcola.Click
        ProgEseguiCalcolo()
    End Sub
    Private Sub m_calc_anatra_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anatra.Click
        OFApriAnalisiTraiettorie()
    End Sub
    Private Sub m_calc_anabar_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anabar.Click
        OFApriAnalisiBarriere()
    End Sub
    Private Sub m_calc_anasez_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anasez.Click
        OFApriAnalisiSezioni()
    End Sub
    Private Sub m_calc_anamap_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anamap.Click
        OFApriAnalisiMappe()
    End Sub
    Private Sub m_calc_anaril_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anaril.Click
        OFApriAnalisiRilevati()
    End Sub
    Private Sub m_calc_anapro_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_anapro.Click
        OFApriAnalisiProfilo()
    End Sub
    Private Sub m_calc_espshp_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_espshp.Click
        ProgEsportaShapefile()
    End Sub
    Private Sub m_calc_crearel_Click(sender As System.Object, e As System.EventArgs) Handles m_calc_crearel.Click
        ProgSalvaRelazione()
    End Sub

    ''' <summary>
    ''' The option items delegate to Prog routines.
    ''' </summary>
    Private Sub m_stru_opz_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_opz.Click
        ProgOpzioni()
    End Sub
    Private Sub m_stru_opzrel_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_opzrel.Click
        ProgOpzioniRelazione()
    End Sub
    Private Sub m_stru_opzcal_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_opzcal.Click
        ProgOpzioniCalcolo()
    End Sub
    Private Sub m_stru_opzdirx_Click(sender As System.Object, e As System.EventArgs) Handles m_stru_opzdirx.Click
        ProgOpzioniDirX()
    End Sub

    Private Sub m_info_manu_Click(sender As System.Object, e As System.EventArgs) Handles m_info_manu.Click
        ' The manual is opened by g_dp.ApriManualePDF, while the tutorial below is opened here
        ' directly.
        g_dp.ApriManualePDF()
    End Sub
    Private Sub m_info_tuto_Click(sender As System.Object, e As System.EventArgs) Handles m_info_tuto.Click
        Try
            ' Process.Start opens the PDF with the application the shell associates with it; the
            ' path is DirManuali joined to the file name with a backslash.
            System.Diagnostics.Process.Start(g_dp.DirManuali & "\Tut_MitaRex.pdf")
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Error opening the file ""Tut_MitaRex.pdf""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Errore nell'apertura del file ""Tut_MitaRex.pdf""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Try
    End Sub

End Class
