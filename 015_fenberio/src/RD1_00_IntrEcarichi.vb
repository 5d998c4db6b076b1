' Loads an RTF report from the working directory's Relazione folder into a rich text box, or shows
' a prompt to generate it when the file is missing. After loading, it sets the window title and
' runs further setup routines in a fixed order. The save button writes the report through a helper
' and then opens the file in its associated program.
Imports p_gest.gest

Partial Public Class RD1_00_IntrEcarichi
    Inherits System.Windows.Forms.Form

    Private Sub RD1_00_IntrEcarichi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim path As String
        Dim testo As String = ""
        path = Gestionale.ge2_dir.dirlav & "\Relazione\RD_rel_illustrativa.rtf"
        If System.IO.File.Exists(path) Then
            Dim procStream As System.IO.FileStream = Nothing
            Try
                ' FileShare.None asks for exclusive access, so Open throws if another program
                ' holds the file.
                procStream = System.IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
                Me.Rt_IntrEcarichi.LoadFile(procStream, RichTextBoxStreamType.RichText)
                procStream.Close()
                procStream.Dispose()
                procStream = Nothing
            Catch ex As Exception
                If procStream IsNot Nothing Then procStream.Dispose()
                MsgBox("Chiudere il file della relazione!", MsgBoxStyle.Critical, "Modifica Introduzione e Carichi")
                ' Exit Sub stops the setup calls below from running on a form that is closing.
                Me.Close()
                Exit Sub
            End Try
        Else
            Rt_IntrEcarichi.Text = "        GENERARE LA RELAZIONE"

        End If

        Me.Text = Gestionale.ge3_intestazioneprogramma_(Gestionale.ge2_dir.dirlav, "", False)
        RD1_02_Module1.RD1_50_pnn_pulisciPrincipale()
        RD1_10_imposta_canarini_intr()
        RD1_10_fileINI_caricaPanel_intr()
        RD1_10_pnn_IntrEcarichi()

    End Sub

    Private Sub Bt_SalvaRel_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_SalvaVis_intr.Click
        Dim path As String = gestionale.ge2_dir.dirlav & "\Relazione\RD_rel_illustrativa.rtf"
        Dim esito As Integer
        RD1_10_SalvataggioRelIntr(path, esito)
        ' The file is launched only if it exists after the save.
        If System.IO.File.Exists(path) Then
            System.Diagnostics.Process.Start(path)
        End If
    End Sub

    Private Sub Bt_Annulla_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Annulla_intr.Click
        Me.Close()
    End Sub

    Private Sub Bt_Chiudi_intr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Chiudi_intr.Click
        ' This routine runs before the form closes, and the cancel button skips it.
        RD1_10_fileINI_salvaPanel_intr()
        Me.Close()
    End Sub
End Class
