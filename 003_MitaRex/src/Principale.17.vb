' Handles the controls that edit whichever item is selected in the c_rpa list, using its
' SelectedIndex as the first index into the g_db arrays. Numeric fields first pass a range check
' in ISNumTextChanging. ISNumTextChanged then stores NumValore and redraws only the embankments.
' Combo boxes store their SelectedIndex without any redraw. Buttons validate the item, ask for
' confirmation, run a permanent g_db terrain routine and refresh everything. All handlers share
' m_DisattivaEvento: they return early while it is True, and each refresh raises it so that
' refreshed controls do not write back. Text is English when g_dp.CodiceLingua equals "en" in any
' letter case, otherwise Italian.
Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts a value only in the range above 0 up to 90 inclusive. For example, 0 and 90.5 are
    ''' refused, while 0.1 and 90 are kept. While the flag is set the check is skipped, so values
    ''' written during a refresh bypass this range.
    ''' </summary>
    Private Sub c_rpa_ri1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_ri1.ISNumTextChanging
        If m_DisattivaEvento Then Return
        If e.ValoreNuovo <= 0 OrElse e.ValoreNuovo > 90 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the accepted value into rp2_ri1 at the selected item's index. With no selection
    ''' (index -1) nothing is stored and the value lives only in the control.
    ''' </summary>
    Private Sub c_rpa_ri1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_ri1.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_ri1(i) = c_rpa_ri1.NumValore

        ' The flag is raised around the redraw so that control updates caused by
        ' CtrDisegnaCad3DRidisegnaRilevati cannot re-enter this handler and write back into g_db.
        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' The stored value is the combo's zero-based position, so reordering the combo's items changes
    ''' what gets saved. No redraw follows, unlike the numeric fields.
    ''' </summary>
    Private Sub c_rpa_rtts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rtts.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_rtts(i) = c_rpa_rtts.SelectedIndex
    End Sub

    ''' <summary>
    ''' Same pattern as the rtts combo: the position is copied into rp2_rtt0 for the selected item,
    ''' and nothing happens when there is no selection.
    ''' </summary>
    Private Sub c_rpa_rtt0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rtt0.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_rtt0(i) = c_rpa_rtt0.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the combo position into rp2_rtt1 for the selected item, with no redraw.
    ''' </summary>
    Private Sub c_rpa_rtt1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_rtt1.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_rtt1(i) = c_rpa_rtt1.SelectedIndex
    End Sub

    ''' <summary>
    ''' Molds the slope to the selected embankment. The steps run in this order: selection check,
    ''' point-count check, optional adjacency check, confirmation, optional densification, vertex
    ''' move, then a full refresh.
    ''' </summary>
    Private Sub c_rpa_rver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_rver.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an embankment", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un rilevato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        ' rp2_npt holds the item's point count. One point cannot form a segment, so at least 2
        ' points are needed before any terrain is changed.
        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the embankment.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il rilevato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        ' ParBoolean(13) switches on the densification step below. If it is set and ve2_adi is
        ' non-zero, the command ends here with an information message, before the user is asked
        ' anything.
        If g_dp.ParGlo(0).ParBoolean(13) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                stringa = "The adjacency information for the triangle mesh is not available." & Environment.NewLine
                stringa = stringa & "Please run the analysis."
            Else
                stringa = "Informazioni sull'adiacenza della mesh di triangoli non disponibile." & Environment.NewLine
                stringa = stringa & "Avviare il calcolo per ovviare."
            End If

            If g_db.ve2_adi <> 0 Then
                MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Mold the slope to the shape of the embankment?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Adattare il versante alla forma del rilevato?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I vertici del profilo saranno modificati in modo permanente, senza memorizzare la posizione precedente."
        End If

        ' Answering No leaves the terrain untouched. Past this line, every change is permanent.
        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        If g_dp.ParGlo(0).ParBoolean(13) Then
            ' The densification receives the item index and ParDouble(2) and ParDouble(3). A
            ' return of 1 reports the vertex limit and 2 the triangle limit. Both are only
            ' warnings, and execution still goes on to move the vertices. Any other return shows
            ' nothing.
            Dim iret As Integer = g_db.rp3_infittisci_tri_rilevato_(iei, g_dp.ParGlo(0).ParDouble(2), g_dp.ParGlo(0).ParDouble(3))
            If iret = 1 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of vertices.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ElseIf iret = 2 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of triangles.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di triangoli.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If

        ' Moves the terrain vertices for item iei. db3_svuota_isoipse is then called once the
        ' surface has changed.
        g_db.rp3_trasla_vertici_su_rilevato(iei)

        g_db.db3_svuota_isoipse()

        ' Refreshes through CtrAggiorna(Nothing) and CtrDisegnaCad3D(False) rather than only
        ' redrawing embankments. Both run under the flag so that refreshed controls do not trigger
        ' the edit handlers.
        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Levels the slope to the embankment base. Validation and confirmation match rver, but there
    ''' is no adjacency check and no densification; the confirmed command goes straight to
    ''' rp3_trasla_vertici_su_base_rilevato.
    ''' </summary>
    Private Sub c_rpa_rspi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_rspi.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an embankment", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un rilevato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the embankment.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il rilevato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Level the slope to the embankment's base level?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Spianare il versante alla base del rilevato?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I vertici del profilo saranno modificati in modo permanente, senza memorizzare la posizione precedente."
        End If

        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        ' Every successful path through the vertex-moving commands calls db3_svuota_isoipse right
        ' after the vertices move.
        g_db.rp3_trasla_vertici_su_base_rilevato(iei)

        g_db.db3_svuota_isoipse()

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Assigns the selected terrain types under the embankment via
    ''' rp3_assegna_tipiterreno_su_rilevato. Unlike the vertex-moving commands, no
    ''' db3_svuota_isoipse call follows.
    ''' </summary>
    Private Sub c_rpa_rast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_rast.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an embankment", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un rilevato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the embankment.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il rilevato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Assign the selected terrain types to the embankment's triangles?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Assegnare ai triangoli sottostanti la forma del rilevato i tipi di terreno selezionati?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I tipi di terreno saranno modificati in modo permanente, senza memorizzare il valore precedente."
        End If

        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        g_db.rp3_assegna_tipiterreno_su_rilevato(iei)

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' For fht, fda and flb, only negative values are refused, so 0 is allowed. The angle fields
    ''' fi0 and fi1 instead refuse 0.
    ''' </summary>
    Private Sub c_rpa_fht_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fht.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into rp2_fht for the selected item and redraws the embankments under the
    ''' flag.
    ''' </summary>
    Private Sub c_rpa_fht_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fht.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_fht(i) = c_rpa_fht.NumValore

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_rpa_fda_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fda.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into rp2_fda for the selected item and redraws the embankments under the
    ''' flag.
    ''' </summary>
    Private Sub c_rpa_fda_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fda.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_fda(i) = c_rpa_fda.NumValore

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_rpa_flb_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_flb.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo < 0 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into rp2_flb for the selected item and redraws the embankments under the
    ''' flag.
    ''' </summary>
    Private Sub c_rpa_flb_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_flb.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_flb(i) = c_rpa_flb.NumValore

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' The same range as ri1 applies: above 0 and up to 90. For example, 45 passes and 0 is
    ''' refused.
    ''' </summary>
    Private Sub c_rpa_fi0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fi0.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo <= 0 OrElse e.ValoreNuovo > 90 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into rp2_fi0 for the selected item and redraws the embankments under the
    ''' flag.
    ''' </summary>
    Private Sub c_rpa_fi0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fi0.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_fi0(i) = c_rpa_fi0.NumValore

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_rpa_fi1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rpa_fi1.ISNumTextChanging
        If m_DisattivaEvento Then Return

        If e.ValoreNuovo <= 0 OrElse e.ValoreNuovo > 90 Then e.ConsentiModifica = False
    End Sub

    ''' <summary>
    ''' Stores the value into rp2_fi1 for the selected item and redraws the embankments under the
    ''' flag.
    ''' </summary>
    Private Sub c_rpa_fi1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fi1.ISNumTextChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_fi1(i) = c_rpa_fi1.NumValore

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Bound to c_rpa_fttb, it writes that combo's position into rp2_fttb for the selected item.
    ''' </summary>
    Private Sub c_rpa_ftts_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_fttb.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_fttb(i) = c_rpa_fttb.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the position of c_rpa_ftt0 into rp2_ftt0, with no redraw.
    ''' </summary>
    Private Sub c_rpa_ftt0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_ftt0.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_ftt0(i) = c_rpa_ftt0.SelectedIndex
    End Sub

    ''' <summary>
    ''' Copies the position of c_rpa_ftt1 into rp2_ftt1, with no redraw.
    ''' </summary>
    Private Sub c_rpa_ftt1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_rpa_ftt1.SelectedIndexChanged
        If m_DisattivaEvento Then Return
        Dim i As Integer
        i = c_rpa.SelectedIndex
        If i < 0 Then Return

        g_db.rp2_ftt1(i) = c_rpa_ftt1.SelectedIndex
    End Sub

    ''' <summary>
    ''' The rocktrap counterpart of rver. It follows the same order of checks, but densification and
    ''' the vertex move use the _fossato routines for the selected index.
    ''' </summary>
    Private Sub c_rpa_fver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_fver.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a rocktrap", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un fossato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the rocktrap.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il fossato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        ' Uses the same gate as the embankment command: with ParBoolean(13) set, a non-zero
        ' ve2_adi stops the command before confirmation.
        If g_dp.ParGlo(0).ParBoolean(13) Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                stringa = "The adjacency information for the triangle mesh is not available." & Environment.NewLine
                stringa = stringa & "Please run the analysis."
            Else
                stringa = "Informazioni sull'adiacenza della mesh di triangoli non disponibile." & Environment.NewLine
                stringa = stringa & "Avviare il calcolo per ovviare."
            End If

            If g_db.ve2_adi <> 0 Then
                MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

        End If

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Mold the slope to the shape of the rocktrap?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Adattare il versante alla forma del fossato?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I vertici del profilo saranno modificati in modo permanente, senza memorizzare la posizione precedente."
        End If

        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        If g_dp.ParGlo(0).ParBoolean(13) Then
            ' Return codes 1 and 2 only produce warnings, and rp3_trasla_vertici_su_fossato still
            ' runs afterwards.
            Dim iret As Integer = g_db.rp3_infittisci_tri_fossato_(iei, g_dp.ParGlo(0).ParDouble(2), g_dp.ParGlo(0).ParDouble(3))
            If iret = 1 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of vertices.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di vertici.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            ElseIf iret = 2 Then
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of triangles.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di triangoli.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If

        g_db.rp3_trasla_vertici_su_fossato(iei)

        g_db.db3_svuota_isoipse()

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Levels the slope to the rocktrap top through rp3_trasla_vertici_su_base_fossato. There is no
    ''' adjacency check and no densification, as in rspi.
    ''' </summary>
    Private Sub c_rpa_fspi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_fspi.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select an rocktrap", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un fossato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the rocktrap.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il fossato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Level the slope to the rocktrap's top level?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Spianare il versante alla sommità del fossato?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I vertici del profilo saranno modificati in modo permanente, senza memorizzare la posizione precedente."
        End If

        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        g_db.rp3_trasla_vertici_su_base_fossato(iei)

        g_db.db3_svuota_isoipse()

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Assigns terrain types for the selected rocktrap via rp3_assegna_tipiterreno_su_fossato, then
    ''' does a full refresh without calling db3_svuota_isoipse.
    ''' </summary>
    Private Sub c_rpa_fast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_fast.Click
        Dim iei As Integer = c_rpa.SelectedIndex

        If iei < 0 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please select a rocktrap", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Selezionare un fossato", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        If g_db.rp2_npt(iei) <= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Please define at least a segment for the rocktrap.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Definire almeno un segmento per il fossato.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return
        End If

        Dim stringa As String = String.Empty

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            stringa = "Assign the selected terrain types to the rocktrap's triangles?" & Environment.NewLine
            stringa = stringa & "Warning: this operation cannot be undone." & Environment.NewLine
            stringa = stringa & "The edges of the profile will be permanently edited without storing the previous position."
        Else
            stringa = "Assegnare ai triangoli sottostanti la forma del fossato i tipi di terreno selezionati?" & Environment.NewLine
            stringa = stringa & "Attenzione: la modifica non è annullabile." & Environment.NewLine
            stringa = stringa & "I tipi di terreno saranno modificati in modo permanente, senza memorizzare il valore precedente."
        End If

        If MessageBox.Show(stringa, g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Return

        g_db.rp3_assegna_tipiterreno_su_fossato(iei)

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3D(False)
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Only column 2 is range-checked, and its value must be above 0. Columns 0 and 1 accept any
    ''' number, including negative ones.
    ''' </summary>
    Private Sub c_rpa_pt_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs)
        If m_DisattivaEvento Then Return
        Dim iCol As Integer = e.ICol
        If iCol = 2 Then
            If e.ValoreNumeroNuovo <= 0 Then e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' The grid column picks the array to write: 0 goes to ba2_xi, 1 to ba2_yi and 2 to ba2_hi. The
    ''' row e.IRig is the second index. For example, entering 12.5 in row 3, column 1 sets
    ''' ba2_yi(iei, 3) = 12.5. Any other column stores nothing but still triggers the redraw.
    ''' </summary>
    Private Sub c_rpa_pt_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs)
        If m_DisattivaEvento Then Return
        Dim iei As Integer = c_rpa.SelectedIndex
        If iei < 0 Then Return

        Select Case e.ICol
            Case 0
                g_db.ba2_xi(iei, e.IRig) = c_rpa_pt.GriValoreNumero(e.IRig, e.ICol)
            Case 1
                g_db.ba2_yi(iei, e.IRig) = c_rpa_pt.GriValoreNumero(e.IRig, e.ICol)
            Case 2
                g_db.ba2_hi(iei, e.IRig) = c_rpa_pt.GriValoreNumero(e.IRig, e.ICol)
        End Select

        m_DisattivaEvento = True
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

    Private Sub c_rpa_pt_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs)
        If m_DisattivaEvento Then Return

        m_DisattivaEvento = True

        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' In demo mode, this handler adds an embankment only while rp2_nro is 0. Otherwise it warns
    ''' and returns.
    ''' </summary>
    Private Sub c_rpa_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_agg.Click
        If g_dp.DemoAttiva AndAlso g_db.rp2_nro >= 1 Then
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Operation not allowed for DEMO version.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Operazione non consentita per versione DEMO.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            Return
        End If

        Dim iret As Integer = 0

        ' A return of 1 means the item limit was reached: the handler warns and stops without
        ' refreshing. Any other value continues.
        iret = g_db.db3_aggiungi_rilevato()

        Select Case iret
            Case 1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    MessageBox.Show("Reached the maximum number of embankments.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    MessageBox.Show("Raggiunto il numero massimo di rilevati.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
                Return
        End Select

        m_DisattivaEvento = True
        ' CtrAggiornaRpa receives the last index, rp2_nro - 1. For example, with four items it
        ' receives 3.
        CtrAggiornaRpa(g_db.rp2_nro - 1)
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False

    End Sub

    ''' <summary>
    ''' Deletes the selected item, or the last one when the selection is missing or out of range.
    ''' For example, with rp2_nro = 3 and SelectedIndex -1, index 2 is deleted. With rp2_nro = 0 the
    ''' index becomes -1 and nothing happens. No confirmation is asked.
    ''' </summary>
    Private Sub c_rpa_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_rpa_eli.Click
        Dim iei As Integer = c_rpa.SelectedIndex
        If iei < 0 OrElse iei >= g_db.rp2_nro Then iei = g_db.rp2_nro - 1
        If iei < 0 Then Return

        g_db.db3_elimina_rilevato(iei)

        m_DisattivaEvento = True
        CtrAggiorna(Nothing)
        CtrDisegnaCad3DRidisegnaRilevati()
        m_DisattivaEvento = False
    End Sub

End Class
