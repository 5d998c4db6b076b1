' Shows a horizontal cut through the stem at a height chosen with TrackBar1, typed into c_q, or
' taken from the mouse over the main form's drawing. Disegna is the single redraw entry point. It
' clears the local cad view and draws either the section outline with its bars, or, when cb_verSez
' is checked, the Pfd diagram built by prepara_pfd and m_dispfd, with an optional safety factor.
' It then marks the cut height on the main form on its "Temporaneo" layer. TrackBar1 and cb_mmax
' recompute area, inertia, moment and axial force before redrawing. Edits in c_q are mapped back
' onto the trackbar, and m_eventoff keeps handlers idle until Load has drawn once.
Imports MideVan
Imports MideVan.EstPCalSez
Imports p_calsez

Public Class Menu_Vis
    ''' <summary>
    ''' Must be assigned before the form loads, because disegna_sezione, disegna_principale and
    ''' prepara_pfd read m_prc.cad_principale without a null check.
    ''' </summary>
    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal value As Principale)
            m_prc = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True so that TrackBar1_ValueChanged and cb_mmax_CheckedChanged do nothing while the
    ''' designer sets up controls and while Load performs the first Disegna. Load clears it
    ''' afterwards.
    ''' </summary>
    Private m_eventoff As Boolean = True
    Private m_prc As Principale

    'x disegno Pfd
    Private m_pfd As pfd_classePrincipale.PfdEc2
    Private m_pmat As materialiCA08_funzioniedati.materiali08_dati
    Private m_pts As G2dPunto
    Private m_dispfd As DatiDisegnoPfdEC2

    Public Sub New()

        ' This call is required by designer.
        InitializeComponent()

        ' finestra del monitor cad a
        WGui.ScalaFontDpi(Me, 96)

        'disegnopfd
        m_pfd = New pfd_classePrincipale.PfdEc2(50, 200, 20, 4, 10)
        m_pmat = New materialiCA08_funzioniedati.materiali08_dati

        'set oggetti per disegnopfd
        m_dispfd = New MideVan.EstPCalSez.DatiDisegnoPfdEC2

        'esegue programmazione lingua
        AggiornaLingua(False)

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' English and French texts are applied on every call. Any other language code leaves the
    ''' current texts untouched unless forza is True, in which case the Italian set is written. The
    ''' constructor passes False.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        'esegue programmazione lingua
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' The three language methods set the same controls in the same way, so a control added to one
    ''' needs adding to the others. Numeric placeholders such as "- - -" are overwritten later by
    ''' the handlers.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        Label8.Text = "[muovere il cursore sulla destra o cliccare direttamente sulla grafica principale]"
        Label243.Text = "Valle"
        Label244.Text = "Monte"

        'TOOLSTRIP CTRMINICAD
        OttimizzaToolStripMenuItem.Text = "Ottimizza"
        cm_salvaDXF.Text = "Salva  "".dxf"""
        cm_chiudiFunz.Text = "Salva immagine"
        txt_fs.Text = "- - -"
        Label4.Text = "Area = "
        Label1.Text = "J = "
        txt_A.Text = "- - -"
        txt_J.Text = "- - -"
        Label14.Text = "2"
        Label15.Text = "cm"
        Label2.Text = "4"
        Label3.Text = "cm"

        ToolTip1.SetToolTip(c_q, "Quota di Analisi")
        Label5.Text = "- quota -"
        Label7.Text = "daN*cm"
        Label9.Text = "daN"
        txt_mom.Text = "- - -"
        txt_Nor.Text = "- - -"
        Label10.Text = "Mom = "
        Label11.Text = "Nor = "
        Label6.Text = "attiva " & vbCrLf & "verif.Sez."
        lb_fs.Text = "fattore di sicurezza :"
        cb_mmax.Text = "visualizza ""le condizioni di rottura"" materiali"

        ToolTip1.SetToolTip(cb_verSez, "Attiva Verifica Sezione")

        cb_otm.Text = "otmz. auto"
        Me.Text = "  Sezione Elevato"

    End Sub

    Private Sub AggiornaLinguaEn()

        Label8.Text = "[move the cursor to the right or click directly on the main user interface]"
        Label243.Text = "Front"
        Label244.Text = "Back"

        'TOOLSTRIP CTRMINICAD
        OttimizzaToolStripMenuItem.Text = "Zoom all"
        cm_salvaDXF.Text = "Save  "".dxf"""
        cm_chiudiFunz.Text = "Save image"
        txt_fs.Text = "- - -"
        Label4.Text = "Area = "
        Label1.Text = "J = "
        txt_A.Text = "- - -"
        txt_J.Text = "- - -"
        Label14.Text = "2"
        Label15.Text = "cm"
        Label2.Text = "4"
        Label3.Text = "cm"

        ToolTip1.SetToolTip(c_q, "Coordinates")
        Label5.Text = "- level -"
        Label7.Text = "daN*cm"
        Label9.Text = "daN"
        txt_mom.Text = "- - -"
        txt_Nor.Text = "- - -"
        Label10.Text = "Mom = "
        Label11.Text = "Axi = "
        Label6.Text = "active " & vbCrLf & "strength chk."
        lb_fs.Text = "safety factor :"
        cb_mmax.Text = "display the ""ultimate limit strength"" conditions"

        ToolTip1.SetToolTip(cb_verSez, "Activate Strength Check")

        cb_otm.Text = "zoom auto"
        Me.Text = "  Stem's Section"

    End Sub

    Private Sub AggiornaLinguaFr()
        Label8.Text = "[déplacez le curseur vers la droite ou cliquez directement sur l'interface principale]"
        Label243.Text = "Avant"
        Label244.Text = "Arrière"

        'TOOLSTRIP CTRMINICAD
        OttimizzaToolStripMenuItem.Text = "Zoom Global"
        cm_salvaDXF.Text = "Enregistre  "".dxf"""
        cm_chiudiFunz.Text = "Enregistrer l'image"
        txt_fs.Text = "- - -"
        Label4.Text = "Area = "
        Label1.Text = "J = "
        txt_A.Text = "- - -"
        txt_J.Text = "- - -"
        Label14.Text = "2"
        Label15.Text = "cm"
        Label2.Text = "4"
        Label3.Text = "cm"

        ToolTip1.SetToolTip(c_q, "Coordonnées")
        Label5.Text = "- niveau -"
        Label7.Text = "daN*cm"
        Label9.Text = "daN"
        txt_mom.Text = "- - -"
        txt_Nor.Text = "- - -"
        Label10.Text = "Mom = "
        Label11.Text = "Axi = "
        Label6.Text = "activer " & vbCrLf & "vér. résistance"
        lb_fs.Text = "coefficient de sécurité :"
        cb_mmax.Text = "affiche les conditions de ""limite ultime"""

        ToolTip1.SetToolTip(cb_verSez, "Activer la validation de la résistance")

        cb_otm.Text = "zoom auto"
        Me.Text = "  Stem's Section"

    End Sub

    ''' <summary>
    ''' A zc of -1 is the sentinel for "use the mouse height on the main form" in disegna_sezione
    ''' and disegna_principale, so an explicit height of exactly -1 also falls back to the mouse.
    ''' AggPrb False redraws only this form and leaves the main form's height marker alone.
    ''' </summary>
    Public Sub Disegna(Optional ByVal zc As Double = -1, Optional ByVal AggPrb As Boolean = True)
        'dis
        cad.CadSospendiDisegno = True
        cad.CadImpostaScala(0.05, 0, 0)
        cad.CadSvuotaTutto(False)

        'dis
        Dim tira_pfd As Double
        If Not cb_verSez.Checked Then
            disegna_sezione(zc)
        Else
            'disegno pfd 

            'ac Agg controllo fattore sicurezza
            ' se è bloccato il modo delle forze agenti ora considerato
            disegna_pfd(cb_mmax.Checked, tira_pfd)

            ' Visibility first follows cb_verSez (always True inside this branch), and is then
            ' overridden by cb_mmax just below.
            cb_mmax.Visible = cb_verSez.Checked
            txt_fs.Visible = cb_verSez.Checked
            lb_fs.Visible = cb_verSez.Checked
            If cb_mmax.Checked Then
                txt_fs.Visible = True
                lb_fs.Visible = True
                ' Above 1 the factor is shown green, otherwise red. Values past 100 are shown as a
                ' bound rather than a number. For example, 2.345 prints "sf = 2.35" in English,
                ' while a factor of +Infinity (zero divisor in prepara_pfd) prints "sf = > 100".
                If tira_pfd > 1 Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        If tira_pfd > 100 Then
                            txt_fs.Text = "sf = > 100"
                        Else
                            txt_fs.Text = "sf = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        If tira_pfd > 100 Then
                            txt_fs.Text = "cs = > 100"
                        Else
                            txt_fs.Text = "cs = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    Else
                        If tira_pfd > 100 Then
                            txt_fs.Text = "fs = > 100"
                        Else
                            txt_fs.Text = "fs = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    End If
                    txt_fs.BackColor = Color.LightGreen
                Else
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        If tira_pfd < -100 Then
                            txt_fs.Text = "sf = < 100"
                        Else
                            txt_fs.Text = "sf = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        If tira_pfd < -100 Then
                            txt_fs.Text = "cs = < 100"
                        Else
                            txt_fs.Text = "cs = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    Else
                        If tira_pfd < -100 Then
                            txt_fs.Text = "fs = < 100"
                        Else
                            txt_fs.Text = "fs = " & System.Math.Round(tira_pfd, 2).ToString()
                        End If
                    End If
                    txt_fs.BackColor = Color.Red
                End If
            Else
                txt_fs.Visible = False
                lb_fs.Visible = False
            End If
        End If

        'dis
        cad.CadSospendiDisegno = False
        ' Zooming is done after suspension is lifted, so it fits the freshly drawn entities.
        If cb_otm.Checked Then
            cad.CadVistaOttimizza()
        End If

        If AggPrb Then
            disegna_principale(zc)
        End If

    End Sub

    ''' <summary>
    ''' Draws the plan of every piece of the stem, then the cut outline in red, then each bar
    ''' crossing the cut as two circles: a translucent ring coloured by bar group, with a red filled
    ''' bar on top using stile_con and stile_f.
    ''' </summary>
    Private Sub disegna_sezione(ByVal zc As Double)
        Dim stile_con As CadStileTratto
        Dim alfa As Integer
        Dim ind_for As SDaTVector(Of InfoFerro3D)
        Dim rs() As G3dPolilinea
        Dim npol As G2dPolilinea
        Dim i, j As Integer
        Dim sez As Point
        Dim coltemp As Color
        Dim indburk_est As Integer
        Dim stile_f As CadStileRetino
        Dim z_tot As Double
        Dim posRetta As Integer

        stile_con = cad.CadStili.AggiungiStileTratto(0.01, True)
        stile_con.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        stile_con.Riempimento.Colore = Color.Black
        stile_con.UsaRiempimento = True

        'stile retino diam
        stile_f = cad.CadStili.AggiungiStileRetino(False)
        stile_f.UsaRiempimento = True
        stile_f.Riempimento.Tipo = CadDatiTinta.TipoRetino.Solido
        stile_f.Riempimento.Colore = Color.Red

        ' Pieces are drawn from the last index down to 0.
        For posRetta = ESG1_elev_conc_num - 1 To 0 Step -1
            Disegni.DisegnaConcio_Pianta(Me.cad.CadDisegno, posRetta, Disegni.Tipo_Disegno.Standard, 0, 0, True)
        Next

        sez = m_prc.cad_principale.PointToClient(MousePosition)
        Dim p As G2dPunto = m_prc.cad_principale.CadPuntoRealeDaForm(sez.X, sez.Y)
        ' With the sentinel -1 the height is the y of the mouse converted to real coordinates on
        ' the main form's drawing.
        If Not zc = -1 Then
            z_tot = zc
        Else
            z_tot = p.y
        End If
        ' When the cut returns Nothing no outline is drawn, but bars are still searched for at the
        ' same height.
        rs = SezioneDa3D_fusto(z_tot)

        If Not rs Is Nothing Then
            For j = 0 To rs.Length - 1
                ' Each 3D polyline is flattened into a 2D one by copying only the x and y of each
                ' vertex.
                npol = New G2dPolilinea(rs(j).NumVertici)
                For i = 0 To rs(j).NumVertici - 1
                    npol.Vertice(i) = New G2dPunto(rs(j).Vertice(i).x, rs(j).Vertice(i).y)
                Next
                cad.CadAggiungiPolilinea(npol, "", Color.Red)
            Next
        End If


        'FERRI A TAGLIO (DA MUR2)
        ind_for = FerriInSezione_fusto(z_tot, 0)

        For j = 0 To ind_for.Numero - 1
            ' The colour index is the bar's group times 3 minus 1, so group 2 picks colour 5 of
            ' Col.Arcobaleno15.
            indburk_est = fe1_gruppo(ind_for(j).ind_for) * 3 - 1

            ' An alpha of 200 multiplies the colour's opacity by about 0.78, so the ring stays
            ' translucent over the outline.
            alfa = 200
            coltemp = Col.Arcobaleno15(indburk_est, False, False)
            coltemp = Col.MoltiplicaAlpha(coltemp, alfa / 255.0)
            ' The ring is drawn one unit larger than the bar's diameter, so a coloured rim shows
            ' around the red bar drawn next.
            cad.CadAggiungiCerchio(New G2dPunto(ind_for(j).pnt_fer.x, ind_for(j).pnt_fer.y), fe1_diamet(ind_for(j).ind_for) + 1, "", coltemp)
            cad.CadAggiungiCerchio(New G2dPunto(ind_for(j).pnt_fer.x, ind_for(j).pnt_fer.y), fe1_diamet(ind_for(j).ind_for), "", Color.Red, stile_con.Indice, stile_f.Indice)
        Next

    End Sub

    Private Sub disegna_principale(ByVal zc As Double)

        Dim o_int, m_int As G2dInsPunti
        Dim r1, l1, proiez_off As Double
        Dim r2, l2 As Double

        r1 = 0
        l1 = 0
        r2 = 0
        l2 = 0
        o_int = New G2dInsPunti
        m_int = New G2dInsPunti


        Dim sez As Point = m_prc.cad_principale.PointToClient(MousePosition)
        Dim p As G2dPunto = m_prc.cad_principale.CadPuntoRealeDaForm(sez.X, sez.Y)

        ' Horizontal lines through the section height are cut against the valley and mountain
        ' profiles. Point 0 of each result is used below; a height that misses either profile
        ' (the mouse off the wall) draws no marker.
        If Not zc = -1 Then
            poldb_prfV_muro.Interseca(New G2dPunto(0, zc), New G2dVettore(1, 0), o_int, False)
            poldb_prfM_muro.Interseca(New G2dPunto(0, zc), New G2dVettore(1, 0), m_int, False)
        Else
            poldb_prfV_muro.Interseca(p, New G2dVettore(1, 0), o_int, False)
            poldb_prfM_muro.Interseca(p, New G2dVettore(1, 0), m_int, False)
        End If

        'disegna retta quota sezione
        'argomento sospensione disegno da vedere
        'dis
        m_prc.cad_principale.CadSospendiDisegno = True
        ' The "Temporaneo" layer is activated and emptied on every call, so only one height marker
        ' is ever present. It is left as the active layer afterwards.
        m_prc.cad_principale.CadLivelli.Attiva("Temporaneo")
        m_prc.cad_principale.CadSvuotaLivelloAttivo()

        ' Without a hit on both profiles the layer stays empty, which removes any earlier marker.
        If o_int.Numero > 0 AndAlso m_int.Numero > 0 Then
            'crea retta
            Dim tr_retta As CadStileTratto = New CadStileTratto
            tr_retta = m_prc.cad_principale.CadStili.AggiungiStileTratto(0.05, True)
            tr_retta.Tratto.Tratteggio = New Single() {0.1, 0.1}
            m_prc.cad_principale.CadAggiungiRetta(o_int.Punto(0), New G2dVettore(1, 0), "", Color.Black)
            'crea croce
            Dim tr_croce As CadStileTratto = New CadStileTratto
            tr_croce = m_prc.cad_principale.CadStili.AggiungiStileTratto(0.1, True)
            ' The red segment runs from 20 units left of the first valley hit to 20 units right of
            ' the first mountain hit, crossing the wall at the cut height.
            m_prc.cad_principale.CadAggiungiSegmento(o_int.Punto(0).Traslato(-20, 0), m_int.Punto(0).Traslato(20, 0), "", Color.Red)
        End If
        'dis
        m_prc.cad_principale.CadSospendiDisegno = False

    End Sub

    ''' <summary>
    ''' When prepara_pfd fails, the Pfd error code is shown and nothing is drawn. Because Disegna
    ''' has already emptied cad, the section panel stays blank. fs has still been written by
    ''' prepara_pfd.
    ''' </summary>
    Private Sub disegna_pfd(ByVal mmax As Boolean, ByRef fs As Double)
        If Not prepara_pfd(mmax, fs) Then
            MessageBox.Show(m_pfd.errore_ec2.ToString)
            Exit Sub
        End If
        m_dispfd.PreparaPfdEC2(m_pfd, cad, m_pts)
        m_dispfd.DisegnaPfdEC2(m_pfd, cad)
    End Sub


    ''' <summary>
    ''' Fills m_pfd and m_pmat for the cut height and the selected load case RIS_CasSel, then either
    ''' runs the deformation computation or, with mmax, the ultimate-condition computation that
    ''' yields fs. The result depends only on errore_ec2.
    ''' </summary>
    Private Function prepara_pfd(ByVal mmax As Boolean, ByRef fs As Double) As Boolean
        Dim psez As Point
        Dim zc As Double
        Dim zu, zl As Double
        Dim ris As Double

        ' determina quota Y  in funzione della posizione della barretta  
        zu = ESG1_elev_conc_h(ESG1_elev_conc_num - 1) 'ost tra momento e ult concio
        ' The height comes from the trackbar, not from Disegna's zc: zu = 1000 with value 30 gives
        ' zc = -(1000 - 300) = -700. Value 100 gives 0 and value 0 gives -zu, so the mouse branch
        ' below is reached only when this formula yields exactly -1.
        zc = (zu - zu * (TrackBar1.Value / 100)) * -1

        psez = m_prc.cad_principale.PointToClient(MousePosition)
        Dim p As G2dPunto = m_prc.cad_principale.CadPuntoRealeDaForm(psez.X, psez.Y)
        Dim z_tot As Double
        If Not zc = -1 Then
            z_tot = zc
        Else
            z_tot = p.y
        End If

        prepara_pfd_fusto(z_tot, RIS_CasSel, False, m_pfd, m_pmat)


        ' Without mmax only the deformation state is computed, and fs is forced to 0, which
        ' Disegna never displays in this case.
        If mmax = False Then
            'calcolo pfd
            m_pfd.Ec2_calcolodeformazioni(1)

            fs = 0
        Else

            'calcola cond estreme rottura
            Dim c As Double = 0
            Dim id As Integer
            Dim id1 As Integer

            ' Characteristic, frequent and quasi-permanent cases use CA4, and all other case types
            ' use CA3. In both, one argument is switched (-1 or 1 for CA4, 0 or 1 for CA3) by the
            ' sign of solage_ec2(1).
            If CAS1_tipo(RIS_CasSel) = tipo_cas.Caratteristica _
                OrElse CAS1_tipo(RIS_CasSel) = tipo_cas.Frequente _
                OrElse CAS1_tipo(RIS_CasSel) = tipo_cas.Quasi_Perm Then
                Dim umo_a As Double
                If m_pfd.solage_ec2(1) < 0 Then 'se errore su asse neutro
                    c = calcoli_CA.calcoliFacilitatiCA.CA4_pdRettaMomRottSezioneQualunque_(m_pfd, m_pfd.solage_ec2(3), m_pmat.m82_epsLimiteCls_(0), _
                                                 m_pmat.m82_epsLimiteAcc_(0), -1, 1, 0, 0, 1)

                Else
                    c = calcoli_CA.calcoliFacilitatiCA.CA4_pdRettaMomRottSezioneQualunque_(m_pfd, m_pfd.solage_ec2(3), m_pmat.m82_epsLimiteCls_(0), _
                                                 m_pmat.m82_epsLimiteAcc_(0), 1, 1, 0, 0, 1)
                End If
            Else
                'ac Agg controllo fattore sicurezza
                If m_pfd.solage_ec2(1) < 0 Then 'se errore su asse neutro
                    c = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 0, 0, m_pfd.solage_ec2(3), 0)
                Else
                    c = calcoli_CA.calcoliFacilitatiCA.CA3_pfRettaMomRotSezQualunqueSLU_(m_pfd, m_pmat, 1, 0, m_pfd.solage_ec2(3), 0)
                End If
            End If

            'ac Agg controllo fattore sicurezza
            If Not (m_pfd.solage_ec2(1) = 0) Then
                fs = Math.Abs(c / m_pfd.solage_ec2(1))
            Else
                fs = Double.PositiveInfinity
            End If
        End If


        If Not m_pfd.errore_ec2 = 0 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The first Disegna runs with m_eventoff still True. The handlers are enabled only afterwards,
    ''' and the form is then sized for the section-only layout before the view is fitted.
    ''' </summary>
    Private Sub Menu_Vis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        m_eventoff = True

        'disegnamo la serie dei profili
        Disegna()

        m_eventoff = False
        Me.Size = New Drawing.Size(502, 450)     'Dimensione sezione

        cad.CadVistaOttimizza(20)

    End Sub

    '006 evento cambio trackbar
    Private Sub TrackBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.ValueChanged
        ' Ignored until Load has finished. The height uses the same mapping as prepara_pfd,
        ' written in two steps: zu = 1200 with value 25 gives zc = -300, then -(1200 - 300) =
        ' -900.
        Dim area, incerc, mom, nor, c, ris, zl, zu, zc, umo As Double

        If m_eventoff Then Exit Sub
        zu = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        zc = zu * (TrackBar1.Value / 100) * -1
        zc = (zu + zc) * -1
        c_q.NumValore = zc

        'calcolo area e incerzia
        AJ_da_Z_fusto(zc, area, incerc)
        ' Area, inertia, moment and axial force are shown rounded to whole numbers.
        txt_A.Text = System.Math.Round((area)).ToString
        txt_J.Text = System.Math.Round((incerc)).ToString
        'calcolo momento e normale
        MomNorm_da_Z_fusto(zc, RIS_CasSel, mom, nor)
        txt_mom.Text = System.Math.Round((mom)).ToString
        txt_Nor.Text = System.Math.Round((nor)).ToString

        ' The explicit zc makes both the section outline and the main-form marker follow the
        ' trackbar instead of the mouse.
        Disegna(zc)
    End Sub

    ''' <summary>
    ''' Accepts only heights from -zu up to 0 and maps them back onto the trackbar as the inverse of
    ''' the ValueChanged mapping. With zu = 1200, c = -900 gives 75, so the trackbar value is 25.
    ''' Changing TrackBar1.Value raises ValueChanged, which recomputes the values and redraws.
    ''' </summary>
    Private Sub c_q_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_q.ISNumTextChanging
        Dim c As Double
        Dim ris_pos As Integer
        Dim valore As Integer

        'AGGIORNA VLDB SPOSTANDO COMANDO SCROLL
        Try
            c = e.ValoreNuovo
        Catch ex As Exception
            e.ConsentiModifica = False
        End Try

        If c > 0 Or c < -ESG1_elev_conc_h(ESG1_elev_conc_num - 1) Then
            e.ConsentiModifica = False
            Exit Sub
        End If
        ris_pos = CInt(-c / ESG1_elev_conc_h(ESG1_elev_conc_num - 1) * 100)
        ' Clamped to 0..100 so rounding at the ends cannot push the trackbar out of its range.
        valore = Math.Min(ris_pos, 100)
        valore = Math.Max(valore, 0)
        TrackBar1.Value = 100 - valore

        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Each resize refits the local view to its content.
    ''' </summary>
    Private Sub Menu_Vis_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        cad.CadVistaOttimizza(20)
    End Sub

    ''' <summary>
    ''' The wider size leaves room for the Pfd diagram. The redraw uses the mouse height, because
    ''' Disegna is called without zc.
    ''' </summary>
    Private Sub cb_verSez_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_verSez.CheckedChanged
        If cb_verSez.Checked Then
            Me.Size = New Drawing.Size(900, 450)     'Dimensione sezione
        Else
            Me.Size = New Drawing.Size(502, 450)     'Dimensione sezione
        End If

        Disegna()

    End Sub

    ''' <summary>
    ''' The clicked real point is kept for the next PreparaPfdEC2. Only the local view is redrawn,
    ''' and only in section-check mode, leaving the main form's marker as it is.
    ''' </summary>
    Private Sub cad_ISCadMouseClick(ByVal sender As Object, ByVal e As MideVan.CtrMiniCad.ISCadMouseEventArgs) Handles cad.ISCadMouseClick
        m_pts = e.PuntoReale
        If cb_verSez.Checked Then Disegna(, False)

    End Sub



    ''' <summary>
    ''' Repeats the trackbar handler's computation so the values and drawing reflect the new mmax
    ''' choice. Keep the two in step when changing either.
    ''' </summary>
    Private Sub cb_mmax_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cb_mmax.CheckedChanged
        If m_eventoff Then Exit Sub

        txt_fs.Visible = cb_mmax.Checked
        lb_fs.Visible = cb_mmax.Checked

        Dim area, incerc, mom, nor, c, ris, zl, zu, zc, umo As Double

        zu = ESG1_elev_conc_h(ESG1_elev_conc_num - 1)
        zc = zu * (TrackBar1.Value / 100) * -1
        zc = (zu + zc) * -1
        c_q.NumValore = zc

        'calcolo area e incerzia
        AJ_da_Z_fusto(zc, area, incerc)
        txt_A.Text = System.Math.Round((area)).ToString
        txt_J.Text = System.Math.Round((incerc)).ToString
        'calcolo momento e normale
        MomNorm_da_Z_fusto(zc, RIS_CasSel, mom, nor)
        txt_mom.Text = System.Math.Round((mom)).ToString
        txt_Nor.Text = System.Math.Round((nor)).ToString
        Disegna(zc)
    End Sub

    Private Sub OttimizzaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OttimizzaToolStripMenuItem.Click
        cad.CadVistaOttimizza()
    End Sub

    ''' <summary>
    ''' Hatch fills are exported only in section-check mode, where the diagram uses them.
    ''' </summary>
    Private Sub cm_salvaDXF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm_salvaDXF.Click
        Dim opzs As MideVan.Cad.OpzEsportaDxf = New MideVan.Cad.OpzEsportaDxf

        If cb_verSez.Checked Then
            opzs.EsportaRetini = True
        Else
            opzs.EsportaRetini = False
        End If

        g_dp.ProgSalvaDXF(SaveFileDialog1, cad, opzs)
    End Sub

    ''' <summary>
    ''' Renders the view to a bitmap and writes it as JPEG. The bitmap is disposed in Finally even
    ''' if Save throws.
    ''' </summary>
    Private Sub cm_chiudiFunz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cm_chiudiFunz.Click
        SaveFileDialog1.Filter = "File Muri (*.jpg )|*.jpg|Tutti i file (*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.DefaultExt = "mur"
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim immagine As Bitmap = cad.CadImmagineBitmap(1000)
            Try
                immagine.Save(SaveFileDialog1.FileName, Imaging.ImageFormat.Jpeg)
            Finally
                immagine.Dispose()
            End Try
        End If
    End Sub

End Class
