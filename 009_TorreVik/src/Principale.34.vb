' Main-form handlers for the retaining-wall program. They cover three kinds of input: the per-bulb
' penetration data, the soil-strength mode of the uphill terrain, and the earth-pressure
' coefficient options. They also handle DXF/JPG export of the drawings, the import and export of
' stratigraphies, and the launch of external modules. Per-item data lives in arrays indexed by the
' selected item of a combo box (cmb_tir_bulbo, cmb_ter_terreno). The shared flag m_eventoff mutes
' the guarded handlers while the code itself fills controls. Most edits end with
' BottoneCalcolaVisibile(True), which marks that a new calculation is needed.
Imports MideVan
Imports MideVan.CB
Imports MideVan.Geo
Imports MideVan_Norme

Partial Public Class Principale

#Region "Bulbi"

    '----------------
    Private Sub rb_tir_nspt0_CheckedChanged(sender As Object, e As EventArgs) Handles rb_tir_nspt0.CheckedChanged
        ' The two radio buttons of the pair write the same value when the user toggles them. If
        ' nspt0 becomes checked, this handler stores 0; nspt1 then unchecks, and its handler also
        ' stores 0. Neither handler checks m_eventoff, so they also run during programmatic
        ' changes.
        If rb_tir_nspt0.Checked = True Then
            ' The input type is stored for the bulb currently selected in cmb_tir_bulbo. Each bulb
            ' keeps its own type.
            ESG1_bulb_sptTipo(cmb_tir_bulbo.SelectedIndex) = 0
            AggiornaRbBulbo(0, cmb_tir_bulbo.SelectedIndex)
        Else
            ESG1_bulb_sptTipo(cmb_tir_bulbo.SelectedIndex) = 1
            AggiornaRbBulbo(1, cmb_tir_bulbo.SelectedIndex)
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    '----------------
    Private Sub rb_tir_nspt1_CheckedChanged(sender As Object, e As EventArgs) Handles rb_tir_nspt1.CheckedChanged
        If rb_tir_nspt1.Checked = True Then
            ' Mirror of the nspt0 handler. Checked here means type 1, unchecked means type 0.
            ESG1_bulb_sptTipo(cmb_tir_bulbo.SelectedIndex) = 1
            AggiornaRbBulbo(1, cmb_tir_bulbo.SelectedIndex)
        Else
            ESG1_bulb_sptTipo(cmb_tir_bulbo.SelectedIndex) = 0
            AggiornaRbBulbo(0, cmb_tir_bulbo.SelectedIndex)
        End If
        BottoneCalcolaVisibile(True)
    End Sub

    '-----------------
    Public Sub AggiornaRbBulbo(ind As Integer, ib As Integer)
        If ESG1_bulb_tsusva(ib) = BustDoixTipoSuolo.sabbia_ghiaia Then
            If ind = 0 Then
                c_tir_bulb_pl.Enabled = True
                c_tir_bulb_plMin.Enabled = False
                c_tir_bulb_plMed.Enabled = False
                c_tir_bulb_plNum.Enabled = False
            Else
                c_tir_bulb_pl.Enabled = False
                c_tir_bulb_plMin.Enabled = True
                c_tir_bulb_plMed.Enabled = True
                c_tir_bulb_plNum.Enabled = True
            End If
        Else
            If ind = 0 Then
                c_tir_bulb_nspt.Enabled = True
                c_tir_bulb_nsptMin.Enabled = False
                c_tir_bulb_nsptMed.Enabled = False
                c_tir_bulb_nsptNum.Enabled = False
            Else
                c_tir_bulb_nspt.Enabled = False
                c_tir_bulb_nsptMin.Enabled = True
                c_tir_bulb_nsptMed.Enabled = True
                c_tir_bulb_nsptNum.Enabled = True
            End If
        End If
    End Sub

    '-------------
    Private Sub c_tir_bulb_nsptMax_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_nsptMin.ISNumTextChanging
        ' Wired to c_tir_bulb_nsptMin even though the method name says Max. Values from 0 to 100
        ' inclusive are accepted. When a value is rejected, the array keeps its previous value.
        If m_eventoff Then Exit Sub
        If e.ValoreNuovo < 0.0# Or e.ValoreNuovo > 100.0# Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            ' CInt uses banker's rounding, so 12.5 is stored as 12 and 13.5 as 14.
            ESG1_bulb_sptMin(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    '-------------
    Private Sub c_tir_bulb_nsptMed_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_nsptMed.ISNumTextChanging
        If m_eventoff Then Exit Sub
        ' Same 0–100 rule as the min field, written to the median array of the selected bulb.
        If e.ValoreNuovo < 0.0# Or e.ValoreNuovo > 100.0# Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            ESG1_bulb_sptMed(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
            BottoneCalcolaVisibile(True)
        End If
    End Sub

    '------------
    Private Sub c_tir_bulb_nsptNum_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tir_bulb_nsptNum.ISNumTextChanging
        If m_eventoff Then Exit Sub
        ' Same 0–100 rule, written to the count array of the selected bulb.
        If e.ValoreNuovo < 0.0# Or e.ValoreNuovo > 100.0# Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            ESG1_bulb_sptNum(cmb_tir_bulbo.SelectedIndex) = CInt(e.ValoreNuovo)
            BottoneCalcolaVisibile(True)
        End If
    End Sub


#End Region

#Region "Finestre II livello"

    Private Sub ManualeToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ManualeToolStripMenuItem2.Click
        ' The comparison ignores case, so "EN" or "Fr" also match. Any other language code, for
        ' example "de", opens the default Italian manual.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            g_dp.ApriManualePDF("mr_manuale_en.pdf")
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            g_dp.ApriManualePDF("mr_manuale_fr.pdf")
        Else
            g_dp.ApriManualePDF("mr_manuale.pdf")
        End If
    End Sub

    Private Sub cb_ris_elv_fs_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ris_elv_mom_fs.CheckedChanged
        ' Each of these three result checkboxes only redraws the results with Visualizza_RIS. The
        ' redraw is skipped while the code itself is setting the checkbox.
        If m_eventoff Then Exit Sub

        Visualizza_RIS()

    End Sub

    Private Sub cb_ris_fnd_fs_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ris_fnd_mom_fs.CheckedChanged
        If m_eventoff Then Exit Sub

        Visualizza_RIS()

    End Sub

    Private Sub cb_ris_pal_fs_CheckedChanged(sender As Object, e As EventArgs) Handles cb_ris_pal_mom_fs.CheckedChanged
        If m_eventoff Then Exit Sub

        Visualizza_RIS()

    End Sub

    '-------------
    Private Sub SismaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SismaToolStripMenuItem.Click
        ' The seismic dialog follows the standard in use: EC opens SismaEC, and every other value
        ' opens SismaNTC. Only an OK result marks the calculation as pending; Cancel leaves that
        ' state unchanged.
        If NOR_nor = NormativaUsata.EC Then
            Dim finestra As New SismaEC

            If finestra.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                BottoneCalcolaVisibile(True)
            End If

        Else
            Dim finestra As New SismaNTC

            If finestra.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                BottoneCalcolaVisibile(True)
            End If
        End If

    End Sub

    Private Sub Button53_Click(sender As Object, e As EventArgs)
        Dim opz As New Cad.OpzEsportaDxf
        ' EsportaRetini is turned off before the elevation drawing is written through
        ' ProgSalvaDXF.
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(SaveFileDialog1, cad_prova_elv, opz)
    End Sub


    Private Sub Button54_Click(sender As Object, e As EventArgs)
        Dim opz As New Cad.OpzEsportaDxf
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(SaveFileDialog1, cad_prova, opz)
    End Sub


    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs)
        If m_eventoff Then Exit Sub
        ' Redraws the foundation test with the current value of c_provaFnd and the selections of
        ' both toolbar combos.
        disegnaprova(c_provaFnd.NumValore, ToolStripComboBox3.SelectedIndex, ToolStripComboBox4.SelectedIndex)
    End Sub

