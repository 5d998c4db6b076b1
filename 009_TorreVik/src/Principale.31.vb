' Event handlers for the main form cover three tasks. The first builds bearing-capacity reports
' for a foundation without piles, either for every load case or for the selected one. The second
' accepts two attribute values only in the range 0 to 1. The third redraws two section previews: a
' foundation cross-section at a horizontal position and a shaft section at a height. The numeric
' boxes, the ±10 step buttons and the trackbars all feed the same two drawing routines. Each
' routine also marks the cut as a line on the main CAD view's "Temp" layer, and releasing Shift on
' that view clears the layer.
Imports MideVan

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Under the EC standard the command is refused before any other check, so the piles and
        ' demo checks run only for the other standards.
        If NOR_nor = NormativaUsata.EC Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("This feature is not available for the selected technical standard." _
                , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Cette fonctionnalité n'est pas disponible pour la norme technique sélectionné." _
                , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Operazione non disponibile per la normativa selezionata." _
                , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            ' Reports are produced only for foundations without piles; the handler stops here
            ' otherwise.
            If ESG1_pali_si = True Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Command only available for foundation without piles." _
                    , g_dp.TitoloProg, MessageBoxButtons.OK)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    MessageBox.Show("Commande disponible uniquement pour les semelles sans pieux." _
                    , g_dp.TitoloProg, MessageBoxButtons.OK)
                Else
                    MessageBox.Show("Comando solo per fondazione senza pali." _
                    , g_dp.TitoloProg, MessageBoxButtons.OK)
                End If
                Exit Sub
            End If
            If g_dp.DemoAttiva Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Operation not allowed in DEMO version...", _
                                    g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    MessageBox.Show("Opération non autorisée dans la version DEMO...", _
                                    g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Versione DEMO! operazione bloccata...", _
                                    g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Exit Sub
            End If

            Dim itf_xo As Integer
            Dim l_tot As Double
            Dim ipt_x As Double
            Dim ipt_z As Double

            ' Midpoint of the two reference corners cp2_cx/cp2_cz(2,0) and (3,0); ipt_z is the
            ' depth used to pick the soil layer below.
            ipt_x = (cp2_cx(3, 0) + cp2_cx(2, 0)) / 2
            ipt_z = (cp2_cz(3, 0) + cp2_cz(2, 0)) / 2
            ' -1 means no layer found and triggers the internal-error message further down.
            itf_xo = -1
            ' A layer index already set in ESG1_terCap_ind takes priority over the search by
            ' depth.
            If ESG1_terCap_att Then
                itf_xo = ESG1_terCap_ind
            Else
                ' Layer i spans from TRF1_str_h(i) down to TRF1_str_h(i+1). For example, with
                ' heights 0, -2, -5 and ipt_z = -3, layer 1 is chosen. With ipt_z = -6, the last
                ' layer is chosen. With ipt_z = 1, no layer matches and itf_xo stays -1.
                For i = 0 To TRF1_str_num - 1
                    ' This test is the same on every pass and can only succeed on the first one.
                    ' When it fails, the AndAlso below is false for i = TRF1_str_num - 1, so
                    ' TRF1_str_h(i + 1) is never read past the end.
                    If TRF1_str_h(TRF1_str_num - 1) >= ipt_z Then
                        itf_xo = TRF1_str_num - 1
                        Exit For
                    End If
                    If TRF1_str_h(i) >= ipt_z _
                    AndAlso TRF1_str_h(i + 1) < ipt_z Then
                        itf_xo = i
                        Exit For
                    End If
                Next
            End If
            If itf_xo = -1 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("INTERNAL ERROR : ""itf"" not found (Bearing Capacity)" _
                    , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    MessageBox.Show("ERREUR INTERNE : ""itf"" pas trouvé (Portance)" _
                    , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("ERRORE INTERNO : ""itf"" non trovato (Capacità portante)" _
                    , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
                Exit Sub
            End If

            Dim risp As DialogResult
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                risp = MessageBox.Show("Create a report for each Load Case?" & vbNewLine _
                & "(if You choose ""No"", you will only open the report of the case load currently selected)" _
                , g_dp.TitoloProg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                risp = MessageBox.Show("Créer un rapport pour chaque Cas de Charge?" & vbNewLine _
                & "(si vous choisissez ""Non"", vous n'ouvrirez que le rapport du cas actuellement sélectionné)" _
                , g_dp.TitoloProg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Else
                risp = MessageBox.Show("Creare una relazione per ogni Caso di Carico?" & vbNewLine _
                & "(se ""NO"" si aprirà solo la relazione del Caso di Carico attualmente selezionato)" _
                , g_dp.TitoloProg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            End If
            ' Yes runs every load case, No runs only RIS_CasSel, and Cancel falls through without
            ' doing anything.
            If risp = System.Windows.Forms.DialogResult.Yes Then

                For k = 0 To CAS1_num - 1

                    ' A fresh ModSuperFond per case keeps the results of one load case from
                    ' carrying into the next report.
                    Dim superfond As New ProGeo.ModSuperFond
                    ' If ImpostaSuperfond fails for one case, the whole loop stops, so later cases
                    ' get no report. A failed Calcola only skips the report for that case.
                    If ImpostaSuperfond(superfond, itf_xo, k, l_tot) Then

                        If superfond.Calcola(Nothing) Then

                            AppMod.ModelCreaRelazioneAutonoma(superfond, _
                                              New Model.IndicazioniRelazione)
                        End If
                    Else
                        Exit For
                    End If
                Next
            ElseIf risp = System.Windows.Forms.DialogResult.No Then
                Dim superfond As New ProGeo.ModSuperFond
                ' Same set-up, calculation and report sequence as the loop above, but only for the
                ' currently selected load case.
                If ImpostaSuperfond(superfond, itf_xo, RIS_CasSel, l_tot) Then

                    If superfond.Calcola(Nothing) Then

                        AppMod.ModelCreaRelazioneAutonoma(superfond, _
                                          New Model.IndicazioniRelazione)
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub cad_principale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cad_principale.KeyUp
        ' Releasing Shift clears the "Temp" layer, which removes the cut line drawn by
        ' disegnaprova and disegnaprova_elv.
        If e.KeyData = Keys.ShiftKey Then
            cad_principale.CadLivelli.Attiva("Temp")
            cad_principale.CadSvuotaLivelloAttivo()
        End If
    End Sub


    Private Sub c_attrMT_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_attrMT.ISNumTextChanging
        ' Values from 0 to 1 inclusive are accepted and stored. Anything else is rejected, so the
        ' control keeps its previous value.
        If e.ValoreNuovo >= 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AttrMT = e.ValoreNuovo
            e.ConsentiModifica = True
            ' Showing the calculate button signals that the stored input has changed since the
            ' last calculation.
            BottoneCalcolaVisibile(True)

        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub c_attrTT_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_attrTT.ISNumTextChanging
        ' Same 0 to 1 acceptance rule as c_attrMT, stored in FEM_temp_AttrTT.
        If e.ValoreNuovo >= 0 And e.ValoreNuovo <= 1 Then
            FEM_temp_AttrTT = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        ' Moves the foundation cut 10 units forward and redraws it with the current group and
        ' filter choices from the two combo boxes.
        c_provaFnd.NumValore = c_provaFnd.NumValore + 10
        disegnaprova(c_provaFnd.NumValore, Me.ToolStripComboBox3.SelectedIndex, Me.ToolStripComboBox4.SelectedIndex)

    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        ' Moves the foundation cut 10 units back, the mirror of Button20.
        c_provaFnd.NumValore = c_provaFnd.NumValore - 10
        disegnaprova(c_provaFnd.NumValore, Me.ToolStripComboBox3.SelectedIndex, Me.ToolStripComboBox4.SelectedIndex)
    End Sub

    Private Sub c_provaFnd_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_provaFnd.ISNumTextChanging
        ' Every typed value is accepted, and the preview is redrawn at the new position straight
        ' away.
        e.ConsentiModifica = True
        disegnaprova(e.ValoreNuovo, Me.ToolStripComboBox3.SelectedIndex, Me.ToolStripComboBox4.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Draws the foundation cross-section at position xq with the bars lying inside it, then marks
    ''' the cut on the main view. gruppi is a combo index, and 0 adds group-coloured halos. tutti is
    ''' passed unchanged to FerriInSezione_fnd.
    ''' </summary>
    Public Sub disegnaprova(ByVal xq As Double, ByVal gruppi As Integer, ByVal tutti As Integer)

        ' Drawing is suspended while the view is emptied and rebuilt, then re-enabled at the end.
        cad_prova.CadSospendiDisegno = True
        cad_prova.CadSvuotaTutto()

        Dim indice As Integer
        Dim infferro As SDaTVector(Of InfoFerro3D_fnd)
        Dim polylinea As G2dPoligono
        Dim polilinea3d As G3dPolilinea

        Dim retino2 As CadStileRetino
        Dim retino3 As CadStileRetino
        Dim Viola As Color

        ' Thin black outline with a solid black fill, used as the edge style for the section
        ' polygon and the bar circles.
        Dim tfrecineroc = cad_prova.CadStili.AggiungiStileTratto(0.01, True)
        tfrecineroc.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        tfrecineroc.Riempimento.Colore = Color.Black
        tfrecineroc.UsaRiempimento = True

        retino2 = cad_prova.CadStili.AggiungiStileRetino(False)
        retino2.UsaRiempimento = True
        retino2.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        retino2.Riempimento.Colore = Color.Red
        retino3 = cad_prova.CadStili.AggiungiStileRetino(False)
        retino3.UsaRiempimento = True
        retino3.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        ' The second assignment of Tipo replaces the first, so retino3 is a dashed hatch in light
        ' gray over half-transparent white smoke.
        retino3.Riempimento.Tipo = CadDatiTinta.TipoRetino.Trattini
        retino3.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.TratteggioAlternato
        retino3.Riempimento.MotivoColore = Color.LightGray
        retino3.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)

        polilinea3d = New G3dPolilinea
        polilinea3d = SezioneDa3D_fnd(xq)

        infferro = FerriInSezione_fnd(xq, tutti)

        indice = 0
        polylinea = New G2dPoligono
        ' The 3D section is flattened onto its y-z plane. Every vertex except the last one becomes
        ' a polygon point.
        For i As Integer = 0 To polilinea3d.NumVertici - 2
            polylinea.Aggiungi(New G2dPunto(polilinea3d.Vertice(i).y, polilinea3d.Vertice(i).z))
        Next

        cad_prova.CadAggiungiPoligono(polylinea, "", Color.Black, tfrecineroc.Indice, retino3.Indice)

        ' Bars whose centre lies outside the section polygon are removed in place. The index only
        ' advances when a bar is kept, because Elimina shifts the following items down.
        Do Until indice >= infferro.Numero
            If polylinea.Contiene(New G2dPunto(infferro(indice).pnt_fer_fnd.y, infferro(indice).pnt_fer_fnd.z)) Then
                indice = indice + 1

            Else
                infferro.Elimina(indice)
            End If
        Loop


        For i As Integer = 0 To infferro.Numero - 1

            ' With combo index 0, a circle one unit wider is drawn first in the bar group's
            ' colour. The colour is Arcobaleno15 at group*3-1 (group 2 gives index 5), at 80%
            ' alpha, so it shows as a ring around the red bar.
            If gruppi = 0 Then
                Viola = Col.MoltiplicaAlpha(Col.Arcobaleno15(fe1_gruppo(infferro(i).ind_for_fnd) * 3 - 1, , ), 0.8)
                cad_prova.CadAggiungiCerchio(New G2dPunto(infferro(i).pnt_fer_fnd.y, infferro(i).pnt_fer_fnd.z), _
                        fe1_diamet(infferro(i).ind_for_fnd) + 1, "", Viola)
            End If
            'se gruppi allora colora gruppo
            cad_prova.CadAggiungiCerchio(New G2dPunto(infferro(i).pnt_fer_fnd.y, infferro(i).pnt_fer_fnd.z), _
                    fe1_diamet(infferro(i).ind_for_fnd), "", Color.Red, tfrecineroc.Indice, retino2.Indice)
        Next
        ' The view is fitted to the new content before drawing resumes.
        cad_prova.CadVistaOttimizza()
        cad_prova.CadSospendiDisegno = False

        cad_principale.CadSospendiDisegno = True
        ' The cut line goes on the "Temp" layer, which is emptied first so only the latest cut is
        ' shown.
        cad_principale.CadLivelli.Attiva("Temp")
        cad_principale.CadSvuotaLivelloAttivo()
        Dim me10 As CadStileTratto = New CadStileTratto
        me10 = cad_principale.CadStili.AggiungiStileTratto(0.05, True)
        me10.Tratto.Tratteggio = {0.1, 0.1}
        ' Vertical line through x = xq on the main view, marking where the foundation section was
        ' taken.
        cad_principale.CadAggiungiRetta(New G2dPunto(xq, 0), _
                               New G2dVettore(0, 1), , Color.Black)
        cad_principale.CadSospendiDisegno = False
    End Sub

    'prova e basta
    Public Sub disegnaprova_elv(ByVal qz As Double, ByVal gruppi As Integer, ByVal tutti As Integer)

        ' Same drawing sequence as disegnaprova, but for the shaft cut at height qz, projected
        ' onto the x-y plane.
        cad_prova_elv.CadSospendiDisegno = True
        cad_prova_elv.CadSvuotaTutto()

        Dim infferro As SDaTVector(Of InfoFerro3D)
        Dim polylinea3dvett() As G3dPolilinea
        Dim retino2 As CadStileRetino
        Dim retino3 As CadStileRetino

        Dim tfrecineroc = cad_prova_elv.CadStili.AggiungiStileTratto(0.01, True)
        tfrecineroc.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        tfrecineroc.Riempimento.Colore = Color.Black
        tfrecineroc.UsaRiempimento = True

        retino2 = cad_prova_elv.CadStili.AggiungiStileRetino(False)
        retino2.UsaRiempimento = True
        retino2.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        retino2.Riempimento.Colore = Color.Red
        retino3 = cad_prova_elv.CadStili.AggiungiStileRetino(False)
        retino3.UsaRiempimento = True
        retino3.Riempimento.Tipo = CadDatiTinta.TipoRetino.NonImpostato
        retino3.Riempimento.Tipo = CadDatiTinta.TipoRetino.Trattini
        retino3.Riempimento.MotivoStile = CadDatiTinta.StileMotivo.TratteggioAlternato
        retino3.Riempimento.MotivoColore = Color.LightGray
        retino3.Riempimento.Colore = Col.MoltiplicaAlpha(Color.WhiteSmoke, 0.5)


        ' The shaft section can have several polygons, or none when nothing is returned for this
        ' height.
        polylinea3dvett = SezioneDa3D_fusto(qz)

        If polylinea3dvett IsNot Nothing Then
            Dim polylinea As G2dPoligono
            For z As Integer = 0 To polylinea3dvett.Length - 1

                ' The polygon is sized to NumVertici - 1 points, so the last 3D vertex is left
                ' out, as in the foundation section.
                polylinea = New G2dPoligono(polylinea3dvett(z).NumVertici - 1)
                For i As Integer = 0 To polylinea3dvett(z).NumVertici - 2
                    polylinea(i) = New G2dPunto(polylinea3dvett(z).Vertice(i).x, polylinea3dvett(z).Vertice(i).y)
                Next
                cad_prova_elv.CadAggiungiPoligono(polylinea, "", Color.Black, tfrecineroc.Indice, retino3.Indice)

            Next
        End If

        ' Unlike the foundation view, the bars returned here are drawn without a point-in-polygon
        ' filter.
        infferro = FerriInSezione_fusto(qz, tutti)

        Dim colore As Color

        For i As Integer = 0 To infferro.Numero - 1

            ' Same group-coloured halo as the foundation view, shown only when the group combo
            ' index is 0.
            If gruppi = 0 Then
                colore = Col.MoltiplicaAlpha(Col.Arcobaleno15(fe1_gruppo( _
                        infferro(i).ind_for) * 3 - 1, , ), 0.8)
                cad_prova_elv.CadAggiungiCerchio(New G2dPunto(infferro(i).pnt_fer.x, _
                infferro(i).pnt_fer.y), fe1_diamet(infferro(i).ind_for) + 1, "", colore)
            End If
            'se gruppi allora colora gruppo
            cad_prova_elv.CadAggiungiCerchio(New G2dPunto(infferro(i).pnt_fer.x, _
                 infferro(i).pnt_fer.y), fe1_diamet(infferro(i).ind_for), "", Color.Red, _
                 tfrecineroc.Indice, retino2.Indice)
        Next

        cad_prova_elv.CadVistaOttimizza()
        cad_prova_elv.CadSospendiDisegno = False


        cad_principale.CadSospendiDisegno = True
        cad_principale.CadLivelli.Attiva("Temp")
        cad_principale.CadSvuotaLivelloAttivo()

        Dim me10 As CadStileTratto = New CadStileTratto
        me10 = cad_principale.CadStili.AggiungiStileTratto(0.05, True)
        me10.Tratto.Tratteggio = {0.1, 0.1}
        ' Horizontal line at y = qz on the main view, marking the height of the shaft cut.
        cad_principale.CadAggiungiRetta(New G2dPunto(0, qz), _
           New G2dVettore(1, 0), , Color.Black)
        cad_principale.CadSospendiDisegno = False

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Redraws the foundation section at the current box value without changing it.
        disegnaprova(c_provaFnd.NumValore, Me.ToolStripComboBox3.SelectedIndex, Me.ToolStripComboBox4.SelectedIndex)
    End Sub
    Private Sub c_prova_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_prova.ISNumTextChanging
        ' Accepts any typed height and redraws the shaft section at it.
        e.ConsentiModifica = True
        disegnaprova_elv(e.ValoreNuovo, Me.ToolStripComboBox1.SelectedIndex, Me.ToolStripComboBox2.SelectedIndex)
    End Sub
    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        ' Moves the shaft cut 10 units down and redraws it.
        c_prova.NumValore = c_prova.NumValore - 10
        disegnaprova_elv(c_prova.NumValore, Me.ToolStripComboBox1.SelectedIndex, Me.ToolStripComboBox2.SelectedIndex)
    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        ' Moves the shaft cut 10 units up and redraws it.
        c_prova.NumValore = c_prova.NumValore + 10
        disegnaprova_elv(c_prova.NumValore, Me.ToolStripComboBox1.SelectedIndex, Me.ToolStripComboBox2.SelectedIndex)
    End Sub

    Private Sub TrackBar3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar3.ValueChanged
        ' m_eventoff suppresses the handler so a value set from code does not trigger a redraw.
        If m_eventoff Then Exit Sub
        Dim lung As Double
        Dim val As Double
        ' lung is the last entry of ESG1_elev_conc_h, used as the full height the trackbar spans.
        lung = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        val = (lung * (TrackBar3.Value / 100)) * -1
        ' Net result val = lung*(Value/100 - 1). For example, with lung = 10 and Value = 30, the
        ' first step gives -3 and this step gives -7. Value 100 gives 0 and Value 0 gives -10.
        val = (lung + val) * -1
        ' Writing the box value keeps the numeric field in step with the trackbar before the
        ' redraw.
        c_prova.NumValore = val
        disegnaprova_elv(val, Me.ToolStripComboBox1.SelectedIndex, Me.ToolStripComboBox2.SelectedIndex)
    End Sub
    Private Sub TrackBar2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar2.ValueChanged
        If m_eventoff Then Exit Sub
        Dim lung As Double
        Dim val As Double
        ' lung is the span from cp2_cx(3,0) to cp2_cx(2,0).
        lung = cp2_cx(2, 0) - cp2_cx(3, 0)
        val = cp2_cx(3, 0) + (lung * (TrackBar2.Value / 100)) * -1
        ' Net result val = cp2_cx(2,0) - lung*Value/100. For example, with cp2_cx(3,0) = 0,
        ' cp2_cx(2,0) = 4 and Value = 25, the first step gives -1 and this step gives 3.
        val = (lung + val)
        c_provaFnd.NumValore = val
        disegnaprova(val, Me.ToolStripComboBox3.SelectedIndex, Me.ToolStripComboBox4.SelectedIndex)
    End Sub

    Private Sub VisualizzaVerificaSezioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The form is created and registered as owned only once. Later clicks show the same
        ' instance again.
        If of_Menu_Vis Is Nothing Then
            of_Menu_Vis = New Menu_Vis
            of_Menu_Vis.FormPrincipale = Me
            Me.AddOwnedForm(of_Menu_Vis)
        End If
        of_Menu_Vis.Show()

    End Sub

End Class
