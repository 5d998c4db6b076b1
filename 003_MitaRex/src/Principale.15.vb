' Event handlers on the main form keep the 3D CAD view and the in-memory model in g_db in step
' with the editing controls for terrain types, velocity-surface vertices, detachment zones and
' barriers. Each edit handler writes the control's new value into the g_db array slot picked by
' the current selection, then refreshes dependent controls or redraws the affected layer of the 3D
' view. The form-level flag m_DisattivaEvento is shared by all handlers: it is raised around every
' programmatic refresh and checked first by most handlers, so values loaded into controls are not
' written back into g_db as if the user had typed them. The *Changing handlers veto out-of-range
' input through ConsentiModifica before the matching *Changed handler stores it. User messages are
' chosen by g_dp.CodiceLingua, English when it equals "en" ignoring case and Italian otherwise.
Imports MideVan
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Cad3d"

    ''' <summary>
    ''' While a point-picking form is active, shows a live preview of the 3D point under the cursor.
    ''' The m_of_pu3 form wins when both are active, because m_of_pm3 is only tested in the ElseIf
    ''' branch.
    ''' </summary>
    Private Sub c_dirx_3d_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles c_dirx_3d.MouseMove
        'movimento – mouse move
        If m_of_pu3 IsNot Nothing AndAlso String.IsNullOrEmpty(m_of_pu3.FunzioneForm) = False Then
            Dim p3 As G3dPunto = G3dPunto.Zero
            Dim msg As String = String.Empty
            ' CtrCadPuntoMouse turns the pixel position into p3 and returns False when no point is
            ' found, and then the previous preview is left as it was.
            If CtrCadPuntoMouse(e.X, e.Y, p3, msg) Then
                ' The old temporary drawing is erased before the new preview is drawn, so only one
                ' preview marker stays on screen as the mouse moves.
                CtrDisegnaCad3DTempCancella()
                CtrDisegnaCad3DTempPu3(p3)
            End If
        ElseIf m_of_pm3 IsNot Nothing AndAlso String.IsNullOrEmpty(m_of_pm3.FunzioneForm) = False Then
            Dim p3 As G3dPunto = G3dPunto.Zero
            Dim msg As String = String.Empty
            If CtrCadPuntoMouse(e.X, e.Y, p3, msg) Then
                CtrDisegnaCad3DTempCancella()
                CtrDisegnaCad3DTempPm3(p3)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Camera moves refresh the drawing-option controls through CtrAggiornaOpzDis.
    ''' </summary>
    Private Sub c_dirx_3d_XnaCameraChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dirx_3d.XnaCameraChanged
        If m_DisattivaEvento Then Exit Sub
        ' A camera change raised while CtrAggiornaOpzDis runs is ignored through this flag, which
        ' stops the two from triggering each other.
        m_DisattivaEvento = True
        CtrAggiornaOpzDis()
        m_DisattivaEvento = False
    End Sub

#End Region


