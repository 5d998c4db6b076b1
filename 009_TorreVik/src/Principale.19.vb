' Applies edits to the wall's bracket dimensions (the ESG1_mensF_* fields) and to segment heights,
' and handles clicks, double-clicks and moves on the cad_principale drawing control. Under the
' radio buttons rb_mensF_tipo_0/1, each bracket type keeps its own set of ls, g, h, c and e
' fields. For non-masonry walls the setters keep ls = hSez + g + h, where hSez comes from the
' foundation section. Mouse handlers branch on the modifier keys: Shift runs a temporary
' element/node inspection on the "Temp" layer, Ctrl or Ctrl+Shift arm zoom flags, and a plain
' click goes to the command queue c_cmd_coda and then selects segments, dimensions and bars. The
' ESG1_elev_conc_h array is handled as cumulative heights that increase with the index, and its
' last entry is used as the total height.
Imports MideVan
Imports MideVan03.FunzioniBanali
Imports MideVan2.FemUtl.Utili
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region "ModGeo"
    ''' <summary>
    ''' Sets ls for the bracket type selected by the radio buttons and moves g and h with it;
    ''' negative input is ignored, and for masonry walls nothing changes unless type 0 or 1 is
    ''' checked.
    ''' </summary>
    Public Sub ModGeo_ls(ByVal nuovo As Double)
        If nuovo < 0 Then Exit Sub

        If ESG1_tipo = Tipo_Muro.a_muratura Then

            If rb_mensF_tipo_0.Checked Then ' muro a mensole
                Dim d As Double

                d = nuovo - ESG1_mensF_0_ls

                Dim h, g As Double

                ' The change d is split equally between h and g, but neither step may go below
                ' minus its current value, so h and g stay at or above zero; e.g. ls=100, h=10,
                ' g=30, nuovo=60 gives d=-40, h step -10, g step -20.
                h = Math.Max(0.5 * d, -ESG1_mensF_0_h)
                g = Math.Max(0.5 * d, -ESG1_mensF_0_g)

                ' ls grows by the two clamped steps, not to nuovo, so when a clamp applies the
                ' result differs from the request (the example above ends at ls=70, not 60).
                ESG1_mensF_0_ls = ESG1_mensF_0_ls + h + g
                ESG1_mensF_0_g = ESG1_mensF_0_g + g
                ESG1_mensF_0_h = ESG1_mensF_0_h + h

            ElseIf rb_mensF_tipo_1.Checked Then ' muro a semi mensole a tronco
                Dim d As Double

                d = nuovo - ESG1_mensF_1_ls

                Dim h, g As Double

                h = Math.Max(0.5 * d, -ESG1_mensF_1_h)
                g = Math.Max(0.5 * d, -ESG1_mensF_1_g)

                ESG1_mensF_1_ls = ESG1_mensF_1_ls + h + g
                ESG1_mensF_1_g = ESG1_mensF_1_g + g
                ESG1_mensF_1_h = ESG1_mensF_1_h + h
            End If

        Else
            'DIMENSIONI GEOMETRICHE TRAPEZI
            Dim hSez As Double
            Dim fond As Integer
            ' The lower section pointer of the last segment gives the section whose vertical
            ' extent is hSez, the part of ls taken by that section.
            fond = ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1)
            hSez = se2_ymaG(fond) - se2_ymiG(fond)
            'MENSOLA FERRO
            If rb_mensF_tipo_0.Checked Then 'muro a mensole
                Dim deltals As Double
                ' ls takes the new value and g absorbs the whole change, so h = ls - hSez - g
                ' comes out unchanged; e.g. ls=100, hSez=40, g=30 (h=30), nuovo=120 gives g=50,
                ' h=30.
                deltals = nuovo - ESG1_mensF_0_ls
                ESG1_mensF_0_ls = nuovo
                ESG1_mensF_0_g = ESG1_mensF_0_g + deltals
                ESG1_mensF_0_h = ESG1_mensF_0_ls - hSez - ESG1_mensF_0_g
            ElseIf rb_mensF_tipo_1.Checked Then 'muro a semi mensole a tronco
                Dim deltals As Double
                deltals = nuovo - ESG1_mensF_1_ls
                ESG1_mensF_1_ls = nuovo
                ESG1_mensF_1_g = ESG1_mensF_1_g + deltals
                ESG1_mensF_1_h = ESG1_mensF_1_ls - hSez - ESG1_mensF_1_g
            Else 'idrau
                Dim deltals As Double
                deltals = nuovo - ESG1_mensF_2_ls
                ESG1_mensF_2_ls = nuovo
                ESG1_mensF_2_g = ESG1_mensF_2_g + deltals
                ESG1_mensF_2_h = ESG1_mensF_2_ls - hSez - ESG1_mensF_2_g
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stores the new c value of the selected type; negative values are ignored, and type 2 takes
    ''' it whenever neither type 0 nor type 1 is checked.
    ''' </summary>
    Public Sub ModGeo_sm(ByVal nuovo As Double)
        If nuovo < 0 Then Exit Sub
        If rb_mensF_tipo_0.Checked Then
            ESG1_mensF_0_c = nuovo
        ElseIf rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_c = nuovo
        Else
            ESG1_mensF_2_c = nuovo
        End If
    End Sub
    ''' <summary>
    ''' Negative values are ignored; with rb_mensF_tipo_0 checked no field changes, otherwise type 1
    ''' or type 2 stores e.
    ''' </summary>
    Public Sub ModGeo_sv(ByVal nuovo As Double)
        If nuovo < 0 Then Exit Sub
        If rb_mensF_tipo_0.Checked Then
        ElseIf rb_mensF_tipo_1.Checked Then
            ESG1_mensF_1_e = nuovo
        Else
            ESG1_mensF_2_e = nuovo
        End If
    End Sub
    ''' <summary>
    ''' These three setters write only the type 2 fields and apply no range check, so negative
    ''' values are stored.
    ''' </summary>
    Public Sub ModGeo_im(ByVal nuovo As Double)
        ESG1_mensF_2_im = nuovo
    End Sub
    Public Sub ModGeo_is(ByVal nuovo As Double)
        ESG1_mensF_2_is = nuovo
    End Sub
    Public Sub ModGeo_iv(ByVal nuovo As Double)
        ESG1_mensF_2_iv = nuovo
    End Sub
    ''' <summary>
    ''' Sets g for the selected type; negative input is ignored.
    ''' </summary>
    Public Sub ModGeo_lm(nuovo As Double)
        If nuovo < 0 Then Exit Sub

        If ESG1_tipo = Tipo_Muro.a_muratura Then
            Dim d As Double = 0
            If rb_mensF_tipo_0.Checked Then
                ' For masonry, g and ls move by the same d, so h stays the same; e.g. g=30,
                ' ls=100, nuovo=50 gives g=50, ls=120.
                d = nuovo - ESG1_mensF_0_g

                ESG1_mensF_0_g = ESG1_mensF_0_g + d
                ESG1_mensF_0_ls = ESG1_mensF_0_ls + d
            ElseIf rb_mensF_tipo_1.Checked Then
                d = nuovo - ESG1_mensF_1_g

                ESG1_mensF_1_g = ESG1_mensF_1_g + d
                ESG1_mensF_1_ls = ESG1_mensF_1_ls + d
            End If

        Else
            'DIMENSIONI GEOMETRICHE TRAPEZI
            Dim hSez As Double
            Dim fond As Integer
            fond = ESG1_elev_punSez_inf(ESG1_elev_conc_num - 1)
            hSez = se2_ymaG(fond) - se2_ymiG(fond)
            'MENSOLA FERRO
            If rb_mensF_tipo_0.Checked Then 'muro a mensole
                ' For other walls ls is kept and h is recomputed from ls = hSez + g + h, so
                ' raising g lowers h by the same amount, and h can go negative.
                ESG1_mensF_0_g = nuovo
                ESG1_mensF_0_h = ESG1_mensF_0_ls - hSez - ESG1_mensF_0_g
            ElseIf rb_mensF_tipo_1.Checked Then 'muro a semi mensole a tronco
                ESG1_mensF_1_g = nuovo
                ESG1_mensF_1_h = ESG1_mensF_1_ls - hSez - ESG1_mensF_1_g
            Else 'idrau
                ESG1_mensF_2_g = nuovo
                ESG1_mensF_2_h = ESG1_mensF_2_ls - hSez - ESG1_mensF_2_g
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the cumulative height of segment m_icon only if it stays at least 4 above the previous
    ''' height (or at least 4 for the first segment) and at least 4 below the next one; e.g.
    ''' neighbours 100 and 200 allow 104 to 196.
    ''' </summary>
    Public Sub ModGeo_hctot(nuovo As Double)
        If m_icon = 0 Then
            If nuovo < 4 Then Exit Sub
        Else
            If nuovo < ESG1_elev_conc_h(m_icon - 1) + 4 Then Exit Sub
        End If


        If m_icon < ESG1_elev_conc_num - 1 Then
            If nuovo > ESG1_elev_conc_h(m_icon + 1) - 4 Then Exit Sub
        End If
        ESG1_elev_conc_h(m_icon) = nuovo
    End Sub
    ''' <summary>
    ''' Uses f_icon, the segment index filled by dimension selection, not m_icon.
    ''' </summary>
    Public Sub ModGeo_hc(nuovo As Double)
        RidefinisciAltezzaConcio(nuovo, f_icon)
    End Sub