#End Region

#Region "Verifiche"

    Private Sub cmb_casosel_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_casosel.SelectedIndexChanged
        If m_eventoff Then Exit Sub
        ' Copies the chosen case into cb_ris_casi. The m_eventoff guard stops this from echoing
        ' while cmb_casosel is filled by code.
        cb_ris_casi.SelectedIndex = cmb_casosel.SelectedIndex
    End Sub

    Private Sub CtrGri_Ver_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_Ver.ISGriTextChanging
        ' Every grid edit is accepted. The redraw happens afterwards, in the TextChanged handler.
        e.ConsentiModifica = True
    End Sub

    Private Sub CtrGri_Ver_ISGriTextChanged(sender As Object, e As CtrGriStringhe.ISGriIndexEventArgs) Handles CtrGri_Ver.ISGriTextChanged
        If m_eventoff Then Exit Sub

        Visualizza_RIS()

    End Sub

    Public Sub AggiornaTabellaVeRis()


    End Sub
#End Region

#Region "Suolo"

#Region "Stratigrafia"

    '---------------
    Private Sub ImportaStratigrafiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaStratigrafiaToolStripMenuItem.Click
        ' Events are muted before the picker opens, so that filling the controls after import does
        ' not fire their handlers.
        m_eventoff = True
        Dim stratigrafia As CtlStratigrafia = g_dp.CtlStratigrafiaScegliLocale()
        If stratigrafia Is Nothing Then
            ' The cancel path must also clear the flag. If it stayed set, every guarded handler on
            ' the form would remain silent.
            m_eventoff = False
            Exit Sub
        End If

        ' The backup is taken before the import changes the data.
        BackUpCrea()
        ImportaStratigrafia(stratigrafia)

        ' The terrain and stratigraphy controls are refreshed while events are still muted. Redraw
        ' and the calc-needed mark come only after the flag is cleared.
        AggiornaTerreno()
        AggiornaStratigrafia()

        m_eventoff = False
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    '---------------
    Private Sub EsportaStratigrafiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportaStratigrafiaToolStripMenuItem.Click
        ' EsportaStratigrafia runs outside the Try, so only the failure of adding to the local
        ' collection is caught and shown to the user.
        Dim stratigrafia As CtlStratigrafia = EsportaStratigrafia(False, 0)
        Try
            If stratigrafia Is Nothing Then Exit Sub
            g_dp.CtlStratigrafiaAggiungiLocale(stratigrafia)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "Palificate"

    Private Sub ISPalificateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ISPalificateToolStripMenuItem.Click
        ' The data is written to a temporary file in the program directory. A non-empty message
        ' means the export failed, and in that case the external module is not started.
        Dim nf As String = g_dp.DirProgra & "\" & "is_palificate_mr.tmp"
        Dim msg As String = ImportaEsporta.EsportaInPalificate(nf)
        If Not String.IsNullOrEmpty(msg) Then
            MessageBox.Show(msg, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The module receives the bare file name, not the full path built above.
        g_dp.AvviaModuloProtetto("IS_Palificate.exe", MideVan03.Chiave.IndiceModulo.Muri, "is_palificate_mr.tmp")

    End Sub

    Private Sub Dolmen3DToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Dolmen3DToolStripMenuItem.Click
        Dim m As New EspInDolmen

        If m.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then


        End If

    End Sub

#End Region

#Region "Terreno a monte"

    ''' <summary>
    ''' After the Select, AggiornaModoCalcoloTer sets every enabled state again from the stored
    ''' flags, so the flags written here decide what stays enabled. For non_coesivo no flag is
    ''' written, because that type always enables cohesion and friction.
    ''' </summary>
    Private Sub rb_ter_c_CheckedChanged(sender As Object, e As EventArgs) Handles rb_ter_c.CheckedChanged
        If m_eventoff Then Exit Sub
        If rb_ter_c.Checked = True Then
            '----------------
            Select Case TRF1_ter_tipo(cmb_ter_terreno.SelectedIndex)
                '----------------
                Case Tipo_Ter.coesivo
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = False
                    ' Cohesion-and-friction mode becomes the only active mode for this terrain;
                    ' the su and qu flags are cleared.
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = True
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = False
                    '----------------
                Case Tipo_Ter.non_coesivo
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = False
                    '----------------
                Case Tipo_Ter.roccia
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = False
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = True
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = False
            End Select
        End If


        ' The refresh runs with events muted, so that changing Enabled or values on the fields
        ' does not start other handlers.
        m_eventoff = True
        AggiornaModoCalcoloTer(cmb_ter_terreno.SelectedIndex)
        m_eventoff = False

        BottoneCalcolaVisibile(True)
    End Sub

    '----------------
    Private Sub rb_ter_cu_CheckedChanged(sender As Object, e As EventArgs) Handles rb_ter_cu.CheckedChanged
        If m_eventoff Then Exit Sub
        If rb_ter_cu.Checked = True Then
            '----------------
            Select Case TRF1_ter_tipo(cmb_ter_terreno.SelectedIndex)
                '----------------
                Case Tipo_Ter.coesivo
                    c_ter_coe.Enabled = False
                    c_ter_phi.Enabled = False
                    c_ter_su.Enabled = True
                    c_ter_qu.Enabled = False
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = True
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = False
                    '----------------
                Case Tipo_Ter.non_coesivo
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = False
                    '----------------
                Case Tipo_Ter.roccia
                    c_ter_coe.Enabled = False
                    c_ter_phi.Enabled = False
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = True
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = False
            End Select
        End If

        ' As in the other mode handlers, the final enabled state comes from AggiornaModoCalcoloTer
        ' applied to the flags.
        m_eventoff = True
        AggiornaModoCalcoloTer(cmb_ter_terreno.SelectedIndex)
        m_eventoff = False

        BottoneCalcolaVisibile(True)
    End Sub

    '----------------
    Private Sub rb_ter_qu_CheckedChanged(sender As Object, e As EventArgs) Handles rb_ter_qu.CheckedChanged
        If m_eventoff Then Exit Sub
        If rb_ter_qu.Checked = True Then
            '----------------
            Select Case TRF1_ter_tipo(cmb_ter_terreno.SelectedIndex)
                '----------------
                Case Tipo_Ter.coesivo
                    c_ter_coe.Enabled = False
                    c_ter_phi.Enabled = False
                    c_ter_su.Enabled = True
                    c_ter_qu.Enabled = False
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = True
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = False
                    '----------------
                Case Tipo_Ter.non_coesivo
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = False
                    '----------------
                Case Tipo_Ter.roccia
                    c_ter_coe.Enabled = False
                    c_ter_phi.Enabled = False
                    c_ter_su.Enabled = False
                    c_ter_qu.Enabled = True
                    TRF1_ter_coe_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_su_si(cmb_ter_terreno.SelectedIndex) = False
                    TRF1_ter_qu_si(cmb_ter_terreno.SelectedIndex) = True
            End Select
        End If

        m_eventoff = True
        AggiornaModoCalcoloTer(cmb_ter_terreno.SelectedIndex)
        m_eventoff = False

        BottoneCalcolaVisibile(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the enabled state of the four strength fields from the flags of terrain ind. All
    ''' four are disabled first, then re-enabled by type. coesivo reacts to coe_si and su_si. roccia
    ''' reacts to coe_si and qu_si. non_coesivo always enables cohesion and friction. Any other type
    ''' leaves all four disabled. For example, roccia with coe_si False and qu_si True enables only
    ''' c_ter_qu.
    ''' </summary>
    Public Sub AggiornaModoCalcoloTer(ind As Integer)
        c_ter_coe.Enabled = False
        c_ter_phi.Enabled = False
        c_ter_su.Enabled = False
        c_ter_qu.Enabled = False
        Select Case TRF1_ter_tipo(ind)
            Case Tipo_Ter.coesivo
                If TRF1_ter_coe_si(ind) = True Then
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                End If
                ' The flags are tested independently, so a terrain with both coe_si and su_si True
                ' would get all three fields enabled.
                If TRF1_ter_su_si(ind) = True Then
                    c_ter_su.Enabled = True
                End If
            Case Tipo_Ter.non_coesivo
                c_ter_coe.Enabled = True
                c_ter_phi.Enabled = True
            Case Tipo_Ter.roccia
                If TRF1_ter_coe_si(ind) = True Then
                    c_ter_coe.Enabled = True
                    c_ter_phi.Enabled = True
                End If
                If TRF1_ter_qu_si(ind) = True Then
                    c_ter_qu.Enabled = True
                End If
        End Select
    End Sub

#End Region

#End Region

#Region "Molla"

    Private Sub SalvadxfToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles SalvadxfToolStripMenuItem.Click
        Dim opz As New Cad.OpzEsportaDxf
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(SaveFileDialog1, cad_prova_elv, opz)
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        Dim opz As New Cad.OpzEsportaDxf
        opz.EsportaRetini = False
        g_dp.ProgSalvaDXF(SaveFileDialog1, cad_prova, opz)

    End Sub

    Private Sub SalvajpgToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvajpgToolStripMenuItem.Click
        ' The dialog is set up again on each call because SaveFileDialog1 is shared with the DXF
        ' export.
        SaveFileDialog1.Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = "mur"

        Dim jpg As Bitmap

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The bitmap is created only after OK, so cancelling allocates nothing.
            jpg = cad_prova_elv.CadImmagineBitmap(1000)
            Try
                jpg.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
            Finally
                ' The bitmap is disposed after the save, even a failed one, since a new one is created on
                ' every export.
                jpg.Dispose()
            End Try
        Else
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' Same flow as the elevation JPG export, but rendered from cad_prova.
        SaveFileDialog1.Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = "mur"

        Dim jpg As Bitmap

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            jpg = cad_prova.CadImmagineBitmap(1000)
            Try
                jpg.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
            Finally
                jpg.Dispose()
            End Try
        Else
            Exit Sub
        End If

    End Sub

    Private Sub menu_sez_elev_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles menu_sez_elev.Closed
        ' Closing the section menu redraws the elevation test with the current value and combo
        ' selections, so menu choices take effect on close.
        disegnaprova_elv(c_prova.NumValore, ToolStripComboBox1.SelectedIndex, ToolStripComboBox2.SelectedIndex)
    End Sub

    Private Sub menu_sez_fond_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles menu_sez_fond.Closed
        ' Same as above for the foundation test drawing.
        disegnaprova(c_provaFnd.NumValore, ToolStripComboBox3.SelectedIndex, ToolStripComboBox4.SelectedIndex)
    End Sub

    Private Sub RidisegnaToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles RidisegnaToolStripMenuItem2.Click
        disegnaprova_elv(c_prova.NumValore, ToolStripComboBox1.SelectedIndex, ToolStripComboBox2.SelectedIndex)
    End Sub

    Private Sub RidisegnaToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles RidisegnaToolStripMenuItem3.Click
        disegnaprova(c_provaFnd.NumValore, ToolStripComboBox3.SelectedIndex, ToolStripComboBox4.SelectedIndex)
    End Sub

#End Region

    '---------
    Private Sub Button52_Click(sender As Object, e As EventArgs) Handles Button52.Click
        ' ProgApriDXF returning False, for a cancelled or failed open, ends the import before
        ' anything is drawn.
        Dim lettore As New DXFLettoreGeometria
        If Not g_dp.ProgApriDXF(OpenFileDialog1, lettore, False) Then Exit Sub

        Dim pl As New G2dPolilinea

        ' Drawing is suspended during the bulk add and released afterwards, so the view refreshes
        ' once instead of once per segment.
        cad_principale.CadSospendiDisegno = True

        If lettore.Segmenti2D.Count > 0 Then
            For i As Integer = 0 To lettore.Segmenti2D.Count - 1
                ' Only the 2D segments read from the file are added, each in black.
                cad_principale.CadAggiungiSegmento(lettore.Segmenti2D.Item(i).p0, lettore.Segmenti2D.Item(i).p1, "", Color.Black)
            Next
        End If

        cad_principale.CadSospendiDisegno = False

    End Sub
    Private Sub Button25_Click_1(sender As Object, e As EventArgs) Handles Button25.Click
        Dim mess As String = ""
        mess = "Nel calcolare la spinte del terreno a monte se il muro è vincolato rigidamente " & vbCrLf &
               "è più corretto utilizzare ""K0"", altrimenti è più usuale l'utilizzo di ""Ka""."
        MessageBox.Show(mess, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' No range check is applied and m_eventoff is not tested, so every value is stored for the
    ''' selected terrain and triggers a full redraw.
    ''' </summary>
    Private Sub c_ter_k0_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_k0.ISNumTextChanging
        TRF1_ter_k0(cmb_ter_terreno.SelectedIndex) = e.ValoreNuovo
        e.ConsentiModifica = True
        RidisegnaTutto()
        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_opz_K0_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_K0.CheckedChanged
        ' The option flags and the enabled states are updated before the m_eventoff test. This
        ' keeps them in step with the radio buttons even when the form is loaded by code; only the
        ' recalculation and redraw are skipped.
        FEM_temp_ka = Not rb_opz_K0.Checked
        c_ter_k0.Enabled = rb_opz_K0.Checked
        rb_opz_Ka_sis.Enabled = rb_opz_Ka.Checked
        rb_opz_K0_pur.Enabled = rb_opz_K0.Checked
        cmb_TcarN_modi.Enabled = rb_opz_K0.Checked

        If m_eventoff Then Exit Sub

        ' Betam/Betas and Kh/Kv are recomputed before the thrust data is built for the selected
        ' case.
        FemLocale.CalcolaBetamBetas()
        FemLocale.CalcolaKhKv()


        ' The second argument is 1 when the selected case has its seismic flag set, and 0
        ' otherwise.
        Dim dati As GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(dati, cp2_cz(2, 0))

        ' tempVer_vis_spintaM stays True only for the duration of this drawing block.
        tempVer_vis_spintaM = True

        cad_principale.CadSospendiDisegno = True
        ' The "SpTer" layer is activated and emptied first, so the new uphill thrust replaces the
        ' old one instead of being drawn over it.
        cad_principale.CadLivelli.Attiva("SpTer")
        cad_principale.CadSvuotaLivelloAttivo()

        Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, sp, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)

        cad_principale.CadSospendiDisegno = False

        tempVer_vis_spintaM = False

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_opz_K0_pur_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rb_opz_K0_pur.SelectedIndexChanged
        ' Index 1 means not pure. Every other index, including -1 when nothing is selected, sets
        ' FEM_temp_k0_puro to True.
        If rb_opz_K0_pur.SelectedIndex = 1 Then
            FEM_temp_k0_puro = False
        Else
            FEM_temp_k0_puro = True
        End If

        ' The flag above is always updated; only the recomputation and redraw of the thrust depend
        ' on m_eventoff.
        If m_eventoff Then Exit Sub

        FemLocale.CalcolaBetamBetas()
        FemLocale.CalcolaKhKv()


        Dim dati As GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(dati, cp2_cz(2, 0))

        tempVer_vis_spintaM = True

        cad_principale.CadSospendiDisegno = True
        cad_principale.CadLivelli.Attiva("SpTer")
        cad_principale.CadSvuotaLivelloAttivo()

        Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, sp, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)

        cad_principale.CadSospendiDisegno = False

        tempVer_vis_spintaM = False

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_opz_Ka_CheckedChanged(sender As Object, e As EventArgs) Handles rb_opz_Ka.CheckedChanged
        ' This pairs with rb_opz_K0: a toggle fires both handlers, and both derive FEM_temp_ka and
        ' the enabled states consistently. The Ka seismic choice follows Ka, while the pure-K0
        ' choice and cmb_TcarN_modi follow K0.
        FEM_temp_ka = rb_opz_Ka.Checked
        c_ter_k0.Enabled = Not rb_opz_Ka.Checked
        rb_opz_Ka_sis.Enabled = rb_opz_Ka.Checked
        rb_opz_K0_pur.Enabled = rb_opz_K0.Checked
        cmb_TcarN_modi.Enabled = rb_opz_K0.Checked

        If m_eventoff Then Exit Sub

        FemLocale.CalcolaBetamBetas()
        FemLocale.CalcolaKhKv()


        Dim dati As GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(dati, cp2_cz(2, 0))

        tempVer_vis_spintaM = True

        cad_principale.CadSospendiDisegno = True
        cad_principale.CadLivelli.Attiva("SpTer")
        cad_principale.CadSvuotaLivelloAttivo()

        Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, sp, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)

        cad_principale.CadSospendiDisegno = False

        tempVer_vis_spintaM = False

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub rb_opz_Ka_sis_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rb_opz_Ka_sis.SelectedIndexChanged
        ' Maps index 1 to 1 and 2 to 2. Every other index, including -1, falls back to 0.
        If rb_opz_Ka_sis.SelectedIndex = 1 Then
            FEM_temp_ka_sis = 1
        ElseIf rb_opz_Ka_sis.SelectedIndex = 2 Then
            FEM_temp_ka_sis = 2
        Else
            FEM_temp_ka_sis = 0
        End If

        If m_eventoff Then Exit Sub

        FemLocale.CalcolaBetamBetas()
        FemLocale.CalcolaKhKv()


        Dim dati As GeoMuroSpintaCuneo = SpinTer.ImpostaDatiSpinte(RIS_CasSel, If(CAS1_Ssm_SI(RIS_CasSel), 1, 0))
        Dim sp As GeoMuroSpintaCuneo.DatiSpinta = SpinTer.CalcolaSpintaAttiva(dati, cp2_cz(2, 0))

        tempVer_vis_spintaM = True

        cad_principale.CadSospendiDisegno = True
        cad_principale.CadLivelli.Attiva("SpTer")
        cad_principale.CadSvuotaLivelloAttivo()

        Disegni.DisegnaSpintaMonte(cad_principale.CadDisegno, sp, FEM_temp_ka, CheckBox6.Checked, CheckBox9.Checked)

        cad_principale.CadSospendiDisegno = False

        tempVer_vis_spintaM = False

        BottoneCalcolaVisibile(True)
    End Sub

    Private Sub Button40_Click(sender As Object, e As EventArgs) Handles Button40.Click
        ' Fills c_p2 with the total pressure derived from the height in c_p1 for the selected
        ' case. The result is only shown in the control and not stored elsewhere here.
        c_p2.NumValore = CalcolaPressioneTotaleDaQuota_(c_p1.NumValore, RIS_CasSel)

    End Sub

    Private Sub c_p1_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_p1.ISNumTextChanging
        ' Any value is accepted, and nothing is stored here; c_p1 is read only when Button40 is
        ' pressed.
        e.ConsentiModifica = True
    End Sub

    Private Sub c_p2_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_p2.ISNumTextChanging
        e.ConsentiModifica = True

    End Sub

    Private Sub c_coefFilt_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_coefFilt.ISNumTextChanging
        ' Only values from 0 to 1 inclusive are accepted. For example, 1.2 is refused and
        ' FEM_temp_coefFilt keeps its previous value. Unlike most handlers here, this one ignores
        ' m_eventoff.
        If e.ValoreNuovo >= 0.0# And e.ValoreNuovo <= 1.0# Then
            FEM_temp_coefFilt = e.ValoreNuovo
            e.ConsentiModifica = True
            BottoneCalcolaVisibile(True)
        Else
            e.ConsentiModifica = False
        End If
    End Sub

End Class
