' Dialog that edits the anchor-reinforcement settings held in the fe_armF_anccos_* globals.
' CtrImposta sets up the numeric fields, then CtrAggiorna copies the globals into the controls and
' works out which groups are enabled. Each numeric field has two handlers: a Changing handler that
' can veto the new value, and a Changed handler that writes the accepted value straight back to
' its global. Each check-box handler stores its state and re-runs CtrAggiorna with
' m_DisattivaEvento raised, so the controls it reassigns do not echo back. By the time OK is
' pressed, every accepted edit is already in the globals.
Imports System.Windows.Forms

Public Class Armatura_di_Fissaggio

    ''' <summary>
    ''' Guard checked at the top of every handler. It starts True so that events raised while the
    ''' constructor builds and fills the controls are ignored. It goes False only once loading is
    ''' done, and is raised again around each CtrAggiorna call made from a handler.
    ''' </summary>
    Private m_DisattivaEvento As Boolean = True

#Region " Gestione Lingue "

    ''' <summary>
    ''' Matches the language code ignoring case. English and French texts are always applied. Any
    ''' other code applies the Italian texts only when forza is True. Otherwise the texts set by
    ''' InitializeComponent stay as they are, which is what the constructor gets by passing False.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        Else
            If forza Then
                AggiornaLinguaIt()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Chr(13) &amp; Chr(10) breaks each explanatory note into two lines. The Button1 caption keeps
    ''' the same leading spaces in all three languages, so the button layout does not change when
    ''' the language does.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        Label7.Text = "(si verifica l'ancoraggio della costola che fuoriesce dalla fondazione;" & (Chr(13) & Chr(10) & "con riferimento alle armature longitudinali di fissaggio.)")
        c_anccos_arm_a_alfa_ok.Text = "alfa:"
        c_anccos_arm_a.Text = "armatura longitudinale (a)"
        Label23.Text = "(si verifica l'azione tagliante della costola sulla zona di ancoraggio;" & (Chr(13) & Chr(10) & "con riferimento al cordolo definito dalle armature di fissaggio.)")
        c_anccos_arm_b.Text = "staffatura (b)"
        c_anccos.Text = "attiva Armatura per ANCORAGGIO costole"
        Button1.Text = "      Conferma"
        c_anccos_arm_a_beta_ok.Text = "beta:"
        Label9.Text = "diametro ="
        Label15.Text = "diametro ="
        Label1.Text = "numero bracci ="
        Label16.Text = "numero bracci ="
        Label2.Text = "passo staffe ="
        Label17.Text = "passo staffe ="
        Label3.Text = "diametro barre ="
        Label11.Text = "diametro barre ="
        Label4.Text = "numero barre ="
        Label12.Text = "numero barre ="
        Label8.Text = "MOMENTO ANTIORARIO (ribaltante)"
        Label10.Text = "MOMENTO ORARIO"
        Label18.Text = "MOMENTO ANTIORARIO (ribaltante)"
        Label19.Text = "MOMENTO ORARIO"
        Me.Text = "Armatura di Fissaggio"
    End Sub

    ''' <summary>
    ''' Same controls as the Italian set, with English texts; the alfa and beta captions are the
    ''' same in every language.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        Label7.Text = "(this activates the assessment of the counterfort's bond strength;" & (Chr(13) & Chr(10) & "with reference to the longitudinal rebars acting like dowels.)")
        c_anccos_arm_a_alfa_ok.Text = "alfa:"
        c_anccos_arm_a.Text = "rebars (a)"
        Label23.Text = "(this activates the assessment of the footing slab's shear strength;" & (Chr(13) & Chr(10) & "with reference to the stirrups enveloping longitudinal rebars.)")
        c_anccos_arm_b.Text = "stirrups (b)"
        c_anccos.Text = "activate reinforcements for counterforts anchor check"
        Button1.Text = "      OK"
        c_anccos_arm_a_beta_ok.Text = "beta:"
        Label9.Text = "diameter ="
        Label15.Text = "diameter ="
        Label1.Text = "num. of legs ="
        Label16.Text = "num. of legs ="
        Label2.Text = "stirrup spacing ="
        Label17.Text = "stirrup spacing ="
        Label3.Text = "rebar diameter ="
        Label11.Text = "rebar diameter ="
        Label4.Text = "num. of rebars ="
        Label12.Text = "num. of rebars ="
        Label8.Text = "COUNTERCLOCKWISE MOMENT (destabilising)"
        Label10.Text = "CLOCKWISE MOMENT"
        Label18.Text = "COUNTERCLOCKWISE MOMENT (destabilising)"
        Label19.Text = "CLOCKWISE MOMENT"
        Me.Text = "Anchor reinforcements"
    End Sub

    ''' <summary>
    ''' French counterpart of the other two text sets; it touches exactly the same controls, so
    ''' switching language leaves no label in a previous language.
    ''' </summary>
    Private Sub AggiornaLinguaFr()

        Label7.Text = "(cela active l'évaluation de la force de liaison du contrefort;" & (Chr(13) & Chr(10) & "en référence aux barres longitudinales ancrés dans le béton.)")
        c_anccos_arm_a_alfa_ok.Text = "alfa:"
        c_anccos_arm_a.Text = "barres (a)"
        Label23.Text = "(cela active l'évaluation de la résistance au cisaillement de la dalle;" & (Chr(13) & Chr(10) & "en référence aux cadres enveloppant des barres longitudinales.)")
        c_anccos_arm_b.Text = "cadres (b)"
        c_anccos.Text = "activer les renforts pour le contrôle d'ancrage de contreforts"
        Button1.Text = "      OK"
        c_anccos_arm_a_beta_ok.Text = "beta:"
        Label9.Text = "diamètre ="
        Label15.Text = "diamètre ="
        Label1.Text = "nombre de brins ="
        Label16.Text = "nombre de brins ="
        Label2.Text = "espacement cadres ="
        Label17.Text = "espacement cadres ="
        Label3.Text = "diamètre barres ="
        Label11.Text = "diamètre barres ="
        Label4.Text = "nom. de barres ="
        Label12.Text = "nom. de barres ="
        Label8.Text = "MOMENT ANTIHORAIRE (déstabilisant)"
        Label10.Text = "MOMENT HORAIRE"
        Label18.Text = "MOMENT ANTIHORAIRE (déstabilisant)"
        Label19.Text = "MOMENT HORAIRE"
        Me.Text = "Armatures d'ancrage"
    End Sub

