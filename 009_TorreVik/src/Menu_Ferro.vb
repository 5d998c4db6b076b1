' Provides the editing window for one reinforcing bar, whose data sit in shared global arrays
' indexed by the bar number held in m_punfor. AggiornaValori copies those arrays into the
' controls, and the change handlers write each edit straight back into the arrays. After each
' edit, m_prc.RidisegnaTutto() redraws the main form. The globals fe_vert, fe_i_vert and
' fe_selezionato are shared with the main view. The vista field picks one of three window layouts,
' and AggiornaTabella rebuilds the vertex grid to match it. The m_DisattivaEvento flag stops the
' radio and checkbox handlers while Load fills in the controls.
Imports MideVan

Public Class Menu_Ferro
    ''' <summary>
    ''' Holds the main form. It must be set before any edit handler or FormClosing runs, because
    ''' they all call RidisegnaTutto on it.
    ''' </summary>
    Public Property FormPrincipale() As TorreVik.Principale
        Set(ByVal value As TorreVik.Principale)
            m_prc = value
        End Set
        Get
            Return m_prc
        End Get
    End Property
    Private m_prc As Principale
    ''' <summary>
    ''' Starts True, so radio and checkbox changes made while the form is built or loaded are
    ''' ignored; Load clears it once the controls hold the bar's values.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True
    ''' <summary>
    ''' Layout selector: 0 is the compact window, 1 is the wider window with the vertex grid, and 2
    ''' is the largest window with a three-column grid (see CambiaDimensioni and AggiornaTabella).
    ''' </summary>
    Private vista As Integer = 0
    Private vista_p As Integer = 0
    ''' <summary>
    ''' Zero-based index of the bar being edited in the fe1_* arrays. It stays -1 until the caller
    ''' sets it, and AggiornaValori then shows -1 in every field.
    ''' </summary>
    Public m_punfor As Integer = -1

    Sub New()
        InitializeComponent()
        ' Rescales the control fonts against a 96 DPI baseline.
        WGui.ScalaFontDpi(Me, 96)
        ' With forza False, a language code other than en or fr leaves the texts that
        ' InitializeComponent set unchanged.
        Me.AggiornaLingua(False)
    End Sub
    ''' <summary>
    ''' Picks the label set by case-insensitive comparison of the global language code; the Italian
    ''' set is applied only when forza is True.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            Me.AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            Me.AggiornaLinguaFr()
        Else
            If forza Then Me.AggiornaLinguaIt()
        End If

    End Sub
    ''' <summary>
    ''' Italian captions and tooltips; the English and French routines below set the same controls
    ''' in the same order.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        Me.Label1.Text = "Ferro:"
        Me.Label2.Text = "n° ferri:"
        Me.Label3.Text = "diametro:"
        Me.Label4.Text = "lunghezza:"
        Me.Label5.Text = "descrizione:"
        Me.Label6.Text = "tipo:"
        Me.Label7.Text = "dis.X espl.:"
        Me.Label180.Text = "vertici forma ferro :"
        Me.Label178.Text = "(aggiungi/elimina " & Chr(13) & Chr(10) & "vertici ferro)"
        Me.ToolTip1.SetToolTip(Me.p_max, "coordinate vertici ferro -->")
        Me.ToolTip1.SetToolTip(Me.p_f_piu, "ferro successivo")
        Me.ToolTip1.SetToolTip(Me.p_f_meno, "ferro precedente")
        Me.Label8.Text = "dis.Z espl.:"
        Me.rb_rg1_0.Text = "sul bordo"
        Me.Label9.Text = """regola"" primo ferro:"
        Me.rb_rg1_1.Text = "dopo un passo intero"
        Me.rb_rg1_2.Text = "dopo mezzo passo"
        Me.rb_rg2_2.Text = "prima di mezzo passo"
        Me.rb_rg2_1.Text = "prima di un passo intero"
        Me.Label10.Text = """regola"" ultimo ferro:"
        Me.rb_rg2_0.Text = "sul bordo"
        Me.Label11.Text = "X fin:"
        Me.Label12.Text = "Y fin:"
        Me.Label13.Text = "Z fin:"
        Me.Label14.Text = "gruppo:"
        Me.cb_contin.Text = "ferro indefinitamente continuo " & Chr(13) & Chr(10) & "a destra e sinistra (ferro passante)"
        Me.cb_attcontrolli.Text = "Attiva controlli"
        Me.Text = "Menu Forma Ferro"
    End Sub
    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt; keep the two in step when adding controls.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Me.Label1.Text = "ReBar:"
        Me.Label2.Text = "n° bar:"
        Me.Label3.Text = "diameter:"
        Me.Label4.Text = "length:"
        Me.Label5.Text = "description:"
        Me.Label6.Text = "type:"
        Me.Label7.Text = "dis.X expl.:"
        Me.Label180.Text = "vertices of bar shape :"
        Me.Label178.Text = "(add/delete " & Chr(13) & Chr(10) & "bar vertex)"
        Me.ToolTip1.SetToolTip(Me.p_max, "bar vertex coordinates -->")
        Me.ToolTip1.SetToolTip(Me.p_f_piu, "next bar")
        Me.ToolTip1.SetToolTip(Me.p_f_meno, "previous bar")
        Me.Label8.Text = "dis.Z expl.:"
        Me.rb_rg1_0.Text = "on the edge"
        Me.Label9.Text = """rule"" for first bar:"
        Me.rb_rg1_1.Text = "after a whole step"
        Me.rb_rg1_2.Text = "after half step"
        Me.rb_rg2_2.Text = "before half step"
        Me.rb_rg2_1.Text = "before a whole step"
        Me.Label10.Text = """rule"" for last bar:"
        Me.rb_rg2_0.Text = "on the edge"
        Me.Label11.Text = "end X:"
        Me.Label12.Text = "end Y:"
        Me.Label13.Text = "end Z:"
        Me.Label14.Text = "group:"
        Me.cb_contin.Text = "indefinitely long bar " & Chr(13) & Chr(10) & "right and left (crossing bar)"
        Me.cb_attcontrolli.Text = "Activate controls"
        Me.Text = "Menu Bar Shape"
    End Sub
    ''' <summary>
    ''' French counterpart of AggiornaLinguaIt.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Me.Label1.Text = "Barre:"
        Me.Label2.Text = "n° bar:"
        Me.Label3.Text = "diamètre:"
        Me.Label4.Text = "longueur:"
        Me.Label5.Text = "description:"
        Me.Label6.Text = "type:"
        Me.Label7.Text = "dis.X écl.:"
        Me.Label180.Text = "sommets de la barre :"
        Me.Label178.Text = "(ajouter/effacer " & Chr(13) & Chr(10) & "sommet de barre)"
        Me.ToolTip1.SetToolTip(Me.p_max, "coordonnées du sommet -->")
        Me.ToolTip1.SetToolTip(Me.p_f_piu, "prochaine barre")
        Me.ToolTip1.SetToolTip(Me.p_f_meno, "barre précédente")
        Me.Label8.Text = "dis.Z écl.:"
        Me.rb_rg1_0.Text = "sur le bord"
        Me.Label9.Text = """règle"" pour la première barre:"
        Me.rb_rg1_1.Text = "après tout un pas"
        Me.rb_rg1_2.Text = "après demi pas"
        Me.rb_rg2_2.Text = "avant demi-pas"
        Me.rb_rg2_1.Text = "avant tout un pas"
        Me.Label10.Text = """règle"" pour la dernière barre:"
        Me.rb_rg2_0.Text = "sur le bord"
        Me.Label11.Text = "bout X:"
        Me.Label12.Text = "bout Y:"
        Me.Label13.Text = "bout Z:"
        Me.Label14.Text = "groupe:"
        Me.cb_contin.Text = "barre indéfiniment longue " & Chr(13) & Chr(10) & "droite et gauche"
        Me.cb_attcontrolli.Text = "Activer les contrôles"
        Me.Text = "Menu Forme de Barre"
    End Sub
    ''' <summary>
    ''' On close, clears the selected vertex (-1) and the vertex-display flag, then redraws so the
    ''' main view no longer shows this form's vertex state.
    ''' </summary>
    Private Sub Menu_Ferro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        fe_i_vert = -1
        fe_vert = False
        m_prc.RidisegnaTutto()
    End Sub

    Private Sub Menu_Ferro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Suppresses the radio and checkbox handlers so that filling in the controls does not
        ' write back into the arrays or trigger redraws.
        m_DisattivaEvento = True
        Call CambiaDimensioni()
        Call AggiornaValori(m_punfor)
        ' Controls always start disabled, whatever cb_attcontrolli shows, until the user toggles
        ' that checkbox.
        Call AttivaDisattiva(m_punfor, False)
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Clears every radio button and the continuity box, then fills the fields from the arrays at
    ''' index punfor. The bar number is shown one-based: index 3 appears as 4, and p_f_piu and
    ''' p_f_meno rely on that.
    ''' </summary>
    Public Sub AggiornaValori(ByVal punfor As Integer)
        Me.rb_rg1_0.Checked = False
        Me.rb_rg1_1.Checked = False
        Me.rb_rg1_2.Checked = False
        Me.rb_rg2_0.Checked = False
        Me.rb_rg2_1.Checked = False
        Me.rb_rg2_2.Checked = False
        Me.cb_contin.Checked = False
        ' The accepted range is 0 to fe1_nrofor inclusive; outside it, every field shows -1
        ' instead of array data.
        If punfor < 0 Or punfor > fe1_nrofor Then
            c_ferro.NumValore = -1
            c_gruppo.NumValore = -1
            c_numfer.NumValore = -1
            c_phi.NumValore = -1
            c_distEsplX.NumValore = -1
            c_distEsplZ.NumValore = -1
            c_lung.NumValore = -1
            txt_desc.Text = "-1"
            txt_tipo.Text = "-1"
            c_Xfin.NumValore = -1
            c_Yfin.NumValore = -1
            c_Zfin.NumValore = -1
        Else
            c_ferro.NumValore = punfor + 1
            c_gruppo.NumValore = fe1_gruppo(punfor)
            c_numfer.NumValore = fe1_nrofer(punfor)
            c_phi.NumValore = fe1_diamet(punfor)
            c_distEsplX.NumValore = fe1_Xesp(punfor)
            c_distEsplZ.NumValore = fe1_Zesp(punfor)
            c_lung.NumValore = LunghezzaFormaFerro_(punfor)
            Me.txt_desc.Text = fe1_etiche(punfor)
            Me.txt_tipo.Text = fe1_tipfer(punfor)
            Me.c_Xfin.NumValore = fe1_Xfin(punfor)
            Me.c_Yfin.NumValore = fe1_Yfin(punfor)
            Me.c_Zfin.NumValore = fe1_Zfin(punfor)

            ' Rule codes 0, 1 and 2 select a radio button; any other stored value leaves the group
            ' with none checked, since the group was cleared above.
            Select Case fe1_regcaI(punfor)
                Case 0
                    rb_rg1_0.Checked = True
                Case 1
                    rb_rg1_1.Checked = True
                Case 2
                    rb_rg1_2.Checked = True
            End Select
            Select Case fe1_regcaF(punfor)
                Case 0
                    rb_rg2_0.Checked = True
                Case 1
                    rb_rg2_1.Checked = True
                Case 2
                    rb_rg2_2.Checked = True
            End Select
            If fe1_contin(punfor) = 1 Then Me.cb_contin.Checked = True
        End If
        ' Panel2 follows the same rule as AttivaDisattiva: it is enabled only when the bar count
        ' is not 1 and controls are switched on.
        If fe1_nrofer(punfor) = 1 Then
            Me.Panel2.Enabled = False
        Else
            If Me.cb_attcontrolli.Checked Then
                Me.Panel2.Enabled = True
            Else
                Me.Panel2.Enabled = False
            End If
        End If
        Me.AggiornaTabella(punfor)
    End Sub


    ''' <summary>
    ''' Sizes the window for the current vista and toggles the two expand/collapse pictures, then
    ''' rebuilds the vertex grid, whose column count depends on vista.
    ''' </summary>
    Public Sub CambiaDimensioni()
        Dim minx1, maxx1 As Integer
        Dim minx2, maxx2 As Integer
        Dim minx3, maxx3 As Integer
        minx1 = 138
        maxx1 = 255
        minx2 = 293
        maxx2 = maxx1
        minx3 = 340
        maxx3 = 405
        ' Layout 0 is 138x255 and shows only p_max; layout 1 is 293x255 and shows only p_min;
        ' layout 2 is 340x405 and hides both.
        Select Case vista
            Case 0
                Me.p_max.Visible = True
                Me.p_min.Visible = False
                Me.Size = New System.Drawing.Size(minx1, maxx1)
            Case 1
                Me.p_max.Visible = False
                Me.p_min.Visible = True
                Me.Size = New System.Drawing.Size(minx2, maxx2)
            Case 2
                Me.p_max.Visible = False
                Me.p_min.Visible = False
                Me.Size = New System.Drawing.Size(minx3, maxx3)
        End Select
        AggiornaTabella(m_punfor)
    End Sub

    ''' <summary>
    ''' Expands to layout 1 and turns on the shared fe_vert flag before the main view is redrawn.
    ''' </summary>
    Private Sub p_max_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_max.MouseDown
        vista = 1
        CambiaDimensioni()
        fe_vert = True
        m_prc.RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' Collapses back to layout 0 and clears fe_vert, undoing p_max_MouseDown.
    ''' </summary>
    Private Sub p_min_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_min.MouseDown
        vista = 0
        CambiaDimensioni()
        fe_vert = False
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Fills CtrGri_VerFer with the vertex coordinates of bar punfor, one row per vertex with
    ''' one-based row titles. Layout 2 shows X, Y and Z; every other layout shows only X and Z.
    ''' CtrGri_VerFer_ISGriTextChanging depends on this column order.
    ''' </summary>
    Public Sub AggiornaTabella(ByVal punfor As Integer)
        Dim i As Integer '(NON TOGLIERE, SERVE PER LA TABELLA)

        If vista = 2 Then
            ' A bar with no vertices gets an empty grid that is also disabled.
            If fe1_nrover(punfor) = 0 Then
                CtrGri_VerFer.GriImposta(0, 0, False)
                Me.CtrGri_VerFer.Enabled = False
            Else
                Me.CtrGri_VerFer.Enabled = True
                Me.CtrGri_VerFer.GriDoppioClickTitoloRigheAttivo = True
                ' In the three-column layout, the grid structure is rebuilt only when the row
                ' count or the column count has changed; otherwise only the cell values below are
                ' refreshed.
                If Not Me.CtrGri_VerFer.GriNumRig = fe1_nrover(punfor) Or Not Me.CtrGri_VerFer.GriNumCol = 3 Then
                    Me.CtrGri_VerFer.GriImposta(fe1_nrover(punfor), 3, False)

                    Me.CtrGri_VerFer.GriTitoloColonne(0).Titolo = "X"
                    Me.CtrGri_VerFer.GriTitoloColonne(0).Descrizione = "coordinata X del vertice"
                    Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
                    Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                    Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                    Me.CtrGri_VerFer.GriTitoloColonne(0).Larghezza = 45
                    Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)


                    Me.CtrGri_VerFer.GriTitoloColonne(1).Titolo = "Y"
                    Me.CtrGri_VerFer.GriTitoloColonne(1).Descrizione = "coordinata Y del vertice"
                    Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
                    Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                    Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                    Me.CtrGri_VerFer.GriTitoloColonne(1).Larghezza = 45
                    Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
                    ' Y is read-only, so edits arrive only for columns 0 (X) and 2 (Z) in this
                    ' layout.
                    Me.CtrGri_VerFer.GriTitoloColonne(1).SolaLettura = True

                    Me.CtrGri_VerFer.GriTitoloColonne(2).Titolo = "Z"
                    Me.CtrGri_VerFer.GriTitoloColonne(2).Descrizione = "coordinata Z del vertice"
                    Me.CtrGri_VerFer.GriTitoloColonne(2).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
                    Me.CtrGri_VerFer.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                    Me.CtrGri_VerFer.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                    Me.CtrGri_VerFer.GriTitoloColonne(2).Larghezza = 45
                    Me.CtrGri_VerFer.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

                    For i = 0 To fe1_nrover(punfor) - 1
                        Me.CtrGri_VerFer.GriTitoloColLar = 25
                        Me.CtrGri_VerFer.GriTitoloRighe(i).Titolo = String.Format(" {0}", i + 1)
                        Me.CtrGri_VerFer.GriTitoloRighe(i).Descrizione = String.Format("vertice {0}", i + 1)
                    Next i
                End If
                ' Copies the current X, Y and Z values into the grid on every call, whether or not
                ' the structure was rebuilt.
                For i = 0 To fe1_nrover(punfor) - 1
                    Me.CtrGri_VerFer.GriValoreNumero(i, 0) = fe1_Xfor(punfor, i)
                    Me.CtrGri_VerFer.GriValoreNumero(i, 1) = fe1_Yfor(punfor, i)
                    Me.CtrGri_VerFer.GriValoreNumero(i, 2) = fe1_Zfor(punfor, i)
                Next i
            End If
        Else
            If fe1_nrover(punfor) = 0 Then
                CtrGri_VerFer.GriImposta(0, 0, False)
                Me.CtrGri_VerFer.Enabled = False
            Else
                Me.CtrGri_VerFer.Enabled = True
                Me.CtrGri_VerFer.GriDoppioClickTitoloRigheAttivo = True
                ' The two-column layout is rebuilt from scratch on every call.
                Me.CtrGri_VerFer.GriImposta(fe1_nrover(punfor), 2, False)

                Me.CtrGri_VerFer.GriTitoloColonne(0).Titolo = "X"
                Me.CtrGri_VerFer.GriTitoloColonne(0).Descrizione = "coordinata X del vertice"
                Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
                Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                Me.CtrGri_VerFer.GriTitoloColonne(0).Larghezza = 45
                Me.CtrGri_VerFer.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

                Me.CtrGri_VerFer.GriTitoloColonne(1).Titolo = "Z"
                Me.CtrGri_VerFer.GriTitoloColonne(1).Descrizione = "coordinata Z del vertice"
                Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDato = MideVan.CtrGriStringhe.TabTipoDato.Numero
                Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
                Me.CtrGri_VerFer.GriTitoloColonne(1).Larghezza = 45
                Me.CtrGri_VerFer.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
                For i = 0 To fe1_nrover(punfor) - 1
                    Me.CtrGri_VerFer.GriTitoloColLar = 25
                    Me.CtrGri_VerFer.GriTitoloRighe(i).Titolo = String.Format(" {0}", i + 1)
                    Me.CtrGri_VerFer.GriTitoloRighe(i).Descrizione = String.Format("vertice {0}", i + 1)
                Next i
                ' Column 1 holds Z here, not Y; the text-change handler maps both column 1 and
                ' column 2 to Z for this reason.
                For i = 0 To fe1_nrover(punfor) - 1
                    Me.CtrGri_VerFer.GriValoreNumero(i, 0) = fe1_Xfor(punfor, i)
                    Me.CtrGri_VerFer.GriValoreNumero(i, 1) = fe1_Zfor(punfor, i)
                Next i
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts only positive bar counts and rejects zero or negative values. After storing the
    ''' count, it reapplies the enabled states, because Panel2 depends on whether the count is 1.
    ''' </summary>
    Private Sub c_numfer_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_numfer.ISNumTextChanging
        If e.ValoreNuovo > 0 Then
            e.ConsentiModifica = True
            fe1_nrofer(m_punfor) = e.ValoreNuovo
            Call AttivaDisattiva(m_punfor, Me.cb_attcontrolli.Checked)
            m_prc.RidisegnaTutto()
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    Private Sub CtrGri_VerFer_ISGriSelectedIndexChanged(ByVal sender As System.Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles CtrGri_VerFer.ISGriSelectedIndexChanged
        ' Publishes the selected row as the highlighted vertex for the main view.
        fe_i_vert = e.IRig
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Writes an edited grid cell back to the vertex arrays. Column 0 is X, and column 1 or 2 is Z,
    ''' depending on the layout chosen by AggiornaTabella. Editing the first row also copies X or Z
    ''' into the Xfin/Zfin values, keeping them equal to vertex 0. Y is never synchronised this way.
    ''' </summary>
    Private Sub CtrGri_VerFer_ISGriTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_VerFer.ISGriTextChanging
        Select Case e.ICol
            Case 0
                fe1_Xfor(m_punfor, e.IRig) = e.ValoreNumeroNuovo
                If e.IRig = 0 Then fe1_Xfin(m_punfor) = e.ValoreNumeroNuovo
            Case 1, 2
                fe1_Zfor(m_punfor, e.IRig) = e.ValoreNumeroNuovo
                If e.IRig = 0 Then fe1_Zfin(m_punfor) = e.ValoreNumeroNuovo
        End Select
        e.ConsentiModifica = True
        m_prc.RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' Adds one vertex and keeps at most 20. With no row selected (ind &lt; 0) or the last row
    ''' selected, the new vertex is appended past the end of the bar. Otherwise it is inserted
    ''' halfway between vertex ind and vertex ind+1. New coordinates are rounded to one decimal.
    ''' </summary>
    Public Sub AggiungiVertice(ByVal ind As Integer)
        Dim i As Integer
        Dim p_medio, p1, p2 As G3dPunto
        If fe1_nrover(m_punfor) >= 20 Then
            Exit Sub
        End If

        ' The count is incremented first, so in the lines below nrover-2 is the old last vertex
        ' (p1) and nrover-3 is the one before it (p2). Appending therefore needs at least two
        ' existing vertices.
        If ind < 0 Or ind = fe1_nrover(m_punfor) - 1 Then
            fe1_nrover(m_punfor) = fe1_nrover(m_punfor) + 1
            p1 = New G3dPunto(fe1_Xfor(m_punfor, fe1_nrover(m_punfor) - 2), _
                              fe1_Yfor(m_punfor, fe1_nrover(m_punfor) - 2), _
                              fe1_Zfor(m_punfor, fe1_nrover(m_punfor) - 2))
            p2 = New G3dPunto(fe1_Xfor(m_punfor, fe1_nrover(m_punfor) - 3), _
                              fe1_Yfor(m_punfor, fe1_nrover(m_punfor) - 3), _
                              fe1_Zfor(m_punfor, fe1_nrover(m_punfor) - 3))
            p_medio = New G3dPunto()
            ' The new point is p1 moved by the vector built from p2 and p1, with that vector's
            ' length set to 10, so it lies 10 units from the old end along the line through the
            ' last two vertices.
            p_medio = p1.Traslato(New G3dVettore(p2, p1) With {.Modulo = 10})
            fe1_Xfor(m_punfor, fe1_nrover(m_punfor) - 1) = Math.Round(p_medio.x, 1)
            fe1_Yfor(m_punfor, fe1_nrover(m_punfor) - 1) = Math.Round(p_medio.y, 1)
            fe1_Zfor(m_punfor, fe1_nrover(m_punfor) - 1) = Math.Round(p_medio.z, 1)
        Else
            fe1_nrover(m_punfor) = fe1_nrover(m_punfor) + 1
            p1 = New G3dPunto(fe1_Xfor(m_punfor, ind), _
                              fe1_Yfor(m_punfor, ind), _
                              fe1_Zfor(m_punfor, ind))
            p2 = New G3dPunto(fe1_Xfor(m_punfor, ind + 1), _
                              fe1_Yfor(m_punfor, ind + 1), _
                              fe1_Zfor(m_punfor, ind + 1))
            ' Midpoint of the selected vertex and the one after it; the 0.5 weight gives the
            ' halfway point.
            p_medio = G3d.PuntoMedio(p1, p2, 0.5)
            ' Shifts the vertices after ind up one slot, from the top down so that none is
            ' overwritten before it is copied. For example, with 4 vertices and ind = 1, vertices
            ' 3 and 2 move to slots 4 and 3, and slot 2 receives the midpoint.
            For i = fe1_nrover(m_punfor) - 1 To ind + 1 Step -1
                fe1_Xfor(m_punfor, i + 1) = fe1_Xfor(m_punfor, i)
                fe1_Yfor(m_punfor, i + 1) = fe1_Yfor(m_punfor, i)
                fe1_Zfor(m_punfor, i + 1) = fe1_Zfor(m_punfor, i)
            Next i
            fe1_Xfor(m_punfor, ind + 1) = Math.Round(p_medio.x, 1)
            fe1_Yfor(m_punfor, ind + 1) = Math.Round(p_medio.y, 1)
            fe1_Zfor(m_punfor, ind + 1) = Math.Round(p_medio.z, 1)
        End If
        ' Refreshes the grid so its row count matches the new vertex count, then redraws.
        Call AggiornaTabella(m_punfor)
        m_prc.RidisegnaTutto()
    End Sub
    ''' <summary>
    ''' Removes one vertex and never goes below 2. With no selection (ind &lt; 0) or the last row
    ''' selected, only the count is reduced. Otherwise the following vertices slide down over the
    ''' removed one.
    ''' </summary>
    Public Sub EliminaVertice(ByVal ind As Integer)
        Dim i As Integer
        If fe1_nrover(m_punfor) <= 2 Then
            Exit Sub
        End If

        If ind < 0 Or ind = fe1_nrover(m_punfor) - 1 Then
            fe1_nrover(m_punfor) = fe1_nrover(m_punfor) - 1
        Else
            ' Each slot takes the value from the slot above it. For example, with 4 vertices and
            ' ind = 1, slots 1 and 2 take vertices 2 and 3, and the count becomes 3.
            For i = ind To fe1_nrover(m_punfor) - 1
                fe1_Xfor(m_punfor, i) = fe1_Xfor(m_punfor, i + 1)
                fe1_Yfor(m_punfor, i) = fe1_Yfor(m_punfor, i + 1)
                fe1_Zfor(m_punfor, i) = fe1_Zfor(m_punfor, i + 1)
            Next i
            fe1_nrover(m_punfor) = fe1_nrover(m_punfor) - 1
            ' When the first vertex is removed, Xfin/Zfin are re-synchronised with the new vertex
            ' 0, as the grid edit handler does for row 0.
            If ind = 0 Then
                fe1_Xfin(m_punfor) = fe1_Xfor(m_punfor, 0)
                fe1_Zfin(m_punfor) = fe1_Zfor(m_punfor, 0)
            End If
        End If
        Call AggiornaTabella(m_punfor)
        m_prc.RidisegnaTutto()
    End Sub
    Private Sub bt_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_agg.Click
        ' GriSelRig supplies the index; a negative value (no selection) appends at the end.
        AggiungiVertice(CtrGri_VerFer.GriSelRig)
    End Sub

    Private Sub p_maxtot_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_maxtot.MouseDown
        ' Toggles between layouts 2 and 1; from layout 0 it goes straight to layout 2. Both paths
        ' turn fe_vert on.
        If vista = 2 Then
            vista = 1
        Else
            vista = 2
        End If
        CambiaDimensioni()
        fe_vert = True
        m_prc.RidisegnaTutto()
    End Sub

    Private Sub bt_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_elim.Click
        ' GriSelRig supplies the index; a negative value (no selection) removes the last vertex.
        EliminaVertice(CtrGri_VerFer.GriSelRig)
    End Sub

    ''' <summary>
    ''' Any value is accepted, including negatives, unlike group and diameter.
    ''' </summary>
    Private Sub c_distEsplX_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_distEsplX.ISNumTextChanging
        e.ConsentiModifica = True
        fe1_Xesp(m_punfor) = e.ValoreNuovo
        m_prc.RidisegnaTutto()
    End Sub

    Private Sub c_distEsplZ_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_distEsplZ.ISNumTextChanging
        e.ConsentiModifica = True
        fe1_Zesp(m_punfor) = e.ValoreNuovo
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Group numbers must be zero or more; a negative entry is refused and the array is left
    ''' unchanged.
    ''' </summary>
    Private Sub c_gruppo_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_gruppo.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            fe1_gruppo(m_punfor) = e.ValoreNuovo
            m_prc.RidisegnaTutto()
        End If
    End Sub

    ''' <summary>
    ''' Diameter must be zero or more; a negative entry is refused and the array is left unchanged.
    ''' </summary>
    Private Sub c_phi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_phi.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
            fe1_diamet(m_punfor) = e.ValoreNuovo
            m_prc.RidisegnaTutto()
        End If
    End Sub
    ''' <summary>
    ''' Stores the description on every keystroke, without a redraw. AggiornaValori setting the text
    ''' also triggers this handler.
    ''' </summary>
    Private Sub txt_desc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_desc.TextChanged
        fe1_etiche(m_punfor) = txt_desc.Text
    End Sub
    ''' <summary>
    ''' Turns the rule radio buttons, the end-coordinate fields and the continuity box on or off
    ''' together. Panel2 is also enabled only when attiva is True and the bar count is not 1.
    ''' </summary>
    Private Sub AttivaDisattiva(ByVal punfor As Integer, ByVal attiva As Boolean)
        If attiva Then
            Me.rb_rg1_0.Enabled = True
            Me.rb_rg1_1.Enabled = True
            Me.rb_rg1_2.Enabled = True
            Me.rb_rg2_0.Enabled = True
            Me.rb_rg2_1.Enabled = True
            Me.rb_rg2_2.Enabled = True
            Me.c_Xfin.Enabled = True
            Me.c_Yfin.Enabled = True
            Me.c_Zfin.Enabled = True
            Me.cb_contin.Enabled = True
        Else
            Me.rb_rg1_0.Enabled = False
            Me.rb_rg1_1.Enabled = False
            Me.rb_rg1_2.Enabled = False
            Me.rb_rg2_0.Enabled = False
            Me.rb_rg2_1.Enabled = False
            Me.rb_rg2_2.Enabled = False
            Me.c_Xfin.Enabled = False
            Me.c_Yfin.Enabled = False
            Me.c_Zfin.Enabled = False
            Me.cb_contin.Enabled = False
        End If
        If fe1_nrofer(punfor) = 1 Then
            Me.Panel2.Enabled = False
        Else
            If attiva Then
                Me.Panel2.Enabled = True
            Else
                Me.Panel2.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the first-bar rule code (0, 1 or 2) for the current bar; any other index stores
    ''' nothing but still redraws.
    ''' </summary>
    Private Sub AggiornaRegolaI(ByVal ind As Integer)
        Select Case ind
            Case 0
                fe1_regcaI(m_punfor) = 0
            Case 1
                fe1_regcaI(m_punfor) = 1
            Case 2
                fe1_regcaI(m_punfor) = 2
        End Select
        m_prc.RidisegnaTutto()

    End Sub
    ''' <summary>
    ''' Stores the last-bar rule code (0, 1 or 2) for the current bar; any other index stores
    ''' nothing but still redraws.
    ''' </summary>
    Private Sub AggiornaRegolaF(ByVal ind As Integer)
        Select Case ind
            Case 0
                fe1_regcaF(m_punfor) = 0
            Case 1
                fe1_regcaF(m_punfor) = 1
            Case 2
                fe1_regcaF(m_punfor) = 2
        End Select
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both for the button being cleared and for the one being set; only the
    ''' newly checked button writes its rule code.
    ''' </summary>
    Private Sub rb_rg1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg1_0.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg1_0.Checked Then Call AggiornaRegolaI(0)
    End Sub
    Private Sub rb_rg1_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg1_1.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg1_1.Checked Then Call AggiornaRegolaI(1)
    End Sub
    Private Sub rb_rg1_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg1_2.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg1_2.Checked Then Call AggiornaRegolaI(2)
    End Sub

    ''' <summary>
    ''' The last-bar rule handlers follow the same pattern as the first-bar ones, with
    ''' AggiornaRegolaF.
    ''' </summary>
    Private Sub rb_rg2_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg2_0.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg2_0.Checked Then Call AggiornaRegolaF(0)
    End Sub
    Private Sub rb_rg2_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg2_1.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg2_1.Checked Then Call AggiornaRegolaF(1)
    End Sub
    Private Sub rb_rg2_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_rg2_2.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        If rb_rg2_2.Checked Then Call AggiornaRegolaF(2)
    End Sub

    ''' <summary>
    ''' Ignored while Load runs, so the forced disabled state set there is not overridden by the
    ''' checkbox's initial value.
    ''' </summary>
    Private Sub cb_attcontrolli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_attcontrolli.CheckedChanged
        If m_DisattivaEvento Then Exit Sub
        AttivaDisattiva(m_punfor, Me.cb_attcontrolli.Checked)
    End Sub
    ''' <summary>
    ''' The end coordinates are stored without checking the range, and e.ConsentiModifica is left at
    ''' whatever value the event arrives with.
    ''' </summary>
    Private Sub c_Xfin_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Xfin.ISNumTextChanging
        fe1_Xfin(m_punfor) = e.ValoreNuovo
        m_prc.RidisegnaTutto()
    End Sub

    Private Sub c_Yfin_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Yfin.ISNumTextChanging
        fe1_Yfin(m_punfor) = e.ValoreNuovo
        m_prc.RidisegnaTutto()
    End Sub

    Private Sub c_Zfin_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_Zfin.ISNumTextChanging
        fe1_Zfin(m_punfor) = e.ValoreNuovo
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Moves to the next bar. c_ferro shows the one-based number, so its value is already the next
    ''' zero-based index: bar index 3 shows 4, and 4 becomes the new index. The guard stops at index
    ''' fe1_nrofor - 1.
    ''' </summary>
    Private Sub p_f_piu_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_f_piu.MouseDown
        If fe_selezionato > fe1_nrofor - 2 Then Exit Sub
        fe_selezionato = c_ferro.NumValore
        m_punfor = fe_selezionato
        AggiornaValori(fe_selezionato)
        m_prc.RidisegnaTutto()
    End Sub

    ''' <summary>
    ''' Moves to the previous bar. The one-based number minus 2 gives the previous zero-based index:
    ''' c_ferro 4 (index 3) gives index 2. The guard stops at index 0.
    ''' </summary>
    Private Sub p_f_meno_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles p_f_meno.MouseDown
        If fe_selezionato <= 0 Then Exit Sub
        fe_selezionato = CInt(c_ferro.NumValore) - 2
        m_punfor = fe_selezionato
        AggiornaValori(fe_selezionato)
        m_prc.RidisegnaTutto()
    End Sub

End Class
