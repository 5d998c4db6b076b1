' Keeps a set of numeric module-level values in step with the text boxes of a two-tab form, and
' switches the form between a compact and an expanded size. Each TextChanged handler parses its
' own box into one NOR_EC_* or NOR_NTC_* field. When parsing fails, it shows a warning in the
' language chosen by g_dp.CodiceLingua and leaves that field at its last good value. The two
' enlarge buttons and the tab control share the aperto flag with WDT_MIN/HGT_MIN and
' WDT_MAX/HGT_MAX. Changing tabs also sets NOR_nor to the selected standard and collapses an
' expanded form.
Partial Public Class NormeNTC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every TextChanged handler below works the same way, differing only in its box and target
    ''' field. The text is parsed on each change, so the field updates keystroke by keystroke. No
    ''' handler checks b_eventoff, so setting Text from code also runs the parse and can raise the
    ''' warning.
    ''' </summary>
    Private Sub txt_R1_ape_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R1_ape_ec.TextChanged
        Try
            ' Double.Parse uses the current culture's decimal separator. Typing "2.5" where the
            ' separator is a comma does not give 2.5. An empty box or a lone "-" throws, so
            ' clearing the box to retype also shows the message. The assignment never runs on
            ' failure, so NOR_EC_R1_ape keeps its previous number.
            NOR_EC_R1_ape = Double.Parse(txt_R1_ape_ec.Text)
        Catch ex As Exception
            ' The language test ignores case, so "EN" or "En" also picks English. String.Compare
            ' does not throw on a Nothing language code; the message simply falls through to the
            ' last branch.
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' Any language code other than en or fr, including an empty one, gets the Italian
                ' text.
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The parsed value goes into NOR_EC_R2_ape, the _ec counterpart of the first handler. Failure
    ''' handling is identical.
    ''' </summary>
    Private Sub txt_R2_ape_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R2_ape_ec.TextChanged
        Try
            NOR_EC_R2_ape = Double.Parse(txt_R2_ape_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Boxes without the _ec suffix feed NOR_NTC_* fields. Here R3_ape goes to NOR_NTC_R3_ape,
    ''' separate from NOR_EC_R3_ape below, so the two tabs never overwrite each other's values.
    ''' </summary>
    Private Sub txt_R3_ape_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R3_ape.TextChanged
        Try
            NOR_NTC_R3_ape = Double.Parse(txt_R3_ape.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The EC copy of R3_ape. It writes NOR_EC_R3_ape only, even when it holds the same number as
    ''' txt_R3_ape.
    ''' </summary>
    Private Sub txt_R3_ape_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R3_ape_ec.TextChanged
        Try
            NOR_EC_R3_ape = Double.Parse(txt_R3_ape_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' R4_ape is handled only as an _ec box in this file, writing NOR_EC_R4_ape.
    ''' </summary>
    Private Sub txt_R4_ape_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R4_ape_ec.TextChanged
        Try
            NOR_EC_R4_ape = Double.Parse(txt_R4_ape_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The apr group repeats the ape pattern: _ec boxes write NOR_EC_*_apr fields.
    ''' </summary>
    Private Sub txt_R1_apr_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R1_apr_ec.TextChanged
        Try
            NOR_EC_R1_apr = Double.Parse(txt_R1_apr_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    Private Sub txt_R2_apr_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R2_apr_ec.TextChanged
        Try
            NOR_EC_R2_apr = Double.Parse(txt_R2_apr_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The only NTC box of the apr group here. It fills NOR_NTC_R3_apr and leaves NOR_EC_R3_apr
    ''' alone.
    ''' </summary>
    Private Sub txt_R3_apr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R3_apr.TextChanged
        Try
            NOR_NTC_R3_apr = Double.Parse(txt_R3_apr.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Writes NOR_EC_R3_apr. A bad entry keeps the old value, as in the other handlers.
    ''' </summary>
    Private Sub txt_R3_apr_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R3_apr_ec.TextChanged
        Try
            NOR_EC_R3_apr = Double.Parse(txt_R3_apr_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Last of the apr group; only its EC field, NOR_EC_R4_apr, is set here.
    ''' </summary>
    Private Sub txt_R4_apr_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R4_apr_ec.TextChanged
        Try
            NOR_EC_R4_apr = Double.Parse(txt_R4_apr_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The sg group starts with the EC value for R1, stored in NOR_EC_R1_sg.
    ''' </summary>
    Private Sub txt_R1_sg_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R1_sg_ec.TextChanged
        Try
            NOR_EC_R1_sg = Double.Parse(txt_R1_sg_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' NTC value for R2 in the sg group, stored in NOR_NTC_R2_sg.
    ''' </summary>
    Private Sub txt_R2_sg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R2_sg.TextChanged
        Try
            NOR_NTC_R2_sg = Double.Parse(txt_R2_sg.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' R2s has only an NTC box and an NOR_NTC_R2s_sg field in this file; no _ec handler exists for
    ''' it here.
    ''' </summary>
    Private Sub txt_R2s_sg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R2s_sg.TextChanged
        Try
            NOR_NTC_R2s_sg = Double.Parse(txt_R2s_sg.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' EC value for R2 in the sg group. It is kept apart from NOR_NTC_R2_sg, which txt_R2_sg fills.
    ''' </summary>
    Private Sub txt_R2_sg_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R2_sg_ec.TextChanged
        Try
            NOR_EC_R2_sg = Double.Parse(txt_R2_sg_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Last parse handler. It writes NOR_EC_R3_sg with the same culture and empty-text behaviour as
    ''' the rest.
    ''' </summary>
    Private Sub txt_R3_sg_ec_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_R3_sg_ec.TextChanged
        Try
            NOR_EC_R3_sg = Double.Parse(txt_R3_sg_ec.Text)
        Catch ex As Exception
            If (String.Compare(g_dp.CodiceLingua, "en", True) = 0) Then
                MessageBox.Show("Invalid numeric input!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ElseIf (String.Compare(g_dp.CodiceLingua, "fr", True) = 0) Then
                MessageBox.Show("Entrée numérique invalide!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                MessageBox.Show("Inserimento numero non corretto!", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between the compact and expanded sizes. aperto records which size is current, so one
    ''' click always flips to the other size.
    ''' </summary>
    Private Sub bt_allarga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_allarga.Click
        ' While b_eventoff is True, clicks are ignored and neither aperto nor the size changes.
        If (b_eventoff = True) Then Exit Sub

        ' The Exit Sub in this branch matters. The second If checks aperto after it has just been
        ' set to False, so without the early exit a collapse would reopen the form at once.
        If (aperto = True) Then

            aperto = False
            Me.Size = New Size(WDT_MIN, HGT_MIN)
            Exit Sub
        End If
        ' Reached only when aperto was already False on entry. For example, a compact form becomes
        ' WDT_MAX by HGT_MAX and aperto becomes True.
        If (aperto = False) Then
            aperto = True
            Me.Size = New Size(WDT_MAX, HGT_MAX)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same toggle for the EC tab's button. Because both buttons share aperto, expanding with one
    ''' and clicking the other collapses the form.
    ''' </summary>
    Private Sub bt_allarga_ec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_allarga_ec.Click
        If (b_eventoff = True) Then Exit Sub

        ' As in bt_allarga_Click, the Exit Sub stops the following check from undoing the
        ' collapse.
        If (aperto = True) Then

            aperto = False
            Me.Size = New Size(WDT_MIN, HGT_MIN)
            Exit Sub
        End If
        If (aperto = False) Then
            aperto = True
            Me.Size = New Size(WDT_MAX, HGT_MAX)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Tab changes drive NOR_nor and do not consult b_eventoff, so they take effect even while the
    ''' enlarge buttons are disabled.
    ''' </summary>
    Private Sub c_tab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tab.SelectedIndexChanged
        ' Only index 1 selects EC. Index 0, any later tab, and -1 when no tab is selected all map
        ' to NTC.
        If (c_tab.SelectedIndex = 1) Then
            NOR_nor = NormativaUsata.EC
        Else
            NOR_nor = NormativaUsata.NTC
        End If

        ' Switching tabs only ever collapses. A compact form stays compact, and the user must
        ' press an enlarge button on the new tab to expand it.
        If (aperto = True) Then
            aperto = False
            Me.Size = New Size(WDT_MIN, HGT_MIN)
        End If
    End Sub
End Class
