''' <summary>
''' Opens a web page in the default browser when the link label is clicked.
''' </summary>
Public Class IC1_info_cond

    Private Sub Lkl_sitoPRIVERIO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles Lkl_sitoPRIVERIO.LinkClicked
        ' Switches the label to its visited-link color.
        Lkl_sitoPRIVERIO.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.calcolistrutture.example")
    End Sub
End Class
