' Shows a wall's concrete and steel quantities and lets the user edit two unit prices to get
' costs. Captions come from the language code in g_dp; on load, results held in shared RIS_
' variables are formatted into text boxes, and the form widens to show a second steel panel when
' any of fe_stf_si, fe_armT_si or fe_atf_si is True. The two price controls write back to
' RIS_C_u_cls and RIS_C_u_acc and call AggiornaCosti, which recomputes the RIS_C_ costs from the
' shared values. m_eventoff keeps load-time assignments to those controls from being stored as
' user edits.
Imports MideVan
Public Class InfoMuro

    ''' <summary>
    ''' Starts True so ValueChanged events raised while the form is built or loaded do not overwrite
    ''' the shared unit prices; InfoMuro_Load clears it only after every control has been filled.
    ''' </summary>
    Public m_eventoff As Boolean = True
#Region "open, close, layout"

    ''' <summary>
    ''' Only closes the form; price edits are already stored in the shared variables as they happen,
    ''' so there is nothing to save here.
    ''' </summary>
    Private Sub btn_mat_EC_confEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_esci.Click
        Me.Close()
    End Sub
    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Called after InitializeComponent so the controls already exist, and before
        ' AggiornaLingua so the captions are set on the finished layout.
        Call WGui.ScalaFontDpi(Me, 96)
        ' Aggiunge le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        AggiornaLingua(False)

    End Sub
    ''' <summary>
    ''' The language code is compared case-insensitively, so "EN" or "Fr" also match. Any other code
    ''' applies Italian only when forza is True; with False, as the constructor passes, the controls
    ''' keep their existing text.
    ''' </summary>
    Public Sub AggiornaLingua(ByVal forza As Boolean)
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            Call AggiornaLinguaEn()
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            Call AggiornaLinguaFr()
        ElseIf forza = True Then
            Call AggiornaLinguaIt()
        End If

    End Sub
    ''' <summary>
    ''' Sets the same controls as AggiornaLinguaEn and AggiornaLinguaFr; a control added to the form
    ''' must be added to all three routines or it keeps its old caption in one language.
    ''' </summary>
    Private Sub AggiornaLinguaIt()

        Me.txt_cls_p_tot.Text = "0"
        Me.Label16.Text = "3"
        Me.Label17.Text = "m"
        Me.txt_cls_v_tot.Text = "0"
        Me.Label12.Text = "daN"
        Me.txt_cls_p_fnd.Text = "0"
        Me.Label14.Text = "daN"
        Me.txt_cls_p_f.Text = "0"
        Me.Label15.Text = "Pesi :"
        Me.Label6.Text = "3"
        Me.Label7.Text = "m"
        Me.txt_cls_v_fnd.Text = "0"
        Me.Label8.Text = "Fond. ="
        Me.Label5.Text = "3"
        Me.Label4.Text = "m"
        Me.txt_cls_v_f.Text = "0"
        Me.Label3.Text = "Fusto ="
        Me.Label2.Text = "Volumi :"
        Me.Label94.Text = "- CALCESTRUZZO -"
        Me.Label1.Text = "- ACCIAIO -"
        Me.bt_esci.Text = "      Conferma"
        Me.Label9.Text = "daN"
        Me.txt_acc_p_tot.Text = "0"
        Me.Label11.Text = "m"
        Me.txt_acc_l_tot.Text = "0"
        Me.Label18.Text = "daN"
        Me.txt_acc_p_fnd.Text = "0"
        Me.Label19.Text = "daN"
        Me.txt_acc_p_f.Text = "0"
        Me.Label20.Text = "Pesi :"
        Me.Label22.Text = "m"
        Me.txt_acc_l_fnd.Text = "0"
        Me.Label23.Text = "Fond. ="
        Me.Label25.Text = "m"
        Me.txt_acc_l_f.Text = "0"
        Me.Label26.Text = "Fusto ="
        Me.Label27.Text = "Lunghezze :"
        Me.Label10.Text = "- Prezzi unitari e Computo-"
        Me.Label24.Text = "Cls ="
        Me.Label28.Text = "Acciaio ="
        Me.Label21.Text = "€ / m"
        Me.Label29.Text = "3"
        Me.Label31.Text = "€ / daN"
        Me.txt_cls_c_tot.Text = "0"
        Me.txt_acc_c_tot.Text = "0"
        Me.Label33.Text = "€"
        Me.Label30.Text = "€"
        Me.txt_c_tot.Text = "0"
        Me.Label32.Text = "€"
        Me.Label34.Text = "( valori da intendersi a modulo di calcolo )"
        Me.Label49.Text = "tot. Pesi :"
        Me.Label48.Text = "tot. Lunghezze :"
        Me.Label46.Text = "daN"
        Me.txt_acc_p_TOT_.Text = "0"
        Me.Label47.Text = "m"
        Me.txt_acc_l_TOT_.Text = "0"
        Me.Label38.Text = "daN"
        Me.txt_acc_p_T_f.Text = "0"
        Me.Label41.Text = "m"
        Me.txt_acc_l_T_f.Text = "0"
        Me.Label42.Text = "Arm.Long. ="
        Me.Label35.Text = "- ACCIAIO ""longitudinale"" -"
        Me.Label36.Text = "daN"
        Me.txt_acc_p_trv_tot.Text = "0"
        Me.Label37.Text = "m"
        Me.txt_acc_l_trv_tot.Text = "0"
        Me.Label39.Text = "daN"
        Me.txt_acc_p_S_f.Text = "0"
        Me.Label40.Text = "Pesi :"
        Me.Label43.Text = "m"
        Me.txt_acc_l_S_f.Text = "0"
        Me.Label44.Text = "Staffe ="
        Me.Label45.Text = "Lunghezze :"
        Me.Label50.Text = "daN"
        Me.txt_acc_p_F_f.Text = "0"
        Me.Label51.Text = "m"
        Me.txt_acc_l_F_f.Text = "0"
        Me.Label52.Text = "Tag. fond. ="
        Me.Text = "Info Muro"
    End Sub
    ''' <summary>
    ''' English captions; the numeric boxes are reset to "0" exactly as in the Italian routine.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Me.txt_cls_p_tot.Text = "0"
        Me.Label16.Text = "3"
        Me.Label17.Text = "m"
        Me.txt_cls_v_tot.Text = "0"
        Me.Label12.Text = "daN"
        Me.txt_cls_p_fnd.Text = "0"
        Me.Label14.Text = "daN"
        Me.txt_cls_p_f.Text = "0"
        Me.Label15.Text = "Weights :"
        Me.Label6.Text = "3"
        Me.Label7.Text = "m"
        Me.txt_cls_v_fnd.Text = "0"
        Me.Label8.Text = "Foot. ="
        Me.Label5.Text = "3"
        Me.Label4.Text = "m"
        Me.txt_cls_v_f.Text = "0"
        Me.Label3.Text = "Stem ="
        Me.Label2.Text = "Volume :"
        Me.Label94.Text = "- CONCRETE -"
        Me.Label1.Text = "- STEEL -"
        Me.bt_esci.Text = "      OK"
        Me.Label9.Text = "daN"
        Me.txt_acc_p_tot.Text = "0"
        Me.Label11.Text = "m"
        Me.txt_acc_l_tot.Text = "0"
        Me.Label18.Text = "daN"
        Me.txt_acc_p_fnd.Text = "0"
        Me.Label19.Text = "daN"
        Me.txt_acc_p_f.Text = "0"
        Me.Label20.Text = "Weights :"
        Me.Label22.Text = "m"
        Me.txt_acc_l_fnd.Text = "0"
        Me.Label23.Text = "Foot. ="
        Me.Label25.Text = "m"
        Me.txt_acc_l_f.Text = "0"
        Me.Label26.Text = "Stem ="
        Me.Label27.Text = "Lengths :"
        Me.Label10.Text = "- Unit prices and Bill of quantities -"
        Me.Label24.Text = "Conc. ="
        Me.Label28.Text = "Steel ="
        Me.Label21.Text = "€ / m"
        Me.Label29.Text = "3"
        Me.Label31.Text = "€ / daN"
        Me.txt_cls_c_tot.Text = "0"
        Me.txt_acc_c_tot.Text = "0"
        Me.Label33.Text = "€"
        Me.Label30.Text = "€"
        Me.txt_c_tot.Text = "0"
        Me.Label32.Text = "€"
        Me.Label34.Text = "( values refer to a single module )"
        Me.Label49.Text = "tot. Weights :"
        Me.Label48.Text = "tot. Lengths :"
        Me.Label46.Text = "daN"
        Me.txt_acc_p_TOT_.Text = "0"
        Me.Label47.Text = "m"
        Me.txt_acc_l_TOT_.Text = "0"
        Me.Label38.Text = "daN"
        Me.txt_acc_p_T_f.Text = "0"
        Me.Label41.Text = "m"
        Me.txt_acc_l_T_f.Text = "0"
        Me.Label42.Text = "Long. Reinf. ="
        Me.Label35.Text = "- ""longitudinal"" STEEL -"
        Me.Label36.Text = "daN"
        Me.txt_acc_p_trv_tot.Text = "0"
        Me.Label37.Text = "m"
        Me.txt_acc_l_trv_tot.Text = "0"
        Me.Label39.Text = "daN"
        Me.txt_acc_p_S_f.Text = "0"
        Me.Label40.Text = "Weights :"
        Me.Label43.Text = "m"
        Me.txt_acc_l_S_f.Text = "0"
        Me.Label44.Text = "Staffe ="
        Me.Label45.Text = "Lengths :"
        Me.Label50.Text = "daN"
        Me.txt_acc_p_F_f.Text = "0"
        Me.Label51.Text = "m"
        Me.txt_acc_l_F_f.Text = "0"
        Me.Label52.Text = "Shear foot. ="
        Me.Text = "Wall Info"
    End Sub
    ''' <summary>
    ''' French captions; the same control set and the same "0" reset as the other two language
    ''' routines.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Me.txt_cls_p_tot.Text = "0"
        Me.Label16.Text = "3"
        Me.Label17.Text = "m"
        Me.txt_cls_v_tot.Text = "0"
        Me.Label12.Text = "daN"
        Me.txt_cls_p_fnd.Text = "0"
        Me.Label14.Text = "daN"
        Me.txt_cls_p_f.Text = "0"
        Me.Label15.Text = "Poids :"
        Me.Label6.Text = "3"
        Me.Label7.Text = "m"
        Me.txt_cls_v_fnd.Text = "0"
        Me.Label8.Text = "Seme. ="
        Me.Label5.Text = "3"
        Me.Label4.Text = "m"
        Me.txt_cls_v_f.Text = "0"
        Me.Label3.Text = "Voile ="
        Me.Label2.Text = "Volume :"
        Me.Label94.Text = "- BÉTON -"
        Me.Label1.Text = "- ACIER -"
        Me.bt_esci.Text = "      OK"
        Me.Label9.Text = "daN"
        Me.txt_acc_p_tot.Text = "0"
        Me.Label11.Text = "m"
        Me.txt_acc_l_tot.Text = "0"
        Me.Label18.Text = "daN"
        Me.txt_acc_p_fnd.Text = "0"
        Me.Label19.Text = "daN"
        Me.txt_acc_p_f.Text = "0"
        Me.Label20.Text = "Poids :"
        Me.Label22.Text = "m"
        Me.txt_acc_l_fnd.Text = "0"
        Me.Label23.Text = "Seme. ="
        Me.Label25.Text = "m"
        Me.txt_acc_l_f.Text = "0"
        Me.Label26.Text = "Voile ="
        Me.Label27.Text = "Longueurs :"
        Me.Label10.Text = "- Prix unitaires et devis quantitatif estimatif -"
        Me.Label24.Text = "Béton ="
        Me.Label28.Text = "Acier ="
        Me.Label21.Text = "€ / m"
        Me.Label29.Text = "3"
        Me.Label31.Text = "€ / daN"
        Me.txt_cls_c_tot.Text = "0"
        Me.txt_acc_c_tot.Text = "0"
        Me.Label33.Text = "€"
        Me.Label30.Text = "€"
        Me.txt_c_tot.Text = "0"
        Me.Label32.Text = "€"
        Me.Label34.Text = "( les valeurs se réfèrent à un seul module )"
        Me.Label49.Text = "Poids total :"
        Me.Label48.Text = "Longueur totale :"
        Me.Label46.Text = "daN"
        Me.txt_acc_p_TOT_.Text = "0"
        Me.Label47.Text = "m"
        Me.txt_acc_l_TOT_.Text = "0"
        Me.Label38.Text = "daN"
        Me.txt_acc_p_T_f.Text = "0"
        Me.Label41.Text = "m"
        Me.txt_acc_l_T_f.Text = "0"
        Me.Label42.Text = "Long. Reinf. ="
        Me.Label35.Text = "- ""longitudinal"" ACIER -"
        Me.Label36.Text = "daN"
        Me.txt_acc_p_trv_tot.Text = "0"
        Me.Label37.Text = "m"
        Me.txt_acc_l_trv_tot.Text = "0"
        Me.Label39.Text = "daN"
        Me.txt_acc_p_S_f.Text = "0"
        Me.Label40.Text = "Poids :"
        Me.Label43.Text = "m"
        Me.txt_acc_l_S_f.Text = "0"
        Me.Label44.Text = "Cadres ="
        Me.Label45.Text = "Longueurs :"
        Me.Label50.Text = "daN"
        Me.txt_acc_p_F_f.Text = "0"
        Me.Label51.Text = "m"
        Me.txt_acc_l_F_f.Text = "0"
        Me.Label52.Text = "Cadres seme. ="
        Me.Text = "Info Mur"
    End Sub

