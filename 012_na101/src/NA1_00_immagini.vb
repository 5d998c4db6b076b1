''' <summary>
''' The program's pictures (sign conventions, member scheme, effective lengths, weld and bolt
''' figures of the report). The window shows picture NA1_31_form_imm_PBattivo with title
''' NA1_31_form_imm_formtext; the report takes the pictures through pbox_.
''' </summary>
Public Class NA1_00_immagini

    Public Const NA1_00_IMM_NUMERO As Integer = 15

    Private pb(NA1_00_IMM_NUMERO - 1) As PictureBox

    ''' <summary>Picture box of picture i.</summary>
    Public Function pbox_(ByVal i As Integer) As PictureBox
        Return pb(i)
    End Function

    Private Sub NA1_00_immagini_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        Dim i As Integer

        If Not Me.Visible Then Exit Sub
        Me.Text = NA1_31_form_imm_formtext
        For i = 0 To NA1_00_IMM_NUMERO - 1
            pb(i).Visible = (i = NA1_31_form_imm_PBattivo)
        Next
        Me.ClientSize = pb(NA1_31_form_imm_PBattivo).Size
    End Sub

End Class
