Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

#Region "Textbox norme"

    ''' <summary>
    ''' Every handler in this region follows the same pattern. It parses the whole box text on each
    ''' change and stores it straight into one shared setting, with no confirm step. TextChanged
    ''' also fires when code assigns Text, so filling a box from code writes that value to the
    ''' setting as well, or raises the warning if it does not parse. The three message strings are
    ''' repeated in all 22 handlers, so a wording change has to be made in each one.
    ''' </summary>
    Private Sub txt_A2_g2f_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_g2f.TextChanged
        ' If Parse throws, the assignment never runs and the setting keeps its last parsed value
        ' while the box shows the rejected text. The two can disagree until a valid number is
        ' typed. There is no range check, so zero or negative numbers are stored as typed.
        Try
            ' Double.Parse(String) reads with the current thread culture and accepts group
            ' separators and surrounding spaces. Under an Italian or French culture "1,35" gives
            ' 1.35, but under an Italian culture "1.35" gives 135 because the dot is a group
            ' separator. Under an English (US) culture "1,35" gives 135. Intermediate keystrokes
            ' also fail, such as an emptied box or a lone "-", so clearing a box to retype raises
            ' the warning.
            NOR_NTC_A2_g2f = Double.Parse(txt_A2_g2f.Text)
        Catch ex As Exception
            ' Every exception lands here, including the OverflowException that .NET Framework
            ' throws for text beyond the Double range such as "1e400". The language test ignores
            ' case, so "EN" also matches. Any other code, including an empty or Nothing
            ' CodiceLingua, falls through to the Italian message.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' MessageBox.Show is modal, so each failing keystroke blocks further typing until
                ' the warning is dismissed.
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as txt_A2_g2f_TextChanged, but it writes the NOR_EC_ setting rather than the
    ''' NOR_NTC_ one. Keeping each pair in step matters when one of them is edited.
    ''' </summary>
    Private Sub txt_A2_g2f_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_g2f_ec.TextChanged
        ' Only the parse and the store sit inside the Try. A failure here leaves NOR_EC_A2_g2f at
        ' its earlier value and never touches NOR_NTC_A2_g2f, whatever that other box holds.
        Try
            ' Under an English (US) culture, typing "1" stores 1, "1e" fails and shows the
            ' warning, and "1e3" then stores 1000. This works because the default style for
            ' Double.Parse allows an exponent.
            NOR_EC_A2_g2f = Double.Parse(txt_A2_g2f_ec.Text)
        Catch ex As Exception
            ' Only an exact code picks a message. For example, a CodiceLingua of "en-US" compared
            ' with "en" gives a nonzero result because the whole string takes part, so that user
            ' sees the Italian warning, not the English one.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' g_dp is read only when a parse fails. A change to CodiceLingua or TitoloProg
                ' made while this form is open therefore shows up in the very next warning, with
                ' no reload of the form.
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                ' The é is written into the literal itself, so the source file must be saved in an
                ' encoding that keeps it. The match is on the whole code, so "fr-FR" or "fr-CA" is
                ' not equal to "fr" and gets the Italian text.
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Italian is the catch-all. Another language needs a new ElseIf before this Else,
                ' in this handler and in every other one, or its users keep getting the Italian
                ' text.
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Handles ties this method to the TextChanged event of the txt_A2_g2s field. If that field is
    ''' renamed without updating this clause, the project no longer builds.
    ''' </summary>
    Private Sub txt_A2_g2s_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_g2s.TextChanged
        Try
            ' Backspacing this box from "12" to "1" stores 1. The next backspace leaves an empty
            ' box, Parse fails, and NOR_NTC_A2_g2s stays 1 rather than becoming 0.
            NOR_NTC_A2_g2s = Double.Parse(txt_A2_g2s.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Both twins can run during one fill from code, and each keeps its own last good value. After
    ''' a rejected entry in one box, the two settings can hold values from different moments.
    ''' </summary>
    Private Sub txt_A2_g2s_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_g2s_ec.TextChanged
        Try
            ' Under an English (US) culture, a tiny value such as "1e-400" parses to 0 without an
            ' exception. That 0 is stored in NOR_EC_A2_g2s and no warning is shown.
            NOR_EC_A2_g2s = Double.Parse(txt_A2_g2s_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A paste arrives as a single TextChanged. Pasting "2,5" into an empty box under an Italian
    ''' culture stores 2.5 with one parse and no warnings for partial text.
    ''' </summary>
    Private Sub txt_A2_qf_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qf.TextChanged
        Try
            ' Double.Parse accepts the culture's NaN text. Under an English (US) culture, "N" and
            ' "Na" each warn, but the finished "NaN" parses and NaN is stored in NOR_NTC_A2_qf.
            NOR_NTC_A2_qf = Double.Parse(txt_A2_qf.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' This handler writes only NOR_EC_A2_qf. The unsuffixed box above it writes NOR_NTC_A2_qf
    ''' independently, and neither updates the other.
    ''' </summary>
    Private Sub txt_A2_qf_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qf_ec.TextChanged
        Try
            ' A second decimal separator fails. Under an English (US) culture, "1.2" stores 1.2,
            ' then "1.2." and "1.2.3" warn, and NOR_EC_A2_qf keeps 1.2.
            NOR_EC_A2_qf = Double.Parse(txt_A2_qf_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qs_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qs.TextChanged
        Try
            ' A leading sign is accepted, so "+5" stores 5. Typing "5-" warns after "5" has
            ' already stored 5, because a trailing sign is not in the default style.
            NOR_NTC_A2_qs = Double.Parse(txt_A2_qs.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qs_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qs_ec.TextChanged
        Try
            ' Parsing yields the nearest Double, not the exact decimal typed. "0.1" is stored as
            ' the binary value closest to 0.1, and "0.30000000000000001" is stored as the same
            ' value as "0.3".
            NOR_EC_A2_qs = Double.Parse(txt_A2_qs_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qtf_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qtf.TextChanged
        Try
            ' Typing "0x10" stores 0 at the first keystroke. It then warns at "0x" and at every
            ' later keystroke, because the default Double style has no hex option, so 0 stays
            ' stored.
            NOR_NTC_A2_qtf = Double.Parse(txt_A2_qtf.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qtf_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qtf_ec.TextChanged
        Try
            ' Surrounding spaces are allowed but inner ones are not. Under an English (US)
            ' culture, " 7 " stores 7, while "7 5" warns and leaves NOR_EC_A2_qtf at 7.
            NOR_EC_A2_qtf = Double.Parse(txt_A2_qtf_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qts_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qts.TextChanged
        Try
            ' Leading zeros are accepted, so "007" stores 7. The box keeps showing the zeros, so
            ' the shown text and the stored number differ only in form.
            NOR_NTC_A2_qts = Double.Parse(txt_A2_qts.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_A2_qts_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_A2_qts_ec.TextChanged
        Try
            ' Each good keystroke writes NOR_EC_A2_qts at once. Any code reading it while "125" is
            ' being typed sees 1, then 12, then 125.
            NOR_EC_A2_qts = Double.Parse(txt_A2_qts_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The equ handlers write only NOR_EC_ settings. Nothing in this region copies them to or from
    ''' the NTC side.
    ''' </summary>
    Private Sub txt_equ_c_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_equ_c_ec.TextChanged
        Try
            ' A value placed in NOR_EC_equ_c by other code lasts only until the next valid edit of
            ' this box, which overwrites it.
            NOR_EC_equ_c = Double.Parse(txt_equ_c_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_equ_phi_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_equ_phi_ec.TextChanged
        Try
            ' No scaling or rounding is applied. The number is stored exactly as parsed, so it
            ' must be typed in whatever units the readers of NOR_EC_equ_phi expect.
            NOR_EC_equ_phi = Double.Parse(txt_equ_phi_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_equ_su_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_equ_su_ec.TextChanged
        Try
            ' Until this box first holds text that parses, NOR_EC_equ_su keeps whatever value it
            ' had before the form opened.
            NOR_EC_equ_su = Double.Parse(txt_equ_su_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The M1 pairs follow the same split: the unsuffixed box writes NOR_NTC_M1_* and the _ec box
    ''' writes NOR_EC_M1_*.
    ''' </summary>
    Private Sub txt_M1_c_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_c.TextChanged
        Try
            ' Under a French culture the decimal separator is a comma. "0,8" stores 0.8 in
            ' NOR_NTC_M1_c, while "0.8" warns at the dot after "0" has stored 0.
            NOR_NTC_M1_c = Double.Parse(txt_M1_c.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_M1_c_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_c_ec.TextChanged
        Try
            ' Each handler catches its own failure, so a warning here affects only NOR_EC_M1_c.
            ' Other boxes filled in the same pass still store their values.
            NOR_EC_M1_c = Double.Parse(txt_M1_c_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Private Sub txt_M1_phi_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_phi.TextChanged
        Try
            ' A percent sign is not part of the default style. Typing "30%" stores 30 after "30",
            ' then warns at the "%" keystroke and keeps 30.
            NOR_NTC_M1_phi = Double.Parse(txt_M1_phi.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_M1_phi_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_phi_ec.TextChanged
        Try
            ' Currency symbols are rejected. Under an English (US) culture, "$5" warns at the
            ' first keystroke, and nothing is stored until the symbol is removed.
            NOR_EC_M1_phi = Double.Parse(txt_M1_phi_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Private Sub txt_M1_su_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_su.TextChanged
        Try
            ' Parentheses for negatives are not accepted. "(3)" warns at the opening parenthesis
            ' and at every later keystroke, so nothing is stored until it is removed.
            NOR_NTC_M1_su = Double.Parse(txt_M1_su.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub
    Private Sub txt_M1_su_ec_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M1_su_ec.TextChanged
        Try
            ' Exponents may carry a sign. "2e-3" stores 0.002, though "2e" and "2e-" each warn on
            ' the way there, and 2 from the first keystroke stays stored until then.
            NOR_EC_M1_su = Double.Parse(txt_M1_su_ec.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' This is the only handler for an M2 box, and the only one in the region with no Eurocode
    ''' twin.
    ''' </summary>
    Private Sub txt_M2_c_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_M2_c.TextChanged
        Try
            ' A lone decimal point fails. Under an English (US) culture, typing ".5" warns at "."
            ' and then stores 0.5, while "5." stores 5 with no warning at all.
            NOR_NTC_M2_c = Double.Parse(txt_M2_c.Text)
        Catch ex As Exception
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

#End Region

End Class