#End Region

    Private Sub num_cls_c_u_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles num_cls_c_u.ValueChanged
        ' The value is stored only outside loading, but AggiornaCosti runs either way, so setting
        ' the control in InfoMuro_Load still recomputes the cost totals from the shared values.
        If m_eventoff = False Then RIS_C_u_cls = CDbl(num_cls_c_u.Value)
        AggiornaCosti()
    End Sub

    Private Sub InfoMuro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When any of the three flags is set, the wider layout at 793 pixels exposes the second
        ' steel panel and the first steel heading is relabelled as vertical; otherwise the form is
        ' narrowed to 530 pixels and the button moves left to stay inside it.
        If (fe_stf_si = True) Or (fe_armT_si = True) Or (fe_atf_si = True) Then

            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                Me.Label1.Text = "- ""vertical"" STEEL -"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                Me.Label1.Text = "- ACIER ""vertical"" -"
            Else
                Me.Label1.Text = "- ACCIAIO ""verticale"" -"
            End If
            Me.Width = 793
            Me.Height = 299
            ' Placed to sit under Panel11, whose bottom edge is at y = 233.
            Me.bt_esci.Location = New Point(700, 238)

        Else
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                Me.Label1.Text = "- STEEL -"
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                Me.Label1.Text = "- ACIER -"
            Else
                Me.Label1.Text = "- ACCIAIO -"
            End If
            Me.Width = 530
            Me.Height = 299
            Me.bt_esci.Location = New Point(438, 238)
        End If
        ' Set again so the num_*.Value assignments below raise ValueChanged without writing the
        ' shared unit prices back.
        m_eventoff = True


        ' N1 and N3 format with the current culture's group and decimal separators, so for example
        ' 4600 shows as "4,600.0" under an English culture.
        Me.txt_cls_p_f.Text = String.Format("{0:N1}", RIS_PesFustoMuro)
        Me.txt_cls_p_fnd.Text = String.Format("{0:N1}", RIS_PesFondazMuro)
        ' The concrete total weight excludes RIS_PesRivestimento: with RIS_PesTotaleMuro = 5000
        ' and RIS_PesRivestimento = 400 the box shows 4600.0.
        Me.txt_cls_p_tot.Text = String.Format("{0:N1}", RIS_PesTotaleMuro - RIS_PesRivestimento)
        Me.txt_cls_v_f.Text = String.Format("{0:N3}", RIS_VolFustoMuro)
        Me.txt_cls_v_fnd.Text = String.Format("{0:N3}", RIS_VolFondazMuro)
        Me.txt_cls_v_tot.Text = String.Format("{0:N3}", RIS_VolTotaleMuro)
        ' NumericUpDown rejects a Value outside its Minimum..Maximum, so RIS_C_u_cls must lie in
        ' the control's range.
        Me.num_cls_c_u.Value = CDec(RIS_C_u_cls)
        ' Written after the Value assignment so this box shows the current RIS_C_t_cls, including
        ' any value the ValueChanged handler has just recomputed.
        Me.txt_cls_c_tot.Text = (RIS_C_t_cls).ToString

        Me.txt_acc_p_f.Text = RIS_PesFustoAcc.ToString
        Me.txt_acc_p_fnd.Text = RIS_PesFondazAcc.ToString
        Me.txt_acc_l_f.Text = RIS_LunFustoAcc.ToString
        Me.txt_acc_l_fnd.Text = RIS_LunFondazAcc.ToString

        Me.txt_acc_p_S_f.Text = RIS_PesFustoAcc_stf.ToString
        Me.txt_acc_p_T_f.Text = RIS_PesFustoAcc_trv.ToString
        Me.txt_acc_p_F_f.Text = RIS_PesFondAcc_atf.ToString

        Me.txt_acc_l_S_f.Text = RIS_LunFustoAcc_stf.ToString
        Me.txt_acc_l_T_f.Text = RIS_LunFustoAcc_trv.ToString
        Me.txt_acc_l_F_f.Text = RIS_LunFondAcc_atf.ToString


        ' With the flags set, the upper steel boxes show the _l totals and the full totals move to
        ' the extra panel; otherwise the upper boxes show the full totals directly.
        If (fe_stf_si = True) Or (fe_armT_si = True) Or (fe_atf_si = True) Then
            Me.txt_acc_l_TOT_.Text = RIS_LunTotaleAcc.ToString
            Me.txt_acc_p_TOT_.Text = RIS_PesTotaleAcc.ToString

            Me.txt_acc_p_tot.Text = RIS_PesTotaleAcc_l.ToString
            Me.txt_acc_l_tot.Text = RIS_LunTotaleAcc_l.ToString
        Else
            Me.txt_acc_p_tot.Text = RIS_PesTotaleAcc.ToString
            Me.txt_acc_l_tot.Text = RIS_LunTotaleAcc.ToString
        End If
        ' These two boxes are filled in both layouts, even when their panel is outside the
        ' narrower form.
        Me.txt_acc_p_trv_tot.Text = RIS_PesTotaleAcc_t.ToString
        Me.txt_acc_l_trv_tot.Text = RIS_LunTotaleAcc_t.ToString


        Me.num_acc_c_u.Value = CDec(RIS_C_u_acc)
        Me.txt_acc_c_tot.Text = (RIS_C_t_acc).ToString
        Me.txt_c_tot.Text = RIS_C_muro.ToString
        Me.bt_esci.Focus()
        ' Cleared last, so only user changes from here on update RIS_C_u_cls and RIS_C_u_acc.
        m_eventoff = False
    End Sub

    Private Sub num_acc_c_u_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles num_acc_c_u.ValueChanged
        ' Same pattern as the concrete price: stored only when not loading, with costs recomputed
        ' in both cases.
        If m_eventoff = False Then RIS_C_u_acc = CDbl(num_acc_c_u.Value)
        AggiornaCosti()
    End Sub

    ''' <summary>
    ''' Recomputes every cost from the shared quantities and current unit prices, then shows them
    ''' unformatted. Example: a concrete price of 100 with RIS_VolTotaleMuro = 2.5 gives 250; a
    ''' steel price of 1.2 with RIS_PesTotaleAcc = 150 gives 180; RIS_C_muro is 430.
    ''' </summary>
    Private Sub AggiornaCosti()
        RIS_C_t_cls = RIS_C_u_cls * RIS_VolTotaleMuro
        ' Steel cost always uses RIS_PesTotaleAcc, even in the wider layout where the upper steel
        ' weight box shows RIS_PesTotaleAcc_l.
        RIS_C_t_acc = RIS_C_u_acc * RIS_PesTotaleAcc
        RIS_C_muro = RIS_C_t_cls + RIS_C_t_acc
        Me.txt_cls_c_tot.Text = (RIS_C_t_cls).ToString
        Me.txt_acc_c_tot.Text = (RIS_C_t_acc).ToString
        Me.txt_c_tot.Text = RIS_C_muro.ToString
    End Sub
End Class