#End Region

    ''' <summary>
    ''' Order matters. The controls must exist before fonts are scaled and values are set.
    ''' CtrImposta loads the globals while m_DisattivaEvento is still True, so the values it writes
    ''' into the controls are not stored back. Clearing the flag afterwards starts normal edit
    ''' handling.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        ' Scaling runs after InitializeComponent and before any text is replaced, with 96 given as
        ' the reference value.
        MideVan.WGui.ScalaFontDpi(Me, 96)

        CtrImposta()
        m_DisattivaEvento = False

        AggiornaLingua(False)
    End Sub

#Region " Assegnamento Controlli "
    ''' <summary>
    ''' Gives every numeric field its quantity and turns rounding off. Counts and alfa/beta are
    ''' dimensionless; diameters, spacings, widths and depths are lengths. Bar and stirrup diameters
    ''' use the fixed unit index 2. Spacing, bw and d instead take the index that g_dp.UnitaMisura
    ''' reports for lengths, so only they follow the project's length unit. CtrAggiorna is called
    ''' last, once every field is configured.
    ''' </summary>
    Private Sub CtrImposta()
        c_anccos_arm_a_nb0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_nb0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_a_nb1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_nb1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_a_db0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_db0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        ' Passed directly rather than read from g_dp.UnitaMisura, so this diameter keeps its unit
        ' when the project's length unit changes; the other three diameter fields do the same.
        c_anccos_arm_a_db0.NumIndiceUnita = 2
        c_anccos_arm_a_db1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_db1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_a_db1.NumIndiceUnita = 2
        c_anccos_arm_a_alfa.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_alfa.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_a_beta.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_a_beta.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_nb0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_nb0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_nb1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Adimensionale, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_nb1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_ps0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_ps0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        ' Spacing follows the project's configured length unit; the same lookup is used for ps1,
        ' bw0, bw1, d0 and d1.
        c_anccos_arm_b_ps0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)
        c_anccos_arm_b_ps1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_ps1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_ps1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)
        c_anccos_arm_b_ds0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_ds0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_ds0.NumIndiceUnita = 2
        c_anccos_arm_b_ds1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_ds1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_ds1.NumIndiceUnita = 2
        c_anccos_arm_b_bw0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_bw0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_bw0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)
        c_anccos_arm_b_bw1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_bw1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_bw1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)
        c_anccos_arm_b_d0.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_d0.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_d0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)
        c_anccos_arm_b_d1.NumGrandezza = New MideVan.UMisGrandezza("", MideVan.UMis.Dimensione.Lunghezza, MideVan.UMis.TipoDimensione.Nessuno, 1.0)
        c_anccos_arm_b_d1.NumOpzioni.Arrotondamento = MideVan.UMis.OpzTestoNumero.MetodoArrotondamento.Nessuno
        c_anccos_arm_b_d1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(MideVan.UMisConvenzioni.Tipologia.Lunghezza)

        CtrAggiorna()

    End Sub

    ''' <summary>
    ''' First copies every global into its control, then sets the enabled states. Callers run it
    ''' with m_DisattivaEvento True, so the Checked and NumValore assignments here do not fire
    ''' handlers that would write the same values back. Values are loaded even when the groups end
    ''' up disabled, so the stored settings stay visible.
    ''' </summary>
    Private Sub CtrAggiorna()

        c_anccos.Checked = fe_armF_anccos_si

        c_anccos_arm_a.Checked = fe_armF_anccos_arm_a_si

        c_anccos_arm_a_nb0.NumValore = fe_armF_anccos_arm_a_nb0
        c_anccos_arm_a_db0.NumValore = fe_armF_anccos_arm_a_db0
        c_anccos_arm_a_nb1.NumValore = fe_armF_anccos_arm_a_nb1
        c_anccos_arm_a_db1.NumValore = fe_armF_anccos_arm_a_db1

        c_anccos_arm_a_alfa_ok.Checked = fe_armF_anccos_arm_a_alfa_si
        c_anccos_arm_a_alfa.NumValore = fe_armF_anccos_arm_a_alfa
        c_anccos_arm_a_beta_ok.Checked = fe_armF_anccos_arm_a_beta_si
        c_anccos_arm_a_beta.NumValore = fe_armF_anccos_arm_a_beta

        c_anccos_arm_b.Checked = fe_armF_anccos_arm_b_si

        c_anccos_arm_b_nb0.NumValore = fe_armF_anccos_arm_b_nb0
        c_anccos_arm_b_ps0.NumValore = fe_armF_anccos_arm_b_ps0
        c_anccos_arm_b_ds0.NumValore = fe_armF_anccos_arm_b_ds0
        c_anccos_arm_b_bw0.NumValore = fe_armF_anccos_arm_b_bw0
        c_anccos_arm_b_d0.NumValore = fe_armF_anccos_arm_b_d0

        c_anccos_arm_b_nb1.NumValore = fe_armF_anccos_arm_b_nb1
        c_anccos_arm_b_ps1.NumValore = fe_armF_anccos_arm_b_ps1
        c_anccos_arm_b_ds1.NumValore = fe_armF_anccos_arm_b_ds1
        c_anccos_arm_b_bw1.NumValore = fe_armF_anccos_arm_b_bw1
        c_anccos_arm_b_d1.NumValore = fe_armF_anccos_arm_b_d1

        ' For any wall type other than Tipo_Muro.a_ca the whole feature is locked: every check box
        ' and both panels are disabled, whatever the stored flags say. The early exit skips the
        ' cascade below.
        If ESG1_tipo <> Tipo_Muro.a_ca Then
            c_anccos.Enabled = False

            c_anccos_arm_a.Enabled = False
            c_anccos_arm_b.Enabled = False
            Panel1.Enabled = False
            Panel13.Enabled = False
            Exit Sub
        End If


        ' Cascade of enables. The main switch gates both sub-options, and each sub-option gates
        ' its own panel. For example, with c_anccos on, option a on and alfa off: Panel1 is
        ' enabled, but the alfa field and Panel4 are disabled, while beta depends on its own flag.
        If c_anccos.Checked = False Then
            c_anccos_arm_a.Enabled = False
            c_anccos_arm_b.Enabled = False
            Panel1.Enabled = False
            Panel13.Enabled = False
            Exit Sub
        Else
            c_anccos_arm_a.Enabled = True

            If c_anccos_arm_a.Checked = False Then
                Panel1.Enabled = False
            Else
                Panel1.Enabled = True
                ' Alfa and beta are only recomputed while option a is on. When it is off they keep
                ' their last state, but Panel1 as a whole is disabled.
                c_anccos_arm_a_alfa.Enabled = c_anccos_arm_a_alfa_ok.Checked
                Panel4.Enabled = c_anccos_arm_a_alfa_ok.Checked
                c_anccos_arm_a_beta.Enabled = c_anccos_arm_a_beta_ok.Checked
                Panel5.Enabled = c_anccos_arm_a_beta_ok.Checked
            End If

            c_anccos_arm_b.Enabled = True

            If c_anccos_arm_b.Checked = False Then
                Panel13.Enabled = False
            Else
                Panel13.Enabled = True
            End If
        End If

    End Sub

