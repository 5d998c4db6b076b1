' Gives live feedback while the user is picking points for an interactive CAD command on the main
' form, and ends or cancels that command. FunzMouseMove reads the active command from f_funatt and
' the picked points from f_indat and f_pun. It redraws the view and draws a temporary overlay on
' top: a window rectangle, a pan line, a distance label, an area polygon, a moved bar outline or
' shifted DXF segments. FunzChiudi applies the command from its picked points, then records it
' through RicordaUltimaFunz and resets the form. FunzAnnulla abandons the command instead. Both
' set f_funatt back to Nessuna, so later mouse moves draw nothing until another command starts.
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

#Region " Variabili generali "
#End Region

    ''' <summary>
    ''' Called for each mouse move over the CAD control. Most branches first call CadFormRidisegna
    ''' to wipe the previous frame's overlay, then draw the new one straight onto the form surface.
    ''' These overlays are not added to the drawing model. Each branch creates its own pens and
    ''' fonts and disposes them before leaving.
    ''' </summary>
    Private Sub FunzMouseMove(ByVal e As CtrMiniCad.ISCadMouseEventArgs)
        ' Returns at once when no command is active, so plain cursor movement costs no redraw.
        If f_funatt = NumeroFunzione.Nessuna Then Exit Sub

        Select Case f_funatt
            Case NumeroFunzione.Zoom_Finestra, NumeroFunzione.Zoom_Finestra_Inversa
                '------------------- Zoom Finestra -------------------
                cad_principale.CadFormRidisegna()

                ' The rectangle needs a first corner, so nothing is drawn until one point has been
                ' picked. It then stretches from that corner, converted from real to screen
                ' coordinates, to the current cursor position.
                If f_indat > 0 Then
                    Dim pe As Pen
                    pe = New Pen(Color.Black, 2.0F)
                    pe.DashStyle = Drawing2D.DashStyle.Dash
                    pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)
                    cad_principale.CadFormRettangolo(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), e.PuntoMouse, pe)
                    pe.Dispose()
                End If

            ' Pan preview: a dashed arrow from the first picked point to the cursor. Unlike the
            ' other branches, it only redraws once a point exists.
            Case NumeroFunzione.Sposta
                '------------------- Sposta -------------------
                If f_indat > 0 Then
                    Dim pe As Pen

                    cad_principale.CadFormRidisegna()

                    pe = New Pen(Color.Black, 2.0F)
                    pe.DashStyle = Drawing2D.DashStyle.Dash
                    pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)
                    cad_principale.CadFormLinea(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), e.PuntoMouse, pe)
                    pe.Dispose()
                End If

            ' Shows a dashed arrow with its real-world length written at its middle.
            Case NumeroFunzione.Misura_Distanza
                '------------------- Misura Distanza -------------------
                cad_principale.CadFormRidisegna()
                If f_indat > 0 Then
                    Dim dbl As Double
                    '>>> Elemento temporaneo
                    Dim pe As Pen
                    Dim fa As Font
                    Dim st_f As Drawing.StringFormat
                    Dim pcx As Point
                    Dim l_pt As PointF

                    pe = New Pen(Color.Black, 2.0F)
                    fa = New Font("Arial", 7.0F, FontStyle.Regular, GraphicsUnit.Millimeter)
                    st_f = StringFormat.GenericTypographic

                    pe.DashStyle = Drawing2D.DashStyle.Dash
                    pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)
                    cad_principale.CadFormLinea(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), e.PuntoMouse, pe)
                    pcx = cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y)
                    ' Screen midpoint by integer division, e.g. first point (100,40) and cursor
                    ' (200,90) give (150,65).
                    pcx = New Point((pcx.X + e.PuntoMouse.X) \ 2, (pcx.Y + e.PuntoMouse.Y) \ 2)
                    l_pt = pcx
                    ' The length is computed in real coordinates, not screen pixels, so it does
                    ' not depend on zoom. The "N1" format shows one decimal with culture-dependent
                    ' grouping, e.g. 1234.56 as "1,234.6" under an English culture.
                    dbl = Math.Sqrt(G2d.DistanzaPuntoPunto2(f_pun.Punto(0), e.PuntoReale))
                    cad_principale.CadFormTesto(String.Format("{0:N1}", dbl), fa, Brushes.Blue, l_pt, st_f)
                    '<<< Elemento temporaneo

                    pe.Dispose()
                    fa.Dispose()
                End If
            ' Rubber-band polygon made of all picked vertices plus the cursor position.
            Case NumeroFunzione.Misura_Area
                '------------------- Misura Area -------------------
                cad_principale.CadFormRidisegna()
                If f_indat > 0 Then
                    '>>> Elemento temporaneo
                    Dim pe As Pen
                    Dim l_pv As Point()
                    Dim ii As Integer

                    pe = New Pen(Color.Black, 2.0F)
                    pe.DashStyle = Drawing2D.DashStyle.Dash
                    pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)
                    ' With one picked point a polygon is not possible, so only a line to the
                    ' cursor is shown.
                    If f_indat = 1 Then
                        cad_principale.CadFormLinea(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), e.PuntoMouse, pe)
                    End If

                    ' ReDim gives f_indat+1 slots: indices 0..f_indat-1 hold the picked points and
                    ' the last slot holds the cursor. For example, f_indat=2 gives three vertices.
                    ReDim l_pv(f_indat)
                    For ii = 0 To f_indat - 1
                        l_pv(ii) = cad_principale.CadPuntoFormDaReale(f_pun.Punto(ii).x, f_pun.Punto(ii).y)
                    Next

                    l_pv(f_indat) = e.PuntoMouse

                    ' A filled polygon is drawn only when there are at least three vertices,
                    ' meaning two picked points plus the cursor.
                    If f_indat > 1 Then
                        cad_principale.CadFormPoligono(l_pv, pe, Brushes.LightBlue)
                    End If

                    ''<<< Elemento temporaneo

                    pe.Dispose()
                End If
            ' Moving a bar along one axis has no mouse preview here.
            Case NumeroFunzione.Sposta_Ferro_X, NumeroFunzione.Sposta_Ferro_Z

            ' Previews moving the bar at index f_modfer_punfor. The bar's shape is drawn in cyan
            ' at its new position, with the offset shown as text above the cursor.
            Case NumeroFunzione.Sposta_Ferro
                '------------------- Sposta Ferro -------------------
                If f_indat > 0 Then
                    '>>> Elemento temporaneo
                    Dim pe As Pen
                    Dim pe_verde As Pen
                    Dim fa As Font
                    Dim fa_p As Font
                    Dim tx As String
                    Dim spo_x As Double
                    Dim spo_z As Double
                    Dim l_pivv As Point()
                    Dim ii As Integer
                    Dim pt As G2dPunto

                    cad_principale.CadFormRidisegna()

                    pe = New Pen(Color.Black, 2.0F)
                    pe.DashStyle = Drawing2D.DashStyle.Dash
                    pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)

                    pe_verde = New Pen(Color.Cyan, 3.0F)
                    pe_verde.DashStyle = Drawing2D.DashStyle.Dash
                    pe_verde.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)

                    fa_p = New Font("Arial", 4.0F, FontStyle.Regular, GraphicsUnit.Millimeter)
                    fa = New Font("Arial", 5.0F, FontStyle.Regular, GraphicsUnit.Millimeter)

                    cad_principale.CadFormLinea(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), e.PuntoMouse, pe)

                    ' The offset is in real units, with the drawing's y axis used as Z.
                    spo_x = e.PuntoReale.x - f_pun.Punto(0).x
                    spo_z = e.PuntoReale.y - f_pun.Punto(0).y

                    tx = ""
                    ' The upper label shows the raw offset rounded to one decimal, before it is
                    ' snapped to the step.
                    tx = "(X=" & Math.Round(spo_x, 1).ToString & ",Z=" & Math.Round(spo_z, 1).ToString & ")"

                    ' Snaps each offset to a multiple of its step. For example, 23.7 with a step
                    ' of 5 gives Round(4.74)=5, so 25. Math.Round rounds halves to even by
                    ' default, so 12.5 with step 5 gives Round(2.5)=2, so 10. This is the same
                    ' rounding FunzChiudi applies, so the preview matches the final move.
                    spo_x = Math.Round(spo_x / opz_dx_spost) * opz_dx_spost
                    spo_z = Math.Round(spo_z / opz_dz_spost) * opz_dz_spost

                    Dim tx_sx As String
                    tx_sx = ""
                    tx_sx = "X=" & spo_x.ToString & ",Z=" & spo_z.ToString

                    ' Builds one screen point for each of the bar's fe1_nrover vertices, each
                    ' shifted by the snapped offset.
                    ReDim l_pivv(fe1_nrover(f_modfer_punfor) - 1)
                    For ii = 0 To fe1_nrover(f_modfer_punfor) - 1
                        pt = New G2dPunto(fe1_Xfor(f_modfer_punfor, ii) + spo_x, fe1_Zfor(f_modfer_punfor, ii) + spo_z)
                        l_pivv(ii) = cad_principale.CadPuntoFormDaReale(pt.x, pt.y)
                    Next
                    cad_principale.CadFormPoliLinea(l_pivv, pe_verde)
                    ' The raw label sits 50 pixels above the cursor and the snapped label 30
                    ' pixels above it.
                    cad_principale.CadFormTesto(tx, fa_p, Brushes.Black, New PointF(e.PuntoMouse.X, e.PuntoMouse.Y - 50))
                    cad_principale.CadFormTesto(tx_sx, fa, Brushes.Black, New PointF(e.PuntoMouse.X, e.PuntoMouse.Y - 30))

                    pe.Dispose()
                    pe_verde.Dispose()
                    fa_p.Dispose()
                    fa.Dispose()
                    '<<< Elemento temporaneo
                End If

            ' Drags the loaded DXF segments so that the first segment's start point follows the
            ' cursor. This branch redraws on every move, even before any point is picked.
            Case NumeroFunzione.Sposta_Dxf
                '------------------- Sposta Dxf -------------------
                cad_principale.CadFormRidisegna()

                '>>> Elemento temporaneo
                Dim pe As Pen

                pe = New Pen(Color.Black, 1.0F)
                pe.DashStyle = Drawing2D.DashStyle.Dash
                pe.SetLineCap(Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.DashCap.Flat)


                ' Static locals keep their values across calls for the life of this form instance.
                ' The origin is taken from the first segment's start point each time this branch
                ' runs with segments, so a newly loaded drawing uses its own origin. If there are
                ' no segments, the origin keeps its last value and first still becomes False.
                Static ox As Double = 0
                Static oz As Double = 0
                Static first As Boolean = True


                ' Recomputes the origin only when segments exist. The first call with no segments
                ' just clears the flag.
                If first OrElse dxfl.Segmenti2D.Count > 0 Then
                    If dxfl.Segmenti2D.Count > 0 Then
                        ox = dxfl.Segmenti2D(0).p0.x
                        oz = dxfl.Segmenti2D(0).p0.y
                    End If

                    first = False
                End If

                Dim p0_x As Double
                Dim p0_z As Double
                Dim p1_x As Double
                Dim p1_z As Double
                Dim pl As New G2dPolilinea
                Dim cx As Integer


                If dxfl.Segmenti2D.Count > 0 Then
                    For cx = 0 To dxfl.Segmenti2D.Count - 1
                        ' Each endpoint is moved by the same real-space offset between the cursor
                        ' and the origin, so the whole drawing moves rigidly.
                        p0_x = dxfl.Segmenti2D(cx).p0.x + (e.PuntoReale.x - ox)
                        p0_z = dxfl.Segmenti2D(cx).p0.y + (e.PuntoReale.y - oz)
                        p1_x = dxfl.Segmenti2D(cx).p1.x + (e.PuntoReale.x - ox)
                        p1_z = dxfl.Segmenti2D(cx).p1.y + (e.PuntoReale.y - oz)
                        cad_principale.CadFormLinea(cad_principale.CadPuntoFormDaReale(p0_x, p0_z), cad_principale.CadPuntoFormDaReale(p1_x, p1_z), pe)
                    Next
                End If
                pe.Dispose()


        End Select
    End Sub


    ''' <summary>
    ''' Cancels the active command without applying it. It resets cursors, snapping, temporary
    ''' values, status text and command input controls, then clears any selected bar.
    ''' </summary>
    Friend Sub FunzAnnulla()

        Me.Cursor = Cursors.Default
        Me.cad_principale.Cursor = Cursors.Default
        ' Snapping follows the grid checkbox again, in case a command changed it.
        If cb_griglia.Checked Then
            cad_principale.CadTrappolaAttiva = True
        Else
            cad_principale.CadTrappolaAttiva = False
        End If


        AzzeraVariabiliTemporanee()

        f_q_nom = ""
        f_funatt = NumeroFunzione.Nessuna
        ' Case-insensitive language check. Any code other than "en" or "fr" falls back to Italian
        ' text.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stb_comando_c.Text = "No active command"
            stb_azione_c.Text = "Select a new Function."
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            stb_comando_c.Text = "Aucune commande active"
            stb_azione_c.Text = "Sélectionnez une nouvelle Fonction"
        Else
            stb_comando_c.Text = "Nessun comando attivo"
            stb_azione_c.Text = "Selezionare una nuova funzione."
        End If
        cad_principale.CadFormRidisegna()

        ' Clears the "TempTXT" layer. That layer stays active afterwards.
        cad_principale.CadLivelli.Attiva("TempTXT")
        cad_principale.CadSvuotaLivelloAttivo()
        stb_comando_c.Image = Nothing

        stb_azione_c.Image = Nothing


        lb_comando.Visible = False
        txt_valoreComando.Visible = False
        cmb_comando.Visible = False
        cmb_comando_ancoraggio.Visible = False
        AggiornaComboSez()

        AssegnaValoriConcio(m_icon)
        cad_principale.Focus()

        ' A selected bar index of -1 means nothing is selected. Clearing a selection also closes
        ' the bar menu if it is open and redraws everything.
        If fe_selezionato >= 0 Then
            fe_selezionato = -1
            If of_Menu_Ferro IsNot Nothing Then
                Me.of_Menu_Ferro.Close()
            End If
            RidisegnaTutto()
        End If

        lb_aspetta.Visible = False
        ' Turns drawing back on and stops both zoom timer flags, so a cancel made during a wait or
        ' a zoom does not leave the view frozen.
        cad_principale.CadSospendiDisegno = False

        timer_zoom_piu = False
        timer_zoom_meno = False

    End Sub

    ''' <summary>
    ''' Completes the active command using the points gathered in f_pun. It then runs the same
    ''' shared reset as FunzAnnulla and also remembers the command as the last one used.
    ''' </summary>
    Friend Sub FunzChiudi()
        Dim sc As Point
        Dim fc As Point

        Me.Cursor = Cursors.Default
        Me.cad_principale.Cursor = Cursors.Default

        Select Case f_funatt
            ' Window zoom receives real coordinates, while the inverse zoom below receives screen
            ' coordinates. Both act only when exactly two points were picked.
            Case NumeroFunzione.Zoom_Finestra
                If f_pun.Numero = 2 Then
                    ZoomFinestra(f_pun.Punto(0), f_pun.Punto(1))
                End If

            Case NumeroFunzione.Zoom_Finestra_Inversa
                If f_pun.Numero = 2 Then
                    ZoomFinestraInversa(cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y), cad_principale.CadPuntoFormDaReale(f_pun.Punto(1).x, f_pun.Punto(1).y))
                End If

            Case NumeroFunzione.Sposta
                If f_pun.Numero = 2 Then
                    sc = cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y)
                    fc = cad_principale.CadPuntoFormDaReale(f_pun.Punto(1).x, f_pun.Punto(1).y)
                    ' Pans by the screen distance between the two picked points, so the content
                    ' moves the way the user dragged.
                    cad_principale.CadVistaTrasla(fc.X - sc.X, fc.Y - sc.Y)
                End If

            Case NumeroFunzione.Misura_Distanza
                '------------------- Misura Distanza -------------------
                Try
                    MisuraDistanza(f_pun.Punto(0), f_pun.Punto(1))
                    f_pun.Svuota()
                Catch ex As Exception
                End Try

            Case NumeroFunzione.Misura_Area
                '------------------- Misura Area -------------------
                Try
                    Dim ii As Integer
                    Dim l_p As G2dPoligono
                    ' Builds a polygon from every picked point. It is shown filled in
                    ' semi-transparent blue (alpha 120) on the "Temporaneo" layer while MisuraArea
                    ' runs, and is cleared from the layer afterwards.
                    l_p = New G2dPoligono(f_pun.Numero)
                    For ii = 0 To f_pun.Numero - 1
                        l_p.Vertice(ii) = f_pun.Punto(ii)
                    Next
                    cad_principale.CadLivelli.Attiva("Temporaneo")
                    cad_principale.CadStili.AttivaStileRetino(0)
                    cad_principale.CadAggiungiPoligono(l_p, "", Color.FromArgb(120, 0, 0, 200))

                    MisuraArea(f_pun)
                    cad_principale.CadSvuotaLivelloAttivo()


                    f_pun.Svuota()
                Catch ex As Exception
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MessageBox.Show("Invalid number of points.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MessageBox.Show("Nombre de points non valide.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show("Numero punti non valido.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                End Try

            ' These commands need no finishing step here and go straight to the shared reset.
            Case NumeroFunzione.Spacca_Concio, NumeroFunzione.Ridefinisci_Sezione, NumeroFunzione.Allarga_Concio, NumeroFunzione.Allarga_Muro, _
                 NumeroFunzione.Ridefinisci_Fondazione, NumeroFunzione.Ridefinisci_Concio, NumeroFunzione.Aggiungi_Punti_Profili, _
                NumeroFunzione.Modifica_Lunghezza_Ferro, NumeroFunzione.Modifica_Diametro_Ferro, _
                 NumeroFunzione.Elimina_Ferro, NumeroFunzione.Elimina_Tratto_Ferro, NumeroFunzione.Sposta_Ferro_X, NumeroFunzione.Sposta_Ferro_Z, _
                 NumeroFunzione.Duplica_Ferro, NumeroFunzione.Specchia_Ferro_orz, NumeroFunzione.Specchia_Ferro_vrt, NumeroFunzione.Copia_Forma_Ferro
                '------------------------------------------------------

            Case NumeroFunzione.Sposta_Ferro
                '------------------- Sposta_Ferro -------------------
                If f_pun.Numero = 2 Then
                    Dim spo_x As Double
                    Dim spo_z As Double
                    Dim ii As Integer
                    ' Takes a backup before the bar's coordinates are changed, so the move can be
                    ' undone.
                    BackUpCrea()

                    sc = cad_principale.CadPuntoFormDaReale(f_pun.Punto(0).x, f_pun.Punto(0).y)
                    fc = cad_principale.CadPuntoFormDaReale(f_pun.Punto(1).x, f_pun.Punto(1).y)

                    spo_x = f_pun.Punto(1).x - f_pun.Punto(0).x
                    spo_z = f_pun.Punto(1).y - f_pun.Punto(0).y

                    ' Uses the same snapping as the mouse preview, so the bar lands where the cyan
                    ' outline was shown.
                    spo_x = Math.Round(spo_x / opz_dx_spost) * opz_dx_spost
                    spo_z = Math.Round(spo_z / opz_dz_spost) * opz_dz_spost
                    For ii = 0 To fe1_nrover(f_modfer_punfor) - 1
                        fe1_Xfor(f_modfer_punfor, ii) = fe1_Xfor(f_modfer_punfor, ii) + spo_x
                        fe1_Zfor(f_modfer_punfor, ii) = fe1_Zfor(f_modfer_punfor, ii) + spo_z
                    Next
                    ' The bar's end coordinates are set to its first vertex after the move.
                    fe1_Xfin(f_modfer_punfor) = fe1_Xfor(f_modfer_punfor, 0)
                    fe1_Zfin(f_modfer_punfor) = fe1_Zfor(f_modfer_punfor, 0)
                    ' Redraws before and after AllineaFerriEspl so the display reflects the moved
                    ' bar and then the re-aligned bars.
                    RidisegnaTutto()
                    AllineaFerriEspl()
                    RidisegnaTutto()

                End If
            Case NumeroFunzione.Sposta_Dxf


        End Select

        ' Must run before f_funatt is reset below; otherwise the command recorded as last used
        ' would be Nessuna.
        RicordaUltimaFunz()

        ' Clears whatever the command left on the "Temporaneo" layer. That layer stays active
        ' afterwards.
        cad_principale.CadLivelli.Attiva("Temporaneo")
        cad_principale.CadSvuotaLivelloAttivo()
        f_funatt = NumeroFunzione.Nessuna
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stb_comando_c.Text = "No active command"
            stb_azione_c.Text = "Select a new Function."
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            stb_comando_c.Text = "Aucune commande active"
            stb_azione_c.Text = "Sélectionnez une nouvelle Fonction."
        Else
            stb_comando_c.Text = "Nessun comando attivo"
            stb_azione_c.Text = "Selezionare una nuova funzione."
        End If

        cad_principale.CadFormRidisegna()

        stb_comando_c.Image = Nothing
        stb_azione_c.Image = Nothing

        lb_comando.Visible = False
        txt_valoreComando.Visible = False
        cmb_comando.Visible = False
        cmb_comando_ancoraggio.Visible = False

        If cb_griglia.Checked Then
            cad_principale.CadTrappolaAttiva = True
        Else
            cad_principale.CadTrappolaAttiva = False
        End If

        If fe_selezionato >= 0 Then
            fe_selezionato = -1
            If of_Menu_Ferro IsNot Nothing Then
                Me.of_Menu_Ferro.Close()
            End If
            RidisegnaTutto()
        End If
    End Sub

    ''' <summary>
    ''' Stores the finished command and shows its name in the "last function" menu entries. The name
    ''' comes from the enum member with underscores turned into spaces, e.g. Sposta_Ferro becomes
    ''' "Sposta Ferro".
    ''' </summary>
    Public Sub RicordaUltimaFunz()
        ult_funatt = f_funatt
        ult_funatt_str = [Enum].GetName(GetType(TorreVik.Principale.NumeroFunzione), f_funatt).Replace("_"c, " "c)
        Me.cm_ultimaF.Visible = True
        Me.cm_ultimaF_b.Visible = True
        Me.cm_ultimaZun.Text = ult_funatt_str

    End Sub


End Class
