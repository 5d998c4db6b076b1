' Fills the read-only material panels of a materials dialog from values computed by nr3_N08_*
' functions and toggles which inputs are editable, based on the current check boxes and combo
' selections. The constructor copies slot 0 of the material database into slot 1, and OK copies
' slot 1 back into slot 0, so slot 1 is the working copy edited here. Most event handlers follow
' one path: exit while m_DisattivaEvento is set, often store the control's value into slot 1 of a
' g_db array, then call PannelloDipendenzeFisse to recompute every derived box. The shared
' m_DisattivaEvento flag stops the text and state changes made by that refresh from re-entering
' the handlers.
Option Strict Off
Option Explicit On

Imports MideVan.CtrGriStringhe

Partial Public Class DlgNormaN08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Recomputes every derived value on the panel and sets the Enabled, ReadOnly and Visible state
    ''' of the dependent controls. Handlers call it after each input change, so it must stay
    ''' idempotent: it only reads the inputs and writes outputs, and it can be called any number of
    ''' times in a row.
    ''' </summary>
    Public Sub PannelloDipendenzeFisse()
        Dim cav_omo As Double
        Dim spm As Double
        Dim fyd As Double
        Dim disatt As Boolean
        Dim spe5cm As Integer

        ' Turned into an integer because DescrizioneSigmaMax_ takes it as an Integer and adds the
        ' "0.8*" prefix only when it equals 1.
        spe5cm = vb1_interoDaBooleano_(c_clstra_SpeMin5cm.Checked)

        ' The previous flag value is saved and restored at the end rather than reset to False. A
        ' call made while events are already suppressed, as in the constructor, therefore leaves
        ' them suppressed.
        disatt = m_DisattivaEvento
        m_DisattivaEvento = True

        ' Every computed value is read from slot 1, the working copy. The other arguments are
        ' passed through as they stand.
        c_clstra_rck.Text = CStr(nr3_N08_clT_rck_(-1, 1))
        c_clstra_fck.Text = CStr(Math.Round(nr3_N08_clT_fck_(-1, 1), 2))
        c_clstra_fcd.Text = CStr(Math.Round(nr3_N08_clT_fcd_(-1, 1), 2))
        c_clstra_fcm.Text = CStr(Math.Round(nr3_N08_clT_fcm_(-1, 1), 2))
        c_clstra_fctm.Text = CStr(Math.Round(nr3_N08_clT_fctm_(-1, 1), 2))
        c_clstra_fctk.Text = CStr(Math.Round(nr3_N08_clT_fctk_(-1, 1), 2))
        c_clstra_fctd.Text = CStr(Math.Round(nr3_N08_clT_fctd_(-1, 1), 2))
        c_clstra_stff.Text = CStr(Math.Round(nr3_N08_clT_stff_(-1, 1), 2))

        '-------- flag di scelta modalità calcolo Ecm statico o da norma
        If c_clstra_Ecome.Checked Then
            c_clstra_Eute.Enabled = True
            c_clstra_Eauto.Enabled = False
        Else
            c_clstra_Eute.Enabled = False
            c_clstra_Eauto.Enabled = True
        End If

        ' Strains are multiplied by MOLEPS before display. The grid handler further down divides
        ' by the same factor when it stores values back.
        c_clstra_ec2.Text = CStr(Math.Round(nr3_N08_clT_ec2_(1) * MOLEPS, 3))
        c_clstra_ecu.Text = CStr(Math.Round(nr3_N08_clT_ecu_(1) * MOLEPS, 3))

        c_clsget_rck.Text = CStr(nr3_N08_clG_rck_(1))

        c_clstra_Eauto.Text = CStr(Math.Round(nr3_N08_ClT_Ecm_(-1, 1, 1), 1))

        ' Each stress limit fills a pair of controls: the rounded value, and a label built by
        ' DescrizioneSigmaMax_ that shows the formula used.
        c_cls_EseRaraComp_Sc.Text = CStr(Math.Round(nr3_N08_clT_EseRaraComp_Sc_(-1, 1, cav_omo, 1), 2))
        c_labelcls_EseRaraComp_Sc.Text = DescrizioneSigmaMax_(0, cav_omo, spe5cm)
        c_ClG_EseRaraComp_Sc.Text = CStr(Math.Round(nr3_N08_clG_EseRaraComp_Sc_(1, cav_omo), 2))
        c_labelClG_EseRaraComp_Sc.Text = DescrizioneSigmaMax_(0, cav_omo)

        c_cls_EseQPComp_Sc.Text = CStr(Math.Round(nr3_N08_clT_EseQPComp_Sc_(-1, 1, cav_omo), 2))
        c_labelcls_EseQPComp_Sc.Text = DescrizioneSigmaMax_(1, cav_omo, spe5cm)
        c_ClG_EseQPComp_Sc.Text = CStr(Math.Round(nr3_N08_clG_EseQPComp_Sc_(1, cav_omo), 2))
        c_labelClG_EseQPComp_Sc.Text = DescrizioneSigmaMax_(1, cav_omo)


        ' 999999 is treated as a "no value" marker: the box shows "---" instead of a number. The
        ' same value is then passed to DescrizioneSigmaMax_, which turns it into "(NO limite)".
        cav_omo = nr3_N08_clT_fesFreqTraz_Sc_(-1, 1)
        If (cav_omo = 999999) Then
            c_cls_fesFreqTraz_Sc.Text = "---"
        Else
            c_cls_fesFreqTraz_Sc.Text = CStr(Math.Round(cav_omo, 2))
        End If
        c_labelcls_fesFreqTraz_Sc.Text = DescrizioneSigmaMax_(5, cav_omo)

        cav_omo = nr3_N08_clT_fesQpTraz_Sc_(1)
        If (cav_omo = 999999) Then
            c_cls_fesQPTraz_Sc.Text = "---"
        Else
            c_cls_fesQPTraz_Sc.Text = CStr(Math.Round(cav_omo, 2))
        End If
        c_labelcls_fesQPTraz_Sc.Text = DescrizioneSigmaMax_(6, cav_omo)

        cav_omo = nr3_N08_clT_fesRareTraz_Sc_(-1, 1)
        If (cav_omo = 999999) Then
            c_cls_fesRareTraz_Sc.Text = "---"
        Else
            c_cls_fesRareTraz_Sc.Text = CStr(Math.Round(cav_omo, 2))
        End If
        c_labelcls_fesRareTraz_Sc.Text = DescrizioneSigmaMax_(7, cav_omo)

        ' Same function as the rare combination above, but with sp3_stepDiTaglio_() in place of
        ' -1, giving the value shown in the initial rare-tension box.
        cav_omo = nr3_N08_clT_fesRareTraz_Sc_(sp3_stepDiTaglio_(), 1)
        If (cav_omo = 999999) Then
            c_cls_fesInizRareTraz_Sc.Text = "---"
        Else
            c_cls_fesInizRareTraz_Sc.Text = CStr(Math.Round(cav_omo, 2))
        End If
        c_labelcls_fesInizRareTraz_Sc.Text = DescrizioneSigmaMax_(8, cav_omo)


        'apertura fessure effettiva nota di wd sia per le combinazioni freq che QP sia per rara
        cav_omo = nr3_N08_fes_Freq_wd_(1)
        If (cav_omo = 999999) Then
            c_freq_wd.Text = "---"
        Else
            c_freq_wd.Text = CStr(cav_omo)
        End If

        cav_omo = nr3_N08_fes_QP_wd_(1)
        If (cav_omo = 999999) Then
            c_QP_wd.Text = "---"
        Else
            c_QP_wd.Text = CStr(cav_omo)
        End If
        '------------- fine

        'visualizzazione dello storico delle tensioni se stessi ed appoggiati
        c_cls_InizCom1_Sc.Text = CStr(Math.Round(nr3_N08_clT_EseRaraComp_Sc_(sp3_stepDiTaglio_(), 1, cav_omo, 0), 2))
        c_labelcls_InizCom1_Sc.Text = DescrizioneSigmaMax_(3, cav_omo, spe5cm)

        'con sc>s0
        c_cls_InizComp_Sc.Text = CStr(Math.Round(nr3_N08_clT_EseRaraComp_Sc_(sp3_stepDiTaglio_(), 1, cav_omo, 1), 2))
        c_labelcls_InizComp_Sc.Text = DescrizioneSigmaMax_(3, cav_omo, spe5cm)

        c_clsget_E.Text = CStr(Math.Round(nr3_N08_ClG_Ecm_(1), 1))

        c_clsget_fck.Text = CStr(Math.Round(nr3_N08_clG_fck_(1), 2))
        c_clsget_fcd.Text = CStr(Math.Round(nr3_N08_clG_fcd_(1), 2))
        c_clsget_fctk.Text = CStr(Math.Round(nr3_N08_clG_fctk_(1), 2))
        c_clsget_fctd.Text = CStr(Math.Round(nr3_N08_clG_fctd_(1), 2))

        'armatura lenta
        c_fer_fyk.Text = CStr(Math.Round(nr3_N08_fer_fyk_(1), 1))
        c_fer_ftk.Text = CStr(Math.Round(nr3_N08_fer_ftk_(1), 1))
        c_fer_fyd.Text = CStr(Math.Round(nr3_N08_fer_fyd_(1), 1))
        c_fer_fud.Text = CStr(Math.Round(nr3_N08_fer_fud_(1), 1))
        c_fer_ftd.Text = CStr(Math.Round(nr3_N08_fer_ftd_(1), 1))
        c_fer_sRa.Text = CStr(Math.Round(nr3_N08_fer_sRa_(1), 1))
        c_fer_euk.Text = CStr(Math.Round(nr3_N08_fer_euk_(1) * MOLEPS, 3))
        c_fer_eud.Text = CStr(Math.Round(nr3_N08_fer_eud_(1) * MOLEPS, 3))
        c_fer_eyd.Text = CStr(Math.Round(nr3_N08_fer_eyd_(1) * MOLEPS, 3))

        'modulo elastico dell'armatura lenta
        c_fer_E.Text = CStr(Math.Round(nr3_N08_fer_Es_(-1, 1, 1), 0))

        'cambio di sfondo per l'opzione OMOGENIZZA
        If (c_fer_nute.Checked) Then
            c_fer_omogen.Enabled = True
        Else
            c_fer_omogen.Enabled = False
        End If

        'se CSN 450 A (FE B44k) -> coeff riduzione sezione indicatore opportuno
        If (c_fer_tip.SelectedIndex = 0) Then
            c_NOB450A.Visible = True
        Else
            c_NOB450A.Visible = False
        End If

        'cavi armatura precompressione di default
        c_cav_fyd.Text = CStr(Math.Round(nr3_N08_cav_fyd_(1), 1))
        c_cav_ftd.Text = CStr(Math.Round(nr3_N08_cav_ftd_(1), 1))
        c_cav_fud.Text = CStr(Math.Round(nr3_N08_cav_fud_(1), 1))
        c_cav_sRa.Text = CStr(Math.Round(nr3_N08_cav_sRa_(1), 1))
        ' The same nr3_N08_cav_ssi_ function fills two boxes: its second argument 0 gives
        ' c_cav_ssi and 1 gives c_cav_ssm.
        c_cav_ssi.Text = CStr(Math.Round(nr3_N08_cav_ssi_(1, 0), 1))
        c_cav_svr.Text = CStr(Math.Round(nr3_N08_cav_svr_(1), 1))
        c_cav_ssm.Text = CStr(Math.Round(nr3_N08_cav_ssi_(1, 1), 1))
        c_cav_E.Text = CStr(nr3_N08_cav_Es_())

        ' The label names the proof stress according to the strand type: index 0 uses the 0.1%
        ' form, any other index the 1% form.
        If (c_cav_tip.SelectedIndex = 0) Then
            c_labelcav_fyk.Text = "fp(0.1)k = fyk"
        Else
            c_labelcav_fyk.Text = "fp(1)k = fyk"
        End If

        c_cav_euk.Text = CStr(Math.Round(nr3_N08_cav_euk_(1) * MOLEPS, 3))
        c_cav_eud.Text = CStr(Math.Round(nr3_N08_cav_eud_(1) * MOLEPS, 3))
        c_cav_eyd.Text = CStr(Math.Round(nr3_N08_cav_eyd_(1) * MOLEPS, 3))
        c_cav_csi.Text = CStr(nr3_N08_cav_csi_(1))

        ' When c_cav_usaSvr is checked only c_cav_ssm can be edited, otherwise only c_cav_ssi.
        ' These are the two boxes filled from nr3_N08_cav_ssi_ above.
        If (c_cav_usaSvr.Checked) Then
            c_cav_ssi.Enabled = False
            c_cav_ssm.Enabled = True
        Else
            c_cav_ssi.Enabled = True
            c_cav_ssm.Enabled = False
        End If

        'calcolo di lbd ancoraggio TX-13
        c_anc_fbpt.Text = CStr(Math.Round(nr3_N08_anc_fbpt_(-1, 1), 1))
        c_anc_fbpd.Text = CStr(Math.Round(nr3_N08_anc_fbpd_(1), 1))

        ' The transmission lengths are computed at 90% of the initial stress. For example, an
        ' initial stress of 1400 gives spm = 1260, which is passed to all three lpt functions.
        spm = 0.9 * nr3_N08_cav_ssi_(1, 0)
        c_anc_lpt0.Text = CStr(Math.Round(nr3_N08_anc_lpt0_(1.0, spm, -1, 1), 0))
        c_anc_lpt1.Text = CStr(Math.Round(nr3_N08_anc_lpt1_(1.0, spm, -1, 1), 0))
        c_anc_lpt2.Text = CStr(Math.Round(nr3_N08_anc_lpt2_(1.0, spm, -1, 1), 0))

        ' spm is reused here with a new base, 90% of sRa, together with the design yield fyd, for
        ' the anchorage length lbpd.
        spm = 0.9 * nr3_N08_cav_sRa_(1)
        fyd = nr3_N08_cav_fyd_(1)
        c_anc_lbpd.Text = CStr(Math.Round(nr3_N08_anc_lbpd_(1.0, spm, fyd, 1), 0))

        ' In automatic mode the bond strength boxes are enabled and the four computed lengths
        ' become read-only. In manual mode the lengths can be typed in and the bond strengths are
        ' disabled.
        Dim ck_tx As Boolean
        ck_tx = c_anc_automatico.Checked
        c_anc_fbpt.Enabled = ck_tx
        c_anc_fbpd.Enabled = ck_tx
        c_anc_lpt0.ReadOnly = ck_tx
        c_anc_lpt1.ReadOnly = ck_tx
        c_anc_lpt2.ReadOnly = ck_tx
        c_anc_lbpd.ReadOnly = ck_tx

        'scelta rck variabile o due modelli di calcolo
        If (c_rckvariabile.Checked = True) Then
            c_rckmol.Enabled = True
            c_clstra_EtaglioCome.Enabled = True
            If (c_clstra_EtaglioCome.Checked = True) Then
                c_clstra_EtaglioUte.Enabled = True
                c_clstra_EtaglioAuto.Enabled = False
            Else
                c_clstra_EtaglioUte.Enabled = False
                c_clstra_EtaglioAuto.Enabled = True
            End If
            c_cls_InizComp_Sc.Enabled = True
            c_cls_InizCom1_Sc.Enabled = False
        Else
            c_rckmol.Enabled = False
            c_clstra_EtaglioCome.Enabled = False
            c_clstra_EtaglioUte.Enabled = False
            c_clstra_EtaglioAuto.Enabled = False
            c_cls_InizComp_Sc.Enabled = False
            c_cls_InizCom1_Sc.Enabled = True
        End If

        ' The automatic shear-stage modulus is always recomputed, even when its box is disabled,
        ' so its text stays current if the option is turned on later.
        c_clstra_EtaglioAuto.Text = CStr(Math.Round(nr3_N08_ClT_Ecm_(sp3_stepDiTaglio_(), 1, 1), 1))

        'gestione cls ro1000 tratto da EC2 riferimento
        If (c_classecavi2.Checked = True) Then
            c_ro1000_cl1.Enabled = False
            c_ro1000_cl2.Enabled = True
        Else
            c_ro1000_cl1.Enabled = True
            c_ro1000_cl2.Enabled = False
        End If


        ''gestione grid perdite
        If (c_perditeCome.SelectedIndex = 0) Then

            'tutti facilitati
            c_CtrGriPerdite.GriTitoloColonne.Item(0).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(1).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(2).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(3).ColSfondo = Color.White
            c_CtrGriPerdite.GriTitoloColonne.Item(4).ColSfondo = Color.Gray

            c_CtrGriPerdite.GriTitoloColonne.Item(0).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(1).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(2).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(3).SolaLettura = False
            c_CtrGriPerdite.GriTitoloColonne.Item(4).SolaLettura = True

        ElseIf (c_perditeCome.SelectedIndex = 1) Then

            'dettagliati
            c_CtrGriPerdite.GriTitoloColonne.Item(0).ColSfondo = Color.White
            c_CtrGriPerdite.GriTitoloColonne.Item(1).ColSfondo = Color.White
            c_CtrGriPerdite.GriTitoloColonne.Item(2).ColSfondo = Color.White
            c_CtrGriPerdite.GriTitoloColonne.Item(3).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(4).ColSfondo = Color.Gray

            c_CtrGriPerdite.GriTitoloColonne.Item(0).SolaLettura = False
            c_CtrGriPerdite.GriTitoloColonne.Item(1).SolaLettura = False
            c_CtrGriPerdite.GriTitoloColonne.Item(2).SolaLettura = False
            c_CtrGriPerdite.GriTitoloColonne.Item(3).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(4).SolaLettura = True

        Else

            'nessuna
            c_CtrGriPerdite.GriTitoloColonne.Item(0).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(1).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(2).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(3).ColSfondo = Color.Gray
            c_CtrGriPerdite.GriTitoloColonne.Item(4).ColSfondo = Color.White


            c_CtrGriPerdite.GriTitoloColonne.Item(0).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(1).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(2).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(3).SolaLettura = True
            c_CtrGriPerdite.GriTitoloColonne.Item(4).SolaLettura = True

        End If


        'mostra coeff adimensionale di redistribuzione degli sforzi
        c_cadRilas.Text = CStr(Math.Round(nr3_N08_CoeffRilass_(0.8, 1) * g_db.pe2_ril_coefRid(1), 3))

        'nota del 02 10 2013
        'gestione dell angolo nei tagli T-G-2 e traslazione taglio e momento
        If (ck_tg2_tetavariabile.Checked = True) Then
            tb_tg2_Mz_trasl_tetafis.Enabled = False
            tb_tg2_Mz_trasl_tetavar.Enabled = True
            tb_tg2_tetamax.Enabled = True
        Else
            tb_tg2_Mz_trasl_tetafis.Enabled = True
            tb_tg2_Mz_trasl_tetavar.Enabled = False
            tb_tg2_tetamax.Enabled = False
        End If


        ' Restores the saved flag so that later user edits fire their handlers again.
        m_DisattivaEvento = disatt

    End Sub

    ''' <summary>
    ''' Builds the label text for a stress limit. For cosa 0 to 3 it embeds coeff and, when spe5cm
    ''' is 1, a "0.8*" prefix. For example, cosa=0, coeff=0.6, spe5cm=1 gives "S rara
    ''' (0.8*0.6*fck)". Because coeff is a Double joined with &amp;, its decimal separator follows
    ''' the current culture. For cosa 5 to 8, coeff is not printed: it only picks the suffix. Any
    ''' other cosa, including 4, gives an empty string.
    ''' </summary>
    Public Function DescrizioneSigmaMax_(ByVal cosa As Integer, ByVal coeff As Double, Optional ByVal spe5cm As Integer = 0) As String

        'calcola la descrizione in base ai parametri
        'cosa = 0 -> cls compresso combinazione rara (fck * coeff)
        'cosa = 1 ->    "          "     "  qp
        'cosa = 2 -> cls teso  combinazione rara (fctm * coeff)
        'cosa = 3 ->   "     "                  qp
        ' coeff = coefficiente

        Dim coeff5mm As String
        If (spe5cm = 1) Then
            coeff5mm = "0.8*"
        Else
            coeff5mm = ""
        End If
        If (cosa = 0) Then
            DescrizioneSigmaMax_ = "S rara (" & coeff5mm & coeff & "*fck)"
        ElseIf (cosa = 1) Then
            DescrizioneSigmaMax_ = "S q.p. (" & coeff5mm & coeff & "*fck)"
        ElseIf (cosa = 2) Then
            DescrizioneSigmaMax_ = "S trazione rare  (" & coeff5mm & coeff & "*fck)"
        ElseIf (cosa = 3) Then
            DescrizioneSigmaMax_ = "S (" & coeff5mm & coeff & "*fck)"
        ElseIf (cosa >= 5 And cosa <= 8) Then

            'fessurazione
            If (coeff = 999999) Then
                coeff5mm = "(NO limite)"
            ElseIf (coeff < 0.000001) Then
                coeff5mm = "(decompr.)"
            Else
                coeff5mm = "(fctm/1.2)"
            End If
            If (cosa = 5) Then
                DescrizioneSigmaMax_ = "S freq." & coeff5mm
            ElseIf (cosa = 6) Then
                DescrizioneSigmaMax_ = "S q.p." & coeff5mm
            ElseIf (cosa = 7) Then
                DescrizioneSigmaMax_ = "S rare" & coeff5mm
            ElseIf (cosa = 8) Then
                DescrizioneSigmaMax_ = "Sj rare" & coeff5mm
            End If
        Else
            DescrizioneSigmaMax_ = ""
        End If


    End Function
    ''' <summary>
    ''' The order is required. Events are suppressed while InitializeComponent sets initial control
    ''' states. The working slot is then filled from the defaults before the panels are set up and
    ''' written from slot 1.
    ''' </summary>
    Public Sub New()


        MyBase.New()
        m_DisattivaEvento = True

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_DisattivaEvento = False


        'copio il contenuto di default da default a corrente
        copiaDatabaseMateriali(0, 1)

        PannelloImposta()
        PannelloScrivi(1)


    End Sub
