' Routes each mouse click on the main CAD view to the interactive function currently running,
' chosen by f_funatt, while f_indat counts the clicks that function has already taken. With no
' function active, a click either snaps to a node or selects the nearest object. Multi-click
' functions collect picked points in f_pun and call FunzChiudi once enough are gathered. Bar
' (ferro) editing functions find the clicked bar through CadRicercaInfo and SelezFerro or
' SelezFerro_mod, call BackUpCrea before changing data, and then redraw. Status-bar prompts are
' chosen by g_dp.CodiceLingua: English, French, or Italian for any other code.
Imports MideVan
Imports MideVan.Cad
Imports MideVan03
Imports IS_Risorse

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    'variabili

    Private Sub FunzMouseClick(ByVal e As CtrMiniCad.ISCadMouseEventArgs)

        'passa il controllo di un click alla funzione in corso
        Select Case f_funatt
            ' With no function active, the click is handled here and the method returns, so the
            ' second Select below only ever sees a running function.
            Case NumeroFunzione.Nessuna
                Dim pc As G2dPunto
                Dim v As Integer
                ' CadNodiBlocca snaps the real click point to a node, and CadNodiBloccati then
                ' reports how many nodes were caught. A positive count means pc holds the snapped
                ' node, whose coordinates are copied into f_d0 and f_d1.
                pc = cad_principale.CadNodiBlocca(e.PuntoReale)
                v = cad_principale.CadNodiBloccati

                If v > 0 Then
                    'the node was trapped
                    f_d0 = pc.x
                    f_d1 = pc.y
                Else
                    'nearest object becomes selected
                    Dim z As Integer
                    ' The pick tolerance is 10 form units converted to a real length at the
                    ' current view scale, so it follows the zoom. If the selection call returns
                    ' zero, nothing was picked and any earlier selection is cleared.
                    z = cad_principale.CadSelCreaUno(e.PuntoReale.x, e.PuntoReale.y, cad_principale.CadLunghezzaRealeDaForm(10))
                    If z = 0 Then
                        'deselect all
                        cad_principale.CadSelNessuno()
                    End If
                End If
                Exit Sub
        End Select

        Select Case f_funatt
            Case NumeroFunzione.Zoom_Finestra, NumeroFunzione.Zoom_Finestra_Inversa
                ' A window zoom takes two corners. Click 0 stores the first corner and advances
                ' the counter. Click 1 stores the second corner and closes the function with both
                ' points in f_pun.
                Select Case f_indat
                    Case 0
                        'inserisce il primo punto
                        f_pun.Aggiungi(e.PuntoReale)

                        f_indat = f_indat + 1

                        ' Prompts are picked by a case-insensitive compare of the language code,
                        ' so "en" and "EN" both give English and "fr" gives French. Any other code
                        ' falls back to Italian.
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = "Insert the coordinates of the second point:"
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = "Insérer les coordonnées du deuxième point:"
                        Else
                            stb_azione_c.Text = "Inserire coordinate del secondo punto:"
                        End If

                    Case 1
                        'inserisce il secondo punto
                        f_pun.Aggiungi(e.PuntoReale)

                        FunzChiudi()
                End Select

            Case NumeroFunzione.Sposta
                ' Every click is appended before the counter is checked, so when the second click
                ' closes the function, f_pun holds the points of both clicks.
                f_pun.Aggiungi(e.PuntoReale)
                If f_indat = 0 Then
                    f_indat = f_indat + 1

                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        stb_azione_c.Text = String.Format("Select a second point")
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        stb_azione_c.Text = String.Format("Sélectionnez un deuxième point")
                    Else
                        stb_azione_c.Text = String.Format("Selezionare secondo punto")
                    End If
                ElseIf (f_indat = 1) Then
                    FunzChiudi()
                End If

            Case NumeroFunzione.Misura_Distanza
                Select Case f_indat
                    Case 0
                        'usa la selezione di punto finale
                        cad_principale.CadTrappolaPuntoChiave = e.TrappolaPuntoReale
                        f_pun.Aggiungi(e.TrappolaPuntoReale)
                        f_indat = f_indat + 1
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = "Select a second point:"
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = "Sélectionnez un deuxième point:"
                        Else
                            stb_azione_c.Text = "Selezionare il secondo punto:"
                        End If
                    Case 1
                        'inserisce secondo punto
                        f_pun.Aggiungi(e.TrappolaPuntoReale)
                        ' After closing with both points, the measurement is started again at
                        ' once, so the next click begins a new distance without any menu action.
                        FunzChiudi()
                        'deve partire subito se no va sotto
                        FunzAvvia(NumeroFunzione.Misura_Distanza)
                End Select

            ' Area measurement collects snapped vertices until one lands near the first. Each
            ' point is appended before the test, so the closing click is part of f_pun when
            ' FunzChiudi runs. And does not short-circuit, so the distance to Punto(0) is computed
            ' even on the first click, but the count test keeps that click from closing. A later
            ' click closes the polygon when the returned distance is below 10.
            Case NumeroFunzione.Misura_Area
                'usa la selezione di punto finale
                f_pun.Aggiungi(e.TrappolaPuntoReale)
                'verifica se punto è vicino al punto iniziale
                If f_pun.Numero > 1 And G2d.DistanzaPuntoPunto2(f_pun.Punto(f_pun.Numero - 1), f_pun.Punto(0)) < 10.0R Then
                    'chiude la spezzata
                    FunzChiudi()
                    Exit Sub
                End If
                ' f_indat counts the vertices taken so far, and the prompt asks for f_indat + 1.
                ' After the first vertex it is 1 and the prompt asks for the 2nd vertex; after the
                ' third it asks for the 4th.
                f_indat = f_indat + 1

                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_azione_c.Text = String.Format("Select the {0}th vertex or close the Function", f_indat + 1)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_azione_c.Text = String.Format("Sélectionnez le {0}ème sommet ou fermez la fonction.", f_indat + 1)
                Else
                    stb_azione_c.Text = String.Format("Selezionare il {0}° vertice o chiudere la Funzione", f_indat + 1)
                End If

            Case NumeroFunzione.Spacca_Concio
                ' The backup is made before the slice is split, since this branch changes the data
                ' unconditionally.
                BackUpCrea()

                Dim Qsp As G2dPunto

                Qsp = e.TrappolaPuntoReale
                ' The snapped height is rounded to one decimal before splitting: 3.46 becomes 3.5
                ' and 3.44 becomes 3.4.
                Dim Qsp_y = Math.Round(Qsp.y, 1)
                co3_spacca_concio_(Qsp_y)

                ' Both combos are rebuilt before m_icon is assigned as the selected index, so the
                ' refreshed list already contains the new slice when it is selected.
                AggiornaComboSez()
                AggiornaComboConci()
                'seleziono il concio appena creato
                cb_conci.SelectedIndex = m_icon
                'ho finito il comando
                FunzChiudi()

            Case NumeroFunzione.Aggiungi_Punti_Profili
                'usa la selezione di punto qualunque con oggetto
                Dim q As G2dPunto

                ' This branch backs up before it knows whether a profile was hit. Its search
                ' radius is 20, while the other branches use 10.
                BackUpCrea()
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                Dim t As String = String.Empty

                ' CadRicercaInfo fills obj, n, t and q by reference for the object nearest the
                ' mouse position. q comes back in sheet coordinates and is converted to real
                ' coordinates on the next line.
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 20, obj, n, t, q)

                q = cad_principale.CadPuntoRealeDaFoglio(q.x, q.y)

                Dim tipo_elem As String = String.Empty
                ' The info text t is searched for the key=value pairs "elemento" and "ilat". The
                ' first tells whether the hit is profilomonte or profilovalle, and the second
                ' gives the profile index passed to Integer.Parse.
                FunzioniBanali.EstraiStringaDaTesto(t, "elemento", tipo_elem, "=")

                Dim num_profilo As String = String.Empty
                FunzioniBanali.EstraiStringaDaTesto(t, "ilat", num_profilo, "=")

                If tipo_elem = "profilomonte" Then
                    ' Each profile side is capped at 20 vertices, counted by TRF1_prf_M_num or
                    ' TRF1_prf_V_num, and a click at the cap is ignored without a message. An
                    ' element of any other type adds nothing.
                    If TRF1_prf_M_num >= 20 Then Exit Sub 'Raggiunto il numero massimo di vertici per il profilo a monte.
                    AggiungiVertice_prfM(Integer.Parse(num_profilo), q, True)
                End If
                If tipo_elem = "profilovalle" Then
                    If TRF1_prf_V_num >= 20 Then Exit Sub 'Raggiunto il numero massimo di vertici per il profilo a valle.
                    AggiungiVertice_prfV(Integer.Parse(num_profilo), q, True)
                End If

            Case NumeroFunzione.Ridefinisci_Sezione
                'ridefinisce coordinate del concio su una sezione
                'usa grossolanamente la selezione di punto rigido

                BackUpCrea()

                ' Sections are capped at 20, counted by se2_nro. Reaching the cap shows a message
                ' and aborts, after the backup has already been taken.
                If se2_nro >= 20 Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MessageBox.Show("The maximum number of sections has been reached.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MessageBox.Show("Le nombre maximum de sections a été atteint.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Else
                        MessageBox.Show("Raggiunto il numero massimo di sezioni.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    Exit Sub
                End If

                Dim tipo_elem As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, tipo_elem, n)
                Dim parag As String = ""

                ' The click proceeds only when f_q_nom names the lower ("inf") or upper ("sup")
                ' dimension. Any other value shows a message asking the user to click the
                ' section's dimension.
                If f_q_nom <> "inf" And f_q_nom <> "sup" Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MessageBox.Show("Select the desired section by clicking the relative coordinate!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MessageBox.Show("Sélectionnez la section souhaitée en cliquant sur la coordonnée relative!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("Selezionare la sezione desiderata cliccando la quota relativa!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Exit Sub
                End If

                ' The combo is rebuilt with two options in a fixed order, whatever the language:
                ' index 0 edits a single base and index 1 the whole slice.
                cmb_comando.Items.Clear()
                cmb_comando.BeginUpdate()
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    cmb_comando.Items.Add("single base")
                    cmb_comando.Items.Add("whole slice")
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    cmb_comando.Items.Add("base unique")
                    cmb_comando.Items.Add("partie entière")
                Else
                    cmb_comando.Items.Add("singola base")
                    cmb_comando.Items.Add("intero concio")
                End If
                cmb_comando.EndUpdate()

                ' When the lower and upper elevations of the current slice m_icon are equal, there
                ' is no base to edit, so the whole-slice option is preselected.
                If ESG1_elev_punSez_inf(m_icon) = ESG1_elev_punSez_sup(m_icon) Then
                    'la sezione non ha la base
                    cmb_comando.SelectedIndex = 1
                Else
                    cmb_comando.SelectedIndex = 0
                End If

                lb_comando.Visible = True
                cmb_comando.Visible = True
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_azione_c.Text = "Enter the value"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_azione_c.Text = "Entrez la valeur"
                Else
                    stb_azione_c.Text = "Inserire il valore"
                End If
                ' This click only prepares the input. Nothing is changed here, and this method
                ' never reads the value typed into txt_valoreComando.
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()

            Case NumeroFunzione.Allarga_Concio
                'Funzione in prova NON IMPLEMENTATA
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_azione_c.Text = "Enter the enlargement..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_azione_c.Text = "Entrez la valeur..."
                Else
                    stb_azione_c.Text = "Inserire il valore di cui allargare il concio..."
                End If

            ' The prompt and text box are shown first, and then the same click also picks the bar.
            ' When a bar is found, the text box ends up prefilled with its current segment length.
            Case NumeroFunzione.Modifica_Lunghezza_Ferro
                'passaggio 1
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_azione_c.Text = "Insert the new length..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_azione_c.Text = "Insérer la nouvelle longueur..."
                Else
                    stb_azione_c.Text = "Inserire la nuova lunghezza..."
                End If

                '*** MANUALE FUNZIONE ***
                'MODIFICA LUNGHEZZA FERRO
                'passaggio 1
                '        inserire nuova lunghezza totale del ferro (che deve prendere spazio da due punti consecutivi)
                'passaggio 2
                '        seleziona il ferro da modificare in lunghezza successivamente cliccando in prossimità del secondo punto che delimita lo spazio da trasferire

                'seleziono ferro da modificare
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""

                Dim p0, v1, v2 As Integer 'definisco le variabili che conterranno il vertice del concio

                ' SelezFerro_mod returns by reference the bar index p0 and the vertices v1 and v2
                ' that bound the picked stretch. A negative p0 means no bar was found.
                SelezFerro_mod(n, p0, v1, v2)

                'prima parte funzione che serve a selezionare il ferro ma il secondo clik lo fa qui
                f_modfer_punfor = p0
                f_modfer_v1 = v1 'vertice del primo punto che serve per allungare il ferro
                f_modfer_v2 = v2 'vertice del ultimo punto che serve per allungare il ferro
                ' The f_modfer fields keep the picked bar, its vertices and the click point beyond
                ' this click, for use by other steps.
                f_modfer_xt = e.PuntoReale.x 'coordinata x del punto cliccato
                f_modfer_yt = e.PuntoReale.y 'coordinata y del punto cliccato

                If p0 >= 0 Then
                    Dim pc1 As New G3dPunto
                    Dim pc2 As New G3dPunto

                    pc1.x = fe1_Xfor(f_modfer_punfor, f_modfer_v1)
                    pc1.y = fe1_Yfor(f_modfer_punfor, f_modfer_v1)
                    pc1.z = fe1_Zfor(f_modfer_punfor, f_modfer_v1)

                    pc2.x = fe1_Xfor(f_modfer_punfor, f_modfer_v2)
                    pc2.y = fe1_Yfor(f_modfer_punfor, f_modfer_v2)
                    pc2.z = fe1_Zfor(f_modfer_punfor, f_modfer_v2)

                    ' The length is the 3D distance between the two vertices, rounded to one
                    ' decimal. Vertices at (0,0,0) and (30,40,0) give 50.0, which is written to
                    ' the text box and passed with the click point to Quota_Modificata.
                    Dim l As Double = Math.Round(G3d.DistanzaPuntoPunto(pc1, pc2), 1)
                    txt_valoreComando.Text = l.ToString
                    txt_valoreComando.SelectAll()

                    Quota_Modificata(New G2dPunto(f_modfer_xt, f_modfer_yt), l.ToString)
                End If

            Case NumeroFunzione.Elimina_Tratto_Ferro
                'Elimina un tratto di ferro (tracciandolo dal primo all'ultimo punto e quelli in mezzo)
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""

                Dim p0, v1, v2 As Integer 'definisco le variabili che conterranno il vertice del concio

                ' The pick works as in the length edit: p0 is the bar and v1 to v2 is the stretch
                ' to delete. When p0 is negative, nothing is backed up or changed.
                SelezFerro_mod(n, p0, v1, v2)

                f_modfer_punfor = p0
                f_modfer_v1 = v1 'vertice del primo punto del tratto
                f_modfer_v2 = v2 'vertice del ultimo punto del tratto
                f_modfer_xt = e.PuntoReale.x 'coordinata x del punto cliccato
                f_modfer_yt = e.PuntoReale.y 'coordinata y del punto cliccato

                If p0 >= 0 Then
                    BackUpCrea()
                    'cancella il tratto selezionato
                    Elimina_Ferro_Tratto(f_modfer_punfor, f_modfer_v1, f_modfer_v2)
                    RidisegnaTutto()
                End If

            Case NumeroFunzione.Modifica_Diametro_Ferro
                lb_comando.Visible = True
                txt_valoreComando.Visible = True
                txt_valoreComando.Focus()
                txt_valoreComando.SelectAll()
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    stb_azione_c.Text = "Enter the new diameter..."
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    stb_azione_c.Text = "Entrez le nouveau diamètre..."
                Else
                    stb_azione_c.Text = "Inserire il nuovo diametro..."
                End If

                '*** MANUALE FUNZIONE ***
                'MODIFICA DIAMETRO FERRO
                '        inserire nuovo diametro
                '        seleziona il ferro

                'Modifica del diametro del ferro da modficare
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""

                Dim puntiferro As Integer
                ' SelezFerro returns the index of the picked bar in puntiferro, or a negative
                ' value when no bar is hit.
                SelezFerro(n, 0, "", puntiferro)

                If puntiferro >= 0 Then
                    f_modfer_punfor = puntiferro
                    ' The stored diameter is shown multiplied by 10, so a stored 1.6 appears as
                    ' 16.
                    txt_valoreComando.Text = (fe1_diamet(f_modfer_punfor) * 10).ToString
                    txt_valoreComando.SelectAll()
                End If

            Case NumeroFunzione.Duplica_Ferro
                'oggetto
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""
                Dim puntiferro As Integer

                ' The backup is taken only when a bar is hit; after the change, the exploded bars
                ' are aligned and the view is redrawn. RicordaUltimaFunz sits after the If, so it
                ' runs whether or not a bar was hit.
                SelezFerro(n, 0, "", puntiferro)
                If puntiferro >= 0 Then
                    BackUpCrea()
                    f_modfer_punfor = puntiferro
                    Duplica_Ferro(puntiferro)
                    AllineaFerriEspl()
                    AllineaFerriEspl()
                    RidisegnaTutto()

                    AllineaFerriEspl()
                    RidisegnaTutto()
                End If

                '***RICORDA ULTIMA FUNZIONE DI MODIFICA FERRO
                RicordaUltimaFunz()

            Case NumeroFunzione.Specchia_Ferro_orz
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""
                Dim puntiferro As Integer

                ' This follows the duplication pattern, but mirrors the picked bar with
                ' Specchia_Ferro_orz.
                SelezFerro(n, 0, "", puntiferro)
                If puntiferro >= 0 Then
                    BackUpCrea()
                    f_modfer_punfor = puntiferro
                    Specchia_Ferro_orz(puntiferro)
                    AllineaFerriEspl()
                    AllineaFerriEspl()
                    RidisegnaTutto()

                    AllineaFerriEspl()
                    RidisegnaTutto()
                End If

                '***RICORDA ULTIMA FUNZIONE DI MODIFICA FERRO
                RicordaUltimaFunz()

            Case NumeroFunzione.Specchia_Ferro_vrt
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""
                Dim puntiferro As Integer

                ' This follows the duplication pattern, but mirrors the picked bar with
                ' Specchia_Ferro_vrt.
                SelezFerro(n, 0, "", puntiferro)
                If puntiferro >= 0 Then
                    BackUpCrea()
                    f_modfer_punfor = puntiferro
                    Specchia_Ferro_vrt(puntiferro)
                    AllineaFerriEspl()
                    AllineaFerriEspl()
                    RidisegnaTutto()

                    AllineaFerriEspl()
                    RidisegnaTutto()
                End If

                '***RICORDA ULTIMA FUNZIONE DI MODIFICA FERRO
                RicordaUltimaFunz()

            Case NumeroFunzione.Copia_Forma_Ferro

                'oggetto
                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""
                Dim puntiferro As Integer

                'Copia proprietà forma Ferro a Ferro
                SelezFerro(n, 0, "", puntiferro)
                ' A value of -1 in f_modfer_punfor_P means no source bar has been chosen yet. The
                ' first click on a bar records it as the source, and the next click on a bar
                ' applies the source's shape to that bar. Clicks that hit no bar change nothing.
                If f_modfer_punfor_P = -1 Then
                    If puntiferro >= 0 Then
                        BackUpCrea()
                        f_modfer_punfor_P = puntiferro
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = "Click the destination bar..."
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = "Cliquez sur la barre..."
                        Else
                            stb_azione_c.Text = "Selezionare il ferro su cui applicare la forma..."
                        End If
                    End If
                Else
                    If puntiferro >= 0 Then
                        BackUpCrea()
                        Copia_Proprieta_Ferro(f_modfer_punfor_P, puntiferro)
                        AllineaFerriEspl()
                        AllineaFerriEspl()
                        RidisegnaTutto()

                        AllineaFerriEspl()
                        RidisegnaTutto()
                        ' Resetting to -1 and restarting the function makes the next click pick a
                        ' new source bar instead of reusing this one.
                        f_modfer_punfor_P = -1
                        'riavvia la funzione per riselezionare il ferro da copiare
                        FunzAvvia(NumeroFunzione.Copia_Forma_Ferro)
                    End If
                End If
                '***RICORDA ULTIMA FUNZIONE DI MODIFICA FERRO
                RicordaUltimaFunz()

            ' Clicks act only when f_indat is 1. The hit bar is then moved along X or Z, depending
            ' on which of the two functions is running, with f_d0 passed as the amount.
            Case NumeroFunzione.Sposta_Ferro_X, NumeroFunzione.Sposta_Ferro_Z
                'sposta la posizione del punto centrale del ferro
                '*** MANUALE FUNZIONE ***
                'SPOSTA FERRO 
                '        inserire lo spostamento degli estremi del ferro rispetto alla barra
                '        seleziona il ferro

                If f_indat = 1 Then
                    Dim obj As String = String.Empty
                    Dim n As String = String.Empty
                    cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)

                    'cerca ferro
                    Dim puntiferro As Integer
                    SelezFerro(n, 0, "", puntiferro)
                    If puntiferro >= 0 Then
                        BackUpCrea()
                        If f_funatt = NumeroFunzione.Sposta_Ferro_X Then
                            Modifica_Ferro_spostaX(puntiferro, f_d0)
                        Else
                            Modifica_Ferro_spostaZ(puntiferro, f_d0)
                        End If

                        RidisegnaTutto()
                    End If
                End If

            Case NumeroFunzione.Sposta_Ferro
                'primo punto
                If f_indat = 0 Then
                    ' The first click is refused while f_modfer_punfor is negative. Otherwise the
                    ' bar under the cursor is searched for, and when one is found it replaces
                    ' f_modfer_punfor and its click point becomes the first point in f_pun.
                    If f_modfer_punfor < 0 Then
                        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                            stb_azione_c.Text = String.Format("Invalid point!")
                        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                            stb_azione_c.Text = String.Format("Point non valide!")
                        Else
                            stb_azione_c.Text = String.Format("Punto non valido!")
                        End If
                    Else

                        Dim Obj As String = String.Empty
                        Dim S As String = String.Empty
                        cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, Obj, S)
                        Dim paragraph As String = ""
                        Dim Num_P5 As Integer
                        'cerca ferro
                        SelezFerro(S, 0, "", Num_P5)

                        ' When no bar is hit, f_indat stays 0 and nothing is stored, so the user
                        ' can simply click again.
                        If Num_P5 >= 0 Then
                            f_modfer_punfor = Num_P5
                            f_pun.Aggiungi(e.PuntoReale.x, e.PuntoReale.y)
                            f_indat = f_indat + 1

                            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                                stb_azione_c.Text = String.Format("Select the second point")
                            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                                stb_azione_c.Text = String.Format("Sélectionnez le deuxième point")
                            Else
                                stb_azione_c.Text = String.Format("Selezionare secondo punto")
                            End If
                        End If

                    End If

                ElseIf f_indat = 1 Then
                    f_pun.Aggiungi(e.PuntoReale)

                    'lo spostamento avviene alla chiusura del comando
                    FunzChiudi()

                End If

            Case NumeroFunzione.Elimina_Ferro
                '*** MANUALE FUNZIONE ***
                'ELIMINA FERRO
                '        seleziona il ferro

                Dim obj As String = String.Empty
                Dim n As String = String.Empty
                cad_principale.CadRicercaInfo(e.PuntoMouse.X, e.PuntoMouse.Y, 10, obj, n)
                Dim parag As String = ""
                'oggetto
                Dim puntiferro As Integer

                SelezFerro(n, 0, "", puntiferro)
                ' The backup, deletion and redraw happen only when a bar is hit.
                If puntiferro >= 0 Then
                    BackUpCrea()
                    f_modfer_punfor = puntiferro
                    Elimina_Ferro(puntiferro)
                    RidisegnaTutto()
                End If

            ' Clicks while any of these three functions is running fall into empty cases and
            ' change nothing.
            Case NumeroFunzione.Allarga_Muro

            Case NumeroFunzione.Ridefinisci_Concio

            Case NumeroFunzione.Ridefinisci_Fondazione

        End Select

    End Sub

End Class
