' Lets the user edit two sets of coefficients on one form: an NTC set in plain-named text boxes
' and an EC set in boxes ending in "_ec". Both are held in shared NOR_NTC_* and NOR_EC_* values
' declared outside this class. AssegnaCoeffNTC and AssegnaCoeffEC copy those values into the
' boxes, and each TextChanged handler parses its box back into one value, warning in the user's
' language when parsing fails. Because AssegnaCoeff* sets Text, it triggers those handlers, so
' each displayed value passes back through Double.Parse into its own variable. The other buttons
' open sub-dialogs modally and then dispose them, and one button resets every EC factor after a
' localized yes/no prompt.
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the EC coefficients only after the user confirms, then redraws the EC boxes so they
    ''' show the new values rather than the old text.
    ''' </summary>
    Private Sub Button2_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2_ec.Click
        ' Starts as No, so the reset is skipped unless a dialog actually returns Yes.
        Dim dr1 As DialogResult = DialogResult.No
        ' The language code is compared case-insensitively, so "EN" and "en" both pick English.
        ' Any code other than en or fr, including a missing one, falls through to the Italian
        ' prompt.
        If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
            dr1 = MessageBox.Show("Assign a unit value to all factors for all design approaches?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
            dr1 = MessageBox.Show("Attribuer une valeur unitaire à tous les facteurs pour toutes les approches de calcul?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        Else
            dr1 = MessageBox.Show("Assegnare in valore unitario a tutti i coefficienti per tutti gli Approcci progettuali?", "Attenzione", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If
        ' Closing the prompt with the window's close box returns No for a YesNo box, so nothing
        ' changes.
        If dr1 = Windows.Forms.DialogResult.Yes Then
            ' The unit values must be stored before AssegnaCoeffEC runs, because that method only
            ' copies the current NOR_EC_* values into the boxes.
            valori_unitari_parametriEC()
            AssegnaCoeffEC()
        End If

    End Sub
    ''' <summary>
    ''' Opens the CoefficientiPsi dialog modally over this form. Whether it returns OK or not,
    ''' nothing further happens here, so any effect comes from the dialog itself.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm1 As New CoefficientiPsi

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        ' A form shown with ShowDialog is only hidden when it closes, not disposed, so it is
        ' released here explicitly.
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' The EC tab uses the same CoefficientiPsi dialog as the NTC tab. Both buttons open an
    ''' identical new instance.
    ''' </summary>
    Private Sub Button4_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4_ec.Click
        Dim frm1 As New CoefficientiPsi

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the Fessurazione dialog modally and disposes it afterwards. The returned DialogResult
    ''' is not acted on.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim frm1 As New Fessurazione

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' The EC copy of the Fessurazione button, with the same behaviour as Button5.
    ''' </summary>
    Private Sub Button5_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5_ec.Click
        Dim frm1 As New Fessurazione

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' Opens CoefficientiPali modally. Each click builds a fresh instance, so no dialog state is
    ''' kept between clicks on this side.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim frm1 As New CoefficientiPali

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' The EC counterpart of Button6. It shows the same dialog class, and this handler passes it no
    ''' settings.
    ''' </summary>
    Private Sub Button6_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6_ec.Click
        Dim frm1 As New CoefficientiPali

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' Opens CoefficientiAltro modally and disposes it once it closes.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim frm1 As New CoefficientiAltro

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' The EC counterpart of Button7, with identical behaviour.
    ''' </summary>
    Private Sub Button7_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7_ec.Click
        Dim frm1 As New CoefficientiAltro

        If frm1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

        End If
        frm1.Dispose()
    End Sub
    ''' <summary>
    ''' Pushes every NOR_NTC_* value into its text box. Each assignment that changes a box's text
    ''' fires that box's TextChanged handler, where one exists, so the value is parsed straight back
    ''' into the same variable.
    ''' </summary>
    Public Sub AssegnaCoeffNTC()
        ' Double.ToString and Double.Parse both use the current culture, so this text parses back
        ' to the same number, e.g. 1.3 shown as "1,3" under an Italian culture.
        txt_equ_g1f.Text = NOR_NTC_equ_g1f.ToString
        txt_equ_g2f.Text = NOR_NTC_equ_g2f.ToString
        txt_equ_qf.Text = NOR_NTC_equ_qf.ToString
        txt_equ_qtf.Text = NOR_NTC_equ_qtf.ToString

        txt_A1_g1f.Text = NOR_NTC_A1_g1f.ToString
        txt_A1_g2f.Text = NOR_NTC_A1_g2f.ToString
        txt_A1_qf.Text = NOR_NTC_A1_qf.ToString
        txt_A1_qtf.Text = NOR_NTC_A1_qtf.ToString

        txt_A2_g1f.Text = NOR_NTC_A2_g1f.ToString
        txt_A2_g2f.Text = NOR_NTC_A2_g2f.ToString
        txt_A2_qf.Text = NOR_NTC_A2_qf.ToString
        txt_A2_qtf.Text = NOR_NTC_A2_qtf.ToString

        txt_equ_g1s.Text = NOR_NTC_equ_g1s.ToString
        txt_equ_g2s.Text = NOR_NTC_equ_g2s.ToString
        txt_equ_qs.Text = NOR_NTC_equ_qs.ToString
        txt_equ_qts.Text = NOR_NTC_equ_qts.ToString

        txt_A1_g1s.Text = NOR_NTC_A1_g1s.ToString
        txt_A1_g2s.Text = NOR_NTC_A1_g2s.ToString
        txt_A1_qs.Text = NOR_NTC_A1_qs.ToString
        txt_A1_qts.Text = NOR_NTC_A1_qts.ToString

        txt_A2_g1s.Text = NOR_NTC_A2_g1s.ToString
        txt_A2_g2s.Text = NOR_NTC_A2_g2s.ToString
        txt_A2_qs.Text = NOR_NTC_A2_qs.ToString
        txt_A2_qts.Text = NOR_NTC_A2_qts.ToString

        ' The M1 and M2 rows have three values each (c, phi, su) rather than the four load factors
        ' used above.
        txt_M1_c.Text = NOR_NTC_M1_c.ToString
        txt_M1_phi.Text = NOR_NTC_M1_phi.ToString
        txt_M1_su.Text = NOR_NTC_M1_su.ToString

        txt_M2_c.Text = NOR_NTC_M2_c.ToString
        txt_M2_phi.Text = NOR_NTC_M2_phi.ToString
        txt_M2_su.Text = NOR_NTC_M2_su.ToString

        ' The box suffixes differ from the value suffixes here: _v boxes take the *_cap values and
        ' _h boxes take the *_sco values. Trace a box by its value name, not by its own suffix.
        txt_R3_v.Text = NOR_NTC_R3_cap.ToString
        txt_R3_h.Text = NOR_NTC_R3_sco.ToString
        txt_R3_rib.Text = NOR_NTC_R3_rib.ToString
        txt_R3_rta.Text = NOR_NTC_R3_rta.ToString
        txt_R3s_v.Text = NOR_NTC_R3s_cap.ToString
        txt_R3s_h.Text = NOR_NTC_R3s_sco.ToString
        txt_R3s_rib.Text = NOR_NTC_R3s_rib.ToString
        txt_R3s_rta.Text = NOR_NTC_R3s_rta.ToString
        txt_R3_ape.Text = NOR_NTC_R3_ape.ToString
        txt_R3_apr.Text = NOR_NTC_R3_apr.ToString

        ' R2 contributes only the _sg value to the NTC tab, in both its plain and "s" forms.
        txt_R2_sg.Text = NOR_NTC_R2_sg.ToString()
        txt_R2s_sg.Text = NOR_NTC_R2s_sg.ToString()
    End Sub
    ''' <summary>
    ''' Fills the "_ec" boxes from the NOR_EC_* values. It is called after the unit-value reset in
    ''' Button2_ec_Click so that the form matches the stored numbers.
    ''' </summary>
    Public Sub AssegnaCoeffEC()
        ' Just as in AssegnaCoeffNTC, each assignment that changes a box's text fires that box's
        ' TextChanged handler, which re-parses the value it was given.
        txt_equ_g1f_ec.Text = NOR_EC_equ_g1f.ToString
        txt_equ_g2f_ec.Text = NOR_EC_equ_g2f.ToString
        txt_equ_qf_ec.Text = NOR_EC_equ_qf.ToString
        txt_equ_qtf_ec.Text = NOR_EC_equ_qtf.ToString

        txt_A1_g1f_ec.Text = NOR_EC_A1_g1f.ToString
        txt_A1_g2f_ec.Text = NOR_EC_A1_g2f.ToString
        txt_A1_qf_ec.Text = NOR_EC_A1_qf.ToString
        txt_A1_qtf_ec.Text = NOR_EC_A1_qtf.ToString

        txt_A2_g1f_ec.Text = NOR_EC_A2_g1f.ToString
        txt_A2_g2f_ec.Text = NOR_EC_A2_g2f.ToString
        txt_A2_qf_ec.Text = NOR_EC_A2_qf.ToString
        txt_A2_qtf_ec.Text = NOR_EC_A2_qtf.ToString

        txt_equ_g1s_ec.Text = NOR_EC_equ_g1s.ToString
        txt_equ_g2s_ec.Text = NOR_EC_equ_g2s.ToString
        txt_equ_qs_ec.Text = NOR_EC_equ_qs.ToString
        txt_equ_qts_ec.Text = NOR_EC_equ_qts.ToString

        txt_A1_g1s_ec.Text = NOR_EC_A1_g1s.ToString
        txt_A1_g2s_ec.Text = NOR_EC_A1_g2s.ToString
        txt_A1_qs_ec.Text = NOR_EC_A1_qs.ToString
        txt_A1_qts_ec.Text = NOR_EC_A1_qts.ToString

        txt_A2_g1s_ec.Text = NOR_EC_A2_g1s.ToString
        txt_A2_g2s_ec.Text = NOR_EC_A2_g2s.ToString
        txt_A2_qs_ec.Text = NOR_EC_A2_qs.ToString
        txt_A2_qts_ec.Text = NOR_EC_A2_qts.ToString

        ' Unlike the NTC tab, the EC tab also has an equ row of c, phi and su values.
        txt_equ_c_ec.Text = NOR_EC_equ_c.ToString
        txt_equ_phi_ec.Text = NOR_EC_equ_phi.ToString
        txt_equ_su_ec.Text = NOR_EC_equ_su.ToString

        txt_M1_c_ec.Text = NOR_EC_M1_c.ToString
        txt_M1_phi_ec.Text = NOR_EC_M1_phi.ToString
        txt_M1_su_ec.Text = NOR_EC_M1_su.ToString

        txt_M2_c_ec.Text = NOR_EC_M2_c.ToString
        txt_M2_phi_ec.Text = NOR_EC_M2_phi.ToString
        txt_M2_su_ec.Text = NOR_EC_M2_su.ToString

        ' R1 to R3 each have cap, sco, rta and sg values. The _v and _h boxes again take cap and
        ' sco.
        txt_R1_v_ec.Text = NOR_EC_R1_cap.ToString
        txt_R2_v_ec.Text = NOR_EC_R2_cap.ToString
        txt_R3_v_ec.Text = NOR_EC_R3_cap.ToString

        txt_R1_h_ec.Text = NOR_EC_R1_sco.ToString
        txt_R2_h_ec.Text = NOR_EC_R2_sco.ToString
        txt_R3_h_ec.Text = NOR_EC_R3_sco.ToString


        txt_R1_rta_ec.Text = NOR_EC_R1_rta.ToString
        txt_R2_rta_ec.Text = NOR_EC_R2_rta.ToString
        txt_R3_rta_ec.Text = NOR_EC_R3_rta.ToString

        txt_R1_ape_ec.Text = NOR_EC_R1_ape.ToString
        txt_R2_ape_ec.Text = NOR_EC_R2_ape.ToString
        txt_R3_ape_ec.Text = NOR_EC_R3_ape.ToString
        ' Only ape and apr go up to R4. The other R groups stop at R3.
        txt_R4_ape_ec.Text = NOR_EC_R4_ape.ToString

        txt_R1_apr_ec.Text = NOR_EC_R1_apr.ToString
        txt_R2_apr_ec.Text = NOR_EC_R2_apr.ToString
        txt_R3_apr_ec.Text = NOR_EC_R3_apr.ToString
        txt_R4_apr_ec.Text = NOR_EC_R4_apr.ToString

        txt_R1_sg_ec.Text = NOR_EC_R1_sg.ToString
        txt_R2_sg_ec.Text = NOR_EC_R2_sg.ToString
        txt_R3_sg_ec.Text = NOR_EC_R3_sg.ToString
    End Sub

    ''' <summary>
    ''' Runs on every change to the box, including each keystroke and each assignment from
    ''' AssegnaCoeffNTC. A successful parse overwrites NOR_NTC_equ_g1f at once, with no range check.
    ''' </summary>
    Private Sub txt_equ_g1f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g1f.TextChanged
        Try
            ' Double.Parse throws on empty text or text it cannot read, e.g. when the user deletes
            ' "1,3" to retype it. The variable then keeps 1.3, and the warning is shown while the
            ' box is empty.
            NOR_NTC_equ_g1f = Double.Parse(txt_equ_g1f.Text)

        Catch ex As Exception
            ' The message box is modal and appears for every failed keystroke. The stored value
            ' stays at its last good parse.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Writes the EC copy of the same factor, NOR_EC_equ_g1f. Parsing and failure handling follow
    ''' txt_equ_g1f_TextChanged.
    ''' </summary>
    Private Sub txt_equ_g1f_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g1f_ec.TextChanged
        Try
            NOR_EC_equ_g1f = Double.Parse(txt_equ_g1f_ec.Text)

        Catch ex As Exception
            ' Only English is tested in this handler, so a French code gets the Italian warning.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_g1s on every edit. Invalid or empty text leaves the previous value
    ''' in place and raises the localized warning.
    ''' </summary>
    Private Sub txt_equ_g1s_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g1s.TextChanged
        Try
            NOR_NTC_equ_g1s = Double.Parse(txt_equ_g1s.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Keeps NOR_EC_equ_g1s in step with its box. It accepts any number Double.Parse reads,
    ''' including negatives and zero.
    ''' </summary>
    Private Sub txt_equ_g1s_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g1s_ec.TextChanged
        Try
            NOR_EC_equ_g1s = Double.Parse(txt_equ_g1s_ec.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_g2f. It also fires when AssegnaCoeffNTC sets the text, which
    ''' re-parses the value just written.
    ''' </summary>
    Private Sub txt_equ_g2f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g2f.TextChanged
        Try
            NOR_NTC_equ_g2f = Double.Parse(txt_equ_g2f.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Keeps NOR_EC_equ_g2f in step with its box, using the three-language warning.
    ''' </summary>
    Private Sub txt_equ_g2f_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g2f_ec.TextChanged
        Try
            NOR_EC_equ_g2f = Double.Parse(txt_equ_g2f_ec.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_g2s. A failed parse is reported and swallowed, so the caller that
    ''' set Text sees no exception.
    ''' </summary>
    Private Sub txt_equ_g2s_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g2s.TextChanged
        Try
            NOR_NTC_equ_g2s = Double.Parse(txt_equ_g2s.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_EC_equ_g2s. Like the g1f EC handler, this one tests only for English when
    ''' choosing the warning text.
    ''' </summary>
    Private Sub txt_equ_g2s_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_g2s_ec.TextChanged
        Try
            NOR_EC_equ_g2s = Double.Parse(txt_equ_g2s_ec.Text)

        Catch ex As Exception
            ' Any code other than en, French included, gets the Italian message here.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_qf on every change, using the current culture's number format.
    ''' </summary>
    Private Sub txt_equ_qf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qf.TextChanged
        Try
            NOR_NTC_equ_qf = Double.Parse(txt_equ_qf.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_EC_equ_qf. Because the handler is bound only to this box, edits here never
    ''' touch the NTC value NOR_NTC_equ_qf.
    ''' </summary>
    Private Sub txt_equ_qf_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qf_ec.TextChanged
        Try
            NOR_EC_equ_qf = Double.Parse(txt_equ_qf_ec.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_qs. An empty or partial entry such as "-" raises the warning and
    ''' keeps the old value.
    ''' </summary>
    Private Sub txt_equ_qs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qs.TextChanged
        Try
            NOR_NTC_equ_qs = Double.Parse(txt_equ_qs.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_EC_equ_qs, with the three-language warning on failure.
    ''' </summary>
    Private Sub txt_equ_qs_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qs_ec.TextChanged
        Try
            NOR_EC_equ_qs = Double.Parse(txt_equ_qs_ec.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_NTC_equ_qtf. As with the other handlers, the value takes effect on each
    ''' keystroke, not when the box loses focus.
    ''' </summary>
    Private Sub txt_equ_qtf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qtf.TextChanged
        Try
            NOR_NTC_equ_qtf = Double.Parse(txt_equ_qtf.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
    ''' <summary>
    ''' Parses into NOR_EC_equ_qtf. This is the EC counterpart of the handler above, with the same
    ''' keep-last-good-value behaviour on bad input.
    ''' </summary>
    Private Sub txt_equ_qtf_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qtf_ec.TextChanged
        Try
            NOR_EC_equ_qtf = Double.Parse(txt_equ_qtf_ec.Text)

        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If


        End Try
    End Sub
End Class