#End Region

#Region " Gestione tetto armature fissaggio "

    ''' <summary>
    ''' The global is written before CtrAggiorna runs because CtrAggiorna reloads every control from
    ''' the globals. Storing it afterwards would reload the old flag and flip the check box back.
    ''' The flag stays raised for the whole refresh.
    ''' </summary>
    Private Sub c_anccos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_si = c_anccos.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
#End Region

#Region " Gestione carico armatura longitudinale "

    ''' <summary>
    ''' Same pattern as the main switch: store the flag, then refresh enables so Panel1 follows it.
    ''' </summary>
    Private Sub c_anccos_arm_a_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_si = c_anccos_arm_a.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Refuses counts that are not positive or that round to zero. Math.Round rounds halves to
    ''' even, so 0.5 rounds to 0 and is refused, while 0.6 rounds to 1 and is accepted. Refusing the
    ''' entry here keeps the Changed handler from ever storing a zero count.
    ''' </summary>
    Private Sub c_anccos_arm_a_nb0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_nb0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        ' The first test catches zero and negatives directly; the second catches small positive
        ' fractions below one half.
        If e.ValoreNuovo <= 0 OrElse Math.Round(e.ValoreNuovo) <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Runs only for values the Changing handler accepted, so the stored count is at least 1.
    ''' </summary>
    Private Sub c_anccos_arm_a_nb0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_nb0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        ' CInt rounds to the nearest integer, with halves going to the even one: 2.5 is stored as
        ' 2 and 3.5 as 4. The count field has no rounding set, so fractional entries arrive here.
        ' A value of 0.4 is refused, since it would be stored as 0. The other three count fields
        ' behave the same way.
        fe_armF_anccos_arm_a_nb0 = CInt(c_anccos_arm_a_nb0.NumValore)
    End Sub

    ''' <summary>
    ''' Second count field of option a; same refusal rule as nb0.
    ''' </summary>
    Private Sub c_anccos_arm_a_nb1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_nb1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 OrElse Math.Round(e.ValoreNuovo) <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stores the second count as an integer, with the same rounding as nb0.
    ''' </summary>
    Private Sub c_anccos_arm_a_nb1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_nb1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_nb1 = CInt(c_anccos_arm_a_nb1.NumValore)
    End Sub

    ''' <summary>
    ''' Diameters must be strictly positive. Fractions are allowed and are stored unrounded, unlike
    ''' the counts.
    ''' </summary>
    Private Sub c_anccos_arm_a_db0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_db0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored as the raw NumValore, with no integer conversion.
    ''' </summary>
    Private Sub c_anccos_arm_a_db0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_db0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_db0 = c_anccos_arm_a_db0.NumValore
    End Sub

    ''' <summary>
    ''' Same strictly-positive rule as db0, for the second diameter field.
    ''' </summary>
    Private Sub c_anccos_arm_a_db1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_db1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored as the raw value, like db0.
    ''' </summary>
    Private Sub c_anccos_arm_a_db1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_db1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_db1 = c_anccos_arm_a_db1.NumValore
    End Sub

    ''' <summary>
    ''' Toggling the alfa flag goes through CtrAggiorna so the alfa field and Panel4 are enabled or
    ''' disabled to match.
    ''' </summary>
    Private Sub c_anccos_arm_a_alfa_ok_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_alfa_ok.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_alfa_si = c_anccos_arm_a_alfa_ok.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Only negative values are refused, so 0 is accepted here, unlike the length and count fields;
    ''' -0.1 is refused.
    ''' </summary>
    Private Sub c_anccos_arm_a_alfa_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_alfa.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo < 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored whether or not the alfa flag is on, so the value survives while the field is
    ''' disabled.
    ''' </summary>
    Private Sub c_anccos_arm_a_alfa_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_alfa.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_alfa = c_anccos_arm_a_alfa.NumValore
    End Sub

    ''' <summary>
    ''' Mirrors the alfa flag handler: store first, then refresh the beta field and Panel5.
    ''' </summary>
    Private Sub c_anccos_arm_a_beta_ok_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_beta_ok.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_beta_si = c_anccos_arm_a_beta_ok.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub
    ''' <summary>
    ''' Same non-negative rule as alfa: zero is allowed, negatives are not.
    ''' </summary>
    Private Sub c_anccos_arm_a_beta_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_a_beta.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo < 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored regardless of the beta flag, like alfa.
    ''' </summary>
    Private Sub c_anccos_arm_a_beta_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_a_beta.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_a_beta = c_anccos_arm_a_beta.NumValore
    End Sub

