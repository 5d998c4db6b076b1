' Drives a normative-settings dialog with two tabs, one for the NTC standard and one for the
' Eurocodes, each with its own coefficient groups and Confirm, Cancel and Restore buttons. On
' load, it selects the tab that matches NOR_nor and checks the radio button for the stored design
' approach in NOR_EC_appro. It then fills both tabs through AssegnaCoeffNTC and AssegnaCoeffEC,
' with b_eventoff raised so the approach handlers ignore these programmatic changes. Later,
' picking another approach writes NOR_EC_appro back and refreshes the explanatory text built by
' TestoApprocci. Three caption routines (Italian, English, French) set every visible label, button
' text and tooltip for both tabs.
Imports TorreVik.Module1_mur

Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the Italian captions for both tabs; the English and French routines set the same
    ''' controls in nearly the same order, so a control added to the form needs a line in all three.
    ''' </summary>
    Private Sub AggiornaLinguaIt()
        ' The leading spaces in button texts are kept in every language.
        Button1.Text = "     Ripristina"
        c_tip.SetToolTip(Button1, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & vbCrLf & "I coefficienti sulle azioni, in questo caso, vengono tratti dalla Tabella 6.2.I (progettazione geotecnica).")
        Annulla.Text = "     Annulla"
        Conferma.Text = "      Conferma"

        ' The NTC tab title stays in Italian in all three language routines.
        c_tab_ntc.Text = "Norme Tecniche per le Costruzioni 17/01/18 - NTC"
        c_tab_ec.Text = "Eurocodici"

        GroupBox6.Text = "Coeff. resist. ancoraggi"
        Label52.Text = "(temporanei)"
        Label48.Text = "R3"
        ' The R1/R2 text boxes for anchorages, and R1/R3 for global stability, are given a dash as
        ' their text here, in every language.
        txt_R1_ape.Text = "-"
        Label49.Text = "R1"
        txt_R2_ape.Text = "-"
        Label50.Text = "R2"
        Label51.Text = "(permanenti)"

        GroupBox5.Text = "Analisi di stabilità globale"
        txt_R3_sg.Text = "-"
        Label47.Text = "R3"
        txt_R1_sg.Text = "-"
        Label46.Text = "R1"
        Label45.Text = "R2"
        Label10.Text = "(Res. al taglio)"
        bt_allarga.Text = "     Annulla"
        GroupBox4.Text = "Coeff. resist. geotecniche"
        Label42.Text = "(Res. terreno a valle)"
        Label43.Text = "R;r"
        Label19.Text = "(Scorrimento)"
        Label20.Text = "(Capacità portante)"
        Label61.Text = "(Ribaltamento)"
        Label67.Text = "(* s = sismico)"
        Label68.Text = "(* s = sismico)"
        Label23.Text = "R;h"
        ' Single-letter labels such as "g", "f" and "s", and codes such as R1, M2 and A1, get the
        ' same text in all three languages; only the parenthesised descriptions are translated.
        Label24.Text = "g"
        Label25.Text = "R;v"
        Label26.Text = "g"
        Label27.Text = "R3"
        Label21.Text = "R2"
        Label22.Text = "R1"
        Label44.Text = "g"
        GroupBox3.Text = "Coeff. proprietà terreno"
        Label7.Text = "(Resistenza al taglio " & vbCrLf & "non drenata)" & vbCrLf
        Label6.Text = "(Angolo d'attrito)"
        Label5.Text = "(Coesione)"
        Label17.Text = "Su"
        Label18.Text = "g"
        Label13.Text = "f"
        Label16.Text = "g"
        Label14.Text = "C'"
        Label15.Text = "g"
        Label12.Text = "M2"
        Label11.Text = "M1"
        GroupBox2.Text = "Coeff. sulle azioni"
        Label53.Text = "s"
        Label54.Text = "f"
        Label55.Text = "(Variabili" & vbCrLf & "da traffico)"
        Label56.Text = "Q"
        Label57.Text = "g"
        Label41.Text = "s"
        Label40.Text = "s"
        Label39.Text = "s"
        Label38.Text = "f"
        Label37.Text = "f"
        Label36.Text = "f"
        Label35.Text = "A2"
        Label30.Text = "A1"
        Label32.Text = "G2"
        Label33.Text = "g"
        Label31.Text = "EQU"
        Label28.Text = "(Permanenti non " & vbCrLf & "strutturali)" & vbCrLf
        Label4.Text = "(Variabili)"
        Label3.Text = "(Permanenti)"
        Label8.Text = "Q"
        Label9.Text = "g"
        Label2.Text = "G1"
        Label1.Text = "g"
        Label29.Text = "GEO"
        Label34.Text = "STR"
        ' The NTC tab has two Restore buttons. Button1's tooltip cites Table 6.2.I and Button3's
        ' cites Table 5.1.V, and their click handlers pass 0 and 1 to the same default routine.
        Button2.Text = "     Unitari"
        c_tip.SetToolTip(Button2, "Assegna il valore unitario a tutti i coefficiente di sicurezza.")
        Button4.Text = "     Coefficienti"
        Button5.Text = "     Fessuraz."
        Button6.Text = "     Pali"
        Button7.Text = "     Altro"
        Button3.Text = "     Ripristina"
        c_tip.SetToolTip(Button3, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & vbCrLf & "I coefficienti sulle azioni, in questo caso, vengono tratti dalla Tabella 5.1.V (azioni sui ponti stradali).")

        ' From here on the captions belong to the Eurocode tab, whose controls carry the "_ec"
        ' suffix.
        Button1_ec.Text = "     Ripristina"
        c_tip.SetToolTip(Button1_ec, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & vbCrLf & "I coefficienti sulle azioni, in questo caso, vengono tratti dalla Tabella 6.2.I (progettazione geotecnica).")
        Annulla_ec.Text = "     Annulla"
        Conferma_ec.Text = "      Conferma"

        GroupBox6_ec.Text = "Coeff. resist. ancoraggi"
        Label52_ec.Text = "(temporanei)"
        Label51_ec.Text = "(permanenti)"

        GroupBox5_ec.Text = "Analisi di stabilità globale"
        bt_allarga_ec.Text = "     Annulla"
        ' These combination labels are enabled only when approach 1 is selected; see the load
        ' handler and the radio handlers.
        lb_combinaz2_ec.Text = "Combinazione 2"
        lb_combinaz1_ec.Text = "Combinazione 1"

        GroupBox4_ec.Text = "Coeff. resist. geotecniche"
        Label42_ec.Text = "(Res. terreno a valle)"
        Label23_ec.Text = "(Res. a scorrimento)"
        Label24_ec.Text = "(Scivolamento)"
        Label25_ec.Text = "(Capacità portante)"
        GroupBox3_ec.Text = "Coeff. proprietà terreno"

        GroupBox2_ec.Text = "Coeff. sulle azioni"
        Label57_ec.Text = "(Variabili" & vbCrLf & "da traffico)"
        Label35_ec.Text = "(Coesione)"

        Label33_ec.Text = "(Resistenza al taglio " & vbCrLf & "non drenata)" & vbCrLf
        Label71_ec.Text = "(Permanenti non " & vbCrLf & "strutturali)" & vbCrLf
        Label72_ec.Text = "(Variabili)"
        Label73_ec.Text = "(Permanenti)"
        Label34_ec.Text = "(Angolo d'attrito)"
        ' The radio buttons labelled here are the ones whose CheckedChanged handlers store the
        ' chosen approach in NOR_EC_appro.
        rb_approc3_ec.Text = "Approccio progettuale 3"
        rb_approc2_ec.Text = "Approccio progettuale 2"
        rb_approc1_ec.Text = "Approccio progettuale 1"
        Button2_ec.Text = "     Unitari"
        c_tip.SetToolTip(Button2_ec, "Assegna il valore unitario a tutti i coefficiente di sicurezza.")
        Button4_ec.Text = "     Coefficienti"
        Button5_ec.Text = "     Fessuraz."
        Button6_ec.Text = "     Pali"
        c_tip.SetToolTip(Button3, "Imposta i coefficienti di sicurezza secondo normativa NTC18." & vbCrLf & "I coefficienti sulle azioni, in questo caso, vengono tratti dalla Tabella 5.1.V (azioni sui ponti stradali).")
        ' Sets the window title last, after all the controls on both tabs.
        Me.Text = "Normativa"
    End Sub

    ''' <summary>
    ''' English counterpart of the Italian caption routine: it touches the same controls, with
    ''' translated descriptions and unchanged symbol labels.
    ''' </summary>
    Private Sub AggiornaLinguaEn()
        Button1.Text = "     Restore"
        ' The tooltip text is built by concatenation across continued lines, so it is a single
        ' string with one line break after the first sentence.
        c_tip.SetToolTip(Button1, "Restore the safety factors according to NTC18." & vbCrLf & "The partial factors for actions, " & _
                         "in this case, are taken from Table 6.2.I " & "(geotechnical design).")
        Annulla.Text = "     Cancel"
        Conferma.Text = "      OK"

        ' Like the other languages, this keeps the Italian NTC tab title and translates only the
        ' Eurocode tab title.
        c_tab_ntc.Text = "Norme Tecniche per le Costruzioni 17/01/18 - NTC"
        c_tab_ec.Text = "Eurocodes"

        GroupBox6.Text = "Factor for anchorages"
        Label52.Text = "(temporary)"
        Label48.Text = "R3"
        txt_R1_ape.Text = "-"
        Label49.Text = "R1"
        txt_R2_ape.Text = "-"
        Label50.Text = "R2"
        Label51.Text = "(permanent)"

        GroupBox5.Text = "Global stability analysis"
        txt_R3_sg.Text = "-"
        Label47.Text = "R3"
        txt_R1_sg.Text = "-"
        Label46.Text = "R1"
        Label45.Text = "R2"
        Label10.Text = "(Sliding resistance)"
        bt_allarga.Text = "     Cancel"
        GroupBox4.Text = "Partial resistance factors"
        Label42.Text = "(Earth resistance)"
        Label43.Text = "R;r"
        Label19.Text = "(Sliding resistance)"
        Label20.Text = "(Bearing capacity)"
        Label61.Text = "(Overturning)"
        Label67.Text = "(* s = seismic)"
        Label68.Text = "(* s = seismic)"
        Label23.Text = "R;h"
        Label24.Text = "g"
        Label25.Text = "R;v"
        Label26.Text = "g"
        Label27.Text = "R3"
        Label21.Text = "R2"
        Label22.Text = "R1"
        Label44.Text = "g"
        GroupBox3.Text = "Factors for soil parameters"
        Label7.Text = "(Undrained shear " & vbCrLf & "strength)" & vbCrLf
        Label6.Text = "(Angle of shearing resistance)"
        Label5.Text = "(Effective cohesion)"
        Label17.Text = "Su"
        Label18.Text = "g"
        Label13.Text = "f"
        Label16.Text = "g"
        Label14.Text = "C'"
        Label15.Text = "g"
        Label12.Text = "M2"
        Label11.Text = "M1"
        GroupBox2.Text = "Partial factors on actions"
        Label53.Text = "s"
        Label54.Text = "f"
        Label55.Text = "(Variable loads" & vbCrLf & "from traffic)"
        Label56.Text = "Q"
        Label57.Text = "g"
        Label41.Text = "s"
        Label40.Text = "s"
        Label39.Text = "s"
        Label38.Text = "f"
        Label37.Text = "f"
        Label36.Text = "f"
        Label35.Text = "A2"
        Label30.Text = "A1"
        Label32.Text = "G2"
        Label33.Text = "g"
        Label31.Text = "EQU"
        Label28.Text = "(Non structural " & vbCrLf & "permanent actions)" & vbCrLf
        Label4.Text = "(Variable)"
        Label3.Text = "(Permanent)"
        Label8.Text = "Q"
        Label9.Text = "g"
        Label2.Text = "G1"
        Label1.Text = "g"
        Label29.Text = "GEO"
        Label34.Text = "STR"
        ' The "Unitary" button's confirmation message, shown in Button2_Click, is likewise
        ' localised by language code.
        Button2.Text = "     Unitary"
        c_tip.SetToolTip(Button2, "Assign a unit value to all the safety factors.")
        Button4.Text = "     Factors"
        Button5.Text = "     Crack wdt."
        Button6.Text = "     Piles"
        Button7.Text = "     More..."
        Button3.Text = "     Restore"
        c_tip.SetToolTip(Button3, "Restore the safety factors according to NTC18." & vbCrLf & "The partial factors on actions, " & _
                         "in this case, are taken from Table 5.1.V " & "(actions on road bridges).")

        ' Eurocode tab captions; its Restore tooltip cites Table 6.2.I, the same table as Button1
        ' on the NTC tab.
        Button1_ec.Text = "     Restore"
        c_tip.SetToolTip(Button1_ec, "Restore the safety factors according to NTC18." & vbCrLf & "The partial factors for actions, " & _
                         "in this case, are taken from Table 6.2.I " & "(geotechnical design).")
        Annulla_ec.Text = "     Cancel"
        Conferma_ec.Text = "      OK"

        GroupBox6_ec.Text = "Factor for anchorages"
        Label52_ec.Text = "(temporary)"
        Label51_ec.Text = "(permanent)"
        GroupBox5_ec.Text = "Global stability analysis"
        bt_allarga_ec.Text = "     Cancel"
        lb_combinaz2_ec.Text = "Combination 2"
        lb_combinaz1_ec.Text = "Combination 1"

        GroupBox4_ec.Text = "Partial resistance factors"
        Label42_ec.Text = "(Earth resistance)"
        Label23_ec.Text = "(Sliding resistance)"
        Label24_ec.Text = "(Sliding resistance)"
        Label25_ec.Text = "(Bearing capacity)"
        GroupBox3_ec.Text = "Factors for soil parameters"

        GroupBox2_ec.Text = "Partial factors on actions"
        Label57_ec.Text = "(Variable loads" & vbCrLf & "from traffic)"
        Label35_ec.Text = "(Effective cohesion)"

        Label33_ec.Text = "(Undrained shear " & vbCrLf & "strength)" & vbCrLf
        Label71_ec.Text = "(Non structural " & vbCrLf & "permanent actions)" & vbCrLf
        Label72_ec.Text = "(Variable)"
        Label73_ec.Text = "(Permanent)"
        Label34_ec.Text = "(Angle of shearing resistance)"
        rb_approc3_ec.Text = "Design approach 3"
        rb_approc2_ec.Text = "Design approach 2"
        rb_approc1_ec.Text = "Design approach 1"
        Button2_ec.Text = "     Unitary"
        c_tip.SetToolTip(Button2_ec, "Assign a unit value to all the safety factors.")
        Button4_ec.Text = "     Factors"
        Button5_ec.Text = "     Crack wdt."
        Button6_ec.Text = "     Piles"
        c_tip.SetToolTip(Button3, "Restore the safety factors according to NTC18." & vbCrLf & "The partial factors on actions, " & _
                         "in this case, are taken from Table 5.1.V " & "(actions on road bridges).")
        ' The English window title differs in wording from the Italian and French ones.
        Me.Text = "Technical Standards"
    End Sub

    ''' <summary>
    ''' French counterpart of the caption routines, covering the same NTC and Eurocode controls.
    ''' </summary>
    Private Sub AggiornaLinguaFr()
        Button1.Text = "     Restaurer"
        c_tip.SetToolTip(Button1, "Restaurer les facteurs de sécurité selon les NTC18." & vbCrLf & "Les facteurs partiels pour les actions, " & _
                         "dans ce cas, sont tirés du Tableau 6.2.I " & "(conception géotechnique).")
        Annulla.Text = "     Annuler"
        Conferma.Text = "      OK"

        c_tab_ntc.Text = "Norme Tecniche per le Costruzioni 17/01/18 - NTC"
        c_tab_ec.Text = "Eurocodes"

        GroupBox6.Text = "Facteurs pour les ancrages"
        Label52.Text = "(provisoire)"
        Label48.Text = "R3"
        txt_R1_ape.Text = "-"
        Label49.Text = "R1"
        txt_R2_ape.Text = "-"
        Label50.Text = "R2"
        Label51.Text = "(permanentes)"

        GroupBox5.Text = "Stabilité générale"
        txt_R3_sg.Text = "-"
        Label47.Text = "R3"
        txt_R1_sg.Text = "-"
        Label46.Text = "R1"
        Label45.Text = "R2"
        Label10.Text = "(Glissement)"
        bt_allarga.Text = "     Annuler"
        GroupBox4.Text = "Facteurs partiels pour la résistance"
        Label42.Text = "(Butée)"
        Label43.Text = "R;r"
        Label19.Text = "(Glissement)"
        Label20.Text = "(Portance)"
        Label61.Text = "(Renversement)"
        Label67.Text = "(* s = sismique)"
        Label68.Text = "(* s = sismique)"
        Label23.Text = "R;h"
        Label24.Text = "g"
        Label25.Text = "R;v"
        Label26.Text = "g"
        Label27.Text = "R3"
        Label21.Text = "R2"
        Label22.Text = "R1"
        Label44.Text = "g"
        GroupBox3.Text = "Facteurs pour les paramètres du sol"
        ' The multi-line descriptions embed vbCrLf so the label wraps onto two lines, with a
        ' trailing line break as in the other languages.
        Label7.Text = "(Cohésion non " & vbCrLf & "drainée)" & vbCrLf
        Label6.Text = "(Angle de frottement interne)"
        Label5.Text = "(Cohésion effective)"
        Label17.Text = "Su"
        Label18.Text = "g"
        Label13.Text = "f"
        Label16.Text = "g"
        Label14.Text = "C'"
        Label15.Text = "g"
        Label12.Text = "M2"
        Label11.Text = "M1"
        GroupBox2.Text = "Facteurs partiels pour les actions"
        Label53.Text = "s"
        Label54.Text = "f"
        Label55.Text = "(Charges variables" & vbCrLf & "de trafic)"
        Label56.Text = "Q"
        Label57.Text = "g"
        Label41.Text = "s"
        Label40.Text = "s"
        Label39.Text = "s"
        Label38.Text = "f"
        Label37.Text = "f"
        Label36.Text = "f"
        Label35.Text = "A2"
        Label30.Text = "A1"
        Label32.Text = "G2"
        Label33.Text = "g"
        Label31.Text = "EQU"
        Label28.Text = "(Non-structural " & vbCrLf & "permanents)" & vbCrLf
        Label4.Text = "(Variables)"
        Label3.Text = "(Permanentes)"
        Label8.Text = "Q"
        Label9.Text = "g"
        Label2.Text = "G1"
        Label1.Text = "g"
        Label29.Text = "GEO"
        Label34.Text = "STR"
        Button2.Text = "     Unitaire"
        c_tip.SetToolTip(Button2, "Attribuer une valeur unitaire à tous les facteurs partiels.")
        Button4.Text = "     Facteurs"
        Button5.Text = "     Fissures"
        Button6.Text = "     Piuex"
        Button7.Text = "     D'autre..."
        Button3.Text = "     Restaurer"
        c_tip.SetToolTip(Button3, "Restaurer les facteurs de sécurité selon les NTC18." & vbCrLf & "Les facteurs partiels pour " & _
                         "les actions, en ce cas, sont tirés du Tableau 5.1.V " & "(actions sur les ponts routiers).")

        ' Eurocode tab captions in French; the combination labels below keep the English wording.
        Button1_ec.Text = "     Restaurer"
        c_tip.SetToolTip(Button1_ec, "Restaurer les facteurs de sécurité selon les NTC18." & vbCrLf & "Les facteurs partiels pour " & _
                         "les actions, en ce cas, sont tirés du Tableau 6.2.I " & "(conception géotechnique).")
        Annulla_ec.Text = "     Annuler"
        Conferma_ec.Text = "      OK"
        GroupBox6_ec.Text = "Facteurs partiels pour les ancrages"
        Label52_ec.Text = "(provisoire)"
        Label51_ec.Text = "(permanent)"

        GroupBox5_ec.Text = "Stabilité générale"
        bt_allarga_ec.Text = "     Annuler"
        lb_combinaz2_ec.Text = "Combination 2"
        lb_combinaz1_ec.Text = "Combination 1"
        GroupBox4_ec.Text = "Facteurs partiels pour la résistance"
        Label42_ec.Text = "(Butée)"
        Label23_ec.Text = "(Glissement)"
        Label24_ec.Text = "(Glissement)"
        Label25_ec.Text = "(Portance)"
        GroupBox3_ec.Text = "Facteurs partiels pour les paramètres du sol"

        GroupBox2_ec.Text = "Facteurs partiels pour les actions"
        Label57_ec.Text = "(Charges variables" & vbCrLf & "de trafic)"
        Label35_ec.Text = "(Cohésion effective)"

        Label33_ec.Text = "(Cohésion non " & vbCrLf & "drainée)" & vbCrLf
        Label71_ec.Text = "(Actions permanentes " & vbCrLf & "non structurelles)" & vbCrLf
        Label72_ec.Text = "(Variable)"
        Label73_ec.Text = "(Permanent)"
        Label34_ec.Text = "(Angle de frottement interne)"
        rb_approc3_ec.Text = "Approche de calcul 3"
        rb_approc2_ec.Text = "Approche de calcul 2"
        rb_approc1_ec.Text = "Approche de calcul 1"
        Button2_ec.Text = "     Unitaire"
        c_tip.SetToolTip(Button2_ec, "Attribuer une valeur unitaire à tous les facteurs partiels.")
        Button4_ec.Text = "     Facteurs"
        Button5_ec.Text = "     Ouv. fissures."
        Button6_ec.Text = "     Piuex"
        c_tip.SetToolTip(Button3, "Restaurer les facteurs de sécurité selon les NTC18." & vbCrLf & "Les facteurs partiels pour " & _
                         "les actions, en ce cas, sont tirés du Tableau 5.1.V " & "(actions sur les ponts routiers).")
        ' Sets the French window title after all the controls have been filled.
        Me.Text = "Normes techniques"
    End Sub

    ''' <summary>
    ''' Prepares the dialog before it is shown. The tab, the approach radio button, the combination
    ''' labels, the approach text and both coefficient sets are all set while b_eventoff is true, so
    ''' the CheckedChanged handlers do not fire their logic during setup.
    ''' </summary>
    Private Sub NormeNTC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Opens the form at the size given by WDT_MIN and HGT_MIN.
        Me.Size = New Size(WDT_MIN, HGT_MIN)

        ' Setting Checked below raises CheckedChanged. With this flag true, each approach handler
        ' exits at once, so loading does not rewrite NOR_EC_appro or call TestoApprocci a second
        ' time.
        b_eventoff = True


        ' Index 1 is the Eurocode tab; any other value of NOR_nor opens on the NTC tab at index 0.
        If NOR_nor = NormativaUsata.EC Then
            c_tab.SelectedIndex = 1
        Else
            c_tab.SelectedIndex = 0
        End If

        ' Reproduces the enabled state that the radio handlers would set: only approach 1 uses two
        ' combinations, so both combination labels are enabled for it and disabled for approaches
        ' 2 and 3. If NOR_EC_appro matches none of the cases, no radio button is checked here and
        ' the labels keep their designer state.
        Select Case NOR_EC_appro
            Case ApprocciEC.approccio1
                rb_approc1_ec.Checked = True
                lb_combinaz1_ec.Enabled = True
                lb_combinaz2_ec.Enabled = True

            Case ApprocciEC.approccio2
                rb_approc2_ec.Checked = True
                lb_combinaz1_ec.Enabled = False
                lb_combinaz2_ec.Enabled = False

            Case ApprocciEC.approccio3
                rb_approc3_ec.Checked = True
                lb_combinaz1_ec.Enabled = False
                lb_combinaz2_ec.Enabled = False

        End Select
        ' Runs after NOR_EC_appro has been read, because TestoApprocci chooses the Eurocode text
        ' from that value.
        TestoApprocci()

        ' Both tabs are filled on every load, whichever tab is selected, so switching tabs later
        ' shows current values.
        AssegnaCoeffNTC()
        AssegnaCoeffEC()

        ' Clears the flag only after every programmatic change, so from now on only user clicks
        ' run the approach handlers.
        b_eventoff = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the one being checked. The
    ''' Checked test makes only the newly selected button act: going from approach 2 to 1 raises an
    ''' event for rb_approc2_ec, which is ignored, and one for rb_approc1_ec, which stores
    ''' approccio1.
    ''' </summary>
    Private Sub rb_approc1_ec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_approc1_ec.CheckedChanged
        ' Skips all work while the load handler is setting the controls.
        If b_eventoff Then Exit Sub

        If rb_approc1_ec.Checked Then
            ' Writes the choice straight to the shared NOR_EC_appro, with no pending copy, so it
            ' stays changed even if the dialog is then cancelled.
            NOR_EC_appro = ApprocciEC.approccio1

            lb_combinaz1_ec.Enabled = True
            lb_combinaz2_ec.Enabled = True

            ' Refreshes the explanatory text after NOR_EC_appro is updated, since TestoApprocci
            ' reads it.
            TestoApprocci()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as approach 1, but approach 2 has a single combination, so both combination
    ''' labels are disabled.
    ''' </summary>
    Private Sub rb_approc2_ec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_approc2_ec.CheckedChanged
        If b_eventoff Then Exit Sub

        If rb_approc2_ec.Checked Then
            NOR_EC_appro = ApprocciEC.approccio2

            lb_combinaz1_ec.Enabled = False
            lb_combinaz2_ec.Enabled = False

            TestoApprocci()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as approach 2: approach 3 stores approccio3 and also disables both combination
    ''' labels.
    ''' </summary>
    Private Sub rb_approc3_ec_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rb_approc3_ec.CheckedChanged
        If b_eventoff Then Exit Sub

        If rb_approc3_ec.Checked Then
            NOR_EC_appro = ApprocciEC.approccio3

            lb_combinaz1_ec.Enabled = False
            lb_combinaz2_ec.Enabled = False

            TestoApprocci()
        End If
    End Sub

    ''' <summary>
    ''' Writes two read-only explanations: a fixed text for the NTC tab, and an approach-dependent
    ''' text for the Eurocode tab chosen from NOR_EC_appro. The language comes from
    ''' g_dp.CodiceLingua, compared without regard to case: "EN" and "en" both give English, "fr"
    ''' gives French, and any other code falls to Italian.
    ''' </summary>
    Private Sub TestoApprocci()
        ' The NTC text does not depend on the selected approach; it always describes approach 2
        ' (A1+M1+R3) plus the approach 1, combination 2 rule for global stability.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            txt_approcci.Text = "D.APPROACH 2" & vbCrLf & _
                "A1+M1+R3" & vbCrLf & _
                " " & vbCrLf & _
                "The verification of global stability of the complex support-ground work must be carried out " & vbCrLf & _
                "according to Approach 1, Combination 2 (A2+M2+R2) [NTC 18 6.5.3.1.1]"
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            txt_approcci.Text = "APPROCHE DE C. 2" & vbCrLf & _
                "A1+M1+R3" & vbCrLf & _
                " " & vbCrLf & _
                "La vérification de la stabilité générale doit être effectuée " & vbCrLf & _
                "conformément à l'approche 1, combinaison 2 (A2+M2+R2) [NTC 18 6.5.3.1.1]"
        Else
            txt_approcci.Text = "APPROCCIO 2" & vbCrLf & _
                "A1+M1+R3" & vbCrLf & _
                " " & vbCrLf & _
                "La verifica di stabilità globale del complesso opera di sostegno-terreno deve essere effettuata " & vbCrLf & _
                "secondo l'Approccio 1, con la Combinazione 2 (A2+M2+R2) [NTC 18 6.5.3.1.1]"
        End If

        ' The Eurocode text follows the stored approach. For example, approccio2 gives the heading
        ' followed by "A1+M1+R2" on a second line.
        Select Case NOR_EC_appro
            Case ApprocciEC.approccio1
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    txt_approcci_ec.Text = "D.APPROACH 1 ; Comb.1 + Comb.2" & vbCrLf & _
                        "A1+M1+R1 & A2+M2+R1" & vbCrLf & _
                        " " & vbCrLf & _
                        "For the design of axially loaded piles and anchors:" & vbCrLf & _
                        "A1+M1+R1 & A2+(M1 or M2)+R4"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    txt_approcci_ec.Text = "APPROCHE DE C. 1 ; Comb.1 + Comb.2" & vbCrLf & _
                        "A1+M1+R1 & A2+M2+R1" & vbCrLf & _
                        " " & vbCrLf & _
                        "Pour la conception des pieux chargés axialement et des ancrages:" & vbCrLf & _
                        "A1+M1+R1 & A2+(M1 or M2)+R4"
                Else
                    ' The approach 1 text lists both combinations and a separate line for axially
                    ' loaded piles and anchors.
                    txt_approcci_ec.Text = "APPROCCIO 1 ; Comb.1 + Comb.2" & vbCrLf & _
                        "A1+M1+R1 & A2+M2+R1" & vbCrLf & _
                        " " & vbCrLf & _
                        "Per il progetto di pali caricati assialmente e ancoraggi:" & vbCrLf & _
                        "A1+M1+R1 & A2+(M1 o M2)+R4"
                End If

            Case ApprocciEC.approccio2
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    txt_approcci_ec.Text = "D.APPROACH 2" & vbCrLf & _
                        "A1+M1+R2"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    txt_approcci_ec.Text = "APPROCHE DE C. 2" & vbCrLf & _
                        "A1+M1+R2"
                Else
                    txt_approcci_ec.Text = "APPROCCIO 2" & vbCrLf & _
                        "A1+M1+R2"
                End If

            Case ApprocciEC.approccio3
                If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                    txt_approcci_ec.Text = "D.APPROACH 3" & vbCrLf & _
                        "(A1 or A2)+M2+R3" & vbCrLf & _
                        " " & vbCrLf & _
                        "A1 on structural actions" & vbCrLf & _
                        "A2 on geotechnical actions"
                ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                    txt_approcci_ec.Text = "APPROCHE DE C. 3" & vbCrLf & _
                        "(A1 or A2)+M2+R3" & vbCrLf & _
                        " " & vbCrLf & _
                        "A1 sur les actions structurelles" & vbCrLf & _
                        "A2 sur les actions géotechniques"
                Else
                    txt_approcci_ec.Text = "APPROCCIO 3" & vbCrLf & _
                        "(A1 o A2)+M2+R3" & vbCrLf & _
                        " " & vbCrLf & _
                        "A1 su azioni strutturali" & vbCrLf & _
                        "A2 su azioni geotecniche"
                End If

            ' A value outside the three known approaches leaves the Eurocode explanation empty
            ' instead of keeping stale text.
            Case Else
                txt_approcci_ec.Text = String.Empty
        End Select

    End Sub

    ''' <summary>
    ''' Sets DialogResult to OK before closing so the caller can tell a confirmation from a cancel.
    ''' The NTC and Eurocode Confirm buttons behave the same way.
    ''' </summary>
    Private Sub Conferma_Click(sender As System.Object, e As System.EventArgs) Handles Conferma.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub Conferma_ec_Click(sender As Object, e As EventArgs) Handles Conferma_ec.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without setting DialogResult to OK. Changes already written to shared state, such as
    ''' NOR_EC_appro, are not undone here.
    ''' </summary>
    Private Sub Annulla_Click(sender As System.Object, e As System.EventArgs) Handles Annulla.Click
        Me.Close()
    End Sub
    Private Sub Annulla_ec_Click(sender As Object, e As EventArgs) Handles Annulla_ec.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation in the current language, then resets the NTC factors with argument 0
    ''' and refills the NTC tab. This button's tooltip ties it to Table 6.2.I.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Starts as No, so the reset runs only on an explicit Yes; a YesNo message box returns
        ' only Yes or No.
        Dim ris As DialogResult = Windows.Forms.DialogResult.No

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ris = MessageBox.Show("Restore all the factors for all the design approaches?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ris = MessageBox.Show("Restaurer tous les facteurs pour toutes les approches de calcul?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            ris = MessageBox.Show("Ripristinare tutti i coefficienti per tutti gli Approcci progettuali?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If ris = Windows.Forms.DialogResult.Yes Then
            ' The reset comes before AssegnaCoeffNTC so that the refill shows the values just
            ' restored.
            valori_default_parametriNTC18(0)
            AssegnaCoeffNTC()
        End If
    End Sub
    ''' <summary>
    ''' Eurocode counterpart of the Restore button: after a Yes it calls valori_default_parametriEC,
    ''' which takes no argument, and refills only the Eurocode tab.
    ''' </summary>
    Private Sub Button1_ec_Click(sender As Object, e As EventArgs) Handles Button1_ec.Click
        Dim ris As DialogResult = Windows.Forms.DialogResult.No

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ris = MessageBox.Show("Restore all the factors for all the design approaches?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ris = MessageBox.Show("Restaurer tous les facteurs pour toutes les approches de calcul?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            ris = MessageBox.Show("Ripristinare tutti i coefficienti per tutti gli Approcci progettuali?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If ris = Windows.Forms.DialogResult.Yes Then
            valori_default_parametriEC()
            AssegnaCoeffEC()
        End If

    End Sub

    ''' <summary>
    ''' Same flow as Button1_Click but passes 1 to valori_default_parametriNTC18. This button's
    ''' tooltip ties it to Table 5.1.V, so the argument selects which source the reset follows.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim ris As DialogResult = Windows.Forms.DialogResult.No

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ris = MessageBox.Show("Restore all the factors for all the design approaches?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ris = MessageBox.Show("Restaurer tous les facteurs pour toutes les approches de calcul?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            ris = MessageBox.Show("Ripristinare tutti i coefficienti per tutti gli Approcci progettuali?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If ris = Windows.Forms.DialogResult.Yes Then
            valori_default_parametriNTC18(1)
            AssegnaCoeffNTC()
        End If

    End Sub

    ''' <summary>
    ''' After confirmation, calls valori_unitari_parametriNTC18 and refills the NTC tab. The tooltip
    ''' describes this as giving every safety factor the value one. The Eurocode tab is not refilled
    ''' here.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim ris As DialogResult = Windows.Forms.DialogResult.No

        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            ris = MessageBox.Show("Assign a unit value to all factors for all design approaches?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            ris = MessageBox.Show("Attribuer une valeur unitaire à tous les facteurs pour toutes les approches de calcul?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            ' The Italian prompt mirrors the English and French ones, asking about all design
            ' approaches.
            ris = MessageBox.Show("Assegnare in valore unitario a tutti i coefficienti per tutti gli Approcci progettuali?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If

        If ris = Windows.Forms.DialogResult.Yes Then
            ' Only the NTC tab is redrawn after the unit assignment; AssegnaCoeffEC is not called
            ' on this path.
            valori_unitari_parametriNTC18()
            AssegnaCoeffNTC()
        End If

    End Sub

End Class
