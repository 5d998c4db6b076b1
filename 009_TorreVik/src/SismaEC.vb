' Dialog form for EN1998-5 seismic input: it sets the control texts for the chosen language, loads
' the seismic settings from shared fields of Module1_mur into its controls, and writes them back
' whenever a control changes. Load runs CaricaDati, which fills the controls while m_eventoff
' blocks saving, then commits once. After that, each edit calls ConfermaDati, which stores the
' values and, in the computed modes, asks FemLocale for kh, kv and r and shows them rounded. The
' mode in SSm1_k_manI_ec (1 computed, 2 kh only, 3 manual) is set by ControllaRB from the three
' radio buttons. It decides whether the coefficient boxes are typed by the user or filled from the
' module.
Imports MideVan

Public Class SismaEC

    Public Sub New()
        InitializeComponent()
        WGui.ScalaFontDpi(Me, 96)
        ' Passing False changes the control texts only when the language code is en or fr; the
        ' Italian set is applied only by a call with True.
        AggiornaLingua(False)
    End Sub

#Region "Aggiorna Lingua"
    ''' <summary>
    ''' Compares g_dp.CodiceLingua without regard to case, so "EN" and "en" both pick English. Any
    ''' other code, including an empty one, falls to the Italian branch, and that branch runs only
    ''' when forza is True.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            AggiornaLinguaFr()
        Else
            If forza Then AggiornaLinguaIt()
        End If

    End Sub
    ''' <summary>
    ''' Replaces items by index, so cb_tipspe must already hold two items and cb_catsot five, or the
    ''' assignment throws. The order of cb_catsot matters because its SelectedIndex is stored as the
    ''' ground type, with 0 for A through 4 for E.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        cb_tipspe.Items(0) = "Tipo 1"
        cb_tipspe.Items(1) = "Tipo 2"

        cb_catsot.Items(0) = "tipo terreno A"
        cb_catsot.Items(1) = "tipo terreno B"
        cb_catsot.Items(2) = "tipo terreno C"
        cb_catsot.Items(3) = "tipo terreno D"
        cb_catsot.Items(4) = "tipo terreno E"

        Label1.Text = "Ampl. Topografica = "
        Label22.Text = "Tipo di Spettro ="
        Label2.Text = "Cat. Sottosuolo = "
        Label3.Text = "(coefficiente di amplificazione topografica (Appendice A))"
        Label23.Text = "(tipo di spettro (3.2.2.2))"
        Label4.Text = "(categoria di sottosuolo (Tab. 3.2 e 3.3))"
        Label5.Text = "(3.2.2.3))"
        Label6.Text = "(accelerazione di progetto del terreno su terreno di tipo A"
        Label20.Text = "(accelerazione di progetto del terreno nella direzione verticale"
        Label7.Text = "ag ="
        Label21.Text = "avg ="
        Label18.Text = "Località ="
        Label9.Text = "(3.2.2.2))"
        Label8.Text = "[m/s^2]"
        Label14.Text = "kv ="
        Label15.Text = "kh ="

        btn_datiGen_annulla.Text = "     Annulla"
        Button1.Text = "      Conferma"
        Cb_sisma_si.Text = "attiva Sisma"
        Label12.Text = "(Rif.: EN1998-1 e EN1998-5)"
        Label13.Text = "(reimposta il default)"
        rb_1.Text = "kh e kv calcolati"
        rb_2.Text = "kh e kv ""manuali"""
        Label16.Text = "r ="
        Label11.Text = "(pendio)"
        Label10.Text = "(muro)"
        rb_3.Text = "solo kh calcolato (kv = 0)"
        Me.Text = "Sisma - Metodo EN1998-5 per il calcolo della forza sismica"
    End Sub
    ''' <summary>
    ''' Touches the same controls and item indices as the Italian and French sets, so switching
    ''' language leaves no text from another language behind.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        cb_tipspe.Items(0) = "Type 1"
        cb_tipspe.Items(1) = "Type 2"

        cb_catsot.Items(0) = "soil type A"
        cb_catsot.Items(1) = "soil type B"
        cb_catsot.Items(2) = "soil type C"
        cb_catsot.Items(3) = "soil type D"
        cb_catsot.Items(4) = "soil type E"

        Label1.Text = "Topography ampl. = "
        Label22.Text = "Spectrum type ="
        Label2.Text = "Ground Type = "
        Label3.Text = "(topographic amplification factors (Annex A))"
        Label23.Text = "(spectrum type (3.2.2.2))"
        Label4.Text = "(ground type (Tab. 3.2 and 3.3))"
        Label5.Text = "(3.2.2.3))"
        Label6.Text = "(design ground acceleration on type A ground"
        Label20.Text = "(design ground acceleration in the vertical direction"
        Label7.Text = "ag ="
        Label21.Text = "avg ="
        Label18.Text = "Seismic zone ="
        Label9.Text = "(3.2.2.2))"
        Label8.Text = "[m/s^2]"
        Label14.Text = "kv ="
        Label15.Text = "kh ="

        btn_datiGen_annulla.Text = "     Cancel"
        Button1.Text = "      OK"
        Cb_sisma_si.Text = "activate Seismic actions"
        Label12.Text = "(Ref.: EN1998-1 e EN1998-5)"
        Label13.Text = "(restore default)"
        rb_1.Text = "kh e kv computed"
        rb_2.Text = "kh e kv ""custom"""
        Label16.Text = "r ="
        Label11.Text = "(slope)"
        Label10.Text = "(wall)"
        rb_3.Text = "only kh computed (kv = 0)"
        Me.Text = "Earthquake - seismic actions evaluated according to EN1998-5"

    End Sub

    Private Sub AggiornaLinguaFr()
        cb_tipspe.Items(0) = "Type 1"
        cb_tipspe.Items(1) = "Type 2"

        cb_catsot.Items(0) = "sol type A"
        cb_catsot.Items(1) = "sol type B"
        cb_catsot.Items(2) = "sol type C"
        cb_catsot.Items(3) = "sol type D"
        cb_catsot.Items(4) = "sol type E"

        Label1.Text = "Amplification topogr. = "
        Label22.Text = "Type de Spectre  ="
        Label2.Text = "Classe de sol = "
        Label3.Text = "(coefficient d'amplification topographique (Annex A))"
        Label23.Text = "(type de spectre (3.2.2.2))"
        Label4.Text = "(classe de sol (Tab. 3.2 and 3.3))"
        Label5.Text = "(3.2.2.3))"
        Label6.Text = "(accélération de calcul au niveau d'un sol de type A"
        Label20.Text = "(accélération de calcul du sol dans le sens vertical"
        Label7.Text = "ag ="
        Label21.Text = "avg ="
        Label18.Text = "Zone de sismicité ="
        Label9.Text = "(3.2.2.2))"
        Label8.Text = "[m/s^2]"
        Label14.Text = "kv ="
        Label15.Text = "kh ="

        btn_datiGen_annulla.Text = "     Annuler"
        Button1.Text = "      OK"
        Cb_sisma_si.Text = "activer les actions Sismiques"
        Label12.Text = "(Ref.: EN1998-1 e EN1998-5)"
        Label13.Text = "(restaurer par défaut)"
        rb_1.Text = "kh e kv calculé"
        rb_2.Text = "kh e kv ""personnalisé"""
        Label16.Text = "r ="
        Label11.Text = "(pente)"
        Label10.Text = "(mur)"
        rb_3.Text = "seulement kh calculé (kv = 0)"
        Me.Text = "Tremblement de terre - actions sismiques évaluées selon EN1998-5"
    End Sub

#End Region

    ''' <summary>
    ''' True while CaricaDati pushes module values into the controls. The change events those
    ''' assignments raise reach ConfermaDati, which returns at once, so half-loaded controls never
    ''' overwrite the module fields.
    ''' </summary>
    Public m_eventoff As Boolean = False


    ''' <summary>
    ''' Panel1 follows the check box only in the computed modes 1 and 2. In manual mode 3 it stays
    ''' disabled as ControllaRB left it, while Panel4 always follows the check box.
    ''' </summary>
    Private Sub Cb_sisma_si_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cb_sisma_si.CheckedChanged
        If (Module1_mur.SSm1_k_manI_ec = 1) Or (Module1_mur.SSm1_k_manI_ec = 2) Then
            Panel1.Enabled = Cb_sisma_si.Checked
        End If
        Panel4.Enabled = Cb_sisma_si.Checked
    End Sub

    ''' <summary>
    '''   Carica i dati dalle variabili globali alla form
    ''' </summary>
    Private Sub CaricaDati()
        m_eventoff = True
        ' Setting the check box here also fires its CheckedChanged handler, which enables or
        ' disables the panels for the stored mode.
        Cb_sisma_si.Checked = Module1_mur.SSM1_Si_ec
        c_coetop.NumValore = Module1_mur.SSM1_coe_top_ec
        cb_tipspe.SelectedIndex = Module1_mur.SSM1_tipo_spe_ec
        cb_catsot.SelectedIndex = Module1_mur.SSM1_coe_ter_ec
        c_ag.NumValore = Module1_mur.SSM1_ag_ec
        c_avg.NumValore = Module1_mur.SSM1_avg_ec
        ' Set after c_coetop, c_ag and c_avg because their change handlers clear c_desloc; setting
        ' it earlier would lose the stored location.
        c_desloc.Text = Module1_mur.SSM1_desloc_ec
        m_eventoff = False
        ' A single commit after loading writes the values back and, in modes 1 and 2, recomputes
        ' and shows kh, kv and r.
        ConfermaDati()
    End Sub

    ''' <summary>
    '''   Conferma i dati inseriti
    ''' </summary>
    Private Sub ConfermaDati()
        If m_eventoff Then Return
        Module1_mur.SSM1_Si_ec = Cb_sisma_si.Checked

        ' SelectedIndex is stored as it is, so an empty selection stores -1.
        Module1_mur.SSM1_tipo_spe_ec = cb_tipspe.SelectedIndex

        Module1_mur.SSM1_coe_ter_ec = cb_catsot.SelectedIndex
        Module1_mur.SSM1_coe_top_ec = c_coetop.NumValore
        Module1_mur.SSM1_desloc_ec = c_desloc.Text
        Module1_mur.SSM1_ag_ec = c_ag.NumValore
        Module1_mur.SSM1_avg_ec = c_avg.NumValore
        ' Only modes 1 and 2 recompute here. In mode 3 the coefficient boxes hold typed values,
        ' and Button1_Click saves them instead.
        If (Module1_mur.SSm1_k_manI_ec = 1) Or (Module1_mur.SSm1_k_manI_ec = 2) Then
            'kh
            FemLocale.CalcolaKhKv()
            'aggiorna risultati
            c_rM.NumValore = Math.Round(FemLocale.CalcolaRM_EC(), 4)
            ' The shown values are read from the module fields after CalcolaKhKv returns and
            ' rounded to four decimals, so for example 0.123456 shows as 0.1235.
            c_kh.NumValore = Math.Round(Module1_mur.SSm1_kh_ec, 4)
            c_kv.NumValore = Math.Round(Module1_mur.SSm1_kv_ec, 4)
            c_kh_sg.NumValore = Math.Round(Module1_mur.SSm1_kh_sg_ec, 4)
            c_kv_sg.NumValore = Math.Round(Module1_mur.SSm1_kv_sg_ec, 4)
        End If
    End Sub

    ''' <summary>
    ''' CaricaDati runs before a radio button is chosen, so the mode handlers already find the
    ''' loaded values.
    ''' </summary>
    Private Sub Sisma_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'carica dati nella form
        CaricaDati()
        ' The radio handlers fire on both check and uncheck, so each assignment here may call
        ' ControllaRB, and the last call that runs decides SSm1_k_manI_ec. Code 3 selects rb_2 and
        ' code 2 selects rb_3, so the stored code differs from the button number.
        If Module1_mur.SSm1_k_manI_ec = 1 Then
            rb_1.Checked = True
            rb_2.Checked = False
            rb_3.Checked = False

        ElseIf Module1_mur.SSm1_k_manI_ec = 3 Then
            rb_1.Checked = False
            rb_2.Checked = True
            rb_3.Checked = False
            ' Manual mode shows the stored coefficients unrounded, unlike the computed modes,
            ' which round to four decimals.
            c_rM.NumValore = Math.Round(FemLocale.CalcolaRM_EC(), 4)
            c_kh.NumValore = Module1_mur.SSm1_kh_ec
            c_kv.NumValore = Module1_mur.SSm1_kv_ec
            c_kh_sg.NumValore = Module1_mur.SSm1_kh_sg_ec
            c_kv_sg.NumValore = Module1_mur.SSm1_kv_sg_ec
        ElseIf Module1_mur.SSm1_k_manI_ec = 2 Then
            rb_1.Checked = False
            rb_2.Checked = False
            rb_3.Checked = True

        End If
        ' Sets the final panel state. Both panels are disabled when seismic actions are off;
        ' otherwise Panel1 is enabled only for modes 1 and 2, and Panel4 keeps the state the check
        ' box handler gave it.
        If Cb_sisma_si.Checked = False Then
            Panel1.Enabled = Cb_sisma_si.Checked
            Panel4.Enabled = Cb_sisma_si.Checked
        Else
            If (Module1_mur.SSm1_k_manI_ec = 2) Or (Module1_mur.SSm1_k_manI_ec = 1) = True Then
                Panel1.Enabled = True
            Else
                Panel1.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Modes 1 and 2 commit through ConfermaDati. In mode 3 only the enable flag and the four typed
    ''' coefficients are copied, because the change handlers already wrote the other fields.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (Module1_mur.SSm1_k_manI_ec = 1) Or (Module1_mur.SSm1_k_manI_ec = 2) Then
            ConfermaDati()
        Else
            SSM1_Si_ec = Cb_sisma_si.Checked
            SSm1_kh_ec = c_kh.NumValore
            SSm1_kv_ec = c_kv.NumValore
            SSm1_kh_sg_ec = c_kh_sg.NumValore
            SSm1_kv_sg_ec = c_kv_sg.NumValore

        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only closes the form, so module fields written by the change handlers during editing stay as
    ''' they are.
    ''' </summary>
    Private Sub btn_datiGen_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_datiGen_annulla.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On OK, each assignment fires its change handler, so the module fields are updated step by
    ''' step. The numeric changes also clear the location text. Setting rb_1 switches to mode 1
    ''' through ControllaRB(1), but only if rb_1 was not already checked.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ris As System.Windows.Forms.DialogResult = Windows.Forms.DialogResult.Cancel
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ris = MessageBox.Show("Set the default values?", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ris = MessageBox.Show("Définir les valeurs par défaut?", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
        Else
            ris = MessageBox.Show("Impostare i valori di default?", g_dp.TitoloProg, Windows.Forms.MessageBoxButtons.OKCancel, Windows.Forms.MessageBoxIcon.Question)
        End If
        If ris = Windows.Forms.DialogResult.OK Then
            cb_tipspe.SelectedIndex = 0
            cb_catsot.SelectedIndex = 0
            c_coetop.NumValore = 1
            c_desloc.Text = String.Empty
            c_ag.NumValore = 0.5
            c_avg.NumValore = 0
            rb_1.Checked = True
        End If

    End Sub

#Region "Conferme"
    ''' <summary>
    ''' This handler also fires when a numeric handler clears a non-empty location text, so such an
    ''' edit runs ConfermaDati twice: once from here and once from the numeric handler.
    ''' </summary>
    Private Sub c_desloc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_desloc.TextChanged
        ConfermaDati()
    End Sub

    ''' <summary>
    ''' Editing this coefficient by hand clears the location text before saving, so SSM1_desloc_ec
    ''' ends up empty; c_ag and c_avg behave the same way.
    ''' </summary>
    Private Sub c_coetop_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_coetop.ISNumTextChanged
        c_desloc.Text = String.Empty
        ConfermaDati()
    End Sub

    Private Sub c_ag_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ag.ISNumTextChanged
        c_desloc.Text = String.Empty
        ConfermaDati()
    End Sub
    Private Sub c_avg_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_avg.ISNumTextChanged
        c_desloc.Text = String.Empty
        ConfermaDati()
    End Sub

    Private Sub c_dfi_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConfermaDati()
    End Sub

    Private Sub c_us_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ConfermaDati()
    End Sub

    ''' <summary>
    ''' Index changes, including those made by CaricaDati and Button3, go through ConfermaDati like
    ''' the text fields do.
    ''' </summary>
    Private Sub cb_tipspe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_tipspe.SelectedIndexChanged
        ConfermaDati()
    End Sub

    Private Sub cb_catsot_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cb_catsot.SelectedIndexChanged
        ConfermaDati()
    End Sub

#End Region

#Region "RB"
    Private Sub rb_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_1.CheckedChanged
        ControllaRB(1)
    End Sub

    Private Sub rb_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_2.CheckedChanged
        ControllaRB(2)
    End Sub
    Private Sub rb_3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_3.CheckedChanged
        ControllaRB(3)
    End Sub

    ''' <summary>
    ''' Maps a radio button to a mode code: button 1 gives code 1, button 2 gives code 3, and button
    ''' 3 gives code 2. Modes 1 and 2 lock the coefficient boxes and recompute. Mode 3 unlocks kh,
    ''' kv and the kh_sg and kv_sg boxes for typing, and c_rM stays read-only in every mode.
    ''' </summary>
    Friend Sub ControllaRB(ByVal ind As Integer)
        Select Case ind
            Case 1

                Panel1.Enabled = True
                c_rM.Enabled = False
                c_kh.Enabled = False
                c_kv.Enabled = False
                c_kh_sg.Enabled = False
                c_kv_sg.Enabled = False

                Module1_mur.SSm1_k_manI_ec = 1
                ConfermaDati()

            Case 2
                Panel1.Enabled = False
                c_rM.Enabled = False
                c_kh.Enabled = True
                c_kv.Enabled = True
                c_kh_sg.Enabled = True
                c_kv_sg.Enabled = True

                ' The boxes are filled from the current module values before the mode changes, so
                ' manual editing starts from the last stored coefficients. ConfermaDati does not
                ' run here, so nothing is recomputed.
                c_rM.NumValore = Math.Round(FemLocale.CalcolaRM_EC(), 4)
                c_kh.NumValore = Module1_mur.SSm1_kh_ec
                c_kv.NumValore = Module1_mur.SSm1_kv_ec
                c_kh_sg.NumValore = Module1_mur.SSm1_kh_sg_ec
                c_kv_sg.NumValore = Module1_mur.SSm1_kv_sg_ec
                Module1_mur.SSm1_k_manI_ec = 3
            Case 3
                Panel1.Enabled = True
                c_rM.Enabled = False
                c_kh.Enabled = False
                c_kv.Enabled = False
                c_kh_sg.Enabled = False
                c_kv_sg.Enabled = False
                ' Zeroes kv in the display. ConfermaDati then refreshes all four boxes from the
                ' module fields after recomputing in mode 2.
                c_kv.NumValore = 0
                c_kv_sg.NumValore = 0

                Module1_mur.SSm1_k_manI_ec = 2
                ConfermaDati()

        End Select

    End Sub
#End Region

    Private Sub Button25_Click(sender As System.Object, e As System.EventArgs)
        Dim f As New TabNorm
        f.ShowDialog(Me)
    End Sub
End Class
