''' <summary>
''' Opens a file for editing in the program the system has for its type (WordPad where it is the
''' one for RTF) and waits until that program closes.
''' </summary>
Public Class WordPad
  ''' <summary>
  ''' Index of the item of the caller's list the file belongs to.
  ''' </summary>
  Public m_indS As Integer
  ''' <summary>
  ''' Full name of the file to open.
  ''' </summary>
  Public m_ind_f As String
  Public Function ShowDialog(Optional ByVal owner As Windows.Forms.IWin32Window = Nothing) As Windows.Forms.DialogResult
    Using p As Process = Process.Start(m_ind_f)
      If p IsNot Nothing Then p.WaitForExit()
    End Using
    Return Windows.Forms.DialogResult.OK
  End Function
End Class