#Region "---------------------------------eventi------------------------------"
    ''' <summary>
    ''' Confirming promotes the working copy (slot 1) into the default slot (0). Cancel skips this
    ''' copy, so slot 0 keeps its earlier contents.
    ''' </summary>
    Private Sub c_bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_ok.Click

        'copio il contenuto della tabella corrente nella tabella di default
        'utile per le verifiche davanti al profilario
        copiaDatabaseMateriali(1, 0)

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub c_bt_canc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_bt_canc.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Sets the image dialog's title, its active-picture flag and an empty file name before showing
    ''' it modally.
    ''' </summary>
    Private Sub aiuto_tabClassi_c_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles aiuto_tabClassi_c.Click

        DlgImmagini.Im2_form_imm_formtext = "EC2 - [8.10.2] - Figura 8.17"
        DlgImmagini.Im2_form_imm_PBattivo = 1
        DlgImmagini.Im2_form_imm_nomfil = ""
        DlgImmagini.ShowDialog()

    End Sub

    ''' <summary>
    ''' Pattern shared by the handlers below: ignore the change while the flag is set, store the new
    ''' value in slot 1 of its g_db array, then recompute the whole panel.
    ''' </summary>
    Private Sub c_ambiente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ambiente.SelectedIndexChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_ambiente(1) = c_ambiente.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_clstra_SpeMin5cm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_clstra_SpeMin5cm.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_SpeMin5cm(1) = vb1_interoDaBooleano_(c_clstra_SpeMin5cm.Checked)
        PannelloDipendenzeFisse()
    End Sub

    ''' <summary>
    ''' The handlers with no Handles clause only refresh the panel and store nothing in g_db.
    ''' </summary>
    Private Sub c_clstra_ArmSussTesa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_clstra_ArmSussTesa1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_clstra_ArmSussTesa0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_clstra_ArmSussTesa1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_fer_tip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fer_tip.SelectedIndexChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_Fer_Tipo(1) = c_fer_tip.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_cav_incl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cav_incl.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_Cav_DiaIncl(1) = vb1_interoDaBooleano_(c_cav_incl.Checked)
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_anc_automatico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_anc_automatico.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_Anc_automatico(1) = vb1_interoDaBooleano_(c_anc_automatico.Checked)
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_cav_tip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cav_tip.SelectedIndexChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_Cav_Tipo(1) = c_cav_tip.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_clstra_gc_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_fer_omo_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_cav_omo_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_perditeCome_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_perditeCome.SelectedIndexChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.sp2_perdite(1) = c_perditeCome.SelectedIndex
        PannelloDipendenzeFisse()
    End Sub

    ''' <summary>
    ''' Copies the first four grid columns back into the loss arrays for each of the g_db.sp2_numero
    ''' rows, dividing by MOLEPS. This reverses the multiplication by MOLEPS used when strains are
    ''' displayed. This handler does not check m_DisattivaEvento, so it also runs when the grid is
    ''' changed from code.
    ''' </summary>
    Private Sub c_CtrGriPerdite_ISGriTextChanged(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriIndexEventArgs) Handles c_CtrGriPerdite.ISGriTextChanged
        'riversa la tabella nelle variabili di output
        Dim Indrig As Integer


        For Indrig = 0 To g_db.sp2_numero - 1
            g_db.sp2_ritiro(1, Indrig) = c_CtrGriPerdite.GriValoreNumero(Indrig, 0) / MOLEPS
            g_db.sp2_fluage(1, Indrig) = c_CtrGriPerdite.GriValoreNumero(Indrig, 1) / MOLEPS
            g_db.sp2_rilass(1, Indrig) = c_CtrGriPerdite.GriValoreNumero(Indrig, 2) / MOLEPS
            g_db.sp2_pertot(1, Indrig) = c_CtrGriPerdite.GriValoreNumero(Indrig, 3) / MOLEPS
        Next

    End Sub

    ''' <summary>
    ''' Every pending grid edit is accepted, with no validation at this stage.
    ''' </summary>
    Private Sub c_CtrGriPerdite_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_CtrGriPerdite.ISGriTextChanging
        e.ConsentiModifica = True
    End Sub

    Private Sub c_stagionatura_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_MoltfptkRilass_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_rckvariabile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (m_DisattivaEvento) Then Exit Sub
        PannelloDipendenzeFisse()
    End Sub

    Private Sub c_CtrGriRck_ISGriTextChanging(ByVal sender As Object, ByVal e As MideVan.CtrGriStringhe.ISGriTextChangingEventArgs)
        e.ConsentiModifica = True
    End Sub

    ''' <summary>
    ''' Stores the modulus mode as an integer in slot 1. The refresh then swaps which of the user
    ''' and automatic modulus boxes is enabled.
    ''' </summary>
    Private Sub c_clstra_Ecome_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_clstra_Ecome.CheckedChanged
        If (m_DisattivaEvento) Then Exit Sub
        g_db.nr2_N08_clT_Ecome(1) = vb1_interoDaBooleano_(c_clstra_Ecome.Checked)
        PannelloDipendenzeFisse()
    End Sub


#End Region


End Class
