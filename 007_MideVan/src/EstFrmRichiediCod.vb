''' <summary>
''' Form per la richiesta del codice di attivazione.
''' </summary>
Public Class EstFrmRichiediCod

  ''' <summary>
  ''' Titolo del programma.
  ''' </summary>
  Public Property InfoTitolo() As String
    Get
      Return c_riccod.InfoTitolo
    End Get
    Set(ByVal value As String)
      c_riccod.InfoTitolo = value
    End Set
  End Property

  ''' <summary>
  ''' The embedded control signals completion with ISMailSend. Closing the dialog any other way
  ''' leaves DialogResult at Cancel.
  ''' </summary>
  Private Sub c_riccod_ISMailSend(ByVal sender As Object, _
                                  ByVal e As System.EventArgs) _
                              Handles c_riccod.ISMailSend
    Me.DialogResult = DialogResult.OK
    Me.Close()
  End Sub

End Class
