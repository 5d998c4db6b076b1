' Keeps a section editor's controls and CAD view in step with the section at index m_psez. Each
' dimension field has two handlers: one vetoes values of zero or below, and one writes the
' accepted value into section storage, calls se3_sezione_limiti, and then refreshes the fields,
' the drawing and the section list. The refresh runs with m_DisattivaEvento set, so control
' changes it makes are ignored by the handlers that test the flag. Drawing uses one layer for the
' section and two temporary layers for the selected contour and vertex and for the vertex numbers;
' each layer is emptied before it is refilled, and CadSospendiDisegno brackets the work. Grid snap
' settings pass both ways between the context menu fields and the CAD control's trap properties.
Imports System.Math
Imports MideVan
Imports MideVan.G2d
Imports MideVan.Cad
Imports System.Windows.Forms
Imports MideVan.Omnia
Partial Public Class FormSezioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the CAD control's grid snap state into the context menu. The check is on only when
    ''' traps are enabled overall and the Griglia type is active. Steps and origin are shown with
    ''' two decimals (N2), so a step of 0.004 appears as 0.00, and that text is what
    ''' CtrAttivaTrappolaDaMenu later parses.
    ''' </summary>
    Friend Sub CtrAggiornaMenuCad()

        c_cmcad_gri.Checked = c_cad.CadTrappolaAttiva AndAlso c_cad.CadTrappolaTipoAttivo(MideVan.CadTipoTrappola.Griglia)
        c_cmcad_grix.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaOrigine.y)
    End Sub

