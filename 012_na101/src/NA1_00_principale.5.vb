' Sets up and drives the joint form: it fills the form's lists and panels at start-up, loads and
' saves the project as tagged text lines, saves the drawing, and refreshes the panel from the
' shared NA1_31 and NA1_32 globals. Loading and saving use the same tag strings for the form's
' fields. Several routines set NA1_34_disattivaclick to 1 while they change controls from code and
' reset it to 0 when done. The panel refresh selects combo entries by stored integer index, so it
' relies on the items created by the start-up routine. Results come back through a ByRef ritorno
' flag, 1 for success and 0 for failure.
Imports tipoelementoelettrico_namespace.VariabiliGlobali
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.IO.Directory
Imports System.IO.Path
Imports p_gest.gest
Imports bulloni_comune


Imports na101.VarBan
Partial Public Class NA1_00_principale

    ''' <summary>
    ''' Start-up routine: reads the 3D data, fills every combo with its fixed or shared items, shows
    ''' only the profile panel and clears the click-suppression flag at the end.
    ''' </summary>
    Public Sub NA1_10_impostazioni_iniziali()

        ' The flag stays at 1 for the whole setup, so every control change below happens while it
        ' is raised.
        NA1_34_disattivaclick = 1
        ' The read outcome is stored in NA1_34_lettura_dati3D_riuscita by reference, and the
        ' routine then limits the work to ultimate-limit-state cases for set 0.
        Call NA1_10_lettura_dati_3d(NA1_34_lettura_dati3D_riuscita)
        Call NA1_50_solo_casi_slu(0)
        Dim i As Integer
        ' Both profile combos are filled from the same list in the same order, so one index means
        ' the same profile in either combo.
        profiloTrave_c.Items.Clear()
        profiloArcareccio_c.Items.Clear()
        For i = 0 To NA1_31_profili_numero - 1
            profiloTrave_c.Items.Add(NA1_31_profili_nome(i))
            profiloArcareccio_c.Items.Add(NA1_31_profili_nome(i))
        Next

        ' Item order matters: NA1_10_pnn2_gestione_pannello selects by NA1_31_sald_tipover, so 0
        ' means the effective throat section and 1 the rotated one.
        cmb_sal_tipover_c.Items.Clear()
        cmb_sal_tipover_c.Items.Add("Sezione di gola effettiva")
        cmb_sal_tipover_c.Items.Add("Sezione di gola ribaltata")


        ' The same rule applies here: NA1_31_flan_forze_contatto 0 selects "absence" and 1 selects
        ' "presence" of contact forces.
        cmb_fla_tstub_cont_c.Items.Clear()
        cmb_fla_tstub_cont_c.Items.Add("Assenza forze di contatto")
        cmb_fla_tstub_cont_c.Items.Add("Presenza forze di contatto")

        cmb_bul_dati_c.Items.Clear()
        ' The upper bound is inclusive, so BU5_numerotipi entries are added.
        For i = 0 To BU5_numerotipi - 1
            cmb_bul_dati_c.Items.Add(NA1_32_bul_dati.sigla_(i))
        Next
        ' Only the profile section starts checked. The other six start unchecked.
        CB_profili_c.Checked = True
        CB_fazzoletti_c.Checked = False
        CB_piastra_c.Checked = False
        CB_nervature_c.Checked = False
        CB_bulloni_c.Checked = False
        CB_saldature_c.Checked = False
        CB_contr_geometria_c.Checked = False
        ' Each group box's visibility is copied from its checkbox, so panels and checkboxes start
        ' in step.
        GB_profili_c.Visible = CB_profili_c.Checked
        GB_fazzoletti_c.Visible = CB_fazzoletti_c.Checked
        GB_piastra_c.Visible = CB_piastra_c.Checked
        GB_nervature_c.Visible = CB_nervature_c.Checked
        GB_bulloni_c.Visible = CB_bulloni_c.Checked
        GB_saldature_c.Visible = CB_saldature_c.Checked
        GB_contr_geometria_c.Visible = CB_contr_geometria_c.Checked

        ' All seven section buttons start with the same "tasto_su" image from ImageList1.
        Bt_profili_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_fazzoletti_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_piastra_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_nervature_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_bulloni_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_saldature_c.BackgroundImage = ImageList1.Images.Item("tasto_su")
        Bt_contr_geometria_c.BackgroundImage = ImageList1.Images.Item("tasto_su")


        ' Rib count is limited to 0, 1 or 2, and the combo starts at 0.
        cmb_nerv_num_c.Items.Clear()
        cmb_nerv_num_c.Items.Add("0")
        cmb_nerv_num_c.Items.Add("1")
        cmb_nerv_num_c.Items.Add("2")
        cmb_nerv_num_c.SelectedIndex = 0

        NA1_34_disattivaclick = 0

        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads a project file by handing each text line to a chain of tag-matching assigners that
    ''' write straight into the globals. It then derives the node name and recomputes the dependent
    ''' results.
    ''' </summary>
    Public Sub NA1_10_fil_aprifile(nomout As String, ByRef ritorno As Integer)
        Dim testo As String
        Dim ogg As String
        testo = ""
        ogg = ""

        ' Success is assumed, and only the Catch sets ritorno to 0.
        ritorno = 1
        Try
            ' The Using block closes the reader even when an exception leaves the loop.
            Using objReader As New System.IO.StreamReader(nomout)
                ' ogg starts as an empty string so the loop runs at least once. It stops after
                ' ReadLine returns Nothing at end of file.
                Do While ogg IsNot Nothing
                    ogg = objReader.ReadLine()
                    ' The first assigner that returns 1 consumes the line, so branch order decides
                    ' which tag wins. A line that no branch, including the MA4 and BU4 readers,
                    ' accepts is skipped.
                    If recordfiledatAssegna_(ogg, NA1_31_nomenodo, "NA1_31_nomenodo") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_32_trv.Nome, "NA1_32_trv_nome") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_arc.Nome, "NA1_32_arc_nome") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_faz_spe, "NA1_31_faz_spe") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_faz_rientr, "NA1_31_faz_rientr") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_faz_lung, "NA1_31_faz_lung") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_faz_alt, "NA1_31_faz_alt") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_faz_incl, "NA1_31_faz_incl") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_pia_spe, "NA1_31_pia_spe") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_pia_larg, "NA1_31_pia_larg") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_pia_alt, "NA1_31_pia_alt") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_nerv_spe, "NA1_31_nerv_spe") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_nerv_num, "NA1_31_nerv_num") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_bul_forauto, "NA1_31_bul_forauto") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_bul_foro, "NA1_31_bul_foro") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_bul_e1, "NA1_31_bul_e1") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_bul_e2, "NA1_31_bul_e2") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sald_lato1, "NA1_31_sald_a1") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sald_lato2, "NA1_31_sald_a2") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sald_s, "NA1_31_sald_s") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sald_tipover, "NA1_31_sald_tipover") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sol_deltaX_tipo, "NA1_31_sol_deltaX_tipo") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_sol_deltaX_ass_valore, "NA1_31_sol_deltaX_ass_valore") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_31_flan_forze_contatto, "NA1_31_flan_forze_contatto") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_31_flan_fine_trave, "NA1_31_flan_fine_trave") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).sbalzo_3d, "NA1_32_sbalzo_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).raccor_3d, "NA1_32_raccor_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nronod_3d, "NA1_32_nronod_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomnod_3d, "NA1_32_nomnod_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomarc_3d, "NA1_32_nomarc_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomsba_3d, "NA1_32_nomsba_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomrac_3d, "NA1_32_nomrac_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomtrvSX_3d, "NA1_32_nomtrvSX_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).nomtrvDX_3d, "NA1_32_nomtrvDX_3d") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).cas_attivo_3d, "NA1_32_cas_attivo_3d") = 1 Then

                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).locale, "NA1_32_sol_locale") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).Numero, "NA1_32_sol_Numero") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).Nr, "NA1_32_sol_Nr") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).Ty, "NA1_32_sol_Ty") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).Tz, "NA1_32_sol_Tz") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).MomT, "NA1_32_sol_MomT") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).MomY, "NA1_32_sol_MomY") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).MomZ, "NA1_32_sol_MomZ") = 1 Then
                    ElseIf recordfiledatAssegna_(ogg, NA1_32_sol(0).descr, "NA1_32_sol_descr") = 1 Then

                    ElseIf MA4_leggi_dati_da_file_(ogg, 0) = 1 Then

                    ElseIf BU4_leggi_dati_da_file_(ogg, "NA1_32_bul_dati", NA1_32_bul_dati) = 1 Then

                    End If
                Loop
            End Using

            ' The node name is replaced with the file name without its path, whatever value was
            ' read from the file.
            NA1_31_nomenodo = nomefilesenzapath_(nomout)
            Me.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, NA1_31_nomenodo, False)
            ' The material info and the governing forces for set 0 are recomputed only after all
            ' inputs are loaded, so they must stay after the loop.
            NA1_02_Module1.NA1_50_infomat()
            Call NA1_02_Module1.NA1_50_sol_punmax(0)

        Catch ex As Exception
            ' Any exception lands here, whether it comes from opening, reading or the
            ' recomputation.
            MsgBox("Errore in lettura del file " + nomout + vbCr + _
                   "Messaggio: " + ex.Message, vbExclamation, ge2_TITOLOPROG)
            ' Globals assigned before the failure keep their new values. Nothing is rolled back.
            ritorno = 0
        End Try
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes the project as one tagged value per line, using the same tags the loader matches,
    ''' followed by the material and bolt blocks.
    ''' </summary>
    Public Sub NA1_10_fil_salvafile(nomout As String, ByRef ritorno As Integer)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        ritorno = 1
        Try
            ' This StreamWriter constructor overwrites an existing file rather than appending to
            ' it.
            Using objWriter As New System.IO.StreamWriter(nomout)
                ' A header line identifying the file type comes first.
                objWriter.WriteLine(vg4_salvaFilePrimaRiga_("file_NA101", "non_presente", 0.0))
                SalvaDatoFile(objWriter, dataSalvataggio_(), "dataSalvataggio", "")
                SalvaDatoFile(objWriter, NA1_31_nomenodo, "NA1_31_nomenodo", "")
                SalvaDatoFile(objWriter, NA1_32_trv.Nome, "NA1_32_trv_nome", "")
                SalvaDatoFile(objWriter, NA1_32_arc.Nome, "NA1_32_arc_nome", "")

                SalvaDatoFile(objWriter, NA1_31_faz_spe, "NA1_31_faz_spe", "")
                SalvaDatoFile(objWriter, NA1_31_faz_rientr, "NA1_31_faz_rientr", "")
                SalvaDatoFile(objWriter, NA1_31_faz_lung, "NA1_31_faz_lung", "")
                SalvaDatoFile(objWriter, NA1_31_faz_alt, "NA1_31_faz_alt", "")
                SalvaDatoFile(objWriter, NA1_31_faz_incl, "NA1_31_faz_incl", "")

                SalvaDatoFile(objWriter, NA1_31_pia_spe, "NA1_31_pia_spe", "")
                SalvaDatoFile(objWriter, NA1_31_pia_larg, "NA1_31_pia_larg", "")
                SalvaDatoFile(objWriter, NA1_31_pia_alt, "NA1_31_pia_alt", "")

                SalvaDatoFile(objWriter, NA1_31_nerv_spe, "NA1_31_nerv_spe", "")
                SalvaDatoFile(objWriter, NA1_31_nerv_num, "NA1_31_nerv_num", "")

                SalvaDatoFile(objWriter, NA1_31_bul_forauto, "NA1_31_bul_forauto", "")
                SalvaDatoFile(objWriter, NA1_31_bul_foro, "NA1_31_bul_foro", "")
                SalvaDatoFile(objWriter, NA1_31_bul_e1, "NA1_31_bul_e1", "")
                SalvaDatoFile(objWriter, NA1_31_bul_e2, "NA1_31_bul_e2", "")

                SalvaDatoFile(objWriter, NA1_31_sald_lato1, "NA1_31_sald_a1", "")
                SalvaDatoFile(objWriter, NA1_31_sald_lato2, "NA1_31_sald_a2", "")
                SalvaDatoFile(objWriter, NA1_31_sald_s, "NA1_31_sald_s", "")
                SalvaDatoFile(objWriter, NA1_31_sald_tipover, "NA1_31_sald_tipover", "")

                SalvaDatoFile(objWriter, NA1_31_sol_deltaX_tipo, "NA1_31_sol_deltaX_tipo", "")
                SalvaDatoFile(objWriter, NA1_31_sol_deltaX_ass_valore, "NA1_31_sol_deltaX_ass_valore", "")

                SalvaDatoFile(objWriter, NA1_31_flan_forze_contatto, "NA1_31_flan_forze_contatto", "")
                SalvaDatoFile(objWriter, NA1_31_flan_fine_trave, "NA1_31_flan_fine_trave", "")

                SalvaDatoFile(objWriter, NA1_32_sol(0).sbalzo_3d, "NA1_32_sbalzo_3d", "")
                SalvaDatoFile(objWriter, NA1_32_sol(0).raccor_3d, "NA1_32_raccor_3d", "")
                ' Each count is written before its elements, and the count also bounds the loop
                ' that follows.
                SalvaDatoFile(objWriter, NA1_32_sol(0).nronod_3d, "NA1_32_nronod_3d", "")
                For i = 0 To NA1_32_sol(0).nronod_3d - 1
                    ' The index is appended after a space, so i = 2 gives the tag
                    ' "NA1_32_nomnod_3d 2".
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomnod_3d(i), "NA1_32_nomnod_3d " & i, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomarc_3d(i), "NA1_32_nomarc_3d " & i, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomsba_3d(i), "NA1_32_nomsba_3d " & i, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomrac_3d(i), "NA1_32_nomrac_3d " & i, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomtrvSX_3d(i), "NA1_32_nomtrvSX_3d " & i, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).nomtrvDX_3d(i), "NA1_32_nomtrvDX_3d " & i, "")
                Next
                ' The bound comes from NA1_32_casi3d.nrocas_cas, not from a count in the file.
                ' Str(j) adds a leading space for non-negative numbers, so j = 3 gives
                ' "NA1_32_cas_attivo_3d 3", the same shape as the other indexed tags.
                For j = 0 To NA1_32_casi3d.nrocas_cas - 1
                    SalvaDatoFile(objWriter, NA1_32_sol(0).cas_attivo_3d(j), "NA1_32_cas_attivo_3d" & Str(j), "")
                Next

                SalvaDatoFile(objWriter, NA1_32_sol(0).locale, "NA1_32_sol_locale", "")
                SalvaDatoFile(objWriter, NA1_32_sol(0).Numero, "NA1_32_sol_Numero", "")
                ' Load components are written per index up to NA1_32_sol(0).Numero, with Numero
                ' itself written just above.
                For k = 0 To NA1_32_sol(0).Numero - 1
                    SalvaDatoFile(objWriter, NA1_32_sol(0).Nr(k), "NA1_32_sol_Nr " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).Ty(k), "NA1_32_sol_Ty " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).Tz(k), "NA1_32_sol_Tz " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).MomT(k), "NA1_32_sol_MomT " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).MomY(k), "NA1_32_sol_MomY " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).MomZ(k), "NA1_32_sol_MomZ " & k, "")
                    SalvaDatoFile(objWriter, NA1_32_sol(0).descr(k), "NA1_32_sol_descr " & k, "")
                Next

                ' The material and bolt blocks are written last, and NA1_10_fil_aprifile reads
                ' them back through MA4_leggi_dati_da_file_ and BU4_leggi_dati_da_file_.
                MA4_salva_dati_su_file(objWriter, 0)

                BU4_salva_dati_su_file(objWriter, "NA1_32_bul_dati", NA1_32_bul_dati)
                objWriter.Close()
            End Using

            ' After a successful write, the title shows the saved file name, just as it does after
            ' loading.
            NA1_31_nomenodo = nomefilesenzapath_(nomout)
            Me.Text = ge3_intestazioneprogramma_(ge2_dir.dirlav, NA1_31_nomenodo, False)
            ' The status line turns blue. INF0_informattivo marks the message active, and
            ' VB.Timer, in seconds since midnight, records when it appeared.
            informa_c.ForeColor = System.Drawing.Color.DodgerBlue
            informa_c.Text = "FILE SALVATO CORRETTAMENTE"
            INF0_informattivo = 1
            INF0_informatempo = VB.Timer

        Catch ex As Exception
            MsgBox("Errore in scrittura del file " + nomout + vbCr + _
                   "Messaggio: " + ex.Message, vbExclamation, ge2_TITOLOPROG)
            ' A failed write shows the message box and returns 0, and the title and status line
            ' are left unchanged.
            ritorno = 0
        End Try

        Exit Sub

    End Sub

    ''' <summary>
    ''' Rebuilds the drawing in mode 0, writes it to nomout and reports success on the status line
    ''' when the writer returns nonzero.
    ''' </summary>
    Public Sub NA1_10_fil_salvaDisegno(nomout As String, ByRef ritorno As Integer)
        'Aggiornamento

        NA1_10_dis_esecutivo(0)

        ' ritorno is set only by this call, so the success test below depends entirely on it.
        GNA0_10_scriviGrb(dgfd, nomout, ritorno)

        If ritorno <> 0 Then
            informa_c.ForeColor = System.Drawing.Color.DodgerBlue
            informa_c.Text = "DISEGNO SALVATO CORRETTAMENTE"
            INF0_informattivo = 1
            INF0_informatempo = VB.Timer
        Else
            ritorno = 0
        End If

        Exit Sub

    End Sub
    ''' <summary>
    ''' Selects in the beam combo the item whose text equals NA1_32_trv.Nome and returns 1, or
    ''' returns 0 when none matches.
    ''' </summary>
    Public Sub NA1_10_pnn2_posiziona_profilo_trave(ByRef ritorno As Integer)
        Dim J As Integer
        Dim Q$
        Dim W0 As Integer

        ritorno = 1
        For W0 = 0 To profiloTrave_c.Items.Count - 1
            Q$ = profiloTrave_c.Items(W0).ToString
            ' The search is linear and the first exact match wins. Setting SelectedIndex can raise
            ' the combo's change event.
            If Q$ = NA1_32_trv.Nome Then
                profiloTrave_c.SelectedIndex = W0
                Exit Sub
            End If
        Next W0
        ' With no match or an empty list, the current selection is left as it was.
        ritorno = 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same search as for the beam, applied to the purlin combo and NA1_32_arc.Nome.
    ''' </summary>
    Public Sub NA1_10_pnn2_posiziona_profilo_arcareccio(ByRef ritorno As Integer)
        Dim J As Integer
        Dim Q$
        Dim W0 As Integer


        ritorno = 1
        For W0 = 0 To profiloArcareccio_c.Items.Count - 1
            Q$ = profiloArcareccio_c.Items(W0).ToString
            If Q$ = NA1_32_arc.Nome Then
                profiloArcareccio_c.SelectedIndex = W0
                Exit Sub
            End If
        Next W0
        ritorno = 0

        Exit Sub
    End Sub
    ''' <summary>
    ''' Copies five section dimensions each of the beam and the purlin into their text boxes.
    ''' </summary>
    Public Sub NA1_10_pnn2_variabili_profili()
        Dim f1 As Double
        ' f1 is 1, so values appear unscaled. Changing it rescales all ten fields at once. The
        ' Doubles are converted to text implicitly.
        f1 = 1
        trv_h_c.Text = NA1_32_trv.h * f1
        trv_b_c.Text = NA1_32_trv.b * f1
        trv_r_c.Text = NA1_32_trv.R * f1
        trv_a_c.Text = NA1_32_trv.a * f1
        trv_e_c.Text = NA1_32_trv.e * f1

        arc_h_c.Text = NA1_32_arc.h * f1
        arc_b_c.Text = NA1_32_arc.b * f1
        arc_r_c.Text = NA1_32_arc.R * f1
        arc_a_c.Text = NA1_32_arc.a * f1
        arc_e_c.Text = NA1_32_arc.e * f1

    End Sub
    ''' <summary>
    ''' Shows and checks only the section whose button Name equals pannello_nomebutton, and hides
    ''' and unchecks the other six.
    ''' </summary>
    Public Sub NA1_10_pnn2_visualizza_un_solo_pannello(ByVal pannello_nomebutton As String)

        NA1_34_disattivaclick = 1

        ' Matching is by control Name. An argument that matches no button hides all seven
        ' sections.
        If uno_profili_c.Name = pannello_nomebutton Then
            GB_profili_c.Visible = True
            CB_profili_c.Checked = True
        Else
            GB_profili_c.Visible = False
            CB_profili_c.Checked = False
        End If


        If uno_fazzoletti_c.Name = pannello_nomebutton Then
            GB_fazzoletti_c.Visible = True
            CB_fazzoletti_c.Checked = True
        Else
            GB_fazzoletti_c.Visible = False
            CB_fazzoletti_c.Checked = False
        End If


        If uno_bulloni_c.Name = pannello_nomebutton Then
            GB_bulloni_c.Visible = True
            CB_bulloni_c.Checked = True
        Else
            GB_bulloni_c.Visible = False
            CB_bulloni_c.Checked = False
        End If


        If uno_saldature_c.Name = pannello_nomebutton Then
            GB_saldature_c.Visible = True
            CB_saldature_c.Checked = True
        Else
            GB_saldature_c.Visible = False
            CB_saldature_c.Checked = False
        End If

        If uno_nervature_c.Name = pannello_nomebutton Then
            GB_nervature_c.Visible = True
            CB_nervature_c.Checked = True
        Else
            GB_nervature_c.Visible = False
            CB_nervature_c.Checked = False
        End If


        If uno_piastra_c.Name = pannello_nomebutton Then
            GB_piastra_c.Visible = True
            CB_piastra_c.Checked = True
        Else
            GB_piastra_c.Visible = False
            CB_piastra_c.Checked = False
        End If

        If uno_contr_geometria_c.Name = pannello_nomebutton Then
            GB_contr_geometria_c.Visible = True
            CB_contr_geometria_c.Checked = True
        Else
            GB_contr_geometria_c.Visible = False
            CB_contr_geometria_c.Checked = False
        End If
        NA1_34_disattivaclick = 0
    End Sub
    ''' <summary>
    ''' Refreshes the whole panel from the globals, with events suppressed, and stops early when
    ''' either profile name is missing from its combo.
    ''' </summary>
    Public Sub NA1_10_pnn2_gestione_pannello(ByRef ritorno As Integer)
        Dim vprof As New profili.datiProfilo
        NA1_34_disattivaclick = 1
        ' The stored value must be 0 or 1 to match the two items added at start-up. WinForms
        ' rejects any other index except -1 with an exception.
        cmb_sal_tipover_c.SelectedIndex = NA1_31_sald_tipover
        cmb_fla_tstub_cont_c.SelectedIndex = NA1_31_flan_forze_contatto
        ' The stored integer is turned into the checkbox state by BooleanoDaIntero_.
        CB_tstub_finetrave_c.Checked = BooleanoDaIntero_(NA1_31_flan_fine_trave)
        ' The purlin is looked up only if the beam was found, and a nonzero ritorno counts as
        ' True. A failed lookup leaves ritorno at 0 and skips the preview, field updates, checks
        ' and drawing.
        NA1_10_pnn2_posiziona_profilo_trave(ritorno)
        If ritorno Then
            NA1_10_pnn2_posiziona_profilo_arcareccio(ritorno)
            If ritorno Then
                ' The steps run in order: profile preview, profile fields, joint fields, geometric
                ' checks, then the drawing rebuild in mode 1.
                NA1_10_pnn2_disegno_anteprima_profilo(ante_prof_c)
                NA1_10_pnn2_variabili_profili()
                NA1_10_pnn2_variabili_giunto()
                NA1_50_pnn2_controlli_geomet_solo_per_pannello()

                NA1_10_dis_esecutivo(1)
            End If
        End If
        ' The flag is cleared on every path, including when a lookup fails.
        NA1_34_disattivaclick = 0
    End Sub

End Class
