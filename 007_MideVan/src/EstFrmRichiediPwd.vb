''' <summary>
''' Form per la richiesta della password.
''' </summary>
Public Class EstFrmRichiediPwd

  ''' <summary>
  ''' Titolo del programma.
  ''' </summary>
  Public Property InfoTitolo() As String
    Get
      Return c_ricpwd.InfoTitolo
    End Get
    Set(ByVal value As String)
      c_ricpwd.InfoTitolo = value
    End Set
  End Property

  ''' <summary>
  ''' Completion is signalled by ISMailSend. Any other way of closing leaves DialogResult at Cancel.
  ''' </summary>
  Private Sub c_ricpwd_ISMailSend(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                              Handles c_ricpwd.ISMailSend
    Me.DialogResult = DialogResult.OK
    Me.Close()
  End Sub

End Class