#End Region

#Region " Gestione taglio staffature "

    ''' <summary>
    ''' Same store-then-refresh pattern; CtrAggiorna enables Panel13 only when both this flag and
    ''' the main switch are on.
    ''' </summary>
    Private Sub c_anccos_arm_b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b.CheckedChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_si = c_anccos_arm_b.Checked
        m_DisattivaEvento = True
        CtrAggiorna()
        m_DisattivaEvento = False
    End Sub

    ''' <summary>
    ''' Leg count for option b; same rule as the option-a counts, so 0.5 is refused and 1.5 is
    ''' accepted (it rounds to 2).
    ''' </summary>
    Private Sub c_anccos_arm_b_nb0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_nb0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 OrElse Math.Round(e.ValoreNuovo) <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored as an integer via CInt, like the other counts.
    ''' </summary>
    Private Sub c_anccos_arm_b_nb0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_nb0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_nb0 = CInt(c_anccos_arm_b_nb0.NumValore)
    End Sub

    ''' <summary>
    ''' Second leg-count field; same refusal rule as nb0.
    ''' </summary>
    Private Sub c_anccos_arm_b_nb1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_nb1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 OrElse Math.Round(e.ValoreNuovo) <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored as an integer via CInt.
    ''' </summary>
    Private Sub c_anccos_arm_b_nb1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_nb1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_nb1 = CInt(c_anccos_arm_b_nb1.NumValore)
    End Sub

    ''' <summary>
    ''' Stirrup spacing must be strictly positive; zero is refused. The value is in the project
    ''' length unit chosen in CtrImposta.
    ''' </summary>
    Private Sub c_anccos_arm_b_ps0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_ps0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_ps0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_ps0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_ps0 = c_anccos_arm_b_ps0.NumValore
    End Sub

    ''' <summary>
    ''' Same strictly-positive rule as ps0.
    ''' </summary>
    Private Sub c_anccos_arm_b_ps1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_ps1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_ps1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_ps1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_ps1 = c_anccos_arm_b_ps1.NumValore
    End Sub

    ''' <summary>
    ''' Stirrup diameter, strictly positive; it uses the fixed unit index set in CtrImposta.
    ''' </summary>
    Private Sub c_anccos_arm_b_ds0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_ds0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_ds0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_ds0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_ds0 = c_anccos_arm_b_ds0.NumValore
    End Sub

    ''' <summary>
    ''' Same strictly-positive rule as ds0.
    ''' </summary>
    Private Sub c_anccos_arm_b_ds1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_ds1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_ds1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_ds1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_ds1 = c_anccos_arm_b_ds1.NumValore
    End Sub

    ''' <summary>
    ''' Width bw must be strictly positive.
    ''' </summary>
    Private Sub c_anccos_arm_b_bw0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_bw0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_bw0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_bw0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_bw0 = c_anccos_arm_b_bw0.NumValore
    End Sub
    ''' <summary>
    ''' Same strictly-positive rule as bw0.
    ''' </summary>
    Private Sub c_anccos_arm_b_bw1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_bw1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_bw1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_bw1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_bw1 = c_anccos_arm_b_bw1.NumValore
    End Sub

    ''' <summary>
    ''' Depth d must be strictly positive.
    ''' </summary>
    Private Sub c_anccos_arm_b_d0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_d0.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_d0_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_d0.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_d0 = c_anccos_arm_b_d0.NumValore
    End Sub
    ''' <summary>
    ''' Same strictly-positive rule as d0.
    ''' </summary>
    Private Sub c_anccos_arm_b_d1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As MideVan.CtrNumero.ISNumTextChangingEventArgs) Handles c_anccos_arm_b_d1.ISNumTextChanging
        If m_DisattivaEvento Then
            Exit Sub
        End If
        If e.ValoreNuovo <= 0 Then
            ' non consentito
            e.ConsentiModifica = False
        Else
            e.ConsentiModifica = True
        End If
    End Sub
    ''' <summary>
    ''' Stored unrounded.
    ''' </summary>
    Private Sub c_anccos_arm_b_d1_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anccos_arm_b_d1.ISNumTextChanged
        If m_DisattivaEvento Then
            Exit Sub
        End If

        fe_armF_anccos_arm_b_d1 = c_anccos_arm_b_d1.NumValore
    End Sub

#End Region

#Region " gestione OK "


    ''' <summary>
    ''' No values are copied here because each accepted edit already reached its global. The button
    ''' only reports OK to the caller and closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
#End Region

End Class
