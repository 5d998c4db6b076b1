' A text editor form that loads one of three UTF-8 text files from RD1_34_PathSup, chosen by
' RD1_34_txt_dadove (0, 1 or 2), and writes the edited text back to the same file. For any other
' value, nothing is loaded and the save button neither writes nor closes the form.
Imports System.IO

Public Class RD1_00_testoUtente
    Private Sub RD1_00_testoUtente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = p_gest.gest.Gestionale.ge3_intestazioneprogramma_(p_gest.gest.Gestionale.ge2_dir.dirlav, "", False)
        RD1_10_caricaNellaTb(RD1_02_Module1.RD1_34_txt_dadove)
        ' Puts the caret at the start with nothing selected after the text has been loaded.
        Tb_testo.SelectionStart = 0
        Tb_testo.SelectionLength = 0

    End Sub
    ''' <summary>
    ''' If the chosen file does not exist, the text box keeps its current content and no error is
    ''' raised.
    ''' </summary>
    Sub RD1_10_caricaNellaTb(ByVal dachi As Integer)
        Dim recupero As String
        If dachi = 0 Then
            If IO.File.Exists(RD1_02_Module1.RD1_34_PathSup + "Descr_opere.txt") Then
                recupero = IO.File.ReadAllText(RD1_02_Module1.RD1_34_PathSup + "Descr_opere.txt", System.Text.Encoding.UTF8)
                Tb_testo.Text = recupero
            End If
        ElseIf dachi = 1 Then
            If IO.File.Exists(RD1_02_Module1.RD1_34_PathSup + "Descr_fond.txt") Then
                recupero = IO.File.ReadAllText(RD1_02_Module1.RD1_34_PathSup + "Descr_fond.txt", System.Text.Encoding.UTF8)
                Tb_testo.Text = recupero
            End If
        ElseIf dachi = 2 Then
            If IO.File.Exists(RD1_02_Module1.RD1_34_PathSup + "AnalisiCarichi.txt") Then
                recupero = IO.File.ReadAllText(RD1_02_Module1.RD1_34_PathSup + "AnalisiCarichi.txt", System.Text.Encoding.UTF8)
                Tb_testo.Text = recupero
            End If
        End If
    End Sub
    Private Sub Bt_salvaEchiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_salvaEchiudi.Click
        If RD1_02_Module1.RD1_34_txt_dadove = 0 Then
            ' The False argument overwrites the file instead of appending, so each save replaces
            ' all the earlier text.
            Using sw As New StreamWriter(RD1_02_Module1.RD1_34_PathSup + "Descr_opere.txt", False, System.Text.Encoding.UTF8)
                ' Write stores the text exactly as it is, so the next load reads back the same
                ' text.
                sw.Write(Tb_testo.Text)
            End Using
            Me.Close()

        ElseIf RD1_02_Module1.RD1_34_txt_dadove = 1 Then
            Using sw As New StreamWriter(RD1_02_Module1.RD1_34_PathSup + "Descr_fond.txt", False, System.Text.Encoding.UTF8)
                sw.Write(Tb_testo.Text)
            End Using
            Me.Close()
        ElseIf RD1_02_Module1.RD1_34_txt_dadove = 2 Then
            Using sw As New StreamWriter(RD1_02_Module1.RD1_34_PathSup + "AnalisiCarichi.txt", False, System.Text.Encoding.UTF8)
                sw.Write(Tb_testo.Text)
            End Using
            Me.Close()

        End If
    End Sub


    Private Sub Tb_testo_PreviewKeyDown(sender As Object, e As Windows.Forms.PreviewKeyDownEventArgs) Handles Tb_testo.PreviewKeyDown

        ' Marking Tab as an input key sends it to the text box instead of moving focus to the next
        ' control.
        If e.KeyCode = Keys.Tab Then
            e.IsInputKey = True
        End If
    End Sub
End Class
