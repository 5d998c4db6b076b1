' Edits the set of slip-circle centres, radius options, subdivision step and calculation method
' used by the global stability analysis, all held in shared STB1_Ctr_* variables. Centres live in
' parallel arrays STB1_Ctr_x and STB1_Ctr_z, with STB1_Ctr_num as the count, capped at 150 by
' creation and adding. They are generated as a grid, added, deleted, edited in the grid control,
' translated or rotated. Every change ends in AggiornaGriliaCentri, which rewrites the grid
' control and redraws the centres on the CAD layer "StabCentri". FormPrincipale must be assigned
' before the form loads, because loading and every redraw go through m_prc.
#Region "Imports"

Option Strict Off

Imports System
Imports System.Math
Imports Microsoft.VisualBasic
Imports MideVan
#End Region

Public Class StabPendio
    ''' <summary>
    ''' The language update passes False, so for any code other than "en" or "fr" the texts already
    ''' set by InitializeComponent stay as they are.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WGui.ScalaFontDpi(Me, 96)
        AggiornaLingua(False)

    End Sub

    ''' <summary>
    ''' Compares the language code case-insensitively: "en" and "fr" always rewrite every caption,
    ''' while the Italian texts are written only when forza is True.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)

        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            AggiornaLinguaEn()
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            AggiornaLinguaFr()
        Else
            If forza Then AggiornaLinguaIt()
        End If

    End Sub

    ''' <summary>
    ''' Writes the Italian captions and tooltips; each language method sets the same controls, so a
    ''' caption added to one needs adding to the other two.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        ToolTip1.SetToolTip(bt_agg, "Aggiungi centro")
        ToolTip1.SetToolTip(bt_elim, "Cancella centro selezionato")

        bt_crea.Text = "    Crea"
        ToolTip1.SetToolTip(bt_crea, "Crea la maglia dei centri con i dati impostati")
        
        rb_num.Text = "imponi numero centri"

        Label2.Text = "passo Z ="
        rb_dim.Text = "imponi dimensioni maglia"
        Label53.Text = "- genera maglia centri -"
        Label88.Text = "punto iniziale" & vbCrLf & "(in basso a destra):"
        Label6.Text = "lung. X ="
        Label5.Text = "lung. Z ="
        Label4.Text = "num. X ="
        Label3.Text = "num. Z ="
        Label90.Text = "passo X ="
        Label86.Text = "x ="
        Label87.Text = "z ="

        Label1.Text = "(centro attorno" & vbCrLf & "a cui ruotare )"
        Label7.Text = "- opzioni maglia -"
        Label12.Text = "rotazione maglia:"

        Label14.Text = "traslazione maglia"
        Label16.Text = "z ="
        Label15.Text = "x ="

        Label8.Text = "- coordinate centri -"
        bt_proponi.Text = "Proponi"
        ToolTip1.SetToolTip(bt_proponi, "Propone le opzioni sui raggi secondo le dimensioni del muro" & vbCrLf & _
                                        "e la maglia dei centri già creata")

        Label13.Text = "raggio iniziale ="
        Label9.Text = "numero ="
        Label10.Text = "- opzioni raggi -"

        Label11.Text = "passo ="
        bt_cnf.Text = "      Conferma"

        Label18.Text = "passo massimo ="
        Label17.Text = "- opzioni calcolo -"
        Label19.Text = "metodo calcolo ="

        ToolTip1.SetToolTip(Button1, "Svuota")

        Text = "opzioni Stabilità Globale"


    End Sub

    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt, setting the same controls in the same order.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        ToolTip1.SetToolTip(bt_agg, "Add a Center")
        ToolTip1.SetToolTip(bt_elim, "Delete the selected center")

        bt_crea.Text = "    Create"
        ToolTip1.SetToolTip(bt_crea, "Creates the grid of slip surface centers, with given paramters")

        rb_num.Text = "set the number of centers"

        Label2.Text = "step Z ="
        rb_dim.Text = "set grid size"
        Label53.Text = "- generate the grid of slip surface centers -"
        Label88.Text = "starting point" & vbCrLf & "(bottom right):"
        Label6.Text = "leng. X ="
        Label5.Text = "leng. Z ="
        Label4.Text = "num. X ="
        Label3.Text = "num. Z ="
        Label90.Text = "step X ="
        Label86.Text = "x ="
        Label87.Text = "z ="

        Label1.Text = "(center of the" & vbCrLf & "circular arc )"
        Label7.Text = "- grid options -"
        Label12.Text = "rotation of the grid:"

        Label14.Text = "translation of the grid"
        Label16.Text = "z ="
        Label15.Text = "x ="

        Label8.Text = "- coord. of the centers -"
        bt_proponi.Text = "Propose"
        ToolTip1.SetToolTip(bt_proponi, "Propose the radius value depending on the size of the wall" & vbCrLf & _
                                        " and on the grid of slip surfacecenters")

        Label13.Text = "starting radius ="
        Label9.Text = "number ="
        Label10.Text = "- options for radius -"

        Label11.Text = "step ="
        bt_cnf.Text = "      Apply"

        Label18.Text = "max step ="
        Label17.Text = "- options for analysis -"
        Label19.Text = "method of analysis ="
        ToolTip1.SetToolTip(Button1, "Clear")

        Text = "options for global stability analysis"

    End Sub

    ''' <summary>
    ''' French counterpart of AggiornaLinguaIt, setting the same controls in the same order.
    ''' </summary>
    Private Sub AggiornaLinguaFr()

        ToolTip1.SetToolTip(bt_agg, "Ajouter un centre")
        ToolTip1.SetToolTip(bt_elim, "Supprimer le centre sélectionné")

        bt_crea.Text = "    Créer"
        ToolTip1.SetToolTip(bt_crea, "Crée la grille des centres de surface de glissement, avec des paramètres donnés")

        rb_num.Text = "définir le n. de centres"

        Label2.Text = "pas Z ="
        rb_dim.Text = "taille de la grille"
        Label53.Text = "- générer la grille des centres de surface de glissement -"
        Label88.Text = "point de départ" & vbCrLf & "(en bas à droite):"
        Label6.Text = "long. X ="
        Label5.Text = "long. Z ="
        Label4.Text = "nom. X ="
        Label3.Text = "nom. Z ="
        Label90.Text = "pas X ="
        Label86.Text = "x ="
        Label87.Text = "z ="

        Label1.Text = "(centre de l'arc" & vbCrLf & "de cercle )"
        Label7.Text = "- options de grille -"
        Label12.Text = "rotation de la grille:"

        Label14.Text = "déplacement de la grille"
        Label16.Text = "z ="
        Label15.Text = "x ="

        Label8.Text = "- coord. des centres -"
        bt_proponi.Text = "Proposer"
        ToolTip1.SetToolTip(bt_proponi, "Proposer la valeur du rayon en fonction de la taille du mur" & vbCrLf & _
                                        " et de la grille des centres de la surface deglissement")

        Label13.Text = "rayon de départ ="
        Label9.Text = "nombre ="
        Label10.Text = "- options pour le rayon -"

        Label11.Text = "pas ="
        bt_cnf.Text = "      Appliquer"

        Label18.Text = "pas maximum ="
        Label17.Text = "- options d'analyse -"
        Label19.Text = "méthode d'analyse ="
        ToolTip1.SetToolTip(Button1, "Nettoyer")

        Text = "options pour l'analyse de la stabilité générale"

    End Sub

    ''' <summary>
    ''' Main form whose cad_principale receives all drawing; it is read unchecked by
    ''' AggiornaGriliaCentri and the radius handlers, so it must be set before Load.
    ''' </summary>
    Public Property FormPrincipale() As Principale
        Get
            Return m_prc
        End Get
        Set(ByVal Value As Principale)
            m_prc = Value
        End Set
    End Property
    Private m_prc As Principale

    ''' <summary>
    ''' Both radio buttons raise CheckedChanged when the choice switches, so both handlers run the
    ''' same refresh.
    ''' </summary>
    Private Sub rb_dim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_dim.CheckedChanged
        aggiornaRB()
    End Sub

    Private Sub rb_num_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_num.CheckedChanged
        aggiornaRB()
    End Sub

    ''' <summary>
    ''' Enables only the panel of the chosen input mode: sizes and steps for rb_dim, counts for
    ''' rb_num. With neither checked, the panels keep their current state.
    ''' </summary>
    Private Sub aggiornaRB()
        If (rb_dim.Checked = True) Then
            p_dim.Enabled = True
            p_num.Enabled = False
        ElseIf (rb_num.Checked = True) Then
            p_dim.Enabled = False
            p_num.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces all centres with a rectangular grid, after confirmation when centres already exist,
    ''' and copies the radius and subdivision options into the shared variables.
    ''' </summary>
    Private Sub bt_crea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_crea.Click
        If STB1_Ctr_num > 0 Then
            Dim resp As DialogResult
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                resp = MessageBox.Show("Overwrite the current grid of centers?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                resp = MessageBox.Show("Écraser la grille de centres de cercles actuelle?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            Else
                resp = MessageBox.Show("Sovrascrivere i centri maglia presenti?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
            End If
            If resp = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The count is reset before filling, so the new grid overwrites the old centres from index
        ' 0.
        STB1_Ctr_num = 0
        Dim num_x, num_z As Integer
        If rb_dim.Checked = True Then
            ' Points per side come from rounding size/step and adding one for the starting point;
            ' e.g. length 22 with step 5 gives CInt(4.4) = 4, so 5 points along X.
            num_x = CInt(c_gen_lngX.NumValore / c_gen_pasX.NumValore) + 1
            num_z = CInt(c_gen_lngZ.NumValore / c_gen_pasZ.NumValore) + 1
        Else
            num_x = CInt(c_gen_numX.NumValore)
            num_z = CInt(c_gen_numZ.NumValore)
        End If
        Dim esce As Boolean
        esce = False
        ' At least one radius is stored even when the control holds 0.
        STB1_Ctr_rg_num = Max(CInt(c_rag_num.NumValore), 1)
        STB1_Ctr_rg_pas = c_rag_passo.NumValore
        STB1_Ctr_rg_ini = c_rag_ragini.NumValore
        STB1_Ctr_sd_lm = c_sudd_passoM.NumValore

        ' Fills row by row along Z, so centre index = iz * num_x + ix; X decreases from the
        ' starting point and Z increases, matching its "bottom right" label.
        For iz As Integer = 0 To num_z - 1
            If esce = True Then
                Exit For
            End If
            For ix As Integer = 0 To num_x - 1
                STB1_Ctr_x(STB1_Ctr_num) = c_gen_x0.NumValore - (c_gen_pasX.NumValore * ix)
                STB1_Ctr_z(STB1_Ctr_num) = c_gen_z0.NumValore + (c_gen_pasZ.NumValore * iz)
                STB1_Ctr_num += 1
                ' At 150 centres a warning is shown and esce stops the outer loop too, so the grid
                ' is cut off part-way through a row.
                If STB1_Ctr_num = 150 Then
                    If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                        MessageBox.Show("The maximum number of centers has been reached...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                        MessageBox.Show("Le nombre maximum de centres a été atteint...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        MessageBox.Show("Raggiunto massimo numero di centri...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    esce = True
                    Exit For
                End If
            Next
        Next
        ' Runs even when the loops add nothing (num_x or num_z of 0), so the grid and the drawing
        ' are emptied.
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Syncs the grid control and the CAD drawing with the centre arrays. Every handler that
    ''' changes centres calls it, so it must stay free of side effects on the arrays.
    ''' </summary>
    Public Sub AggiornaGriliaCentri()
        ' With no centres the grid is cleared to zero rows and disabled, but the CAD layer is
        ' still cleared and redrawn below.
        If STB1_Ctr_num = 0 Then
            CtrGri_centri.GriImposta(0, 0, False)
            CtrGri_centri.Enabled = False
        Else
            CtrGri_centri.Enabled = True
            CtrGri_centri.GriDoppioClickTitoloRigheAttivo = True
            ' Columns and row titles are rebuilt only when the shape changes, so ordinary value
            ' edits keep the existing layout.
            If CtrGri_centri.GriNumRig <> STB1_Ctr_num Or CtrGri_centri.GriNumCol <> 2 Then
                CtrGri_centri.GriImposta(STB1_Ctr_num, 2, False)
                CtrGri_centri.GriTitoloColonne(0).Titolo = "X"
                CtrGri_centri.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.GDS_NUM
                CtrGri_centri.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_centri.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Standard
                CtrGri_centri.GriTitoloColonne(0).Larghezza = 45
                CtrGri_centri.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

                CtrGri_centri.GriTitoloColonne(1).Titolo = "Z"
                CtrGri_centri.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.GDS_NUM
                CtrGri_centri.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
                CtrGri_centri.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Standard
                CtrGri_centri.GriTitoloColonne(1).Larghezza = 45
                CtrGri_centri.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

                ' Row titles are 1-based while the arrays are 0-based; row title " 3" shows index
                ' 2.
                For ir As Integer = 0 To STB1_Ctr_num - 1
                    CtrGri_centri.GriTitoloColLar = 35
                    CtrGri_centri.GriTitoloRighe(ir).Titolo = String.Format(" {0}", ir + 1)
                Next

            End If
            ' Values are rewritten on every call, so edits from translation or rotation show up
            ' immediately.
            For ir As Integer = 0 To STB1_Ctr_num - 1
                CtrGri_centri.GriValoreNumero(ir, 0) = STB1_Ctr_x(ir)
                CtrGri_centri.GriValoreNumero(ir, 1) = STB1_Ctr_z(ir)
            Next
        End If

        ' Activates and clears the "StabCentri" layer before drawing, so each refresh replaces the
        ' previous centres instead of adding to them; drawing is suspended while the shapes are
        ' built.
        m_prc.cad_principale.CadLivelli.Attiva("StabCentri")
        m_prc.cad_principale.CadSvuotaLivelloAttivo()
        m_prc.cad_principale.CadSospendiDisegno = True
        Disegni.Disegna_magliaCentri(m_prc.cad_principale.CadDisegno, False)
        m_prc.cad_principale.CadSospendiDisegno = False
    End Sub

    ''' <summary>
    ''' Accepts the new X shift and adds it to every stored X. Each accepted value is added to the
    ''' current coordinates, so successive values accumulate; e.g. 5 then 10 moves the centres by
    ''' 15.
    ''' </summary>
    Private Sub c_opz_trsl_X_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_opz_trsl_X.ISNumTextChanging
        e.ConsentiModifica = True

        For ic As Integer = 0 To STB1_Ctr_num - 1
            STB1_Ctr_x(ic) += e.ValoreNuovo
        Next
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Same as the X shift but applied to every Z coordinate, with the same accumulation.
    ''' </summary>
    Private Sub c_opz_trsl_Z_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_opz_trsl_Z.ISNumTextChanging
        e.ConsentiModifica = True

        For ic As Integer = 0 To STB1_Ctr_num - 1
            STB1_Ctr_z(ic) += e.ValoreNuovo
        Next
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Rotates every centre around the one numbered in c_centro (1-based, hence the -1). The angle
    ''' is converted from degrees to radians, and each accepted value is applied to the current
    ''' positions, so successive values accumulate.
    ''' </summary>
    Private Sub c_opz_rot_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_opz_rot.ISNumTextChanging
        e.ConsentiModifica = True

        Dim tot_c As Integer
        tot_c = CInt(c_centro.NumValore) - 1
        For ic As Integer = 0 To STB1_Ctr_num - 1
            ' The pivot is read from the arrays inside the loop; its own vector is zero, so it
            ' keeps its position, and later centres still see the same pivot.
            Dim pt1 As New G2dPunto(STB1_Ctr_x(tot_c), STB1_Ctr_z(tot_c))
            Dim pt2 As New G2dPunto(STB1_Ctr_x(ic), STB1_Ctr_z(ic))
            Dim vtr1 As New G2dVettore(pt1, pt2)
            Dim vtr2 As New G2dVettore(0.0#, 1.0#)
            vtr1.Ruota(e.ValoreNuovo * Math.PI / 180.0#)
            Dim ptn1 As New G2dPunto(STB1_Ctr_x(tot_c), STB1_Ctr_z(tot_c))
            Dim ptn2 As New G2dPunto
            ' New position = pivot + rotated pivot-to-centre vector; the distance from the pivot
            ' is kept and only the direction turns.
            ptn2 = ptn1.Traslato(vtr1)
            STB1_Ctr_x(ic) = ptn2.x
            STB1_Ctr_z(ic) = ptn2.y
        Next
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Shows the stored centres and copies the stored radius and subdivision options into their
    ''' controls when the form opens.
    ''' </summary>
    Private Sub StabPendio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AggiornaGriliaCentri()

        c_rag_num.NumValore = STB1_Ctr_rg_num
        c_rag_passo.NumValore = STB1_Ctr_rg_pas
        c_rag_ragini.NumValore = STB1_Ctr_rg_ini
        c_sudd_passoM.NumValore = STB1_Ctr_sd_lm

        ' Item order is fixed: 0 = both methods, 1 = Fellenius, 2 = Bishop;
        ' c_mcalc_SelectedIndexChanged relies on this order.
        c_mcalc.BeginUpdate()
        c_mcalc.Items.Clear()
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            c_mcalc.Items.Add("Both")
            c_mcalc.Items.Add("Fellenius")
            c_mcalc.Items.Add("Bishop")
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            c_mcalc.Items.Add("Tous les deux")
            c_mcalc.Items.Add("Fellenius")
            c_mcalc.Items.Add("Bishop")
        Else
            c_mcalc.Items.Add("Entrambi")
            c_mcalc.Items.Add("Fellenius")
            c_mcalc.Items.Add("Bishop")
        End If
        c_mcalc.EndUpdate()

        ' Both flags off is treated as unset and becomes both methods, so one method is always
        ' active.
        If STB1_Ctr_met_fel = 0 AndAlso STB1_Ctr_met_bis = 0 Then
            STB1_Ctr_met_fel = 1
            STB1_Ctr_met_bis = 1
        End If
        ' Selects the item matching the flags; setting SelectedIndex raises SelectedIndexChanged,
        ' which writes back the same flag values.
        If STB1_Ctr_met_fel <> 0 AndAlso STB1_Ctr_met_bis <> 0 Then c_mcalc.SelectedIndex = 0 Else _
        If STB1_Ctr_met_fel <> 0 Then c_mcalc.SelectedIndex = 1 Else _
        If STB1_Ctr_met_bis <> 0 Then c_mcalc.SelectedIndex = 2

    End Sub

    ''' <summary>
    ''' Column 0 edits X and column 1 edits Z; the row index is the centre index, and the redraw
    ''' moves the edited centre on the drawing.
    ''' </summary>
    Private Sub CtrGri_centri_ISGriTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles CtrGri_centri.ISGriTextChanging
        Select Case e.ICol

            Case 0
                STB1_Ctr_x(e.IRig) = e.ValoreNumeroNuovo
            Case 1
                STB1_Ctr_z(e.IRig) = e.ValoreNumeroNuovo
        End Select
        e.ConsentiModifica = True

        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' At the 150 cap the click does nothing. The first centre goes at the grid starting point;
    ''' each later one copies the last centre shifted 10 toward smaller X.
    ''' </summary>
    Private Sub bt_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_agg.Click
        If STB1_Ctr_num = 150 Then
            Exit Sub
        End If
        If STB1_Ctr_num = 0 Then
            STB1_Ctr_num += 1
            STB1_Ctr_x(STB1_Ctr_num - 1) = c_gen_x0.NumValore
            STB1_Ctr_z(STB1_Ctr_num - 1) = c_gen_z0.NumValore
        Else
            STB1_Ctr_num += 1
            STB1_Ctr_x(STB1_Ctr_num - 1) = STB1_Ctr_x(STB1_Ctr_num - 2) - 10.0#
            STB1_Ctr_z(STB1_Ctr_num - 1) = STB1_Ctr_z(STB1_Ctr_num - 2)
        End If
        AggiornaGriliaCentri()
        CtrGri_centri.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the selected row, or the last centre when no row is selected. With a multi-row
    ''' selection, EliminaCentro is called at index rig1 once per selected row; e.g. rows 3 to 5
    ''' give three calls at index 3.
    ''' </summary>
    Private Sub bt_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_elim.Click
        If STB1_Ctr_num = 0 Then
            Exit Sub
        End If
        Dim rig1, rig2 As Integer
        Dim num_rig As Integer = STB1_Ctr_num - 1
        If CtrGri_centri.GriSelRig >= 0 Then
            num_rig = CtrGri_centri.GriSelRig
        End If
        Dim num_rig_sel As Integer
        num_rig_sel = CtrGri_centri.GriSelRighe(rig1, rig2)
        If rig1 <> rig2 Then
            For ir As Integer = 0 To rig2 - rig1
                EliminaCentro(rig1)
                AggiornaGriliaCentri()
            Next
        Else
            EliminaCentro(num_rig)
        End If
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Closing is all that is needed, since every option was already written to the shared
    ''' variables as it changed.
    ''' </summary>
    Private Sub bt_cnf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cnf.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Accepts only centre numbers above 0 and below count + 1; e.g. with 12 centres, 1 through 12.
    ''' This keeps the pivot index used by the rotation inside the stored centres.
    ''' </summary>
    Private Sub c_centro_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_centro.ISNumTextChanging
        If e.ValoreNuovo > 0.0# And e.ValoreNuovo < (STB1_Ctr_num + 1) Then
            e.ConsentiModifica = True
        Else
            e.ConsentiModifica = False
        End If
    End Sub

    ''' <summary>
    ''' Clears all centres after confirmation. Only the count is reset; the grid and the drawing
    ''' empty through AggiornaGriliaCentri.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If STB1_Ctr_num = 0 Then
            Exit Sub
        End If
        Dim resp As DialogResult = DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            resp = MessageBox.Show("Clear all centers?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            resp = MessageBox.Show("Effacer tous les centres?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        Else
            resp = MessageBox.Show("Cancellare tutti i centri maglia?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        End If
        If resp = DialogResult.Cancel Then
            Exit Sub
        End If

        STB1_Ctr_num = 0
        AggiornaGriliaCentri()
    End Sub

    ''' <summary>
    ''' Selecting a row previews the trial radii of that centre on the separate "StabPendio" layer,
    ''' leaving the centre drawing alone. A negative row means nothing is selected and nothing is
    ''' drawn.
    ''' </summary>
    Private Sub CtrGri_centri_ISGriSelectedIndexChanged(ByVal sender As System.Object, ByVal e As MideVan.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles CtrGri_centri.ISGriSelectedIndexChanged
        If e.IRig >= 0 Then
            m_prc.cad_principale.CadLivelli.Attiva("StabPendio")
            m_prc.cad_principale.CadSvuotaLivelloAttivo()
            m_prc.cad_principale.CadSospendiDisegno = True
            Disegni.Disegna_raggiCentri(m_prc.cad_principale.CadDisegno, e.IRig, False)
            m_prc.cad_principale.CadSospendiDisegno = False
        End If
    End Sub

    ''' <summary>
    ''' Rejects negative starting radii. Accepted values are stored at once, and the radius preview
    ''' is redrawn for the selected centre.
    ''' </summary>
    Private Sub c_rag_ragini_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rag_ragini.ISNumTextChanging
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        Else
            STB1_Ctr_rg_ini = e.ValoreNuovo
            If CtrGri_centri.GriSelRig >= 0 Then
                m_prc.cad_principale.CadLivelli.Attiva("StabPendio")
                m_prc.cad_principale.CadSvuotaLivelloAttivo()
                m_prc.cad_principale.CadSospendiDisegno = True
                Disegni.Disegna_raggiCentri(m_prc.cad_principale.CadDisegno, CtrGri_centri.GriSelRig, False)
                m_prc.cad_principale.CadSospendiDisegno = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the starting radius: negative steps are refused, and accepted steps update the
    ''' stored value and the preview.
    ''' </summary>
    Private Sub c_rag_passo_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rag_passo.ISNumTextChanging
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        Else
            STB1_Ctr_rg_pas = e.ValoreNuovo
            If CtrGri_centri.GriSelRig >= 0 Then
                m_prc.cad_principale.CadLivelli.Attiva("StabPendio")
                m_prc.cad_principale.CadSvuotaLivelloAttivo()
                m_prc.cad_principale.CadSospendiDisegno = True
                Disegni.Disegna_raggiCentri(m_prc.cad_principale.CadDisegno, CtrGri_centri.GriSelRig, False)
                m_prc.cad_principale.CadSospendiDisegno = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Negative counts are refused; the value is rounded with CInt before storing, so 2.5 stores 2
    ''' and 3.5 stores 4.
    ''' </summary>
    Private Sub c_rag_num_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_rag_num.ISNumTextChanging
        If e.ValoreNuovo < 0.0# Then
            e.ConsentiModifica = False
        Else
            STB1_Ctr_rg_num = CInt(e.ValoreNuovo)
            If CtrGri_centri.GriSelRig >= 0 Then
                m_prc.cad_principale.CadLivelli.Attiva("StabPendio")
                m_prc.cad_principale.CadSvuotaLivelloAttivo()
                m_prc.cad_principale.CadSospendiDisegno = True
                Disegni.Disegna_raggiCentri(m_prc.cad_principale.CadDisegno, CtrGri_centri.GriSelRig, False)
                m_prc.cad_principale.CadSospendiDisegno = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Subdivision steps below 5 are refused; the value is stored without any redraw.
    ''' </summary>
    Private Sub c_sudd_passoM_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_sudd_passoM.ISNumTextChanging
        If e.ValoreNuovo < 5.0# Then
            e.ConsentiModifica = False
        Else
            STB1_Ctr_sd_lm = e.ValoreNuovo
        End If
    End Sub

    Private Sub bt_proponi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_proponi.Click
        ' With no centres nothing is proposed, and the current radius options stay unchanged.
        If STB1_Ctr_num <= 0 Then
            Exit Sub
        End If

        ' Starting from 0 lets the Max loop below keep the largest distance.
        STB1_Ctr_rg_ini = 0.0#
        ' The starting radius becomes the largest distance from any centre to the point (cp2_cx(2,
        ' 0), cp2_cz(2, 0)), less 100 but not below zero. For example, a farthest distance of 380 gives a start of
        ' 280, with step 50 and 4 radii.
        Dim ptm As New G2dPunto(cp2_cx(2, 0), cp2_cz(2, 0))
        For ic As Integer = 0 To STB1_Ctr_num - 1
            Dim pt1 As New G2dPunto(STB1_Ctr_x(ic), STB1_Ctr_z(ic))
            Dim dst As Double
            dst = G2d.DistanzaPuntoPunto(pt1, ptm)
            STB1_Ctr_rg_ini = Max(STB1_Ctr_rg_ini, dst)
        Next

        STB1_Ctr_rg_pas = 50.0#
        STB1_Ctr_rg_num = 4
        STB1_Ctr_rg_ini = Max(STB1_Ctr_rg_ini - 100.0#, 0.0#)

        ' The proposed values are pushed back into the controls so the form shows what was stored.
        c_rag_num.NumValore = STB1_Ctr_rg_num
        c_rag_passo.NumValore = STB1_Ctr_rg_pas
        c_rag_ragini.NumValore = STB1_Ctr_rg_ini

    End Sub

    ''' <summary>
    ''' Index 1 sets Fellenius only and index 2 Bishop only. Case Else covers index 0 and also -1
    ''' (no selection), so both methods are set.
    ''' </summary>
    Private Sub c_mcalc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mcalc.SelectedIndexChanged

        Select Case c_mcalc.SelectedIndex
            Case 1
                STB1_Ctr_met_fel = 1
                STB1_Ctr_met_bis = 0
            Case 2
                STB1_Ctr_met_fel = 0
                STB1_Ctr_met_bis = 1
            Case Else
                STB1_Ctr_met_fel = 1
                STB1_Ctr_met_bis = 1
        End Select

    End Sub

End Class
