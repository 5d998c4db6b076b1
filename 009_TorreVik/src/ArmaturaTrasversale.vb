' Dialog for editing a wall's reinforcement inputs. The groups are shear stirrups per height
' segment (with a concrete-to-concrete interface check), longitudinal bars per segment on both
' sides with their cover, and shear reinforcement for the two footing entries. All data lives in
' shared fe_* variables outside the form. Load copies them into the controls, and most numeric
' handlers write each accepted value straight back, so those edits take effect before Conferma.
' Button1 then stores only the four on/off flags and the cover, and closes with OK.
Option Strict Off
Option Explicit On


Public Class ArmaturaTrasversale

    Private m_eventoff As Boolean = True

    ''' <summary>
    ''' Enables the three group panels from the wall type before Load runs. Panel3 and Panel4 are
    ''' enabled only for a_ca. Panel9 is enabled for a_ca and a_fusmur_fonca. For any other type all
    ''' three stay disabled.
    ''' </summary>
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Rescales fonts against a 96 DPI baseline, so it must follow InitializeComponent, which
        ' builds the controls it resizes.
        MideVan.WGui.ScalaFontDpi(Me, 96)
        If ESG1_tipo = Tipo_Muro.a_ca Then
            Panel3.Enabled = True
            Panel4.Enabled = True
            Panel9.Enabled = True
        ElseIf ESG1_tipo = Tipo_Muro.a_fusmur_fonca Then
            Panel3.Enabled = False
            Panel4.Enabled = False
            Panel9.Enabled = True
        Else
            Panel3.Enabled = False
            Panel4.Enabled = False
            Panel9.Enabled = False
        End If

        'aggiorno lingua
        AggiornaLingua(False)
    End Sub
    ''' <summary>
    ''' Compares g_dp.CodiceLingua with "en" and "fr" ignoring case and applies the matching texts.
    ''' For any other code the current texts stay, unless forza is True, in which case the Italian
    ''' set is written. The constructor passes False.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            AggiornaLinguaIt()
        End If
    End Sub
    ''' <summary>
    ''' The three language routines set the same controls, so a label added to one must be added to
    ''' the other two for switching to stay complete.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Cb_staffe_si.Text = "attiva Staffe per Verifica a TAGLIO"
        Button1.Text = "      Conferma"

        Label13.Text = "altezza"
        Label9.Text = "diametro staffe ="
        Label8.Text = "tratto n°"
        Label1.Text = "numero bracci ="
        Label2.Text = "passo staffe ="
        Cb_intcls_si.Text = "verifica interfaccia tra CLS"
        c_intcls_sb.Text = "Larghezza totale dell'interfaccia:"
        Label24.Text = "coefficienti di scabrezza" & vbCrLf & "sigma_n di compressione"
        Label25.Text = "coefficienti di scabrezza" & vbCrLf & "sigma_n di trazione"
        Label23.Text = "(si verifica l'azione tagliante tra calcestruzzi gettati in tempi diversi;" & vbCrLf & "con riferimento alla superficie tra il pannello ed i contrafforti.)"
        Label7.Text = "( 0° = orizzontale )"
        Label5.Text = "inclinazione staffe ="
        Label4.Text = "(1<=cotg(incl)°<=2.5)  [45°-/-21.81°]"
        Label6.Text = "inclinazione bielle cls ="
        Label3.Text = "(la verifica a taglio viene comunque eseguita verificando il cls;" & vbCrLf & "QUI si attivano le eventuali staffe per i contrafforti.)"

        Cb_armTrasv_si.Text = "attiva arm. longitudinale per verifica flessionale estremi"

        Label10.Text = "copriferro ="
        Label5T.Text = "[monte]"
        Label4T.Text = "[valle]"
        Label1T.Text = "diametro ="
        Label3T.Text = "passo ="
        Label9T.Text = "diametro ="
        Label2T.Text = "passo ="
        Label11.Text = "tratto n°"
        Label12.Text = "altezza"

        Label14.Text = "(la verifica prescinde dal tipo di armatura effettivamente disposta;" & vbCrLf & "QUI si definisce la quantità di armatura PER MODULO.)"
        Cb_atfon_si.Text = "attiva armatura a TAGLIO per verifica in FONDAZIONE"
        Label22.Text = "Mensola di MONTE"
        Label21.Text = "Mensola di VALLE"
        Label15.Text = "diametro arm. ="
        Label17.Text = "numero bracci ="
        Label20.Text = "passo arm. ="
        Label16.Text = "diametro arm. ="
        Label18.Text = "numero bracci ="
        Label19.Text = "passo arm. ="

        Text = "Armatura Longitudinale e Staffe"
    End Sub
    Private Sub AggiornaLinguaEn()
        Cb_staffe_si.Text = "activate Stirrups for Shear Force check"
        Button1.Text = "      OK"

        Label13.Text = "height"
        Label9.Text = "ties diameter ="
        Label8.Text = "piece n°"
        Label1.Text = "num. of legs ="
        Label2.Text = "stirrup spacing ="
        Cb_intcls_si.Text = "interface between concretes"
        c_intcls_sb.Text = "interface overall width:"
        Label24.Text = "roughness factors" & vbCrLf & "sigma_n compressive"
        Label25.Text = "roughness factors" & vbCrLf & "sigma_n tensile"
        Label23.Text = "(shear stress at the interface between concretes cast at different times;" & vbCrLf & "with reference to the surface between panels and counterforts.)"
        Label7.Text = "( 0° = horizontal )"
        Label5.Text = "stirrups inclination ="
        Label4.Text = "(1<=cotg(incl)°<=2.5)  [45°-/-21.81°]"
        Label6.Text = "conc. struts inclination ="
        Label3.Text = "(the shear is resisted by concrete anyway;" & vbCrLf & "HERE we activate stirrups for counterforts.)"
        Cb_armTrasv_si.Text = "activate long. reinforcements for panel flange's bending check"

        Label10.Text = "concrete cover ="
        Label5T.Text = "[back]"
        Label4T.Text = "[front]"
        Label1T.Text = "diameter ="
        Label3T.Text = "spacing ="
        Label9T.Text = "diameter ="
        Label2T.Text = "spacing ="
        Label11.Text = "piece n°"
        Label12.Text = "height"
        Label14.Text = "(the check is independent of the actual type of tie;" & vbCrLf & "HERE we definethe reinforcement quantity PER MODULE.)"
        Cb_atfon_si.Text = "activate SHEAR reinforcements for the FOOTING"
        Label22.Text = "Footing - BACK"
        Label21.Text = "Footing - FRONT"
        Label15.Text = "ties diameter ="
        Label17.Text = "num. of legs ="
        Label20.Text = "stirrup spacing ="
        Label16.Text = "ties diameter ="
        Label18.Text = "num. of legs ="
        Label19.Text = "stirrup spacing ="

        Text = "Longitudinal Reinforcements and Ties"
    End Sub
    Private Sub AggiornaLinguaFr()
        Cb_staffe_si.Text = "activer les cadres pour vérifier l'effort tranchant"
        Button1.Text = "      OK"

        Label13.Text = "hauteur"
        Label9.Text = "diamètre ="
        Label8.Text = "tronçon n°"
        Label1.Text = "nom. de brins ="
        Label2.Text = "espacement cadres ="
        Cb_intcls_si.Text = "interface entre bétons"
        c_intcls_sb.Text = "largeur totale de l'interface:"
        Label24.Text = "facteurs de rugosité" & vbCrLf & "sigma_n compressive"
        Label25.Text = "facteurs de rugosité" & vbCrLf & "sigma_n de traction"
        Label23.Text = "(contrainte de cisaillement à l'interface entre les bétons coulés à temps différents;" & vbCrLf & "en référence à la surface entre les panneaux et les contreforts.)"
        Label7.Text = "( 0° = horizontal )"
        Label5.Text = "inclinaison des cadres ="
        Label4.Text = "(1<=cotg(incl)°<=2.5)  [45°-/-21.81°]"
        Label6.Text = "inclinaison des bielles en béton ="
        Label3.Text = "(l'effort tranchant est pris par le béton seulement;" & vbCrLf & "ICI on active les cadres pour les contreforts.)"
        Cb_armTrasv_si.Text = "activer les barres longitudinales pour le contrôle de flexion de la semelle du panneau"

        Label10.Text = "enrobage des armatures ="
        Label5T.Text = "[arrière]"
        Label4T.Text = "[front]"
        Label1T.Text = "diamètre ="
        Label3T.Text = "espacement ="
        Label9T.Text = "diamètre ="
        Label2T.Text = "espacement ="
        Label11.Text = "tronçon n°"
        Label12.Text = "hauteur"

        Label14.Text = "(le calcul est indépendant du type - cadres, étriers, échelles, épingles - ;" & vbCrLf & "ICI nous définela quantité d'armatures PAR MODULE.)"
        Cb_atfon_si.Text = "activer les armatures d'EFFORT TRANCHANT pour la SEMELLE"
        Label22.Text = "Semelle - ARRIÈRE"
        Label21.Text = "Semelle - AVANT"
        Label15.Text = "diamètre cadres ="
        Label17.Text = "nom. de brins ="
        Label20.Text = "espacement cadres ="
        Label16.Text = "diamètre cadres ="
        Label18.Text = "nom. de brins ="
        Label19.Text = "espacement cadres ="

        Text = "Barres longitudinales et Armature d'effort tranchant"
    End Sub

    ''' <summary>
    ''' Accepts the strut angle only from 21.81 to 45 degrees inclusive, the cotangent range 1 to
    ''' 2.5 printed in Label4 (cot 45° = 1, cot 21.81° ≈ 2.5). The value is only validated here; no
    ''' shared variable is written.
    ''' </summary>
    Private Sub c_incl_cls_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_incl_cls.ISNumTextChanging
        If e.ValoreNuovo > 45 Or e.ValoreNuovo < 21.81 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Only the four flags and the cover are stored here. Segment values, interface data and
    ''' footing values were already written by their handlers while typing, so closing the form
    ''' another way leaves those edits in the shared variables.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        fe_stf_si = Cb_staffe_si.Checked
        fe_stf_intcls_si = Cb_intcls_si.Checked
        fe_atf_si = Cb_atfon_si.Checked
        fe_armT_si = Cb_armTrasv_si.Checked
        fe_armT_cprf = c_coprif.NumValore

        ' Setting DialogResult lets the caller of ShowDialog tell a confirmed close from any
        ' other.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the shared values into the controls. Assigning Checked raises CheckedChanged only
    ''' when the value actually changes, so the colour blocks below set the panel colours for the
    ''' unchanged case as well.
    ''' </summary>
    Private Sub Taglio_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_eventoff = True

        Cb_staffe_si.Checked = fe_stf_si
        If Cb_staffe_si.Checked Then
            Panel3.BackColor = Drawing.Color.FromArgb(255, 255, 255, 192)
        Else
            Panel3.BackColor = Drawing.Color.WhiteSmoke
        End If

        Cb_atfon_si.Checked = fe_atf_si
        If Cb_atfon_si.Checked Then
            Panel9.BackColor = Drawing.Color.Lavender
        Else
            Panel9.BackColor = Drawing.Color.WhiteSmoke
        End If

        ' Set directly for the same reason: the interface option is usable only with stirrups on,
        ' and the width field only while c_intcls_sb is ticked.
        Cb_intcls_si.Enabled = fe_stf_si
        Cb_intcls_si.Checked = fe_stf_intcls_si
        c_intcls_cc.NumValore = fe_stf_intcls_cc
        c_intcls_mc.NumValore = fe_stf_intcls_mc
        c_intcls_ct.NumValore = fe_stf_intcls_ct
        c_intcls_mt.NumValore = fe_stf_intcls_mt
        c_intcls_sb.Checked = fe_stf_intcls_sb
        c_intcls_bi.NumValore = fe_stf_intcls_bi
        c_intcls_bi.Enabled = c_intcls_sb.Checked

        ' Both segment lists open on the first segment; the footing fields are a fixed pair with
        ' no selector.
        AggiornaElencoTratti(0)
        AggiornaElencoTratti_S(0)
        AggiornaElencoTratti_Atf()

        c_coprif.NumValore = fe_armT_cprf
        Cb_armTrasv_si.Checked = fe_armT_si

        If Cb_armTrasv_si.Checked = True Then
            Panel3T.BackColor = Drawing.Color.Blue
            Panel4T.BackColor = Drawing.Color.Red
            Panel4.BackColor = Drawing.Color.FromArgb(255, 255, 224, 192)
        Else
            Panel3T.BackColor = Drawing.Color.Gray
            Panel4T.BackColor = Drawing.Color.Gray
            Panel4.BackColor = Drawing.Color.WhiteSmoke
        End If

        m_eventoff = False
    End Sub
    ''' <summary>
    ''' Rebuilds the longitudinal-bar segment combo with one item per segment ("1°", "2°"…), selects
    ''' ind and loads that segment's height, diameters and spacings. With fe_armT_numTratti = 3 and
    ''' ind = 1, the list is 1°, 2°, 3° and the second item is selected. Setting SelectedIndex also
    ''' raises cb_tratto_SelectedIndexChanged, which loads the same values and locks the height of
    ''' the last segment.
    ''' </summary>
    Public Sub AggiornaElencoTratti(ByVal ind As Integer)
        Dim i As Integer

        cb_tratto.Items.Clear()
        cb_tratto.BeginUpdate()
        For i = 0 To fe_armT_numTratti - 1
            cb_tratto.Items.Add((i + 1).ToString & "°")
        Next i
        cb_tratto.EndUpdate()
        ' An index past the last segment selects the second-to-last item; with 3 segments and ind
        ' = 4 that is index 1.
        If ind > fe_armT_numTratti - 1 Then
            cb_tratto.SelectedIndex = fe_armT_numTratti - 2
        Else
            cb_tratto.SelectedIndex = ind
        End If

        ' Runs before the fields are filled, so the height loaded next shows whatever it leaves in
        ' fe_armT_altTratti.
        LunghezzaUltimoTrattoPannello()
        c_alt_tratto.NumValore = fe_armT_altTratti(ind)
        c_m_diam.NumValore = fe_armT_M_diamT(ind)
        c_m_passo.NumValore = fe_armT_M_passoT(ind)
        c_v_diam.NumValore = fe_armT_V_diamT(ind)
        c_v_passo.NumValore = fe_armT_V_passoT(ind)

    End Sub
    ''' <summary>
    ''' Same routine as AggiornaElencoTratti for the stirrup segments. It fills cb_tratto_S, selects
    ''' ind (or the second-to-last item when ind is past the end), and loads height, number of legs,
    ''' spacing and diameter.
    ''' </summary>
    Public Sub AggiornaElencoTratti_S(ByVal ind As Integer)
        Dim i As Integer

        cb_tratto_S.Items.Clear()
        cb_tratto_S.BeginUpdate()
        For i = 0 To fe_stf_numTratti - 1
            cb_tratto_S.Items.Add((i + 1).ToString & "°")
        Next i
        cb_tratto_S.EndUpdate()
        If ind > fe_stf_numTratti - 1 Then
            cb_tratto_S.SelectedIndex = fe_stf_numTratti - 2
        Else
            cb_tratto_S.SelectedIndex = ind
        End If

        LunghezzaUltimoTrattoPannello_S()
        c_alt_tratto_S.NumValore = fe_stf_altTratti(ind)
        c_nbracci.NumValore = fe_stf_numB_T(ind)
        c_passo.NumValore = fe_stf_pasS_T(ind)
        c_phi.NumValore = fe_stf_diam_T(ind)

    End Sub
    ''' <summary>
    ''' Loads the two fixed footing entries, index 0 and index 1, into three fields each. Unlike the
    ''' segment groups, there is no count or selector.
    ''' </summary>
    Public Sub AggiornaElencoTratti_Atf()
        c_atfon_numB0.NumValore = fe_atf_numB(0)
        c_atfon_pasS0.NumValore = fe_atf_pasS(0)
        c_atfon_diam0.NumValore = fe_atf_diam(0)

        c_atfon_numB1.NumValore = fe_atf_numB(1)
        c_atfon_pasS1.NumValore = fe_atf_pasS(1)
        c_atfon_diam1.NumValore = fe_atf_diam(1)

    End Sub

    ''' <summary>
    ''' Stirrup inputs and the interface checkbox follow the stirrup flag. Panel13 needs both flags,
    ''' so unticking stirrups disables it even while the interface box stays ticked.
    ''' </summary>
    Private Sub Cb_staffe_si_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_staffe_si.CheckedChanged
        Panel1.Enabled = Cb_staffe_si.Checked
        Cb_intcls_si.Enabled = Cb_staffe_si.Checked
        Panel13.Enabled = Cb_staffe_si.Checked AndAlso Cb_intcls_si.Checked
        If Cb_staffe_si.Checked Then
            Panel3.BackColor = Drawing.Color.FromArgb(255, 255, 255, 192)
        Else
            Panel3.BackColor = Drawing.Color.WhiteSmoke
        End If

    End Sub

    ''' <summary>
    ''' Applies the same Panel13 rule as Cb_staffe_si_CheckedChanged, so either checkbox can switch
    ''' it.
    ''' </summary>
    Private Sub Cb_intcls_si_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_intcls_si.CheckedChanged
        Panel13.Enabled = Cb_staffe_si.Checked AndAlso Cb_intcls_si.Checked
    End Sub

    ''' <summary>
    ''' Every value is accepted and written to the selected stirrup segment at once; spacing and
    ''' diameter below work the same way.
    ''' </summary>
    Private Sub c_nbracci_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_nbracci.ISNumTextChanging
        e.ConsentiModifica = True
        fe_stf_numB_T(cb_tratto_S.SelectedIndex) = e.ValoreNuovo
    End Sub

    Private Sub c_passo_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_passo.ISNumTextChanging
        e.ConsentiModifica = True
        fe_stf_pasS_T(cb_tratto_S.SelectedIndex) = e.ValoreNuovo
    End Sub

    ''' <summary>
    ''' Accepts stirrup inclinations strictly between -90 and 90 degrees, with 0 as horizontal per
    ''' Label7. The value is only validated; nothing is stored here.
    ''' </summary>
    Private Sub c_incl_stf_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_incl_stf.ISNumTextChanging
        If e.ValoreNuovo <= -90 Or e.ValoreNuovo >= 90 Then
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub

    Private Sub c_phi_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_phi.ISNumTextChanging
        e.ConsentiModifica = True
        fe_stf_diam_T(cb_tratto_S.SelectedIndex) = e.ValoreNuovo
    End Sub

    ''' <summary>
    ''' While longitudinal bars are active, Panel3T is blue, Panel4T red and Panel4 tinted;
    ''' otherwise they are grey and WhiteSmoke. Load repeats these colours for the case where
    ''' Checked does not change.
    ''' </summary>
    Private Sub Cb_armTrasv_si_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_armTrasv_si.CheckedChanged
        'Attiva disattiva in base al valore ok altrimenti non fa l'azione
        Panel1_T.Enabled = Cb_armTrasv_si.Checked
        If Cb_armTrasv_si.Checked = True Then
            Panel3T.BackColor = Drawing.Color.Blue
            Panel4T.BackColor = Drawing.Color.Red
            Panel4.BackColor = Drawing.Color.FromArgb(255, 255, 224, 192)
        Else
            Panel3T.BackColor = Drawing.Color.Gray
            Panel4T.BackColor = Drawing.Color.Gray
            Panel4.BackColor = Drawing.Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen segment into the fields. The last segment's height box is disabled, so only
    ''' the heights of earlier segments are typed in.
    ''' </summary>
    Private Sub cb_tratto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tratto.SelectedIndexChanged
        c_m_diam.NumValore = fe_armT_M_diamT(cb_tratto.SelectedIndex)
        c_m_passo.NumValore = fe_armT_M_passoT(cb_tratto.SelectedIndex)
        c_v_diam.NumValore = fe_armT_V_diamT(cb_tratto.SelectedIndex)
        c_v_passo.NumValore = fe_armT_V_passoT(cb_tratto.SelectedIndex)
        c_alt_tratto.NumValore = fe_armT_altTratti(cb_tratto.SelectedIndex)
        If cb_tratto.SelectedIndex = fe_armT_numTratti - 1 Then
            c_alt_tratto.Enabled = False
        Else
            c_alt_tratto.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Adds a segment, up to 5, so the shared arrays need at least five entries. The new last
    ''' segment gets spacing 20 and diameter 0.8 on both M and V. The previous last segment, whose
    ''' height was locked, gets height 100. Example: from 2 segments the count becomes 3, index 2
    ''' gets the defaults and index 1 gets height 100.
    ''' </summary>
    Private Sub bt_conci_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_conci_agg.Click
        If fe_armT_numTratti >= 5 Then Exit Sub

        fe_armT_numTratti = fe_armT_numTratti + 1
        fe_armT_V_passoT(fe_armT_numTratti - 1) = 20
        fe_armT_V_diamT(fe_armT_numTratti - 1) = 0.8
        fe_armT_M_passoT(fe_armT_numTratti - 1) = 20
        fe_armT_M_diamT(fe_armT_numTratti - 1) = 0.8
        fe_armT_altTratti(fe_armT_numTratti - 2) = 100

        AggiornaElencoTratti(fe_armT_numTratti - 1)
        cb_tratto.SelectedIndex = fe_armT_numTratti - 1
    End Sub
    ''' <summary>
    ''' Removes the last segment, keeping at least one, and selects the new last one, whose height
    ''' field then becomes locked. The removed values stay in the arrays beyond the count and are
    ''' overwritten with defaults if a segment is added again.
    ''' </summary>
    Private Sub bt_conci_elim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_conci_elim.Click
        If fe_armT_numTratti <= 1 Then Exit Sub

        fe_armT_numTratti = fe_armT_numTratti - 1
        AggiornaElencoTratti(fe_armT_numTratti - 1)
        cb_tratto.SelectedIndex = fe_armT_numTratti - 1
    End Sub

    ''' <summary>
    ''' Writes each accepted value to the currently selected segment; the three handlers below do
    ''' the same for the other diameter and spacings.
    ''' </summary>
    Private Sub c_v_passo_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_v_passo.ISNumTextChanging
        e.ConsentiModifica = True
        fe_armT_V_passoT(cb_tratto.SelectedIndex) = e.ValoreNuovo
    End Sub

    Private Sub c_v_diam_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_v_diam.ISNumTextChanging
        e.ConsentiModifica = True
        fe_armT_V_diamT(cb_tratto.SelectedIndex) = e.ValoreNuovo
    End Sub

    Private Sub c_m_passo_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_m_passo.ISNumTextChanging
        e.ConsentiModifica = True
        fe_armT_M_passoT(cb_tratto.SelectedIndex) = e.ValoreNuovo
    End Sub

    Private Sub c_m_diam_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_m_diam.ISNumTextChanging
        e.ConsentiModifica = True
        fe_armT_M_diamT(cb_tratto.SelectedIndex) = e.ValoreNuovo
    End Sub

    ''' <summary>
    ''' After the height is stored, the list is rebuilt at the same index so the fields and
    ''' last-segment handling reflect the new height.
    ''' </summary>
    Private Sub c_alt_tratto_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_alt_tratto.ISNumTextChanging
        e.ConsentiModifica = True
        fe_armT_altTratti(cb_tratto.SelectedIndex) = e.ValoreNuovo
        AggiornaElencoTratti(cb_tratto.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Adds a stirrup segment, up to 5, with 4 legs, spacing 20 and diameter 0.8, and gives the
    ''' previous last segment height 100, following the same scheme as bt_conci_agg_Click.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If fe_stf_numTratti >= 5 Then Exit Sub

        fe_stf_numTratti = fe_stf_numTratti + 1
        fe_stf_numB_T(fe_stf_numTratti - 1) = 4
        fe_stf_pasS_T(fe_stf_numTratti - 1) = 20
        fe_stf_diam_T(fe_stf_numTratti - 1) = 0.8
        fe_stf_altTratti(fe_stf_numTratti - 2) = 100

        AggiornaElencoTratti_S(fe_stf_numTratti - 1)
        cb_tratto_S.SelectedIndex = fe_stf_numTratti - 1
    End Sub

    ''' <summary>
    ''' Removes the last stirrup segment, keeping at least one, and selects the new last one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If fe_stf_numTratti <= 1 Then Exit Sub

        fe_stf_numTratti = fe_stf_numTratti - 1
        AggiornaElencoTratti_S(fe_stf_numTratti - 1)
        cb_tratto_S.SelectedIndex = fe_stf_numTratti - 1
    End Sub

    ''' <summary>
    ''' Stirrup counterpart of cb_tratto_SelectedIndexChanged: loads the chosen segment and keeps
    ''' the last segment's height disabled.
    ''' </summary>
    Private Sub cb_tratto_S_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tratto_S.SelectedIndexChanged
        c_alt_tratto_S.NumValore = fe_stf_altTratti(cb_tratto_S.SelectedIndex)
        c_nbracci.NumValore = fe_stf_numB_T(cb_tratto_S.SelectedIndex)
        c_passo.NumValore = fe_stf_pasS_T(cb_tratto_S.SelectedIndex)
        c_phi.NumValore = fe_stf_diam_T(cb_tratto_S.SelectedIndex)
        If cb_tratto_S.SelectedIndex = fe_stf_numTratti - 1 Then
            c_alt_tratto_S.Enabled = False
        Else
            c_alt_tratto_S.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Stores the height of the selected stirrup segment, then rebuilds the stirrup list at that
    ''' index.
    ''' </summary>
    Private Sub c_alt_tratto_S_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_alt_tratto_S.ISNumTextChanging
        e.ConsentiModifica = True
        fe_stf_altTratti(cb_tratto_S.SelectedIndex) = e.ValoreNuovo
        AggiornaElencoTratti_S(cb_tratto_S.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Negative roughness coefficients are refused and not stored; zero is allowed. The three
    ''' handlers below apply the same rule to the other coefficients.
    ''' </summary>
    Private Sub c_intcls_cc_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_intcls_cc.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_stf_intcls_cc = e.ValoreNuovo
    End Sub

    Private Sub c_intcls_mc_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_intcls_mc.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_stf_intcls_mc = e.ValoreNuovo
    End Sub

    Private Sub c_intcls_ct_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_intcls_ct.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_stf_intcls_ct = e.ValoreNuovo
    End Sub

    Private Sub c_intcls_mt_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_intcls_mt.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_stf_intcls_mt = e.ValoreNuovo
    End Sub
    
    ''' <summary>
    ''' The ticked state is stored at once, and the width field is usable only while it is ticked.
    ''' </summary>
    Private Sub c_intcls_sb_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_intcls_sb.CheckedChanged
        fe_stf_intcls_sb = c_intcls_sb.Checked
        c_intcls_bi.Enabled = c_intcls_sb.Checked
    End Sub

    ''' <summary>
    ''' The interface width must be strictly positive, so zero is refused here, unlike the
    ''' coefficients.
    ''' </summary>
    Private Sub c_intcls_bi_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_intcls_bi.ISNumTextChanging
        If e.ValoreNuovo <= 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_stf_intcls_bi = e.ValoreNuovo
    End Sub

    ''' <summary>
    ''' Footing shear inputs follow the flag, and Panel9 is shaded Lavender while it is on.
    ''' </summary>
    Private Sub Cb_atfon_si_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_atfon_si.CheckedChanged
        Panel12.Enabled = Cb_atfon_si.Checked
        If Cb_atfon_si.Checked Then
            Panel9.BackColor = Drawing.Color.Lavender
        Else
            Panel9.BackColor = Drawing.Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' Footing entry 0: negative values are refused, zero and positives are accepted and stored.
    ''' The handlers for entry 1 below use the same rule.
    ''' </summary>
    Private Sub c_atfon_numB0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_numB0.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_numB(0) = e.ValoreNuovo
    End Sub

    Private Sub c_atfon_pasS0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_pasS0.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_pasS(0) = e.ValoreNuovo
    End Sub

    Private Sub c_atfon_diam0_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_diam0.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_diam(0) = e.ValoreNuovo
    End Sub

    Private Sub c_atfon_numB1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_numB1.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_numB(1) = e.ValoreNuovo
    End Sub

    Private Sub c_atfon_pasS1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_pasS1.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_pasS(1) = e.ValoreNuovo
    End Sub

    Private Sub c_atfon_diam1_ISNumTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_atfon_diam1.ISNumTextChanging
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
            Exit Sub
        Else
            e.ConsentiModifica = True
        End If

        fe_atf_diam(1) = e.ValoreNuovo
    End Sub

    ''' <summary>
    ''' Holding Ctrl shows bt_auto, and releasing it in KeyUp hides the button again.
    ''' </summary>
    Private Sub ArmaturaTrasversale_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ControlKey Then
            bt_auto.Visible = True
        End If
    End Sub

    Private Sub ArmaturaTrasversale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ControlKey Then
            bt_auto.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens Arm_cmq modally with this form as owner, and the Using block disposes it. Its result
    ''' only decides an early exit, so nothing from it is read back here.
    ''' </summary>
    Private Sub bt_auto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_auto.Click
        Dim frmArm As Arm_cmq
        frmArm = New Arm_cmq
        Using frmArm
            If frmArm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        End Using
    End Sub
End Class