#Region "Procedure Private"
    ''' <summary>
    ''' Rebuilds the whole drawing. It clears layers and styles, draws the current section with the
    ''' "Disegno" layer active, enables nodes, then rebuilds both temporary layers. Drawing stays
    ''' suspended until the last line, so the view is painted once with every layer in place; ott
    ''' asks for a fit to the drawing after the rebuild.
    ''' </summary>
    Private Sub CtrDisegnaCad(ByVal ott As Boolean)

        'antirimbalzo
        c_cad.CadSospendiDisegno = True

        ' disegno con minicad
        c_cad.CadSvuotaLivelliEStili()
        c_cad.CadLivelli.Attiva("Disegno")
        dis_prop_sezione(m_psez, c_cad.CadDisegno, True, True)

        ' se modalità griglia deve animare gli snap
        c_cad.CadNodiAttivaTutti()
        ' Both helpers get False because suspension is already held here; with True each would
        ' resume drawing when it ends, before this method has finished.
        CtrDisegnaCadAggiungiVertici(False)
        CtrDisegnaCadAggiungiEvidenziaConVer(False)
        ' Callers in this class pass True after the section data changes, so the view is refitted
        ' to the new size.
        If ott Then
            c_cad.CadVistaOttimizza()
        End If
        c_cad.CadSospendiDisegno = False
    End Sub

    ''' <summary>
    ''' Rebuilds the "TemporaneoConVer" layer. It outlines the contour selected in c_poli_con and
    ''' marks the vertex selected in the c_poli_ver grid with an X made of two crossing segments.
    ''' The layer is emptied first, so leaving the polygon tab or having no valid contour selected
    ''' just removes any earlier highlight. sd says whether this method suspends and resumes drawing
    ''' itself, and each early exit resumes it when sd is True so the view is not left suspended.
    ''' </summary>
    Private Sub CtrDisegnaCadAggiungiEvidenziaConVer(ByVal sd As Boolean)
        If sd Then
            c_cad.CadSospendiDisegno = True
        End If
        c_cad.CadLivelli.Attiva("TemporaneoConVer")
        c_cad.CadSvuotaLivelloAttivo()


        ' aggiunge al disegno temporaneo l'evidenziazione del vertice selezionato del poligono selezionato
        If c_tab.SelectedTab IsNot c_tab_poli Then
            If sd Then
                c_cad.CadSospendiDisegno = False
            End If
            Exit Sub
        End If
        ' evidenzia il vertice selezionato 
        Dim k As Integer
        ' spess is half the sum of the differences se2_zmaG-se2_zmiG and se2_ymaG-se2_ymiG, the
        ' mean of the section's two extents. It scales the outline width and the marker size.
        ' Example: extents of 60 and 40 give spess 50, an outline width of 0.5 and a marker
        ' half-size of 1.25.
        Dim spess As Single = 0.5F * CSng(se2_zmaG(m_psez) - se2_zmiG(m_psez) + (se2_ymaG(m_psez) - se2_ymiG(m_psez)))

        ' The style is created only when missing, with width spess*0.01 in physical units and a
        ' solid fill of global colour ParColor(3). When it already exists it is only reactivated,
        ' so its width is not recomputed here.
        If Not c_cad.CadStili.ContieneStileTratto("SelezioneTemporaneaContorno") Then
            Dim st As CadStileTratto = c_cad.CadStili.AggiungiStileTratto("SelezioneTemporaneaContorno", spess * 0.01F, True)
            st.DimensioniStile = DimensioniStile.Fisiche
            st.UsaRiempimento = True
            st.Riempimento.Tipo = CadDatiTinta.TipoRetino.Colore
            st.Riempimento.Colore = g_dp.ParGlo(0).ParColor(3)
        Else
            c_cad.CadStili.AttivaStileTratto("SelezioneTemporaneaContorno")
        End If
        c_cad.CadStili.AttivaStileRetino(1)

        k = c_poli_con.SelectedIndex
        ' The index must lie within the section's contour count. A missing selection (-1), or an
        ' index left over after contours changed, exits with the layer empty.
        If k >= 0 AndAlso k < se2_ncon(m_psez) Then
            Dim ptemp As G2dPoligono = poligono2d_da_sezione_(m_psez, k)
            c_cad.CadAggiungiPoligono(ptemp, String.Empty, Drawing.Color.Black)
        Else
            If sd Then
                c_cad.CadSospendiDisegno = False
            End If
            Exit Sub
        End If
        ' The selected grid row is taken as the vertex index within contour k and checked against
        ' that contour's vertex count. With no row selected, only the contour outline is drawn.
        Dim k2 As Integer = c_poli_ver.GriSelRig
        If k2 >= 0 AndAlso k2 < se2_nver(m_psez, k) Then
            Dim vertice As G2dPunto = se3_punto2_da_vertice_(m_psez, k, k2)
            ' delta is 2.5% of spess. The two segments join the vertex shifted by (-delta,-delta)
            ' and (delta,delta), and by (-delta,delta) and (delta,-delta), so they cross at the
            ' vertex. With spess 50, each arm reaches 1.25 along both axes.
            Dim delta As Double = spess * 0.025
            Dim vertice2 As G2dPunto = se3_punto2_da_vertice_(m_psez, k, k2)
            c_cad.CadAggiungiSegmento(vertice2.Traslato(-delta, -delta), vertice2.Traslato(delta, delta), String.Empty, Drawing.Color.Black)
            c_cad.CadAggiungiSegmento(vertice2.Traslato(-delta, delta), vertice2.Traslato(delta, -delta), String.Empty, Drawing.Color.Black)
        End If
        If sd Then
            c_cad.CadSospendiDisegno = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the "TemporaneoIndVertici" layer with a number beside each vertex of every contour
    ''' of the current section. The layer is emptied first and left empty while the global flag
    ''' ParBoolean(1) is off, so clearing that flag and redrawing hides the numbers. sd has the same
    ''' meaning as in the highlight method.
    ''' </summary>
    Private Sub CtrDisegnaCadAggiungiVertici(ByVal sd As Boolean)
        ' antirimbalzo
        If sd Then
            c_cad.CadSospendiDisegno = True
        End If

        c_cad.CadLivelli.Attiva("TemporaneoIndVertici")
        c_cad.CadSvuotaLivelloAttivo()
        If Not g_dp.ParGlo(0).ParBoolean(1) Then
            If sd Then
                c_cad.CadSospendiDisegno = False
            End If
            Exit Sub
        End If

        Dim spessmed As Single = 0.5F * CSng(se2_zmaG(m_psez) - se2_zmiG(m_psez) + (se2_ymaG(m_psez) - se2_ymiG(m_psez)))
        Dim limz As Single
        ' The text height is ParDouble(0) times the mean extent, but never below 1. With a mean
        ' extent of 50, a factor of 0.04 gives 2, while a factor of 0.01 gives 0.5 and is raised
        ' to 1.
        limz = Math.Max(CSng(g_dp.ParGlo(0).ParDouble(0) * spessmed), 1.0F)
        ' The text style is created only when missing, with height limz in physical units and
        ' Arial font. When it exists it is only reactivated, so limz still sets the label
        ' placement below but not the style's height.
        If Not c_cad.CadStili.ContieneStileTesto("IndiciVertici") Then
            Dim st As CadStileTesto = c_cad.CadStili.AggiungiStileTesto("IndiciVertici", limz, "Arial", True)
            st.DimensioniStile = DimensioniStile.Fisiche
            st.UsaRiempimentoTesto = True
            st.RiempimentoTesto.Tipo = CadDatiTinta.TipoRetino.Colore
            st.RiempimentoTesto.Colore = g_dp.ParGlo(0).ParColor(3)
        Else
            c_cad.CadStili.AttivaStileTesto("IndiciVertici")
        End If
        Dim k As Integer
        ' Every contour from 0 to se2_ncon-1 is labelled; with no contours the loop does not run
        ' and the layer stays empty.
        For k = 0 To se2_ncon((m_psez)) - 1
            Dim ptemp As G2dPoligono = poligono2d_da_sezione_(m_psez, k)

            ' disegna gli indici numerici dei nodi
            ptemp = ptemp.Trasportato(limz * 0.5, False)
            Dim j As Integer
            For j = 0 To ptemp.NumVertici - 1
                ' The label counts from 1 while j starts at 0, so the vertex at index 0 is shown
                ' as "1".
                Dim s As String = String.Format("{0}", j + 1)
                c_cad.CadAggiungiTesto(ptemp.Vertice(j), s, 0, Allineamento.Centrato, String.Empty, Drawing.Color.Black)
            Next
        Next

        If sd Then
            c_cad.CadSospendiDisegno = False
        End If

    End Sub
    ''' <summary>
    ''' Sets both the shape combo and the tab page to the current section's shape, using the same
    ''' order 0..4: Rettangolare, T_Simmetrica, T_Rovescia_Simmetrica, T_Doppia_Simmetrica,
    ''' Poligonale. Any other shape leaves both controls as they are. This mapping must stay the
    ''' inverse of the one in CtrTipoSelezionato. The calls below set m_DisattivaEvento first,
    ''' because setting SelectedIndex can raise the controls' change events.
    ''' </summary>
    Private Sub CtrSelezionaTipo()
        ' seleziona il tipo
        Select Case se2_tipo((m_psez))
            Case FormaSezione.Rettangolare
                c_cb_tipo.SelectedIndex = 0
            Case FormaSezione.T_Simmetrica
                c_cb_tipo.SelectedIndex = 1
            Case FormaSezione.T_Rovescia_Simmetrica
                c_cb_tipo.SelectedIndex = 2
            Case FormaSezione.T_Doppia_Simmetrica
                c_cb_tipo.SelectedIndex = 3
            Case FormaSezione.Poligonale
                c_cb_tipo.SelectedIndex = 4
        End Select


        ' seleziona la pagina
        Select Case se2_tipo((m_psez))
            Case FormaSezione.Rettangolare
                c_tab.SelectedIndex = 0
            Case FormaSezione.T_Simmetrica
                c_tab.SelectedIndex = 1
            Case FormaSezione.T_Rovescia_Simmetrica
                c_tab.SelectedIndex = 2
            Case FormaSezione.T_Doppia_Simmetrica
                c_tab.SelectedIndex = 3
            Case FormaSezione.Poligonale
                c_tab.SelectedIndex = 4
        End Select
    End Sub

    ''' <summary>
    ''' Handles a shape chosen by combo index isel. It maps the index to a FormaSezione and looks
    ''' for an existing section of that shape with se3_trova_sezione_. If one is found it becomes
    ''' current. Otherwise the user is asked, in the language given by g_dp.CodiceLingua, whether to
    ''' create one; on No, the combo and tab are set back to the current section's shape.
    ''' </summary>
    Private Sub CtrTipoSelezionato(ByVal isel As Integer)
        ' seleziona la forma
        Dim k As Integer
        ' Poligonale is the starting value, so any index outside 0..4 selects the polygonal shape.
        Dim frm As FormaSezione = FormaSezione.Poligonale
        Select Case isel
            Case 0
                frm = FormaSezione.Rettangolare
            Case 1
                frm = FormaSezione.T_Simmetrica
            Case 2
                frm = FormaSezione.T_Rovescia_Simmetrica
            Case 3
                frm = FormaSezione.T_Doppia_Simmetrica
            Case 4
                frm = FormaSezione.Poligonale
        End Select

        k = se3_trova_sezione_(frm)
        ' A negative result is handled as no section of shape frm existing yet.
        If k >= 0 Then
            ' seleziona la sezione con la forma richiesta

            m_psez = k

            ' The flag covers the whole refresh, so the field, combo, tab and list changes it
            ' makes are ignored by the handlers that test it.
            m_DisattivaEvento = True
            CtrAggiorna()
            ' disegna
            CtrDisegnaCad(True)
            ' seleziona gli oggetti corretti
            CtrSelezionaTipo()
            CtrAggiornaLista() ' 20121117
            m_DisattivaEvento = False
        Else
            ' chiede se il nuovo 
            Dim resdr As DialogResult = DialogResult.No
            ' The comparisons ignore case, so "EN" or "Fr" also match; any other language code
            ' gets the Italian text.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                resdr = MessageBox.Show("There are no sections of the chosen shape. Create a new one?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                resdr = MessageBox.Show("Il n'y a pas de sections de la forme choisie. Créer un nouveau?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            Else
                resdr = MessageBox.Show("Non sono presenti sezioni del tipo indicato. Crearne una nuova?", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If
            If resdr = DialogResult.Yes Then
                se3_aggiungi_sezione(frm)
                ' The new section is taken to be the last one, at index se2_nro-1.
                ' se3_sezione_limiti runs on it before it is made current and drawn.
                Dim k1 As Integer = se2_nro - 1
                se3_sezione_limiti(k1, String.Empty, "", 0)

                m_psez = se2_nro - 1

                m_DisattivaEvento = True
                CtrAggiornaLista()
                ' seleziona gli oggetti corretti
                CtrSelezionaTipo()

                CtrAggiorna()

                ' disegna
                CtrDisegnaCad(True)
                ' Repaints the section list so its entries are drawn again with the updated data.
                c_lstsez.Invalidate()
                m_DisattivaEvento = False
            Else
                ' lascia la selezione sulla forma precedente

                m_DisattivaEvento = True
                ' seleziona gli oggetti corretti
                CtrSelezionaTipo()
                m_DisattivaEvento = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the grid settings typed in the context menu and applies them through the five-argument
    ''' CtrAttivaTrappola. Text that Double.Parse rejects under the current culture, such as an
    ''' empty field, letters or the wrong decimal separator, makes the method return with the CAD
    ''' control unchanged and no message shown. Negative steps pass through here and are rejected by
    ''' CtrAttivaTrappola.
    ''' </summary>
    Private Sub CtrAttivaTrappolaDaMenu()
        Dim att As Boolean
        Dim px As Double
        Dim py As Double
        Dim ox As Double
        Dim oy As Double
        Try
            att = c_cmcad_gri.Checked
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ' A step shown as zero by the two-decimal display keeps the current grid step.
            If px = 0 Then px = c_cad.CadTrappolaGrigliaPassoX
            If py = 0 Then py = c_cad.CadTrappolaGrigliaPassoY
            ' The origin has no zero fallback, since zero is a valid coordinate.
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            Exit Sub
        End Try
        CtrAttivaTrappola(att, px, py, ox, oy)
    End Sub

    ''' <summary>
    ''' Keeps the grid origin currently set in the CAD control and changes only the steps and the
    ''' on/off state.
    ''' </summary>
    Private Sub CtrAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double)
        Dim ps As G2dPunto = c_cad.CadTrappolaGrigliaOrigine
        CtrAttivaTrappola(att, px, py, ps.x, ps.y)
    End Sub
    ''' <summary>
    ''' Stores steps and origin, then switches snapping. Any step of zero or below returns before
    ''' anything is written, so the origin and the on/off state also stay as they were; for example
    ''' px 2 and py -1 change nothing. Enabling first turns off every trap type and then turns on
    ''' only Griglia and VerticeVicino. Disabling turns off the master switch and the nodes but
    ''' leaves the per-type flags as they are.
    ''' </summary>
    Private Sub CtrAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
        If (px <= 0) OrElse (py <= 0) Then Exit Sub

        c_cad.CadTrappolaGrigliaPassoX = px
        c_cad.CadTrappolaGrigliaPassoY = py
        c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)

        If att Then
            c_cad.CadTrappolaAttivaTutti(False)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.VerticeVicino, True)
            c_cad.CadTrappolaAttiva = True
            c_cad.CadNodiAttivaTutti()
        Else
            c_cad.CadTrappolaAttiva = False
            c_cad.CadNodiAttivaNessuno()
        End If
    End Sub


