' Copies the values held in g_db, and the view state in g_ri and the 3D control, into the main
' form's option controls and grids, and asks the open secondary forms to refresh. The CtrAggiorna
' routines only read those stores and set control properties; none of them writes back. Each radio
' group is set by assigning every member, so exactly one stays checked whatever the stored value.
' The secondary forms are held WithEvents so that Handles clauses in the class can receive their
' events. CtrAggiornaOF skips the form passed to it, and CtrDisegnaCad3D builds the current 3D
' drawing options before delegating to its two-argument overload.
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    '*********************
    Private WithEvents m_of_pu3 As FormPunto3D
    Private WithEvents m_of_pm3 As FormPunti3D
    Private WithEvents m_of_tp3 As FormTriangolo3D
    Private WithEvents m_of_tra As FormTraiettorie
    Private WithEvents m_of_bar As FormBarriere
    Private WithEvents m_of_imp As FormRilevati
    Private WithEvents m_of_sez As FormSezioni
    Private WithEvents m_of_pro As FormProfilo
    Private WithEvents m_of_map As FormMappe
    '*********************

    ''' <summary>
    ''' routine di aggiornamento parametri in pagina
    ''' </summary>
    Private Sub CtrAggiornaOpzCal()
        c_an_calc_bar.Checked = g_db.oc2_ana_bar
        c_an_calc_sez.Checked = g_db.oc2_ana_sez
        c_an_calc_are.Checked = g_db.oc2_ana_are


        c_oc2_cas_fis.Checked = g_db.oc2_cas_fis
        ' The value control is enabled only when the fixed-case flag is on, but its stored value
        ' is loaded either way, so it is already correct when the flag is switched on.
        c_oc2_cas_sem.Enabled = g_db.oc2_cas_fis
        ' Any exception from assigning the value is swallowed, so the control keeps its previous
        ' value and the rest of the page is still filled.
        Try
            c_oc2_cas_sem.Value = g_db.oc2_cas_sem
        Catch ex As Exception
        End Try

        ' PerMasso checks c_oc_scartoFis and PerEvento checks c_oc_scartoAle. Any other value,
        ' including one not in the enum, falls back to c_oc_scartoNul.
        If g_db.oc2_scarto = TipoAnalisiStatistica.PerMasso Then
            c_oc_scartoNul.Checked = False
            c_oc_scartoFis.Checked = True
            c_oc_scartoAle.Checked = False
        ElseIf g_db.oc2_scarto = TipoAnalisiStatistica.PerEvento Then
            c_oc_scartoNul.Checked = False
            c_oc_scartoFis.Checked = False
            c_oc_scartoAle.Checked = True
        Else
            c_oc_scartoNul.Checked = True
            c_oc_scartoFis.Checked = False
            c_oc_scartoAle.Checked = False
        End If
        c_oc_scivXtem.NumValore = g_db.oc2_scivse_tem
        c_oc_scivXdis.NumValore = g_db.oc2_scivse_dis
        c_oc_scivXvel.NumValore = g_db.oc2_scivse_vel
        ' VelocitaMin checks the velocity option and EnergiaMin checks the energy option. Every
        ' other value checks the combined option.
        If g_db.oc2_risstop = TipoArrestoMasso.VelocitaMin Then
            c_oc_stopXen.Checked = False
            c_oc_stopXvel.Checked = True
            c_oc_stopXentrambi.Checked = False

        ElseIf g_db.oc2_risstop = TipoArrestoMasso.EnergiaMin Then
            c_oc_stopXen.Checked = True
            c_oc_stopXvel.Checked = False
            c_oc_stopXentrambi.Checked = False
        Else
            c_oc_stopXen.Checked = False
            c_oc_stopXvel.Checked = False
            c_oc_stopXentrambi.Checked = True
        End If

        c_oc_stopXvel_val.NumValore = g_db.oc2_risstop_vel
        ' The energy threshold is shown divided by 1000, so a stored 25000 appears as 25; code
        ' that reads the control back must multiply by 1000.
        c_oc_stopXen_val.NumValore = g_db.oc2_risstop_en / 1000

        c_oc_rnv.Checked = g_db.oc2_scrn_v
        c_oc_rnv_k.NumValore = g_db.oc2_scrn_kv
        c_oc_rnm.Checked = g_db.oc2_scrn_m
        c_oc_rnm_k.NumValore = g_db.oc2_scrn_km

        ' The option numbering does not follow declaration order: Elastica maps to tipo_1,
        ' Anelastica to tipo_0, and everything else to tipo_2.
        Select Case g_db.ba2_tipo
            Case TipoBarriera.Elastica
                c_bar_tipo_1.Checked = True
            Case TipoBarriera.Anelastica
                c_bar_tipo_0.Checked = True
            Case Else
                c_bar_tipo_2.Checked = True
        End Select

        ' The six barrier parameters are loaded for every barrier type, so the preset values are
        ' visible even when the fields are locked.
        c_bar_Rn.NumValore = g_db.ba2_rn
        c_bar_Rt.NumValore = g_db.ba2_rt
        c_bar_De.NumValore = g_db.ba2_de
        c_bar_Rn_sdv.NumValore = g_db.ba2_rn_sdv
        c_bar_Rt_sdv.NumValore = g_db.ba2_rt_sdv
        c_bar_De_sdv.NumValore = g_db.ba2_de_sdv

        ' Only an exact Personalizzata value unlocks the fields. Unlike the Select above, an
        ' unknown type value leaves them disabled.
        If g_db.ba2_tipo = TipoBarriera.Personalizzata Then
            c_bar_Rn.Enabled = True
            c_bar_Rt.Enabled = True
            c_bar_De.Enabled = True
            c_bar_Rn_sdv.Enabled = True
            c_bar_Rt_sdv.Enabled = True
            c_bar_De_sdv.Enabled = True
        Else
            c_bar_Rn.Enabled = False
            c_bar_Rt.Enabled = False
            c_bar_De.Enabled = False
            c_bar_Rn_sdv.Enabled = False
            c_bar_Rt_sdv.Enabled = False
            c_bar_De_sdv.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' routine di aggiornamento parametri in pagina opzioni display
    ''' </summary>
    Private Sub CtrAggiornaOpzDis()
        ' OrElse stops the second test when cm2_da is Nothing, avoiding a null dereference. With
        ' no trajectory data, the page is disabled and the "none" option is forced on.
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTraiettorie Is Nothing Then
            c_ten2_dis.Enabled = False
            c_od_dtra_null.Checked = True
        Else
            c_ten2_dis.Enabled = True
        End If
        ' Without triangle data, the profile selector is reset to its first entry as well as
        ' disabling the page.
        If g_ri.cm2_da Is Nothing OrElse g_ri.cm2_da.DatiTriangoli Is Nothing Then
            c_ten3_dis.Enabled = False
            c_od_dpro.SelectedIndex = 0
        Else
            c_ten3_dis.Enabled = True
        End If
        ' A count of zero or less disables the position controls.
        If g_db.od2_vis_nro <= 0 Then
            c_odis_pos_car.Enabled = False
        Else
            c_odis_pos_car.Enabled = True
        End If

        ' The call fills pos with the viewer position, dv with the view direction and du with the
        ' up direction. Their components are then copied one by one into the nine numeric fields.
        Dim pos As MideVan.G3dPunto
        Dim dv As MideVan.G3dVettore
        Dim du As MideVan.G3dVettore
        c_dirx_3d.XnaVistaLeggi(pos, dv, du)
        c_odis_pos_px.NumValore = pos.x
        c_odis_pos_py.NumValore = pos.y
        c_odis_pos_pz.NumValore = pos.z
        c_odis_pos_ou.NumValore = dv.u
        c_odis_pos_ov.NumValore = dv.v
        c_odis_pos_ow.NumValore = dv.w
        c_odis_pos_du.NumValore = du.u
        c_odis_pos_dv.NumValore = du.v
        c_odis_pos_dw.NumValore = du.w
    End Sub

    ''' <summary>
    ''' routine di aggiornamento parametri in pagina
    ''' </summary>
    Private Sub CtrAggiornaBoe(ByVal iboa As Integer)
        Dim i As Integer

        ' The row count is set before the loop, so rows 0 to bo2_nro-1 exist when they are
        ' written; with bo2_nro = 0 the loop does not run.
        c_boe.GriNumRig = g_db.bo2_nro
        For i = 0 To g_db.bo2_nro - 1
            c_boe.GriTitoloRighe(i).Titolo = (i + 1).ToString
            c_boe.GriTitoloRighe(i).Descrizione = (i + 1).ToString
            c_boe.GriValoreNumero(i, 0) = g_db.bo2_xi(i)
            c_boe.GriValoreNumero(i, 1) = g_db.bo2_yi(i)
            c_boe.GriValoreNumero(i, 2) = g_db.bo2_hi(i)
            ' Column 3 is written as an index rather than a number, so the grid treats it as a
            ' choice from a list.
            c_boe.GriValoreIndice(i, 3) = g_db.bo2_at(i)
        Next

        ' A requested row outside the grid falls back to the first row; for example, iboa = 5 with
        ' 3 rows activates row 0.
        If c_boe.GriNumRig > 0 Then
            If iboa < 0 OrElse iboa > c_boe.GriNumRig - 1 Then
                iboa = 0
            End If
            c_boe.GriAttivaRiga(iboa)
        Else
            iboa = -1
        End If

    End Sub


    ''' <summary>
    ''' routine di aggiornamento parametri in pagina
    ''' </summary>
    Private Sub CtrAggiornaSezioni(ByVal isez As Integer)
        Dim i As Integer

        ' Each row holds a text description followed by the x,y coordinates of the section's start
        ' and end points.
        c_seca.GriNumRig = g_db.sc2_nro

        For i = 0 To g_db.sc2_nro - 1
            c_seca.GriTitoloRighe(i).Titolo = (i + 1).ToString
            c_seca.GriTitoloRighe(i).Descrizione = (i + 1).ToString
            c_seca.GriValoreStringa(i, 0) = g_db.sc2_desc(i)
            c_seca.GriValoreNumero(i, 1) = g_db.sc2_x0(i)
            c_seca.GriValoreNumero(i, 2) = g_db.sc2_y0(i)
            c_seca.GriValoreNumero(i, 3) = g_db.sc2_x1(i)
            c_seca.GriValoreNumero(i, 4) = g_db.sc2_y1(i)
        Next

        ' An out-of-range isez falls back to row 0, the same as in CtrAggiornaBoe.
        If c_seca.GriNumRig > 0 Then
            If isez < 0 OrElse isez > c_seca.GriNumRig - 1 Then
                isez = 0
            End If
            c_seca.GriAttivaRiga(isez)
        Else
            isez = -1
        End If

    End Sub

    ''' <summary>
    ''' routine di aggiornamento parametri in pagina
    ''' </summary>
    Private Sub CtrAggiornaSel()
        Dim kp As Integer
        Dim ks As Integer

        ' Copies the four stored coordinates of the 2D selection into their numeric fields.
        c_p2d_x0.NumValore = g_db.se2_p2d_x0
        c_p2d_y0.NumValore = g_db.se2_p2d_y0
        c_p2d_x1.NumValore = g_db.se2_p2d_x1
        c_p2d_y1.NumValore = g_db.se2_p2d_y1


        ' se2_l2d_xver and se2_l2d_yver must hold at least se2_l2d_nve(0) entries in row 0.
        c_s2d.GriNumRig = g_db.se2_l2d_nve(0)
        ' Only polyline 0 is shown; row titles are 1-based, so kp = 0 appears as "1".
        For kp = 0 To g_db.se2_l2d_nve(0) - 1
            c_s2d.GriTitoloRighe(kp).Titolo = String.Format("{0}", kp + 1)
            ' The case-insensitive comparison gives English labels only for the code "en". Every
            ' other language code gets Italian labels.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_s2d.GriTitoloRighe(kp).Descrizione = String.Format("Vertex {0}", kp + 1)
            Else
                c_s2d.GriTitoloRighe(kp).Descrizione = String.Format("Vertice {0}", kp + 1)
            End If
            c_s2d.GriValoreNumero(kp, 0) = g_db.se2_l2d_xver(0, kp)
            c_s2d.GriValoreNumero(kp, 1) = g_db.se2_l2d_yver(0, kp)
        Next
        ' se2_a2d_xver and se2_a2d_yver must hold at least se2_a2d_nve(0) entries in row 0.
        c_c2d.GriNumRig = g_db.se2_a2d_nve(0)
        ' Same filling as the polyline grid, for area polygon 0.
        For ks = 0 To g_db.se2_a2d_nve(0) - 1
            c_c2d.GriTitoloRighe(ks).Titolo = String.Format("{0}", ks + 1)
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                c_c2d.GriTitoloRighe(ks).Descrizione = String.Format("Vertex {0}", ks + 1)
            Else
                c_c2d.GriTitoloRighe(ks).Descrizione = String.Format("Vertice {0}", ks + 1)
            End If
            c_c2d.GriValoreNumero(ks, 0) = g_db.se2_a2d_xver(0, ks)
            c_c2d.GriValoreNumero(ks, 1) = g_db.se2_a2d_yver(0, ks)
        Next
    End Sub


    ''' <summary>
    ''' routine di aggiornamento form non in pagina
    ''' </summary>
    Private Sub CtrAggiornaOF(ByVal ownf As Form)

        If m_of_pu3 IsNot Nothing AndAlso m_of_pu3 IsNot ownf Then
        End If
        If m_of_pm3 IsNot Nothing AndAlso m_of_pm3 IsNot ownf Then
        End If
        If m_of_tp3 IsNot Nothing AndAlso m_of_tp3 IsNot ownf Then
        End If
        ' Each open form other than ownf gets OFAggiorna, so the form that caused the change is
        ' not refreshed again. Passing Nothing refreshes every open form.
        If m_of_tra IsNot Nothing AndAlso m_of_tra IsNot ownf Then
            m_of_tra.OFAggiorna()
        End If
        If m_of_bar IsNot Nothing AndAlso m_of_bar IsNot ownf Then
            m_of_bar.OFAggiorna()
        End If
        If m_of_imp IsNot Nothing AndAlso m_of_imp IsNot ownf Then
            m_of_imp.OFAggiorna()
        End If
        If m_of_sez IsNot Nothing AndAlso m_of_sez IsNot ownf Then
            m_of_sez.OFAggiorna()
        End If
        If m_of_pro IsNot Nothing AndAlso m_of_pro IsNot ownf Then
            m_of_pro.OFAggiorna()
        End If
        If m_of_map IsNot Nothing AndAlso m_of_map IsNot ownf Then
            m_of_map.OFAggiorna()
        End If

    End Sub

    ''' <summary>
    ''' routine di disegno in pagina
    ''' </summary>
    Friend Sub CtrDisegnaCad3D(ByVal ott As Boolean)
        Dim opz As OpzDisegno3D

        ' The options are rebuilt on each call, so every redraw uses the current settings.
        opz = CtrOpzDisegno3d()
        CtrDisegnaCad3D(ott, opz)

    End Sub

End Class
