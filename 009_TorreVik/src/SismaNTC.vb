' Edits the program's seismic input in a dialog and keeps the module-level SSM1_/SSm1_ variables
' in step with its controls. CaricaDati copies those variables into the controls with m_eventoff
' raised, so the change handlers cannot write half-loaded values back. It then calls ConfermaDati
' once to store and recompute everything. After loading, nearly every control change calls
' ConfermaDati, so the shared variables follow the form while it is open, not only when OK is
' pressed. Two numbers steer ConfermaDati: SSm1_b_manI (1 computed beta, 2 typed beta) and
' SSm1_k_manI (1 computed kh and kv, 2 computed kh only, 3 typed values). The radio buttons set
' these through ControllaRBeta and ControllaRB.
Imports MideVan

Public Class SismaNTC
    ''' <summary>
    ''' While True, ConfermaDati returns at once. CaricaDati raises it during loading so that
    ''' handlers fired by filling the controls do not copy partly loaded contents into the shared
    ''' variables. The field is public, so other code can suppress the write-back in the same way.
    ''' </summary>
    Public m_eventoff As Boolean = False

#Region "inizializzazione"
    Public Sub New()
        ' chiamata necessaria per il designer
        InitializeComponent()

        ' Runs after InitializeComponent has created the controls. Passing False below leaves the
        ' designer texts in place for any language code other than en and fr.
        WGui.ScalaFontDpi(Me, 96)
        ' Aggiungere le eventuali istruzioni nell'inizializzazione dopo la chiamata a InitializeComponent()
        AggiornaLingua(False)
    End Sub
    ''' <summary>
    ''' Matches g_dp.CodiceLingua without regard to case, so "EN" and "Fr" also match. Any other
    ''' code loads the Italian texts only when forza is True; otherwise the current texts stay.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            AggiornaLinguaEn()
        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            AggiornaLinguaFr()
        ElseIf (forza = True) Then
            AggiornaLinguaIt()
        End If
    End Sub

    ''' <summary>
    ''' Combo items are replaced by index, so cb_catsot must already hold at least five items and
    ''' cb_cattop at least four, or the assignment throws. Item positions must match the
    ''' SelectedIndex values stored in SSM1_CatSott and SSM1_CatTopo.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        cb_catsot.Items.Item(0) = "cat. sottosuolo A"
        cb_catsot.Items.Item(1) = "cat. sottosuolo B"
        cb_catsot.Items.Item(2) = "cat. sottosuolo C"
        cb_catsot.Items.Item(3) = "cat. sottosuolo D"
        cb_catsot.Items.Item(4) = "cat. sottosuolo E"

        cb_cattop.Items.Item(0) = "categoria T1"
        cb_cattop.Items.Item(1) = "categoria T2"
        cb_cattop.Items.Item(2) = "categoria T3"
        cb_cattop.Items.Item(3) = "categoria T4"

        Label1.Text = "Cat. Topografica = "
        Label2.Text = "Cat. Sottosuolo = "
        Label3.Text = "(categoria topografica (Tab. 3.2.IV))"
        Label4.Text = "(categoria di sottosuolo (Tab. 3.2.II))"

        Label19.Text = "Fo ="
        Label5.Text = "(valore max del fattore di amplif. dello spettro di accelerazione orizzontale (3.2))"
        Label6.Text = "(accelerazione orizzontale massima al sito"
        Label7.Text = "ag ="
        Label22.Text = "Tipo di SLU ="
        Label21.Text = "Classe d'uso ="
        Label20.Text = "Vita nominale ="
        Label18.Text = "Località ="
        Label9.Text = "(3.2))"
        Label8.Text = "[m/s^2]"
        Button2.Text = "C.S.LL.PP."
        Button5.Text = "   da DW"
        Button4.Text = "automatico"
        Button25.Text = "?"
        Label14.Text = "kv ="
        Label15.Text = "kh ="
        btn_datiGen_annulla.Text = "     Annulla"
        Button1.Text = "      Conferma"
        Cb_sisma_si.Text = "attiva Sisma"
        Label12.Text = "(Rif.: Decreto Ministeriale 17/01/2018 )"
        Label13.Text = "(reimposta" + vbNewLine + "il default)"
        rbeta_1.Text = "beta calcolati (7.11.4 e 7.11.6.2)"
        rbeta_2.Text = "beta ""manuali"""
        rb_1.Text = "kh e kv calcolati"
        rb_2.Text = "kh e kv ""manuali"""
        Label16.Text = "beta ="

        Label11.Text = "(pendio)"
        Label10.Text = "(muro)"

        Label26.Text = "(ribaltamento)"
        Label27.Text = "(ribaltamento)"

        rb_3.Text = "solo kh calcolato (kv = 0)"

        Me.Text = "Sisma - Metodo NTC 18 per il calcolo della forza sismica"
    End Sub
    ''' <summary>
    ''' Writes the same controls and item positions as AggiornaLinguaIt with English wording. An
    ''' item or label added here has to be added at the same index in the other two language
    ''' methods.
    ''' </summary>
    Private Sub AggiornaLinguaEn()

        cb_catsot.Items.Item(0) = "ground type A"
        cb_catsot.Items.Item(1) = "ground type B"
        cb_catsot.Items.Item(2) = "ground type C"
        cb_catsot.Items.Item(3) = "ground type D"
        cb_catsot.Items.Item(4) = "ground type E"

        cb_cattop.Items.Item(0) = "category T1"
        cb_cattop.Items.Item(1) = "category T2"
        cb_cattop.Items.Item(2) = "category T3"
        cb_cattop.Items.Item(3) = "category T4"

        Label1.Text = "Topography = "
        Label2.Text = "Ground Type = "
        Label3.Text = "(topography (Tab. 3.2.IV))"
        Label4.Text = "(ground type (Tab. 3.2.II))"

        Label19.Text = "Fo ="
        Label5.Text = "(max value of horizontal spectrum amplif. factor on groundtype A (3.2))"
        Label6.Text = "(peak ground acceleration"
        Label7.Text = "ag ="
        Label22.Text = "Type of SLU ="
        Label21.Text = "Importance Cl. ="
        Label20.Text = "Service life ="
        Label18.Text = "Seismic zone ="
        Label9.Text = "(3.2))"
        Label8.Text = "[m/s^2]"
        Button2.Text = "C.S.LL.PP."
        Button5.Text = "   from DW"
        Button4.Text = "automatic"
        Button25.Text = "?"
        Label14.Text = "kv ="
        Label15.Text = "kh ="
        btn_datiGen_annulla.Text = "     Cancel"
        Button1.Text = "      OK"
        Cb_sisma_si.Text = "activate Seismic actions"
        Label12.Text = "(Ref.: Decreto Ministeriale 17/01/2018 )"
        Label13.Text = "(restore" + vbNewLine + "default)"
        rbeta_1.Text = "beta computed (7.11.4 e 7.11.6.2)"
        rbeta_2.Text = "beta ""custom"""
        rb_1.Text = "kh e kv computed"
        rb_2.Text = "kh e kv ""custom"""
        Label16.Text = "beta ="

        Label11.Text = "(slope)"
        Label10.Text = "(wall)"

        Label26.Text = "(overturning)"
        Label27.Text = "(overturning)"

        rb_3.Text = "only kh computed (kv = 0)"

        Me.Text = "Earthquake - seismic actions evaluated according to NTC 18"
    End Sub
    ''' <summary>
    ''' Mirrors the Italian and English methods index for index. Some button captions reuse the
    ''' English words.
    ''' </summary>
    Private Sub AggiornaLinguaFr()

        cb_catsot.Items.Item(0) = "classe de sol A"
        cb_catsot.Items.Item(1) = "classe de sol B"
        cb_catsot.Items.Item(2) = "classe de sol C"
        cb_catsot.Items.Item(3) = "classe de sol D"
        cb_catsot.Items.Item(4) = "classe de sol E"

        cb_cattop.Items.Item(0) = "amplification topographique T1"
        cb_cattop.Items.Item(1) = "amplification topographique T2"
        cb_cattop.Items.Item(2) = "amplification topographique T3"
        cb_cattop.Items.Item(3) = "amplification topographique T4"

        Label1.Text = "Topographie = "
        Label2.Text = "Type de sol = "
        Label3.Text = "(topographie (Tab. 3.2.IV))"
        Label4.Text = "(type de sol (Tab. 3.2.II))"

        Label19.Text = "Fo ="
        Label5.Text = "(valeur max du facteur d'amplification du spectre horizontal au solde type A (3.2))"
        Label6.Text = "(accélération maximale du sol"
        Label7.Text = "ag ="
        Label22.Text = "Type d' ELU ="
        Label21.Text = "Cat. d'import. ="
        Label20.Text = "Durée d'util. ="
        Label18.Text = "Zone de sism. ="
        Label9.Text = "(3.2))"
        Label8.Text = "[m/s^2]"
        Button2.Text = "C.S.LL.PP."
        Button5.Text = "   de DW"
        Button4.Text = "automatic"
        Button25.Text = "?"
        Label14.Text = "kv ="
        Label15.Text = "kh ="
        btn_datiGen_annulla.Text = "     Cancel"
        Button1.Text = "      OK"
        Cb_sisma_si.Text = "activer les Actions Sismiques"
        Label12.Text = "(Ref.: Decreto Ministeriale 17/01/2018 )"
        Label13.Text = "(réinitialiser)"
        rbeta_1.Text = "beta calculé (7.11.4 e 7.11.6.2)"
        rbeta_2.Text = "beta ""personnalisé"""
        rb_1.Text = "kh et kv calculé"
        rb_2.Text = "kh et kv ""personnalisé"""
        Label16.Text = "beta ="

        Label11.Text = "(pente)"
        Label10.Text = "(mur)"

        Label26.Text = "(renversement)"
        Label27.Text = "(renversement)"

        rb_3.Text = "seulement kh calculé (kv = 0)"

        Me.Text = "Séisme -  actions sismiques évaluées selon NTC 18"
    End Sub

#End Region

#Region "gestione pannello dati Sisma"
    ''' <summary>
    ''' Panel4 always follows the checkbox. Panel1 and Panel3 follow it only in the computed modes 1
    ''' and 2; in typed mode 3 they stay disabled, as ControllaRB and Sisma_Load leave them. No
    ''' ConfermaDati call is made here, so SSM1_Si changes only at the next ConfermaDati, for
    ''' example on OK.
    ''' </summary>
    Private Sub Cb_sisma_si_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cb_sisma_si.CheckedChanged
        If SSm1_k_manI = 1 Or SSm1_k_manI = 2 Then
            Panel1.Enabled = Cb_sisma_si.Checked
            Panel3.Enabled = Cb_sisma_si.Checked
        End If
        Panel4.Enabled = Cb_sisma_si.Checked
    End Sub
    ''' <summary>
    ''' Beta and k values are shown rounded to 4 decimals, so 0.123456 appears as 0.1235. The
    ''' closing ConfermaDati reads the fields back. In the typed modes the rounded value therefore
    ''' replaces the stored one.
    ''' </summary>
    Private Sub CaricaDati()
        ' Raised before any control is touched. A SelectedIndex assignment below throws if a
        ' stored category lies outside the combo's range (other than -1). In that case the flag
        ' would stay raised.
        m_eventoff = True

        Cb_sisma_si.Checked = SSM1_Si

        cb_cattop.SelectedIndex = SSM1_CatTopo
        cb_catsot.SelectedIndex = SSM1_CatSott

        c_fov.NumValore = SSM1_Fov
        c_agv.NumValore = SSM1_agv

        c_fod.NumValore = SSM1_Fod
        c_agd.NumValore = SSM1_agd

        ' The descriptions are loaded after the ag and Fo fields because those fields' change
        ' handlers clear these five texts. In the reverse order, the loaded descriptions would be
        ' wiped whenever those handlers fire.
        c_desloc.Text = SSM1_desloc
        c_desvno.Text = SSM1_desvno
        c_descus.Text = SSM1_descus
        c_desslu.Text = SSM1_desslu
        c_dessle.Text = SSM1_dessle

        c_betaMv.NumValore = Math.Round(SSm1_bmv, 4)
        c_betaMd.NumValore = Math.Round(SSm1_bmd, 4)
        c_betaRv.NumValore = Math.Round(SSm1_brv, 4)
        c_betaSv.NumValore = Math.Round(SSm1_bsv, 4)
        c_betaSd.NumValore = Math.Round(SSm1_bsd, 4)

        c_khv.NumValore = Math.Round(SSm1_khv, 4)
        c_kvv.NumValore = Math.Round(SSm1_kvv, 4)
        c_khd.NumValore = Math.Round(SSm1_khd, 4)
        c_kvd.NumValore = Math.Round(SSm1_kvd, 4)

        c_khv_ri.NumValore = Math.Round(SSm1_khv_ri, 4)
        c_kvv_ri.NumValore = Math.Round(SSm1_kvv_ri, 4)

        c_khv_sg.NumValore = Math.Round(SSm1_khv_sg, 4)
        c_kvv_sg.NumValore = Math.Round(SSm1_kvv_sg, 4)
        c_khd_sg.NumValore = Math.Round(SSm1_khd_sg, 4)
        c_kvd_sg.NumValore = Math.Round(SSm1_kvd_sg, 4)

        ' Lowered before ConfermaDati so that the call actually stores and recomputes instead of
        ' returning early.
        m_eventoff = False
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' The checkbox, categories, descriptions, ag and Fo are stored first, before CalcolaBetamBetas
    ''' or CalcolaKhKv is called. The mode numbers then decide, separately for beta and for k,
    ''' whether the fields are written from the variables or the variables from the fields.
    ''' </summary>
    Private Sub ConfermaDati()
        If m_eventoff Then
            Exit Sub
        End If

        SSM1_Si = Cb_sisma_si.Checked

        SSM1_CatTopo = cb_cattop.SelectedIndex
        SSM1_CatSott = cb_catsot.SelectedIndex

        SSM1_desloc = c_desloc.Text
        SSM1_desvno = c_desvno.Text
        SSM1_descus = c_descus.Text
        SSM1_desslu = c_desslu.Text
        SSM1_dessle = c_dessle.Text

        SSM1_Fov = c_fov.NumValore
        SSM1_agv = c_agv.NumValore

        SSM1_Fod = c_fod.NumValore
        SSM1_agd = c_agd.NumValore

        ' In mode 1, beta comes from CalcolaBetamBetas and is pushed, rounded to 4 decimals, into
        ' the fields that ControllaRBeta(1) disabled. Any other value of SSm1_b_manI takes beta
        ' from the fields as typed.
        If SSm1_b_manI = 1 Then

            CalcolaBetamBetas()
            c_betaMv.NumValore = Math.Round(SSm1_bmv, 4)
            c_betaMd.NumValore = Math.Round(SSm1_bmd, 4)
            c_betaRv.NumValore = Math.Round(SSm1_brv, 4)
            c_betaSv.NumValore = Math.Round(SSm1_bsv, 4)
            c_betaSd.NumValore = Math.Round(SSm1_bsd, 4)

        Else
            SSm1_bmv = c_betaMv.NumValore
            SSm1_bmd = c_betaMd.NumValore
            SSm1_brv = c_betaRv.NumValore
            SSm1_bsv = c_betaSv.NumValore
            SSm1_bsd = c_betaSd.NumValore

        End If

        ' Modes 1 and 2 both call CalcolaKhKv. In mode 2, ControllaRB has zeroed the kv fields
        ' beforehand, but the fields shown afterwards hold whatever CalcolaKhKv left in the shared
        ' variables. Mode 3 copies the typed fields. Any other value of SSm1_k_manI leaves both
        ' the k variables and the k fields untouched.
        If SSm1_k_manI = 1 Or SSm1_k_manI = 2 Then

            CalcolaKhKv()
            c_khv.NumValore = Math.Round(SSm1_khv, 4)
            c_kvv.NumValore = Math.Round(SSm1_kvv, 4)
            c_khd.NumValore = Math.Round(SSm1_khd, 4)
            c_kvd.NumValore = Math.Round(SSm1_kvd, 4)

            c_khv_ri.NumValore = Math.Round(SSm1_khv_ri, 4)
            c_kvv_ri.NumValore = Math.Round(SSm1_kvv_ri, 4)

            c_khv_sg.NumValore = Math.Round(SSm1_khv_sg, 4)
            c_kvv_sg.NumValore = Math.Round(SSm1_kvv_sg, 4)
            c_khd_sg.NumValore = Math.Round(SSm1_khd_sg, 4)
            c_kvd_sg.NumValore = Math.Round(SSm1_kvd_sg, 4)

        ElseIf SSm1_k_manI = 3 Then

            SSm1_khv = c_khv.NumValore
            SSm1_kvv = c_kvv.NumValore
            SSm1_khd = c_khd.NumValore
            SSm1_kvd = c_kvd.NumValore

            SSm1_khv_ri = c_khv_ri.NumValore
            SSm1_kvv_ri = c_kvv_ri.NumValore

            SSm1_khv_sg = c_khv_sg.NumValore
            SSm1_kvv_sg = c_kvv_sg.NumValore
            SSm1_khd_sg = c_khd_sg.NumValore
            SSm1_kvd_sg = c_kvd_sg.NumValore
        End If
    End Sub
#End Region

#Region "bottoni e cambi di dati Sisma"
    ''' <summary>
    ''' CaricaDati runs first so the fields hold the stored values before the radio buttons are set.
    ''' Setting a button fires CheckedChanged only when its state really changes, and that handler
    ''' sets the mode number and field enabling. Panel state is set last so it overrides whatever
    ''' ControllaRB enabled.
    ''' </summary>
    Private Sub Sisma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CaricaDati()

        If SSm1_b_manI = 1 Then
            rbeta_1.Checked = True
            rbeta_2.Checked = False

            ' Redisplays the computed beta that ConfermaDati produced during CaricaDati.
            ' ControllaRBeta(1) itself writes no values into the fields.
            c_betaMv.NumValore = Math.Round(SSm1_bmv, 4)
            c_betaMd.NumValore = Math.Round(SSm1_bmd, 4)
            c_betaRv.NumValore = Math.Round(SSm1_brv, 4)
            c_betaSv.NumValore = Math.Round(SSm1_bsv, 4)
            c_betaSd.NumValore = Math.Round(SSm1_bsd, 4)

        ElseIf SSm1_b_manI = 2 Then
            rbeta_1.Checked = False
            rbeta_2.Checked = True
        End If

        If SSm1_k_manI = 1 Then
            rb_1.Checked = True
            rb_2.Checked = False
            rb_3.Checked = False
        ElseIf SSm1_k_manI = 3 Then
            rb_1.Checked = False
            rb_2.Checked = True
            rb_3.Checked = False

            ' Shown unrounded here. Because CaricaDati's ConfermaDati already copied the rounded
            ' fields into these variables in mode 3, both displays agree.
            c_khv.NumValore = SSm1_khv
            c_kvv.NumValore = SSm1_kvv
            c_khd.NumValore = SSm1_khd
            c_kvd.NumValore = SSm1_kvd

            c_khv_ri.NumValore = SSm1_khv_ri
            c_kvv_ri.NumValore = SSm1_kvv_ri

            c_khv_sg.NumValore = SSm1_khv_sg
            c_kvv_sg.NumValore = SSm1_kvv_sg
            c_khd_sg.NumValore = SSm1_khd_sg
            c_kvd_sg.NumValore = SSm1_kvd_sg

        ElseIf SSm1_k_manI = 2 Then
            rb_1.Checked = False
            rb_2.Checked = False
            rb_3.Checked = True
        End If

        ' With seismic actions off, all three panels are disabled. With them on, Panel1 and Panel3
        ' are enabled only in modes 1 and 2, and Panel4 is left as it was.
        If Cb_sisma_si.Checked = False Then
            Panel1.Enabled = Cb_sisma_si.Checked
            Panel3.Enabled = Cb_sisma_si.Checked
            Panel4.Enabled = Cb_sisma_si.Checked
        Else
            If SSm1_k_manI = 2 Or SSm1_k_manI = 1 Then
                Panel1.Enabled = True
                Panel3.Enabled = True
            Else
                Panel1.Enabled = False
                Panel3.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' One last ConfermaDati stores the state at the moment of closing before the caller receives
    ''' OK.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ConfermaDati()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without a final ConfermaDati. Values that the change handlers have already written
    ''' stay in the shared variables.
    ''' </summary>
    Private Sub btn_datiGen_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_datiGen_annulla.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' dr starts as Cancel, so nothing changes unless the user answers OK. Every assignment below
    ''' fires its own handler and therefore ConfermaDati.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dr As DialogResult = Windows.Forms.DialogResult.Cancel
        If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
            dr = MessageBox.Show("Set the default values?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
            dr = MessageBox.Show("Définir les valeurs par défaut?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)

        Else
            dr = MessageBox.Show("Impostare i valori di default?", g_dp.TitoloProg, MessageBoxButtons.OKCancel, MessageBoxIcon.Question)
        End If

        If dr = Windows.Forms.DialogResult.OK Then

            ' Index 0 is the first item of each combo, as laid out by the language methods.
            cb_cattop.SelectedIndex = 0
            cb_catsot.SelectedIndex = 0

            c_desloc.Text = String.Empty
            c_desvno.Text = String.Empty
            c_descus.Text = String.Empty
            c_desslu.Text = String.Empty
            c_dessle.Text = String.Empty

            c_fov.NumValore = 2.46
            c_agv.NumValore = 1.33

            c_fod.NumValore = 2.428
            c_agd.NumValore = 0.517

            ' Checking rb_1 runs ControllaRB(1), which sets computed mode 1, enables Panel1 and
            ' Panel3, and recomputes. The beta mode is not reset. If rb_1 is already checked, no
            ' event fires, but the numeric handlers above have already called ConfermaDati.
            rb_1.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Each description edit stores all fields through ConfermaDati. The text is taken as typed,
    ''' with no check of its content.
    ''' </summary>
    Private Sub c_desloc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_desloc.TextChanged
        ConfermaDati()
    End Sub
    Private Sub c_desvno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_desvno.TextChanged
        ConfermaDati()
    End Sub
    Private Sub c_descus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_descus.TextChanged
        ConfermaDati()
    End Sub
    Private Sub c_desslu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_desslu.TextChanged
        ConfermaDati()
    End Sub
    Private Sub c_dessle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dessle.TextChanged
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' The five descriptions are filled only together with imported ag and Fo values, so a manual
    ''' change here clears them. Each cleared field fires its own TextChanged, and the ConfermaDati
    ''' calls it triggers already see the new ag.
    ''' </summary>
    Private Sub c_agv_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_agv.ISNumTextChanged
        c_desloc.Text = String.Empty
        c_desvno.Text = String.Empty
        c_descus.Text = String.Empty
        c_desslu.Text = String.Empty
        c_dessle.Text = String.Empty
        ConfermaDati()
    End Sub
    Private Sub c_fov_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fov.ISNumTextChanged
        c_desloc.Text = String.Empty
        c_desvno.Text = String.Empty
        c_descus.Text = String.Empty
        c_desslu.Text = String.Empty
        c_dessle.Text = String.Empty
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' The SLD-side fields follow the same rule as c_agv and c_fov.
    ''' </summary>
    Private Sub c_agd_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_agd.ISNumTextChanged
        c_desloc.Text = String.Empty
        c_desvno.Text = String.Empty
        c_descus.Text = String.Empty
        c_desslu.Text = String.Empty
        c_dessle.Text = String.Empty
        ConfermaDati()
    End Sub
    Private Sub c_fod_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fod.ISNumTextChanged
        c_desloc.Text = String.Empty
        c_desvno.Text = String.Empty
        c_descus.Text = String.Empty
        c_desslu.Text = String.Empty
        c_dessle.Text = String.Empty
        ConfermaDati()
    End Sub
    Private Sub c_dfi_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConfermaDati()
    End Sub
    Private Sub c_us_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' A category change is stored at once and, in the computed modes, triggers a new calculation.
    ''' A SelectedIndex of -1 is stored as it is.
    ''' </summary>
    Private Sub cb_catsot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_catsot.SelectedIndexChanged
        ConfermaDati()
    End Sub
    Private Sub cb_cattop_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_cattop.SelectedIndexChanged
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' Starts the reference page with the shell's default handler. If starting it throws, a
    ''' localized error message is shown and the exception goes no further.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            System.Diagnostics.Process.Start("http://www.cslp.it/cslp/index.php?option=com_docman&task=doc_details&gid=3280&&Itemid=165")
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Problems opening the page.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Problèmes d'ouverture de la page.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Problemi con l'apertura della pagina.", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button gains its check and when it loses it. These handlers
    ''' pass their fixed index either way, so ControllaRBeta also runs for the button that loses the
    ''' check.
    ''' </summary>
    Private Sub rbeta_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbeta_1.CheckedChanged
        ControllaRBeta(1)
    End Sub
    Private Sub rbeta_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbeta_2.CheckedChanged
        ControllaRBeta(2)
    End Sub
    ''' <summary>
    ''' The indices map as follows: rb_1 gives ControllaRB(1) and mode 1, rb_2 gives ControllaRB(2)
    ''' and mode 3, and rb_3 gives ControllaRB(3) and mode 2. For rb_2 and rb_3, the radio index
    ''' differs from the stored SSm1_k_manI.
    ''' </summary>
    Private Sub rb_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_1.CheckedChanged
        ControllaRB(1)
    End Sub
    Private Sub rb_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_2.CheckedChanged
        ControllaRB(2)
    End Sub
    Private Sub rb_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_3.CheckedChanged
        ControllaRB(3)
    End Sub
    ''' <summary>
    ''' The shared variable is assigned directly, before ConfermaDati, so this assignment is not
    ''' guarded by m_eventoff. It runs whenever the field raises ISNumTextChanged.
    ''' </summary>
    Private Sub c_betaMv_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_betaMv.ISNumTextChanged
        SSm1_bmv = c_betaMv.NumValore
        ConfermaDati()
    End Sub
    Private Sub c_betaMd_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_betaMd.ISNumTextChanged
        SSm1_bmd = c_betaMd.NumValore
        ConfermaDati()
    End Sub
    Private Sub c_betaRv_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_betaRv.ISNumTextChanged
        SSm1_brv = c_betaRv.NumValore
        ConfermaDati()
    End Sub
    Private Sub c_betaSv_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_betaSv.ISNumTextChanged
        SSm1_bsv = c_betaSv.NumValore
        ConfermaDati()
    End Sub
    Private Sub c_betaSd_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_betaSd.ISNumTextChanged
        SSm1_bsd = c_betaSd.NumValore
        ConfermaDati()
    End Sub
    ''' <summary>
    ''' Index 1 locks the five beta fields, sets mode 1 and recomputes. Index 2 unlocks the fields,
    ''' shows the current beta rounded to 4 decimals and sets mode 2 without calling ConfermaDati.
    ''' Any other index does nothing.
    ''' </summary>
    Friend Sub ControllaRBeta(ByVal ind As Integer)
        Select Case ind
            Case 1
                c_betaMv.Enabled = False
                c_betaRv.Enabled = False
                c_betaSv.Enabled = False

                c_betaMd.Enabled = False
                c_betaSd.Enabled = False

                SSm1_b_manI = 1

                ConfermaDati()
            Case 2
                c_betaMv.Enabled = True
                c_betaRv.Enabled = True
                c_betaSv.Enabled = True

                c_betaMd.Enabled = True
                c_betaSd.Enabled = True

                ' Shows the last stored beta as the starting point for typing.
                c_betaMv.NumValore = Math.Round(SSm1_bmv, 4)
                c_betaMd.NumValore = Math.Round(SSm1_bmd, 4)
                c_betaRv.NumValore = Math.Round(SSm1_brv, 4)
                c_betaSv.NumValore = Math.Round(SSm1_bsv, 4)
                c_betaSd.NumValore = Math.Round(SSm1_bsd, 4)
                SSm1_b_manI = 2
        End Select
    End Sub
    ''' <summary>
    ''' Index 1 sets mode 1 and index 3 sets mode 2; both lock the ten k fields, enable Panel1 and
    ''' Panel3, and recompute. Index 2 unlocks the k fields, disables both panels, shows the stored
    ''' values and sets mode 3 without calling ConfermaDati. Any other index does nothing.
    ''' </summary>
    Friend Sub ControllaRB(ByVal ind As Integer)
        Select Case ind
            Case 1
                Panel1.Enabled = True
                Panel3.Enabled = True

                c_khv.Enabled = False
                c_kvv.Enabled = False
                c_khd.Enabled = False
                c_kvd.Enabled = False

                c_khv_ri.Enabled = False
                c_kvv_ri.Enabled = False

                c_khv_sg.Enabled = False
                c_kvv_sg.Enabled = False
                c_khd_sg.Enabled = False
                c_kvd_sg.Enabled = False

                SSm1_k_manI = 1
                ConfermaDati()
            Case 2
                Panel1.Enabled = False
                Panel3.Enabled = False

                c_khv.Enabled = True
                c_kvv.Enabled = True
                c_khd.Enabled = True
                c_kvd.Enabled = True

                c_khv_ri.Enabled = True
                c_kvv_ri.Enabled = True

                c_khv_sg.Enabled = True
                c_kvv_sg.Enabled = True
                c_khd_sg.Enabled = True
                c_kvd_sg.Enabled = True

                ' Loads the stored kh and kv, unrounded, as the starting point for typed values.
                c_khv.NumValore = SSm1_khv
                c_kvv.NumValore = SSm1_kvv
                c_khd.NumValore = SSm1_khd
                c_kvd.NumValore = SSm1_kvd

                c_khv_ri.NumValore = SSm1_khv_ri
                c_kvv_ri.NumValore = SSm1_kvv_ri

                c_khv_sg.NumValore = SSm1_khv_sg
                c_kvv_sg.NumValore = SSm1_kvv_sg
                c_khd_sg.NumValore = SSm1_khd_sg
                c_kvd_sg.NumValore = SSm1_kvd_sg

                SSm1_k_manI = 3
            Case 3
                Panel1.Enabled = True
                Panel3.Enabled = True

                c_khv.Enabled = False
                c_kvv.Enabled = False
                c_khd.Enabled = False
                c_kvd.Enabled = False

                c_khv_ri.Enabled = False
                c_kvv_ri.Enabled = False

                c_khv_sg.Enabled = False
                c_kvv_sg.Enabled = False
                c_khd_sg.Enabled = False
                c_kvd_sg.Enabled = False

                ' The kv fields are zeroed before the mode changes. ConfermaDati then runs
                ' CalcolaKhKv in mode 2 and rewrites all ten fields from the shared variables.
                c_kvv.NumValore = 0.0
                c_kvd.NumValore = 0.0
                c_kvv_ri.NumValore = 0.0
                c_kvv_sg.NumValore = 0.0
                c_kvd_sg.NumValore = 0.0

                SSm1_k_manI = 2

                ConfermaDati()
        End Select
    End Sub

    ''' <summary>
    ''' Shows TabNorm modally, owned by this form. Nothing is read back from it.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim SpeNorme As New TabNorm
        SpeNorme.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' The dialog is preset to the SLV ultimate and SLD service states. Nothing changes if it
    ''' returns anything other than OK. On OK with SpeErroreCalcolo set, only an error message is
    ''' shown.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ParNTC18 As New EstFrmDolmenNTC18ParSpeRet

        ParNTC18.SpeSLUTipo = NorNTC17gen18.TipoSLUSismico.SLV
        ParNTC18.SpeSLETipo = NorNTC17gen18.TipoSLESismico.SLD

        If (ParNTC18.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            If (ParNTC18.SpeErroreCalcolo) Then
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    MessageBox.Show("Calculation error!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    MessageBox.Show("Erreur de calcul!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    MessageBox.Show("Errore di calcolo!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

            Else
                If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                    If (ParNTC18.SpeUsaLocalita) Then
                        ' The N8 format gives eight decimals with the culture's group separators,
                        ' so a latitude of 45.1 prints as 45.10000000.
                        c_desloc.Text = String.Format("{0} [{1:N8},{2:N8}]", ParNTC18.SpeLocalita, ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    Else
                        c_desloc.Text = String.Format("lat. {0:N8}, lon. {1:N8}", ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    End If

                    ' Only the unit word of the nominal life changes with the language. The two
                    ' states are written as the fixed texts SLV and SLD, matching the preset
                    ' types.
                    c_desvno.Text = String.Format("{0} years", ParNTC18.SpeVitaNominale)
                    c_descus.Text = String.Format("{0}", ParNTC18.SpeClasseDUso)
                    c_desslu.Text = "SLV"
                    c_dessle.Text = "SLD"

                ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                    If (ParNTC18.SpeUsaLocalita) Then
                        c_desloc.Text = String.Format("{0} [{1:N8},{2:N8}]", ParNTC18.SpeLocalita, ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    Else
                        c_desloc.Text = String.Format("lat. {0:N8}, lon. {1:N8}", ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    End If

                    c_desvno.Text = String.Format("{0} années", ParNTC18.SpeVitaNominale)
                    c_descus.Text = String.Format("{0}", ParNTC18.SpeClasseDUso)
                    c_desslu.Text = "SLV"
                    c_dessle.Text = "SLD"

                Else
                    If (ParNTC18.SpeUsaLocalita) Then
                        c_desloc.Text = String.Format("{0} [{1:N8},{2:N8}]", ParNTC18.SpeLocalita, ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    Else
                        c_desloc.Text = String.Format("lat. {0:N8}, lon. {1:N8}", ParNTC18.SpeLatitudine, ParNTC18.SpeLongitudine)
                    End If

                    c_desvno.Text = String.Format("{0} anni", ParNTC18.SpeVitaNominale)
                    c_descus.Text = String.Format("{0}", ParNTC18.SpeClasseDUso)
                    c_desslu.Text = "SLV"
                    c_dessle.Text = "SLD"
                End If

                ' SLV data feed c_agv and c_fov, and SLD data feed c_agd and c_fod. All values are
                ' rounded to 4 decimals.
                c_agv.NumValore = Math.Round(ParNTC18.SpeSLVDati.Ag, 4)
                c_fov.NumValore = Math.Round(ParNTC18.SpeSLVDati.F0, 4)

                c_agd.NumValore = Math.Round(ParNTC18.SpeSLDDati.Ag, 4)
                c_fod.NumValore = Math.Round(ParNTC18.SpeSLDDati.F0, 4)

                ' Stores everything even if none of the numeric values changed.
                ConfermaDati()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads struttur.str from the working folder through LegStr. errore = 1 is treated as success;
    ''' any other value shows a read warning and changes nothing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ImpStr As New p_leggi3D.LegStr
        Dim errore As Integer
        ImpStr.legstr(g_dp.DirLavoro, "struttur.str", errore, 1, 0)

        If errore = 1 Then
            Dim dr As DialogResult = Windows.Forms.DialogResult.No
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                dr = MessageBox.Show("Import the values of ""ag"" e ""Fo"" from Dolmen? ", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                dr = MessageBox.Show("Importer les valeurs ""ag"" et ""Fo"" de Dolmen? ", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            Else
                dr = MessageBox.Show("Importare da Dolmen i valori di ""ag"" e ""Fo""? ", g_dp.TitoloProg, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            End If

            If dr = Windows.Forms.DialogResult.Yes Then
                c_desloc.Text = ImpStr.m3d_s8_localita
                ' N0 prints the nominal life with no decimals, so 50.0 becomes "50".
                c_desvno.Text = String.Format("{0:N0} anni", ImpStr.m3d_s8_VN)

                ' The use coefficient maps to a class by exact Double equality: 0.7 gives I, 1
                ' gives II, 1.5 gives III and 2 gives IV. Any other value, even one very close,
                ' leaves the class blank.
                If ImpStr.m3d_s8_coeffUso = 0.7 Then
                    c_descus.Text = "I"
                ElseIf ImpStr.m3d_s8_coeffUso = 1 Then
                    c_descus.Text = "II"
                ElseIf ImpStr.m3d_s8_coeffUso = 1.5 Then
                    c_descus.Text = "III"
                ElseIf ImpStr.m3d_s8_coeffUso = 2 Then
                    c_descus.Text = "IV"
                Else
                    c_descus.Text = ""
                End If

                ' The project PVR maps 10 to SLV and 5 to SLC. The service PVR below maps 63 to
                ' SLD and 81 to SLO. Any other value leaves the description blank.
                If ImpStr.m3d_s8_PVRprogetto = 10 Then
                    c_desslu.Text = "SLV"
                ElseIf ImpStr.m3d_s8_PVRprogetto = 5 Then
                    c_desslu.Text = "SLC"
                Else
                    c_desslu.Text = ""
                End If

                If ImpStr.m3d_s8_PVResercizio = 63 Then
                    c_dessle.Text = "SLD"
                ElseIf ImpStr.m3d_s8_PVResercizio = 81 Then
                    c_dessle.Text = "SLO"
                Else
                    c_dessle.Text = ""
                End If

                c_fov.NumValore = Math.Round(ImpStr.m3d_srel_F_ProgettoOri, 4)
                ' The structure file's ag is converted from g to m/s², matching the [m/s^2] label,
                ' and only then rounded to 4 decimals.
                c_agv.NumValore = Math.Round(UMis.ConvertiAccelerazione(ImpStr.m3d_srel_ag_ProgettoOri, UMis.UnitaAccelerazione.g, UMis.UnitaAccelerazione.m_sec2), 4)

                c_fod.NumValore = Math.Round(ImpStr.m3d_srel_F_EsercizioOri, 4)
                c_agd.NumValore = Math.Round(UMis.ConvertiAccelerazione(ImpStr.m3d_srel_ag_EsercizioOri, UMis.UnitaAccelerazione.g, UMis.UnitaAccelerazione.m_sec2), 4)

                ' Stores the imported values and recomputes in the computed modes. A No answer
                ' skips this, and the form stays as it was.
                ConfermaDati()
            End If
        Else
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Error when reading data...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Erreur lors de la lecture des données...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else
                MessageBox.Show("Errore nella lettura dei dati...", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If
    End Sub

#End Region

End Class
