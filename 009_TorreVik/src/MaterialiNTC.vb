Partial Public Class MaterialiNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each control below is declared WithEvents, so any method with a Handles clause naming the
    ''' field is bound to whatever instance the field holds, and putting a new control in the field
    ''' moves those handlers to it. Friend access lets other code in the same assembly reach the
    ''' controls directly.
    ''' </summary>
    Friend WithEvents c_cls_NTC_SLU_epsilonC2_pal As MideVan.CtrNumero
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents c_cls_NTC_SLU_Rf_pal As MideVan.CtrNumero
    Friend WithEvents c_cls_NTC_SLU_fcd_pal As MideVan.CtrNumero
    Friend WithEvents c_cls_NTC_SLU_gammac_pal As MideVan.CtrNumero
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents c_cls_NTC_gamma_pal As MideVan.CtrNumero
    Friend WithEvents cb_cls_NTC_tipo_pal As System.Windows.Forms.ComboBox
    Friend WithEvents c_cls_NTC_SLU_fck_pal As MideVan.CtrNumero
    Friend WithEvents Label127 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabControl3 spreads the fields over TabPage6, TabPage7 and TabPage8; a control on a page
    ''' that is not selected still exists and keeps its value.
    ''' </summary>
    Friend WithEvents TabControl3 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents c_acp_NTC_descr As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label130 As System.Windows.Forms.Label
    Friend WithEvents Label131 As System.Windows.Forms.Label
    Friend WithEvents c_acp_NTC_SLU_fud40 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fyd40 As MideVan.CtrNumero
    Friend WithEvents Label136 As System.Windows.Forms.Label
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label138 As System.Windows.Forms.Label
    Friend WithEvents Label139 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents c_acp_NTC_SLU_gammam0 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fu40 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fy40 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_E As MideVan.CtrNumero
    Friend WithEvents Label141 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents cb_acp_NTC_tipo As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents c_acc_NTC_SLU_gammam0 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fy As MideVan.CtrNumero
    Friend WithEvents Label128 As System.Windows.Forms.Label
    Friend WithEvents Label129 As System.Windows.Forms.Label
    Friend WithEvents c_acp_NTC_SLU_fud80 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fyd80 As MideVan.CtrNumero
    Friend WithEvents Label132 As System.Windows.Forms.Label
    Friend WithEvents Label133 As System.Windows.Forms.Label
    Friend WithEvents c_acp_NTC_SLU_fu80 As MideVan.CtrNumero
    Friend WithEvents c_acp_NTC_SLU_fy80 As MideVan.CtrNumero
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label134 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents c_pie_NTC_SLU_tau0i As MideVan.CtrNumero
    ''' <summary>
    ''' If these two RadioButtons share a parent container, Windows Forms keeps them mutually
    ''' exclusive, so checking one unchecks the other, while the CheckBox below toggles on its own.
    ''' </summary>
    Friend WithEvents c_pie_NTC_SLU_sfrt_0 As System.Windows.Forms.RadioButton
    Friend WithEvents c_pie_NTC_SLU_sfrt_1 As System.Windows.Forms.RadioButton
    Friend WithEvents c_pie_NTC_SLU_usae As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Control creation, font scaling and caption selection happen in that order, and the two later
    ''' steps work on the controls that the first step built.
    ''' </summary>
    Public Sub New()
        ' The flag is raised only while InitializeComponent runs, so handlers that test m_eventoff
        ' can tell values set during construction from user edits.
        m_eventoff = True
        InitializeComponent()
        ' The flag is cleared before scaling and language selection. Any handler those two calls
        ' set off therefore sees m_eventoff as False, the same as it would for a user edit.
        m_eventoff = False
        ' Must follow InitializeComponent, because the controls it acts on only exist after that
        ' call.
        MideVan.WGui.ScalaFontDpi(Me, 96)
        ' With False, a code other than en or fr leaves the captions set by InitializeComponent
        ' unchanged.
        AggiornaLingua(False)
    End Sub

    ''' <summary>
    ''' The code match ignores case, so "EN" or "Fr" also match. A null or empty code matches
    ''' neither and falls through to the forza test.
    ''' </summary>
    Public Sub AggiornaLingua(forza As Boolean)
        ' g_dp.CodiceLingua is read anew on each call, so calling again after it changes
        ' re-applies the captions. The en test comes first, and at most one of the three routines
        ' runs.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        ElseIf forza Then
            ' Italian captions are applied only when asked for. For a code such as de,
            ' AggiornaLingua(True) calls AggiornaLinguaIt, while AggiornaLingua(False) leaves
            ' every caption as it was.
            AggiornaLinguaIt()
        End If
    End Sub

End Class