#End Region

    ''' <summary>
    ''' Orders the two corners so the window passed on has min before max on each axis, whatever way
    ''' the user dragged.
    ''' </summary>
    Public Sub ZoomFinestra(p1 As G2dPunto, p2 As G2dPunto)
        Dim new_xmin As Double = Math.Min(p1.x, p2.x)
        Dim new_xmax As Double = Math.Max(p1.x, p2.x)
        Dim new_ymin As Double = Math.Min(p1.y, p2.y)
        Dim new_ymax As Double = Math.Max(p1.y, p2.y)

        cad_principale.CadVistaFinestra(new_xmin, new_ymin, new_xmax, new_ymax)
    End Sub
    Public Sub ZoomFinestraInversa(p1 As Point, p2 As Point)
        Dim p1_x As Integer = Math.Min(p1.X, p2.X)
        Dim p1_y As Integer = Math.Max(p1.X, p2.X)
        Dim p2_x As Integer = Math.Max(p1.Y, p2.Y)
        Dim p2_y As Integer = Math.Min(p1.Y, p2.Y)

        ' The call receives, in this order, min X, max Y, max X and min Y of the two screen
        ' points.
        cad_principale.CadVistaOttimizza(p1_x, p2_x, p1_y, p2_y)
    End Sub

    Public Sub MisuraDistanza(p0 As G2dPunto, p1 As G2dPunto)
        Dim d2 As Double

        d2 = G2d.DistanzaPuntoPunto2(p0, p1)

        ' Coincident points (squared distance zero) show nothing, and the square root is taken
        ' only after this check.
        If d2 <= 0 Then Exit Sub

        Dim distanza As Double

        distanza = Math.Sqrt(d2)

        cad_principale.CadLivelli.Attiva("Temporaneo")
        cad_principale.CadStili.AttivaStileTratto("Predefinito")

        Dim st1 As CadStileTratto

        st1 = cad_principale.CadStili.AggiungiStileTratto(2, True)
        st1.Tratto.Spessore = 0.5

        ' The segment is drawn semi-transparent (alpha 120) on the "Temporaneo" layer and is
        ' visible only while the message box is open, since the layer is emptied after the box
        ' closes.
        cad_principale.CadAggiungiSegmento(p0, p1, "", Color.FromArgb(120, 0, 0, 200))

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MessageBox.Show(String.Format("Distance = {0:N1} cm", distanza), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            MessageBox.Show(String.Format("Distance = {0:N1} cm", distanza), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(String.Format("Distanza = {0:N1} cm", distanza), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        cad_principale.CadSvuotaLivelloAttivo()

    End Sub
    Public Sub MisuraArea(ip As G2dInsPunti)
        Dim p As New G2dPoligono(ip.Numero)
        Dim i As Integer
        For i = 0 To ip.Numero - 1
            p(i) = ip.Punto(i)
        Next

        ' The divisor turns squared centimetres into the square metres the label shows, e.g. a 200
        ' by 150 polygon gives 3.00; Math.Abs keeps the shown value non-negative whatever sign
        ' Area returns.
        Dim a As Double = p.Area / 10000

        a = Math.Abs(a)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            MessageBox.Show(String.Format("Area = {0:N2} mq", a), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            MessageBox.Show(String.Format("Surface = {0:N2} mq", a), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show(String.Format("Area = {0:N2} mq", a), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '
    '
    '  EVENTI
    '
    '
    Private Sub cms_annulla_Click(sender As System.Object, e As System.EventArgs) Handles cm_funzAnnulla.Click
        FunzAnnulla()
    End Sub

    ''' <summary>
    ''' Any click first clears CheckBox3, then records zoom requests before the Shift or normal
    ''' handling below.
    ''' </summary>
    Private Sub cad_principale_ISCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles cad_principale.ISCadMouseClick

        If CheckBox3.Checked Then CheckBox3.Checked = False

        ' Ctrl+Shift with the left button arms zoom-out and Ctrl alone arms zoom-in, each storing
        ' the pixel position; the move handler keeps these positions updated while the flags are
        ' set.
        If (Control.ModifierKeys And (Keys.Shift Or Keys.Control)) = (Keys.Shift Or Keys.Control) Then
            If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
                timer_zoom_meno = True
                timer_zoom_meno_X = e.PuntoMouse.X
                timer_zoom_meno_Y = e.PuntoMouse.Y
            End If
        ElseIf (Control.ModifierKeys And Keys.Control) = Keys.Control AndAlso Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
            timer_zoom_piu = True
            timer_zoom_piu_X = e.PuntoMouse.X
            timer_zoom_piu_Y = e.PuntoMouse.Y
        End If


        ' The test needs Shift alone, so a Ctrl or Ctrl+Shift click falls through to the normal
        ' handling below.
        If Control.ModifierKeys = Keys.Shift Then

            Dim info As String = String.Empty
            Dim sh As String = String.Empty
            Dim tipo As String = String.Empty
            Dim punsh As String = String.Empty
            Dim asta As String = String.Empty
            Dim pun As Integer
            Dim info_p As G2dPunto

            cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, info, sh, tipo, info_p)
            ' The search result carries "iasta=<n>" when the mouse is over a finite-element bar,
            ' and n indexes fem_ast.
            If EstraiStringaDaTesto(sh, "iasta", asta, "=") Then

                pun = Integer.Parse(asta)

                Dim f1 As G2dPunto
                Dim f2 As G2dPunto
                f1 = New G2dPunto(e.PuntoReale.x, e.PuntoReale.y)
                ' Columns 0 and 1 of fem_ast are the bar's two end nodes, and columns 0 and 1 of
                ' fem_nod are a node's x and y.
                f2 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(pun, 0), 0), _
                                  f2d.fem_nod(f2d.fem_ast(pun, 0), 1))

                Dim f3 As G2dPunto
                f3 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(pun, 1), 0), _
                                       f2d.fem_nod(f2d.fem_ast(pun, 1), 1))
                Dim f_medio As G2dPunto
                f_medio = G2d.PuntoMedio(f2, f3, 0.5)

                ' Repainting is suspended while the "Temp" layer is emptied and refilled, and it
                ' is resumed before the message box appears.
                cad_principale.CadSospendiDisegno = True

                cad_principale.CadLivelli.Attiva("Temp")

                cad_principale.CadSvuotaLivelloAttivo()

                cad_principale.CadStili.AttivaStileRetino(0)
                cad_principale.CadStili.AttivaStileTratto(0)


                cad_principale.CadAggiungiCerchio(f1, 2.0, "", Color.Red)

                ' A click within opz_trappola of an end node reports that node and checks f2
                ' first; otherwise the whole bar and its midpoint are highlighted and bar
                ' information is reported.
                If G2d.DistanzaPuntoPunto(f1, f2) < opz_trappola Then
                    ' vicino col f2
                    cad_principale.CadAggiungiCerchio(f2, 3.0, "", Color.Lime)
                    punsh = InfoNodo_(f2d, f2d.fem_ast(pun, 0), vbCr)


                ElseIf G2d.DistanzaPuntoPunto(f1, f3) < opz_trappola Then
                    ' vicino col f3
                    cad_principale.CadAggiungiCerchio(f3, 3.0, "", Color.Lime)
                    punsh = InfoNodo_(f2d, f2d.fem_ast(pun, 1), vbCr)
                Else
                    cad_principale.CadAggiungiCerchio(f2, 3.0, "", Color.Lime)
                    cad_principale.CadAggiungiCerchio(f3, 3.0, "", Color.Lime)
                    cad_principale.CadAggiungiSegmento(f2, f3, "", Color.Lime)
                    cad_principale.CadAggiungiCerchio(f_medio, 1.0, "", Color.PowderBlue)

                    punsh = InfoAsta_(f2d, pun, vbCr)
                End If

                cad_principale.CadSospendiDisegno = False
                MessageBox.Show(punsh, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' The highlight is cleared once the box closes, and Exit Sub skips the normal
                ' click handling.
                cad_principale.CadSvuotaLivelloAttivo()
                Exit Sub

            End If

        Else

            If Not of_Menu_Vis Is Nothing Then
                If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
                    Dim ht As Double
                    Dim hz As Integer

                    ht = 0
                    ' With the visibility menu open, a left click sets its track bar from the
                    ' click height; e.g. total height 400 and y=-100 give hz=25 and track value
                    ' 75, and points above y=0 clamp to 100.
                    hz = (ht - e.PuntoReale.y) / ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * 100

                    hz = Math.Min(hz, 100)
                    hz = Math.Max(hz, 0)

                    of_Menu_Vis.TrackBar1.Value = 100 - hz

                    Exit Sub
                End If
            End If


            ' comportamento standard
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.DatiCadMouseClick(sender, e)
            Else
                'se non sono in procedure automatiche controlla lo spostamento dei nodi
                Dim pc As New G2dPunto
                ' With no command running, a click near drawing nodes locks them and starts a
                ' node-move command from the snapped point pc.
                pc = cad_principale.CadNodiBlocca(e.PuntoReale)
                If cad_principale.CadNodiBloccati > 0 Then
                    c_cmd_coda.Avvia(New AppComandiStandard.CadSpostaNodi(cad_principale, pc.x, pc.y))
                End If
            End If

            ' The click also selects the segment under the point, records it in f_pt and looks up
            ' a dimension, putting its value in the command text box.
            ConcioSelezionato(e.PuntoReale.x, e.PuntoReale.y)

            f_pt.x = e.PuntoReale.x
            f_pt.y = e.PuntoReale.y

            Dim q_info As String = String.Empty
            Dim q_sh As String = String.Empty
            Dim q_tipo As String = String.Empty
            Dim q_p As G2dPunto
            cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, q_info, q_sh, q_tipo, q_p)
            SelezQuota(q_sh, 0, f_q_nom, f_q_p.x, f_q_p.y, f_q_val, f_icon)
            txt_valoreComando.Text = f_q_val.ToString

            SelezFerro(q_sh, 0, "", 0)

            ' A selected bar (fe_selezionato >= 0) forces a full redraw and refreshes the bar menu
            ' if it is open.
            If fe_selezionato >= 0 Then
                RidisegnaTutto()
                If Not of_Menu_Ferro Is Nothing Then
                    of_Menu_Ferro.AggiornaValori(fe_selezionato)
                End If
            End If

            FunzMouseClick(e)
        End If

    End Sub
    ''' <summary>
    ''' Double-click saves a backup first, selects a dimension and a bar, and when a bar segment is
    ''' hit starts editing that segment's length in the command box.
    ''' </summary>
    Private Sub cad_principale_ISCadMouseDoubleClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles cad_principale.ISCadMouseDoubleClick

        Dim info As String = String.Empty
        Dim info_sh As String = String.Empty
        If f_funatt <> NumeroFunzione.Nessuna Then
        End If

        BackUpCrea()

        cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, info, info_sh)

        ' Mode 0 is used only in dimension-info mode; otherwise mode 1 is used and f_q_val is
        ' drawn as selected text.
        If f_funatt = NumeroFunzione.Info_Quote Then
            SelezQuota(info_sh, 0, f_str, 0, 0, 0, 0)
        Else
            SelezQuota(info_sh, 1, f_str, 0, 0, 0, 0)
            DisegnaTestoSeleizonato(f_q_val.ToString)
        End If

        SelezFerro(info_sh, 1, "", 0)
        Dim ferinf As String
        ferinf = ""

        Dim fer As Integer
        Dim v1 As Integer
        Dim v2 As Integer

        ' SelezFerro_mod returns the bar index and the two vertex indices of the hit segment, and
        ' fer >= 0 means a bar was hit.
        SelezFerro_mod(info_sh, fer, v1, v2)

        If fer >= 0 Then

            FunzAvvia(NumeroFunzione.Modifica_Lunghezza_Ferro)

            lb_comando.Visible = True
            txt_valoreComando.Visible = True

            txt_valoreComando.Focus()
            txt_valoreComando.SelectAll()
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                stb_azione_c.Text = ("Enter the new length...")
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                stb_azione_c.Text = ("Entrez la nouvelle longueur...")
            Else
                stb_azione_c.Text = ("Inserire la nuova lunghezza...")
            End If

            ' The bar, its vertex indices and the click point are kept in the f_modfer_* fields
            ' for later use of the entered length.
            f_modfer_punfor = fer
            f_modfer_v1 = v1
            f_modfer_v2 = v2
            f_modfer_xt = e.PuntoReale.x
            f_modfer_yt = e.PuntoReale.y

            Dim f1 As G3dPunto
            Dim f2 As G3dPunto
            f1 = New G3dPunto
            f2 = New G3dPunto

            f1.x = fe1_Xfor(f_modfer_punfor, f_modfer_v1)
            f1.y = fe1_Yfor(f_modfer_punfor, f_modfer_v1)
            f1.z = fe1_Zfor(f_modfer_punfor, f_modfer_v1)

            f2.x = fe1_Xfor(f_modfer_punfor, f_modfer_v2)
            f2.y = fe1_Yfor(f_modfer_punfor, f_modfer_v2)
            f2.z = fe1_Zfor(f_modfer_punfor, f_modfer_v2)

            Dim l As Double
            ' The current length is the 3D distance between the two vertices, rounded to one
            ' decimal, and it prefills the command box.
            l = Math.Round(G3d.DistanzaPuntoPunto(f1, f2), 1)

            txt_valoreComando.Text = l.ToString
            txt_valoreComando.SelectAll()
            Quota_Modificata(New G2dPunto(f_modfer_xt, f_modfer_yt), l.ToString)

        End If


    End Sub
    ''' <summary>
    ''' Mouse move keeps zoom positions current, shows a live bar/node highlight with Shift, drags
    ''' the visibility track bar, or forwards the move and updates the coordinate readouts.
    ''' </summary>
    Private Sub cad_principale_ISCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles cad_principale.ISCadMouseMove

        Dim tx As String
        Dim ty As String

        If timer_zoom_piu = True Then
            timer_zoom_piu_X = e.PuntoMouse.X
            timer_zoom_piu_Y = e.PuntoMouse.Y
        End If

        If timer_zoom_meno = True Then
            timer_zoom_meno_X = e.PuntoMouse.X
            timer_zoom_meno_Y = e.PuntoMouse.Y
        End If

        If Control.ModifierKeys = Keys.Shift Then

            Dim sh As String = String.Empty
            Dim tipo As String = String.Empty
            Dim punsh As String = String.Empty
            Dim asta As String = ""
            Dim pun As Integer
            Dim info_p As G2dPunto

            ' The arguments are ordered differently from the click handler, so tipo here takes the
            ' same output position the click handler calls sh, where the "iasta" key is read.
            cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, sh, tipo, punsh, info_p)
            If EstraiStringaDaTesto(tipo, "iasta", asta, "=") Then

                pun = Integer.Parse(asta)

                ' An index of -1 means there is no bar to highlight.
                If pun = -1 Then Exit Sub

                Dim f1 As G2dPunto
                Dim f2 As G2dPunto
                f1 = New G2dPunto(e.PuntoReale.x, e.PuntoReale.y)
                f2 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(pun, 0), 0), _
                                  f2d.fem_nod(f2d.fem_ast(pun, 0), 1))
                Dim f3 As G2dPunto
                f3 = New G2dPunto(f2d.fem_nod(f2d.fem_ast(pun, 1), 0), _
                                  f2d.fem_nod(f2d.fem_ast(pun, 1), 1))
                Dim f_medio As G2dPunto
                f_medio = G2d.PuntoMedio(f2, f3, 0.5)

                cad_principale.CadSospendiDisegno = True

                cad_principale.CadLivelli.Attiva("Temp")

                ' The layer is emptied on each move, so only the latest highlight stays on screen.
                cad_principale.CadSvuotaLivelloAttivo()

                cad_principale.CadStili.AttivaStileRetino(0)
                cad_principale.CadStili.AttivaStileTratto(0)

                If G2d.DistanzaPuntoPunto(f1, f2) < opz_trappola Then
                    cad_principale.CadAggiungiCerchio(f2, 3.0, tipo, Color.Lime)
                    cad_principale.CadAggiungiSegmento(f2, f3, tipo, Color.Lime)
                ElseIf G2d.DistanzaPuntoPunto(f1, f3) < opz_trappola Then
                    cad_principale.CadAggiungiCerchio(f3, 3.0, tipo, Color.Lime)
                    cad_principale.CadAggiungiSegmento(f2, f3, tipo, Color.Lime)
                Else
                    ' vicino a f_medio
                    cad_principale.CadAggiungiCerchio(f_medio, 1.0, tipo, Color.PowderBlue)
                End If
                ' The bar segment is always drawn here, so near an end node it is added twice.
                cad_principale.CadAggiungiSegmento(f2, f3, tipo, Color.Lime)

                cad_principale.CadAggiungiCerchio(f1, 2.0, tipo, Color.Red)

                cad_principale.CadSospendiDisegno = False
            End If
        Else

            If Not of_Menu_Vis Is Nothing Then
                If Control.MouseButtons = Windows.Forms.MouseButtons.Left Then
                    Dim ht As Double
                    Dim hz As Integer

                    ' Same percentage rule as the click handler: the height below y=0 over the
                    ' total height, clamped to 0..100.
                    ht = -e.PuntoReale.y
                    hz = ht / ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * 100

                    hz = Math.Min(hz, 100)
                    hz = Math.Max(hz, 0)

                    of_Menu_Vis.TrackBar1.Value = 100 - hz

                    Exit Sub
                End If
            End If

            ' comportamento standard
            c_cmd_coda.DatiCadMouseMove(sender, e)

            ' The vertical drawing axis is shown to the user as z.
            tx = String.Format("x: {0:N2}", e.PuntoReale.x)
            ty = String.Format("z: {0:N2}", e.PuntoReale.y)
            stb_coordx.Text = tx
            stb_coordy.Text = ty

            ' With no active function the move stops after the command queue and the readouts, so
            ' FunzMouseMove runs only while a function is active.
            If f_funatt = NumeroFunzione.Nessuna Then
                ' ipotesi sel quote 
                Exit Sub
            End If
            FunzMouseMove(e)

        End If

    End Sub
    Private Sub OttimizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OttimizzaToolStripMenuItem.Click
        cad_principale.CadVistaOttimizza()
    End Sub


    '
    '
    '  PROCEDURE
    '
    '
    Public Sub ConcioSelezionato(pc_x As Double, pc_y As Double, Optional ByRef concio As Boolean = False)
        Dim c As Integer
        Dim cont() As G2dPunto
        ' Finds the candidate segment from the height alone, and the contour test below confirms
        ' the point lies inside it.
        c = co3_concio_da_z_(pc_y, 0)

        If c < 0 Then
            concio = False
            Exit Sub
        End If

        cont = dis_contorno_concio_(c)

        If New G2dPoligono(cont).Contiene(New G2dPunto(pc_x, pc_y)) Then
            concio = True
            m_icon = c
            ' Setting SelectedIndex to a different value raises the combo box's
            ' SelectedIndexChanged event.
            cb_conci.SelectedIndex = m_icon
        Else
            concio = False
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored grid origin and steps to the drawing control's snap grid.
    ''' </summary>
    Public Sub ImpostaGriglia()
        Dim pu As New G2dPunto(cad_gri_oX, cad_gri_oY)

        cad_principale.CadTrappolaGrigliaOrigine = pu
        cad_principale.CadTrappolaGrigliaPassoX = cad_gri_dX
        cad_principale.CadTrappolaGrigliaPassoY = cad_gri_dY
    End Sub

    Private Sub SpaccaConcioAQuotaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpaccaConcioAQuotaToolStripMenuItem1.Click
        ' Only starts the split function, and the later clicks are handled through FunzMouseClick.
        FunzAvvia(NumeroFunzione.Spacca_Concio)
    End Sub
End Class
