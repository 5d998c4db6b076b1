' Manages the auxiliary forms owned by the main form: forms for picking one point or several
' points, the triangle editing form, and the result analysis windows. Each form field is
' non-Nothing only while its form is open. Opening a form calls OFChiudiTutti before building it.
' Clicks on the c_dirx_3d viewport are sent to whichever of these forms is open. When a picking
' form closes with OK, its coordinates are copied into g_db slots chosen by the form's
' FunzioneForm key and the current selection. Controls are then refreshed and the scene redrawn
' with m_DisattivaEvento held True.
Imports Microsoft.Xna.Framework
Imports Microsoft.Xna.Framework.Graphics
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "Form"

#End Region

#Region "menu punti 3D"

    ''' <summary>
    ''' Runs when the single-point form closes. Its PuntoX/PuntoY/PuntoZ are written into the g_db
    ''' slot named by FunzioneForm. After that the temporary drawing is cleared and, if anything was
    ''' written, the main view is refreshed.
    ''' </summary>
    Private Sub m_of_pu3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_pu3.FormClosed
        ' Set only when a branch writes to g_db. The costly CtrAggiorna and full redraw are
        ' skipped on cancel, on an unknown key, or when nothing is selected.
        Dim dati_cad_var As Boolean = False
        ' Ownership is released first, but the field still refers to the form so its results can
        ' be read below. The field is cleared only at the end.
        Me.RemoveOwnedForm(Me.m_of_pu3)
        ' A result is applied only when the close reason is UserClosing and the DialogResult is
        ' OK. Any other reason or result leaves g_db unchanged.
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.m_of_pu3.DialogResult = System.Windows.Forms.DialogResult.OK Then
                ' FunzioneForm must equal one of these literal keys. A key with no matching branch
                ' changes nothing and leaves dati_cad_var False.
                If Me.m_of_pu3.FunzioneForm = "distacco_p0" Then
                    With Me.c_maz
                        ' The record index comes from the c_maz selection. SelectedIndex is -1
                        ' when nothing is selected, and then nothing is written.
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            g_db.zd2_x0(ind) = Me.m_of_pu3.PuntoX
                            g_db.zd2_y0(ind) = Me.m_of_pu3.PuntoY
                            g_db.zd2_z0(ind) = Me.m_of_pu3.PuntoZ
                            ' The offset is added after PuntoZ is stored. For example, PuntoZ 120
                            ' with DeltaZ 1.5 stores zd2_z0 = 121.5.
                            If Me.m_of_pu3.DeltaZAttivo Then
                                g_db.zd2_z0(ind) += Me.m_of_pu3.DeltaZ
                            End If
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "distacco_p1" Then
                    ' Same as the previous branch, but it writes the second point of the record
                    ' (the zd2_x1/y1/z1 arrays).
                    With Me.c_maz
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            g_db.zd2_x1(ind) = Me.m_of_pu3.PuntoX
                            g_db.zd2_y1(ind) = Me.m_of_pu3.PuntoY
                            g_db.zd2_z1(ind) = Me.m_of_pu3.PuntoZ
                            If Me.m_of_pu3.DeltaZAttivo Then
                                g_db.zd2_z1(ind) += Me.m_of_pu3.DeltaZ
                            End If
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "barriera_pi" Then
                    With Me.c_bar
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            ' Barrier points need two indices: the record from c_bar.SelectedIndex
                            ' and the point row from the c_bar_pt grid. Only X and Y are stored,
                            ' and the picked Z is dropped.
                            Dim indtemp As Integer = Me.c_bar_pt.GriSelRig
                            If indtemp >= 0 Then
                                g_db.ba2_xi(ind, indtemp) = Me.m_of_pu3.PuntoX
                                g_db.ba2_yi(ind, indtemp) = Me.m_of_pu3.PuntoY
                            End If
                            ' The flag is set once a record is selected, whether or not a grid row
                            ' was selected.
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "rilevato_pi" Then
                    With Me.c_rpa
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            ' Same two-index scheme as barriers, but X, Y and Z are all stored.
                            Dim indtemp As Integer = Me.c_rpa_pt.GriSelRig
                            If indtemp >= 0 Then
                                g_db.rp2_xi(ind, indtemp) = Me.m_of_pu3.PuntoX
                                g_db.rp2_yi(ind, indtemp) = Me.m_of_pu3.PuntoY
                                g_db.rp2_zi(ind, indtemp) = Me.m_of_pu3.PuntoZ
                            End If
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "boa_pi" Then
                    With Me.c_boe
                        ' Here the grid row of c_boe is itself the record index into the
                        ' one-dimensional bo2 arrays.
                        Dim ind As Integer = .GriSelRig
                        If ind >= 0 Then
                            g_db.bo2_xi(ind) = Me.m_of_pu3.PuntoX
                            g_db.bo2_yi(ind) = Me.m_of_pu3.PuntoY
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "seca_pi0" Then
                    ' Writes the first endpoint of the seca record; the next branch writes the
                    ' second endpoint.
                    With Me.c_seca
                        Dim ind As Integer = .GriSelRig
                        If ind >= 0 Then
                            g_db.sc2_x0(ind) = Me.m_of_pu3.PuntoX
                            g_db.sc2_y0(ind) = Me.m_of_pu3.PuntoY
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "seca_pi1" Then
                    With Me.c_seca
                        Dim ind As Integer = .GriSelRig
                        If ind >= 0 Then
                            g_db.sc2_x1(ind) = Me.m_of_pu3.PuntoX
                            g_db.sc2_y1(ind) = Me.m_of_pu3.PuntoY
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "piano2d_p0" Then
                    ' These are single fields that depend on no selection, so an OK close with
                    ' this key always counts as a change.
                    g_db.se2_p2d_x0 = Me.m_of_pu3.PuntoX
                    g_db.se2_p2d_y0 = Me.m_of_pu3.PuntoY
                    dati_cad_var = True

                ElseIf Me.m_of_pu3.FunzioneForm = "piano2d_p1" Then
                    g_db.se2_p2d_x1 = Me.m_of_pu3.PuntoX
                    g_db.se2_p2d_y1 = Me.m_of_pu3.PuntoY
                    dati_cad_var = True

                ElseIf Me.m_of_pu3.FunzioneForm = "spezzata_2d_pi" Then
                    With Me.c_s2d
                        ' The grid row selects a vertex in row 0 of the two-dimensional se2_l2d
                        ' vertex arrays.
                        Dim ind As Integer = .GriSelRig
                        If ind >= 0 Then
                            g_db.se2_l2d_xver(0, ind) = Me.m_of_pu3.PuntoX
                            g_db.se2_l2d_yver(0, ind) = Me.m_of_pu3.PuntoY
                            dati_cad_var = True
                        End If
                    End With
                ElseIf Me.m_of_pu3.FunzioneForm = "cilindro_2d_pi" Then
                    ' Same layout as the previous branch, applied to the se2_a2d vertex arrays.
                    With Me.c_c2d
                        Dim ind As Integer = .GriSelRig
                        If ind >= 0 Then
                            g_db.se2_a2d_xver(0, ind) = Me.m_of_pu3.PuntoX
                            g_db.se2_a2d_yver(0, ind) = Me.m_of_pu3.PuntoY
                            dati_cad_var = True
                        End If
                    End With
                End If
            End If
        End If
        ' Clearing the field stops the viewport click handler from sending further clicks here,
        ' because that handler tests m_of_pu3 IsNot Nothing.
        Me.m_of_pu3 = Nothing
        ' The temporary overlay is removed on every close, including cancel.
        Me.CtrDisegnaCad3DTempCancella()
        If dati_cad_var Then
            ' While the flag is True, handlers that test it, such as OnKeyDown, ignore input
            ' during control repopulation and redraw.
            Me.m_DisattivaEvento = True
            Me.CtrAggiorna(Nothing)
            Me.CtrDisegnaCad3D(False)
            Me.m_DisattivaEvento = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the multi-point picking form with an optional starting list of points. If the form is
    ''' already open, ff, mosz and p0 are ignored and the existing form is only shown and brought to
    ''' the front.
    ''' </summary>
    Private Sub OFApriSceltaPunti3D(ByVal ff As String, ByVal mosz As Boolean, ByVal p0() As G3dPunto)
        If Me.m_of_pm3 Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_pm3 = New FormPunti3D
            Me.m_of_pm3.FunzioneForm = ff
            Me.m_of_pm3.MostraZ = mosz
            ' With p0 Nothing the form starts empty. Otherwise NumeroPunti is set before the
            ' points are loaded by index. For example, 3 points give NumeroPunti 3 and indices
            ' 0..2.
            If p0 IsNot Nothing Then
                Dim i1 As Integer
                Me.m_of_pm3.NumeroPunti = p0.Length
                For i1 = 0 To p0.Length - 1
                    Me.m_of_pm3.ImpostaPunto(i1, p0(i1))
                Next
            End If
            ' False here, while the other overload passes True with label and range values.
            Me.m_of_pm3.ImpostaNumeroElementi(False)
            Me.AddOwnedForm(Me.m_of_pm3)
        End If
        ' The overlay is cleared both when a new form is built and when an existing one is reused.
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_of_pm3.Show()
        Me.m_of_pm3.BringToFront()
    End Sub

    ''' <summary>
    ''' Overload for picking several points plus a count. txt, val, valmin and valmax go to
    ''' ImpostaNumeroElementi(True, ...), and Z is hidden. The close handler reads the count back as
    ''' NumeroElementi for seca_aggmul.
    ''' </summary>
    Private Sub OFApriSceltaPunti3D(ByVal ff As String, ByVal txt As String, ByVal val As Integer, ByVal valmin As Integer, ByVal valmax As Integer)
        If Me.m_of_pm3 Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_pm3 = New FormPunti3D
            Me.m_of_pm3.FunzioneForm = ff
            Me.m_of_pm3.MostraZ = False
            Me.m_of_pm3.ImpostaNumeroElementi(True, txt, val, valmin, valmax)
            Me.AddOwnedForm(Me.m_of_pm3)
        End If
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_of_pm3.Show()
        Me.m_of_pm3.BringToFront()
    End Sub

    ''' <summary>
    ''' Runs when the multi-point form closes. The picked point list is copied into the g_db arrays
    ''' named by FunzioneForm, with the number of points capped for each target.
    ''' </summary>
    Private Sub m_of_pm3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_pm3.FormClosed
        Dim dati_cad_var As Boolean = False
        Me.RemoveOwnedForm(Me.m_of_pm3)
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.m_of_pm3.DialogResult = System.Windows.Forms.DialogResult.OK Then
                If Me.m_of_pm3.FunzioneForm = "barriera_pm" Then
                    With Me.c_bar
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            ' At least two points are required. With zero or one point the barrier
                            ' keeps its old points.
                            If Me.m_of_pm3.NumeroPunti > 1 Then
                                Dim ib As Integer
                                ' The count is capped at 30. For example, 45 picked points store
                                ' ba2_npt = 30, and only points 0..29 are copied. Because the loop
                                ' runs to the stored count, it never reads past NumeroPunti.
                                g_db.ba2_npt(ind) = Math.Min(Me.m_of_pm3.NumeroPunti, 30)
                                For ib = 0 To g_db.ba2_npt(ind) - 1
                                    g_db.ba2_xi(ind, ib) = Me.m_of_pm3.PuntoX(ib)
                                    g_db.ba2_yi(ind, ib) = Me.m_of_pm3.PuntoY(ib)
                                    ' Every copied point gets ba2_hi set to the fixed value 500.0,
                                    ' replacing any earlier value.
                                    g_db.ba2_hi(ind, ib) = 500.0R
                                Next
                                dati_cad_var = True
                            End If
                        End If
                    End With
                ElseIf Me.m_of_pm3.FunzioneForm = "rilevato_pm" Then
                    With Me.c_rpa
                        Dim ind As Integer = .SelectedIndex
                        If ind >= 0 Then
                            If Me.m_of_pm3.NumeroPunti > 1 Then
                                Dim ib As Integer
                                ' Capped at 20 points. X, Y and Z are all copied.
                                g_db.rp2_npt(ind) = Math.Min(Me.m_of_pm3.NumeroPunti, 20)
                                For ib = 0 To g_db.rp2_npt(ind) - 1
                                    g_db.rp2_xi(ind, ib) = Me.m_of_pm3.PuntoX(ib)
                                    g_db.rp2_yi(ind, ib) = Me.m_of_pm3.PuntoY(ib)
                                    g_db.rp2_zi(ind, ib) = Me.m_of_pm3.PuntoZ(ib)
                                Next
                                dati_cad_var = True
                            End If
                        End If
                    End With
                ElseIf Me.m_of_pm3.FunzioneForm = "spezzata_2d_pt" Then
                    Dim ib As Integer
                    ' There is no minimum here. With zero points, se2_l2d_nve(0) becomes 0 and the
                    ' loop (0 To -1) does not run. Above 200 points only the first 200 are kept.
                    g_db.se2_l2d_nve(0) = Math.Min(Me.m_of_pm3.NumeroPunti, 200)
                    For ib = 0 To g_db.se2_l2d_nve(0) - 1
                        g_db.se2_l2d_xver(0, ib) = Me.m_of_pm3.PuntoX(ib)
                        g_db.se2_l2d_yver(0, ib) = Me.m_of_pm3.PuntoY(ib)
                    Next
                    dati_cad_var = True

                ElseIf Me.m_of_pm3.FunzioneForm = "cilindro_2d_pt" Then
                    Dim ib As Integer
                    ' Same cap of 200 and the same zero-point behaviour as the previous branch,
                    ' applied to se2_a2d.
                    g_db.se2_a2d_nve(0) = Math.Min(Me.m_of_pm3.NumeroPunti, 200)
                    For ib = 0 To g_db.se2_a2d_nve(0) - 1
                        g_db.se2_a2d_xver(0, ib) = Me.m_of_pm3.PuntoX(ib)
                        g_db.se2_a2d_yver(0, ib) = Me.m_of_pm3.PuntoY(ib)
                    Next
                    dati_cad_var = True

                ElseIf Me.m_of_pm3.FunzioneForm = "seca_aggmul" Then
                    ' Requires at least two points and has no upper cap. Points are copied into
                    ' arrays of exactly NumeroPunti items; for example, 4 points give bounds 0..3.
                    ' They are then passed with the form's NumeroElementi to db3_aggiungi_sezioni.
                    If Me.m_of_pm3.NumeroPunti > 1 Then
                        Dim ib As Integer
                        Dim xx((Me.m_of_pm3.NumeroPunti - 1)) As Double
                        Dim yy((Me.m_of_pm3.NumeroPunti - 1)) As Double
                        For ib = 0 To Me.m_of_pm3.NumeroPunti - 1
                            xx(ib) = Me.m_of_pm3.PuntoX(ib)
                            yy(ib) = Me.m_of_pm3.PuntoY(ib)
                        Next
                        g_db.db3_aggiungi_sezioni(xx, yy, Me.m_of_pm3.NumeroElementi)
                        dati_cad_var = True
                    End If
                End If
            End If
        End If
        ' As in the single-point handler, clearing the field ends click routing to this form.
        Me.m_of_pm3 = Nothing
        Me.CtrDisegnaCad3DTempCancella()
        If dati_cad_var Then
            Me.m_DisattivaEvento = True
            Me.CtrAggiorna(Nothing)
            Me.CtrDisegnaCad3D(False)
            Me.m_DisattivaEvento = False
        End If
    End Sub

#End Region

#Region "menu triangoli 3D"

    ''' <summary>
    ''' Opens the triangle editing form. No mode is set here; the click handler reads the form's
    ''' FunzioneForm each time to decide what a click does.
    ''' </summary>
    Private Sub OFApriEditaTriangolo3D()
        If Me.m_of_tp3 Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_tp3 = New FormTriangolo3D
            Me.AddOwnedForm(Me.m_of_tp3)
        End If
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_of_tp3.Show()
        Me.m_of_tp3.BringToFront()
    End Sub

    ''' <summary>
    ''' Unlike the point handlers, this one always refreshes and redraws. Triangle edits are written
    ''' to g_db by the click handler while the form is open, not when it closes.
    ''' </summary>
    Private Sub m_of_tp3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_tp3.FormClosed
        Me.RemoveOwnedForm(Me.m_of_tp3)
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.m_of_tp3.DialogResult = System.Windows.Forms.DialogResult.OK Then
            End If
        End If
        Me.m_of_tp3 = Nothing
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = True
        Me.CtrAggiorna(Nothing)
        Me.CtrDisegnaCad3D(False)
        Me.m_DisattivaEvento = False
    End Sub

#End Region

#Region "menu analisi"

    ''' <summary>
    ''' Opens the trajectory analysis window only if g_ri.cm2_da and its DatiTraiettorie exist.
    ''' Otherwise it shows an error and returns.
    ''' </summary>
    Private Sub OFApriAnalisiTraiettorie()
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTraiettorie Is Nothing Then
            ' This is a case-insensitive comparison, so "EN" also selects the English message. Any
            ' other code gets the Italian one.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_tra Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_tra = New FormTraiettorie
            ' Gives the analysis form a reference to this form before it is shown.
            Me.m_of_tra.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_tra)
        End If
        Me.m_of_tra.Show()
        Me.m_of_tra.BringToFront()
    End Sub

    ''' <summary>
    ''' Closing an analysis window clears its field, which ends click routing to it, and removes the
    ''' overlay. Unlike the edit forms, it does not call CtrAggiorna or do a full redraw.
    ''' </summary>
    Private Sub m_of_tra_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_tra.FormClosed
        Me.RemoveOwnedForm(Me.m_of_tra)
        Me.m_of_tra = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Requires DatiBarriere. Otherwise it follows the same open-or-reuse pattern as the trajectory
    ''' window.
    ''' </summary>
    Private Sub OFApriAnalisiBarriere()
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiBarriere Is Nothing Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_bar Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_bar = New FormBarriere
            Me.m_of_bar.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_bar)
        End If
        Me.m_of_bar.Show()
        Me.m_of_bar.BringToFront()
    End Sub

    Private Sub m_of_bar_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_bar.FormClosed
        Me.RemoveOwnedForm(Me.m_of_bar)
        Me.m_of_bar = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' This window is gated on DatiTriangoli, the same check used by the maps window.
    ''' </summary>
    Private Sub OFApriAnalisiRilevati()
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_imp Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_imp = New FormRilevati
            Me.m_of_imp.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_imp)
        End If
        Me.m_of_imp.Show()
        Me.m_of_imp.BringToFront()
    End Sub

    Private Sub m_of_imp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_imp.FormClosed
        Me.RemoveOwnedForm(Me.m_of_imp)
        Me.m_of_imp = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Requires DatiSezioni.
    ''' </summary>
    Private Sub OFApriAnalisiSezioni()
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiSezioni Is Nothing Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_sez Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_sez = New FormSezioni
            Me.m_of_sez.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_sez)
        End If
        Me.m_of_sez.Show()
        Me.m_of_sez.BringToFront()
    End Sub

    Private Sub m_of_sez_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_sez.FormClosed
        Me.RemoveOwnedForm(Me.m_of_sez)
        Me.m_of_sez = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' This check looks at the g_db geometry rather than computed results. Both ve2_nro and
    ''' ve2_nind must be at least 3; for example, ve2_nind = 2 shows the slope-not-defined message.
    ''' </summary>
    Private Sub OFApriAnalisiProfilo()
        If g_db.ve2_nro < 3 OrElse g_db.ve2_nind < 3 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Cannot run analysis. The slope is not defined.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Impossibile eseguire il calcolo. Fronte non definito.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_pro Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_pro = New FormProfilo
            Me.m_of_pro.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_pro)
        End If
        Me.m_of_pro.Show()
        Me.m_of_pro.BringToFront()
    End Sub

    Private Sub m_of_pro_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_pro.FormClosed
        Me.RemoveOwnedForm(Me.m_of_pro)
        Me.m_of_pro = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Gated on DatiTriangoli, like the rilevati window.
    ''' </summary>
    Private Sub OFApriAnalisiMappe()
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Results not calculated.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Risultati non calcolati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Exit Sub
        End If
        If Me.m_of_map Is Nothing Then
            Me.OFChiudiTutti()
            Me.m_of_map = New FormMappe
            Me.m_of_map.FormPrincipale = Me
            Me.AddOwnedForm(Me.m_of_map)
        End If
        Me.m_of_map.Show()
        Me.m_of_map.BringToFront()
    End Sub

    Private Sub m_of_map_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_of_map.FormClosed
        Me.RemoveOwnedForm(Me.m_of_map)
        Me.m_of_map = Nothing
        Me.m_DisattivaEvento = True
        Me.CtrDisegnaCad3DTempCancella()
        Me.m_DisattivaEvento = False
    End Sub

