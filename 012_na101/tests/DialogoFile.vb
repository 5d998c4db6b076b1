Imports System.Windows.Forms

''' <summary>The programs' file dialogs, answered as a user does (linked into 014's tests too).</summary>
Friend Module DialogoFile

    ''' <summary>Answers the next file dialog with nome typed in and its accept button; any later window is closed.</summary>
    Friend Function Sceglie(ByVal nome As String) As Timer
        Dim fatto As Boolean
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Modal Then Continue For
                                   If fatto Then f.Close() : Continue For
                                   f.ActiveControl.Text = nome
                                   f.BeginInvoke(New Action(AddressOf f.AcceptButton.PerformClick))
                                   fatto = True
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

End Module
