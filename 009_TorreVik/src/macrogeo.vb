' Modal dialog that collects the soil layering for a geotechnical calculation. The user picks
' either the single horizontal layer (first radio button and tab) or the two-layer case (second
' radio button and tab, with one parameter group per layer), then fills in numeric boxes and
' soil-type combos. The radio buttons and the tab control are kept in step through
' AggiornaSelezione, guarded by m_eventoff, and each soil-type combo enables only the boxes that
' suit the chosen type. Clicking Button1 copies every box into the public m_ fields and closes
' with DialogResult.OK; Button2 closes without copying. Captions are set at construction from the
' language code in g_dp.
Imports MideVan

Public Class MacroGeo


    ''' <summary>
    ''' Set while AggiornaSelezione changes the radio buttons itself, so the CheckedChanged handlers
    ''' return at once instead of calling AggiornaSelezione again from inside it.
    ''' </summary>
    Private m_eventoff As Boolean

    ''' <summary>
    ''' Layout chosen when Button1 is clicked: 0 for the single-layer radio button, 1 for the
    ''' two-layer one. If neither is checked at that moment it keeps whatever value it already had.
    ''' </summary>
    Public m_ind As Integer

    ''' <summary>
    ''' Values of the single-layer tab, each copied from the control with the same name minus the m_
    ''' prefix. The tooltips set in the language methods describe coe as effective cohesion, phi as
    ''' internal friction angle, su as undrained shear strength, qu as rock uniaxial compressive
    ''' strength, and gd and gt as dry and saturated unit weight.
    ''' </summary>
    Public m_c_0_lm As Double
    Public m_c_0_lv As Double
    ''' <summary>
    ''' Paired 1/0 flags: exactly one of the two is 1 after Button1 is clicked, depending on whether
    ''' rb_0_vS is checked.
    ''' </summary>
    Public m_rb_0_vS As Double
    Public m_rb_0_vI As Double
    Public m_cmb_0_ter_tipo As Integer
    Public m_c_0_ter_coe As Double
    Public m_c_0_ter_phi As Double
    Public m_c_0_ter_su As Double
    Public m_c_0_ter_qu As Double
    Public m_c_0_ter_gd As Double
    Public m_c_0_ter_gt As Double

    ''' <summary>
    ''' Values of the two-layer tab. lm, lv and the vS/vI pair belong to the tab as a whole, while
    ''' the 1_0 and 1_1 groups below each hold one soil layer with the same meaning as the
    ''' single-layer fields.
    ''' </summary>
    Public m_c_1_lm As Double
    Public m_c_1_lv As Double
    ''' <summary>
    ''' Same 1/0 pairing as the single-layer flags, here stored as integers and driven by rb_1_vS.
    ''' </summary>
    Public m_rb_1_vS As Integer
    Public m_rb_1_vI As Integer
    Public m_cmb_1_0_ter_tipo As Integer
    Public m_c_1_0_ter_coe As Double
    Public m_c_1_0_ter_phi As Double
    Public m_c_1_0_ter_su As Double
    Public m_c_1_0_ter_qu As Double
    Public m_c_1_0_ter_gd As Double
    Public m_c_1_0_ter_gt As Double

    Public m_cmb_1_1_ter_tipo As Integer
    Public m_c_1_1_ter_coe As Double
    Public m_c_1_1_ter_phi As Double
    Public m_c_1_1_ter_su As Double
    Public m_c_1_1_ter_qu As Double
    Public m_c_1_1_ter_gd As Double
    Public m_c_1_1_ter_gt As Double

    ''' <summary>
    ''' Makes radio button ind the only checked one and shows tab ind. Both buttons are cleared
    ''' first so no earlier check survives. Only 0 and 1 are matched; any other value leaves both
    ''' radio buttons unchecked and the tab unchanged, and m_eventoff still returns to False at the
    ''' end.
    ''' </summary>
    Private Sub AggiornaSelezione(ByVal ind As Integer)
        ' Every Checked assignment below raises CheckedChanged; with the flag set, the radio
        ' handlers return immediately.
        m_eventoff = True
        rb_0.Checked = False
        rb_1.Checked = False
        Select Case ind
            Case 0
                rb_0.Checked = True
                ' Setting SelectedIndex raises TabControl1_SelectedIndexChanged when the index
                ' actually changes, which calls back into this method with the same index. That
                ' nested call repeats the same assignments and clears m_eventoff, then this call
                ' finishes and clears it again, leaving the same final state.
                TabControl1.SelectedIndex = 0

            Case 1
                rb_1.Checked = True
                TabControl1.SelectedIndex = 1


        End Select
        m_eventoff = False
    End Sub

    ''' <summary>
    ''' Keeps the radio buttons in step when the user switches tabs directly; the tab index is
    ''' passed straight through as the layout index.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        AggiornaSelezione(TabControl1.SelectedIndex)
    End Sub

    Private Sub rb_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_0.CheckedChanged
        ' Returns when the change came from AggiornaSelezione; otherwise selects layout 0. The
        ' handler does not look at Checked, so it also runs when rb_0 becomes unchecked.
        If m_eventoff Then Return
        AggiornaSelezione(0)
    End Sub

    Private Sub rb_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_1.CheckedChanged
        If m_eventoff Then Return
        AggiornaSelezione(1)
    End Sub

    Private Sub rb_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If m_eventoff Then Return
        AggiornaSelezione(2)
    End Sub

    ''' <summary>
    ''' Commits the dialog. Every box on both tabs is read, whichever layout is selected and whether
    ''' or not a box is disabled, so disabled boxes still pass on their current NumValore.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rb_0.Checked = True Then
            m_ind = 0
        ElseIf rb_1.Checked = True Then
            m_ind = 1

        End If
        m_c_0_lm = c_0_lm.NumValore
        m_c_0_lv = c_0_lv.NumValore
        ' Example: with rb_0_vS checked the pair becomes vS = 1.0 and vI = 0.0; otherwise vS = 0.0
        ' and vI = 1.0.
        If rb_0_vS.Checked Then
            m_rb_0_vS = 1.0
            m_rb_0_vI = 0.0
        Else
            m_rb_0_vS = 0.0
            m_rb_0_vI = 1.0
        End If
        ' SelectedIndex is stored as is: 0, 1 or 2 in the item order set by the language methods,
        ' or -1 if nothing is selected.
        m_cmb_0_ter_tipo = cmb_0_ter_tipo.SelectedIndex
        m_c_0_ter_coe = c_0_ter_coe.NumValore
        m_c_0_ter_phi = c_0_ter_phi.NumValore
        m_c_0_ter_su = c_0_ter_su.NumValore
        m_c_0_ter_qu = c_0_ter_qu.NumValore
        m_c_0_ter_gd = c_0_ter_gd.NumValore
        m_c_0_ter_gt = c_0_ter_gt.NumValore

        m_c_1_lm = c_1_lm.NumValore
        m_c_1_lv = c_1_lv.NumValore
        If rb_1_vS.Checked Then
            m_rb_1_vS = 1
            m_rb_1_vI = 0
        Else
            m_rb_1_vS = 0
            m_rb_1_vI = 1
        End If
        ' The first-layer group is read before the second-layer group; both follow the same order
        ' as the single-layer fields.
        m_cmb_1_0_ter_tipo = cmb_1_0_ter_tipo.SelectedIndex
        m_c_1_0_ter_coe = c_1_0_ter_coe.NumValore
        m_c_1_0_ter_phi = c_1_0_ter_phi.NumValore
        m_c_1_0_ter_su = c_1_0_ter_su.NumValore
        m_c_1_0_ter_qu = c_1_0_ter_qu.NumValore
        m_c_1_0_ter_gd = c_1_0_ter_gd.NumValore
        m_c_1_0_ter_gt = c_1_0_ter_gt.NumValore

        m_cmb_1_1_ter_tipo = cmb_1_1_ter_tipo.SelectedIndex
        m_c_1_1_ter_coe = c_1_1_ter_coe.NumValore
        m_c_1_1_ter_phi = c_1_1_ter_phi.NumValore
        m_c_1_1_ter_su = c_1_1_ter_su.NumValore
        m_c_1_1_ter_qu = c_1_1_ter_qu.NumValore
        m_c_1_1_ter_gd = c_1_1_ter_gd.NumValore
        m_c_1_1_ter_gt = c_1_1_ter_gt.NumValore


        ' Setting DialogResult before Close lets a ShowDialog caller see OK and know that the m_
        ' fields were just filled.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the m_ fields or DialogResult; a modal form closed this way reports
    ''' Cancel to ShowDialog.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Starts all three soil-type combos on index 1. The change from no selection raises each
    ''' SelectedIndexChanged handler, so the coe and phi boxes begin enabled and su and qu disabled.
    ''' </summary>
    Private Sub MacroGeo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmb_0_ter_tipo.SelectedIndex = 1
        cmb_1_0_ter_tipo.SelectedIndex = 1
        cmb_1_1_ter_tipo.SelectedIndex = 1

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WGui.ScalaFontDpi(Me, 96)
        ' AggiornaLingua writes to controls created by InitializeComponent, so it must follow it.
        ' Called without forza, it leaves the designer captions in place unless the language code
        ' is English or French.
        AggiornaLingua()
    End Sub

    ''' <summary>
    ''' Chooses the caption set by comparing g_dp.CodiceLingua case-insensitively (the True
    ''' argument), so "EN" and "en" both select English. The Italian set is applied only when forza
    ''' is True and the code matches neither English nor French; otherwise nothing changes.
    ''' </summary>
    Public Sub AggiornaLingua(Optional ByVal forza As Boolean = False)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza = True Then
            AggiornaLinguaIt()
        End If
    End Sub

    ''' <summary>
    ''' Italian captions and tooltips. Each numeric box gets the same text twice, through its own
    ''' NumToolTip property and through ToolTip1. The combo items are overwritten by index, so each
    ''' combo must already hold at least three items, in the order cohesive, non-cohesive, rock that
    ''' the SelectedIndexChanged handlers rely on.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        Button2.Text = "annulla"
        rb_1.Text = "due strati" & vbCrLf & "(terreno di fondazione)" & vbCrLf
        rb_0.Text = "monostrato" & vbCrLf & "orizzontale"
        Button1.Text = "Imposta"
        TabPage1.Text = "TabPage1"
        Label165.Text = "f"
        Label82.Text = "qu ="
        Label167.Text = "c' ="
        c_0_ter_phi.NumToolTip = "(angolo di attrito interno)"
        ToolTip1.SetToolTip(c_0_ter_phi, "(angolo di attrito interno)")
        Label166.Text = "' ="
        c_0_ter_coe.NumToolTip = "(coesione efficace) "
        ToolTip1.SetToolTip(c_0_ter_coe, "(coesione efficace) ")
        c_0_ter_gt.NumToolTip = "(peso di volume saturo) "
        ToolTip1.SetToolTip(c_0_ter_gt, "(peso di volume saturo) ")
        Label164.Text = "Su ="
        c_0_ter_gd.NumToolTip = "(peso di volume secco) "
        ToolTip1.SetToolTip(c_0_ter_gd, "(peso di volume secco) ")
        Label162.Text = "gt ="
        Label163.Text = "gd ="
        c_0_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        ToolTip1.SetToolTip(c_0_ter_su, "(resistenza al taglio non drenata)")
        TabPage2.Text = "TabPage2"
        Label8.Text = "f"
        Label9.Text = "qu ="
        c_1_0_ter_qu.NumToolTip = "(resistenza a comp. monoassiale della roccia)"
        ToolTip1.SetToolTip(c_1_0_ter_qu, "(resistenza a comp. monoassiale della roccia)")
        cmb_1_0_ter_tipo.Items(0) = "coesivo"
        cmb_1_0_ter_tipo.Items(1) = "non coesivo"
        cmb_1_0_ter_tipo.Items(2) = "roccia"
        cmb_1_1_ter_tipo.Items(0) = "coesivo"
        cmb_1_1_ter_tipo.Items(1) = "non coesivo"
        cmb_1_1_ter_tipo.Items(2) = "roccia"
        Label10.Text = "c' ="
        c_1_0_ter_phi.NumToolTip = "(angolo di attrito interno)"
        ToolTip1.SetToolTip(c_1_0_ter_phi, "(angolo di attrito interno)")
        Label11.Text = "' ="
        c_1_0_ter_coe.NumToolTip = "(coesione efficace) "
        ToolTip1.SetToolTip(c_1_0_ter_coe, "(coesione efficace) ")
        c_1_0_ter_gt.NumToolTip = "(peso di volume saturo) "
        ToolTip1.SetToolTip(c_1_0_ter_gt, "(peso di volume saturo) ")
        Label12.Text = "Su ="
        c_1_0_ter_gd.NumToolTip = "(peso di volume secco) "
        ToolTip1.SetToolTip(c_1_0_ter_gd, "(peso di volume secco) ")
        Label13.Text = "gt ="
        Label14.Text = "gd ="
        c_1_0_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        ToolTip1.SetToolTip(c_1_0_ter_su, "(resistenza al taglio non drenata)")
        Label1.Text = "f"
        Label2.Text = "qu ="
        c_1_1_ter_qu.NumToolTip = "(resistenza a comp. monoassiale della roccia)"
        ToolTip1.SetToolTip(c_1_1_ter_qu, "(resistenza a comp. monoassiale della roccia)")
        Label3.Text = "c' ="
        c_1_1_ter_phi.NumToolTip = "(angolo di attrito interno)"
        ToolTip1.SetToolTip(c_1_1_ter_phi, "(angolo di attrito interno)")
        Label4.Text = "' ="
        c_1_1_ter_coe.NumToolTip = "(coesione efficace) "
        ToolTip1.SetToolTip(c_1_1_ter_coe, "(coesione efficace) ")
        c_1_1_ter_gt.NumToolTip = "(peso di volume saturo) "
        ToolTip1.SetToolTip(c_1_1_ter_gt, "(peso di volume saturo) ")
        Label5.Text = "Su ="
        c_1_1_ter_gd.NumToolTip = "(peso di volume secco) "
        ToolTip1.SetToolTip(c_1_1_ter_gd, "(peso di volume secco) ")
        Label6.Text = "gt ="
        Label7.Text = "gd ="
        c_1_1_ter_su.NumToolTip = "(resistenza al taglio non drenata)"
        ToolTip1.SetToolTip(c_1_1_ter_su, "(resistenza al taglio non drenata)")
        cmb_0_ter_tipo.Items(0) = "coesivo"
        cmb_0_ter_tipo.Items(1) = "non coesivo"
        cmb_0_ter_tipo.Items(2) = "roccia"
        ' Window title, set last; the other two language methods end the same way.
        Me.Text = "Macro Geotecnica : imposta stratigrafia"
    End Sub

    ''' <summary>
    ''' English counterpart of AggiornaLinguaIt: same controls, same item indices, only the strings
    ''' differ. A control added to one of the three language methods needs the same line in the
    ''' other two.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Button2.Text = "cancel"
        rb_1.Text = "two horizons" & vbCrLf & "(foundation soil)" & vbCrLf
        rb_0.Text = "one horizon, " & vbCrLf & "horizontal"
        Button1.Text = "Set up"
        TabPage1.Text = "TabPage1"
        Label165.Text = "f"
        Label82.Text = "qu ="
        Label167.Text = "c' ="
        c_0_ter_phi.NumToolTip = "(angle of shearing resistance)"
        ToolTip1.SetToolTip(c_0_ter_phi, "(angle of shearing resistance)")
        Label166.Text = "' ="
        c_0_ter_coe.NumToolTip = "(effective cohesion) "
        ToolTip1.SetToolTip(c_0_ter_coe, "(effective cohesion) ")
        c_0_ter_gt.NumToolTip = "(wet density) "
        ToolTip1.SetToolTip(c_0_ter_gt, "(wet density) ")
        Label164.Text = "Su ="
        c_0_ter_gd.NumToolTip = "(dry density) "
        ToolTip1.SetToolTip(c_0_ter_gd, "(dry density) ")
        Label162.Text = "gt ="
        Label163.Text = "gd ="
        c_0_ter_su.NumToolTip = "(undrained shear strength)"
        ToolTip1.SetToolTip(c_0_ter_su, "(undrained shear strength)")
        TabPage2.Text = "TabPage2"
        Label8.Text = "f"
        Label9.Text = "qu ="
        c_1_0_ter_qu.NumToolTip = "(rock uniaxial compressive strength)"
        ToolTip1.SetToolTip(c_1_0_ter_qu, "(rock uniaxial compressive strength)")
        cmb_1_0_ter_tipo.Items(0) = "cohesive"
        cmb_1_0_ter_tipo.Items(1) = "non cohesive"
        cmb_1_0_ter_tipo.Items(2) = "rock"
        cmb_1_1_ter_tipo.Items(0) = "cohesive"
        cmb_1_1_ter_tipo.Items(1) = "non cohesive"
        cmb_1_1_ter_tipo.Items(2) = "rock"
        Label10.Text = "c' ="
        c_1_0_ter_phi.NumToolTip = "(angle of shearing resistance)"
        ToolTip1.SetToolTip(c_1_0_ter_phi, "(angle of shearing resistance)")
        Label11.Text = "' ="
        c_1_0_ter_coe.NumToolTip = "(effective cohesion) "
        ToolTip1.SetToolTip(c_1_0_ter_coe, "(effective cohesion) ")
        c_1_0_ter_gt.NumToolTip = "(wet density) "
        ToolTip1.SetToolTip(c_1_0_ter_gt, "(wet density) ")
        Label12.Text = "Su ="
        c_1_0_ter_gd.NumToolTip = "(dry density) "
        ToolTip1.SetToolTip(c_1_0_ter_gd, "(dry density) ")
        Label13.Text = "gt ="
        Label14.Text = "gd ="
        c_1_0_ter_su.NumToolTip = "(undrained shear strength)"
        ToolTip1.SetToolTip(c_1_0_ter_su, "(undrained shear strength)")
        Label1.Text = "f"
        Label2.Text = "qu ="
        c_1_1_ter_qu.NumToolTip = "(rock uniaxial compressive strength)"
        ToolTip1.SetToolTip(c_1_1_ter_qu, "(rock uniaxial compressive strength)")
        Label3.Text = "c' ="
        c_1_1_ter_phi.NumToolTip = "(angle of shearing resistance)"
        ToolTip1.SetToolTip(c_1_1_ter_phi, "(angle of shearing resistance)")
        Label4.Text = "' ="
        c_1_1_ter_coe.NumToolTip = "(effective cohesion) "
        ToolTip1.SetToolTip(c_1_1_ter_coe, "(effective cohesion) ")
        c_1_1_ter_gt.NumToolTip = "(wet density) "
        ToolTip1.SetToolTip(c_1_1_ter_gt, "(wet density) ")
        Label5.Text = "Su ="
        c_1_1_ter_gd.NumToolTip = "(dry density) "
        ToolTip1.SetToolTip(c_1_1_ter_gd, "(dry density) ")
        Label6.Text = "gt ="
        Label7.Text = "gd ="
        c_1_1_ter_su.NumToolTip = "(undrained shear strength)"
        ToolTip1.SetToolTip(c_1_1_ter_su, "(undrained shear strength)")
        cmb_0_ter_tipo.Items(0) = "cohesive"
        cmb_0_ter_tipo.Items(1) = "non cohesive"
        cmb_0_ter_tipo.Items(2) = "rock"
        Me.Text = "Geotechnical Wizard : set up soil horizons"
    End Sub

    ''' <summary>
    ''' French counterpart, keeping the same three-item order in every combo so that index 2 still
    ''' means rock and enables only qu.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Button2.Text = "annuler"
        rb_1.Text = "deux couches" & vbCrLf & "(sol de fondation)" & vbCrLf
        rb_0.Text = "une couche, " & vbCrLf & "horizontale"
        Button1.Text = "Configurer"
        TabPage1.Text = "TabPage1"
        Label165.Text = "f"
        Label82.Text = "qu ="
        Label167.Text = "c' ="
        c_0_ter_phi.NumToolTip = "(angle de frottement interne)"
        ToolTip1.SetToolTip(c_0_ter_phi, "(angle de frottement interne)")
        Label166.Text = "' ="
        c_0_ter_coe.NumToolTip = "(cohésion effective) "
        ToolTip1.SetToolTip(c_0_ter_coe, "(cohésion effective) ")
        c_0_ter_gt.NumToolTip = "(poids volumique saturé) "
        ToolTip1.SetToolTip(c_0_ter_gt, "(poids volumique saturé) ")
        Label164.Text = "Su ="
        c_0_ter_gd.NumToolTip = "(poids volumique du sol sec) "
        ToolTip1.SetToolTip(c_0_ter_gd, "(poids volumique du sol sec) ")
        Label162.Text = "gt ="
        Label163.Text = "gd ="
        c_0_ter_su.NumToolTip = "(cohésion non drainée)"
        ToolTip1.SetToolTip(c_0_ter_su, "(cohésion non drainée)")
        TabPage2.Text = "TabPage2"
        Label8.Text = "f"
        Label9.Text = "qu ="
        c_1_0_ter_qu.NumToolTip = "(résistance à la compression uniaxiale de la roche)"
        ToolTip1.SetToolTip(c_1_0_ter_qu, "(résistance à la compression uniaxiale de la roche)")
        cmb_1_0_ter_tipo.Items(0) = "cohérent"
        cmb_1_0_ter_tipo.Items(1) = "pulvérulent"
        cmb_1_0_ter_tipo.Items(2) = "roche"
        cmb_1_1_ter_tipo.Items(0) = "cohérent"
        cmb_1_1_ter_tipo.Items(1) = "pulvérulent"
        cmb_1_1_ter_tipo.Items(2) = "roche"
        Label10.Text = "c' ="
        c_1_0_ter_phi.NumToolTip = "(angle de frottement interne)"
        ToolTip1.SetToolTip(c_1_0_ter_phi, "(angle de frottement interne)")
        Label11.Text = "' ="
        c_1_0_ter_coe.NumToolTip = "(cohésion effective) "
        ToolTip1.SetToolTip(c_1_0_ter_coe, "(cohésion effective) ")
        c_1_0_ter_gt.NumToolTip = "(poids volumique saturé) "
        ToolTip1.SetToolTip(c_1_0_ter_gt, "(poids volumique saturé) ")
        Label12.Text = "Su ="
        c_1_0_ter_gd.NumToolTip = "(poids volumique du sol sec) "
        ToolTip1.SetToolTip(c_1_0_ter_gd, "(poids volumique du sol sec) ")
        Label13.Text = "gt ="
        Label14.Text = "gd ="
        c_1_0_ter_su.NumToolTip = "(cohésion non drainée)"
        ToolTip1.SetToolTip(c_1_0_ter_su, "(cohésion non drainée)")
        Label1.Text = "f"
        Label2.Text = "qu ="
        c_1_1_ter_qu.NumToolTip = "(résistance à la compression uniaxiale de la roche)"
        ToolTip1.SetToolTip(c_1_1_ter_qu, "(résistance à la compression uniaxiale de la roche)")
        Label3.Text = "c' ="
        c_1_1_ter_phi.NumToolTip = "(angle de frottement interne)"
        ToolTip1.SetToolTip(c_1_1_ter_phi, "(angle de frottement interne)")
        Label4.Text = "' ="
        c_1_1_ter_coe.NumToolTip = "(cohésion effective) "
        ToolTip1.SetToolTip(c_1_1_ter_coe, "(cohésion effective) ")
        c_1_1_ter_gt.NumToolTip = "(poids volumique saturé) "
        ToolTip1.SetToolTip(c_1_1_ter_gt, "(poids volumique saturé) ")
        Label5.Text = "Su ="
        c_1_1_ter_gd.NumToolTip = "(poids volumique du sol sec) "
        ToolTip1.SetToolTip(c_1_1_ter_gd, "(poids volumique du sol sec) ")
        Label6.Text = "gt ="
        Label7.Text = "gd ="
        c_1_1_ter_su.NumToolTip = "(cohésion non drainée)"
        ToolTip1.SetToolTip(c_1_1_ter_su, "(cohésion non drainée)")
        cmb_0_ter_tipo.Items(0) = "cohérent"
        cmb_0_ter_tipo.Items(1) = "pulvérulent"
        cmb_0_ter_tipo.Items(2) = "roche"

        Me.Text = "Assistant géotechnique : configurer les couches de sol"
    End Sub

    ''' <summary>
    ''' Enables only the boxes that apply to the chosen soil type. All four are disabled first, then
    ''' 0 (cohesive) enables su, 1 (non-cohesive) enables coe and phi, and 2 (rock) enables qu. With
    ''' no selection (-1) all four stay disabled. gd and gt are never touched here, so they stay
    ''' editable for every type.
    ''' </summary>
    Private Sub cmb_0_ter_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_0_ter_tipo.SelectedIndexChanged
        c_0_ter_coe.Enabled = False
        c_0_ter_su.Enabled = False
        c_0_ter_phi.Enabled = False
        c_0_ter_qu.Enabled = False
        Select Case cmb_0_ter_tipo.SelectedIndex
            Case 0
                c_0_ter_su.Enabled = True
            Case 1
                c_0_ter_coe.Enabled = True
                c_0_ter_phi.Enabled = True
            Case 2
                c_0_ter_qu.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule as the single-layer combo, applied to the first layer of the two-layer tab; for
    ''' example, choosing rock leaves only qu, gd and gt editable.
    ''' </summary>
    Private Sub cmb_1_0_ter_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_1_0_ter_tipo.SelectedIndexChanged
        c_1_0_ter_coe.Enabled = False
        c_1_0_ter_su.Enabled = False
        c_1_0_ter_phi.Enabled = False
        c_1_0_ter_qu.Enabled = False
        Select Case cmb_1_0_ter_tipo.SelectedIndex
            Case 0
                c_1_0_ter_su.Enabled = True
            Case 1
                c_1_0_ter_coe.Enabled = True
                c_1_0_ter_phi.Enabled = True
            Case 2
                c_1_0_ter_qu.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same rule again for the second layer. The three handlers share one index mapping because the
    ''' language methods label all three combos the same way.
    ''' </summary>
    Private Sub cmb_1_1_ter_tipo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_1_1_ter_tipo.SelectedIndexChanged
        c_1_1_ter_coe.Enabled = False
        c_1_1_ter_su.Enabled = False
        c_1_1_ter_phi.Enabled = False
        c_1_1_ter_qu.Enabled = False
        Select Case cmb_1_1_ter_tipo.SelectedIndex
            Case 0
                c_1_1_ter_su.Enabled = True
            Case 1
                c_1_1_ter_coe.Enabled = True
                c_1_1_ter_phi.Enabled = True
            Case 2
                c_1_1_ter_qu.Enabled = True
        End Select
    End Sub
End Class
