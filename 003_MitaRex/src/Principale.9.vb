' Copies the data held in g_db into the main form's editing controls, one method per data section:
' the te2 grid, the ve2 grid, and the zd2, ba2 and rp2 sections, each of which has a selection
' list and detail fields. Each list-based method follows the same steps. It rebuilds its list only
' when the item count differs from g_db, clamps the requested index to the first item, selects it,
' and then either clears the detail fields (empty list) or loads them for that index. The labels
' come out in English when g_dp.CodiceLingua is "en" and in Italian otherwise. CtrAggiornaRpa
' reads te2_desc every time it runs, so its dropdowns pick up the current te2 entries.
Imports MideVan
Imports System.Windows.Forms

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the c_tter grid with one row per te2 entry: the description in column 0, seven numeric
    ''' values in columns 1 to 7, and a colour in column 8. It then activates the row at iter,
    ''' falling back to the first row.
    ''' </summary>
    Private Sub CtrAggiornaTter(ByVal iter As Integer)
        ' The row count is set before the loop, which then writes every row index from 0 to
        ' te2_nro - 1; a count of zero leaves the grid empty and the loop does not run.
        c_tter.GriNumRig = g_db.te2_nro
        For i As Integer = 0 To g_db.te2_nro - 1
            ' Row title and description are both the 1-based position, so row index 0 shows "1".
            c_tter.GriTitoloRighe(i).Titolo = (i + 1).ToString
            c_tter.GriTitoloRighe(i).Descrizione = (i + 1).ToString
            c_tter.GriValoreStringa(i, 0) = g_db.te2_desc(i)
            c_tter.GriValoreNumero(i, 1) = g_db.te2_rn(i)
            c_tter.GriValoreNumero(i, 2) = g_db.te2_rn_sdev(i)
            c_tter.GriValoreNumero(i, 3) = g_db.te2_rt(i)
            c_tter.GriValoreNumero(i, 4) = g_db.te2_rt_sdev(i)
            c_tter.GriValoreNumero(i, 5) = g_db.te2_de(i)
            c_tter.GriValoreNumero(i, 6) = g_db.te2_de_sdev(i)
            c_tter.GriValoreNumero(i, 7) = g_db.te2_sr(i)
            c_tter.GriValoreColore(i, 8) = g_db.te2_colr(i)
        Next

        If c_tter.GriNumRig > 0 Then
            ' Any index outside the row range falls back to row 0. For example, with 3 rows an
            ' iter of 5 or of -1 activates the first row.
            If iter < 0 OrElse iter > c_tter.GriNumRig - 1 Then iter = 0
            c_tter.GriAttivaRiga(iter)
        Else
            iter = -1
        End If
    End Sub
    ''' <summary>
    ''' Fills the c_vver grid with the x, y and z values of each ve2 entry, one row each, titled by
    ''' 1-based position.
    ''' </summary>
    Private Sub CtrAggiornaVVer()
        ' Above 100000 entries the grid is emptied instead of filled; exactly 100000 entries are
        ' still loaded.
        If g_db.ve2_nro > 100000 Then
            c_vver.GriNumRig = 0
            Exit Sub
        End If
        Dim i As Integer
        c_vver.GriNumRig = g_db.ve2_nro
        For i = 0 To g_db.ve2_nro - 1
            c_vver.GriTitoloRighe(i).Titolo = (i + 1).ToString
            c_vver.GriTitoloRighe(i).Descrizione = (i + 1).ToString
            c_vver.GriValoreNumero(i, 0) = g_db.ve2_x(i)
            c_vver.GriValoreNumero(i, 1) = g_db.ve2_y(i)
            c_vver.GriValoreNumero(i, 2) = g_db.ve2_z(i)
        Next

    End Sub
    ''' <summary>
    ''' Shows the zd2 entries as "Zone n"/"Zona n" items in c_maz, selects izdi (clamped), and loads
    ''' that entry's fields into the c_ma_ controls, enabling them according to its active flag.
    ''' </summary>
    Private Sub CtrAggiornaMas(ByVal izdi As Integer)
        Dim i As Integer
        ' Items are regenerated only when the count differs from zd2_nro. When the count matches,
        ' the existing labels stay as they are, even if the language code has changed since they
        ' were built.
        If c_maz.Items.Count <> g_db.zd2_nro Then
            c_maz.BeginUpdate()
            c_maz.Items.Clear()
            For i = 0 To g_db.zd2_nro - 1
                ' The comparison ignores case, so "EN" also gives English labels; every other code
                ' gives Italian ones.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    c_maz.Items.Add(String.Format("Zone {0}", i + 1))
                Else
                    c_maz.Items.Add(String.Format("Zona {0}", i + 1))
                End If

            Next
            c_maz.EndUpdate()
        End If
        If c_maz.Items.Count > 0 Then
            ' Out-of-range requests select item 0, the same rule as the grids above.
            If izdi < 0 OrElse izdi > c_maz.Items.Count - 1 Then izdi = 0
            c_maz.SelectedIndex = izdi
        Else
            izdi = -1
        End If
        ' With no zones, every value field is reset to zero or the default back colour. The active
        ' checkbox and the x1, y1, z1, p1 controls are disabled, so nothing can be switched on for
        ' a missing entry.
        If izdi < 0 Then
            c_ma_desc.Text = String.Empty
            c_ma_att.Checked = False
            c_ma_att.Enabled = False
            c_ma_dispun.Checked = False
            c_ma_x1.Enabled = False
            c_ma_y1.Enabled = False
            c_ma_z1.Enabled = False
            c_ma_p1.Enabled = False
            c_ma_x0.NumValore = 0
            c_ma_y0.NumValore = 0
            c_ma_z0.NumValore = 0
            c_ma_x1.NumValore = 0
            c_ma_y1.NumValore = 0
            c_ma_z1.NumValore = 0
            c_ma_col0.BackColor = Control.DefaultBackColor
            c_ma_col1.BackColor = Control.DefaultBackColor
            c_ma_Pv.NumValore = 0.0
            c_ma_Di.NumValore = 0.0
            c_ma_Di_sdv.NumValore = 0.0
            c_ma_num.NumValore = 0.0
            c_ma_Vx.NumValore = 0.0
            c_ma_Vx_sdv.NumValore = 0.0
            c_ma_Vy.NumValore = 0.0
            c_ma_Vy_sdv.NumValore = 0.0
            c_ma_Vz.NumValore = 0.0
            c_ma_Vz_sdv.NumValore = 0.0
        Else
            c_ma_desc.Text = g_db.zd2_desc(izdi)
            c_ma_att.Enabled = True
            ' The checkbox is set from the data before the Enabled assignments below, because they
            ' all read c_ma_att.Checked; reversing the order would enable fields according to the
            ' previous zone's state.
            c_ma_att.Checked = g_db.zd2_att(izdi)
            ' Only TipoDistacco.Punto ticks c_ma_dispun; every other type leaves it unticked.
            If g_db.zd2_tipo(izdi) = TipoDistacco.Punto Then
                c_ma_dispun.Checked = True
            Else
                c_ma_dispun.Checked = False
            End If

            c_ma_desc.Enabled = c_ma_att.Checked
            c_ma_dispun.Enabled = c_ma_att.Checked
            c_ma_x0.Enabled = c_ma_att.Checked
            c_ma_y0.Enabled = c_ma_att.Checked
            c_ma_z0.Enabled = c_ma_att.Checked
            ' The second-point fields (x1, y1, z1, p1) are editable only when the zone is active
            ' and not of point type. For example, an active Punto zone has x0 enabled and x1
            ' disabled.
            c_ma_x1.Enabled = c_ma_att.Checked AndAlso Not c_ma_dispun.Checked
            c_ma_y1.Enabled = c_ma_att.Checked AndAlso Not c_ma_dispun.Checked
            c_ma_z1.Enabled = c_ma_att.Checked AndAlso Not c_ma_dispun.Checked
            c_ma_p1.Enabled = c_ma_att.Checked AndAlso Not c_ma_dispun.Checked
            c_ma_col0.Enabled = c_ma_att.Checked
            c_ma_col1.Enabled = c_ma_att.Checked
            c_ma_Pv.Enabled = c_ma_att.Checked
            c_ma_Di.Enabled = c_ma_att.Checked
            c_ma_Di_sdv.Enabled = c_ma_att.Checked
            c_ma_num.Enabled = c_ma_att.Checked
            c_ma_Vx.Enabled = c_ma_att.Checked
            c_ma_Vx_sdv.Enabled = c_ma_att.Checked
            c_ma_Vy.Enabled = c_ma_att.Checked
            c_ma_Vy_sdv.Enabled = c_ma_att.Checked
            c_ma_Vz.Enabled = c_ma_att.Checked
            c_ma_Vz_sdv.Enabled = c_ma_att.Checked

            ' Values are loaded for every field, including disabled ones, so x1, y1 and z1 still
            ' show the stored numbers for a point-type zone.
            c_ma_x0.NumValore = g_db.zd2_x0(izdi)
            c_ma_y0.NumValore = g_db.zd2_y0(izdi)
            c_ma_z0.NumValore = g_db.zd2_z0(izdi)
            c_ma_x1.NumValore = g_db.zd2_x1(izdi)
            c_ma_y1.NumValore = g_db.zd2_y1(izdi)
            c_ma_z1.NumValore = g_db.zd2_z1(izdi)
            c_ma_col0.BackColor = g_db.zd2_col0(izdi)
            c_ma_col1.BackColor = g_db.zd2_col1(izdi)
            c_ma_Pv.NumValore = g_db.zd2_di_pv(izdi)
            c_ma_Di.NumValore = g_db.zd2_di_d(izdi)
            c_ma_Di_sdv.NumValore = g_db.zd2_di_d_sdev(izdi)
            c_ma_num.NumValore = g_db.zd2_di_nro(izdi)
            c_ma_Vx.NumValore = g_db.zd2_di_velx(izdi)
            c_ma_Vx_sdv.NumValore = g_db.zd2_di_velx_sdev(izdi)
            c_ma_Vy.NumValore = g_db.zd2_di_vely(izdi)
            c_ma_Vy_sdv.NumValore = g_db.zd2_di_vely_sdev(izdi)
            c_ma_Vz.NumValore = g_db.zd2_di_velz(izdi)
            c_ma_Vz_sdv.NumValore = g_db.zd2_di_velz_sdev(izdi)
        End If
    End Sub

    ''' <summary>
    ''' Shows the ba2 entries as "Barrier n"/"Barriera n" items in c_bar, selects ibar (clamped),
    ''' and loads the chosen entry's fields, post grid and module grid.
    ''' </summary>
    Private Sub CtrAggiornaBar(ByVal ibar As Integer)
        Dim i As Integer
        If c_bar.Items.Count <> g_db.ba2_nro Then
            c_bar.BeginUpdate()
            c_bar.Items.Clear()
            For i = 0 To g_db.ba2_nro - 1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    c_bar.Items.Add(String.Format("Barrier {0}", i + 1))
                Else
                    c_bar.Items.Add(String.Format("Barriera {0}", i + 1))
                End If
            Next
            c_bar.EndUpdate()
        End If
        If c_bar.Items.Count > 0 Then
            If ibar < 0 OrElse ibar > c_bar.Items.Count - 1 Then ibar = 0
            c_bar.SelectedIndex = ibar
        Else
            ibar = -1
        End If
        ' With no barriers, every field is cleared, the verification combo shows no selection, and
        ' both grids are emptied.
        If ibar < 0 Then
            c_bar_att.Checked = False
            c_bar_desc.Text = String.Empty
            c_bar_sel.NumValore = 0
            c_bar_mel.NumValore = 0
            c_bar_cem.NumValore = 0
            c_bar_cem.NumValore = 0
            c_bar_pzs.Value = 0
            c_bar_cs0.NumValore = 0
            c_bar_cs1.NumValore = 0
            c_bar_ib.NumValore = 0
            c_bar_lm.NumValore = 0
            c_bar_veri.SelectedIndex = -1
            c_bar_colr.BackColor = Control.DefaultBackColor
            c_bar_colm.BackColor = Control.DefaultBackColor
            c_bar_colrs.BackColor = Control.DefaultBackColor
            c_bar_colms.BackColor = Control.DefaultBackColor
            c_bar_pt.GriNumRig = 0
            c_bar_mod.GriNumRig = 0
        Else
            ' All detail controls take their Enabled state from the stored active flag, which is
            ' read into c_bar_att first.
            c_bar_att.Checked = g_db.ba2_att(ibar)
            c_bar_desc.Enabled = c_bar_att.Checked
            c_bar_sel.Enabled = c_bar_att.Checked
            c_bar_mel.Enabled = c_bar_att.Checked
            c_bar_cem.Enabled = c_bar_att.Checked
            c_bar_pzs.Enabled = c_bar_att.Checked
            c_bar_cs0.Enabled = c_bar_att.Checked
            c_bar_cs1.Enabled = c_bar_att.Checked
            c_bar_ib.Enabled = c_bar_att.Checked
            c_bar_lm.Enabled = c_bar_att.Checked
            c_bar_pt.Enabled = c_bar_att.Checked
            c_bar_mod.Enabled = c_bar_att.Checked
            c_bar_veri.Enabled = c_bar_att.Checked
            c_bar_colr.Enabled = c_bar_att.Checked
            c_bar_colm.Enabled = c_bar_att.Checked
            c_bar_colrs.Enabled = c_bar_att.Checked
            c_bar_colms.Enabled = c_bar_att.Checked

            c_bar_desc.Text = g_db.ba2_desc(ibar)
            c_bar_sel.NumValore = g_db.ba2_Sel(ibar)
            c_bar_mel.NumValore = g_db.ba2_Mel(ibar)
            c_bar_cem.NumValore = g_db.ba2_cem(ibar)
            ' The stored value is scaled by 100 and rounded to an integer for the c_bar_pzs
            ' control, so 0.35 becomes 35. Convert.ToInt32 rounds halves to the nearest even
            ' number, so 0.125 gives 12.5, which becomes 12.
            c_bar_pzs.Value = Convert.ToInt32(g_db.ba2_pzs(ibar) * 100.0)
            c_bar_cs0.NumValore = g_db.ba2_cs0(ibar)
            c_bar_cs1.NumValore = g_db.ba2_cs1(ibar)
            c_bar_ib.NumValore = g_db.ba2_ib(ibar)
            c_bar_lm.NumValore = g_db.ba2_lm(ibar)
            ' Maps the stored verification type to a combo position: MelDaEnergia goes to 1,
            ' MelDaVelocita to 2, and any other value to 0.
            Select Case g_db.ba2_veri(ibar)
                Case VerificaBarriera.MelDaEnergia
                    c_bar_veri.SelectedIndex = 1
                Case VerificaBarriera.MelDaVelocita
                    c_bar_veri.SelectedIndex = 2
                Case Else
                    c_bar_veri.SelectedIndex = 0
            End Select
            c_bar_colr.BackColor = g_db.ba2_colr(ibar)
            c_bar_colm.BackColor = g_db.ba2_colm(ibar)
            c_bar_colrs.BackColor = g_db.ba2_colrs(ibar)
            c_bar_colms.BackColor = g_db.ba2_colms(ibar)

            ' One row per post, holding the values from ba2_xi, ba2_yi and ba2_hi for that post.
            c_bar_pt.GriNumRig = g_db.ba2_npt(ibar)
            For i = 0 To g_db.ba2_npt(ibar) - 1
                c_bar_pt.GriTitoloRighe(i).Titolo = (i + 1).ToString
                ' The row description is built from both language variants passed to lin_txt_
                ' together with g_dp.CodiceLingua, with the 1-based post number filled in.
                c_bar_pt.GriTitoloRighe(i).Descrizione = String.Format(lin_txt_("Montante {0}", "Post {0}", g_dp.CodiceLingua), i + 1)
                c_bar_pt.GriValoreNumero(i, 0) = g_db.ba2_xi(ibar, i)
                c_bar_pt.GriValoreNumero(i, 1) = g_db.ba2_yi(ibar, i)
                c_bar_pt.GriValoreNumero(i, 2) = g_db.ba2_hi(ibar, i)
            Next
            ' There is one module between each pair of neighbouring posts, so the module grid has
            ' one row fewer than the post grid and never fewer than zero. With 4 posts it gets 3
            ' rows titled "1 - 2", "2 - 3" and "3 - 4"; with 0 or 1 post the loop below does not
            ' run.
            c_bar_mod.GriNumRig = Math.Max(g_db.ba2_npt(ibar) - 1, 0)
            For i = 0 To g_db.ba2_npt(ibar) - 2
                c_bar_mod.GriTitoloRighe(i).Titolo = String.Format("{0} - {1}", i + 1, i + 2)
                c_bar_mod.GriTitoloRighe(i).Descrizione = String.Format(lin_txt_("Modulo {0}", "Module {0}", g_dp.CodiceLingua), i + 1)
                ' Column 0 takes ba3_lunghezza_modulo_ and column 1 takes ba3_lunghezza_modulo_xy_
                ' for module i.
                c_bar_mod.GriValoreNumero(i, 0) = g_db.ba3_lunghezza_modulo_(ibar, i)
                c_bar_mod.GriValoreNumero(i, 1) = g_db.ba3_lunghezza_modulo_xy_(ibar, i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the rp2 entries as "Embankment n"/"Rilevato n" items in c_rpa, selects irpa (clamped),
    ''' and loads the chosen entry's numeric fields, its six te2-based dropdowns and its point grid.
    ''' </summary>
    Private Sub CtrAggiornaRpa(ByVal irpa As Integer)
        Dim i As Integer
        If c_rpa.Items.Count <> g_db.rp2_nro Then
            c_rpa.BeginUpdate()
            c_rpa.Items.Clear()
            For i = 0 To g_db.rp2_nro - 1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    c_rpa.Items.Add(String.Format("Embankment {0}", i + 1))
                Else
                    c_rpa.Items.Add(String.Format("Rilevato {0}", i + 1))
                End If
            Next
            c_rpa.EndUpdate()
        End If
        If c_rpa.Items.Count > 0 Then
            If irpa < 0 OrElse irpa > c_rpa.Items.Count - 1 Then irpa = 0
            c_rpa.SelectedIndex = irpa
        Else
            irpa = -1
        End If
        ' With no entries, every numeric field is zeroed, the six dropdowns lose their selection,
        ' and the point grid is emptied.
        If irpa < 0 Then
            c_rpa_desc.Text = String.Empty
            c_rpa_rht.NumValore = 0
            c_rpa_rda.NumValore = 0
            c_rpa_rls.NumValore = 0
            c_rpa_ri0.NumValore = 0
            c_rpa_ri1.NumValore = 0
            c_rpa_rtt0.SelectedIndex = -1
            c_rpa_rtt1.SelectedIndex = -1
            c_rpa_rtts.SelectedIndex = -1
            c_rpa_fht.NumValore = 0
            c_rpa_fda.NumValore = 0
            c_rpa_flb.NumValore = 0
            c_rpa_fi0.NumValore = 0
            c_rpa_fi1.NumValore = 0
            c_rpa_ftt0.SelectedIndex = -1
            c_rpa_ftt1.SelectedIndex = -1
            c_rpa_fttb.SelectedIndex = -1
            c_rpa_pt.GriNumRig = 0
        Else
            c_rpa_desc.Text = g_db.rp2_desc(irpa)
            c_rpa_rht.NumValore = g_db.rp2_rht(irpa)
            c_rpa_rda.NumValore = g_db.rp2_rda(irpa)
            c_rpa_rls.NumValore = g_db.rp2_rls(irpa)
            c_rpa_ri0.NumValore = g_db.rp2_ri0(irpa)
            c_rpa_ri1.NumValore = g_db.rp2_ri1(irpa)
            ' Each of the six dropdowns lists the te2 entries as "n - description". When the count
            ' differs the list is rebuilt; when it matches the items are overwritten in place, so
            ' renamed te2 descriptions appear without clearing the list.
            c_rpa_rtts.BeginUpdate()
            If c_rpa_rtts.Items.Count <> g_db.te2_nro Then
                c_rpa_rtts.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtts.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtts.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_rtts.EndUpdate()
            ' A stored index outside the dropdown range leaves no selection. For example, an
            ' rp2_rtts value of 4 with 3 te2 entries selects nothing, and a value of -1 also
            ' selects nothing.
            If g_db.rp2_rtts(irpa) >= 0 AndAlso g_db.rp2_rtts(irpa) < c_rpa_rtts.Items.Count Then
                c_rpa_rtts.SelectedIndex = g_db.rp2_rtts(irpa)
            Else
                c_rpa_rtts.SelectedIndex = -1
            End If
            c_rpa_rtt0.BeginUpdate()
            If c_rpa_rtt0.Items.Count <> g_db.te2_nro Then
                c_rpa_rtt0.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtt0.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtt0.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_rtt0.EndUpdate()
            ' Same range check as for c_rpa_rtts, applied to rp2_rtt0.
            If g_db.rp2_rtt0(irpa) >= 0 AndAlso g_db.rp2_rtt0(irpa) < c_rpa_rtt0.Items.Count Then
                c_rpa_rtt0.SelectedIndex = g_db.rp2_rtt0(irpa)
            Else
                c_rpa_rtt0.SelectedIndex = -1
            End If
            c_rpa_rtt1.BeginUpdate()
            If c_rpa_rtt1.Items.Count <> g_db.te2_nro Then
                c_rpa_rtt1.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtt1.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_rtt1.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_rtt1.EndUpdate()
            ' Same range check, applied to rp2_rtt1.
            If g_db.rp2_rtt1(irpa) >= 0 AndAlso g_db.rp2_rtt1(irpa) < c_rpa_rtt1.Items.Count Then
                c_rpa_rtt1.SelectedIndex = g_db.rp2_rtt1(irpa)
            Else
                c_rpa_rtt1.SelectedIndex = -1
            End If

            c_rpa_fht.NumValore = g_db.rp2_fht(irpa)
            c_rpa_fda.NumValore = g_db.rp2_fda(irpa)
            c_rpa_flb.NumValore = g_db.rp2_flb(irpa)
            c_rpa_fi0.NumValore = g_db.rp2_fi0(irpa)
            c_rpa_fi1.NumValore = g_db.rp2_fi1(irpa)
            ' The remaining three dropdowns repeat the same rebuild-or-overwrite step and range
            ' check for rp2_fttb, rp2_ftt0 and rp2_ftt1.
            c_rpa_fttb.BeginUpdate()
            If c_rpa_fttb.Items.Count <> g_db.te2_nro Then
                c_rpa_fttb.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_fttb.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_fttb.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_fttb.EndUpdate()
            If g_db.rp2_fttb(irpa) >= 0 AndAlso g_db.rp2_fttb(irpa) < c_rpa_fttb.Items.Count Then
                c_rpa_fttb.SelectedIndex = g_db.rp2_fttb(irpa)
            Else
                c_rpa_fttb.SelectedIndex = -1
            End If
            c_rpa_ftt0.BeginUpdate()
            If c_rpa_ftt0.Items.Count <> g_db.te2_nro Then
                c_rpa_ftt0.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_ftt0.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_ftt0.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_ftt0.EndUpdate()
            If g_db.rp2_ftt0(irpa) >= 0 AndAlso g_db.rp2_ftt0(irpa) < c_rpa_ftt0.Items.Count Then
                c_rpa_ftt0.SelectedIndex = g_db.rp2_ftt0(irpa)
            Else
                c_rpa_ftt0.SelectedIndex = -1
            End If
            c_rpa_ftt1.BeginUpdate()
            If c_rpa_ftt1.Items.Count <> g_db.te2_nro Then
                c_rpa_ftt1.Items.Clear()
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_ftt1.Items.Add(String.Format("{0} - {1}", i + 1, g_db.te2_desc(i)))
                Next
            Else
                For i = 0 To g_db.te2_nro - 1
                    c_rpa_ftt1.Items(i) = String.Format("{0} - {1}", i + 1, g_db.te2_desc(i))
                Next
            End If
            c_rpa_ftt1.EndUpdate()
            If g_db.rp2_ftt1(irpa) >= 0 AndAlso g_db.rp2_ftt1(irpa) < c_rpa_ftt1.Items.Count Then
                c_rpa_ftt1.SelectedIndex = g_db.rp2_ftt1(irpa)
            Else
                c_rpa_ftt1.SelectedIndex = -1
            End If

            ' One row per stored point, holding the values from rp2_xi, rp2_yi and rp2_zi.
            c_rpa_pt.GriNumRig = g_db.rp2_npt(irpa)

            For i = 0 To g_db.rp2_npt(irpa) - 1
                c_rpa_pt.GriTitoloRighe(i).Titolo = (i + 1).ToString
                ' The language test is the same case-insensitive "en" check as for the list
                ' labels, giving "Module n" in English and "Campo n" otherwise.
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    c_rpa_pt.GriTitoloRighe(i).Descrizione = String.Format("Module {0}", i + 1)
                Else
                    c_rpa_pt.GriTitoloRighe(i).Descrizione = String.Format("Campo {0}", i + 1)
                End If
                c_rpa_pt.GriValoreNumero(i, 0) = g_db.rp2_xi(irpa, i)
                c_rpa_pt.GriValoreNumero(i, 1) = g_db.rp2_yi(irpa, i)
                c_rpa_pt.GriValoreNumero(i, 2) = g_db.rp2_zi(irpa, i)
            Next
        End If
    End Sub


End Class
