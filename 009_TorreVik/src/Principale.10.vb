' Main form code for a retaining-wall project: it loads the project, writes the stored data into
' the controls, handles keyboard shortcuts and asks the exit routine whether the form may close.
' Load resets the database, may read a custom file, then calls AggiornaTutto, which fills every
' panel, combo and option from the shared fields and ends by redrawing the preview sketches. While
' controls are being filled, m_eventoff is raised and lowered again. AggiornaLingua copies the
' current language to the status bar and to any auxiliary form that already exists, and
' AggiornaTutto calls it first so later text follows the same language code.
Option Compare Text
Option Explicit On
Option Strict On

Partial Public Class Principale


    Private Sub Principale_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The project is flagged as modified on every close, whatever the user changed, before the
        ' exit routine runs.
        g_dp.DatiModificati = True
        ' The Boolean returned by ProgEsciFile goes straight into e.Cancel, so a True result keeps
        ' the form open; the save dialog and SalvaApri.FileSalva are handed over for the routine
        ' to use.
        e.Cancel = g_dp.ProgEsciFile(SaveFileDialog1, AddressOf SalvaApri.FileSalva, True, False)

    End Sub
    Private Sub Principale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' tasti di comando.... 

        If e.KeyCode = Keys.Escape Then

            ' Escape first closes or cancels whatever is in the command queue, but only when it
            ' holds at least one entry, then runs the general cancel routine.
            If e.KeyCode = Keys.Escape Then
                If c_cmd_coda.Numero > 0 Then
                    c_cmd_coda.ChiudiOAnnulla(True)
                End If
            End If
            FunzAnnulla()

            ' Escape also unchecks CheckBox3, so that option never stays on after a cancel.
            If CheckBox3.Checked Then
                CheckBox3.Checked = False
            End If

        End If

        'visualizza vista 3d
        If e.KeyCode = Keys.F5 Then

            ' The 3D view is created on first use only and kept as an owned form; later F5 presses
            ' reuse the same instance and just show it again.
            If of_Vista3D Is Nothing Then
                of_Vista3D = New Vista3D
                AddOwnedForm(of_Vista3D)
            End If
            ' Each F5 press sets the owner reference, size and position again, so the 3D view
            ' follows any resize or move of the drawing area.
            of_Vista3D.FormPrincipale = Me
            of_Vista3D.StartPosition = FormStartPosition.Manual
            of_Vista3D.Size = cad_principale.Size
            Dim punto As Point
            ' The screen point of the top-left corner of cad_principale's parent client area
            ' becomes the window location, with Manual start position so Show does not move it.
            punto = cad_principale.Parent.PointToScreen(New Point(0, 0))
            of_Vista3D.Location = punto
            of_Vista3D.Show()
        End If

        ' cancella il ferro correntemente selezionato... 
        If e.KeyCode = Keys.Delete Then

            ' A negative fe_selezionato means no bar is selected, so Delete does nothing;
            ' otherwise a backup is taken before removal so the deletion can be undone, and the
            ' drawing is rebuilt afterwards.
            If fe_selezionato >= 0 Then
                BackUpCrea()
                Elimina_Ferro(fe_selezionato)
                RidisegnaTutto()
            End If
        End If


        ' Comparison binds tighter than And, so this reads as Control pressed and key F; Ctrl+F
        ' runs the same cancel routine as Escape without touching the command queue or CheckBox3.
        If e.Control And e.KeyCode = Keys.F Then
            FunzAnnulla()
        End If


    End Sub


    Private Sub Principale_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'p_news visibile solo se default
        If g_dp.Protezione = MideVan.Est.LivelloProtezione.Default_ Then
            ' The news panel is shown only at the default protection level and hidden at any
            ' other.
            p_news.Visible = True
        Else
            p_news.Visible = False
        End If
        If g_dp.DemoAttiva Then
            ' In demo mode the two foundation bracket options of type 1 and type 2 cannot be
            ' picked; type 0 stays enabled.
            rb_mensF_tipo_1.Enabled = False
            rb_mensF_tipo_2.Enabled = False
        End If

        ' controllo interfaccia.... 
        '-------------------------------------------------

        TabControl1.SuspendLayout()
        ' disabilita eventi.... 
        m_eventoff = True

        ' inizializzazioni automatiche.... 
        p_viste.Size = New Size(25, 25)
        ' The three option panels start collapsed to 25x25 and stacked 30 pixels apart (y = 20,
        ' 50, 80) at the same x.
        p_viste.Location = New Point(50, 20)
        p_opzioni.Size = New Size(25, 25)
        p_opzioni.Location = New Point(50, 50)
        p_varie.Size = New Size(25, 25)
        p_varie.Location = New Point(50, 80)

        p_viste.Visible = True
        p_opzioni.Visible = True
        p_varie.Visible = True
        ' BringToFront is called in this order, so p_varie ends up topmost if the panels overlap.
        p_viste.BringToFront()
        p_opzioni.BringToFront()
        p_varie.BringToFront()

        ' inizializzazione per headerview
        cb_albero.Nodes(0).ExpandAll()
        ' Root nodes 0 to 3 are indexed directly, so the tree must already hold at least four root
        ' nodes or this throws.
        cb_albero.Nodes(1).ExpandAll()
        cb_albero.Nodes(2).ExpandAll()
        cb_albero.Nodes(3).ExpandAll()

        ' inizializza panel larghezza menu
        RidefinisciLarghezzaMenu()


        ' Fixed startup widths for the three side panels, set after RidefinisciLarghezzaMenu has
        ' run.
        Panel30.Width = 315
        Panel31.Width = 275
        Panel32.Width = 315

        ' inizializza cmd stampante 
        ToolStripComboBox1.SelectedIndex = 0
        ' Index 0 is selected in each print scale combo, which needs their item lists to be filled
        ' already; AggiornaTutto later passes these indices to the preview drawing.
        ToolStripComboBox2.SelectedIndex = 0 ' mm per disegno in sezione
        ToolStripComboBox3.SelectedIndex = 0 ' mm per disegno in pianta
        ToolStripComboBox4.SelectedIndex = 0 ' mm per disegno in prospetto

        ' reset database.... 
        ResetDatabase()

        ' The database is reset first so that, when the custom file exists, the values opened from
        ' it replace the defaults instead of being mixed with old data.
        If FileInCustom() Then
            SalvaApri.ApriDaCustom("mr_panc.txt")
        End If


        ' assegna i valori 
        '--------------------------------
        AggiornaTutto()
        ' AggiornaTutto clears m_eventoff before it returns, so AggiornaTipoFondazione runs with
        ' the flag already lowered.
        AggiornaTipoFondazione()


        ' abilita eventi.... 
        m_eventoff = False

        ' assegna caption form.... 
        Me.Text = g_dp.IntestazioneProgramma()

        ' disegna e ottimizza ... 
        RidisegnaTutto()
        ' The view is fitted to the drawing only after a full redraw, so it uses the current
        ' geometry.
        cad_principale.CadVistaOttimizza()

        ' 02 ho inserito un messaggio 2002
        If g_dp.CodiceLingua = "en" Then
            ' Status bar texts for the idle state: English, French, and Italian for any other
            ' language code.
            stb_comando_c.Text = "No active command"
            stb_azione_c.Text = "Select a new function."
        ElseIf g_dp.CodiceLingua = "fr" Then
            stb_comando_c.Text = "Aucune commande active"
            stb_azione_c.Text = "Sélectionnez une nouvelle fonction."
        Else
            stb_comando_c.Text = "Nessun comando attivo"
            stb_azione_c.Text = "Selezionare una nuova funzione."
        End If


        ' The layout of TabControl1, suspended at the start of Load, is resumed only after the
        ' initial view has been chosen.
        Visuali(0)

        TabControl1.ResumeLayout()


        ' The summary form is created once, tied to this form and owned by it, so AggiornaLingua
        ' can reach it from then on.
        If of_RiassVer Is Nothing Then
            of_RiassVer = New RiassVer
            of_RiassVer.FormPrincipale = Me
            AddOwnedForm(of_RiassVer)
        End If


        ' Undo and redo start disabled, because no backup exists yet right after loading.
        ToolStrip_redo.Enabled = False
        ToolStrip_annulla.Enabled = False


        ' The start dialog is shown modally on each launch until st_MC.txt exists in the custom
        ' directory; the path is joined with a backslash.
        Dim dir, file_exe As String
        dir = g_dp.DirCustom()
        file_exe = "st_MC.txt"
        file_exe = dir + "\" + file_exe
        If System.IO.File.Exists(file_exe) = False Then
            Dim of_st As New Start
            of_st.ShowDialog(Me)
        End If

    End Sub

    ''' <summary>
    ''' Writes every stored project value into the form. Because it sets m_eventoff back to False at
    ''' the end instead of restoring the earlier value, a caller that raised the flag will find it
    ''' cleared on return.
    ''' </summary>
    Public Sub AggiornaTutto()
        ' riporta a video tutti i dati note 

        ' inibisco gestione eventi (e pulizia del disegno...) 
        m_eventoff = True

        ' Language goes first, so the combo labels built below and the open auxiliary forms use
        ' the same language code.
        AggiornaLingua()

        ' determina tipo di muro... 
        If ESG1_tipo = Tipo_Muro.a_muratura Then
            ' A masonry wall has no reinforcement, so every rebar menu, rebar button and
            ' reinforcement scheme entry is disabled; every other wall type enables them again.
            FerriToolStripMenuItem.Enabled = False
            ToolStripButton3.Enabled = False
            SchemiArmaturaToolStripMenuItem.Enabled = False
            ArmDiFissaggioToolStripMenuItem.Enabled = False
            StaffexTaglioContraffortiToolStripMenuItem.Enabled = False
        Else

            FerriToolStripMenuItem.Enabled = True
            ToolStripButton3.Enabled = True
            SchemiArmaturaToolStripMenuItem.Enabled = True
            ArmDiFissaggioToolStripMenuItem.Enabled = True
            StaffexTaglioContraffortiToolStripMenuItem.Enabled = True
        End If

        ' assegna il modulo... 
        Select Case ESG1_intmod

            ' Only modulus modes 0 and 1 are handled; any other value leaves both radio buttons
            ' and p_modulo as they were. The custom value field is still filled either way.
            Case 0
                rb_opz_mod_tg.Checked = True
                p_modulo.Enabled = False
            Case 1
                rb_opz_mod_pers.Checked = True
                p_modulo.Enabled = True
        End Select
        c_muro_intmod_val.NumValore = ESG1_intmod_val

        ' verifica lunghezza muro (nei comandi!!!) 
        Select Case ESG1_lngMur
            ' Mode 0 selects the unlimited length option and locks the value field; mode 1 unlocks
            ' it. The stored length is loaded in both cases, so switching back shows it again.
            Case 0
                rb_l_inf.Checked = True
                c_l_val.Enabled = False
            Case 1
                rb_l_val.Checked = True
                c_l_val.Enabled = True

        End Select
        c_l_val.NumValore = ESG1_lngMur_val

        ' terreno di riferimento (sul seminterrato) 
        cb_tercap_att.Checked = ESG1_terCap_att

        ' CORAGGIO
        cmb_tercap_ind.Enabled = ESG1_terCap_att

        ' riempie la combo... e aggiorna i dati.... 
        cmb_tercap_ind.Items.Clear()
        ' The soil combo is rebuilt on each call, with one entry for each defined soil, labelled
        ' from 1: with TRF1_ter_num = 3 the items are Soil 1, Soil 2, Soil 3 at indices 0 to 2.
        cmb_tercap_ind.BeginUpdate()

        If g_dp.CodiceLingua = "en" Then
            Dim i As Integer
            For i = 0 To TRF1_ter_num - 1
                cmb_tercap_ind.Items.Add(String.Format("Soil {0}", i + 1))
            Next
        ElseIf g_dp.CodiceLingua = "fr" Then
            Dim i As Integer
            For i = 0 To TRF1_ter_num - 1
                cmb_tercap_ind.Items.Add(String.Format("Sol {0}", i + 1))
            Next
        Else
            Dim i As Integer
            For i = 0 To TRF1_ter_num - 1
                cmb_tercap_ind.Items.Add(String.Format("Terreno {0}", i + 1))
            Next
        End If
        cmb_tercap_ind.EndUpdate()

        ' ESG1_terCap_ind must lie between -1 and TRF1_ter_num - 1, otherwise setting
        ' SelectedIndex throws.
        cmb_tercap_ind.SelectedIndex = ESG1_terCap_ind


        ' No MODIFICA 15 SET 14 --aggiunta condizione con varie colonne nella tabella delle verifiche e risultati
        AggiornaTabellaVeRis()


        ' General values are assigned before the segment values because the segment index is
        ' clamped just below.
        AssegnaValori()

        ' The current segment index is clamped to the last segment: with 5 segments and m_icon = 7
        ' it becomes 4. With no segments it becomes -1.
        If m_icon >= ESG1_elev_conc_num Then m_icon = ESG1_elev_conc_num - 1

        AssegnaValoriConcio(m_icon)

        ' assegna filo di riferimento..... 
        Select Case ESG1_elev_filo_tipo
            ' Each alignment type checks its own radio button; the vertical offset is loaded
            ' whichever is chosen, and then the alignment is refreshed.
            Case Tipo_Filo.a_monte : rb_all_amonte.Checked = True
            Case Tipo_Filo.a_valle : rb_all_avalle.Checked = True
            Case Tipo_Filo.a_niente : rb_all_libero.Checked = True
        End Select
        c_muro_dy.NumValore = ESG1_elev_filo_deltay

        ' aggiorna allineamento di elevazione 
        AggiornaAllineamento()

        ' assegna mensole di fondazione..... 
        Select Case ESG1_mensF_tipo
            ' Bracket types 0 to 2 map to their radio buttons; any other value leaves the current
            ' choice.
            Case 0 : rb_mensF_tipo_0.Checked = True
            Case 1 : rb_mensF_tipo_1.Checked = True
            Case 2 : rb_mensF_tipo_2.Checked = True
        End Select


        ' assegna la geometria del muro... 
        AggiornaGeometriaMuro()

        ' lista if pali..... 
        AggiornaPali(0)
        ' aggiorna il dente .... 
        AggiornaDente()

        ' The lists of piles, ties, bulbs and constraints are refreshed starting from index 0, and
        ' geometry and the tooth come before the lining, soils, layers and loads.
        AggiornaRivestimento()


        ' lista tiranti..... 
        AggiornaTiranti(0)

        ' lista determinazione bulbo
        AggiornaBulbo(0)

        ' lista vincoli..... 
        AggiornaVincoli(0)

        ' lista dei terreno
        AggiornaTerreno()

        ' aggiorna stratigrafia.... 
        AggiornaStratigrafia()

        'aggiorna carichi.. 
        AggiornaCarichi()

        ' aggiorna elenco dei casi di carico.... 
        AggiornaElencoCasi()

        ' The first load case is selected only when the list is not empty, since index 0 would
        ' throw on an empty combo.
        If cb_ris_casi.Items.Count > 0 Then
            cb_ris_casi.SelectedIndex = 0
        End If

        'aggiorna le rigidezze terreno fondazione
        c_winkler.NumValore = FEM_temp_Winkler


        ' scorrimento fondazione
        c_scorfon.BeginUpdate()
        ' The sliding combo is rebuilt in the current language before its stored choice is
        ' applied.
        c_scorfon.Items.Clear()

        If g_dp.CodiceLingua = "en" Then
            c_scorfon.Items.Add("infinite stiffness")
            c_scorfon.Items.Add("stiffness defined by user")
        ElseIf g_dp.CodiceLingua = "fr" Then
            c_scorfon.Items.Add("raideur infinie")
            c_scorfon.Items.Add("rigidité définie par l'utilisateur")
        Else
            c_scorfon.Items.Add("rigidezza infinita")
            c_scorfon.Items.Add("rigidezza definita da utente")
        End If

        c_scorfon.EndUpdate()

        Select Case FEM_TEMP_scorfon
            ' Value 1 selects user stiffness and enables the stiffness field unless the wall
            ' stands on piles; any other value selects infinite stiffness and keeps the field
            ' disabled. With piles the whole sliding choice is locked.
            Case 1
                c_scorfon.SelectedIndex = 1
                Label309.Enabled = Not ESG1_pali_si
                c_scorfon.Enabled = Not ESG1_pali_si
                c_scorfon_rig.Enabled = Not ESG1_pali_si
            Case Else
                c_scorfon.SelectedIndex = 0
                Label309.Enabled = Not ESG1_pali_si
                c_scorfon.Enabled = Not ESG1_pali_si
                c_scorfon_rig.Enabled = False
        End Select
        c_scorfon_rig.NumValore = FEM_TEMP_scorfon_rig

        ' aggiorna le caratteristiche del suolo e le unità di misura... 
        If ESG1_tipo = Tipo_Muro.a_muratura OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then

            ' Masonry and the mixed type fusmur_fonca take the masonry unit weight; every other
            ' type takes the concrete one.
            If g_dp.CodiceLingua = "en" Then
                ' caso muratura ....
                Label232.Text = "- masonry unit weight "
            ElseIf g_dp.CodiceLingua = "fr" Then
                ' caso muratura ....
                Label232.Text = "- poids vol. maçonnerie "

            Else
                ' caso muratura ....
                Label232.Text = "- peso volume muratura "
            End If

            ' The EC norm reads the EC material value; any other norm reads the NTC one.
            If NOR_nor = NormativaUsata.EC Then
                c_ps.NumValore = MAT1_EC_pie_gamma
            Else
                c_ps.NumValore = MAT1_NTC_pie_gamma
            End If

        Else


            If g_dp.CodiceLingua = "en" Then
                ' caso concreto .... 
                Label232.Text = "- concrete unit weight "
            ElseIf g_dp.CodiceLingua = "fr" Then
                Label232.Text = "-  poids vol. béton "
            Else
                ' caso concreto .... 
                Label232.Text = "- peso volume c.a. "
            End If
            If NOR_nor = NormativaUsata.EC Then
                c_ps.NumValore = MAT1_EC_cls_gamma
            Else

                c_ps.NumValore = MAT1_NTC_cls_gamma
            End If
        End If
        ' The unit weight is shown read-only because it comes from the material data.
        c_ps.NumReadOnly = True


        ' elementi tipo copfon
        c_attrMT.NumValore = FEM_temp_AttrMT
        ' Friction, adhesion and filtering coefficients are copied straight from the stored
        ' values.
        c_attrTT.NumValore = FEM_temp_AttrTT
        c_attrFT.NumValore = FEM_temp_AttrFT
        c_attrSG.NumValore = FEM_temp_AttrSG
        c_coefFilt.NumValore = FEM_temp_coefFilt
        c_AdeMT.NumValore = FEM_temp_AdeMT
        c_AdeTT.NumValore = FEM_temp_AdeTT

        ' spinta a riposo o attiva....
        If FEM_temp_ka Then
            ' Both radio buttons are set explicitly, so exactly one of active and at-rest pressure
            ' is checked.
            rb_opz_Ka.Checked = True
            rb_opz_K0.Checked = False
        Else
            rb_opz_Ka.Checked = False
            rb_opz_K0.Checked = True
        End If

        ' fondazione su pali in blocco
        cb_opzcal_fndbloc.Checked = FEM_temp_fndbloc
        ' The pile block option is disabled when the wall stands on piles.
        cb_opzcal_fndbloc.Enabled = Not ESG1_pali_si

        ' vincoli interrotti per scivolamento della fondazione
        cb_opzcal_scivPegg.Checked = FEM_temp_scivPegg

        ' coorreggi rigidezza soletta.. 
        cb_opzCal_linTag.Checked = FEM_temp_linTag

        ' coorreggi rigidezza ciazzola.. 
        cb_opzCal_ruosis.Checked = FEM_temp_ruosis

        ' lunghezza pali noti.. 
        cb_opzcal_lunganc_nd.NumValore = FEM_temp_lunganc_nd
        ' Known pile lengths for the two anchorage cases.
        cb_opzcal_lunganc_lm.NumValore = FEM_temp_lunganc_lm

        ' verifiche insieme geometrico.....       

        cb_opzcal_vermom_nfu.Checked = FEM_temp_vermom_nfu
        ' Checkboxes for the stability checks on the overall wall.
        cb_opzcal_vermom_nfo.Checked = FEM_temp_vermom_nfo

        cb_opzcal_vermom_0cm.Checked = FEM_temp_vermom_0cm
        cb_opzcal_vermom_0cv.Checked = FEM_temp_vermom_0cv
        cb_opzcal_vermom_0fs.Checked = FEM_temp_vermom_0fs


        ' verifiche geotecnica.. 


        cb_opzcal_vertag_ivfu.Checked = FEM_temp_vertag_ivfu
        ' Geotechnical check switches.
        cb_opzcal_vertag_ivfo.Checked = FEM_temp_vertag_ivfo
        cb_opzcal_vertag_ivpa.Checked = FEM_temp_vertag_ivpa
        cb_opzcal_vertag_tamu.Checked = FEM_temp_vertag_tamu

        ' verifiche sezione.. 

        cb_opzcal_verfes_fu.Checked = FEM_temp_verfes_fu
        ' Section check switches and the four coefficients for those checks.
        cb_opzcal_verfes_fo.Checked = FEM_temp_verfes_fo
        cb_opzcal_verfes_ap.Checked = FEM_temp_verfes_ap
        cb_opzcal_verfes_fkt.NumValore = FEM_temp_verfes_fkt
        cb_opzcal_verfes_fk1.NumValore = FEM_temp_verfes_fk1
        cb_opzcal_verfes_fk2.NumValore = FEM_temp_verfes_fk2
        cb_opzcal_verfes_fk3.NumValore = FEM_temp_verfes_fk3
        cb_opzcal_verfes_fk4.NumValore = FEM_temp_verfes_fk4
        cb_opzcal_verfes_dfe.BeginUpdate()
        ' The spacing combo is cleared and refilled on each call; it ends with exactly two items.
        cb_opzcal_verfes_dfe.Items.Clear()

    
        If g_dp.CodiceLingua = "en" Then

            cb_opzcal_verfes_dfe.Items.Add("No bonded reinforcement, or spacing exceeds limit")
            cb_opzcal_verfes_dfe.Items.Add("Reasonable spacing")

        ElseIf g_dp.CodiceLingua = "fr" Then

            cb_opzcal_verfes_dfe.Items.Add("Aucune armature liée, ou espacement des armatures elevée")
            cb_opzcal_verfes_dfe.Items.Add("Armatures avec entraxe suffisamment faible")

        Else

            cb_opzcal_verfes_dfe.Items.Add("Assenza di armatura aderente, o spaziatura eccessiva")
            cb_opzcal_verfes_dfe.Items.Add("Spaziatura limitata")
        End If
        cb_opzcal_verfes_dfe.EndUpdate()

        ' Stored value 1 selects limited spacing; every other value, including unexpected ones,
        ' falls back to index 0.
        If FEM_temp_verfes_dfe = 1 Then
            cb_opzcal_verfes_dfe.SelectedIndex = 1
        Else
            cb_opzcal_verfes_dfe.SelectedIndex = 0
        End If


        ' stato limite d'uso 
        cb_opzcal_verstg_iam.Checked = FEM_temp_verstg_iam
        cb_opzcal_verstg_crt.Checked = FEM_temp_verstg_crt
        cb_opzcal_verstg_crp.Checked = FEM_temp_verstg_crp
        cb_opzcal_verstg_cmp.BeginUpdate()
        cb_opzcal_verstg_cmp.Items.Clear()

        ' Only English has its own labels here; every other language code, French included, gets
        ' the Italian ones.
        If g_dp.CodiceLingua = "en" Then
            cb_opzcal_verstg_cmp.Items.Add("None")
            cb_opzcal_verstg_cmp.Items.Add("Active pressure")
            cb_opzcal_verstg_cmp.Items.Add("Passive pressure")
        Else
            cb_opzcal_verstg_cmp.Items.Add("Nessuno")
            cb_opzcal_verstg_cmp.Items.Add("Spinta attiva")
            cb_opzcal_verstg_cmp.Items.Add("Spinta passiva")
        End If
        cb_opzcal_verstg_cmp.EndUpdate()

        ' Values 1 and 2 select the same index; anything else, including negatives, selects None
        ' at index 0.
        If FEM_temp_verstg_cmp = 1 Then
            cb_opzcal_verstg_cmp.SelectedIndex = 1
        ElseIf FEM_temp_verstg_cmp = 2 Then
            cb_opzcal_verstg_cmp.SelectedIndex = 2
        Else
            cb_opzcal_verstg_cmp.SelectedIndex = 0
        End If


        ' stato limite di esercizio 
        cb_opzcal_verrib_cti.BeginUpdate()
        cb_opzcal_verrib_cti.Items.Clear()

        ' Pretension options follow the same rule: 1 and 2 map to the same index, anything else to
        ' 0.
        If g_dp.CodiceLingua = "en" Then
            cb_opzcal_verrib_cti.Items.Add("None")
            cb_opzcal_verrib_cti.Items.Add("Initial applied tension")
            cb_opzcal_verrib_cti.Items.Add("Resistance")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cb_opzcal_verrib_cti.Items.Add("Aucun")
            cb_opzcal_verrib_cti.Items.Add("Tension appliquée initiale")
            cb_opzcal_verrib_cti.Items.Add("Résistance")
        Else
            cb_opzcal_verrib_cti.Items.Add("Nessuno")
            cb_opzcal_verrib_cti.Items.Add("Tiro iniziale applicato (pretensione)")
            cb_opzcal_verrib_cti.Items.Add("Resistenza")
        End If
        cb_opzcal_verrib_cti.EndUpdate()

        If FEM_temp_verrib_cti = 1 Then
            cb_opzcal_verrib_cti.SelectedIndex = 1
        ElseIf FEM_temp_verrib_cti = 2 Then
            cb_opzcal_verrib_cti.SelectedIndex = 2
        Else
            cb_opzcal_verrib_cti.SelectedIndex = 0
        End If

        ' pali - asta caricata 
        cb_opzcal_pali_qst.BeginUpdate()
        cb_opzcal_pali_qst.Items.Clear()
        ' The loaded pile side is back (0) or front (1); any value other than 1 gives back.
        If g_dp.CodiceLingua = "en" Then
            cb_opzcal_pali_qst.Items.Add("Back")
            cb_opzcal_pali_qst.Items.Add("Front")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cb_opzcal_pali_qst.Items.Add("Arrière")
            cb_opzcal_pali_qst.Items.Add("Avant")
        Else
            cb_opzcal_pali_qst.Items.Add("Monte")
            cb_opzcal_pali_qst.Items.Add("Valle")
        End If
        cb_opzcal_pali_qst.EndUpdate()

        If FEM_temp_pali_qst = 1 Then
            cb_opzcal_pali_qst.SelectedIndex = 1
        Else
            cb_opzcal_pali_qst.SelectedIndex = 0
        End If

        ' tipo di materiale palo 
        cb_opzcal_pali_rtr.BeginUpdate()
        cb_opzcal_pali_rtr.Items.Clear()
        ' Four pile resistance modes; stored values 1 to 3 select the same index and anything else
        ' the constraint-based default at index 0.
        If g_dp.CodiceLingua = "en" Then 'eng rtr
            cb_opzcal_pali_rtr.Items.Add("According to the costraint type")
            cb_opzcal_pali_rtr.Items.Add("The least")
            cb_opzcal_pali_rtr.Items.Add("Short-pile failure mode")
            cb_opzcal_pali_rtr.Items.Add("Long-pile failure mode")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cb_opzcal_pali_rtr.Items.Add("Selon le type de jonction")
            cb_opzcal_pali_rtr.Items.Add("Le moins")
            cb_opzcal_pali_rtr.Items.Add("Mode de défaillance de pieu courte")
            cb_opzcal_pali_rtr.Items.Add("Mode de défaillance de pieu longue")
        Else
            cb_opzcal_pali_rtr.Items.Add("Secondo vincolo in testa")
            cb_opzcal_pali_rtr.Items.Add("Minore")
            cb_opzcal_pali_rtr.Items.Add("Palo corto")
            cb_opzcal_pali_rtr.Items.Add("Palo lungo")
        End If
        cb_opzcal_pali_rtr.EndUpdate()

        If FEM_temp_pali_rtr = 1 Then
            cb_opzcal_pali_rtr.SelectedIndex = 1
        ElseIf FEM_temp_pali_rtr = 2 Then
            cb_opzcal_pali_rtr.SelectedIndex = 2
        ElseIf FEM_temp_pali_rtr = 3 Then
            cb_opzcal_pali_rtr.SelectedIndex = 3
        Else
            cb_opzcal_pali_rtr.SelectedIndex = 0
        End If


        ' modello di calcolo... 
        cb_opzcal_pali_mod.BeginUpdate()
        cb_opzcal_pali_mod.Items.Clear()
        ' Pile model: 1 gives rigid constraints, 2 deformable beams, anything else elastic
        ' constraints.
        If g_dp.CodiceLingua = "en" Then
            cb_opzcal_pali_mod.Items.Add("Elastic constraints")
            cb_opzcal_pali_mod.Items.Add("Rigid constraints")
            cb_opzcal_pali_mod.Items.Add("Deformable beams")
        ElseIf g_dp.CodiceLingua = "fr" Then
            cb_opzcal_pali_mod.Items.Add("Appuis élastiques")
            cb_opzcal_pali_mod.Items.Add("Appuis rigides")
            cb_opzcal_pali_mod.Items.Add("Poutres déformables")
        Else
            cb_opzcal_pali_mod.Items.Add("Vincoli elastici")
            cb_opzcal_pali_mod.Items.Add("Vincoli rigidi")
            cb_opzcal_pali_mod.Items.Add("Travi deformabili")
        End If
        cb_opzcal_pali_mod.EndUpdate()

        If FEM_temp_pali_mod = 1 Then
            cb_opzcal_pali_mod.SelectedIndex = 1
        ElseIf FEM_temp_pali_mod = 2 Then
            cb_opzcal_pali_mod.SelectedIndex = 2
        Else
            cb_opzcal_pali_mod.SelectedIndex = 0
        End If

        ' inserimento della spinta del terreno in presenza di sisma
        cb_opzCal_sism_sml.Checked = FEM_temp_sism_sml
        ' Switches for the seismic soil thrust.
        cb_opzCal_sism_smb.Checked = FEM_temp_sism_smb
        cb_opzCal_sism_aic.Checked = FEM_temp_sism_aic
        cb_opzCal_sism_aim.Checked = FEM_temp_sism_aim

        rb_opz_Ka_sis.BeginUpdate()
        rb_opz_Ka_sis.Items.Clear()
        If g_dp.CodiceLingua = "en" Then 'sism_rbk_sis
            ' Seismic thrust mode: 1 free wall, 2 fixed wall, anything else automatic.
            rb_opz_Ka_sis.Items.Add("seism: automatic")
            rb_opz_Ka_sis.Items.Add("seism: free wall")
            rb_opz_Ka_sis.Items.Add("seism: fixed wall")
        ElseIf g_dp.CodiceLingua = "fr" Then
            rb_opz_Ka_sis.Items.Add("séisme: automatique")
            rb_opz_Ka_sis.Items.Add("seism: mur libre")
            rb_opz_Ka_sis.Items.Add("seism: mur bloqué")
        Else
            rb_opz_Ka_sis.Items.Add("sisma: automatico")
            rb_opz_Ka_sis.Items.Add("sisma: muro libero")
            rb_opz_Ka_sis.Items.Add("sisma: muro bloccato")
        End If
        rb_opz_Ka_sis.EndUpdate()

        If FEM_temp_ka_sis = 1 Then
            rb_opz_Ka_sis.SelectedIndex = 1
        ElseIf FEM_temp_ka_sis = 2 Then
            rb_opz_Ka_sis.SelectedIndex = 2
        Else
            rb_opz_Ka_sis.SelectedIndex = 0
        End If

        '=========================================================================================
        ' Dati per NC k0
        '=========================================================================================
        rb_opz_K0_pur.BeginUpdate()
        rb_opz_K0_pur.Items.Clear()
        If g_dp.CodiceLingua = "en" Then 'k0_pure
            ' The order is reversed compared with the other combos: True for FEM_temp_k0_puro
            ' selects index 0 (neat k0) and False selects index 1 (corrected k0).
            rb_opz_K0_pur.Items.Add("use neat k0")
            rb_opz_K0_pur.Items.Add("k0 modified (× k0 factor)")
        ElseIf g_dp.CodiceLingua = "fr" Then
            rb_opz_K0_pur.Items.Add("utiliser k0 ""pure""")
            rb_opz_K0_pur.Items.Add("utiliser k0 modifié")

        Else
            rb_opz_K0_pur.Items.Add("usa k0 puro")
            rb_opz_K0_pur.Items.Add("correggi k0 (× fattore k0)")
        End If
        rb_opz_K0_pur.EndUpdate()

        If FEM_temp_k0_puro Then

            rb_opz_K0_pur.SelectedIndex = 0
        Else
            rb_opz_K0_pur.SelectedIndex = 1
        End If

        ' A stability method is forced only when none is selected, so the user's earlier choice is
        ' kept.
        If cb_stab_metodo.SelectedIndex < 0 Then
            cb_stab_metodo.SelectedIndex = 0
        End If


        ' The elevation preview is drawn with print combos 1 and 2, the other preview with combos
        ' 3 and 4, both at the test value in c_prova.
        disegnaprova_elv(c_prova.NumValore, ToolStripComboBox1.SelectedIndex, ToolStripComboBox2.SelectedIndex)
        disegnaprova(c_prova.NumValore, ToolStripComboBox3.SelectedIndex, ToolStripComboBox4.SelectedIndex)

        ' riabilita gestione eventi (a meno che controllo esterno lo disponga...) 
        m_eventoff = False

    End Sub

    Public Sub AggiornaLingua()
        ' The status bar language button copies the image and text of the item for the current
        ' language; any code other than en or fr shows Italian.
        If g_dp.CodiceLingua = "en" Then
            c_stb_lin.Image = c_stb_lin_en.Image
            c_stb_lin.Text = c_stb_lin_en.Text
        ElseIf g_dp.CodiceLingua = "fr" Then
            c_stb_lin.Image = c_stb_lin_fr.Image
            c_stb_lin.Text = c_stb_lin_fr.Text
        Else
            c_stb_lin.Image = c_stb_lin_it.Image
            c_stb_lin.Text = c_stb_lin_it.Text
        End If

        ' Only auxiliary forms that already exist are updated; forms created later do not get this
        ' call.
        If of_Menu_Vis IsNot Nothing Then
            of_Menu_Vis.AggiornaLingua(True)
        End If

        If of_RiassVer IsNot Nothing Then
            of_RiassVer.AggiornaLingua(True)
        End If

        If of_Menu_Ferro IsNot Nothing Then
            of_Menu_Ferro.AggiornaLingua(True)
        End If

        If of_Vista3D IsNot Nothing Then
            of_Vista3D.AggiornaLingua(True)
        End If

        If of_Menu_terreno IsNot Nothing Then
            of_Menu_terreno.AggiornaLingua(True)
        End If
    End Sub

End Class