#End Region

#Region "Gestione Finestra"

    ''' <summary>
    ''' Refits only when the window state changes, tracked in m_wsold. Maximising or restoring does
    ''' not raise ResizeEnd, while a border drag is refitted once in OnResizeEnd instead of at every
    ''' step.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If Me.WindowState <> m_wsold Then
            c_cad.CadVistaOttimizza()
            m_wsold = Me.WindowState
        End If
    End Sub
    Protected Overrides Sub OnResizeEnd(ByVal e As System.EventArgs)
        MyBase.OnResizeEnd(e)
        c_cad.CadVistaOttimizza()
    End Sub

    ''' <summary>
    ''' Escape closes or cancels the command in c_cmd_coda, but only when it holds at least one
    ''' entry; other keys only reach the base handling.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.KeyCode = Keys.Escape Then
            ' SE E' PREMUTO ESC
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Enter commits the text typed in c_dessez as the current section's description, so
    ''' typing does not redraw on every key.
    ''' </summary>
    Private Sub c_dessez_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_dessez.KeyDown
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.KeyCode <> Keys.Enter Then
            Exit Sub
        End If

        ' cambia descrizione 
        se2_descr((m_psez)) = c_dessez.Text

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Leaving the field also commits the description, so an edit is kept without Enter. After
    ''' Enter, the same text is written again when focus leaves.
    ''' </summary>
    Private Sub c_dessez_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dessez.Leave
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        ' cambia descrizione 
        se2_descr((m_psez)) = c_dessez.Text

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)
        c_lstsez.Invalidate()
        m_DisattivaEvento = False
    End Sub

#End Region
#Region "Gestione controlli"
    ''' <summary>
    ''' A click on a named area of the rectangle picture moves focus to the matching dimension
    ''' field, "A" or "B"; any other name does nothing.
    ''' </summary>
    Private Sub c_img_rett_ISPanMouseClick(ByVal sender As System.Object, ByVal e As MideVan.CtrPanMappaImmagine.ISPanMouseClickEventArgs) Handles c_img_rett.ISPanMouseClick
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        Select Case e.Nome
            Case "A"
                c_rett_a.Focus()
            Case "B"
                c_rett_b.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' Setting ConsentiModifica to False vetoes a new value of zero or below, so the dimension
    ''' stays positive. While m_DisattivaEvento is set the check is skipped, so values written by
    ''' the form's own refresh are not vetoed.
    ''' </summary>
    Private Sub c_rett_a_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rett_a.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Stores NumValore as dimension A of section m_psez and runs se3_sezione_limiti on it before
    ''' the refresh. The refresh then reads the stored data for the fields, the fitted drawing and
    ''' the list entry.
    ''' </summary>
    Private Sub c_rett_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rett_a.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_rett_a_imp(c_rett_a.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Same positive-value veto as for A, applied to dimension B of the rectangle.
    ''' </summary>
    Private Sub c_rett_b_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rett_b.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Same store-then-refresh sequence as for A; only the storing call differs.
    ''' </summary>
    Private Sub c_rett_b_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rett_b.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_rett_b_imp(c_rett_b.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Areas "A" to "E" of the symmetric T picture focus the fields c_tsi_a to c_tsi_e in the same
    ''' letter order.
    ''' </summary>
    Private Sub c_img_tsi_ISPanMouseClick(ByVal sender As System.Object, ByVal e As MideVan.CtrPanMappaImmagine.ISPanMouseClickEventArgs) Handles c_img_tsi.ISPanMouseClick
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        Select Case e.Nome
            Case "A"
                c_tsi_a.Focus()
            Case "B"
                c_tsi_b.Focus()
            Case "C"
                c_tsi_c.Focus()
            Case "D"
                c_tsi_d.Focus()
            Case "E"
                c_tsi_e.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Each c_tsi field vetoes values of zero or below, as in the rectangle fields.
    ''' </summary>
    Private Sub c_tsi_a_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tsi_a.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Each c_tsi change stores its value with its own se3_qs_tsi_*_imp call, then runs the same
    ''' limit-and-refresh sequence.
    ''' </summary>
    Private Sub c_tsi_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tsi_a.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tsi_a_imp(c_tsi_a.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_tsi_b_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tsi_b.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_tsi_b_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tsi_b.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tsi_b_imp(c_tsi_b.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_tsi_c_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tsi_c.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_tsi_c_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tsi_c.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tsi_c_imp(c_tsi_c.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_tsi_d_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tsi_d.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_tsi_d_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tsi_d.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tsi_d_imp(c_tsi_d.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_tsi_e_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tsi_e.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_tsi_e_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tsi_e.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tsi_e_imp(c_tsi_e.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Areas "A" to "E" of the reversed T picture focus c_trosi_a to c_trosi_e.
    ''' </summary>
    Private Sub c_img_trosi_ISPanMouseClick(ByVal sender As System.Object, ByVal e As MideVan.CtrPanMappaImmagine.ISPanMouseClickEventArgs) Handles c_img_trosi.ISPanMouseClick
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        Select Case e.Nome
            Case "A"
                c_trosi_a.Focus()
            Case "B"
                c_trosi_b.Focus()
            Case "C"
                c_trosi_c.Focus()
            Case "D"
                c_trosi_d.Focus()
            Case "E"
                c_trosi_e.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The c_trosi fields keep the same veto rule, and their change handlers below follow the same
    ''' sequence with the se3_qs_trosi_*_imp calls.
    ''' </summary>
    Private Sub c_trosi_a_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_trosi_a.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_trosi_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_trosi_a.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_trosi_a_imp(c_trosi_a.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_trosi_b_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_trosi_b.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_trosi_b_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_trosi_b.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_trosi_b_imp(c_trosi_b.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_trosi_c_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_trosi_c.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_trosi_c_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_trosi_c.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_trosi_c_imp(c_trosi_c.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_trosi_d_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_trosi_d.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_trosi_d_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_trosi_d.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_trosi_d_imp(c_trosi_d.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    Private Sub c_trosi_e_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_trosi_e.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_trosi_e_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_trosi_e.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_trosi_e_imp(c_trosi_e.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True

        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' The double T picture has eight areas, "A" to "H", matched by letter to c_tdosi_a to
    ''' c_tdosi_h.
    ''' </summary>
    Private Sub c_img_tdosi_ISPanMouseClick(ByVal sender As System.Object, ByVal e As MideVan.CtrPanMappaImmagine.ISPanMouseClickEventArgs) Handles c_img_tdosi.ISPanMouseClick
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        Select Case e.Nome
            Case "A"
                c_tdosi_a.Focus()
            Case "B"
                c_tdosi_b.Focus()
            Case "C"
                c_tdosi_c.Focus()
            Case "D"
                c_tdosi_d.Focus()
            Case "E"
                c_tdosi_e.Focus()
            Case "F"
                c_tdosi_f.Focus()
            Case "G"
                c_tdosi_g.Focus()
            Case "H"
                c_tdosi_h.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same veto of non-positive values, for dimension A of the double T shape.
    ''' </summary>
    Private Sub c_tdosi_a_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_a.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Stores dimension A of the double T shape, then runs the shared limit-and-refresh sequence.
    ''' </summary>
    Private Sub c_tdosi_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tdosi_a.ISNumTextChanged
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        se3_qs_tdosi_a_imp(c_tdosi_a.NumValore, m_psez, 0)
        se3_sezione_limiti((m_psez), String.Empty, "", 0)

        m_DisattivaEvento = True
        CtrAggiorna()
        ' disegna
        CtrDisegnaCad(True)

        c_lstsez.Invalidate()

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Dimension B of the double T shape is held positive by the same veto.
    ''' </summary>
    Private Sub c_tdosi_b_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_tdosi_b.ISNumTextChanging
        ' antirimbalzo
        If m_DisattivaEvento Then Exit Sub

        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
        End If
    End Sub

#End Region

End Class
