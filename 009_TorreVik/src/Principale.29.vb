' Runs the finite element analysis of the wall and draws its results in the main CAD view, with an
' optional animation of the deformed shape. CalcolaEdisegnaFEM checks the inputs through localized
' prompts, runs the computation, and draws nodes, section labels and members on the "FEM" layer.
' It then has DisegnaDefoFEM draw the displaced nodes and members on the "DEF" layer, and fills
' two web browser controls with summary reports. Button17 sets up a multiplier step, and Timer2
' then redraws with CalcolaEdisegnaFEM(True) until timer_defo_da reaches timer_defo_a. The
' routines share m_eventoff, AnalisiGiaFatta, the timer_defo fields, the f2d model arrays and
' RIS_def_Ori/RIS_def_Ver, which are indexed by node and load case.
Imports MideVan
Imports MideVan.App
Imports MideVan.G2d

Imports MideVan03.FunzioniBanali

Partial Public Class Principale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With anim True the prompts, the FEM computation, the redraw of the "FEM" layer, the wait
    ''' label and the result panels are all skipped, and only the "DEF" layer and the reports are
    ''' rebuilt. An animated call therefore relies on f2d and the RIS arrays already holding the
    ''' results of an earlier non-animated call.
    ''' </summary>
    Private Sub CalcolaEdisegnaFEM(Optional ByVal anim As Boolean = False)
        'avvia il calcolo FEM e poi ne disegna i risultati

        If ESG1_dent_si And ESG1_pali_si Then
            ' Each prompt in this method picks its language by a case-insensitive comparison of
            ' CodiceLingua with "en", then "fr", and falls back to Italian for any other code.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Piles and Key can not be activated simultaneously.", _
                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Les pieuxs et la bêche ne peuvent pas être activées simultanément.", _
                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Sono attivati sia i Pali che il Dente, rilanciare l'Analisi disattivandone uno.", _
                g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
            ' Both options active stops the method before any state, flag or drawing is touched.
            Return
        End If

        ' The missing-reinforcement question is asked only for these two wall types, only when
        ' fe1_nrofor is zero or negative, and never during animation.
        If ESG1_tipo = Tipo_Muro.a_ca OrElse ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            If fe1_nrofor <= 0 And Not anim Then
                'non sono presenti i rinforzi
                Dim scelta As DialogResult = DialogResult.No
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    scelta = MessageBox.Show("Reinforcements are not defined, continue the analysis?", _
                                             g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    scelta = MessageBox.Show("Les armatures ne sont pas définies, continuer le calcul?", _
                                             g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                Else
                    scelta = MessageBox.Show("Armatura non definita, proseguire l'Analisi?", _
                                             g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                End If

                ' Only an explicit No aborts the analysis, and any other answer lets it continue.
                Select Case scelta
                    Case DialogResult.No
                        Return
                    Case Else
                End Select
            End If
        End If

        ' These k0/ka notices are advisory: the analysis continues whatever the user clicks. Like
        ' the reinforcement prompt, they are not repeated on the frames of the animation.
        If anim Then
        ElseIf Not VINC1_Si Then
            If Not FEM_temp_ka Then
                Dim scelta As DialogResult
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    scelta = MessageBox.Show("Note, being deactivated the costraint it is recommended" _
                                             & " to compute the pressures with ""ka"" instead of ""k0""" & vbNewLine _
                                             & "(Change the ""Calculation options"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    scelta = MessageBox.Show("Notez qu'il est recommandé de calculer les pressions avec ""k0"" au lieu de ""ka"", si une appui est activé" & vbNewLine _
                                             & "(Modifier les ""Options de calcul"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    scelta = MessageBox.Show("Attenzione, non essendo attivato il vincolo si consiglia" _
                                             & " di eseguire il calcolo delle spinte con ""ka"" anzichè ""k0""" & vbNewLine _
                                             & "(Modificare le ""Opzioni di calcolo"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Else
            If FEM_temp_ka Then
                Dim scelta As DialogResult
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    scelta = MessageBox.Show("Note, it is recommended to compute the pressures with ""k0"" instead of " _
                                             & """ka"", if one or more constraints are activated" & vbNewLine _
                                             & "(Change the ""Calculation options"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    scelta = MessageBox.Show("Notez qu'il est recommandé de calculer les pressions avec ""k0"" au lieu de " _
                                             & """ka"", si une ou plusieurs appuis sont activés" & vbNewLine _
                                             & "(Modifier les ""Options de calcul"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else
                    scelta = MessageBox.Show("Attenzione, essendo presente il vincolo si consiglia" _
                                             & " di eseguire il calcolo delle spinte con ""k0"" anzichè ""ka""" & vbNewLine _
                                             & "(Modificare le ""Opzioni di calcolo"")" _
                                             , g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        End If


        ' Set before BottoneCalcolaVisibile, because that method acts only when AnalisiGiaFatta is
        ' True. Here it hides the restart panel and shows the results label.
        AnalisiGiaFatta = True
        BottoneCalcolaVisibile(False)

        ' A placeholder shown until the summary title replaces it at the end of a completed run.
        ToolStrip_lbRisultati.Text = "- - -"

        ' With automatic load cases the default cases are regenerated, and the results combo is
        ' reset to the first one.
        If CAS1_auto Then
            ImpostaCasiDefault()
            AggiornaElencoCasi()
            cb_ris_casi.SelectedIndex = 0
        End If
        cmb_casosel.Visible = True
        ' Assigning SelectedIndex raises change events, and m_eventoff makes handlers such as
        ' CheckBox16_CheckedChanged return at once, which prevents re-entry into this method. When
        ' a caller has already set the flag it is left as it is, so the caller's guard stays in
        ' force.
        If Not m_eventoff Then
            m_eventoff = True
            cmb_casosel.SelectedIndex = RIS_CasSel
            m_eventoff = False
        Else
            cmb_casosel.SelectedIndex = RIS_CasSel
        End If
        If Not anim Then
            lb_aspetta.Visible = True
        End If

        ' Lets the wait label paint before the computation holds the UI thread.
        Application.DoEvents()

        If Not anim Then
            p_vis_ris.Enabled = True
        End If
        If Not anim Then
            Visuali(3)
        End If


        ' The check that follows the FEM call treats a value of 0 in code as a failed computation.
        Dim code As Integer = 1

        ' Drawing is suspended while styles and entities are added. It is resumed either on the
        ' failure path or once the "DEF" layer is done.
        cad_principale.CadSospendiDisegno = True


        'STILE Testo1
        Dim stile_testo1 As CadStileTesto
        ' The Indice of each style created here is what the text, segment and circle calls below
        ' receive to apply that style.
        stile_testo1 = cad_principale.CadStili.AggiungiStileTesto(0.25, "Arial", True)
        stile_testo1.UsaSfondo = True
        stile_testo1.RiempimentoSfondo.Tipo = 0
        stile_testo1.RiempimentoSfondo.Colore = Color.FromArgb(255, 232, 255, 232)

        'STILE Testo2
        Dim stile_testo2 As CadStileTesto
        stile_testo2 = cad_principale.CadStili.AggiungiStileTesto(0.2, "Arial", True)
        stile_testo2.UsaSfondo = True
        stile_testo2.RiempimentoSfondo.Tipo = 0
        stile_testo2.RiempimentoSfondo.Colore = Color.FromArgb(255, 200, 255, 200)

        'STILE RET
        Dim stile_ret As New CadStileRetino
        stile_ret = cad_principale.CadStili.AggiungiStileRetino(True)
        stile_ret.UsaRiempimento = True

        'STILE RET2
        Dim stile_ret2 As New CadStileRetino
        stile_ret2 = cad_principale.CadStili.AggiungiStileRetino(True)
        stile_ret2.UsaRiempimento = True
        stile_ret2.Riempimento.Tipo = 2
        stile_ret2.Riempimento.GradLinColore0 = Color.FromArgb(255, 255, 130, 255)
        stile_ret2.Riempimento.GradLinColore1 = Color.FromArgb(255, 255, 230, 255)
        stile_ret2.Riempimento.GradLinAngolo = 90

        'STILE grasso
        Dim stile_grasso As CadStileTratto
        ' The thick style (0.1) marks members whose area is exactly 1.0E+07, and the thin style
        ' (0.05) is used for all others.
        stile_grasso = cad_principale.CadStili.AggiungiStileTratto(0.1, True)

        'STILE sottile
        Dim stile_sottile As CadStileTratto
        stile_sottile = cad_principale.CadStili.AggiungiStileTratto(0.05, True)

        'SE ANIMAZIONE SALTA PRIMA FASE
        If Not anim Then

            'calcolo fem
            FemLocale.fe3_CalcolaFem(FEM_temp_linTag, code)

            'esce se errori di calcolo
            If code = 0 Then

                ' On failure the results panel and the summary label are shown, and the method
                ' returns before the "FEM" and "DEF" layers and the reports are rebuilt.
                cad_principale.CadSospendiDisegno = False


                lb_aspetta.Visible = False

                Visualizza_RIS()
                lb_riassver.Visible = True
                Return

            End If

            Dim i As Integer
            Dim punto1 As G2dPunto
            Dim larghz As Double
            Dim altez As Double
            Dim minXbase As Double
            Dim minYbase As Double
            Dim maxXbase As Double
            Dim maxYbase As Double
            Dim punto2 As G2dPunto

            Dim xmed As Double
            Dim larghx As Double
            Dim altezz As Double
            Dim minXbaseZ As Double
            Dim minYbaseZ As Double
            Dim maxXbaseZ As Double
            Dim maxYbaseZ As Double
            Dim punto2Z As G2dPunto
            Dim zmed As Double

        Dim n_concio As Integer
        Dim i1 As G2dPunto
        Dim i2 As G2dPunto

            ' n_concio counts the nodes whose info text contains a "concio" key, and it later
            ' bounds the node index for which elevation section labels are drawn.
            n_concio = 0
            'trova numero di concio all'interno muro
            For i = 1 To f2d.fem_nnod
                Dim InfoNod As String = f2d.fem_InfoNod(i)
                Dim s_Stringa1 As String = "concio"
                Dim s_Risultato As String = ""
                If EstraiStringaDaTesto(InfoNod, s_Stringa1, s_Risultato, "=") Then
                    n_concio += 1
                End If
            Next

            With cad_principale
                ' The layer is emptied first so that repeated analyses do not stack old entities
                ' on top of new ones.
                .CadLivelli.Attiva("FEM")
                .CadSvuotaLivelloAttivo()
                'Disegna Nodi FEM
                For i = 1 To f2d.fem_nnod
                    i1 = New G2dPunto(f2d.fem_nod(i, 0), f2d.fem_nod(i, 1))
                    ' Each node gets a circle of radius 5 tagged "|nFem=i|" with its 1-based
                    ' index.
                    .CadAggiungiCerchio(i1, 5, "|nFem=" & i.ToString & "|", Color.Green)

                    If opz_dis_fem_infosez Then
                        Dim InfoNod As String = f2d.fem_InfoNod(i)
                        Dim s_Stringa As String = "fondaz"
                        Dim s_Risultato As String = ""
                        ' For a foundation node the section is taken at mid-x between this node
                        ' and its neighbour. The neighbour is node i+1 when that node is also a
                        ' foundation node, and node i+2 otherwise. Example: with i1.x = 0 and
                        ' punto1.x = 1.2, xmed is 0.6.
                        If EstraiStringaDaTesto(InfoNod, s_Stringa, s_Risultato, "=") Then


                            If i < f2d.fem_nnod Then
                                InfoNod = f2d.fem_InfoNod(i + 1)
                                s_Stringa = "fondaz"
                                s_Risultato = ""
                                If EstraiStringaDaTesto(InfoNod, s_Stringa, s_Risultato, "=") Then
                                    punto1 = New G2dPunto(f2d.fem_nod(i + 1, 0), f2d.fem_nod(i + 1, 1))
                                Else
                                    punto1 = New G2dPunto(f2d.fem_nod(i + 2, 0), f2d.fem_nod(i + 2, 1))
                                End If

                                xmed = i1.x + 0.5 * (punto1.x - i1.x)
                                ' AreaJbSezFond_daX returns the section values through its
                                ' arguments. They are drawn as a red section line and printed
                                ' rounded to one decimal as "A = larghz" and "J = altez", rotated
                                ' by PI/2 and placed one unit below the higher end.
                                AreaJbSezFond_daX(xmed, _
                                                  larghz, altez, _
                                                  minXbase, minYbase, _
                                                  maxXbase, maxYbase)
                                punto2 = New G2dPunto(minXbase, Math.Max(minYbase, maxYbase))
                                .CadAggiungiSegmento( _
                                    New G2dPunto(minXbase, minYbase), _
                                    New G2dPunto(maxXbase, maxYbase), _
                                    "", Color.Red)
                                .CadAggiungiTesto(punto2.Traslato(0, -1), "A = " & _
                                                  Math.Round(larghz, 1).ToString & vbCrLf _
                                                  & "J = " & _
                                                  Math.Round(altez, 1).ToString,
                                                  Math.PI / 2, _
                                                  G2d.Allineamento.CentroSinistra, _
                                                  "", Color.Blue, stile_testo2.Indice)

                            End If

                        Else
                            InfoNod = f2d.fem_InfoNod(i)
                            s_Stringa = "concio"
                            s_Risultato = ""
                            If EstraiStringaDaTesto(InfoNod, s_Stringa, s_Risultato, "=") Then
                                ' Elevation labels are drawn only while the node index is below
                                ' n_concio, and each one uses the following node as its second
                                ' point.
                                If i < n_concio Then
                                    i2 = New G2dPunto(f2d.fem_nod(i + 1, 0), f2d.fem_nod(i + 1, 1))
                                    ' zmed is the vertical midpoint between the two nodes.
                                    ' Example: i1.y = 3 and i2.y = 2 give 3 - 0.5 * 1 = 2.5.
                                    zmed = i1.y - 0.5 * (i1.y - i2.y)
                                    AreaJbSezElv_daZ(zmed, _
                                                     larghx, altezz, _
                                                     minXbaseZ, minYbaseZ, _
                                                     maxXbaseZ, maxYbaseZ)
                                    punto2Z = New G2dPunto(minXbaseZ, minYbaseZ)
                                    .CadAggiungiSegmento( _
                                        New G2dPunto(minXbaseZ, minYbaseZ), _
                                        New G2dPunto(maxXbaseZ, maxYbaseZ), _
                                        "", Color.Red)
                                    ' A zero larghx is printed as "inf." for both A and J instead
                                    ' of as numbers.
                                    If larghx = 0 Then
                                        .CadAggiungiTesto(punto2Z.Traslato(1, 0), "A = inf." & vbCrLf & _
                                                          "J = inf.", _
                                                          0, G2d.Allineamento.CentroDestra, _
                                                          "", Color.Blue, stile_testo2.Indice)
                                    Else
                                        .CadAggiungiTesto(punto2Z.Traslato(1, 0), "A = " & _
                                                          Math.Round(larghx, 1).ToString & vbCrLf _
                                                          & "J = " & _
                                                          Math.Round(altezz, 1).ToString,
                                                          0, G2d.Allineamento.CentroDestra, _
                                                          "", Color.Blue, stile_testo2.Indice)
                                    End If
                                End If

                            End If

                        End If


                    End If

                    'teste fem
                    If opz_dis_fem_teses Then
                        ' The full node info text is printed at 45 degrees, offset by (2, 2) from
                        ' the node.
                        .CadAggiungiTesto(i1.Traslato(2, 2), _
                                          "(" & i.ToString & ")-" & f2d.fem_InfoNod(i), _
                                          Math.PI / 4, _
                                          G2d.Allineamento.CentroDestra, _
                                          "", Color.Blue, stile_testo1.Indice)
                    End If

                    'testo numerazione ind fem
                    If opz_dis_fem_tesind Then
                        .CadAggiungiTesto(i1.Traslato(-1, 3), _
                                        "(" & i.ToString & ")", _
                                          0, G2d.Allineamento.CentroSinistra, _
                                          "", Color.Blue, stile_testo2.Indice)
                    End If


                Next

                'Disegna Aste FEM
                If opz_dis_fem_visas Then
                    For i = 1 To f2d.fem_nast
                        Dim lpoint1 As New G2dPunto
                        Dim lpoint2 As New G2dPunto
                        ' Columns 0 and 1 of fem_ast hold the start and end node indices of member
                        ' i, and those indices are looked up in fem_nod to get coordinates.
                        lpoint1.x = f2d.fem_nod(f2d.fem_ast(i, 0), 0)
                        lpoint1.y = f2d.fem_nod(f2d.fem_ast(i, 0), 1)
                        lpoint2.x = f2d.fem_nod(f2d.fem_ast(i, 1), 0)
                        lpoint2.y = f2d.fem_nod(f2d.fem_ast(i, 1), 1)
                    ' An exact comparison with 1.0E+07 picks the yellow thick style. The tag
                    ' "|iasta=i|" identifies the member in the drawing.
                    If f2d.fem_A(i) = 1.0E+07 Then
                        .CadAggiungiSegmento(lpoint1, lpoint2, "|iasta=" & i.ToString & "|", Color.Yellow, stile_grasso.Indice)
                    Else
                        .CadAggiungiSegmento(lpoint1, lpoint2, "|iasta=" & i.ToString & "|", Color.Black, stile_sottile.Indice)
                    End If

                    'testo numerazione ind fem
                    If opz_dis_fem_indas Then
                        ' The member number sits at the member midpoint. Its angle comes from
                        ' Angolo, which is given a point one unit to the right of lpoint1, then
                        ' lpoint2 and lpoint1.
                        .CadAggiungiTesto(PuntoMedio(lpoint1, lpoint2), _
                                        i.ToString, _
                                          Angolo(lpoint1.Traslato(1.0, 0.0), _
                                                 lpoint2, lpoint1), _
                                          G2d.Allineamento.Centrato, _
                                          "", Color.Black, stile_testo1.Indice)
                    End If

                Next
                End If
            End With

        End If



        'effettua le animazioni e visualizza spostamenti fem
        cad_principale.CadLivelli.Attiva("DEF")
        ' The "DEF" layer is cleared on every call, including each animation frame, so only the
        ' current deformed shape is shown.
        cad_principale.CadSvuotaLivelloAttivo()

        If opz_dis_fem_defo Then
            Dim testo As String = ""
            Dim stile_defo As CadStileTratto
            stile_defo = cad_principale.CadStili.AggiungiStileTratto(0.01, True)
            ' The scale comes from timer_defo_val in a normal run. During animation the current
            ' timer_defo_da is used instead, and that value grows by timer_defo_passo on each
            ' tick.
            Dim molt As Double = timer_defo_val
            If anim Then
                molt = timer_defo_da
            End If
            Dim caso As Integer = cb_ris_casi.SelectedIndex
            ' With no load case selected, case 0 is used and the combo is set to match, so the
            ' display agrees with what is drawn.
            If caso < 0 Then
                caso = 0
                cb_ris_casi.SelectedIndex = 0
            End If
            DisegnaDefoFEM(caso, molt)
        End If


        ' Drawing resumes only after both layers are complete, so partial states are never
        ' rendered.
        cad_principale.CadSospendiDisegno = False

        If Not anim Then
            AggiornaValoriRIS()
        End If

        If Not anim Then
            Visualizza_RIS()
        End If
        If Not anim Then
            lb_aspetta.Visible = False
        End If

        ' On a completed run the summary labels of both the main form and of_RiassVer are hidden.
        lb_riassver.Visible = False
        of_RiassVer.lb_riassver.Visible = False


        ' Forza il riconoscimento dell'attributo AllowNavigation
        WebBrowser1.AllowNavigation = True
        WebBrowser1.AllowWebBrowserDrop = True

        'riassunto casi
        Dim riass = New MideVan.RelRelazione
        ' Two reports are built, one for this form's browser and one for of_RiassVer's browser.
        Dim riass2 = New MideVan.RelRelazione


        Dim titolo As String = ""
        Dim lingua As String = g_dp.CodiceLingua
        Dim RiassTrescaVerificaOK As Boolean
        ' Both calls share titolo and RiassTrescaVerificaOK, so the toolbar title and its green or
        ' red colour reflect the values left after the second call.
        Relazione.Cap_RissVer(riass, titolo, False, lingua, g_dp.UnitaMisura, 1, RiassTrescaVerificaOK)
        Relazione.Cap_RissVer(riass2, titolo, True, lingua, g_dp.UnitaMisura, 4, RiassTrescaVerificaOK)
        ToolStrip_lbRisultati.Text = titolo

        If RiassTrescaVerificaOK Then
            ToolStrip_lbRisultati.ForeColor = Color.Green
        Else
            ToolStrip_lbRisultati.ForeColor = Color.Red
        End If

        ' Each report is loaded into its own browser control: riass here, riass2 in of_RiassVer.
        App.RelApriWebCtr(riass, WebBrowser1)
        App.RelApriWebCtr(riass2, of_RiassVer.WebBrowser1)

    End Sub
    ''' <summary>
    ''' cs selects the load-case column of RIS_def_Ori and RIS_def_Ver, and def multiplies the
    ''' displacements only where drawing positions are computed. The text labels show the unscaled
    ''' values. Example: a horizontal displacement of 0.02 with def = 100 draws the node 2 units to
    ''' the side, but its label reads "H = 0.02".
    ''' </summary>
    Private Sub DisegnaDefoFEM(ByVal cs As Integer, ByVal def As Double)
        'Disegna defomata fem

        'STILE sottile
        Dim stile_sottile As CadStileTratto
        stile_sottile = cad_principale.CadStili.AggiungiStileTratto(0.05, True)

        'STILE RET2
        Dim stile_ret2 As New CadStileRetino
        stile_ret2 = cad_principale.CadStili.AggiungiStileRetino(True)
        stile_ret2.UsaRiempimento = True
        stile_ret2.Riempimento.Tipo = 2
        stile_ret2.Riempimento.GradLinColore0 = Color.FromArgb(255, 150, 130, 150)
        stile_ret2.Riempimento.GradLinColore1 = Color.FromArgb(255, 150, 230, 150)
        stile_ret2.Riempimento.GradLinAngolo = 90

        'STILE Testo2
        Dim stile_testo2 As CadStileTesto
        stile_testo2 = cad_principale.CadStili.AggiungiStileTesto(0.15, "Arial", True)
        stile_testo2.UsaSfondo = True
        stile_testo2.RiempimentoSfondo.Tipo = 0
        stile_testo2.RiempimentoSfondo.Colore = Color.FromArgb(255, 210, 250, 210)
        stile_testo2.UsaBordo = True
        stile_testo2.RiempimentoBordo.Colore = Color.Red
        stile_testo2.TrattoBordo.Spessore = 0.01

        'FEM DEFORMATA
        With cad_principale
            Dim defomoriz As Double
            Dim defovert As Double
            Dim nodifem As G2dPunto
            For i As Integer = 1 To f2d.fem_nnod
                ' Each node is shifted by its scaled horizontal and vertical displacement and
                ' drawn as a fuchsia circle of radius 3.
                defomoriz = RIS_def_Ori(i, cs) * def
                defovert = RIS_def_Ver(i, cs) * def

                nodifem = New G2dPunto(f2d.fem_nod(i, 0) + defomoriz, _
                                                  f2d.fem_nod(i, 1) + defovert)
                .CadAggiungiCerchio(nodifem, 3, "", Color.Fuchsia)
                'teste fem
                If opz_dis_fem_spo Then
                    Dim testoNodo As String = ""
                    ' The node label shows the unscaled displacements rounded to 2 decimals.
                    testoNodo = "H = " & Math.Round(RIS_def_Ori(i, cs), 2) & vbCrLf & _
                                    "V = " & Math.Round(RIS_def_Ver(i, cs), 2)
                    cad_principale.CadAggiungiTesto(nodifem.Traslato(-0.5, -0.5), _
                                                  testoNodo, _
                                                  0, _
                                                  New G2d.Allineamento(G2d.AllinOriz.Sinistra, G2d.AllinVert.Basso), _
                                                  "", Color.Black, stile_testo2.Indice)
                End If
            Next

            'FEM ASTE DEFOMATE

            Dim lpoint1 As G2dPunto
            Dim lpoint2 As G2dPunto
            Dim testot As String
            For i As Integer = 1 To f2d.fem_nast
                ' The points are reset on every iteration before their coordinates are filled from
                ' the displaced end nodes of member i.
                lpoint1 = Nothing
                lpoint2 = Nothing
                testot = ""
                lpoint1.x = f2d.fem_nod(f2d.fem_ast(i, 0), 0) + RIS_def_Ori(f2d.fem_ast(i, 0), cs) * def
                lpoint1.y = f2d.fem_nod(f2d.fem_ast(i, 0), 1) + RIS_def_Ver(f2d.fem_ast(i, 0), cs) * def
                lpoint2.x = f2d.fem_nod(f2d.fem_ast(i, 1), 0) + RIS_def_Ori(f2d.fem_ast(i, 1), cs) * def
                lpoint2.y = f2d.fem_nod(f2d.fem_ast(i, 1), 1) + RIS_def_Ver(f2d.fem_ast(i, 1), cs) * def

                ' The deformed member is tagged "|iastaD=i|" so it is kept apart from the
                ' undeformed "|iasta=i|" segments on the "FEM" layer.
                .CadAggiungiSegmento(lpoint1, lpoint2, "|iastaD=" & i.ToString & "|", Color.Fuchsia, stile_sottile.Indice)
                'TESTO Descrizione ASTA

                testot = ""
                ' The member description holds the member number, its start and end nodes, the six
                ' fem_minc values, the orthogonal and parallel loads at both ends rounded to 4
                ' decimals, and A, J and E rounded to whole numbers.
                testot = "[" & i.ToString & "]   ni(" & f2d.fem_ast(i, 0).ToString & ")" & _
                        "nf(" & f2d.fem_ast(i, 1).ToString & ")   MI: [" & _
                         f2d.fem_minc(i, 1).ToString & "] [" & _
                         f2d.fem_minc(i, 2).ToString & "] [" & _
                         f2d.fem_minc(i, 3).ToString & "] - [" & _
                         f2d.fem_minc(i, 4).ToString & "] [" & _
                         f2d.fem_minc(i, 5).ToString & "] [" & _
                         f2d.fem_minc(i, 6).ToString & "]" & vbCrLf & _
                         "carichi: |_ia(" & _
                         Math.Round(f2d.fem_qort1(i), 4) & ") //ia(" & _
                         Math.Round(f2d.fem_qpar1(i), 4) & ") |_fa(" & _
                         Math.Round(f2d.fem_qort2(i), 4) & ") //fa(" & _
                         Math.Round(f2d.fem_qpar2(i), 4) & ")" & vbCrLf & _
                         "A(" & Math.Round(f2d.fem_A(i)) & ") J(" & _
                         Math.Round(f2d.fem_J(i)) & ") E(" & _
                         Math.Round(f2d.fem_E(i)) & ")"
                If opz_dis_fem_tesfe Then
                    Dim stringa As String = ""
                    ' The placement depends on the "tipo" value in the member info. "concio" puts
                    ' the label to the right, horizontal. "fondaz" puts it below, rotated by PI/2.
                    ' Any other value falls back to the "concio" layout. Each label is joined to
                    ' the midpoint by a red circle and a leader segment.
                    If EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", stringa, "=") AndAlso stringa = "concio" Then
                        .CadAggiungiTesto(PuntoMedio(lpoint1, lpoint2).Traslato(2, 0), testot, _
                                          0, G2d.Allineamento.CentroDestra, _
                                          "", Color.Blue, stile_testo2.Indice)
                        .CadAggiungiCerchio(PuntoMedio(lpoint1, lpoint2), 1, _
                                            "", Color.Red)
                        .CadAggiungiSegmento(PuntoMedio(lpoint1, lpoint2), _
                                             PuntoMedio(lpoint1, lpoint2).Traslato(2, 0), _
                                             "", Color.Red)
                    ElseIf EstraiStringaDaTesto(f2d.fem_InfoAst(i), "tipo", stringa, "=") AndAlso stringa = "fondaz" Then
                        .CadAggiungiTesto(PuntoMedio(lpoint1, lpoint2).Traslato(0, -2), testot, _
                                          Math.PI / 2, G2d.Allineamento.CentroSinistra, _
                                          "", Color.Blue, stile_testo2.Indice)
                        .CadAggiungiCerchio(PuntoMedio(lpoint1, lpoint2), 1, _
                                            "", Color.Red)
                        .CadAggiungiSegmento(PuntoMedio(lpoint1, lpoint2), _
                                             PuntoMedio(lpoint1, lpoint2).Traslato(0, -2), _
                                             "", Color.Red)
                    Else
                        .CadAggiungiTesto(PuntoMedio(lpoint1, lpoint2).Traslato(2, 0), testot, _
                                          0, G2d.Allineamento.CentroDestra, _
                                          "", Color.Blue, stile_testo2.Indice)
                        .CadAggiungiCerchio(PuntoMedio(lpoint1, lpoint2), 1, _
                                            "", Color.Red)
                        .CadAggiungiSegmento(PuntoMedio(lpoint1, lpoint2), _
                                             PuntoMedio(lpoint1, lpoint2).Traslato(2, 0), _
                                             "", Color.Red)
                    End If
                End If

            Next

        End With

    End Sub


    ''' <summary>
    ''' Does nothing before the first analysis. After it, the restart panel and the results label
    ''' are always shown in opposite states.
    ''' </summary>
    Public Sub BottoneCalcolaVisibile(ByVal visibile As Boolean)
        If AnalisiGiaFatta Then
            p_riavvioanalisi.Visible = visibile
            ToolStrip_lbRisultati.Visible = Not visibile
        End If
    End Sub
    ''' <summary>
    ''' Each value is rounded to one decimal, and the total excludes the cladding weight. Example:
    ''' 120.34 - 5.0 = 115.34, shown as 115.3.
    ''' </summary>
    Sub AggiornaValoriRIS()
        'aggiorna i valori dei risultati che vengono trasferiti nella finestra Principale
        c_peso_fusto.NumValore = Math.Round(RIS_PesFustoMuro, 1)
        c_peso_fondaz.NumValore = Math.Round(RIS_PesFondazMuro, 1)
        c_peso_tot.NumValore = Math.Round(RIS_PesTotaleMuro - RIS_PesRivestimento, 1)
    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ignored while m_eventoff is set. Otherwise a full, non-animated analysis is run again.
        If m_eventoff Then Return
        CalcolaEdisegnaFEM()
    End Sub


    Private Sub Button17_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Visuali(0)
        ' The number of ticks is 1000 * timer_defo_tempo / Timer2.Interval, and the step is the
        ' multiplier range divided by that count. Example: tempo 2 and Interval 50 give 40 ticks,
        ' so a range from 0 to 100 advances by 2.5 per tick.
        timer_defo_passo = 1000 * (timer_defo_tempo / Timer2.Interval)
        timer_defo_passo = (timer_defo_a - timer_defo_da) / timer_defo_passo
        timer_defo_1pas = True
        ' The first frame is drawn at the starting multiplier. timer_defo is set only afterwards,
        ' so ticks stay inert until this first frame is done.
        CalcolaEdisegnaFEM(True)
        timer_defo = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' The timer can tick at any time, and ticks do nothing unless an animation is running.
        If Not timer_defo Then Return


        ' At the end the animation stops, and timer_defo_da is reloaded from c_molt_da, so the
        ' next run starts again from the value in the field.
        If timer_defo_da >= timer_defo_a Then
            timer_defo = False
            timer_defo_da = c_molt_da.NumValore
            timer_defo_1pas = False
            Return
        End If


        ' The first tick redraws at the starting value without advancing, and every later tick
        ' adds one step before redrawing.
        If timer_defo_1pas Then
            timer_defo_1pas = False
        Else
            timer_defo_da = timer_defo_da + timer_defo_passo
        End If


        CalcolaEdisegnaFEM(True)


    End Sub



End Class
