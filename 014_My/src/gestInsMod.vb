''' <summary>
''' Edits the instability parameters of the entry selected by infoperformModale0, for two axes kept
''' at index 0 (y) and index 1 (z) of the shared arrays. On load, the beta value, mode and length
''' for each axis are copied into the controls. OK writes them back and sets infoperformModale1 to
''' 1, while Cancel just closes. The caller must set infoperformModale0 before showing the form and
''' can read infoperformModale1 afterwards to tell whether values changed.
''' </summary>
Public Class gestInsMod

    Private Sub gestInsMod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resetting the flag here means any close that does not go through OK reports no change.
        infoperformModale1 = 0
        ' The title shows the index counted from one, so index 0 shows "(1)".
        Me.Text = "Parametri intabilita' (" & (infoperformModale0 + 1) & ")"
        betay_c.Text = insh1_beta(infoperformModale0, 0)
        ' Stored mode 0 or 1 selects the first or second button, and any other value, such as 5,
        ' falls through to the third.
        If insh1_come(infoperformModale0, 0) = 0 Then
            comey0_c.Checked = True
        ElseIf insh1_come(infoperformModale0, 0) = 1 Then
            comey1_c.Checked = True
        Else
            comey2_c.Checked = True
        End If
        lastassy.Text = insh1_lunast(infoperformModale0, 0)
        ' The length box is editable only in the third mode, and the CheckedChanged handlers keep
        ' this in step.
        lastassy.Enabled = comey2_c.Checked
        betaz_c.Text = insh1_beta(infoperformModale0, 1)
        If insh1_come(infoperformModale0, 1) = 0 Then
            comez0_c.Checked = True
        ElseIf insh1_come(infoperformModale0, 1) = 1 Then
            comez1_c.Checked = True
        Else
            comez2_c.Checked = True
        End If
        lastassz.Text = insh1_lunast(infoperformModale0, 1)
        lastassz.Enabled = comez2_c.Checked
    End Sub

    Private Sub comey2_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comey2_c.CheckedChanged
        lastassy.Enabled = comey2_c.Checked
    End Sub

    Private Sub comez2_c_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comez2_c.CheckedChanged
        lastassz.Enabled = comez2_c.Checked
    End Sub

    Private Sub ok_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ok_c.Click
        ' CType reads the text using the current culture's decimal separator.
        Dim betay As Double = CType(betay_c.Text, Double)
        Dim lunasty As Double = CType(lastassy.Text, Double)
        Dim betaz As Double = CType(betaz_c.Text, Double)
        Dim lunastz As Double = CType(lastassz.Text, Double)
        'y
        insh1_beta(infoperformModale0, 0) = betay
        If comey0_c.Checked Then
            insh1_come(infoperformModale0, 0) = 0
        ElseIf comey1_c.Checked Then
            insh1_come(infoperformModale0, 0) = 1
        Else
            insh1_come(infoperformModale0, 0) = 2
        End If
        ' All boxes are converted above, even when disabled. Empty or non-numeric text makes CType
        ' throw before any field is written, and the flag stays 0.
        insh1_lunast(infoperformModale0, 0) = lunasty
        'z
        insh1_beta(infoperformModale0, 1) = betaz
        If comez0_c.Checked Then
            insh1_come(infoperformModale0, 1) = 0
        ElseIf comez1_c.Checked Then
            insh1_come(infoperformModale0, 1) = 1
        Else
            insh1_come(infoperformModale0, 1) = 2
        End If
        insh1_lunast(infoperformModale0, 1) = lunastz
        ' The flag is raised only after both axes are fully written.
        infoperformModale1 = 1
        Me.Close()
    End Sub

    Private Sub annulla_c_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles annulla_c.Click
        ' infoperformModale1 keeps the 0 set in Load.
        Me.Close()
    End Sub

End Class
