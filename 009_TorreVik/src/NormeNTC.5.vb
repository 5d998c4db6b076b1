' Copies numbers typed into the form's text boxes into matching NOR_NTC_ and NOR_EC_ variables,
' one TextChanged handler per box. Each box whose name ends in _ec feeds the NOR_EC_ variable with
' the same suffix, and every other box feeds the NOR_NTC_ variable with that suffix. Every change
' re-parses the whole text of the box with Double.Parse and stores the result at once. When
' parsing fails, a warning is shown whose language follows g_dp.CodiceLingua: English for "en",
' French for "fr" and Italian otherwise, always titled with g_dp.TitoloProg.
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every change to txt_equ_qts, including text set from code, so the variable tracks
    ''' the box keystroke by keystroke rather than only when the user leaves it.
    ''' </summary>
    Private Sub txt_equ_qts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qts.TextChanged
        ' Try covers the parse and the assignment together, so when the parse throws the
        ' assignment is skipped and NOR_NTC_equ_qts keeps its last good value.
        Try
            ' Double.Parse reads the text with the current culture's separators and throws
            ' FormatException on an empty string, so deleting every digit, or typing a lone minus
            ' sign before a number, raises the warning mid-edit.
            NOR_NTC_equ_qts = Double.Parse(txt_equ_qts.Text)
        Catch ex As Exception
            ' String.Compare with ignoreCase True returns 0 for "en", "EN" or "En", so the
            ' language code matches regardless of case.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Any other code falls through to the Italian text, including a null one, because
                ' String.Compare orders null before "en" and "fr" and never returns 0 for it.
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the box above, but the result goes to NOR_EC_equ_qts, so typing 3 here leaves
    ''' NOR_NTC_equ_qts as it was.
    ''' </summary>
    Private Sub txt_equ_qts_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_equ_qts_ec.TextChanged
        Try
            ' The Catch takes any Exception rather than only FormatException, so every failure
            ' from this parse gets the same invalid-number message.
            NOR_EC_equ_qts = Double.Parse(txt_equ_qts_ec.Text)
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
    ''' Feeds NOR_NTC_A1_g1f; under a culture whose decimal separator is a comma, typing 1,35 stores
    ''' 1.35.
    ''' </summary>
    Private Sub txt_A1_g1f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g1f.TextChanged
        Try
            NOR_NTC_A1_g1f = Double.Parse(txt_A1_g1f.Text)
        Catch ex As Exception
            ' The three messages are identical in every handler; only the box that is read and the
            ' variable that is written differ, so a new box needs both names changed together.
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
    ''' Writes NOR_EC_A1_g1f from its _ec box, keeping the pairing of _ec boxes with NOR_EC_
    ''' variables.
    ''' </summary>
    Private Sub txt_A1_g1f_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g1f_ec.TextChanged
        Try
            ' Under a culture with a period as decimal separator, typing 1.2 and then x stores
            ' 1.2, then warns on 1.2x and leaves 1.2 in NOR_EC_A1_g1f.
            NOR_EC_A1_g1f = Double.Parse(txt_A1_g1f_ec.Text)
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
    ''' Feeds NOR_NTC_A1_g1s; the default number style allows leading and trailing white space, so "
    ''' 4 " stores 4.
    ''' </summary>
    Private Sub txt_A1_g1s_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g1s.TextChanged
        Try
            NOR_NTC_A1_g1s = Double.Parse(txt_A1_g1s.Text)
        Catch ex As Exception
            ' g_dp is read afresh at each failure, so a change to CodiceLingua while the form is
            ' open changes the language of later warnings.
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
    ''' NOR_EC_A1_g1s follows txt_A1_g1s_ec only; editing txt_A1_g1s does not touch it.
    ''' </summary>
    Private Sub txt_A1_g1s_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g1s_ec.TextChanged
        Try
            ' Exponent notation is accepted, so 2E3 stores 2000.
            NOR_EC_A1_g1s = Double.Parse(txt_A1_g1s_ec.Text)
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
    ''' Feeds NOR_NTC_A1_g2f; group separators of the current culture are accepted, so under a
    ''' culture using commas for thousands, 1,000 stores 1000.
    ''' </summary>
    Private Sub txt_A1_g2f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g2f.TextChanged
        Try
            NOR_NTC_A1_g2f = Double.Parse(txt_A1_g2f.Text)
        Catch ex As Exception
            ' MessageBox.Show is modal, so the form takes no further input until the warning is
            ' dismissed.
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
    ''' Writes NOR_EC_A1_g2f; since the warning is raised per change, each invalid character typed
    ''' in a row brings its own dialog.
    ''' </summary>
    Private Sub txt_A1_g2f_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g2f_ec.TextChanged
        Try
            ' Only the parsed value is stored and no range is checked, so zero and negative
            ' numbers pass straight through.
            NOR_EC_A1_g2f = Double.Parse(txt_A1_g2f_ec.Text)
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
    ''' Feeds NOR_NTC_A1_g2s with the same parse-or-warn steps.
    ''' </summary>
    Private Sub txt_A1_g2s_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g2s.TextChanged
        Try
            ' Assigning txt_A1_g2s.Text from code also raises this handler, so loading empty or
            ' non-numeric text into the box shows the warning.
            NOR_NTC_A1_g2s = Double.Parse(txt_A1_g2s.Text)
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
    ''' Writes NOR_EC_A1_g2s from txt_A1_g2s_ec.
    ''' </summary>
    Private Sub txt_A1_g2s_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_g2s_ec.TextChanged
        Try
            ' The culture's NaN and infinity symbols also parse and are stored like any other
            ' number.
            NOR_EC_A1_g2s = Double.Parse(txt_A1_g2s_ec.Text)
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
    ''' Feeds NOR_NTC_A1_qf.
    ''' </summary>
    Private Sub txt_A1_qf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qf.TextChanged
        Try
            ' After a failed edit the box and NOR_NTC_A1_qf can disagree: the box shows the bad
            ' text while the variable holds the earlier number, until the text parses again.
            NOR_NTC_A1_qf = Double.Parse(txt_A1_qf.Text)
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
    ''' Writes NOR_EC_A1_qf; the NTC and EC qf values are kept apart, and neither handler copies one
    ''' into the other.
    ''' </summary>
    Private Sub txt_A1_qf_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qf_ec.TextChanged
        Try
            NOR_EC_A1_qf = Double.Parse(txt_A1_qf_ec.Text)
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
    ''' Feeds NOR_NTC_A1_qs.
    ''' </summary>
    Private Sub txt_A1_qs_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qs.TextChanged
        Try
            NOR_NTC_A1_qs = Double.Parse(txt_A1_qs.Text)
        Catch ex As Exception
            ' The result of MessageBox.Show is ignored, so dismissing the box just returns to the
            ' text box with the bad text still in it.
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
    ''' Writes NOR_EC_A1_qs.
    ''' </summary>
    Private Sub txt_A1_qs_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qs_ec.TextChanged
        Try
            ' Parentheses and trailing signs are outside the default number style, so (5) and 5-
            ' both fail and warn.
            NOR_EC_A1_qs = Double.Parse(txt_A1_qs_ec.Text)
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
    ''' Feeds NOR_NTC_A1_qtf.
    ''' </summary>
    Private Sub txt_A1_qtf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qtf.TextChanged
        Try
            ' A leading plus sign is accepted, so +7 stores 7.
            NOR_NTC_A1_qtf = Double.Parse(txt_A1_qtf.Text)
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
    ''' Writes NOR_EC_A1_qtf.
    ''' </summary>
    Private Sub txt_A1_qtf_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qtf_ec.TextChanged
        Try
            ' Nothing is recomputed from the new value here; the handler only stores it.
            NOR_EC_A1_qtf = Double.Parse(txt_A1_qtf_ec.Text)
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
    ''' Feeds NOR_NTC_A1_qts.
    ''' </summary>
    Private Sub txt_A1_qts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qts.TextChanged
        Try
            ' Currency symbols are outside the default number style, so a value typed with one
            ' fails and warns.
            NOR_NTC_A1_qts = Double.Parse(txt_A1_qts.Text)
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
    ''' Writes NOR_EC_A1_qts.
    ''' </summary>
    Private Sub txt_A1_qts_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A1_qts_ec.TextChanged
        Try
            NOR_EC_A1_qts = Double.Parse(txt_A1_qts_ec.Text)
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
    ''' From here the boxes and variables use A2 in place of A1, with the same suffixes and the same
    ''' parse-or-warn steps.
    ''' </summary>
    Private Sub txt_A2_g1f_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A2_g1f.TextChanged
        Try
            ' NOR_NTC_A2_g1f is separate from NOR_NTC_A1_g1f; editing one box never updates the
            ' other variable.
            NOR_NTC_A2_g1f = Double.Parse(txt_A2_g1f.Text)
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
    ''' Writes NOR_EC_A2_g1f from txt_A2_g1f_ec.
    ''' </summary>
    Private Sub txt_A2_g1f_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A2_g1f_ec.TextChanged
        Try
            NOR_EC_A2_g1f = Double.Parse(txt_A2_g1f_ec.Text)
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
    ''' Feeds NOR_NTC_A2_g1s.
    ''' </summary>
    Private Sub txt_A2_g1s_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A2_g1s.TextChanged
        Try
            ' Clearing the box to type a new value warns once on the empty text and keeps the old
            ' number until digits are typed.
            NOR_NTC_A2_g1s = Double.Parse(txt_A2_g1s.Text)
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
    ''' Writes NOR_EC_A2_g1s; a further box would follow the same pairing of box name and variable
    ''' name.
    ''' </summary>
    Private Sub txt_A2_g1s_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_A2_g1s_ec.TextChanged
        Try
            ' The exception is caught and not rethrown, so a bad entry is reported to the user
            ' without leaving the handler by an error.
            NOR_EC_A2_g1s = Double.Parse(txt_A2_g1s_ec.Text)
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