#Region "Tipo Terreno"

    ''' <summary>
    ''' Vetoes negative numbers in the numeric terrain columns 1 to 6 before they reach the grid.
    ''' Column 0 is text and columns 7 and 8 get no check here, so a negative value in column 7 is
    ''' accepted.
    ''' </summary>
    Private Sub c_tter_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_tter.ISGriTextChanging
        If m_DisattivaEvento Then Exit Sub
        ' Reading the column needs the changing-event args to also be an ISGriIndexEventArgs; if
        ' they were not, DirectCast would throw InvalidCastException.
        Select Case DirectCast(e, CtrGriStringhe.ISGriIndexEventArgs).ICol
            Case 1
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
            Case 2
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
            Case 3
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
            Case 4
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
            Case 5
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
            Case 6
                If e.ValoreNumeroNuovo < 0 Then e.ConsentiModifica = False
        End Select
    End Sub

    ''' <summary>
    ''' Copies an edited grid cell into the terrain-type arrays of g_db. The row index e.IRig is
    ''' used directly as the terrain-type index, so grid row 2 edits te2_*(2).
    ''' </summary>
    Private Sub c_tter_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_tter.ISGriTextChanged
        If m_DisattivaEvento Then Exit Sub
        ' Column map: 0 description, 1 to 7 the numeric fields in pairs of value and spread (rn,
        ' rt, de) followed by sr, and 8 a colour read with GriValoreColore; for example an edit in
        ' row 1, column 4 writes te2_rt_sdev(1).
        Select Case e.ICol
            Case 0
                g_db.te2_desc(e.IRig) = c_tter.GriValoreStringa(e.IRig, e.ICol)
            Case 1
                g_db.te2_rn(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 2
                g_db.te2_rn_sdev(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 3
                g_db.te2_rt(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 4
                g_db.te2_rt_sdev(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 5
                g_db.te2_de(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 6
                g_db.te2_de_sdev(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 7
                g_db.te2_sr(e.IRig) = c_tter.GriValoreNumero(e.IRig, e.ICol)
            Case 8
                g_db.te2_colr(e.IRig) = c_tter.GriValoreColore(e.IRig, e.ICol)
        End Select
        ' CtrAggiornaVVer and the redraw run under the guard, so grid updates they make do not
        ' come back here as new edits.
        m_DisattivaEvento = True
        CtrAggiornaVVer()
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Only drops out while the guard is raised; the selection change itself leaves g_db unchanged.
    ''' </summary>
    Private Sub c_tter_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_tter.ISGriSelectedIndexChanged
        'selezione
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Appends a terrain type and reloads the grid with the new last row selected.
    ''' </summary>
    Private Sub c_tter_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tter_agg.Click
        Dim res As Integer = 0
        ' A result of 1 means the type was not added because the maximum count is reached; any
        ' other value is taken as success.
        res = g_db.db3_aggiungi_tipoterreno()
        Select Case res
            Case 1 'no
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of terrain types.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di tipi di terreno.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case Else
                m_DisattivaEvento = True
                ' After a successful add the new type is the last one, so index te2_nro - 1 is
                ' selected; for example going from 3 to 4 types selects index 3.
                CtrAggiornaTter(g_db.te2_nro - 1)
                m_DisattivaEvento = False
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the selected terrain type, or the last one when nothing valid is selected.
    ''' </summary>
    Private Sub c_tter_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tter_eli.Click
        Dim i As Integer = c_tter.GriSelRig
        ' A selection outside 0 to te2_nro - 1 falls back to the last row; with te2_nro = 4 and no
        ' selection, i becomes 3. With no types at all i becomes -1 and nothing is deleted.
        If i < 0 OrElse i >= g_db.te2_nro Then i = g_db.te2_nro - 1
        If i >= 0 Then
            g_db.db3_elimina_tipoterreno(i)
            m_DisattivaEvento = True
            ' Calls the full CtrAggiorna refresh rather than only reloading the grid, since
            ' deleting a row shifts the index of every later type.
            CtrAggiorna(Nothing)
            CtrDisegnaCad3D(False)
            m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes every terrain type and refreshes the whole form and the
    ''' 3D view; answering No leaves g_db untouched.
    ''' </summary>
    Private Sub c_tter_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tter_svu.Click
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            If MessageBox.Show("Remove all terrain types?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Else
            If MessageBox.Show("Eliminare tutti i tipi di terreno?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If
        g_db.db3_svuota_tipiterreno()
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Hands the assignment of terrain types by elevation to ProgAssegnaTerrenoPerQuota.
    ''' </summary>
    Private Sub c_tter_asspq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_tter_asspq.Click
        ProgAssegnaTerrenoPerQuota()
    End Sub
#End Region

#Region "Superfici Velocita"

    ''' <summary>
    ''' Only drops out while the guard is raised; selecting a vertex row changes nothing in g_db.
    ''' </summary>
    Private Sub c_vver_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_vver.ISGriSelectedIndexChanged
        'selezione
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub

    Private Sub c_vver_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_vver.ISGriTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    ''' <summary>
    ''' Stores an edited vertex coordinate: column 0 goes to ve2_x, 1 to ve2_y and 2 to ve2_z, at
    ''' the index of the edited row.
    ''' </summary>
    Private Sub c_vver_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_vver.ISGriTextChanged
        If m_DisattivaEvento Then Exit Sub
        Select Case e.ICol
            Case 0
                g_db.ve2_x(e.IRig) = c_vver.GriValoreNumero(e.IRig, e.ICol)
            Case 1
                g_db.ve2_y(e.IRig) = c_vver.GriValoreNumero(e.IRig, e.ICol)
            Case 2
                g_db.ve2_z(e.IRig) = c_vver.GriValoreNumero(e.IRig, e.ICol)
        End Select
        ' The isoipse set in g_db is emptied after every coordinate edit, before the redraw, so
        ' the view is redrawn without the set built before the vertex moved.
        g_db.db3_svuota_isoipse()
        m_DisattivaEvento = True
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    Private Sub c_vver_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_vver_agg.Click

    End Sub

    Private Sub c_vver_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_vver_eli.Click

    End Sub

    Private Sub c_vver_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_vver_svu.Click

    End Sub

    ''' <summary>
    ''' Wired to the c_vver_impasc button despite its own name; starts the ASC import.
    ''' </summary>
    Private Sub c_vver_impdtm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_vver_impasc.Click
        ProgImportaAsc()
    End Sub

    ''' <summary>
    ''' Starts the STL/ASC import through ProgImportaStlAsc.
    ''' </summary>
    Private Sub c_vver_impstlasc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_vver_impstlasc.Click
        ProgImportaStlAsc()
    End Sub

#End Region

#Region "Zone Distacco"

    ''' <summary>
    ''' Loads the selected zone's values into the detail controls; the guard keeps those loads from
    ''' being stored back as edits.
    ''' </summary>
    Private Sub c_maz_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_maz.SelectedIndexChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAggiornaMas(c_maz.SelectedIndex)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Stores the zone's active flag, then reloads the same zone's panel from g_db and redraws the
    ''' zones.
    ''' </summary>
    Private Sub c_ma_att_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_att.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        ' Each zone field handler drops out when no zone is selected (SelectedIndex -1), since iz
        ' indexes the zd2_* arrays.
        If iz < 0 Then Exit Sub
        g_db.zd2_att(iz) = c_ma_att.Checked
        m_DisattivaEvento = True
        CtrAggiornaMas(c_maz.SelectedIndex)
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Stores the description on every keystroke and redraws the zones each time.
    ''' </summary>
    Private Sub c_ma_desc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_desc.TextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_desc(iz) = c_ma_desc.Text
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Redraws the zones when the description box loses focus; it raises the guard without first
    ''' checking it.
    ''' </summary>
    Private Sub c_ma_desc_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_desc.Leave
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' The checkbox picks the zone type: checked stores TipoDistacco.Punto and unchecked stores
    ''' TipoDistacco.Segmento. The panel is then reloaded from g_db before the redraw.
    ''' </summary>
    Private Sub c_ma_dispun_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ma_dispun.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        If c_ma_dispun.Checked Then
            'punto
            g_db.zd2_tipo(iz) = TipoDistacco.Punto
        Else
            'segmento
            g_db.zd2_tipo(iz) = TipoDistacco.Segmento
        End If
        m_DisattivaEvento = True
        CtrAggiornaMas(c_maz.SelectedIndex)
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Accepts a detachment count only from 0 to 5000 inclusive; 5000 passes and 5001 or -1 is
    ''' refused.
    ''' </summary>
    Private Sub c_ma_num_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_num.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        If e.ValoreNuovo < 0 OrElse e.ValoreNuovo > 5000 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_ma_num_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ma_num.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        ' Any exception from the integer conversion is caught and dropped, leaving zd2_di_nro as
        ' it was while the redraw below still runs.
        Try
            g_db.zd2_di_nro(iz) = Convert.ToInt32(c_ma_num.NumValore)
        Catch ex As Exception
        End Try
        m_DisattivaEvento = True
        'ricostruisce i distacchi
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_x0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_x0.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    ''' <summary>
    ''' Coordinate handlers for the first point store NumValore unchanged into zd2_x0, zd2_y0 or
    ''' zd2_z0 with no range check, then redraw the zones.
    ''' </summary>
    Private Sub c_ma_x0_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_x0.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_x0(iz) = c_ma_x0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_y0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_y0.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_y0_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_y0.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_y0(iz) = c_ma_y0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_z0.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_z0.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_z0(iz) = c_ma_z0.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Opens the 3D point picker for the selected zone's first point, keyed "distacco_p0" and
    ''' starting from the zone's stored x0, y0, z0; without a selection it shows an error and
    ''' returns.
    ''' </summary>
    Private Sub c_ma_p0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ma_p0.Click
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a zone", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una zona", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        OFApriSceltaPunto3D("distacco_p0", True, 100.0, New G3dPunto(g_db.zd2_x0(iz), g_db.zd2_y0(iz), g_db.zd2_z0(iz)))
    End Sub

    Private Sub c_ma_x1_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_x1.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    ''' <summary>
    ''' The second-point handlers store into zd2_x1, zd2_y1 and zd2_z1 the same way, with no range
    ''' check.
    ''' </summary>
    Private Sub c_ma_x1_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_x1.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_x1(iz) = c_ma_x1.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_y1_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_y1.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_y1_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_y1.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_y1(iz) = c_ma_y1.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_z1_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_z1.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_z1_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_z1.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_z1(iz) = c_ma_z1.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Edits the first colour of the zone: the dialog opens on the stored colour, and g_db and the
    ''' button's BackColor change only when the dialog returns OK.
    ''' </summary>
    Private Sub c_ma_col0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ma_col0.Click
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.zd2_col0(iz)
        If c_dlgcol.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g_db.zd2_col0(iz) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            ' The button colour is set under the guard so the view shows the stored colour before
            ' the redraw.
            c_ma_col0.BackColor = g_db.zd2_col0(iz)
            CtrDisegnaCad3DRidisegnaZoneDistacco()
            m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the first-colour button, for zd2_col1.
    ''' </summary>
    Private Sub c_ma_col1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ma_col1.Click
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        c_dlgcol.ColColore = g_db.zd2_col1(iz)
        If c_dlgcol.ShowDialog() = Windows.Forms.DialogResult.OK Then
            g_db.zd2_col1(iz) = c_dlgcol.ColColore
            m_DisattivaEvento = True
            c_ma_col1.BackColor = g_db.zd2_col1(iz)
            CtrDisegnaCad3DRidisegnaZoneDistacco()
            m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the point picker for the zone's second point under key "distacco_p1", starting from
    ''' its stored x1, y1, z1.
    ''' </summary>
    Private Sub c_ma_p1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_p1.Click
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a zone", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare una zona", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        OFApriSceltaPunto3D("distacco_p1", True, 100.0, New G3dPunto(g_db.zd2_x1(iz), g_db.zd2_y1(iz), g_db.zd2_z1(iz)))
    End Sub

    Private Sub c_ma_Vx_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vx.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    ''' <summary>
    ''' The velocity handlers (x, y, z components and their spreads) store NumValore unchanged into
    ''' the matching zd2_di_vel* array with no range check, then redraw the zones.
    ''' </summary>
    Private Sub c_ma_Vx_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vx.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_velx(iz) = c_ma_Vx.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Vx_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vx_sdv.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_Vx_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vx_sdv.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_velx_sdev(iz) = c_ma_Vx_sdv.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Vy_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vy.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_Vy_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vy.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_vely(iz) = c_ma_Vy.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Vy_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vy_sdv.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_Vy_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vy_sdv.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_vely_sdev(iz) = c_ma_Vy_sdv.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Vz_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vz.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_Vz_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vz.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_velz(iz) = c_ma_Vz.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Vz_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Vz_sdv.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
    End Sub

    Private Sub c_ma_Vz_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Vz_sdv.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_velz_sdev(iz) = c_ma_Vz_sdv.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Refuses zero and negative values, so the stored zd2_di_d stays strictly positive; 0 is
    ''' rejected here, while the count field accepts 0.
    ''' </summary>
    Private Sub c_ma_Di_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Di.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Reached only for values that passed the positive check above, unless the guard was raised
    ''' when that check ran.
    ''' </summary>
    Private Sub c_ma_Di_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Di.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_d(iz) = c_ma_Di.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_ma_Di_sdv_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Di_sdv.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
    End Sub

    Private Sub c_ma_Di_sdv_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Di_sdv.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_d_sdev(iz) = c_ma_Di_sdv.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Keeps zd2_di_pv strictly positive: 0 and negative values are vetoed.
    ''' </summary>
    Private Sub c_ma_Pv_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ma_Pv.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_ma_Pv_ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_ma_Pv.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_maz.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.zd2_di_pv(iz) = c_ma_Pv.NumValore
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Adds a detachment zone and selects it in the panel.
    ''' </summary>
    Private Sub c_ma_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ma_agg.Click
        'verifica DEMO
        If g_dp.DemoAttiva AndAlso g_db.zd2_nro >= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed for DEMO version.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Operazione non consentita per versione DEMO.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Exit Sub
        End If
        Dim res As Integer = 0
        ' As with terrain types, result 1 means the maximum zone count is reached; other results
        ' select the new last zone, index zd2_nro - 1.
        res = g_db.db3_aggiungi_zonadistacco()
        Select Case res
            Case 1 'no
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of detachment niches.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di zone di distacco.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case Else
                m_DisattivaEvento = True
                CtrAggiornaMas(g_db.zd2_nro - 1)
                CtrDisegnaCad3DRidisegnaZoneDistacco()
                m_DisattivaEvento = False
        End Select
    End Sub

    ''' <summary>
    ''' Deletes the selected zone, or the last zone when the selection is out of range; with no
    ''' zones i is -1 and nothing happens.
    ''' </summary>
    Private Sub c_ma_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ma_eli.Click
        Dim i As Integer = c_maz.SelectedIndex
        If i < 0 OrElse i >= g_db.zd2_nro Then i = g_db.zd2_nro - 1
        If i >= 0 Then
            g_db.zd3_elimina_zona(i)
            m_DisattivaEvento = True
            CtrAggiorna(Nothing)
            CtrDisegnaCad3DRidisegnaZoneDistacco()
            m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, empties all zones and refreshes the form and the zone drawing.
    ''' </summary>
    Private Sub c_ma_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ma_svu.Click
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            If MessageBox.Show("Remove all detachment niches?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Else
            If MessageBox.Show("Eliminare tutte le zone di distacco?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
        End If
        g_db.zd3_svuota_zone()
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3DRidisegnaZoneDistacco()
        m_DisattivaEvento = False
    End Sub

#End Region

#Region "Barriere"

    ''' <summary>
    ''' Loads the selected barrier into the detail controls under the guard, as the zone list does.
    ''' </summary>
    Private Sub c_bar_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_bar.SelectedIndexChanged
        If m_DisattivaEvento Then Exit Sub
        m_DisattivaEvento = True
        CtrAggiornaBar(c_bar.SelectedIndex)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Stores the barrier description on each keystroke and redraws the barriers.
    ''' </summary>
    Private Sub c_bar_desc_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_bar_desc.TextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_bar.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.ba2_desc(iz) = c_bar_desc.Text
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Redraws the barriers when the description box loses focus, whatever the guard's state.
    ''' </summary>
    Private Sub c_bar_desc_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles c_bar_desc.Leave
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Stores the barrier's active flag, reloads its panel from g_db and redraws the barriers.
    ''' </summary>
    Private Sub c_bar_att_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_bar_att.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_bar.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.ba2_att(iz) = c_bar_att.Checked
        m_DisattivaEvento = True
        CtrAggiornaBar(c_bar.SelectedIndex)
        CtrDisegnaCad3DRidisegnaBarriere()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Refuses negative values; 0 is allowed.
    ''' </summary>
    Private Sub c_bar_sel_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_sel.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into ba2_Sel for the selected barrier; the barrier drawing is not redrawn
    ''' here.
    ''' </summary>
    Private Sub c_bar_sel_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bar_sel.ISNumTextChanged
        If m_DisattivaEvento Then Exit Sub
        Dim iz As Integer = c_bar.SelectedIndex
        If iz < 0 Then Exit Sub
        g_db.ba2_Sel(iz) = c_bar_sel.NumValore
        m_DisattivaEvento = True
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Refuses negative values for this field; 0 is allowed.
    ''' </summary>
    Private Sub c_bar_mel_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_bar_mel.ISNumTextChanging
        If m_DisattivaEvento Then Exit Sub
        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
    End Sub

#End Region

End Class
