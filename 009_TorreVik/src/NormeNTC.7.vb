' Copies numbers typed into the form's text boxes into shared fields as the user edits them, with
' one TextChanged handler per box. Boxes whose names end in _ec write NOR_EC_ fields and the
' others write NOR_NTC_ fields, so the two sets of values stay apart for whatever code reads them.
' Each handler parses with Double.Parse. On any exception it leaves its field untouched and shows
' a warning in English, French or Italian, chosen from g_dp.CodiceLingua and titled with
' g_dp.TitoloProg. Because a failed parse changes nothing, a field can hold the last text that
' parsed rather than what its box currently shows.
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' TextChanged fires on every edit, including each keystroke and any code that assigns Text.
    ''' Half-typed input such as a lone minus sign therefore reaches Double.Parse and raises the
    ''' warning before the user has finished typing.
    ''' </summary>
    Private Sub txt_M2_c_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_M2_c_ec.TextChanged
        Try
            ' Double.Parse follows the current culture and its default Float plus AllowThousands
            ' styles. Under a culture with a comma decimal separator, "2,5" stores 2.5. If parsing
            ' throws, the assignment never runs and NOR_EC_M2_c keeps its previous value.
            NOR_EC_M2_c = Double.Parse(txt_M2_c_ec.Text)
        Catch ex As Exception
            ' String.Compare with ignoreCase True returns 0 only on a whole-string match ignoring
            ' case. "EN" selects English, but a longer code such as "en-GB" does not.
            If String.Compare(g_dp.CodiceLingua, "en", True) = 0 Then
                ' MessageBox.Show blocks until OK is pressed, and the bad text stays in the box.
                ' The next edit that still fails to parse shows the warning again.
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ElseIf String.Compare(g_dp.CodiceLingua, "fr", True) = 0 Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Same parse-and-warn steps as the handler above, but the target is NOR_NTC_M2_phi, in the NTC
    ''' set of fields rather than the EC one.
    ''' </summary>
    Private Sub txt_M2_phi_TextChanged(sender As Object, e As EventArgs) Handles txt_M2_phi.TextChanged
        Try
            ' Example: the user clears the box, "" fails to parse, the warning appears, and
            ' NOR_NTC_M2_phi retains the number it had before the edit.
            NOR_NTC_M2_phi = Double.Parse(txt_M2_phi.Text)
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
    ''' Counterpart of txt_M2_phi for the EC set. The two boxes are parsed independently, so
    ''' entering a value in one never updates the other's field.
    ''' </summary>
    Private Sub txt_M2_phi_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_M2_phi_ec.TextChanged
        Try
            ' Only this assignment can change NOR_EC_M2_phi here. A thrown exception skips it
            ' completely, so there is no partial or default value such as zero.
            NOR_EC_M2_phi = Double.Parse(txt_M2_phi_ec.Text)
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
    ''' Feeds NOR_NTC_M2_su, with the same per-keystroke parsing as the other handlers.
    ''' </summary>
    Private Sub txt_M2_su_TextChanged(sender As Object, e As EventArgs) Handles txt_M2_su.TextChanged
        Try
            ' Overflow and formatting failures end the same way: both are caught below, and the
            ' field is left as it was.
            NOR_NTC_M2_su = Double.Parse(txt_M2_su.Text)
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
    ''' EC counterpart of txt_M2_su. Its result goes to NOR_EC_M2_su.
    ''' </summary>
    Private Sub txt_M2_su_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_M2_su_ec.TextChanged
        Try
            NOR_EC_M2_su = Double.Parse(txt_M2_su_ec.Text)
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

    Private Sub txt_R1_v_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_v.TextChanged

    End Sub

    ''' <summary>
    ''' The v boxes feed _cap fields and the h boxes feed _sco fields. Here txt_R1_v_ec writes
    ''' NOR_EC_R1_cap, and the same pairing repeats for R2 and R3.
    ''' </summary>
    Private Sub txt_R1_v_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_v_ec.TextChanged
        Try
            ' If the text parses, NOR_EC_R1_cap is overwritten at once. There is no range check,
            ' so negative numbers and zero are stored as typed.
            NOR_EC_R1_cap = Double.Parse(txt_R1_v_ec.Text)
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

    Private Sub txt_R1_h_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_h.TextChanged

    End Sub

    ''' <summary>
    ''' Follows the h-to-sco pairing: txt_R1_h_ec writes NOR_EC_R1_sco.
    ''' </summary>
    Private Sub txt_R1_h_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_h_ec.TextChanged
        Try
            NOR_EC_R1_sco = Double.Parse(txt_R1_h_ec.Text)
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

    Private Sub txt_R2_v_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_v.TextChanged

    End Sub

    ''' <summary>
    ''' R2 version of the EC v box. Its value goes to NOR_EC_R2_cap.
    ''' </summary>
    Private Sub txt_R2_v_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_v_ec.TextChanged
        Try
            NOR_EC_R2_cap = Double.Parse(txt_R2_v_ec.Text)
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

    Private Sub txt_R2_h_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_h.TextChanged

    End Sub

    ''' <summary>
    ''' R2 version of the EC h box. Its value goes to NOR_EC_R2_sco.
    ''' </summary>
    Private Sub txt_R2_h_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_h_ec.TextChanged
        Try
            NOR_EC_R2_sco = Double.Parse(txt_R2_h_ec.Text)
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
    ''' txt_R3_v writes NOR_NTC_R3_cap, using the same v-to-cap pairing as the EC boxes.
    ''' </summary>
    Private Sub txt_R3_v_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_v.TextChanged
        Try
            ' Thousands separators are accepted by the default parse styles. Under a culture that
            ' uses a comma for them, "1,200" stores 1200 rather than failing.
            NOR_NTC_R3_cap = Double.Parse(txt_R3_v.Text)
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
    ''' The R3s boxes write their own NOR_NTC_R3s_ fields. R3 and R3s values are entered and stored
    ''' separately, and editing one never touches the other.
    ''' </summary>
    Private Sub txt_R3s_v_TextChanged(sender As Object, e As EventArgs) Handles txt_R3s_v.TextChanged
        Try
            NOR_NTC_R3s_cap = Double.Parse(txt_R3s_v.Text)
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
    ''' EC counterpart of txt_R3_v. Its result goes to NOR_EC_R3_cap.
    ''' </summary>
    Private Sub txt_R3_v_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_v_ec.TextChanged
        Try
            NOR_EC_R3_cap = Double.Parse(txt_R3_v_ec.Text)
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
    ''' h box for R3 in the NTC set. It writes NOR_NTC_R3_sco.
    ''' </summary>
    Private Sub txt_R3_h_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_h.TextChanged
        Try
            NOR_NTC_R3_sco = Double.Parse(txt_R3_h.Text)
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
    ''' h box for R3s. It writes NOR_NTC_R3s_sco, separate from the R3 value above.
    ''' </summary>
    Private Sub txt_R3s_h_TextChanged(sender As Object, e As EventArgs) Handles txt_R3s_h.TextChanged
        Try
            NOR_NTC_R3s_sco = Double.Parse(txt_R3s_h.Text)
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
    ''' EC h box for R3. It writes NOR_EC_R3_sco.
    ''' </summary>
    Private Sub txt_R3_h_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_h_ec.TextChanged
        Try
            NOR_EC_R3_sco = Double.Parse(txt_R3_h_ec.Text)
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
    ''' The rib quantity is entered only in NTC boxes for R3 and R3s; no _ec box for it is handled
    ''' here. This one writes NOR_NTC_R3_rib.
    ''' </summary>
    Private Sub txt_R3_rib_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_rib.TextChanged
        Try
            NOR_NTC_R3_rib = Double.Parse(txt_R3_rib.Text)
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
    ''' R3s version of the rib box. It stores into NOR_NTC_R3s_rib.
    ''' </summary>
    Private Sub txt_R3s_rib_TextChanged(sender As Object, e As EventArgs) Handles txt_R3s_rib.TextChanged
        Try
            NOR_NTC_R3s_rib = Double.Parse(txt_R3s_rib.Text)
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

    Private Sub txt_R1_rta_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_rta.TextChanged

    End Sub

    ''' <summary>
    ''' Only the EC rta box for R1 stores anything in this handler pair. It writes NOR_EC_R1_rta.
    ''' </summary>
    Private Sub txt_R1_rta_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R1_rta_ec.TextChanged
        Try
            ' A value such as "0" parses and is stored. Only text that Double.Parse rejects leaves
            ' NOR_EC_R1_rta unchanged.
            NOR_EC_R1_rta = Double.Parse(txt_R1_rta_ec.Text)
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

    Private Sub txt_R2_rta_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_rta.TextChanged

    End Sub

    ''' <summary>
    ''' EC rta box for R2. Its value goes to NOR_EC_R2_rta.
    ''' </summary>
    Private Sub txt_R2_rta_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R2_rta_ec.TextChanged
        Try
            NOR_EC_R2_rta = Double.Parse(txt_R2_rta_ec.Text)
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
    ''' NTC rta box for R3. It writes NOR_NTC_R3_rta.
    ''' </summary>
    Private Sub txt_R3_rta_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_rta.TextChanged
        Try
            ' Each keystroke re-parses the whole box. Typing "12" stores 1 and then 12, so the
            ' field follows the text one character at a time.
            NOR_NTC_R3_rta = Double.Parse(txt_R3_rta.Text)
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
    ''' NTC rta box for R3s. It writes NOR_NTC_R3s_rta, independent of the R3 field.
    ''' </summary>
    Private Sub txt_R3s_rta_TextChanged(sender As Object, e As EventArgs) Handles txt_R3s_rta.TextChanged
        Try
            NOR_NTC_R3s_rta = Double.Parse(txt_R3s_rta.Text)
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
    ''' EC rta box for R3. It writes NOR_EC_R3_rta, with the same three-language warning on failure.
    ''' </summary>
    Private Sub txt_R3_rta_ec_TextChanged(sender As Object, e As EventArgs) Handles txt_R3_rta_ec.TextChanged
        Try
            ' As in every handler here, the assignment and the warning are mutually exclusive.
            ' Either the field changes or the message is shown, never both.
            NOR_EC_R3_rta = Double.Parse(txt_R3_rta_ec.Text)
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