#End Region

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' m_wsold keeps the last seen WindowState and is assigned only when the state changes.
        If Me.WindowState <> Me.m_wsold Then
            Me.m_wsold = Me.WindowState
        End If
    End Sub

    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
    End Sub

    ''' <summary>
    ''' The base handlers run first. ProgEsciFile's Boolean result then becomes Cancel, so True
    ''' keeps the window open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        e.Cancel = Me.ProgEsciFile()
    End Sub

    ''' <summary>
    ''' Ctrl+Space runs ProgEseguiCalcolo. Modifiers must equal Control exactly, so Ctrl+Shift+Space
    ''' does nothing. All keys are ignored while m_DisattivaEvento is True.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If Me.m_DisattivaEvento Then Exit Sub
        If e.KeyCode = Keys.Escape Then
        ElseIf e.KeyCode = Keys.Space AndAlso e.Modifiers = Keys.Control Then
            Me.ProgEseguiCalcolo()
        End If
    End Sub

    ''' <summary>
    ''' When the viewport's device is created, the scene is drawn with True, the only call in this
    ''' code that passes True.
    ''' </summary>
    Private Sub c_dirx_3d_XnaDeviceCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dirx_3d.XnaDeviceCreated
        Me.CtrDisegnaCad3D(True)
    End Sub

    Private Sub c_dirx_3d_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_dirx_3d.MouseDown
        ' Gives the viewport focus on any mouse press so that later keyboard events go to it.
        If Not Me.c_dirx_3d.Focused Then
            Me.c_dirx_3d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Left clicks go to the first open form in this order: single point, multi-point, triangle
    ''' edit, trajectories, barriers, sections. Only one branch runs per click. The first three also
    ''' require a non-empty FunzioneForm.
    ''' </summary>
    Private Sub c_dirx_3d_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles c_dirx_3d.MouseClick
        If e.Button <> MouseButtons.Left Then Exit Sub
        If e.Button = MouseButtons.Left Then
            If m_of_pu3 IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_of_pu3.FunzioneForm) Then
                Dim p0 As G3dPunto = G3dPunto.Zero
                Dim nome As String = String.Empty
                ' CtrCadPuntoMouse returns True and fills p0 on a hit. On a miss the form's point
                ' is left as it was.
                If Me.CtrCadPuntoMouse(e.X, e.Y, p0, nome) Then
                    Me.m_of_pu3.ImpostaPunto(p0)
                End If
            ElseIf Me.m_of_pm3 IsNot Nothing AndAlso Not String.IsNullOrEmpty(Me.m_of_pm3.FunzioneForm) Then
                Dim p0 As G3dPunto = G3dPunto.Zero
                Dim nome As String = String.Empty
                If Me.CtrCadPuntoMouse(e.X, e.Y, p0, nome) Then
                    ' A hit appends the point. The overlay is cleared and redrawn even on a miss,
                    ' so it matches the form's point list.
                    Me.m_of_pm3.AggiungiPunto(p0)
                End If
                Me.CtrDisegnaCad3DTempCancella()
                Me.CtrDisegnaCad3DTempPm3(Nothing)
            ElseIf m_of_tp3 IsNot Nothing AndAlso Not String.IsNullOrEmpty(m_of_tp3.FunzioneForm) Then
                Dim ff As String = m_of_tp3.FunzioneForm
                ' Builds a description with 1-based numbers. Triangle e1 uses ve2_ind(3*e1) to
                ' ve2_ind(3*e1+2); for example, e1 = 4 reads ve2_ind(12..14) and is shown as
                ' "Triangle 5".
                If ff = "info" Then
                    Dim e1 As Integer = -1
                    Dim e3 As Integer = -1
                    If Me.CtrCadPuntoMouseTriangolo(e.X, e.Y, e1, e3) Then
                        Dim tx As New Text.StringBuilder
                        tx.AppendFormat(lin_txt_("Triangolo {0}", "Triangle {0}", g_dp.CodiceLingua), e1 + 1)
                        tx.AppendLine()
                        tx.AppendFormat(lin_txt_("Vertici {0}-{1}-{2}", "Vertices {0}-{1}-{2}", g_dp.CodiceLingua), g_db.ve2_ind(3 * e1) + 1, g_db.ve2_ind(3 * e1 + 1) + 1, g_db.ve2_ind(3 * e1 + 2) + 1)
                        tx.AppendLine()
                        tx.AppendFormat(lin_txt_("Adiacenza, triangoli: {0}-{1}-{2}", "Adjacency, triangles: {0}-{1}-{2}", g_dp.CodiceLingua), g_db.ve2_adi0t(e1) + 1, g_db.ve2_adi1t(e1) + 1, g_db.ve2_adi2t(e1) + 1)
                        tx.AppendLine()
                        tx.AppendFormat(lin_txt_("Adiacenza, lati: {0}-{1}-{2}", "Adjacency, edges: {0}-{1}-{2}", g_dp.CodiceLingua), g_db.ve2_adi0l(e1) + 1, g_db.ve2_adi1l(e1) + 1, g_db.ve2_adi2l(e1) + 1)
                        tx.AppendLine()
                        ' ve2_iter(e1) indexes te2_desc for the description. The same index is
                        ' copied to the form's IndiceTipiTerreno.
                        tx.AppendFormat(lin_txt_("Tipo terreno: {0}", "Terrain type: {0}", g_dp.CodiceLingua), g_db.te2_desc(g_db.ve2_iter(e1)))
                        m_of_tp3.IndiceTipiTerreno = g_db.ve2_iter(e1)
                        m_of_tp3.InfoTriangolo = tx.ToString
                    End If
                ElseIf ff = "assegna_tipter" Then
                    Dim e1 As Integer = -1
                    Dim e3 As Integer = -1
                    If Me.CtrCadPuntoMouseTriangolo(e.X, e.Y, e1, e3) Then
                        ' The form's current IndiceTipiTerreno is written to the clicked triangle
                        ' at once, then the scene is redrawn.
                        g_db.ve2_iter(e1) = m_of_tp3.IndiceTipiTerreno
                        Me.CtrDisegnaCad3D(False)
                    End If
                ElseIf ff = "elimina" Then
                    Dim e1 As Integer = -1
                    Dim e3 As Integer = -1
                    If Me.CtrCadPuntoMouseTriangolo(e.X, e.Y, e1, e3) Then
                        ' The three vertex indices are read before db3_elimina_triangolo runs, so
                        ' they come from the triangle as it was.
                        Dim vet As New SdaVetInteri(3)
                        vet.Elemento(0) = g_db.ve2_ind(3 * e1)
                        vet.Elemento(1) = g_db.ve2_ind(3 * e1 + 1)
                        vet.Elemento(2) = g_db.ve2_ind(3 * e1 + 2)
                        ' After sorting, points are checked from highest to lowest. For example,
                        ' vertices 7, 2, 5 sort to 2, 5, 7 and are visited as 7, 5, 2. If removing
                        ' a point renumbers only higher indices, the indices still to be checked
                        ' stay valid.
                        vet.OrdCrescente()
                        g_db.db3_elimina_triangolo(e1)
                        For e3 = 2 To 0 Step -1
                            ' Only vertices no longer used by any triangle are removed. Shared
                            ' vertices stay.
                            If Not g_db.ve3_punto_utilizzato_(vet.Elemento(e3)) Then
                                g_db.db3_elimina_punto(vet.Elemento(e3))
                            End If
                        Next
                        Me.CtrDisegnaCad3D(False)
                    End If
                ElseIf ff = "dividi_tri" Then
                    Dim e1 As Integer = -1
                    Dim e3 As Integer = -1
                    If Me.CtrCadPuntoMouseTriangolo(e.X, e.Y, e1, e3) Then
                        Dim k As Integer
                        ' A return of 0 is treated as success. The last two triangles, ve2_nind \
                        ' 3 - 2 and - 1, then inherit the clicked triangle's terrain type. For
                        ' example, ve2_nind = 30 gives 10 triangles, so 8 and 9 receive
                        ' ve2_iter(e1).
                        k = g_db.db3_dividi_triangolo(e1)
                        If k = 0 Then
                            g_db.ve2_iter(g_db.ve2_nind \ 3 - 2) = g_db.ve2_iter(e1)
                            g_db.ve2_iter(g_db.ve2_nind \ 3 - 1) = g_db.ve2_iter(e1)
                        End If
                        Me.CtrDisegnaCad3D(False)
                    End If
                ElseIf ff = "dividi_lat" Then
                    Dim e1 As Integer = -1
                    Dim e3 As Integer = -1
                    If Me.CtrCadPuntoMouseTriangolo(e.X, e.Y, e1, e3) Then
                        Dim e4, e5, e6 As Integer
                        ' e3 from the hit test is passed with e1. On a 0 result, e5 takes e1's
                        ' terrain type, and e6 takes e4's type only when both indices are
                        ' non-negative.
                        If g_db.db3_dividi_lato(e1, e3, e4, e5, e6) = 0 Then
                            If e5 >= 0 Then
                                g_db.ve2_iter(e5) = g_db.ve2_iter(e1)
                            End If
                            If e4 >= 0 AndAlso e6 >= 0 Then
                                g_db.ve2_iter(e6) = g_db.ve2_iter(e4)
                            End If
                        End If
                        Me.CtrDisegnaCad3D(False)
                    End If
                End If
            ElseIf Me.m_of_tra IsNot Nothing Then
                ' A negative result means no trajectory was hit, and the selection is left
                ' unchanged.
                Dim e2 As Integer = Me.CtrCadPuntoMouseTraiettoria(e.X, e.Y)
                If e2 >= 0 Then
                    Me.m_of_tra.OFSelezionaTraiettoria(e2)
                End If
            ElseIf Me.m_of_bar IsNot Nothing Then
                Dim e2 As Integer = -1
                Dim e3 As Integer = -1
                ' Both outputs are filled by reference, and both must be non-negative before the
                ' barrier is selected.
                Me.CtrCadPuntoMouseBarriera(e.X, e.Y, e2, e3)
                If e2 >= 0 AndAlso e3 >= 0 Then
                    Me.m_of_bar.OFSelezionaBarriera(e2, e3)
                End If
            ElseIf Me.m_of_sez IsNot Nothing Then
                ' As with trajectories, a negative index means nothing was hit.
                Dim e2 As Integer = Me.CtrCadPuntoMouseSezione(e.X, e.Y)
                If e2 >= 0 Then
                    Me.m_of_sez.OFSelezionaSezione(e2)
                End If
            End If
        End If
    End Sub

End Class
